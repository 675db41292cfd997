' A droplet efficiency form that does no computing itself: it builds its controls when
' constructed, exposes its numbered text boxes by name, and turns each user action into an event
' for an owner that subscribes and does the work. Most handlers only raise OptChange,
' LoadFieldAction, DisplayGraph, PrintEffReport, ExitEfficiency or RefreshParamFrame with a code
' from LoadFields. Picking a graph type raises OptChange at once. The OK button then reads which
' option is checked and asks for that graph. For the parametric type, the OK button first asks for
' the parametric frame to be refreshed while that frame is hidden, and asks for the graph only
' once it is visible.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports PelleTor.LoadFields
Partial Public Class frmEfficME
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	''' <summary>
	''' Every control, including the numbered sets read through the properties below, exists only
	''' after InitializeComponent runs, so nothing may use them before this constructor completes.
	''' </summary>
	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	''' <summary>
	''' The drop table (diameter, cumulative weight, efficiency, outlet weight) in 20 lines on the
	''' left; the other controls in a grid on the right with the frames below them. The graph frame
	''' and the parametric frame start hidden. The curve combo lists 1 to 10 curves and the process
	''' combo one entry for each of the 16 default drop tables (EfficParam.SetDefaultTabs).
	''' </summary>
	Private Sub InitializeComponent()
		components = New System.ComponentModel.Container
		ToolTip1 = New System.Windows.Forms.ToolTip(components)
		SuspendLayout()
		CreateControls(Me)
		MoveInto(Me, fraHeader, "Label7 _Label4_0 txtQuote _Label4_1 txtRevision _Label4_2 txtCustomer _Label4_3 txtDate _Label4_4 txtUserID _Label4_5 txtCase txtTower")
		MoveInto(Me, pnlHeader, "Label47 lblFolder Label51 lblDocument Label52 lblCustomerP Label54 lblVesselName Label55 lblCaseNameP Label56 lblUserIDP lblPLM")
		MoveInto(Me, fraMinMax, "btnDes btnMin btnMax")
		MoveInto(Me, fraGraphLimits, "lblGraph2 txtMaxX lblPartSize lblPct2 txtMinY _lblLabel1_38 lblGraph3 txtGraphPoints")
		MoveInto(Me, fraGraphs, "lblGraphType optEfficiency optCombinedMinMax optCombinedZones optParametric lblGraphTitle txtGraphTitle btnOKGraph btnExitGraph fraGraphLimits")
		MoveInto(Me, fraParametric, "Label3 cboCurves Label4 Label1 lblVelocUnit lblVelocUnit2")
		For i As Short = 0 To 10
			MoveInto(Me, fraParametric, "lblCurveNo" & i & " txtCurVel" & i)
		Next
		MoveInto(Me, fraEffResults, "txtInletLoad lblMistLoadUnit txtOutletLoad lblMistLoadUnit2 txtOverallEfficiency lblCorrFac txtCorrFac " & _
			"txtDropSize0 txtDropSize1 txtDropSize2 txtDropSize3 txtDropSize4")
		Grid(Me, 4, 414, 4)
		ArrangeSets(Me, "txtDropDiameter txtCumWeight txtEfficiency txtOutletWeight", 19, False, 4, 4)
		For i As Short = 1 To 16
			If i <= 10 Then cboCurves.Items.Add(CStr(i))
			cboProcessStyle.Items.Add(CStr(i))
		Next
		fraGraphs.Visible = False
		fraParametric.Visible = False
		Text = "Droplet Efficiency"
		ClientSize = New System.Drawing.Size(840, 760)
		AutoScroll = True
		ResumeLayout()
	End Sub
#End Region

#Region " Numbered Controls "
	''' <summary>
	''' Each numbered property builds the control name from the index on every call and looks it up,
	''' so nothing is cached. The index is not checked here, and what an index with no matching
	''' control returns depends on FindControl.
	''' </summary>
	Public ReadOnly Property txtDropDiameter(ByVal intIndex As Short) As System.Windows.Forms.TextBox
		Get
			Return FindControl(Me, "txtDropDiameter" & intIndex)
		End Get
	End Property
	Public ReadOnly Property txtCumWeight(ByVal intIndex As Short) As System.Windows.Forms.TextBox
		Get
			Return FindControl(Me, "txtCumWeight" & intIndex)
		End Get
	End Property
	Public ReadOnly Property txtEfficiency(ByVal intIndex As Short) As System.Windows.Forms.TextBox
		Get
			Return FindControl(Me, "txtEfficiency" & intIndex)
		End Get
	End Property
	Public ReadOnly Property txtOutletWeight(ByVal intIndex As Short) As System.Windows.Forms.TextBox
		Get
			Return FindControl(Me, "txtOutletWeight" & intIndex)
		End Get
	End Property
	Public ReadOnly Property txtDropSize(ByVal intIndex As Short) As System.Windows.Forms.TextBox
		Get
			Return FindControl(Me, "txtDropSize" & intIndex)
		End Get
	End Property
	Public ReadOnly Property txtCurVel(ByVal intIndex As Short) As System.Windows.Forms.TextBox
		Get
			Return FindControl(Me, "txtCurVel" & intIndex)
		End Get
	End Property
	Public ReadOnly Property lblCurveNo(ByVal intIndex As Short) As System.Windows.Forms.Label
		Get
			Return FindControl(Me, "lblCurveNo" & intIndex)
		End Get
	End Property
#End Region

	''' <summary>
	''' Holds whatever the write-only DefInstance setter last stored. No getter is declared here.
	''' </summary>
	Private Shared m_vb6FormDefInstance As frmEfficME

	Public Shared WriteOnly Property DefInstance() As frmEfficME
		Set(ByVal Value As frmEfficME)
			m_vb6FormDefInstance = Value
		End Set
	End Property

	''' <summary>
	''' These signatures fix what each event carries. Codes are Short values from LoadFields, and
	''' the Boolean flags tell the owner which path raised the event.
	''' </summary>
	Public Delegate Sub DisplayGraphEventHandler(ByVal intGraphType As Short)
	Public Delegate Sub DisplayGraphFrameEventHandler()
	Public Delegate Sub ExitEfficiencyEventHandler(ByVal isClosed As Boolean)
	Public Delegate Sub LoadFieldActionEventHandler(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short)
	Public Delegate Sub OptChangeEventHandler(ByVal intCode As Short, ByVal intNewValue As Short)
	Public Delegate Sub PrintEffReportEventHandler(ByVal isPreview As Boolean)
	Public Delegate Sub RefreshParamFrameEventHandler()

	Public Event DisplayGraph As DisplayGraphEventHandler

	Public Event OptChange As OptChangeEventHandler
	Public Event PrintEffReport As PrintEffReportEventHandler
	Public Event LoadFieldAction As LoadFieldActionEventHandler
	Public Event ExitEfficiency As ExitEfficiencyEventHandler

	Public Event RefreshParamFrame As RefreshParamFrameEventHandler

	Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
		' Under Option Strict Off, the Short from IntD2S is narrowed to the Boolean isPreview, so
		' any nonzero result means preview.
		RaiseEvent PrintEffReport(IntD2S(mnLOADFLD_PRVW))
	End Sub


	Private Sub cboProcessStyle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboProcessStyle.SelectedIndexChanged
		' Passes the zero-based list index unchanged. Index 0 is the first of the 16 default drop
		' tables, and -1 is sent if the selection is cleared.
		RaiseEvent OptChange(mnLIQUID_FUEL_GROUP, cboProcessStyle.SelectedIndex)
	End Sub

	Private Sub cboProcessStyle_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboProcessStyle.Click
		' The sender's Tag must convert to Short, or CShort throws before the event is raised.
		RaiseEvent LoadFieldAction(mnLOADFLD_ACTION_SET_TXT, mnLOADFLD_EXCESS_AIR, CShort(CType(eventSender, System.Windows.Forms.ComboBox).Tag), 0)
	End Sub

	Private Sub fraOutputmEng_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' Casts the sender to TextBox, so it must be attached to a text box. Any other sender
		' fails the cast.
		RaiseEvent LoadFieldAction(mnLOADFLD_ACTION_SET_TXT, mnLOADFLD_GRAPH_CAPACITY, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
	End Sub

	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
		RaiseEvent ExitEfficiency(IntD2S(vbFalse))
	End Sub

	Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' The index and key code are always zero because help has no per-control target.
		RaiseEvent LoadFieldAction(mnLOADFLD_ACTION_SET_TXT, mnLOADFLD_HELP_INDEX, 0, 0)
	End Sub

	Private Sub fraTurndown_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		RaiseEvent LoadFieldAction(mnLOADFLD_ACTION_SET_TXT, mnLOADFLD_TURNDOWN, 0, 0)
	End Sub

	Private Sub fraZone_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		RaiseEvent LoadFieldAction(mnLOADFLD_ACTION_SET_TXT, mnLOADFLD_SYS_ID, 0, 0)
	End Sub

	Private Sub cboCurves_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCurves.SelectedIndexChanged
		' The list shows "1" to "10", so index 0 means one curve. The index is shifted by
		' mnZERO_BASED before it reaches the owner.
		RaiseEvent OptChange(mnCURVE_SET_GROUP, cboCurves.SelectedIndex + mnZERO_BASED)
	End Sub

	Private Sub cboCurves_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCurves.Click
		RaiseEvent LoadFieldAction(mnLOADFLD_ACTION_SET_TXT, mnLOADFLD_CURVE_LIST, CShort(CType(eventSender, System.Windows.Forms.ComboBox).Tag), 0)
	End Sub

	Private Sub btnDes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDes.Click
		' The value -1 carries nothing. The code alone tells the owner which of the three buttons
		' was pressed.
		RaiseEvent OptChange(mnPARAMETER_DES, -1)
	End Sub

	Private Sub btnMin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnMin.Click
		RaiseEvent OptChange(mnPARAMETER_MIN, -1)
	End Sub

	Private Sub btnMax_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnMax.Click
		RaiseEvent OptChange(mnPARAMETER_MAX, -1)
	End Sub

	Private Sub frmEfficME_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.FormClosing
		' Passes True, whereas cmdExit passes False, so the owner can tell a window close from the
		' Exit button. The close is never cancelled here.
		RaiseEvent ExitEfficiency(IntD2S(vbTrue))
	End Sub


	Private Sub btnOKGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOKGraph.Click

		' The checks run in a fixed order: efficiency, then min/max, then zones, then parametric.
		' If no option is checked, no event is raised.
		If optEfficiency.Checked = True Then
			'Efficiency Graph
			RaiseEvent DisplayGraph(mnGRAPH_TYPE_EFF)

		Else

			If optCombinedMinMax.Checked = True Then
				'Capacity Min and Max
				RaiseEvent DisplayGraph(mnGRAPH_TYPE_MINMAX)
			ElseIf optCombinedZones.Checked = True Then
				' Capacity Min Mid Max
				RaiseEvent DisplayGraph(mnGRAPH_TYPE_MINMID)
			Else
				'Parametric Mid
				If optParametric.Checked = True Then
					' The first OK press with the parametric frame hidden only requests a refresh.
					' The mid-capacity graph is drawn on a later OK press, once the frame is
					' showing.
					If fraParametric.Visible = True Then 'mid
						RaiseEvent DisplayGraph(mnGRAPH_CAPACITY_MID)

					Else
						RaiseEvent RefreshParamFrame()
					End If
				End If
			End If
		End If

	End Sub

	''' <summary>
	''' Asks the owner to show the graph frame (graph type, title, limits and OK).
	''' </summary>
	Private Sub btnGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnGraph.Click
		RaiseEvent DisplayGraphFrame()
	End Sub

	''' <summary>
	''' Closes the graph frame, and the parametric frame with it, without drawing: the cancel
	''' counterpart of btnOKGraph.
	''' </summary>
	Private Sub btnExitGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnExitGraph.Click
		' Hiding the parametric frame as well means the next parametric OK press goes back to
		' requesting a refresh instead of drawing.
		fraGraphs.Visible = False
		fraParametric.Visible = False
	End Sub

	Private Sub txtGraphTitle_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGraphTitle.Leave
		' The title is committed to the owner when focus leaves the box, not on each keystroke.
		RaiseEvent LoadFieldAction(mnLOADFLD_ACTION_SET_TXT, mnLOADFLD_GRAPH_TITLE, 0, 0)
	End Sub

	Private Sub optCombinedMinMax_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optCombinedMinMax.CheckedChanged
		' CheckedChanged fires for both the button being cleared and the one being set. This guard
		' passes only the newly checked one, so each switch gives one OptChange. Checked is
		' resolved late-bound on the sender.
		If eventSender.Checked = False Then Exit Sub
		RaiseEvent OptChange(mnGRAPH_TYPE_MINMAX, 0)
	End Sub

	Private Sub optEfficiency_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optEfficiency.CheckedChanged
		If eventSender.Checked = False Then Exit Sub
		RaiseEvent OptChange(mnGRAPH_TYPE_EFF, 0)
	End Sub

	Private Sub optCombinedZones_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optCombinedZones.CheckedChanged
		If eventSender.Checked = False Then Exit Sub
		RaiseEvent OptChange(mnGRAPH_TYPE_MINMID, 0)
	End Sub

	Private Sub optParametric_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optParametric.CheckedChanged
		If eventSender.Checked = False Then Exit Sub
		' The parametric option reports mnCAPACITY_PARAMETRIC here, but the OK button asks for
		' mnGRAPH_CAPACITY_MID when drawing.
		RaiseEvent OptChange(mnCAPACITY_PARAMETRIC, 0)
	End Sub

End Class
