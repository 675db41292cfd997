Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports PelleTor.LoadFields
Partial Public Class frmEfficME
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

	Private Shared m_vb6FormDefInstance As frmEfficME

	''' <summary>
	''' The shared instance can be set but not read through this property.
	''' </summary>
	Public Shared WriteOnly Property DefInstance() As frmEfficME
		Set(ByVal Value As frmEfficME)
			m_vb6FormDefInstance = Value
		End Set
	End Property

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
		RaiseEvent PrintEffReport(IntD2S(mnLOADFLD_PRVW))
	End Sub


	Private Sub cboProcessStyle_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboProcessStyle.SelectedIndexChanged
		RaiseEvent OptChange(mnLIQUID_FUEL_GROUP, cboProcessStyle.SelectedIndex)
	End Sub

	Private Sub cboProcessStyle_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		RaiseEvent LoadFieldAction(mnLOADFLD_ACTION_SET_TXT, mnLOADFLD_EXCESS_AIR, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
	End Sub

	Private Sub fraOutputmEng_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		RaiseEvent LoadFieldAction(mnLOADFLD_ACTION_SET_TXT, mnLOADFLD_GRAPH_CAPACITY, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
	End Sub

	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
		' The Exit button passes False and form closing passes True, so the owner can tell whether
		' the window is already closing.
		RaiseEvent ExitEfficiency(IntD2S(vbFalse))
	End Sub

	Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		RaiseEvent LoadFieldAction(mnLOADFLD_ACTION_SET_TXT, mnLOADFLD_HELP_INDEX, 0, 0)
	End Sub

	Private Sub fraTurndown_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		RaiseEvent LoadFieldAction(mnLOADFLD_ACTION_SET_TXT, mnLOADFLD_TURNDOWN, 0, 0)
	End Sub

	Private Sub fraZone_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		RaiseEvent LoadFieldAction(mnLOADFLD_ACTION_SET_TXT, mnLOADFLD_SYS_ID, 0, 0)
	End Sub

	Private Sub cboCurves_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCurves.SelectedIndexChanged
		RaiseEvent OptChange(mnCURVE_SET_GROUP, cboCurves.SelectedIndex + mnZERO_BASED)
	End Sub

	Private Sub cboCurves_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		RaiseEvent LoadFieldAction(mnLOADFLD_ACTION_SET_TXT, mnLOADFLD_CURVE_LIST, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
	End Sub

	Private Sub btnDes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDes.Click
		' The design, minimum and maximum buttons carry no value of their own, so -1 fills the
		' value slot. The graph type options send 0 there instead.
		RaiseEvent OptChange(mnPARAMETER_DES, -1)
	End Sub

	Private Sub btnMin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnMin.Click
		RaiseEvent OptChange(mnPARAMETER_MIN, -1)
	End Sub

	Private Sub btnMax_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnMax.Click
		RaiseEvent OptChange(mnPARAMETER_MAX, -1)
	End Sub

	Private Sub frmEfficME_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
		RaiseEvent ExitEfficiency(IntD2S(vbTrue))
	End Sub


	Private Sub btnOKGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOKGraph.Click

		' Options are tested in this order, and only the first checked one raises an event. If
		' none is checked, nothing is raised.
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
					' A parametric choice with the frame hidden asks the owner to refresh the
					' frame instead of drawing. The mid graph is raised only once the frame is
					' visible.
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
	''' The title is sent when focus leaves the box, not on each keystroke.
	''' </summary>
	Private Sub txtGraphTitle_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGraphTitle.Leave
		RaiseEvent LoadFieldAction(mnLOADFLD_ACTION_SET_TXT, mnLOADFLD_GRAPH_TITLE, 0, 0)
	End Sub

	Private Sub optCombinedMinMax_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optCombinedMinMax.CheckedChanged
		' CheckedChanged fires for the button being cleared as well as the one being set, so this
		' guard makes each switch raise OptChange only once, for the newly checked option. Checked
		' is read late-bound, which Option Strict Off permits.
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
		RaiseEvent OptChange(mnCAPACITY_PARAMETRIC, 0)
	End Sub

End Class
