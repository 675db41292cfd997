' The form for a feed inlet's zones: the constructor builds and lays out every control, wires each
' zone's entry boxes to their handlers, and the disposal override releases the component container
' that holds the tooltip. Zone controls are reached by a field prefix plus the zone digit, both
' when handlers are attached and when btnKGDS hands a zone's button to the owner. Typed values
' reach the owner through the LoadFieldAction event, raised with a per-field code on each key.
Partial Public Class frmFeed
  Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#Region " Code for initialisation "

  ''' <summary>
  ''' The base form is constructed first, so that InitializeComponent can create controls, move them
  ''' into their frames and attach handlers on a live form.
  ''' </summary>
  Public Sub New()
    MyBase.New()
    InitializeComponent()
  End Sub

  ''' <summary>
  ''' Zone columns: one line per field, zone 0 on the form and zones 1 to 4 in their panels, which
  ''' the owner hides for an empty zone. The other controls follow in a grid on the right, the
  ''' frames below them. The vessel-design panel and the feed warning start hidden.
  ''' </summary>
  Private Sub InitializeComponent()
    components = New System.ComponentModel.Container
    ToolTip1 = New ToolTip(components)
    SuspendLayout()
    CreateControls(Me)
    MoveInto(Me, fraHeader, "Label7 _Label4_0 txtQuote _Label4_1 txtRevision _Label4_2 txtCustomer _Label4_3 txtDate _Label4_4 txtUserID _Label4_5 txtCase txtTower")
    MoveInto(Me, pnlHeader, "Label47 lblFolder Label51 lblDocument Label52 lblCustomerP Label54 lblVesselName Label55 lblCaseNameP Label56 lblUserIDP lblPLM")
    MoveInto(Me, fraMinMax, "btnDes btnMin btnMax")
    MoveInto(Me, fraFeedWarning, "Label14 cmdWarningOK")
    MoveInto(Me, fraVesselDesign, "lblDPV1 txtDPV1 lblHeightUnit Label89 lblDPV2 txtDPV2 lblHeightUnit1 Label95 lblDPV3 txtDPV3 lblHeightUnit2 Label121 " & _
      "lblDPV4 txtDPV4 lblHeightUnit3 Label68 lblDPV31 lblDPV32 lblLengthUnit2 lblLengthUnit3 Label124 Label72 Label73 Label114 Label119 " & _
      "lblCFacUnit7 Label207 Label169 Label168 Label163 btnVesselDesignClose")
    Grid(Me, 4, 514, 4)
    ArrangeSets(Me, "lblColumnID", 4, True, 4, 4)
    ArrangeSets(Me, "txtZone txtDescription txtDiameter txtArea txtK txtVapVeloc txtEquDia txtNozzleID txtPipeArea txtPipeVeloc txtInletDP " & _
      "txtOutPipeID txtOutPipeArea txtOutPipeVeloc txtOutletDP txtFeedDens txtMomentum lblVapOutMomentum lblLiqOutMomentum txtDevice " & _
      "txtEntFraction txtVEntr txtMaxSize txtFeedPipe txtFroudVap txtFroudLiq txtFlowType lblNozzleStyle btnGraph btnYEV btnVSL btnKGDS", 4, True, 4, 26, "pnlColumn")
    ' The entry fields of each zone: its load handler when the box is left, its cursor handlers
    ' on a key or a double click, and each key sent on with the field's code (action 1), so
    ' that the owner takes the typed value when the box is left.
    Dim strField() As String = {"txtZone", "txtDescription", "txtDiameter", "txtArea", "txtNozzleID", "txtOutPipeID"}
    Dim intField() As Short = {0, 12, 2, 7, 123, 85}
    For i As Short = 0 To 4
      AddHandler FindControl(Me, "txtZone" & i).Leave, AddressOf LoadField
      AddHandler FindControl(Me, "txtZone" & i).KeyDown, AddressOf BeforeKeyDown
      AddHandler FindControl(Me, "txtZone" & i).DoubleClick, AddressOf BeforeDouble
      AddHandler FindControl(Me, "txtDescription" & i).Leave, AddressOf TotalTonnesLoadField
      AddHandler FindControl(Me, "txtDescription" & i).KeyDown, AddressOf BeforeKeyDownTT
      AddHandler FindControl(Me, "txtDiameter" & i).Leave, AddressOf XF50LoadField
      AddHandler FindControl(Me, "txtDiameter" & i).DoubleClick, AddressOf BeforeDoubleXF50
      AddHandler FindControl(Me, "txtArea" & i).Leave, AddressOf VSLTPALoadField
      AddHandler FindControl(Me, "txtArea" & i).DoubleClick, AddressOf BeforeDoubleVSLTPA
      AddHandler FindControl(Me, "txtNozzleID" & i).Leave, AddressOf VSLTPHLoadField
      AddHandler FindControl(Me, "txtNozzleID" & i).DoubleClick, AddressOf BeforeDoubleVSLTPH
      AddHandler FindControl(Me, "txtOutPipeID" & i).Leave, AddressOf VSLSpeedLoadField
      For k As Integer = 0 To UBound(strField)
        Dim intCode As Short = intField(k)
        AddHandler FindControl(Me, strField(k) & i).KeyDown, Sub(sender As Object, e As KeyEventArgs) RaiseEvent LoadFieldAction(1, intCode, CShort(CType(sender, TextBox).Tag), CShort(e.KeyCode))
      Next
    Next
    fraVesselDesign.Visible = False
    fraFeedWarning.Visible = False
    Text = "Feed Inlet"
    ClientSize = New Size(940, 760)
    AutoScroll = True
    ResumeLayout()
  End Sub

  ''' <summary>
  ''' The export button of zone intZone.
  ''' </summary>
  Public ReadOnly Property btnKGDS(ByVal intZone As Short) As Button
    Get
      ' The name is built from the prefix and the zone number, so zone 3 looks up "btnKGDS3"; this
      ' relies on the per-zone naming used when the sets were arranged.
      Return FindControl(Me, "btnKGDS" & intZone)
    End Get
  End Property

  ''' <summary>
  ''' Managed parts are released only when disposing is true, which is the call from Dispose rather
  ''' than from the finalizer; the base call runs in both cases so the window handle is freed.
  ''' </summary>
  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      ' components holds ToolTip1, so disposing it also disposes the tooltip.
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub

  ''' <summary>
  ''' Receives the header labels, the quote, revision, customer, date, user and case boxes, and
  ''' txtTower, through MoveInto.
  ''' </summary>
  Public WithEvents fraHeader As System.Windows.Forms.GroupBox
  Public WithEvents Label7 As System.Windows.Forms.Label
  Public WithEvents _Label4_2 As System.Windows.Forms.Label
  Public WithEvents _Label4_5 As System.Windows.Forms.Label
  Public WithEvents _Label4_3 As System.Windows.Forms.Label
  Public WithEvents _Label4_0 As System.Windows.Forms.Label
  Public WithEvents _Label4_4 As System.Windows.Forms.Label
  Public WithEvents _Label4_1 As System.Windows.Forms.Label
  ''' <summary>
  ''' The trailing digit is the zone number that InitializeComponent appends to a prefix when it
  ''' looks controls up by name, so a rename has to keep both prefix and digit.
  ''' </summary>
  Public WithEvents txtZone3 As System.Windows.Forms.TextBox
  Public WithEvents txtZone2 As System.Windows.Forms.TextBox
  Public WithEvents txtZone1 As System.Windows.Forms.TextBox
  Public WithEvents txtZone0 As System.Windows.Forms.TextBox
  ''' <summary>
  ''' The five column headings are placed as one set by ArrangeSets with the prefix lblColumnID.
  ''' </summary>
  Public WithEvents lblColumnID4 As System.Windows.Forms.Label
  Public WithEvents lblColumnID3 As System.Windows.Forms.Label
  Public WithEvents lblColumnID2 As System.Windows.Forms.Label
  Public WithEvents lblColumnID1 As System.Windows.Forms.Label
  Public WithEvents lblColumnID0 As System.Windows.Forms.Label
  Public WithEvents _lblLabel1_2 As System.Windows.Forms.Label
  ''' <summary>
  ''' Leaving one of these boxes runs XF50LoadField, and each key raises LoadFieldAction with field
  ''' code 2.
  ''' </summary>
  Public WithEvents txtDiameter3 As System.Windows.Forms.TextBox
  Public WithEvents txtDiameter2 As System.Windows.Forms.TextBox
  Public WithEvents txtDiameter1 As System.Windows.Forms.TextBox
  Public WithEvents txtDiameter0 As System.Windows.Forms.TextBox
  Public WithEvents Label2 As System.Windows.Forms.Label
  Public WithEvents _lblLabel3_1 As System.Windows.Forms.Label
  Public WithEvents Label4 As System.Windows.Forms.Label
  Public WithEvents Label6 As System.Windows.Forms.Label
  Public WithEvents Label9 As System.Windows.Forms.Label
  Public WithEvents Label11 As System.Windows.Forms.Label
  Public WithEvents Label12 As System.Windows.Forms.Label
  Public WithEvents Label13 As System.Windows.Forms.Label
  Public WithEvents Label15 As System.Windows.Forms.Label
  Public WithEvents Label17 As System.Windows.Forms.Label
  Public WithEvents Label18 As System.Windows.Forms.Label
  Public WithEvents Label23 As System.Windows.Forms.Label
  Public WithEvents Label24 As System.Windows.Forms.Label
  Public WithEvents cmdExit As System.Windows.Forms.Button
  ''' <summary>
  ''' Leaving one of these boxes runs VSLTPHLoadField, a double click runs BeforeDoubleVSLTPH, and
  ''' each key raises LoadFieldAction with field code 123.
  ''' </summary>
  Public WithEvents txtNozzleID3 As System.Windows.Forms.TextBox
  Public WithEvents txtNozzleID2 As System.Windows.Forms.TextBox
  Public WithEvents txtNozzleID1 As System.Windows.Forms.TextBox
  Public WithEvents txtNozzleID0 As System.Windows.Forms.TextBox
  ''' <summary>
  ''' These boxes get no handlers of their own; they are only placed in the zone columns.
  ''' </summary>
  Public WithEvents txtPipeArea3 As System.Windows.Forms.TextBox
  Public WithEvents txtPipeArea2 As System.Windows.Forms.TextBox
  Public WithEvents txtPipeArea1 As System.Windows.Forms.TextBox
  Public WithEvents txtPipeArea0 As System.Windows.Forms.TextBox
  Public WithEvents txtPipeVeloc3 As System.Windows.Forms.TextBox
  Public WithEvents txtPipeVeloc2 As System.Windows.Forms.TextBox
  Public WithEvents txtPipeVeloc1 As System.Windows.Forms.TextBox
  Public WithEvents txtPipeVeloc0 As System.Windows.Forms.TextBox
  Public WithEvents txtFeedDens3 As System.Windows.Forms.TextBox
  Public WithEvents txtFeedDens2 As System.Windows.Forms.TextBox
  Public WithEvents txtFeedDens1 As System.Windows.Forms.TextBox
  Public WithEvents txtFeedDens0 As System.Windows.Forms.TextBox
  Public WithEvents txtMomentum3 As System.Windows.Forms.TextBox
  Public WithEvents txtMomentum2 As System.Windows.Forms.TextBox
  Public WithEvents txtMomentum1 As System.Windows.Forms.TextBox
  Public WithEvents txtMomentum0 As System.Windows.Forms.TextBox
  Public WithEvents txtDevice3 As System.Windows.Forms.TextBox
  Public WithEvents txtDevice2 As System.Windows.Forms.TextBox
  Public WithEvents txtDevice1 As System.Windows.Forms.TextBox
  Public WithEvents txtDevice0 As System.Windows.Forms.TextBox
  Public WithEvents txtMaxSize3 As System.Windows.Forms.TextBox
  Public WithEvents txtMaxSize2 As System.Windows.Forms.TextBox
  Public WithEvents txtMaxSize1 As System.Windows.Forms.TextBox
  Public WithEvents txtMaxSize0 As System.Windows.Forms.TextBox
  Public WithEvents txtEntFraction3 As System.Windows.Forms.TextBox
  Public WithEvents txtEntFraction2 As System.Windows.Forms.TextBox
  Public WithEvents txtEntFraction1 As System.Windows.Forms.TextBox
  Public WithEvents txtEntFraction0 As System.Windows.Forms.TextBox
  Public WithEvents txtVapVeloc3 As System.Windows.Forms.TextBox
  Public WithEvents txtVapVeloc2 As System.Windows.Forms.TextBox
  Public WithEvents txtVapVeloc1 As System.Windows.Forms.TextBox
  Public WithEvents txtVapVeloc0 As System.Windows.Forms.TextBox
  Public WithEvents txtEquDia3 As System.Windows.Forms.TextBox
  Public WithEvents txtEquDia2 As System.Windows.Forms.TextBox
  Public WithEvents txtEquDia1 As System.Windows.Forms.TextBox
  Public WithEvents txtEquDia0 As System.Windows.Forms.TextBox
  ''' <summary>
  ''' Arranged in the zone columns with the other per-zone sets; no handler is attached to these
  ''' boxes.
  ''' </summary>
  Public WithEvents txtFeedPipe3 As System.Windows.Forms.TextBox
  Public WithEvents txtFeedPipe2 As System.Windows.Forms.TextBox
  Public WithEvents txtFeedPipe1 As System.Windows.Forms.TextBox
#End Region

#End Region

End Class
