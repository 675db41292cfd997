Namespace VelteRio
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUnits
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
        InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents chkDefUnits As System.Windows.Forms.CheckBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents _lblUnits_31 As System.Windows.Forms.Label
    Public WithEvents _lblUnits_36 As System.Windows.Forms.Label
    Public WithEvents _lblUnits_38 As System.Windows.Forms.Label
    Public WithEvents _lblUnits_19 As System.Windows.Forms.Label
    Public WithEvents lblPDrop As System.Windows.Forms.Label
    Public WithEvents _lblUnits_21 As System.Windows.Forms.Label
    Public WithEvents _lblUnits_24 As System.Windows.Forms.Label
    Public WithEvents _lblUnits_25 As System.Windows.Forms.Label
    Public WithEvents _lblUnits_26 As System.Windows.Forms.Label
    Public WithEvents _lblUnits_27 As System.Windows.Forms.Label
    Public WithEvents lblSpecMassRate As System.Windows.Forms.Label
    Public WithEvents _lblUnits_1 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents Label49 As System.Windows.Forms.Label
    Public WithEvents _lblUnits_30 As System.Windows.Forms.Label
    Public WithEvents lblPDropAbs As System.Windows.Forms.Label
    Public WithEvents cboTwrDia As System.Windows.Forms.ComboBox
    Public WithEvents cboWeirLoad As System.Windows.Forms.ComboBox
    Public WithEvents cboPDropTray As System.Windows.Forms.ComboBox
    Public WithEvents cboVelocity As System.Windows.Forms.ComboBox
    Public WithEvents cboHeight As System.Windows.Forms.ComboBox
    Public WithEvents cboLength As System.Windows.Forms.ComboBox
    Public WithEvents cboSmallDim As System.Windows.Forms.ComboBox
    Public WithEvents cboMassRatePerArea As System.Windows.Forms.ComboBox
    Public WithEvents cboCFactor As System.Windows.Forms.ComboBox
    Public WithEvents cboPDropAbs As System.Windows.Forms.ComboBox
    Public WithEvents cboMassRate As System.Windows.Forms.ComboBox
    Public WithEvents cboVapDensity As System.Windows.Forms.ComboBox
    Public WithEvents cboVapVolumeRate As System.Windows.Forms.ComboBox
    Public WithEvents cboVapStdRate As System.Windows.Forms.ComboBox
    Public WithEvents cboVapLoad As System.Windows.Forms.ComboBox
    Public WithEvents cboLiqVolumeRate As System.Windows.Forms.ComboBox
    Public WithEvents cboLiqLoad As System.Windows.Forms.ComboBox
    Public WithEvents cboTemperature As System.Windows.Forms.ComboBox
    Public WithEvents cboPressure As System.Windows.Forms.ComboBox
    Public WithEvents cboEnthalpy As System.Windows.Forms.ComboBox
    Public WithEvents cboArea As System.Windows.Forms.ComboBox
    Public WithEvents cboFFactor As System.Windows.Forms.ComboBox
    Public WithEvents cboPDropPack As System.Windows.Forms.ComboBox
    Public WithEvents cboWeight As System.Windows.Forms.ComboBox
    Public WithEvents lblWeight As System.Windows.Forms.Label
    Public WithEvents lblCurrency As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents cboHeatRate As System.Windows.Forms.ComboBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents cboVolume As System.Windows.Forms.ComboBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents cboLiqDensity As System.Windows.Forms.ComboBox
    Public WithEvents cboPDropInt As System.Windows.Forms.ComboBox
    Public WithEvents lblHead As System.Windows.Forms.Label
    Public WithEvents cboHead As System.Windows.Forms.ComboBox
    Public WithEvents cboPDropHot As System.Windows.Forms.ComboBox
    Public WithEvents lblPDropHot As System.Windows.Forms.Label
    Public WithEvents cboPDropPerLgt As System.Windows.Forms.ComboBox
    Public WithEvents lblPDropPerLgt As System.Windows.Forms.Label
    Public WithEvents lblMixedVolRate As System.Windows.Forms.Label
    Public WithEvents cboTotalVolRate As System.Windows.Forms.ComboBox
    Public WithEvents cboCurrency As System.Windows.Forms.ComboBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUnits))
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me._lblUnits_31 = New System.Windows.Forms.Label
Me._lblUnits_36 = New System.Windows.Forms.Label
Me._lblUnits_38 = New System.Windows.Forms.Label
Me._lblUnits_24 = New System.Windows.Forms.Label
Me._lblUnits_25 = New System.Windows.Forms.Label
Me._lblUnits_26 = New System.Windows.Forms.Label
Me._lblUnits_27 = New System.Windows.Forms.Label
Me.lblSpecMassRate = New System.Windows.Forms.Label
Me._lblUnits_1 = New System.Windows.Forms.Label
Me.Label16 = New System.Windows.Forms.Label
Me.Label17 = New System.Windows.Forms.Label
Me.Label18 = New System.Windows.Forms.Label
Me.Label21 = New System.Windows.Forms.Label
Me.Label30 = New System.Windows.Forms.Label
Me.Label33 = New System.Windows.Forms.Label
Me.Label45 = New System.Windows.Forms.Label
Me._lblUnits_30 = New System.Windows.Forms.Label
Me.lblWeight = New System.Windows.Forms.Label
Me.Label4 = New System.Windows.Forms.Label
Me.Label5 = New System.Windows.Forms.Label
Me.Label6 = New System.Windows.Forms.Label
Me.chkDefUnits = New System.Windows.Forms.CheckBox
Me.cmdCancel = New System.Windows.Forms.Button
Me.cmdOK = New System.Windows.Forms.Button
Me.cboTwrDia = New System.Windows.Forms.ComboBox
Me.cboWeirLoad = New System.Windows.Forms.ComboBox
Me.cboPDropTray = New System.Windows.Forms.ComboBox
Me.cboVelocity = New System.Windows.Forms.ComboBox
Me.cboHeight = New System.Windows.Forms.ComboBox
Me.cboLength = New System.Windows.Forms.ComboBox
Me.cboSmallDim = New System.Windows.Forms.ComboBox
Me._lblUnits_19 = New System.Windows.Forms.Label
Me.lblPDrop = New System.Windows.Forms.Label
Me._lblUnits_21 = New System.Windows.Forms.Label
Me.cboMassRatePerArea = New System.Windows.Forms.ComboBox
Me.cboCFactor = New System.Windows.Forms.ComboBox
Me.cboPDropAbs = New System.Windows.Forms.ComboBox
Me.cboMassRate = New System.Windows.Forms.ComboBox
Me.cboVapDensity = New System.Windows.Forms.ComboBox
Me.cboVapVolumeRate = New System.Windows.Forms.ComboBox
Me.cboVapStdRate = New System.Windows.Forms.ComboBox
Me.cboVapLoad = New System.Windows.Forms.ComboBox
Me.Label49 = New System.Windows.Forms.Label
Me.cboLiqVolumeRate = New System.Windows.Forms.ComboBox
Me.cboLiqLoad = New System.Windows.Forms.ComboBox
Me.cboTemperature = New System.Windows.Forms.ComboBox
Me.cboPressure = New System.Windows.Forms.ComboBox
Me.cboEnthalpy = New System.Windows.Forms.ComboBox
Me.cboArea = New System.Windows.Forms.ComboBox
Me.cboFFactor = New System.Windows.Forms.ComboBox
Me.lblPDropAbs = New System.Windows.Forms.Label
Me.cboPDropPack = New System.Windows.Forms.ComboBox
Me.cboWeight = New System.Windows.Forms.ComboBox
Me.cboCurrency = New System.Windows.Forms.ComboBox
Me.lblCurrency = New System.Windows.Forms.Label
Me.cboHeatRate = New System.Windows.Forms.ComboBox
Me.cboVolume = New System.Windows.Forms.ComboBox
Me.cboLiqDensity = New System.Windows.Forms.ComboBox
Me.cboPDropInt = New System.Windows.Forms.ComboBox
Me.lblHead = New System.Windows.Forms.Label
Me.cboHead = New System.Windows.Forms.ComboBox
Me.cboPDropHot = New System.Windows.Forms.ComboBox
Me.lblPDropHot = New System.Windows.Forms.Label
Me.cboPDropPerLgt = New System.Windows.Forms.ComboBox
Me.lblPDropPerLgt = New System.Windows.Forms.Label
Me.lblMixedVolRate = New System.Windows.Forms.Label
Me.cboTotalVolRate = New System.Windows.Forms.ComboBox
Me.SuspendLayout()
'
'_lblUnits_31
'
Me._lblUnits_31.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me._lblUnits_31.Cursor = System.Windows.Forms.Cursors.Default
Me._lblUnits_31.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me._lblUnits_31.ForeColor = System.Drawing.Color.Black
Me._lblUnits_31.Location = New System.Drawing.Point(3, 4)
Me._lblUnits_31.Name = "_lblUnits_31"
Me._lblUnits_31.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblUnits_31.Size = New System.Drawing.Size(5, 22)
Me._lblUnits_31.TabIndex = 7
Me._lblUnits_31.Text = "Mass Rate"
Me._lblUnits_31.TextAlign = System.Drawing.ContentAlignment.TopRight
Me.ToolTip1.SetToolTip(Me._lblUnits_31, "Click here for help on this input.")
'
'_lblUnits_36
'
Me._lblUnits_36.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me._lblUnits_36.Cursor = System.Windows.Forms.Cursors.Default
Me._lblUnits_36.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me._lblUnits_36.ForeColor = System.Drawing.Color.Black
Me._lblUnits_36.Location = New System.Drawing.Point(9, 16)
Me._lblUnits_36.Name = "_lblUnits_36"
Me._lblUnits_36.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblUnits_36.Size = New System.Drawing.Size(11, 22)
Me._lblUnits_36.TabIndex = 12
Me._lblUnits_36.Text = "Wt. Tower"
Me._lblUnits_36.TextAlign = System.Drawing.ContentAlignment.TopRight
Me.ToolTip1.SetToolTip(Me._lblUnits_36, "Click here for help on this input.")
'
'_lblUnits_38
'
Me._lblUnits_38.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me._lblUnits_38.Cursor = System.Windows.Forms.Cursors.Default
Me._lblUnits_38.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me._lblUnits_38.ForeColor = System.Drawing.SystemColors.ControlText
Me._lblUnits_38.Location = New System.Drawing.Point(8, 16)
Me._lblUnits_38.Name = "_lblUnits_38"
Me._lblUnits_38.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblUnits_38.Size = New System.Drawing.Size(14, 21)
Me._lblUnits_38.TabIndex = 16
Me._lblUnits_38.Text = "Tower Diam."
Me._lblUnits_38.TextAlign = System.Drawing.ContentAlignment.TopRight
Me.ToolTip1.SetToolTip(Me._lblUnits_38, "Click here for help on this input.")
'
'_lblUnits_24
'
Me._lblUnits_24.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me._lblUnits_24.Cursor = System.Windows.Forms.Cursors.Default
Me._lblUnits_24.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me._lblUnits_24.ForeColor = System.Drawing.Color.Black
Me._lblUnits_24.Location = New System.Drawing.Point(17, 18)
Me._lblUnits_24.Name = "_lblUnits_24"
Me._lblUnits_24.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblUnits_24.Size = New System.Drawing.Size(19, 24)
Me._lblUnits_24.TabIndex = 21
Me._lblUnits_24.Text = "Standard Vol. Rate"
Me._lblUnits_24.TextAlign = System.Drawing.ContentAlignment.TopRight
Me.ToolTip1.SetToolTip(Me._lblUnits_24, "Click here for help on this input.")
'
'_lblUnits_25
'
Me._lblUnits_25.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me._lblUnits_25.Cursor = System.Windows.Forms.Cursors.Default
Me._lblUnits_25.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me._lblUnits_25.ForeColor = System.Drawing.Color.Black
Me._lblUnits_25.Location = New System.Drawing.Point(22, 23)
Me._lblUnits_25.Name = "_lblUnits_25"
Me._lblUnits_25.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblUnits_25.Size = New System.Drawing.Size(24, 16)
Me._lblUnits_25.TabIndex = 25
Me._lblUnits_25.Text = "Specific Dens."
Me._lblUnits_25.TextAlign = System.Drawing.ContentAlignment.TopRight
Me.ToolTip1.SetToolTip(Me._lblUnits_25, "Click here for help on this input.")
'
'_lblUnits_26
'
Me._lblUnits_26.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me._lblUnits_26.Cursor = System.Windows.Forms.Cursors.Default
Me._lblUnits_26.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me._lblUnits_26.ForeColor = System.Drawing.Color.Black
Me._lblUnits_26.Location = New System.Drawing.Point(26, 27)
Me._lblUnits_26.Name = "_lblUnits_26"
Me._lblUnits_26.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblUnits_26.Size = New System.Drawing.Size(28, 21)
Me._lblUnits_26.TabIndex = 29
Me._lblUnits_26.Text = "Tot.Volume Rate"
Me._lblUnits_26.TextAlign = System.Drawing.ContentAlignment.TopRight
Me.ToolTip1.SetToolTip(Me._lblUnits_26, "Click here for help on this input.")
'
'_lblUnits_27
'
Me._lblUnits_27.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me._lblUnits_27.Cursor = System.Windows.Forms.Cursors.Default
Me._lblUnits_27.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me._lblUnits_27.ForeColor = System.Drawing.Color.Black
Me._lblUnits_27.Location = New System.Drawing.Point(26, 24)
Me._lblUnits_27.Name = "_lblUnits_27"
Me._lblUnits_27.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblUnits_27.Size = New System.Drawing.Size(30, 24)
Me._lblUnits_27.TabIndex = 31
Me._lblUnits_27.Text = "Vol. Mass Rate"
Me._lblUnits_27.TextAlign = System.Drawing.ContentAlignment.TopRight
Me.ToolTip1.SetToolTip(Me._lblUnits_27, "Click here for help on this input.")
'
'lblSpecMassRate
'
Me.lblSpecMassRate.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.lblSpecMassRate.Cursor = System.Windows.Forms.Cursors.Default
Me.lblSpecMassRate.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblSpecMassRate.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblSpecMassRate.Location = New System.Drawing.Point(9, 33)
Me.lblSpecMassRate.Name = "lblSpecMassRate"
Me.lblSpecMassRate.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblSpecMassRate.Size = New System.Drawing.Size(34, 21)
Me.lblSpecMassRate.TabIndex = 35
Me.lblSpecMassRate.Text = "Spec. Mass Rate"
Me.lblSpecMassRate.TextAlign = System.Drawing.ContentAlignment.TopCenter
Me.ToolTip1.SetToolTip(Me.lblSpecMassRate, "Click here for help on this input.")
'
'_lblUnits_1
'
Me._lblUnits_1.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me._lblUnits_1.Cursor = System.Windows.Forms.Cursors.Default
Me._lblUnits_1.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me._lblUnits_1.ForeColor = System.Drawing.SystemColors.ControlText
Me._lblUnits_1.Location = New System.Drawing.Point(12, 38)
Me._lblUnits_1.Name = "_lblUnits_1"
Me._lblUnits_1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblUnits_1.Size = New System.Drawing.Size(39, 21)
Me._lblUnits_1.TabIndex = 17
Me._lblUnits_1.Text = "Vapor Mass Rate"
Me._lblUnits_1.TextAlign = System.Drawing.ContentAlignment.TopRight
Me.ToolTip1.SetToolTip(Me._lblUnits_1, "Click here for help on this input.")
'
'Label16
'
Me.Label16.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
Me.Label16.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label16.ForeColor = System.Drawing.Color.Black
Me.Label16.Location = New System.Drawing.Point(41, 33)
Me.Label16.Name = "Label16"
Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label16.Size = New System.Drawing.Size(5, 22)
Me.Label16.TabIndex = 16
Me.Label16.Text = "Spec. Mass."
Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
Me.ToolTip1.SetToolTip(Me.Label16, "Click here for help on this input.")
'
'Label17
'
Me.Label17.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
Me.Label17.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label17.ForeColor = System.Drawing.Color.Black
Me.Label17.Location = New System.Drawing.Point(42, 43)
Me.Label17.Name = "Label17"
Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label17.Size = New System.Drawing.Size(44, 16)
Me.Label17.TabIndex = 15
Me.Label17.Text = "Height/ Diameter"
Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
Me.ToolTip1.SetToolTip(Me.Label17, "Click here for help on this input.")
'
'Label18
'
Me.Label18.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
Me.Label18.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label18.ForeColor = System.Drawing.Color.Black
Me.Label18.Location = New System.Drawing.Point(9, 43)
Me.Label18.Name = "Label18"
Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label18.Size = New System.Drawing.Size(18, 22)
Me.Label18.TabIndex = 14
Me.Label18.Text = "C1 Factor"
Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
Me.ToolTip1.SetToolTip(Me.Label18, "Click here for help on this input.")
'
'Label21
'
Me.Label21.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
Me.Label21.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label21.ForeColor = System.Drawing.Color.Black
Me.Label21.Location = New System.Drawing.Point(17, 42)
Me.Label21.Name = "Label21"
Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label21.Size = New System.Drawing.Size(14, 22)
Me.Label21.TabIndex = 47
Me.Label21.Text = "Represented By"
Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
Me.ToolTip1.SetToolTip(Me.Label21, "Click here for help on this input.")
'
'Label30
'
Me.Label30.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
Me.Label30.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label30.Location = New System.Drawing.Point(9, 19)
Me.Label30.Name = "Label30"
Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label30.Size = New System.Drawing.Size(48, 22)
Me.Label30.TabIndex = 29
Me.Label30.Text = "Std. Volume Mass Rate"
Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopCenter
Me.ToolTip1.SetToolTip(Me.Label30, "Click here for help on this input.")
'
'Label33
'
Me.Label33.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
Me.Label33.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label33.Location = New System.Drawing.Point(9, 23)
Me.Label33.Name = "Label33"
Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label33.Size = New System.Drawing.Size(48, 21)
Me.Label33.TabIndex = 49
Me.Label33.Text = "Standard Vapor Rate"
Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopCenter
Me.ToolTip1.SetToolTip(Me.Label33, "Click here for help on this input.")
'
'Label45
'
Me.Label45.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
Me.Label45.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label45.Location = New System.Drawing.Point(9, 18)
Me.Label45.Name = "Label45"
Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label45.Size = New System.Drawing.Size(48, 21)
Me.Label45.TabIndex = 50
Me.Label45.Text = "Std. Vol. Rate"
Me.Label45.TextAlign = System.Drawing.ContentAlignment.TopCenter
Me.ToolTip1.SetToolTip(Me.Label45, "Click here for help on this input.")
'
'_lblUnits_30
'
Me._lblUnits_30.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me._lblUnits_30.Cursor = System.Windows.Forms.Cursors.Default
Me._lblUnits_30.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me._lblUnits_30.ForeColor = System.Drawing.Color.Black
Me._lblUnits_30.Location = New System.Drawing.Point(25, 52)
Me._lblUnits_30.Name = "_lblUnits_30"
Me._lblUnits_30.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblUnits_30.Size = New System.Drawing.Size(53, 22)
Me._lblUnits_30.TabIndex = 54
Me._lblUnits_30.Text = "Gas Temp."
Me._lblUnits_30.TextAlign = System.Drawing.ContentAlignment.TopRight
Me.ToolTip1.SetToolTip(Me._lblUnits_30, "Click here for help on this input.")
'
'lblWeight
'
Me.lblWeight.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.lblWeight.Cursor = System.Windows.Forms.Cursors.Default
Me.lblWeight.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblWeight.ForeColor = System.Drawing.Color.Black
Me.lblWeight.Location = New System.Drawing.Point(55, 56)
Me.lblWeight.Name = "lblWeight"
Me.lblWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblWeight.Size = New System.Drawing.Size(38, 17)
Me.lblWeight.TabIndex = 57
Me.lblWeight.Text = "Unit Weight Tower"
Me.lblWeight.TextAlign = System.Drawing.ContentAlignment.TopRight
Me.ToolTip1.SetToolTip(Me.lblWeight, "Click here for help on this input.")
'
'Label4
'
Me.Label4.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
Me.Label4.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label4.ForeColor = System.Drawing.Color.Black
Me.Label4.Location = New System.Drawing.Point(25, 58)
Me.Label4.Name = "Label4"
Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label4.Size = New System.Drawing.Size(53, 22)
Me.Label4.TabIndex = 59
Me.Label4.Text = "Currency"
Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
Me.ToolTip1.SetToolTip(Me.Label4, "Click here for help on this input.")
'
'Label5
'
Me.Label5.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
Me.Label5.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label5.ForeColor = System.Drawing.Color.Black
Me.Label5.Location = New System.Drawing.Point(26, 38)
Me.Label5.Name = "Label5"
Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label5.Size = New System.Drawing.Size(28, 21)
Me.Label5.TabIndex = 60
Me.Label5.Text = "Abs. Pressure"
Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
Me.ToolTip1.SetToolTip(Me.Label5, "Click here for help on this input.")
'
'Label6
'
Me.Label6.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
Me.Label6.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label6.Location = New System.Drawing.Point(12, 27)
Me.Label6.Name = "Label6"
Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label6.Size = New System.Drawing.Size(39, 21)
Me.Label6.TabIndex = 61
Me.Label6.Text = "Volume Rate"
Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
Me.ToolTip1.SetToolTip(Me.Label6, "Click here for help on this input.")
'
'chkDefUnits
'
Me.chkDefUnits.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.chkDefUnits.Cursor = System.Windows.Forms.Cursors.Default
Me.chkDefUnits.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.chkDefUnits.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkDefUnits.Location = New System.Drawing.Point(22, 62)
Me.chkDefUnits.Name = "chkDefUnits"
Me.chkDefUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkDefUnits.Size = New System.Drawing.Size(44, 25)
Me.chkDefUnits.TabIndex = 2
Me.chkDefUnits.Text = "Default Units"
Me.chkDefUnits.UseVisualStyleBackColor = False
'
'cmdCancel
'
Me.cmdCancel.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdCancel.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdCancel.Location = New System.Drawing.Point(63, 64)
Me.cmdCancel.Name = "cmdCancel"
Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdCancel.Size = New System.Drawing.Size(65, 25)
Me.cmdCancel.TabIndex = 1
Me.cmdCancel.Text = "&Cancel"
Me.cmdCancel.UseVisualStyleBackColor = False
'
'cmdOK
'
Me.cmdOK.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdOK.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdOK.Location = New System.Drawing.Point(67, 64)
Me.cmdOK.Name = "cmdOK"
Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdOK.Size = New System.Drawing.Size(65, 25)
Me.cmdOK.TabIndex = 0
Me.cmdOK.Text = "&OK"
Me.cmdOK.UseVisualStyleBackColor = False
'
'cboTwrDia
'
Me.cboTwrDia.BackColor = System.Drawing.Color.White
Me.cboTwrDia.Cursor = System.Windows.Forms.Cursors.Default
Me.cboTwrDia.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboTwrDia.ForeColor = System.Drawing.Color.Black
Me.cboTwrDia.Items.AddRange(New Object() {"", "m", "in", "ft"})
Me.cboTwrDia.Location = New System.Drawing.Point(68, 16)
Me.cboTwrDia.Name = "cboTwrDia"
Me.cboTwrDia.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboTwrDia.Size = New System.Drawing.Size(48, 22)
Me.cboTwrDia.TabIndex = 69
Me.cboTwrDia.TabStop = False
Me.cboTwrDia.Tag = "2002"
'
'cboWeirLoad
'
Me.cboWeirLoad.BackColor = System.Drawing.Color.White
Me.cboWeirLoad.Cursor = System.Windows.Forms.Cursors.Default
Me.cboWeirLoad.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboWeirLoad.ForeColor = System.Drawing.Color.Black
Me.cboWeirLoad.Items.AddRange(New Object() {"", "m3/min/m", "gpm/in", "ft3/min/ft", "gpm/ft", "L/min/m", "m3/in/hr/in"})
Me.cboWeirLoad.Location = New System.Drawing.Point(54, 22)
Me.cboWeirLoad.Name = "cboWeirLoad"
Me.cboWeirLoad.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboWeirLoad.Size = New System.Drawing.Size(48, 22)
Me.cboWeirLoad.TabIndex = 73
Me.cboWeirLoad.TabStop = False
Me.cboWeirLoad.Tag = "2002"
'
'cboPDropTray
'
Me.cboPDropTray.BackColor = System.Drawing.Color.White
Me.cboPDropTray.Cursor = System.Windows.Forms.Cursors.Default
Me.cboPDropTray.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboPDropTray.ForeColor = System.Drawing.Color.Black
Me.cboPDropTray.Items.AddRange(New Object() {"", "mmHg/tray"})
Me.cboPDropTray.Location = New System.Drawing.Point(68, 42)
Me.cboPDropTray.Name = "cboPDropTray"
Me.cboPDropTray.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboPDropTray.Size = New System.Drawing.Size(48, 22)
Me.cboPDropTray.TabIndex = 38
Me.cboPDropTray.TabStop = False
Me.cboPDropTray.Tag = "2002"
'
'cboVelocity
'
Me.cboVelocity.BackColor = System.Drawing.Color.White
Me.cboVelocity.Cursor = System.Windows.Forms.Cursors.Default
Me.cboVelocity.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboVelocity.ForeColor = System.Drawing.Color.Black
Me.cboVelocity.Items.AddRange(New Object() {"", "m/s", "ft/min", "ft/s"})
Me.cboVelocity.Location = New System.Drawing.Point(68, 19)
Me.cboVelocity.Name = "cboVelocity"
Me.cboVelocity.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboVelocity.Size = New System.Drawing.Size(48, 22)
Me.cboVelocity.TabIndex = 74
Me.cboVelocity.TabStop = False
Me.cboVelocity.Tag = "2002"
'
'cboHeight
'
Me.cboHeight.BackColor = System.Drawing.Color.White
Me.cboHeight.Cursor = System.Windows.Forms.Cursors.Default
Me.cboHeight.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboHeight.ForeColor = System.Drawing.Color.Black
Me.cboHeight.Items.AddRange(New Object() {"", "m", "in", "ft"})
Me.cboHeight.Location = New System.Drawing.Point(68, 18)
Me.cboHeight.Name = "cboHeight"
Me.cboHeight.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboHeight.Size = New System.Drawing.Size(48, 22)
Me.cboHeight.TabIndex = 75
Me.cboHeight.TabStop = False
Me.cboHeight.Tag = "2002"
'
'cboLength
'
Me.cboLength.BackColor = System.Drawing.Color.White
Me.cboLength.Cursor = System.Windows.Forms.Cursors.Default
Me.cboLength.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboLength.ForeColor = System.Drawing.Color.Black
Me.cboLength.Items.AddRange(New Object() {"", "m", "in", "ft"})
Me.cboLength.Location = New System.Drawing.Point(68, 23)
Me.cboLength.Name = "cboLength"
Me.cboLength.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboLength.Size = New System.Drawing.Size(48, 22)
Me.cboLength.TabIndex = 76
Me.cboLength.TabStop = False
Me.cboLength.Tag = "2002"
'
'cboSmallDim
'
Me.cboSmallDim.BackColor = System.Drawing.Color.White
Me.cboSmallDim.Cursor = System.Windows.Forms.Cursors.Default
Me.cboSmallDim.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboSmallDim.ForeColor = System.Drawing.Color.Black
Me.cboSmallDim.Items.AddRange(New Object() {"", "m", "in", "ft"})
Me.cboSmallDim.Location = New System.Drawing.Point(68, 24)
Me.cboSmallDim.Name = "cboSmallDim"
Me.cboSmallDim.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboSmallDim.Size = New System.Drawing.Size(48, 22)
Me.cboSmallDim.TabIndex = 77
Me.cboSmallDim.TabStop = False
Me.cboSmallDim.Tag = "2002"
'
'_lblUnits_19
'
Me._lblUnits_19.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me._lblUnits_19.Cursor = System.Windows.Forms.Cursors.Default
Me._lblUnits_19.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me._lblUnits_19.ForeColor = System.Drawing.Color.Black
Me._lblUnits_19.Location = New System.Drawing.Point(17, 22)
Me._lblUnits_19.Name = "_lblUnits_19"
Me._lblUnits_19.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblUnits_19.Size = New System.Drawing.Size(78, 17)
Me._lblUnits_19.TabIndex = 79
Me._lblUnits_19.Text = "Pressure Drop / Tray"
Me._lblUnits_19.TextAlign = System.Drawing.ContentAlignment.TopRight
'
'lblPDrop
'
Me.lblPDrop.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.lblPDrop.Cursor = System.Windows.Forms.Cursors.Default
Me.lblPDrop.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblPDrop.ForeColor = System.Drawing.Color.Black
Me.lblPDrop.Location = New System.Drawing.Point(80, 42)
Me.lblPDrop.Name = "lblPDrop"
Me.lblPDrop.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblPDrop.Size = New System.Drawing.Size(54, 17)
Me.lblPDrop.TabIndex = 53
Me.lblPDrop.Text = "Pressure Drop"
Me.lblPDrop.TextAlign = System.Drawing.ContentAlignment.TopRight
'
'_lblUnits_21
'
Me._lblUnits_21.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me._lblUnits_21.Cursor = System.Windows.Forms.Cursors.Default
Me._lblUnits_21.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me._lblUnits_21.ForeColor = System.Drawing.Color.Black
Me._lblUnits_21.Location = New System.Drawing.Point(81, 19)
Me._lblUnits_21.Name = "_lblUnits_21"
Me._lblUnits_21.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblUnits_21.Size = New System.Drawing.Size(78, 17)
Me._lblUnits_21.TabIndex = 82
Me._lblUnits_21.Text = "Pressure Drop / Actual Packing Height"
Me._lblUnits_21.TextAlign = System.Drawing.ContentAlignment.TopRight
'
'cboMassRatePerArea
'
Me.cboMassRatePerArea.BackColor = System.Drawing.Color.White
Me.cboMassRatePerArea.Cursor = System.Windows.Forms.Cursors.Default
Me.cboMassRatePerArea.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboMassRatePerArea.ForeColor = System.Drawing.Color.Black
Me.cboMassRatePerArea.Items.AddRange(New Object() {"", "mol/hr-m2"})
Me.cboMassRatePerArea.Location = New System.Drawing.Point(54, 33)
Me.cboMassRatePerArea.Name = "cboMassRatePerArea"
Me.cboMassRatePerArea.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboMassRatePerArea.Size = New System.Drawing.Size(48, 22)
Me.cboMassRatePerArea.TabIndex = 9
Me.cboMassRatePerArea.TabStop = False
Me.cboMassRatePerArea.Tag = "2001"
'
'cboCFactor
'
Me.cboCFactor.BackColor = System.Drawing.Color.White
Me.cboCFactor.Cursor = System.Windows.Forms.Cursors.Default
Me.cboCFactor.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboCFactor.ForeColor = System.Drawing.Color.Black
Me.cboCFactor.Items.AddRange(New Object() {"", "m/s"})
Me.cboCFactor.Location = New System.Drawing.Point(68, 43)
Me.cboCFactor.Name = "cboCFactor"
Me.cboCFactor.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboCFactor.Size = New System.Drawing.Size(48, 22)
Me.cboCFactor.TabIndex = 11
Me.cboCFactor.TabStop = False
Me.cboCFactor.Tag = "2001"
'
'cboPDropAbs
'
Me.cboPDropAbs.BackColor = System.Drawing.Color.White
Me.cboPDropAbs.Cursor = System.Windows.Forms.Cursors.Default
Me.cboPDropAbs.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboPDropAbs.ForeColor = System.Drawing.Color.Black
Me.cboPDropAbs.Items.AddRange(New Object() {"", "N/m3-Pa", "atm", "mmHg", "torr", "in UA"})
Me.cboPDropAbs.Location = New System.Drawing.Point(68, 22)
Me.cboPDropAbs.Name = "cboPDropAbs"
Me.cboPDropAbs.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboPDropAbs.Size = New System.Drawing.Size(48, 22)
Me.cboPDropAbs.TabIndex = 12
Me.cboPDropAbs.TabStop = False
Me.cboPDropAbs.Tag = "2001"
'
'cboMassRate
'
Me.cboMassRate.BackColor = System.Drawing.Color.White
Me.cboMassRate.Cursor = System.Windows.Forms.Cursors.Default
Me.cboMassRate.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboMassRate.ForeColor = System.Drawing.Color.Black
Me.cboMassRate.Items.AddRange(New Object() {"", "kg/hr", "lb/hr", "lb/s"})
Me.cboMassRate.Location = New System.Drawing.Point(23, 16)
Me.cboMassRate.Name = "cboMassRate"
Me.cboMassRate.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboMassRate.Size = New System.Drawing.Size(48, 22)
Me.cboMassRate.TabIndex = 84
Me.cboMassRate.TabStop = False
Me.cboMassRate.Tag = "2001"
'
'cboVapDensity
'
Me.cboVapDensity.BackColor = System.Drawing.Color.White
Me.cboVapDensity.Cursor = System.Windows.Forms.Cursors.Default
Me.cboVapDensity.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboVapDensity.ForeColor = System.Drawing.Color.Black
Me.cboVapDensity.Items.AddRange(New Object() {"", "kg/m3", "lb/ft3", "lb/in3", "lb/gal.imp", "lb/gal.US", "SG liQW", "SG gasAR"})
Me.cboVapDensity.Location = New System.Drawing.Point(54, 38)
Me.cboVapDensity.Name = "cboVapDensity"
Me.cboVapDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboVapDensity.Size = New System.Drawing.Size(48, 22)
Me.cboVapDensity.TabIndex = 47
Me.cboVapDensity.TabStop = False
Me.cboVapDensity.Tag = "2001"
'
'cboVapVolumeRate
'
Me.cboVapVolumeRate.BackColor = System.Drawing.Color.White
Me.cboVapVolumeRate.Cursor = System.Windows.Forms.Cursors.Default
Me.cboVapVolumeRate.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboVapVolumeRate.ForeColor = System.Drawing.Color.Black
Me.cboVapVolumeRate.Items.AddRange(New Object() {"", "m3/s", "m3/hr", "ft3/hr"})
Me.cboVapVolumeRate.Location = New System.Drawing.Point(54, 18)
Me.cboVapVolumeRate.Name = "cboVapVolumeRate"
Me.cboVapVolumeRate.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboVapVolumeRate.Size = New System.Drawing.Size(48, 22)
Me.cboVapVolumeRate.TabIndex = 85
Me.cboVapVolumeRate.TabStop = False
Me.cboVapVolumeRate.Tag = "2001"
'
'cboVapStdRate
'
Me.cboVapStdRate.BackColor = System.Drawing.Color.White
Me.cboVapStdRate.Cursor = System.Windows.Forms.Cursors.Default
Me.cboVapStdRate.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboVapStdRate.ForeColor = System.Drawing.Color.Black
Me.cboVapStdRate.Items.AddRange(New Object() {"", "Nm3/hr", "Nm3/min", "Nm3/s", "Sm3/d", "Sm3/hr", "Sm3/min", "Sm3/s", "kg mol/min", "lb mol/min", "ras"})
Me.cboVapStdRate.Location = New System.Drawing.Point(54, 23)
Me.cboVapStdRate.Name = "cboVapStdRate"
Me.cboVapStdRate.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboVapStdRate.Size = New System.Drawing.Size(48, 22)
Me.cboVapStdRate.TabIndex = 87
Me.cboVapStdRate.TabStop = False
Me.cboVapStdRate.Tag = "2001"
'
'cboVapLoad
'
Me.cboVapLoad.BackColor = System.Drawing.Color.White
Me.cboVapLoad.Cursor = System.Windows.Forms.Cursors.Default
Me.cboVapLoad.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboVapLoad.ForeColor = System.Drawing.Color.Black
Me.cboVapLoad.Items.AddRange(New Object() {"", "m3/s", "m3/hr", "ft3/hr", "ft3/day", "ft3/min"})
Me.cboVapLoad.Location = New System.Drawing.Point(54, 24)
Me.cboVapLoad.Name = "cboVapLoad"
Me.cboVapLoad.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboVapLoad.Size = New System.Drawing.Size(48, 22)
Me.cboVapLoad.TabIndex = 88
Me.cboVapLoad.TabStop = False
Me.cboVapLoad.Tag = "2002"
'
'Label49
'
Me.Label49.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.Label49.Cursor = System.Windows.Forms.Cursors.Default
Me.Label49.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label49.ForeColor = System.Drawing.Color.Black
Me.Label49.Location = New System.Drawing.Point(9, 24)
Me.Label49.Name = "Label49"
Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label49.Size = New System.Drawing.Size(48, 24)
Me.Label49.TabIndex = 34
Me.Label49.Text = "Vacuum Load"
Me.Label49.TextAlign = System.Drawing.ContentAlignment.TopCenter
'
'cboLiqVolumeRate
'
Me.cboLiqVolumeRate.BackColor = System.Drawing.Color.White
Me.cboLiqVolumeRate.Cursor = System.Windows.Forms.Cursors.Default
Me.cboLiqVolumeRate.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboLiqVolumeRate.ForeColor = System.Drawing.Color.Black
Me.cboLiqVolumeRate.Items.AddRange(New Object() {"", "m3/hr", "ft3/hr", "ft3/s", "Nm3/hr", "m3/min", "m3/s", "l/s", "l/min", "m3/d", "l/hr", "gph", "gpm", "ft3/day", "ft3/min", "mgd", "mmscfd", "bpd", "m3/day", "ncf/hr", "ncf/min", "mmscf/hr", "mmscf/min", "mmscf/d", "mmscf/s", "sm3/day"})
Me.cboLiqVolumeRate.Location = New System.Drawing.Point(54, 19)
Me.cboLiqVolumeRate.Name = "cboLiqVolumeRate"
Me.cboLiqVolumeRate.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboLiqVolumeRate.Size = New System.Drawing.Size(48, 22)
Me.cboLiqVolumeRate.TabIndex = 95
Me.cboLiqVolumeRate.TabStop = False
Me.cboLiqVolumeRate.Tag = "2001"
'
'cboLiqLoad
'
Me.cboLiqLoad.BackColor = System.Drawing.Color.White
Me.cboLiqLoad.Cursor = System.Windows.Forms.Cursors.Default
Me.cboLiqLoad.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboLiqLoad.ForeColor = System.Drawing.Color.Black
Me.cboLiqLoad.Items.AddRange(New Object() {"", "gpd/ft2"})
Me.cboLiqLoad.Location = New System.Drawing.Point(54, 43)
Me.cboLiqLoad.Name = "cboLiqLoad"
Me.cboLiqLoad.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboLiqLoad.Size = New System.Drawing.Size(48, 22)
Me.cboLiqLoad.TabIndex = 96
Me.cboLiqLoad.TabStop = False
Me.cboLiqLoad.Tag = "2001"
'
'cboTemperature
'
Me.cboTemperature.BackColor = System.Drawing.Color.White
Me.cboTemperature.Cursor = System.Windows.Forms.Cursors.Default
Me.cboTemperature.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboTemperature.ForeColor = System.Drawing.Color.Black
Me.cboTemperature.Items.AddRange(New Object() {"", "K", "°C"})
Me.cboTemperature.Location = New System.Drawing.Point(54, 42)
Me.cboTemperature.Name = "cboTemperature"
Me.cboTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboTemperature.Size = New System.Drawing.Size(48, 22)
Me.cboTemperature.TabIndex = 97
Me.cboTemperature.TabStop = False
Me.cboTemperature.Tag = "2001"
'
'cboPressure
'
Me.cboPressure.BackColor = System.Drawing.Color.White
Me.cboPressure.Cursor = System.Windows.Forms.Cursors.Default
Me.cboPressure.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboPressure.ForeColor = System.Drawing.Color.Black
Me.cboPressure.Items.AddRange(New Object() {"", "Pa", "bar", "kPa", "psig", "bar(g)", "kPa(g)", "bar(a)", "kPa(a)", "mbar", "mmHg", "mmHg(g)", "mmHg(a)", "torr", "torr(g)", "torr(a)", "iwc(g)", "ipwg", "psia", "atm", "ata", "mpa"})
Me.cboPressure.Location = New System.Drawing.Point(54, 4)
Me.cboPressure.Name = "cboPressure"
Me.cboPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboPressure.Size = New System.Drawing.Size(48, 22)
Me.cboPressure.TabIndex = 98
Me.cboPressure.TabStop = False
Me.cboPressure.Tag = "2001"
'
'cboEnthalpy
'
Me.cboEnthalpy.BackColor = System.Drawing.Color.White
Me.cboEnthalpy.Cursor = System.Windows.Forms.Cursors.Default
Me.cboEnthalpy.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboEnthalpy.ForeColor = System.Drawing.Color.Black
Me.cboEnthalpy.Items.AddRange(New Object() {"", "kj/kg", ""})
Me.cboEnthalpy.Location = New System.Drawing.Point(54, 52)
Me.cboEnthalpy.Name = "cboEnthalpy"
Me.cboEnthalpy.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboEnthalpy.Size = New System.Drawing.Size(48, 22)
Me.cboEnthalpy.TabIndex = 23
Me.cboEnthalpy.TabStop = False
Me.cboEnthalpy.Tag = "2001"
'
'cboArea
'
Me.cboArea.BackColor = System.Drawing.Color.White
Me.cboArea.Cursor = System.Windows.Forms.Cursors.Default
Me.cboArea.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboArea.ForeColor = System.Drawing.Color.Black
Me.cboArea.Items.AddRange(New Object() {"", "m2", "in2", "ft2"})
Me.cboArea.Location = New System.Drawing.Point(68, 27)
Me.cboArea.Name = "cboArea"
Me.cboArea.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboArea.Size = New System.Drawing.Size(48, 22)
Me.cboArea.TabIndex = 99
Me.cboArea.TabStop = False
Me.cboArea.Tag = "2002"
'
'cboFFactor
'
Me.cboFFactor.BackColor = System.Drawing.Color.White
Me.cboFFactor.Cursor = System.Windows.Forms.Cursors.Default
Me.cboFFactor.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboFFactor.ForeColor = System.Drawing.Color.Black
Me.cboFFactor.Items.AddRange(New Object() {"", "m3/hr/m/2/sqrt-kg/m3"})
Me.cboFFactor.Location = New System.Drawing.Point(68, 33)
Me.cboFFactor.Name = "cboFFactor"
Me.cboFFactor.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboFFactor.Size = New System.Drawing.Size(48, 22)
Me.cboFFactor.TabIndex = 100
Me.cboFFactor.TabStop = False
Me.cboFFactor.Tag = "2001"
'
'lblPDropAbs
'
Me.lblPDropAbs.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.lblPDropAbs.Cursor = System.Windows.Forms.Cursors.Default
Me.lblPDropAbs.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblPDropAbs.ForeColor = System.Drawing.Color.Black
Me.lblPDropAbs.Location = New System.Drawing.Point(80, 22)
Me.lblPDropAbs.Name = "lblPDropAbs"
Me.lblPDropAbs.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblPDropAbs.Size = New System.Drawing.Size(54, 17)
Me.lblPDropAbs.TabIndex = 101
Me.lblPDropAbs.Text = "Pressure Drop"
Me.lblPDropAbs.TextAlign = System.Drawing.ContentAlignment.TopRight
'
'cboPDropPack
'
Me.cboPDropPack.BackColor = System.Drawing.Color.White
Me.cboPDropPack.Cursor = System.Windows.Forms.Cursors.Default
Me.cboPDropPack.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboPDropPack.ForeColor = System.Drawing.Color.Black
Me.cboPDropPack.Items.AddRange(New Object() {"", "kg/cm2/m of packing", "in wg per 10m of packing", "mmhg/m", "mm wg/m of packing"})
Me.cboPDropPack.Location = New System.Drawing.Point(68, 42)
Me.cboPDropPack.Name = "cboPDropPack"
Me.cboPDropPack.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboPDropPack.Size = New System.Drawing.Size(48, 22)
Me.cboPDropPack.TabIndex = 102
Me.cboPDropPack.TabStop = False
Me.cboPDropPack.Tag = "2002"
'
'cboWeight
'
Me.cboWeight.BackColor = System.Drawing.Color.White
Me.cboWeight.Cursor = System.Windows.Forms.Cursors.Default
Me.cboWeight.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboWeight.ForeColor = System.Drawing.Color.Black
Me.cboWeight.Items.AddRange(New Object() {"", "kg/m2"})
Me.cboWeight.Location = New System.Drawing.Point(68, 4)
Me.cboWeight.Name = "cboWeight"
Me.cboWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboWeight.Size = New System.Drawing.Size(48, 22)
Me.cboWeight.TabIndex = 103
Me.cboWeight.TabStop = False
Me.cboWeight.Tag = "2001"
'
'cboCurrency
'
Me.cboCurrency.BackColor = System.Drawing.Color.White
Me.cboCurrency.Cursor = System.Windows.Forms.Cursors.Default
Me.cboCurrency.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboCurrency.ForeColor = System.Drawing.Color.Black
Me.cboCurrency.Items.AddRange(New Object() {"", "$", "Rs"})
Me.cboCurrency.Location = New System.Drawing.Point(68, 52)
Me.cboCurrency.Name = "cboCurrency"
Me.cboCurrency.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboCurrency.Size = New System.Drawing.Size(48, 22)
Me.cboCurrency.TabIndex = 104
Me.cboCurrency.TabStop = False
Me.cboCurrency.Tag = "2002"
'
'lblCurrency
'
Me.lblCurrency.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.lblCurrency.Cursor = System.Windows.Forms.Cursors.Default
Me.lblCurrency.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblCurrency.ForeColor = System.Drawing.Color.Black
Me.lblCurrency.Location = New System.Drawing.Point(22, 52)
Me.lblCurrency.Name = "lblCurrency"
Me.lblCurrency.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblCurrency.Size = New System.Drawing.Size(11, 17)
Me.lblCurrency.TabIndex = 105
Me.lblCurrency.Text = "Currency"
Me.lblCurrency.TextAlign = System.Drawing.ContentAlignment.TopRight
'
'cboHeatRate
'
Me.cboHeatRate.BackColor = System.Drawing.Color.White
Me.cboHeatRate.Cursor = System.Windows.Forms.Cursors.Default
Me.cboHeatRate.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboHeatRate.ForeColor = System.Drawing.Color.Black
Me.cboHeatRate.Items.AddRange(New Object() {"", "kcal/m2/hr", "btu/hr/ft2"})
Me.cboHeatRate.Location = New System.Drawing.Point(54, 58)
Me.cboHeatRate.Name = "cboHeatRate"
Me.cboHeatRate.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboHeatRate.Size = New System.Drawing.Size(48, 22)
Me.cboHeatRate.TabIndex = 106
Me.cboHeatRate.TabStop = False
Me.cboHeatRate.Tag = "2001"
'
'cboVolume
'
Me.cboVolume.BackColor = System.Drawing.Color.White
Me.cboVolume.Cursor = System.Windows.Forms.Cursors.Default
Me.cboVolume.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboVolume.ForeColor = System.Drawing.Color.Black
Me.cboVolume.Items.AddRange(New Object() {"", "m3/m3 of packing", "ft3/ft3 of packing", "ft3/ft3"})
Me.cboVolume.Location = New System.Drawing.Point(68, 38)
Me.cboVolume.Name = "cboVolume"
Me.cboVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboVolume.Size = New System.Drawing.Size(48, 22)
Me.cboVolume.TabIndex = 107
Me.cboVolume.TabStop = False
Me.cboVolume.Tag = "2002"
'
'cboLiqDensity
'
Me.cboLiqDensity.BackColor = System.Drawing.Color.White
Me.cboLiqDensity.Cursor = System.Windows.Forms.Cursors.Default
Me.cboLiqDensity.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboLiqDensity.ForeColor = System.Drawing.Color.Black
Me.cboLiqDensity.Items.AddRange(New Object() {"", "kg/m3", "lb/ft3", "lb/in3", "lb/gal.imp", "lb/gal.US", "SG liQW", "SG gasAR"})
Me.cboLiqDensity.Location = New System.Drawing.Point(23, 27)
Me.cboLiqDensity.Name = "cboLiqDensity"
Me.cboLiqDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboLiqDensity.Size = New System.Drawing.Size(48, 22)
Me.cboLiqDensity.TabIndex = 11
Me.cboLiqDensity.TabStop = False
Me.cboLiqDensity.Tag = "2001"
'
'cboPDropInt
'
Me.cboPDropInt.BackColor = System.Drawing.Color.White
Me.cboPDropInt.Cursor = System.Windows.Forms.Cursors.Default
Me.cboPDropInt.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboPDropInt.ForeColor = System.Drawing.Color.Black
Me.cboPDropInt.Items.AddRange(New Object() {"", "N/m3-Pa", "atm", "torr", "mmHg", "in UA"})
Me.cboPDropInt.Location = New System.Drawing.Point(68, 22)
Me.cboPDropInt.Name = "cboPDropInt"
Me.cboPDropInt.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboPDropInt.Size = New System.Drawing.Size(48, 22)
Me.cboPDropInt.TabIndex = 108
Me.cboPDropInt.TabStop = False
Me.cboPDropInt.Tag = "2001"
'
'lblHead
'
Me.lblHead.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.lblHead.Cursor = System.Windows.Forms.Cursors.Default
Me.lblHead.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblHead.ForeColor = System.Drawing.Color.Black
Me.lblHead.Location = New System.Drawing.Point(80, 109)
Me.lblHead.Name = "lblHead"
Me.lblHead.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblHead.Size = New System.Drawing.Size(54, 17)
Me.lblHead.TabIndex = 110
Me.lblHead.Text = "Discharge Head"
Me.lblHead.TextAlign = System.Drawing.ContentAlignment.TopRight
'
'cboHead
'
Me.cboHead.BackColor = System.Drawing.Color.White
Me.cboHead.Cursor = System.Windows.Forms.Cursors.Default
Me.cboHead.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboHead.ForeColor = System.Drawing.Color.Black
Me.cboHead.Items.AddRange(New Object() {"", "N/m3-Pa", "Discharge Head", "atm", "mmHg"})
Me.cboHead.Location = New System.Drawing.Point(68, 4)
Me.cboHead.Name = "cboHead"
Me.cboHead.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboHead.Size = New System.Drawing.Size(48, 22)
Me.cboHead.TabIndex = 111
Me.cboHead.TabStop = False
Me.cboHead.Tag = "2002"
'
'cboPDropHot
'
Me.cboPDropHot.BackColor = System.Drawing.Color.White
Me.cboPDropHot.Cursor = System.Windows.Forms.Cursors.Default
Me.cboPDropHot.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboPDropHot.ForeColor = System.Drawing.Color.Black
Me.cboPDropHot.Items.AddRange(New Object() {"", "Net Positive Suction Head"})
Me.cboPDropHot.Location = New System.Drawing.Point(68, 42)
Me.cboPDropHot.Name = "cboPDropHot"
Me.cboPDropHot.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboPDropHot.Size = New System.Drawing.Size(48, 22)
Me.cboPDropHot.TabIndex = 112
Me.cboPDropHot.TabStop = False
Me.cboPDropHot.Tag = "2002"
'
'lblPDropHot
'
Me.lblPDropHot.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.lblPDropHot.Cursor = System.Windows.Forms.Cursors.Default
Me.lblPDropHot.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblPDropHot.ForeColor = System.Drawing.Color.Black
Me.lblPDropHot.Location = New System.Drawing.Point(22, 42)
Me.lblPDropHot.Name = "lblPDropHot"
Me.lblPDropHot.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblPDropHot.Size = New System.Drawing.Size(24, 17)
Me.lblPDropHot.TabIndex = 113
Me.lblPDropHot.Text = ".Suction Head"
Me.lblPDropHot.TextAlign = System.Drawing.ContentAlignment.TopRight
'
'cboPDropPerLgt
'
Me.cboPDropPerLgt.BackColor = System.Drawing.Color.White
Me.cboPDropPerLgt.Cursor = System.Windows.Forms.Cursors.Default
Me.cboPDropPerLgt.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboPDropPerLgt.ForeColor = System.Drawing.Color.Black
Me.cboPDropPerLgt.Items.AddRange(New Object() {"", "kg/cm2 per 100M of bed height", "in wg per 10M of bed height", "mm wg per m of bed height", "ft wg per 100ft of bed height"})
Me.cboPDropPerLgt.Location = New System.Drawing.Point(68, 52)
Me.cboPDropPerLgt.Name = "cboPDropPerLgt"
Me.cboPDropPerLgt.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboPDropPerLgt.Size = New System.Drawing.Size(48, 22)
Me.cboPDropPerLgt.TabIndex = 114
Me.cboPDropPerLgt.TabStop = False
Me.cboPDropPerLgt.Tag = "2002"
'
'lblPDropPerLgt
'
Me.lblPDropPerLgt.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.lblPDropPerLgt.Cursor = System.Windows.Forms.Cursors.Default
Me.lblPDropPerLgt.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblPDropPerLgt.ForeColor = System.Drawing.Color.Black
Me.lblPDropPerLgt.Location = New System.Drawing.Point(115, 116)
Me.lblPDropPerLgt.Name = "lblPDropPerLgt"
Me.lblPDropPerLgt.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblPDropPerLgt.Size = New System.Drawing.Size(117, 17)
Me.lblPDropPerLgt.TabIndex = 118
Me.lblPDropPerLgt.Text = "Pressure Drop / Length of Packing"
Me.lblPDropPerLgt.TextAlign = System.Drawing.ContentAlignment.TopRight
'
'lblMixedVolRate
'
Me.lblMixedVolRate.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.lblMixedVolRate.Cursor = System.Windows.Forms.Cursors.Default
Me.lblMixedVolRate.Font = New System.Drawing.Font("Arial", CType(8.25, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblMixedVolRate.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblMixedVolRate.Location = New System.Drawing.Point(9, 33)
Me.lblMixedVolRate.Name = "lblMixedVolRate"
Me.lblMixedVolRate.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblMixedVolRate.Size = New System.Drawing.Size(34, 21)
Me.lblMixedVolRate.TabIndex = 24
Me.lblMixedVolRate.Text = "Std. Mixed Vol Rate"
Me.lblMixedVolRate.TextAlign = System.Drawing.ContentAlignment.TopCenter
Me.ToolTip1.SetToolTip(Me.lblMixedVolRate, "Click here for help on this input.")
Me.lblMixedVolRate.Visible = False
'
'cboTotalVolRate
'
Me.cboTotalVolRate.BackColor = System.Drawing.Color.White
Me.cboTotalVolRate.Cursor = System.Windows.Forms.Cursors.Default
Me.cboTotalVolRate.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cboTotalVolRate.ForeColor = System.Drawing.Color.Black
Me.cboTotalVolRate.Items.AddRange(New Object() {"", "m3/s", "m3/hr", "ft3/hr"})
Me.cboTotalVolRate.Location = New System.Drawing.Point(54, 33)
Me.cboTotalVolRate.Name = "cboTotalVolRate"
Me.cboTotalVolRate.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboTotalVolRate.Size = New System.Drawing.Size(48, 22)
Me.cboTotalVolRate.TabIndex = 28
Me.cboTotalVolRate.TabStop = False
Me.cboTotalVolRate.Tag = "2001"
Me.cboTotalVolRate.Visible = False
'
'frmUnits
'
Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
Me.BackColor = System.Drawing.Color.FromARGB(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
Me.ClientSize = New System.Drawing.Size(119, 120)
Me.Controls.Add(Me.cboTotalVolRate)
Me.Controls.Add(Me.lblPDropPerLgt)
Me.Controls.Add(Me.cboPDropPerLgt)
Me.Controls.Add(Me.lblPDropHot)
Me.Controls.Add(Me.cboPDropHot)
Me.Controls.Add(Me.lblHead)
Me.Controls.Add(Me.cboPDropInt)
Me.Controls.Add(Me.cboLiqDensity)
Me.Controls.Add(Me.Label6)
Me.Controls.Add(Me.cboVolume)
Me.Controls.Add(Me.Label5)
Me.Controls.Add(Me.Label4)
Me.Controls.Add(Me.cboHeatRate)
Me.Controls.Add(Me.cboCurrency)
Me.Controls.Add(Me.lblCurrency)
Me.Controls.Add(Me.lblWeight)
Me.Controls.Add(Me.cboWeight)
Me.Controls.Add(Me.lblPDropAbs)
Me.Controls.Add(Me.cboFFactor)
Me.Controls.Add(Me.cboArea)
Me.Controls.Add(Me._lblUnits_30)
Me.Controls.Add(Me.cboEnthalpy)
Me.Controls.Add(Me.cboPressure)
Me.Controls.Add(Me.Label21)
Me.Controls.Add(Me.cboTemperature)
Me.Controls.Add(Me.cboLiqLoad)
Me.Controls.Add(Me.cboLiqVolumeRate)
Me.Controls.Add(Me.Label49)
Me.Controls.Add(Me.cboVapLoad)
Me.Controls.Add(Me.cboVapStdRate)
Me.Controls.Add(Me.cboVapVolumeRate)
Me.Controls.Add(Me.cboVapDensity)
Me.Controls.Add(Me.cboMassRate)
Me.Controls.Add(Me.chkDefUnits)
Me.Controls.Add(Me.cmdCancel)
Me.Controls.Add(Me.cmdOK)
Me.Controls.Add(Me._lblUnits_38)
Me.Controls.Add(Me._lblUnits_1)
Me.Controls.Add(Me.Label45)
Me.Controls.Add(Me.Label33)
Me.Controls.Add(Me.Label30)
Me.Controls.Add(Me.Label18)
Me.Controls.Add(Me._lblUnits_31)
Me.Controls.Add(Me.cboTwrDia)
Me.Controls.Add(Me._lblUnits_36)
Me.Controls.Add(Me._lblUnits_24)
Me.Controls.Add(Me.cboHeight)
Me.Controls.Add(Me._lblUnits_25)
Me.Controls.Add(Me.cboLength)
Me.Controls.Add(Me._lblUnits_26)
Me.Controls.Add(Me._lblUnits_27)
Me.Controls.Add(Me.cboSmallDim)
Me.Controls.Add(Me._lblUnits_21)
Me.Controls.Add(Me.cboVelocity)
Me.Controls.Add(Me.lblPDrop)
Me.Controls.Add(Me.cboWeirLoad)
Me.Controls.Add(Me._lblUnits_19)
Me.Controls.Add(Me.cboCFactor)
Me.Controls.Add(Me.Label17)
Me.Controls.Add(Me.Label16)
Me.Controls.Add(Me.cboPDropAbs)
Me.Controls.Add(Me.cboMassRatePerArea)
Me.Controls.Add(Me.lblSpecMassRate)
Me.Controls.Add(Me.cboHead)
Me.Controls.Add(Me.cboPDropPack)
Me.Controls.Add(Me.cboPDropTray)
Me.Controls.Add(Me.lblMixedVolRate)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.Font = New System.Drawing.Font("Arial", CType(6.75, Single), System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Icon = CType(resources.GetObject("frmUnits.Icon"), System.Drawing.Icon)
Me.Location = New System.Drawing.Point(4, 23)
Me.Name = "frmUnits"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text = "Discharge Head Units of Measure"
Me.ResumeLayout(False)

  End Sub
#End Region 
End Class
End Namespace
