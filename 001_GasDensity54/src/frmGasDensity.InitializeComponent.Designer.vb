Partial Public Class frmGasDensity
    Inherits System.Windows.Forms.Form
#Region  "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGasDensity))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblGasName18 = New System.Windows.Forms.Label()
        Me.lblGasName17 = New System.Windows.Forms.Label()
        Me.lblGasName16 = New System.Windows.Forms.Label()
        Me.lblGasName15 = New System.Windows.Forms.Label()
        Me.lblGasName14 = New System.Windows.Forms.Label()
        Me.lblGasName13 = New System.Windows.Forms.Label()
        Me.lblGasName12 = New System.Windows.Forms.Label()
        Me.lblGasName11 = New System.Windows.Forms.Label()
        Me.lblGasName10 = New System.Windows.Forms.Label()
        Me.lblGasName9 = New System.Windows.Forms.Label()
        Me.lblGasName8 = New System.Windows.Forms.Label()
        Me.lblGasName7 = New System.Windows.Forms.Label()
        Me.lblGasName6 = New System.Windows.Forms.Label()
        Me.lblGasName5 = New System.Windows.Forms.Label()
        Me.lblGasName4 = New System.Windows.Forms.Label()
        Me.lblGasName3 = New System.Windows.Forms.Label()
        Me.lblGasName1 = New System.Windows.Forms.Label()
        Me.lblGasName0 = New System.Windows.Forms.Label()
        Me.fraUGas = New System.Windows.Forms.GroupBox()
        Me.txtUserGasName = New System.Windows.Forms.TextBox()
        Me.btnUserGasOK = New System.Windows.Forms.Button()
        Me.btnUserGasCancel = New System.Windows.Forms.Button()
        Me.mskUserGasMW = New System.Windows.Forms.TextBox()
        Me.lblGasName = New System.Windows.Forms.Label()
        Me.lblMolWeight = New System.Windows.Forms.Label()
        Me.fraDelete = New System.Windows.Forms.GroupBox()
        Me.btnDelCancel = New System.Windows.Forms.Button()
        Me.btnDelOK = New System.Windows.Forms.Button()
        Me.lblDelete = New System.Windows.Forms.Label()
        Me.txtTotalDryRate = New System.Windows.Forms.TextBox()
        Me.txtDryRate0 = New System.Windows.Forms.TextBox()
        Me.txtDryRate1 = New System.Windows.Forms.TextBox()
        Me.txtDryRate2 = New System.Windows.Forms.TextBox()
        Me.txtDryRate3 = New System.Windows.Forms.TextBox()
        Me.txtDryRate4 = New System.Windows.Forms.TextBox()
        Me.txtDryRate5 = New System.Windows.Forms.TextBox()
        Me.txtDryRate6 = New System.Windows.Forms.TextBox()
        Me.txtDryRate7 = New System.Windows.Forms.TextBox()
        Me.txtDryRate8 = New System.Windows.Forms.TextBox()
        Me.txtDryRate9 = New System.Windows.Forms.TextBox()
        Me.txtDryRate10 = New System.Windows.Forms.TextBox()
        Me.txtDryRate11 = New System.Windows.Forms.TextBox()
        Me.txtDryRate12 = New System.Windows.Forms.TextBox()
        Me.txtDryRate13 = New System.Windows.Forms.TextBox()
        Me.txtDryRate14 = New System.Windows.Forms.TextBox()
        Me.txtDryRate15 = New System.Windows.Forms.TextBox()
        Me.txtDryRate16 = New System.Windows.Forms.TextBox()
        Me.txtDryRate17 = New System.Windows.Forms.TextBox()
        Me.txtDryRate18 = New System.Windows.Forms.TextBox()
        Me.txtWeightFrac0 = New System.Windows.Forms.TextBox()
        Me.txtWeightFrac1 = New System.Windows.Forms.TextBox()
        Me.txtWeightFrac2 = New System.Windows.Forms.TextBox()
        Me.txtWeightFrac3 = New System.Windows.Forms.TextBox()
        Me.txtWeightFrac4 = New System.Windows.Forms.TextBox()
        Me.txtWeightFrac5 = New System.Windows.Forms.TextBox()
        Me.txtWeightFrac6 = New System.Windows.Forms.TextBox()
        Me.txtWeightFrac7 = New System.Windows.Forms.TextBox()
        Me.txtWeightFrac8 = New System.Windows.Forms.TextBox()
        Me.txtWeightFrac9 = New System.Windows.Forms.TextBox()
        Me.txtWeightFrac10 = New System.Windows.Forms.TextBox()
        Me.txtWeightFrac11 = New System.Windows.Forms.TextBox()
        Me.txtWeightFrac12 = New System.Windows.Forms.TextBox()
        Me.txtWeightFrac13 = New System.Windows.Forms.TextBox()
        Me.txtWeightFrac14 = New System.Windows.Forms.TextBox()
        Me.txtWeightFrac15 = New System.Windows.Forms.TextBox()
        Me.txtWeightFrac16 = New System.Windows.Forms.TextBox()
        Me.txtWeightFrac17 = New System.Windows.Forms.TextBox()
        Me.txtWeightFrac18 = New System.Windows.Forms.TextBox()
        Me.txtMoleFrac0 = New System.Windows.Forms.TextBox()
        Me.txtMoleFrac1 = New System.Windows.Forms.TextBox()
        Me.txtMoleFrac2 = New System.Windows.Forms.TextBox()
        Me.txtMoleFrac3 = New System.Windows.Forms.TextBox()
        Me.txtMoleFrac4 = New System.Windows.Forms.TextBox()
        Me.txtMoleFrac5 = New System.Windows.Forms.TextBox()
        Me.txtMoleFrac6 = New System.Windows.Forms.TextBox()
        Me.txtMoleFrac7 = New System.Windows.Forms.TextBox()
        Me.txtMoleFrac8 = New System.Windows.Forms.TextBox()
        Me.txtMoleFrac9 = New System.Windows.Forms.TextBox()
        Me.txtMoleFrac10 = New System.Windows.Forms.TextBox()
        Me.txtMoleFrac11 = New System.Windows.Forms.TextBox()
        Me.txtMoleFrac12 = New System.Windows.Forms.TextBox()
        Me.txtMoleFrac13 = New System.Windows.Forms.TextBox()
        Me.txtMoleFrac14 = New System.Windows.Forms.TextBox()
        Me.txtMoleFrac15 = New System.Windows.Forms.TextBox()
        Me.txtMoleFrac16 = New System.Windows.Forms.TextBox()
        Me.txtMoleFrac17 = New System.Windows.Forms.TextBox()
        Me.txtMoleFrac18 = New System.Windows.Forms.TextBox()
        Me.txtPressure = New System.Windows.Forms.TextBox()
        Me.txtTemperature = New System.Windows.Forms.TextBox()
        Me.txtStandardRate = New System.Windows.Forms.TextBox()
        Me.txtVolumeRate = New System.Windows.Forms.TextBox()
        Me.txtMassRate = New System.Windows.Forms.TextBox()
        Me.txtHumidity = New System.Windows.Forms.TextBox()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.lstGasNames = New System.Windows.Forms.ListBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.mskGasName = New System.Windows.Forms.TextBox()
        Me.cboCalcModel = New System.Windows.Forms.ComboBox()
        Me.lblTotalWeightFraction = New System.Windows.Forms.Label()
        Me.lblTotalMoleFraction = New System.Windows.Forms.Label()
        Me.lblMolWeight0 = New System.Windows.Forms.Label()
        Me.lblMolWeight1 = New System.Windows.Forms.Label()
        Me.lblMolWeight2 = New System.Windows.Forms.Label()
        Me.lblMolWeight3 = New System.Windows.Forms.Label()
        Me.lblMolWeight4 = New System.Windows.Forms.Label()
        Me.lblMolWeight5 = New System.Windows.Forms.Label()
        Me.lblMolWeight6 = New System.Windows.Forms.Label()
        Me.lblMolWeight7 = New System.Windows.Forms.Label()
        Me.lblMolWeight8 = New System.Windows.Forms.Label()
        Me.lblMolWeight9 = New System.Windows.Forms.Label()
        Me.lblMolWeight10 = New System.Windows.Forms.Label()
        Me.lblMolWeight11 = New System.Windows.Forms.Label()
        Me.lblMolWeight12 = New System.Windows.Forms.Label()
        Me.lblMolWeight13 = New System.Windows.Forms.Label()
        Me.lblMolWeight14 = New System.Windows.Forms.Label()
        Me.lblMolWeight15 = New System.Windows.Forms.Label()
        Me.lblMolWeight16 = New System.Windows.Forms.Label()
        Me.lblMolWeight17 = New System.Windows.Forms.Label()
        Me.lblMolWeight18 = New System.Windows.Forms.Label()
        Me.lblTotalMolWt = New System.Windows.Forms.Label()
        Me.txtDensity = New System.Windows.Forms.Label()
        Me.lblOptName = New System.Windows.Forms.Label()
        Me.lblZone = New System.Windows.Forms.Label()
        Me.lblVDensUnit = New System.Windows.Forms.Label()
        Me.lblDensity = New System.Windows.Forms.Label()
        Me.lblGasName2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Shape1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCalcModel = New System.Windows.Forms.Label()
        Me.lblPressUnit = New System.Windows.Forms.Label()
        Me.lblPressure = New System.Windows.Forms.Label()
        Me.lblTempUnit = New System.Windows.Forms.Label()
        Me.lblTemperature = New System.Windows.Forms.Label()
        Me.lblVVolUnit = New System.Windows.Forms.Label()
        Me.lblStdRateUnit = New System.Windows.Forms.Label()
        Me.lblVMassUnit = New System.Windows.Forms.Label()
        Me.lblHumidityUnit = New System.Windows.Forms.Label()
        Me.lblActRate = New System.Windows.Forms.Label()
        Me.lblStdRate = New System.Windows.Forms.Label()
        Me.lblMassRate = New System.Windows.Forms.Label()
        Me.lblHumidity = New System.Windows.Forms.Label()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.Label()
        Me.mnuFileExit = New System.Windows.Forms.MenuItem()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFileMain = New System.Windows.Forms.MenuItem()
        Me.mnuFileItem0 = New System.Windows.Forms.MenuItem()
        Me.mnuFileItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuFileItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuUnitsMain = New System.Windows.Forms.MenuItem()
        Me.mnuUnitsItem0 = New System.Windows.Forms.MenuItem()
        Me.mnuUnitsItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuUnitsItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuUnitsItem3 = New System.Windows.Forms.MenuItem()
        Me.mnuHelpMain = New System.Windows.Forms.MenuItem()
        Me.mnuHelpItem0 = New System.Windows.Forms.MenuItem()
        Me.mnuHelpItem1 = New System.Windows.Forms.MenuItem()
        Me.mnuHelpItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuHelpItem3 = New System.Windows.Forms.MenuItem()
        Me.mnuHelpItem4 = New System.Windows.Forms.MenuItem()
        Me.mnuHelpItem6 = New System.Windows.Forms.MenuItem()
        Me.mnuHelpItem7 = New System.Windows.Forms.MenuItem()
        Me.mnuHelpItem8 = New System.Windows.Forms.MenuItem()
        Me.mnuHelpItem9 = New System.Windows.Forms.MenuItem()
        Me.txtCompressFact = New System.Windows.Forms.TextBox()
        Me.lblCompressFact = New System.Windows.Forms.Label()
        Me.fraSelection = New System.Windows.Forms.GroupBox()
        Me.optSelection1 = New System.Windows.Forms.RadioButton()
        Me.optSelection0 = New System.Windows.Forms.RadioButton()
        Me.txtWaterMassRate = New System.Windows.Forms.TextBox()
        Me.lblWaterMassRate = New System.Windows.Forms.Label()
        Me.lblWMassUnit = New System.Windows.Forms.Label()
        Me.fraComposition = New System.Windows.Forms.GroupBox()
        Me.lblDryMassUnit = New System.Windows.Forms.Label()
        Me.optDryRate = New System.Windows.Forms.RadioButton()
        Me.optWeightFrac = New System.Windows.Forms.RadioButton()
        Me.optMoleFrac = New System.Windows.Forms.RadioButton()
        Me.mnuHelpItem5 = New System.Windows.Forms.MenuItem()
        Me.fraUGas.SuspendLayout()
        Me.fraDelete.SuspendLayout()
        Me.fraSelection.SuspendLayout()
        Me.fraComposition.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblGasName18
        '
        Me.lblGasName18.BackColor = System.Drawing.Color.White
        Me.lblGasName18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGasName18.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGasName18.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasName18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblGasName18.Location = New System.Drawing.Point(8, 488)
        Me.lblGasName18.Name = StringTable.GetText(38191)
        Me.lblGasName18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGasName18.Size = New System.Drawing.Size(177, 17)
        Me.lblGasName18.TabIndex = 19
        Me.lblGasName18.Tag = StringTable.GetText(38201)
        Me.ToolTip1.SetToolTip(Me.lblGasName18, StringTable.GetText(38202))
        '
        'lblGasName17
        '
        Me.lblGasName17.BackColor = System.Drawing.Color.White
        Me.lblGasName17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGasName17.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGasName17.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasName17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblGasName17.Location = New System.Drawing.Point(8, 472)
        Me.lblGasName17.Name = StringTable.GetText(38309)
        Me.lblGasName17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGasName17.Size = New System.Drawing.Size(177, 17)
        Me.lblGasName17.TabIndex = 18
        Me.lblGasName17.Tag = StringTable.GetText(38328)
        Me.ToolTip1.SetToolTip(Me.lblGasName17, StringTable.GetText(38202))
        '
        'lblGasName16
        '
        Me.lblGasName16.BackColor = System.Drawing.Color.White
        Me.lblGasName16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGasName16.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGasName16.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasName16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblGasName16.Location = New System.Drawing.Point(8, 456)
        Me.lblGasName16.Name = StringTable.GetText(38364)
        Me.lblGasName16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGasName16.Size = New System.Drawing.Size(177, 17)
        Me.lblGasName16.TabIndex = 17
        Me.lblGasName16.Tag = StringTable.GetText(38386)
        Me.ToolTip1.SetToolTip(Me.lblGasName16, StringTable.GetText(38202))
        '
        'lblGasName15
        '
        Me.lblGasName15.BackColor = System.Drawing.Color.White
        Me.lblGasName15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGasName15.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGasName15.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasName15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblGasName15.Location = New System.Drawing.Point(8, 440)
        Me.lblGasName15.Name = StringTable.GetText(38421)
        Me.lblGasName15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGasName15.Size = New System.Drawing.Size(177, 17)
        Me.lblGasName15.TabIndex = 16
        Me.lblGasName15.Tag = StringTable.GetText(38440)
        Me.ToolTip1.SetToolTip(Me.lblGasName15, StringTable.GetText(38202))
        '
        'lblGasName14
        '
        Me.lblGasName14.BackColor = System.Drawing.Color.White
        Me.lblGasName14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGasName14.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGasName14.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasName14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblGasName14.Location = New System.Drawing.Point(8, 424)
        Me.lblGasName14.Name = StringTable.GetText(38437)
        Me.lblGasName14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGasName14.Size = New System.Drawing.Size(177, 17)
        Me.lblGasName14.TabIndex = 15
        Me.lblGasName14.Tag = StringTable.GetText(38456)
        Me.ToolTip1.SetToolTip(Me.lblGasName14, StringTable.GetText(38202))
        '
        'lblGasName13
        '
        Me.lblGasName13.BackColor = System.Drawing.Color.White
        Me.lblGasName13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGasName13.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGasName13.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasName13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblGasName13.Location = New System.Drawing.Point(8, 408)
        Me.lblGasName13.Name = StringTable.GetText(38453)
        Me.lblGasName13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGasName13.Size = New System.Drawing.Size(177, 17)
        Me.lblGasName13.TabIndex = 14
        Me.lblGasName13.Tag = StringTable.GetText(38472)
        Me.ToolTip1.SetToolTip(Me.lblGasName13, StringTable.GetText(38202))
        '
        'lblGasName12
        '
        Me.lblGasName12.BackColor = System.Drawing.Color.White
        Me.lblGasName12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGasName12.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGasName12.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasName12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblGasName12.Location = New System.Drawing.Point(8, 392)
        Me.lblGasName12.Name = StringTable.GetText(38469)
        Me.lblGasName12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGasName12.Size = New System.Drawing.Size(177, 17)
        Me.lblGasName12.TabIndex = 13
        Me.lblGasName12.Tag = StringTable.GetText(38510)
        Me.ToolTip1.SetToolTip(Me.lblGasName12, StringTable.GetText(38202))
        '
        'lblGasName11
        '
        Me.lblGasName11.BackColor = System.Drawing.Color.White
        Me.lblGasName11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGasName11.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGasName11.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasName11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblGasName11.Location = New System.Drawing.Point(8, 376)
        Me.lblGasName11.Name = StringTable.GetText(38507)
        Me.lblGasName11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGasName11.Size = New System.Drawing.Size(177, 17)
        Me.lblGasName11.TabIndex = 12
        Me.lblGasName11.Tag = StringTable.GetText(38514)
        Me.ToolTip1.SetToolTip(Me.lblGasName11, StringTable.GetText(38202))
        '
        'lblGasName10
        '
        Me.lblGasName10.BackColor = System.Drawing.Color.White
        Me.lblGasName10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGasName10.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGasName10.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasName10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblGasName10.Location = New System.Drawing.Point(8, 360)
        Me.lblGasName10.Name = StringTable.GetText(38552)
        Me.lblGasName10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGasName10.Size = New System.Drawing.Size(177, 17)
        Me.lblGasName10.TabIndex = 11
        Me.lblGasName10.Tag = StringTable.GetText(38591)
        Me.ToolTip1.SetToolTip(Me.lblGasName10, StringTable.GetText(38202))
        '
        'lblGasName9
        '
        Me.lblGasName9.BackColor = System.Drawing.Color.White
        Me.lblGasName9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGasName9.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGasName9.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasName9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblGasName9.Location = New System.Drawing.Point(8, 344)
        Me.lblGasName9.Name = StringTable.GetText(38688)
        Me.lblGasName9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGasName9.Size = New System.Drawing.Size(177, 17)
        Me.lblGasName9.TabIndex = 10
        Me.lblGasName9.Tag = StringTable.GetText(38733)
        Me.ToolTip1.SetToolTip(Me.lblGasName9, StringTable.GetText(38202))
        '
        'lblGasName8
        '
        Me.lblGasName8.BackColor = System.Drawing.Color.White
        Me.lblGasName8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGasName8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGasName8.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasName8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblGasName8.Location = New System.Drawing.Point(8, 328)
        Me.lblGasName8.Name = StringTable.GetText(38736)
        Me.lblGasName8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGasName8.Size = New System.Drawing.Size(177, 17)
        Me.lblGasName8.TabIndex = 9
        Me.lblGasName8.Tag = StringTable.GetText(38783)
        Me.ToolTip1.SetToolTip(Me.lblGasName8, StringTable.GetText(38202))
        '
        'lblGasName7
        '
        Me.lblGasName7.BackColor = System.Drawing.Color.White
        Me.lblGasName7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGasName7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGasName7.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasName7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblGasName7.Location = New System.Drawing.Point(8, 312)
        Me.lblGasName7.Name = StringTable.GetText(38793)
        Me.lblGasName7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGasName7.Size = New System.Drawing.Size(177, 17)
        Me.lblGasName7.TabIndex = 8
        Me.lblGasName7.Tag = StringTable.GetText(38807)
        Me.ToolTip1.SetToolTip(Me.lblGasName7, StringTable.GetText(38202))
        '
        'lblGasName6
        '
        Me.lblGasName6.BackColor = System.Drawing.Color.White
        Me.lblGasName6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGasName6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGasName6.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasName6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblGasName6.Location = New System.Drawing.Point(8, 296)
        Me.lblGasName6.Name = StringTable.GetText(38817)
        Me.lblGasName6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGasName6.Size = New System.Drawing.Size(177, 17)
        Me.lblGasName6.TabIndex = 7
        Me.lblGasName6.Tag = StringTable.GetText(38862)
        Me.ToolTip1.SetToolTip(Me.lblGasName6, StringTable.GetText(38202))
        '
        'lblGasName5
        '
        Me.lblGasName5.BackColor = System.Drawing.Color.White
        Me.lblGasName5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGasName5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGasName5.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasName5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblGasName5.Location = New System.Drawing.Point(8, 280)
        Me.lblGasName5.Name = StringTable.GetText(38908)
        Me.lblGasName5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGasName5.Size = New System.Drawing.Size(177, 17)
        Me.lblGasName5.TabIndex = 6
        Me.lblGasName5.Tag = StringTable.GetText(36869)
        Me.ToolTip1.SetToolTip(Me.lblGasName5, StringTable.GetText(38202))
        '
        'lblGasName4
        '
        Me.lblGasName4.BackColor = System.Drawing.Color.White
        Me.lblGasName4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGasName4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGasName4.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasName4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblGasName4.Location = New System.Drawing.Point(8, 264)
        Me.lblGasName4.Name = StringTable.GetText(36926)
        Me.lblGasName4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGasName4.Size = New System.Drawing.Size(177, 17)
        Me.lblGasName4.TabIndex = 5
        Me.lblGasName4.Tag = StringTable.GetText(36929)
        Me.ToolTip1.SetToolTip(Me.lblGasName4, StringTable.GetText(38202))
        '
        'lblGasName3
        '
        Me.lblGasName3.BackColor = System.Drawing.Color.White
        Me.lblGasName3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGasName3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGasName3.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasName3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblGasName3.Location = New System.Drawing.Point(8, 248)
        Me.lblGasName3.Name = StringTable.GetText(36973)
        Me.lblGasName3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGasName3.Size = New System.Drawing.Size(177, 17)
        Me.lblGasName3.TabIndex = 4
        Me.lblGasName3.Tag = StringTable.GetText(36981)
        Me.ToolTip1.SetToolTip(Me.lblGasName3, StringTable.GetText(38202))
        '
        'lblGasName1
        '
        Me.lblGasName1.BackColor = System.Drawing.Color.White
        Me.lblGasName1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGasName1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGasName1.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasName1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblGasName1.Location = New System.Drawing.Point(8, 216)
        Me.lblGasName1.Name = StringTable.GetText(36998)
        Me.lblGasName1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGasName1.Size = New System.Drawing.Size(177, 17)
        Me.lblGasName1.TabIndex = 2
        Me.lblGasName1.Tag = StringTable.GetText(37037)
        Me.ToolTip1.SetToolTip(Me.lblGasName1, StringTable.GetText(38202))
        '
        'lblGasName0
        '
        Me.lblGasName0.BackColor = System.Drawing.Color.White
        Me.lblGasName0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGasName0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGasName0.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasName0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblGasName0.Location = New System.Drawing.Point(8, 200)
        Me.lblGasName0.Name = StringTable.GetText(37069)
        Me.lblGasName0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGasName0.Size = New System.Drawing.Size(177, 17)
        Me.lblGasName0.TabIndex = 1
        Me.lblGasName0.Tag = StringTable.GetText(37078)
        Me.ToolTip1.SetToolTip(Me.lblGasName0, StringTable.GetText(38202))
        '
        'fraUGas
        '
        Me.fraUGas.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraUGas.Controls.Add(Me.txtUserGasName)
        Me.fraUGas.Controls.Add(Me.btnUserGasOK)
        Me.fraUGas.Controls.Add(Me.btnUserGasCancel)
        Me.fraUGas.Controls.Add(Me.mskUserGasMW)
        Me.fraUGas.Controls.Add(Me.lblGasName)
        Me.fraUGas.Controls.Add(Me.lblMolWeight)
        Me.fraUGas.Font = New System.Drawing.Font(StringTable.GetText(37088), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraUGas.ForeColor = System.Drawing.Color.Black
        Me.fraUGas.Location = New System.Drawing.Point(136, 136)
        Me.fraUGas.Name = StringTable.GetText(37118)
        Me.fraUGas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraUGas.Size = New System.Drawing.Size(368, 184)
        Me.fraUGas.TabIndex = 144
        Me.fraUGas.TabStop = False
        Me.fraUGas.Text = StringTable.GetText(37110)
        Me.fraUGas.Visible = False
        '
        'txtUserGasName
        '
        Me.txtUserGasName.AcceptsReturn = True
        Me.txtUserGasName.BackColor = System.Drawing.Color.White
        Me.txtUserGasName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUserGasName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUserGasName.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtUserGasName.ForeColor = System.Drawing.Color.Black
        Me.txtUserGasName.Location = New System.Drawing.Point(152, 48)
        Me.txtUserGasName.MaxLength = 0
        Me.txtUserGasName.Name = StringTable.GetText(37122)
        Me.txtUserGasName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUserGasName.Size = New System.Drawing.Size(121, 20)
        Me.txtUserGasName.TabIndex = 148
        '
        'btnUserGasOK
        '
        Me.btnUserGasOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnUserGasOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnUserGasOK.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnUserGasOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnUserGasOK.Location = New System.Drawing.Point(136, 120)
        Me.btnUserGasOK.Name = StringTable.GetText(37139)
        Me.btnUserGasOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnUserGasOK.Size = New System.Drawing.Size(65, 25)
        Me.btnUserGasOK.TabIndex = 147
        Me.btnUserGasOK.Text = StringTable.GetText(37158)
        Me.btnUserGasOK.UseVisualStyleBackColor = False
        '
        'btnUserGasCancel
        '
        Me.btnUserGasCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnUserGasCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnUserGasCancel.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnUserGasCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnUserGasCancel.Location = New System.Drawing.Point(208, 120)
        Me.btnUserGasCancel.Name = StringTable.GetText(37155)
        Me.btnUserGasCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnUserGasCancel.Size = New System.Drawing.Size(73, 25)
        Me.btnUserGasCancel.TabIndex = 146
        Me.btnUserGasCancel.Text = StringTable.GetText(37170)
        Me.btnUserGasCancel.UseVisualStyleBackColor = False
        '
        'mskUserGasMW
        '
        Me.mskUserGasMW.AcceptsReturn = True
        Me.mskUserGasMW.BackColor = System.Drawing.Color.White
        Me.mskUserGasMW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskUserGasMW.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.mskUserGasMW.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mskUserGasMW.ForeColor = System.Drawing.Color.Black
        Me.mskUserGasMW.Location = New System.Drawing.Point(152, 80)
        Me.mskUserGasMW.MaxLength = 0
        Me.mskUserGasMW.Name = StringTable.GetText(37195)
        Me.mskUserGasMW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.mskUserGasMW.Size = New System.Drawing.Size(73, 20)
        Me.mskUserGasMW.TabIndex = 145
        '
        'lblGasName
        '
        Me.lblGasName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblGasName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGasName.Font = New System.Drawing.Font(StringTable.GetText(37088), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasName.ForeColor = System.Drawing.Color.Black
        Me.lblGasName.Location = New System.Drawing.Point(16, 48)
        Me.lblGasName.Name = StringTable.GetText(37214)
        Me.lblGasName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGasName.Size = New System.Drawing.Size(121, 17)
        Me.lblGasName.TabIndex = 150
        Me.lblGasName.Text = StringTable.GetText(37203)
        '
        'lblMolWeight
        '
        Me.lblMolWeight.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMolWeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMolWeight.Font = New System.Drawing.Font(StringTable.GetText(37088), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMolWeight.ForeColor = System.Drawing.Color.Black
        Me.lblMolWeight.Location = New System.Drawing.Point(16, 80)
        Me.lblMolWeight.Name = StringTable.GetText(37221)
        Me.lblMolWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMolWeight.Size = New System.Drawing.Size(121, 17)
        Me.lblMolWeight.TabIndex = 149
        Me.lblMolWeight.Text = StringTable.GetText(37240)
        '
        'fraDelete
        '
        Me.fraDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraDelete.Controls.Add(Me.btnDelCancel)
        Me.fraDelete.Controls.Add(Me.btnDelOK)
        Me.fraDelete.Controls.Add(Me.lblDelete)
        Me.fraDelete.Font = New System.Drawing.Font(StringTable.GetText(37088), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDelete.Location = New System.Drawing.Point(96, 136)
        Me.fraDelete.Name = StringTable.GetText(37249)
        Me.fraDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDelete.Size = New System.Drawing.Size(40, 32)
        Me.fraDelete.TabIndex = 52
        Me.fraDelete.TabStop = False
        Me.fraDelete.Text = StringTable.GetText(37270)
        Me.fraDelete.Visible = False
        '
        'btnDelCancel
        '
        Me.btnDelCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDelCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDelCancel.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnDelCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDelCancel.Location = New System.Drawing.Point(248, 104)
        Me.btnDelCancel.Name = StringTable.GetText(37309)
        Me.btnDelCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDelCancel.Size = New System.Drawing.Size(73, 25)
        Me.btnDelCancel.TabIndex = 28
        Me.btnDelCancel.Text = StringTable.GetText(37170)
        Me.btnDelCancel.UseVisualStyleBackColor = False
        '
        'btnDelOK
        '
        Me.btnDelOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDelOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDelOK.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnDelOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDelOK.Location = New System.Drawing.Point(176, 104)
        Me.btnDelOK.Name = StringTable.GetText(37318)
        Me.btnDelOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDelOK.Size = New System.Drawing.Size(65, 25)
        Me.btnDelOK.TabIndex = 27
        Me.btnDelOK.Text = StringTable.GetText(37332)
        Me.btnDelOK.UseVisualStyleBackColor = False
        '
        'lblDelete
        '
        Me.lblDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDelete.Font = New System.Drawing.Font(StringTable.GetText(37088), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDelete.ForeColor = System.Drawing.Color.Black
        Me.lblDelete.Location = New System.Drawing.Point(32, 40)
        Me.lblDelete.Name = StringTable.GetText(37359)
        Me.lblDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDelete.Size = New System.Drawing.Size(305, 25)
        Me.lblDelete.TabIndex = 53
        '
        'txtTotalDryRate
        '
        Me.txtTotalDryRate.AcceptsReturn = True
        Me.txtTotalDryRate.BackColor = System.Drawing.Color.White
        Me.txtTotalDryRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalDryRate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotalDryRate.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalDryRate.ForeColor = System.Drawing.Color.Black
        Me.txtTotalDryRate.Location = New System.Drawing.Point(520, 181)
        Me.txtTotalDryRate.MaxLength = 0
        Me.txtTotalDryRate.Name = StringTable.GetText(37345)
        Me.txtTotalDryRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotalDryRate.Size = New System.Drawing.Size(113, 20)
        Me.txtTotalDryRate.TabIndex = 143
        '
        'txtDryRate0
        '
        Me.txtDryRate0.AcceptsReturn = True
        Me.txtDryRate0.BackColor = System.Drawing.Color.White
        Me.txtDryRate0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDryRate0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDryRate0.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDryRate0.ForeColor = System.Drawing.Color.Black
        Me.txtDryRate0.Location = New System.Drawing.Point(520, 200)
        Me.txtDryRate0.MaxLength = 15
        Me.txtDryRate0.Name = StringTable.GetText(37361)
        Me.txtDryRate0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDryRate0.Size = New System.Drawing.Size(113, 20)
        Me.txtDryRate0.TabIndex = 142
        Me.txtDryRate0.Tag = StringTable.GetText(37078)
        '
        'txtDryRate1
        '
        Me.txtDryRate1.AcceptsReturn = True
        Me.txtDryRate1.BackColor = System.Drawing.Color.White
        Me.txtDryRate1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDryRate1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDryRate1.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDryRate1.ForeColor = System.Drawing.Color.Black
        Me.txtDryRate1.Location = New System.Drawing.Point(520, 216)
        Me.txtDryRate1.MaxLength = 15
        Me.txtDryRate1.Name = StringTable.GetText(37381)
        Me.txtDryRate1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDryRate1.Size = New System.Drawing.Size(113, 20)
        Me.txtDryRate1.TabIndex = 141
        Me.txtDryRate1.Tag = StringTable.GetText(37037)
        '
        'txtDryRate2
        '
        Me.txtDryRate2.AcceptsReturn = True
        Me.txtDryRate2.BackColor = System.Drawing.Color.White
        Me.txtDryRate2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDryRate2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDryRate2.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDryRate2.ForeColor = System.Drawing.Color.Black
        Me.txtDryRate2.Location = New System.Drawing.Point(520, 232)
        Me.txtDryRate2.MaxLength = 15
        Me.txtDryRate2.Name = StringTable.GetText(37500)
        Me.txtDryRate2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDryRate2.Size = New System.Drawing.Size(113, 20)
        Me.txtDryRate2.TabIndex = 140
        Me.txtDryRate2.Tag = StringTable.GetText(37488)
        '
        'txtDryRate3
        '
        Me.txtDryRate3.AcceptsReturn = True
        Me.txtDryRate3.BackColor = System.Drawing.Color.White
        Me.txtDryRate3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDryRate3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDryRate3.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDryRate3.ForeColor = System.Drawing.Color.Black
        Me.txtDryRate3.Location = New System.Drawing.Point(520, 248)
        Me.txtDryRate3.MaxLength = 15
        Me.txtDryRate3.Name = StringTable.GetText(37490)
        Me.txtDryRate3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDryRate3.Size = New System.Drawing.Size(113, 20)
        Me.txtDryRate3.TabIndex = 139
        Me.txtDryRate3.Tag = StringTable.GetText(36981)
        '
        'txtDryRate4
        '
        Me.txtDryRate4.AcceptsReturn = True
        Me.txtDryRate4.BackColor = System.Drawing.Color.White
        Me.txtDryRate4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDryRate4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDryRate4.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDryRate4.ForeColor = System.Drawing.Color.Black
        Me.txtDryRate4.Location = New System.Drawing.Point(520, 264)
        Me.txtDryRate4.MaxLength = 15
        Me.txtDryRate4.Name = StringTable.GetText(37510)
        Me.txtDryRate4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDryRate4.Size = New System.Drawing.Size(113, 20)
        Me.txtDryRate4.TabIndex = 138
        Me.txtDryRate4.Tag = StringTable.GetText(36929)
        '
        'txtDryRate5
        '
        Me.txtDryRate5.AcceptsReturn = True
        Me.txtDryRate5.BackColor = System.Drawing.Color.White
        Me.txtDryRate5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDryRate5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDryRate5.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDryRate5.ForeColor = System.Drawing.Color.Black
        Me.txtDryRate5.Location = New System.Drawing.Point(520, 280)
        Me.txtDryRate5.MaxLength = 15
        Me.txtDryRate5.Name = StringTable.GetText(37530)
        Me.txtDryRate5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDryRate5.Size = New System.Drawing.Size(113, 20)
        Me.txtDryRate5.TabIndex = 137
        Me.txtDryRate5.Tag = StringTable.GetText(36869)
        '
        'txtDryRate6
        '
        Me.txtDryRate6.AcceptsReturn = True
        Me.txtDryRate6.BackColor = System.Drawing.Color.White
        Me.txtDryRate6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDryRate6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDryRate6.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDryRate6.ForeColor = System.Drawing.Color.Black
        Me.txtDryRate6.Location = New System.Drawing.Point(520, 296)
        Me.txtDryRate6.MaxLength = 15
        Me.txtDryRate6.Name = StringTable.GetText(37550)
        Me.txtDryRate6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDryRate6.Size = New System.Drawing.Size(113, 20)
        Me.txtDryRate6.TabIndex = 136
        Me.txtDryRate6.Tag = StringTable.GetText(38862)
        '
        'txtDryRate7
        '
        Me.txtDryRate7.AcceptsReturn = True
        Me.txtDryRate7.BackColor = System.Drawing.Color.White
        Me.txtDryRate7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDryRate7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDryRate7.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDryRate7.ForeColor = System.Drawing.Color.Black
        Me.txtDryRate7.Location = New System.Drawing.Point(520, 312)
        Me.txtDryRate7.MaxLength = 15
        Me.txtDryRate7.Name = StringTable.GetText(37538)
        Me.txtDryRate7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDryRate7.Size = New System.Drawing.Size(113, 20)
        Me.txtDryRate7.TabIndex = 135
        Me.txtDryRate7.Tag = StringTable.GetText(38807)
        '
        'txtDryRate8
        '
        Me.txtDryRate8.AcceptsReturn = True
        Me.txtDryRate8.BackColor = System.Drawing.Color.White
        Me.txtDryRate8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDryRate8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDryRate8.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDryRate8.ForeColor = System.Drawing.Color.Black
        Me.txtDryRate8.Location = New System.Drawing.Point(520, 328)
        Me.txtDryRate8.MaxLength = 15
        Me.txtDryRate8.Name = StringTable.GetText(37558)
        Me.txtDryRate8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDryRate8.Size = New System.Drawing.Size(113, 20)
        Me.txtDryRate8.TabIndex = 134
        Me.txtDryRate8.Tag = StringTable.GetText(38783)
        '
        'txtDryRate9
        '
        Me.txtDryRate9.AcceptsReturn = True
        Me.txtDryRate9.BackColor = System.Drawing.Color.White
        Me.txtDryRate9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDryRate9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDryRate9.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDryRate9.ForeColor = System.Drawing.Color.Black
        Me.txtDryRate9.Location = New System.Drawing.Point(520, 344)
        Me.txtDryRate9.MaxLength = 15
        Me.txtDryRate9.Name = StringTable.GetText(37578)
        Me.txtDryRate9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDryRate9.Size = New System.Drawing.Size(113, 20)
        Me.txtDryRate9.TabIndex = 133
        Me.txtDryRate9.Tag = StringTable.GetText(38733)
        '
        'txtDryRate10
        '
        Me.txtDryRate10.AcceptsReturn = True
        Me.txtDryRate10.BackColor = System.Drawing.Color.White
        Me.txtDryRate10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDryRate10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDryRate10.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDryRate10.ForeColor = System.Drawing.Color.Black
        Me.txtDryRate10.Location = New System.Drawing.Point(520, 360)
        Me.txtDryRate10.MaxLength = 15
        Me.txtDryRate10.Name = StringTable.GetText(37598)
        Me.txtDryRate10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDryRate10.Size = New System.Drawing.Size(113, 20)
        Me.txtDryRate10.TabIndex = 132
        Me.txtDryRate10.Tag = StringTable.GetText(38591)
        '
        'txtDryRate11
        '
        Me.txtDryRate11.AcceptsReturn = True
        Me.txtDryRate11.BackColor = System.Drawing.Color.White
        Me.txtDryRate11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDryRate11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDryRate11.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDryRate11.ForeColor = System.Drawing.Color.Black
        Me.txtDryRate11.Location = New System.Drawing.Point(520, 376)
        Me.txtDryRate11.MaxLength = 15
        Me.txtDryRate11.Name = StringTable.GetText(37613)
        Me.txtDryRate11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDryRate11.Size = New System.Drawing.Size(113, 20)
        Me.txtDryRate11.TabIndex = 131
        Me.txtDryRate11.Tag = StringTable.GetText(38514)
        '
        'txtDryRate12
        '
        Me.txtDryRate12.AcceptsReturn = True
        Me.txtDryRate12.BackColor = System.Drawing.Color.White
        Me.txtDryRate12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDryRate12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDryRate12.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDryRate12.ForeColor = System.Drawing.Color.Black
        Me.txtDryRate12.Location = New System.Drawing.Point(520, 392)
        Me.txtDryRate12.MaxLength = 15
        Me.txtDryRate12.Name = StringTable.GetText(37600)
        Me.txtDryRate12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDryRate12.Size = New System.Drawing.Size(113, 20)
        Me.txtDryRate12.TabIndex = 130
        Me.txtDryRate12.Tag = StringTable.GetText(38510)
        '
        'txtDryRate13
        '
        Me.txtDryRate13.AcceptsReturn = True
        Me.txtDryRate13.BackColor = System.Drawing.Color.White
        Me.txtDryRate13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDryRate13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDryRate13.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDryRate13.ForeColor = System.Drawing.Color.Black
        Me.txtDryRate13.Location = New System.Drawing.Point(520, 408)
        Me.txtDryRate13.MaxLength = 15
        Me.txtDryRate13.Name = StringTable.GetText(37618)
        Me.txtDryRate13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDryRate13.Size = New System.Drawing.Size(113, 20)
        Me.txtDryRate13.TabIndex = 129
        Me.txtDryRate13.Tag = StringTable.GetText(38472)
        '
        'txtDryRate14
        '
        Me.txtDryRate14.AcceptsReturn = True
        Me.txtDryRate14.BackColor = System.Drawing.Color.White
        Me.txtDryRate14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDryRate14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDryRate14.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDryRate14.ForeColor = System.Drawing.Color.Black
        Me.txtDryRate14.Location = New System.Drawing.Point(520, 424)
        Me.txtDryRate14.MaxLength = 15
        Me.txtDryRate14.Name = StringTable.GetText(37733)
        Me.txtDryRate14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDryRate14.Size = New System.Drawing.Size(113, 20)
        Me.txtDryRate14.TabIndex = 128
        Me.txtDryRate14.Tag = StringTable.GetText(38456)
        '
        'txtDryRate15
        '
        Me.txtDryRate15.AcceptsReturn = True
        Me.txtDryRate15.BackColor = System.Drawing.Color.White
        Me.txtDryRate15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDryRate15.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDryRate15.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDryRate15.ForeColor = System.Drawing.Color.Black
        Me.txtDryRate15.Location = New System.Drawing.Point(520, 440)
        Me.txtDryRate15.MaxLength = 15
        Me.txtDryRate15.Name = StringTable.GetText(40056)
        Me.txtDryRate15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDryRate15.Size = New System.Drawing.Size(113, 20)
        Me.txtDryRate15.TabIndex = 127
        Me.txtDryRate15.Tag = StringTable.GetText(38440)
        '
        'txtDryRate16
        '
        Me.txtDryRate16.AcceptsReturn = True
        Me.txtDryRate16.BackColor = System.Drawing.Color.White
        Me.txtDryRate16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDryRate16.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDryRate16.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDryRate16.ForeColor = System.Drawing.Color.Black
        Me.txtDryRate16.Location = New System.Drawing.Point(520, 456)
        Me.txtDryRate16.MaxLength = 15
        Me.txtDryRate16.Name = StringTable.GetText(40107)
        Me.txtDryRate16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDryRate16.Size = New System.Drawing.Size(113, 20)
        Me.txtDryRate16.TabIndex = 126
        Me.txtDryRate16.Tag = StringTable.GetText(38386)
        '
        'txtDryRate17
        '
        Me.txtDryRate17.AcceptsReturn = True
        Me.txtDryRate17.BackColor = System.Drawing.Color.White
        Me.txtDryRate17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDryRate17.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDryRate17.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDryRate17.ForeColor = System.Drawing.Color.Black
        Me.txtDryRate17.Location = New System.Drawing.Point(520, 472)
        Me.txtDryRate17.MaxLength = 15
        Me.txtDryRate17.Name = StringTable.GetText(40126)
        Me.txtDryRate17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDryRate17.Size = New System.Drawing.Size(113, 20)
        Me.txtDryRate17.TabIndex = 125
        Me.txtDryRate17.Tag = StringTable.GetText(38328)
        '
        'txtDryRate18
        '
        Me.txtDryRate18.AcceptsReturn = True
        Me.txtDryRate18.BackColor = System.Drawing.Color.White
        Me.txtDryRate18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDryRate18.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDryRate18.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDryRate18.ForeColor = System.Drawing.Color.Black
        Me.txtDryRate18.Location = New System.Drawing.Point(520, 488)
        Me.txtDryRate18.MaxLength = 15
        Me.txtDryRate18.Name = StringTable.GetText(40141)
        Me.txtDryRate18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDryRate18.Size = New System.Drawing.Size(113, 20)
        Me.txtDryRate18.TabIndex = 124
        Me.txtDryRate18.Tag = StringTable.GetText(38201)
        '
        'txtWeightFrac0
        '
        Me.txtWeightFrac0.AcceptsReturn = True
        Me.txtWeightFrac0.BackColor = System.Drawing.Color.White
        Me.txtWeightFrac0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWeightFrac0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeightFrac0.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeightFrac0.ForeColor = System.Drawing.Color.Black
        Me.txtWeightFrac0.Location = New System.Drawing.Point(408, 200)
        Me.txtWeightFrac0.MaxLength = 15
        Me.txtWeightFrac0.Name = StringTable.GetText(40251)
        Me.txtWeightFrac0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWeightFrac0.Size = New System.Drawing.Size(113, 20)
        Me.txtWeightFrac0.TabIndex = 123
        Me.txtWeightFrac0.Tag = StringTable.GetText(37078)
        '
        'txtWeightFrac1
        '
        Me.txtWeightFrac1.AcceptsReturn = True
        Me.txtWeightFrac1.BackColor = System.Drawing.Color.White
        Me.txtWeightFrac1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWeightFrac1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeightFrac1.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeightFrac1.ForeColor = System.Drawing.Color.Black
        Me.txtWeightFrac1.Location = New System.Drawing.Point(408, 216)
        Me.txtWeightFrac1.MaxLength = 15
        Me.txtWeightFrac1.Name = StringTable.GetText(40446)
        Me.txtWeightFrac1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWeightFrac1.Size = New System.Drawing.Size(113, 20)
        Me.txtWeightFrac1.TabIndex = 122
        Me.txtWeightFrac1.Tag = StringTable.GetText(37037)
        '
        'txtWeightFrac2
        '
        Me.txtWeightFrac2.AcceptsReturn = True
        Me.txtWeightFrac2.BackColor = System.Drawing.Color.White
        Me.txtWeightFrac2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWeightFrac2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeightFrac2.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeightFrac2.ForeColor = System.Drawing.Color.Black
        Me.txtWeightFrac2.Location = New System.Drawing.Point(408, 232)
        Me.txtWeightFrac2.MaxLength = 15
        Me.txtWeightFrac2.Name = StringTable.GetText(40463)
        Me.txtWeightFrac2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWeightFrac2.Size = New System.Drawing.Size(113, 20)
        Me.txtWeightFrac2.TabIndex = 121
        Me.txtWeightFrac2.Tag = StringTable.GetText(37488)
        '
        'txtWeightFrac3
        '
        Me.txtWeightFrac3.AcceptsReturn = True
        Me.txtWeightFrac3.BackColor = System.Drawing.Color.White
        Me.txtWeightFrac3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWeightFrac3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeightFrac3.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeightFrac3.ForeColor = System.Drawing.Color.Black
        Me.txtWeightFrac3.Location = New System.Drawing.Point(408, 248)
        Me.txtWeightFrac3.MaxLength = 15
        Me.txtWeightFrac3.Name = StringTable.GetText(40476)
        Me.txtWeightFrac3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWeightFrac3.Size = New System.Drawing.Size(113, 20)
        Me.txtWeightFrac3.TabIndex = 120
        Me.txtWeightFrac3.Tag = StringTable.GetText(36981)
        '
        'txtWeightFrac4
        '
        Me.txtWeightFrac4.AcceptsReturn = True
        Me.txtWeightFrac4.BackColor = System.Drawing.Color.White
        Me.txtWeightFrac4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWeightFrac4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeightFrac4.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeightFrac4.ForeColor = System.Drawing.Color.Black
        Me.txtWeightFrac4.Location = New System.Drawing.Point(408, 264)
        Me.txtWeightFrac4.MaxLength = 15
        Me.txtWeightFrac4.Name = StringTable.GetText(40493)
        Me.txtWeightFrac4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWeightFrac4.Size = New System.Drawing.Size(113, 20)
        Me.txtWeightFrac4.TabIndex = 119
        Me.txtWeightFrac4.Tag = StringTable.GetText(36929)
        '
        'txtWeightFrac5
        '
        Me.txtWeightFrac5.AcceptsReturn = True
        Me.txtWeightFrac5.BackColor = System.Drawing.Color.White
        Me.txtWeightFrac5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWeightFrac5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeightFrac5.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeightFrac5.ForeColor = System.Drawing.Color.Black
        Me.txtWeightFrac5.Location = New System.Drawing.Point(408, 280)
        Me.txtWeightFrac5.MaxLength = 15
        Me.txtWeightFrac5.Name = StringTable.GetText(40482)
        Me.txtWeightFrac5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWeightFrac5.Size = New System.Drawing.Size(113, 20)
        Me.txtWeightFrac5.TabIndex = 118
        Me.txtWeightFrac5.Tag = StringTable.GetText(36869)
        '
        'txtWeightFrac6
        '
        Me.txtWeightFrac6.AcceptsReturn = True
        Me.txtWeightFrac6.BackColor = System.Drawing.Color.White
        Me.txtWeightFrac6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWeightFrac6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeightFrac6.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeightFrac6.ForeColor = System.Drawing.Color.Black
        Me.txtWeightFrac6.Location = New System.Drawing.Point(408, 296)
        Me.txtWeightFrac6.MaxLength = 15
        Me.txtWeightFrac6.Name = StringTable.GetText(40499)
        Me.txtWeightFrac6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWeightFrac6.Size = New System.Drawing.Size(113, 20)
        Me.txtWeightFrac6.TabIndex = 117
        Me.txtWeightFrac6.Tag = StringTable.GetText(38862)
        '
        'txtWeightFrac7
        '
        Me.txtWeightFrac7.AcceptsReturn = True
        Me.txtWeightFrac7.BackColor = System.Drawing.Color.White
        Me.txtWeightFrac7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWeightFrac7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeightFrac7.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeightFrac7.ForeColor = System.Drawing.Color.Black
        Me.txtWeightFrac7.Location = New System.Drawing.Point(408, 312)
        Me.txtWeightFrac7.MaxLength = 15
        Me.txtWeightFrac7.Name = StringTable.GetText(40512)
        Me.txtWeightFrac7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWeightFrac7.Size = New System.Drawing.Size(113, 20)
        Me.txtWeightFrac7.TabIndex = 116
        Me.txtWeightFrac7.Tag = StringTable.GetText(38807)
        '
        'txtWeightFrac8
        '
        Me.txtWeightFrac8.AcceptsReturn = True
        Me.txtWeightFrac8.BackColor = System.Drawing.Color.White
        Me.txtWeightFrac8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWeightFrac8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeightFrac8.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeightFrac8.ForeColor = System.Drawing.Color.Black
        Me.txtWeightFrac8.Location = New System.Drawing.Point(408, 328)
        Me.txtWeightFrac8.MaxLength = 15
        Me.txtWeightFrac8.Name = StringTable.GetText(40529)
        Me.txtWeightFrac8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWeightFrac8.Size = New System.Drawing.Size(113, 20)
        Me.txtWeightFrac8.TabIndex = 115
        Me.txtWeightFrac8.Tag = StringTable.GetText(38783)
        '
        'txtWeightFrac9
        '
        Me.txtWeightFrac9.AcceptsReturn = True
        Me.txtWeightFrac9.BackColor = System.Drawing.Color.White
        Me.txtWeightFrac9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWeightFrac9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeightFrac9.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeightFrac9.ForeColor = System.Drawing.Color.Black
        Me.txtWeightFrac9.Location = New System.Drawing.Point(408, 344)
        Me.txtWeightFrac9.MaxLength = 15
        Me.txtWeightFrac9.Name = StringTable.GetText(40550)
        Me.txtWeightFrac9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWeightFrac9.Size = New System.Drawing.Size(113, 20)
        Me.txtWeightFrac9.TabIndex = 114
        Me.txtWeightFrac9.Tag = StringTable.GetText(38733)
        '
        'txtWeightFrac10
        '
        Me.txtWeightFrac10.AcceptsReturn = True
        Me.txtWeightFrac10.BackColor = System.Drawing.Color.White
        Me.txtWeightFrac10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWeightFrac10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeightFrac10.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeightFrac10.ForeColor = System.Drawing.Color.Black
        Me.txtWeightFrac10.Location = New System.Drawing.Point(408, 360)
        Me.txtWeightFrac10.MaxLength = 15
        Me.txtWeightFrac10.Name = StringTable.GetText(40567)
        Me.txtWeightFrac10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWeightFrac10.Size = New System.Drawing.Size(113, 20)
        Me.txtWeightFrac10.TabIndex = 113
        Me.txtWeightFrac10.Tag = StringTable.GetText(38591)
        '
        'txtWeightFrac11
        '
        Me.txtWeightFrac11.AcceptsReturn = True
        Me.txtWeightFrac11.BackColor = System.Drawing.Color.White
        Me.txtWeightFrac11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWeightFrac11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeightFrac11.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeightFrac11.ForeColor = System.Drawing.Color.Black
        Me.txtWeightFrac11.Location = New System.Drawing.Point(408, 376)
        Me.txtWeightFrac11.MaxLength = 15
        Me.txtWeightFrac11.Name = StringTable.GetText(40583)
        Me.txtWeightFrac11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWeightFrac11.Size = New System.Drawing.Size(113, 20)
        Me.txtWeightFrac11.TabIndex = 112
        Me.txtWeightFrac11.Tag = StringTable.GetText(38514)
        '
        'txtWeightFrac12
        '
        Me.txtWeightFrac12.AcceptsReturn = True
        Me.txtWeightFrac12.BackColor = System.Drawing.Color.White
        Me.txtWeightFrac12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWeightFrac12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeightFrac12.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeightFrac12.ForeColor = System.Drawing.Color.Black
        Me.txtWeightFrac12.Location = New System.Drawing.Point(408, 392)
        Me.txtWeightFrac12.MaxLength = 15
        Me.txtWeightFrac12.Name = StringTable.GetText(40599)
        Me.txtWeightFrac12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWeightFrac12.Size = New System.Drawing.Size(113, 20)
        Me.txtWeightFrac12.TabIndex = 111
        Me.txtWeightFrac12.Tag = StringTable.GetText(38510)
        '
        'txtWeightFrac13
        '
        Me.txtWeightFrac13.AcceptsReturn = True
        Me.txtWeightFrac13.BackColor = System.Drawing.Color.White
        Me.txtWeightFrac13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWeightFrac13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeightFrac13.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeightFrac13.ForeColor = System.Drawing.Color.Black
        Me.txtWeightFrac13.Location = New System.Drawing.Point(408, 408)
        Me.txtWeightFrac13.MaxLength = 15
        Me.txtWeightFrac13.Name = StringTable.GetText(40615)
        Me.txtWeightFrac13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWeightFrac13.Size = New System.Drawing.Size(113, 20)
        Me.txtWeightFrac13.TabIndex = 110
        Me.txtWeightFrac13.Tag = StringTable.GetText(38472)
        '
        'txtWeightFrac14
        '
        Me.txtWeightFrac14.AcceptsReturn = True
        Me.txtWeightFrac14.BackColor = System.Drawing.Color.White
        Me.txtWeightFrac14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWeightFrac14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeightFrac14.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeightFrac14.ForeColor = System.Drawing.Color.Black
        Me.txtWeightFrac14.Location = New System.Drawing.Point(408, 424)
        Me.txtWeightFrac14.MaxLength = 15
        Me.txtWeightFrac14.Name = StringTable.GetText(40631)
        Me.txtWeightFrac14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWeightFrac14.Size = New System.Drawing.Size(113, 20)
        Me.txtWeightFrac14.TabIndex = 109
        Me.txtWeightFrac14.Tag = StringTable.GetText(38456)
        '
        'txtWeightFrac15
        '
        Me.txtWeightFrac15.AcceptsReturn = True
        Me.txtWeightFrac15.BackColor = System.Drawing.Color.White
        Me.txtWeightFrac15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWeightFrac15.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeightFrac15.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeightFrac15.ForeColor = System.Drawing.Color.Black
        Me.txtWeightFrac15.Location = New System.Drawing.Point(408, 440)
        Me.txtWeightFrac15.MaxLength = 15
        Me.txtWeightFrac15.Name = StringTable.GetText(40647)
        Me.txtWeightFrac15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWeightFrac15.Size = New System.Drawing.Size(113, 20)
        Me.txtWeightFrac15.TabIndex = 108
        Me.txtWeightFrac15.Tag = StringTable.GetText(38440)
        '
        'txtWeightFrac16
        '
        Me.txtWeightFrac16.AcceptsReturn = True
        Me.txtWeightFrac16.BackColor = System.Drawing.Color.White
        Me.txtWeightFrac16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWeightFrac16.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeightFrac16.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeightFrac16.ForeColor = System.Drawing.Color.Black
        Me.txtWeightFrac16.Location = New System.Drawing.Point(408, 456)
        Me.txtWeightFrac16.MaxLength = 15
        Me.txtWeightFrac16.Name = StringTable.GetText(40663)
        Me.txtWeightFrac16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWeightFrac16.Size = New System.Drawing.Size(113, 20)
        Me.txtWeightFrac16.TabIndex = 107
        Me.txtWeightFrac16.Tag = StringTable.GetText(38386)
        '
        'txtWeightFrac17
        '
        Me.txtWeightFrac17.AcceptsReturn = True
        Me.txtWeightFrac17.BackColor = System.Drawing.Color.White
        Me.txtWeightFrac17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWeightFrac17.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeightFrac17.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeightFrac17.ForeColor = System.Drawing.Color.Black
        Me.txtWeightFrac17.Location = New System.Drawing.Point(408, 472)
        Me.txtWeightFrac17.MaxLength = 15
        Me.txtWeightFrac17.Name = StringTable.GetText(40679)
        Me.txtWeightFrac17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWeightFrac17.Size = New System.Drawing.Size(113, 20)
        Me.txtWeightFrac17.TabIndex = 106
        Me.txtWeightFrac17.Tag = StringTable.GetText(38328)
        '
        'txtWeightFrac18
        '
        Me.txtWeightFrac18.AcceptsReturn = True
        Me.txtWeightFrac18.BackColor = System.Drawing.Color.White
        Me.txtWeightFrac18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWeightFrac18.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWeightFrac18.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeightFrac18.ForeColor = System.Drawing.Color.Black
        Me.txtWeightFrac18.Location = New System.Drawing.Point(408, 488)
        Me.txtWeightFrac18.MaxLength = 15
        Me.txtWeightFrac18.Name = StringTable.GetText(40695)
        Me.txtWeightFrac18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWeightFrac18.Size = New System.Drawing.Size(113, 20)
        Me.txtWeightFrac18.TabIndex = 105
        Me.txtWeightFrac18.Tag = StringTable.GetText(38201)
        '
        'txtMoleFrac0
        '
        Me.txtMoleFrac0.AcceptsReturn = True
        Me.txtMoleFrac0.BackColor = System.Drawing.Color.White
        Me.txtMoleFrac0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMoleFrac0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMoleFrac0.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMoleFrac0.ForeColor = System.Drawing.Color.Black
        Me.txtMoleFrac0.Location = New System.Drawing.Point(296, 200)
        Me.txtMoleFrac0.MaxLength = 15
        Me.txtMoleFrac0.Name = StringTable.GetText(40711)
        Me.txtMoleFrac0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMoleFrac0.Size = New System.Drawing.Size(113, 20)
        Me.txtMoleFrac0.TabIndex = 104
        Me.txtMoleFrac0.Tag = StringTable.GetText(37078)
        '
        'txtMoleFrac1
        '
        Me.txtMoleFrac1.AcceptsReturn = True
        Me.txtMoleFrac1.BackColor = System.Drawing.Color.White
        Me.txtMoleFrac1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMoleFrac1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMoleFrac1.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMoleFrac1.ForeColor = System.Drawing.Color.Black
        Me.txtMoleFrac1.Location = New System.Drawing.Point(296, 216)
        Me.txtMoleFrac1.MaxLength = 15
        Me.txtMoleFrac1.Name = StringTable.GetText(40730)
        Me.txtMoleFrac1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMoleFrac1.Size = New System.Drawing.Size(113, 20)
        Me.txtMoleFrac1.TabIndex = 103
        Me.txtMoleFrac1.Tag = StringTable.GetText(37037)
        '
        'txtMoleFrac2
        '
        Me.txtMoleFrac2.AcceptsReturn = True
        Me.txtMoleFrac2.BackColor = System.Drawing.Color.White
        Me.txtMoleFrac2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMoleFrac2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMoleFrac2.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMoleFrac2.ForeColor = System.Drawing.Color.Black
        Me.txtMoleFrac2.Location = New System.Drawing.Point(296, 232)
        Me.txtMoleFrac2.MaxLength = 15
        Me.txtMoleFrac2.Name = StringTable.GetText(40745)
        Me.txtMoleFrac2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMoleFrac2.Size = New System.Drawing.Size(113, 20)
        Me.txtMoleFrac2.TabIndex = 102
        Me.txtMoleFrac2.Tag = StringTable.GetText(37488)
        '
        'txtMoleFrac3
        '
        Me.txtMoleFrac3.AcceptsReturn = True
        Me.txtMoleFrac3.BackColor = System.Drawing.Color.White
        Me.txtMoleFrac3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMoleFrac3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMoleFrac3.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMoleFrac3.ForeColor = System.Drawing.Color.Black
        Me.txtMoleFrac3.Location = New System.Drawing.Point(296, 248)
        Me.txtMoleFrac3.MaxLength = 15
        Me.txtMoleFrac3.Name = StringTable.GetText(40764)
        Me.txtMoleFrac3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMoleFrac3.Size = New System.Drawing.Size(113, 20)
        Me.txtMoleFrac3.TabIndex = 101
        Me.txtMoleFrac3.Tag = StringTable.GetText(36981)
        '
        'txtMoleFrac4
        '
        Me.txtMoleFrac4.AcceptsReturn = True
        Me.txtMoleFrac4.BackColor = System.Drawing.Color.White
        Me.txtMoleFrac4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMoleFrac4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMoleFrac4.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMoleFrac4.ForeColor = System.Drawing.Color.Black
        Me.txtMoleFrac4.Location = New System.Drawing.Point(296, 264)
        Me.txtMoleFrac4.MaxLength = 15
        Me.txtMoleFrac4.Name = StringTable.GetText(40755)
        Me.txtMoleFrac4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMoleFrac4.Size = New System.Drawing.Size(113, 20)
        Me.txtMoleFrac4.TabIndex = 100
        Me.txtMoleFrac4.Tag = StringTable.GetText(36929)
        '
        'txtMoleFrac5
        '
        Me.txtMoleFrac5.AcceptsReturn = True
        Me.txtMoleFrac5.BackColor = System.Drawing.Color.White
        Me.txtMoleFrac5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMoleFrac5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMoleFrac5.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMoleFrac5.ForeColor = System.Drawing.Color.Black
        Me.txtMoleFrac5.Location = New System.Drawing.Point(296, 280)
        Me.txtMoleFrac5.MaxLength = 15
        Me.txtMoleFrac5.Name = StringTable.GetText(40774)
        Me.txtMoleFrac5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMoleFrac5.Size = New System.Drawing.Size(113, 20)
        Me.txtMoleFrac5.TabIndex = 99
        Me.txtMoleFrac5.Tag = StringTable.GetText(36869)
        '
        'txtMoleFrac6
        '
        Me.txtMoleFrac6.AcceptsReturn = True
        Me.txtMoleFrac6.BackColor = System.Drawing.Color.White
        Me.txtMoleFrac6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMoleFrac6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMoleFrac6.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMoleFrac6.ForeColor = System.Drawing.Color.Black
        Me.txtMoleFrac6.Location = New System.Drawing.Point(296, 296)
        Me.txtMoleFrac6.MaxLength = 15
        Me.txtMoleFrac6.Name = StringTable.GetText(40789)
        Me.txtMoleFrac6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMoleFrac6.Size = New System.Drawing.Size(113, 20)
        Me.txtMoleFrac6.TabIndex = 98
        Me.txtMoleFrac6.Tag = StringTable.GetText(38862)
        '
        'txtMoleFrac7
        '
        Me.txtMoleFrac7.AcceptsReturn = True
        Me.txtMoleFrac7.BackColor = System.Drawing.Color.White
        Me.txtMoleFrac7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMoleFrac7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMoleFrac7.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMoleFrac7.ForeColor = System.Drawing.Color.Black
        Me.txtMoleFrac7.Location = New System.Drawing.Point(296, 312)
        Me.txtMoleFrac7.MaxLength = 15
        Me.txtMoleFrac7.Name = StringTable.GetText(40808)
        Me.txtMoleFrac7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMoleFrac7.Size = New System.Drawing.Size(113, 20)
        Me.txtMoleFrac7.TabIndex = 97
        Me.txtMoleFrac7.Tag = StringTable.GetText(38807)
        '
        'txtMoleFrac8
        '
        Me.txtMoleFrac8.AcceptsReturn = True
        Me.txtMoleFrac8.BackColor = System.Drawing.Color.White
        Me.txtMoleFrac8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMoleFrac8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMoleFrac8.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMoleFrac8.ForeColor = System.Drawing.Color.Black
        Me.txtMoleFrac8.Location = New System.Drawing.Point(296, 328)
        Me.txtMoleFrac8.MaxLength = 15
        Me.txtMoleFrac8.Name = StringTable.GetText(40831)
        Me.txtMoleFrac8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMoleFrac8.Size = New System.Drawing.Size(113, 20)
        Me.txtMoleFrac8.TabIndex = 96
        Me.txtMoleFrac8.Tag = StringTable.GetText(38783)
        '
        'txtMoleFrac9
        '
        Me.txtMoleFrac9.AcceptsReturn = True
        Me.txtMoleFrac9.BackColor = System.Drawing.Color.White
        Me.txtMoleFrac9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMoleFrac9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMoleFrac9.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMoleFrac9.ForeColor = System.Drawing.Color.Black
        Me.txtMoleFrac9.Location = New System.Drawing.Point(296, 344)
        Me.txtMoleFrac9.MaxLength = 15
        Me.txtMoleFrac9.Name = StringTable.GetText(40818)
        Me.txtMoleFrac9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMoleFrac9.Size = New System.Drawing.Size(113, 20)
        Me.txtMoleFrac9.TabIndex = 95
        Me.txtMoleFrac9.Tag = StringTable.GetText(38733)
        '
        'txtMoleFrac10
        '
        Me.txtMoleFrac10.AcceptsReturn = True
        Me.txtMoleFrac10.BackColor = System.Drawing.Color.White
        Me.txtMoleFrac10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMoleFrac10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMoleFrac10.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMoleFrac10.ForeColor = System.Drawing.Color.Black
        Me.txtMoleFrac10.Location = New System.Drawing.Point(296, 360)
        Me.txtMoleFrac10.MaxLength = 15
        Me.txtMoleFrac10.Name = StringTable.GetText(40833)
        Me.txtMoleFrac10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMoleFrac10.Size = New System.Drawing.Size(113, 20)
        Me.txtMoleFrac10.TabIndex = 94
        Me.txtMoleFrac10.Tag = StringTable.GetText(38591)
        '
        'txtMoleFrac11
        '
        Me.txtMoleFrac11.AcceptsReturn = True
        Me.txtMoleFrac11.BackColor = System.Drawing.Color.White
        Me.txtMoleFrac11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMoleFrac11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMoleFrac11.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMoleFrac11.ForeColor = System.Drawing.Color.Black
        Me.txtMoleFrac11.Location = New System.Drawing.Point(296, 376)
        Me.txtMoleFrac11.MaxLength = 15
        Me.txtMoleFrac11.Name = StringTable.GetText(40855)
        Me.txtMoleFrac11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMoleFrac11.Size = New System.Drawing.Size(113, 20)
        Me.txtMoleFrac11.TabIndex = 93
        Me.txtMoleFrac11.Tag = StringTable.GetText(38514)
        '
        'txtMoleFrac12
        '
        Me.txtMoleFrac12.AcceptsReturn = True
        Me.txtMoleFrac12.BackColor = System.Drawing.Color.White
        Me.txtMoleFrac12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMoleFrac12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMoleFrac12.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMoleFrac12.ForeColor = System.Drawing.Color.Black
        Me.txtMoleFrac12.Location = New System.Drawing.Point(296, 392)
        Me.txtMoleFrac12.MaxLength = 15
        Me.txtMoleFrac12.Name = StringTable.GetText(40869)
        Me.txtMoleFrac12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMoleFrac12.Size = New System.Drawing.Size(113, 20)
        Me.txtMoleFrac12.TabIndex = 92
        Me.txtMoleFrac12.Tag = StringTable.GetText(38510)
        '
        'txtMoleFrac13
        '
        Me.txtMoleFrac13.AcceptsReturn = True
        Me.txtMoleFrac13.BackColor = System.Drawing.Color.White
        Me.txtMoleFrac13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMoleFrac13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMoleFrac13.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMoleFrac13.ForeColor = System.Drawing.Color.Black
        Me.txtMoleFrac13.Location = New System.Drawing.Point(296, 408)
        Me.txtMoleFrac13.MaxLength = 15
        Me.txtMoleFrac13.Name = StringTable.GetText(40891)
        Me.txtMoleFrac13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMoleFrac13.Size = New System.Drawing.Size(113, 20)
        Me.txtMoleFrac13.TabIndex = 91
        Me.txtMoleFrac13.Tag = StringTable.GetText(38472)
        '
        'txtMoleFrac14
        '
        Me.txtMoleFrac14.AcceptsReturn = True
        Me.txtMoleFrac14.BackColor = System.Drawing.Color.White
        Me.txtMoleFrac14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMoleFrac14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMoleFrac14.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMoleFrac14.ForeColor = System.Drawing.Color.Black
        Me.txtMoleFrac14.Location = New System.Drawing.Point(296, 424)
        Me.txtMoleFrac14.MaxLength = 15
        Me.txtMoleFrac14.Name = StringTable.GetText(40905)
        Me.txtMoleFrac14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMoleFrac14.Size = New System.Drawing.Size(113, 20)
        Me.txtMoleFrac14.TabIndex = 90
        Me.txtMoleFrac14.Tag = StringTable.GetText(38456)
        '
        'txtMoleFrac15
        '
        Me.txtMoleFrac15.AcceptsReturn = True
        Me.txtMoleFrac15.BackColor = System.Drawing.Color.White
        Me.txtMoleFrac15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMoleFrac15.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMoleFrac15.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMoleFrac15.ForeColor = System.Drawing.Color.Black
        Me.txtMoleFrac15.Location = New System.Drawing.Point(296, 440)
        Me.txtMoleFrac15.MaxLength = 15
        Me.txtMoleFrac15.Name = StringTable.GetText(40927)
        Me.txtMoleFrac15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMoleFrac15.Size = New System.Drawing.Size(113, 20)
        Me.txtMoleFrac15.TabIndex = 89
        Me.txtMoleFrac15.Tag = StringTable.GetText(38440)
        '
        'txtMoleFrac16
        '
        Me.txtMoleFrac16.AcceptsReturn = True
        Me.txtMoleFrac16.BackColor = System.Drawing.Color.White
        Me.txtMoleFrac16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMoleFrac16.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMoleFrac16.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMoleFrac16.ForeColor = System.Drawing.Color.Black
        Me.txtMoleFrac16.Location = New System.Drawing.Point(296, 456)
        Me.txtMoleFrac16.MaxLength = 15
        Me.txtMoleFrac16.Name = StringTable.GetText(40941)
        Me.txtMoleFrac16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMoleFrac16.Size = New System.Drawing.Size(113, 20)
        Me.txtMoleFrac16.TabIndex = 88
        Me.txtMoleFrac16.Tag = StringTable.GetText(38386)
        '
        'txtMoleFrac17
        '
        Me.txtMoleFrac17.AcceptsReturn = True
        Me.txtMoleFrac17.BackColor = System.Drawing.Color.White
        Me.txtMoleFrac17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMoleFrac17.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMoleFrac17.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMoleFrac17.ForeColor = System.Drawing.Color.Black
        Me.txtMoleFrac17.Location = New System.Drawing.Point(296, 472)
        Me.txtMoleFrac17.MaxLength = 15
        Me.txtMoleFrac17.Name = StringTable.GetText(40931)
        Me.txtMoleFrac17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMoleFrac17.Size = New System.Drawing.Size(113, 20)
        Me.txtMoleFrac17.TabIndex = 87
        Me.txtMoleFrac17.Tag = StringTable.GetText(38328)
        '
        'txtMoleFrac18
        '
        Me.txtMoleFrac18.AcceptsReturn = True
        Me.txtMoleFrac18.BackColor = System.Drawing.Color.White
        Me.txtMoleFrac18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMoleFrac18.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMoleFrac18.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMoleFrac18.ForeColor = System.Drawing.Color.Black
        Me.txtMoleFrac18.Location = New System.Drawing.Point(296, 488)
        Me.txtMoleFrac18.MaxLength = 15
        Me.txtMoleFrac18.Name = StringTable.GetText(40945)
        Me.txtMoleFrac18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMoleFrac18.Size = New System.Drawing.Size(113, 20)
        Me.txtMoleFrac18.TabIndex = 86
        Me.txtMoleFrac18.Tag = StringTable.GetText(38201)
        '
        'txtPressure
        '
        Me.txtPressure.AcceptsReturn = True
        Me.txtPressure.BackColor = System.Drawing.Color.White
        Me.txtPressure.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPressure.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPressure.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPressure.ForeColor = System.Drawing.Color.Black
        Me.txtPressure.Location = New System.Drawing.Point(486, 48)
        Me.txtPressure.MaxLength = 0
        Me.txtPressure.Name = StringTable.GetText(38919)
        Me.txtPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPressure.Size = New System.Drawing.Size(81, 20)
        Me.txtPressure.TabIndex = 62
        '
        'txtTemperature
        '
        Me.txtTemperature.AcceptsReturn = True
        Me.txtTemperature.BackColor = System.Drawing.Color.White
        Me.txtTemperature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTemperature.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTemperature.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTemperature.ForeColor = System.Drawing.Color.Black
        Me.txtTemperature.Location = New System.Drawing.Point(486, 32)
        Me.txtTemperature.MaxLength = 0
        Me.txtTemperature.Name = StringTable.GetText(38939)
        Me.txtTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTemperature.Size = New System.Drawing.Size(81, 20)
        Me.txtTemperature.TabIndex = 61
        '
        'txtStandardRate
        '
        Me.txtStandardRate.AcceptsReturn = True
        Me.txtStandardRate.BackColor = System.Drawing.Color.White
        Me.txtStandardRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStandardRate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStandardRate.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStandardRate.ForeColor = System.Drawing.Color.Black
        Me.txtStandardRate.Location = New System.Drawing.Point(171, 68)
        Me.txtStandardRate.MaxLength = 0
        Me.txtStandardRate.Name = StringTable.GetText(38952)
        Me.txtStandardRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStandardRate.Size = New System.Drawing.Size(81, 20)
        Me.txtStandardRate.TabIndex = 60
        '
        'txtVolumeRate
        '
        Me.txtVolumeRate.AcceptsReturn = True
        Me.txtVolumeRate.BackColor = System.Drawing.Color.White
        Me.txtVolumeRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVolumeRate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVolumeRate.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVolumeRate.ForeColor = System.Drawing.Color.Black
        Me.txtVolumeRate.Location = New System.Drawing.Point(171, 52)
        Me.txtVolumeRate.MaxLength = 0
        Me.txtVolumeRate.Name = StringTable.GetText(38968)
        Me.txtVolumeRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVolumeRate.Size = New System.Drawing.Size(81, 20)
        Me.txtVolumeRate.TabIndex = 59
        '
        'txtMassRate
        '
        Me.txtMassRate.AcceptsReturn = True
        Me.txtMassRate.BackColor = System.Drawing.Color.White
        Me.txtMassRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMassRate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMassRate.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMassRate.ForeColor = System.Drawing.Color.Black
        Me.txtMassRate.Location = New System.Drawing.Point(171, 36)
        Me.txtMassRate.MaxLength = 0
        Me.txtMassRate.Name = StringTable.GetText(38990)
        Me.txtMassRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMassRate.Size = New System.Drawing.Size(81, 20)
        Me.txtMassRate.TabIndex = 58
        '
        'txtHumidity
        '
        Me.txtHumidity.AcceptsReturn = True
        Me.txtHumidity.BackColor = System.Drawing.Color.White
        Me.txtHumidity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHumidity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHumidity.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHumidity.ForeColor = System.Drawing.Color.Black
        Me.txtHumidity.Location = New System.Drawing.Point(171, 88)
        Me.txtHumidity.MaxLength = 0
        Me.txtHumidity.Name = StringTable.GetText(38978)
        Me.txtHumidity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHumidity.Size = New System.Drawing.Size(81, 20)
        Me.txtHumidity.TabIndex = 57
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnPrint.Font = New System.Drawing.Font(StringTable.GetText(37088), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPrint.Location = New System.Drawing.Point(408, 514)
        Me.btnPrint.Name = StringTable.GetText(38998)
        Me.btnPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPrint.Size = New System.Drawing.Size(120, 25)
        Me.btnPrint.TabIndex = 20
        Me.btnPrint.Text = StringTable.GetText(39017)
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'lstGasNames
        '
        Me.lstGasNames.BackColor = System.Drawing.Color.White
        Me.lstGasNames.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstGasNames.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstGasNames.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstGasNames.Items.AddRange(New Object() {StringTable.GetText(39038), StringTable.GetText(39053), StringTable.GetText(39041), StringTable.GetText(39065), StringTable.GetText(39059), StringTable.GetText(39087), StringTable.GetText(39075), StringTable.GetText(39097), StringTable.GetText(39089), StringTable.GetText(39111), StringTable.GetText(39134), StringTable.GetText(39130), StringTable.GetText(39145), StringTable.GetText(39146), StringTable.GetText(39142), StringTable.GetText(39162), StringTable.GetText(39177), StringTable.GetText(39198), StringTable.GetText(39215), StringTable.GetText(39204), StringTable.GetText(39224), StringTable.GetText(39219), StringTable.GetText(39237), StringTable.GetText(39233), StringTable.GetText(39251), StringTable.GetText(39271), StringTable.GetText(39286), StringTable.GetText(39282), StringTable.GetText(39303), StringTable.GetText(39327), StringTable.GetText(39318), StringTable.GetText(39334), StringTable.GetText(39353), StringTable.GetText(39347), StringTable.GetText(39365), StringTable.GetText(39384), StringTable.GetText(39403), StringTable.GetText(39423), StringTable.GetText(39414), StringTable.GetText(39434), StringTable.GetText(39453), StringTable.GetText(39450), StringTable.GetText(39471), StringTable.GetText(39463), StringTable.GetText(39481), StringTable.GetText(39477), StringTable.GetText(39473), StringTable.GetText(39497), StringTable.GetText(39489)})
        Me.lstGasNames.Location = New System.Drawing.Point(8, 200)
        Me.lstGasNames.Name = StringTable.GetText(39514)
        Me.lstGasNames.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstGasNames.ScrollAlwaysVisible = True
        Me.lstGasNames.Size = New System.Drawing.Size(185, 238)
        Me.lstGasNames.TabIndex = 26
        Me.lstGasNames.Visible = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnClose.Font = New System.Drawing.Font(StringTable.GetText(37088), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnClose.Location = New System.Drawing.Point(544, 514)
        Me.btnClose.Name = StringTable.GetText(39534)
        Me.btnClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnClose.Size = New System.Drawing.Size(89, 25)
        Me.btnClose.TabIndex = 22
        Me.btnClose.Text = StringTable.GetText(39521)
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'mskGasName
        '
        Me.mskGasName.AcceptsReturn = True
        Me.mskGasName.BackColor = System.Drawing.SystemColors.Window
        Me.mskGasName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskGasName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.mskGasName.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.mskGasName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mskGasName.Location = New System.Drawing.Point(-168, -128)
        Me.mskGasName.MaxLength = 0
        Me.mskGasName.Name = StringTable.GetText(39550)
        Me.mskGasName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.mskGasName.Size = New System.Drawing.Size(177, 20)
        Me.mskGasName.TabIndex = 48
        Me.mskGasName.Text = StringTable.GetText(39539)
        '
        'cboCalcModel
        '
        Me.cboCalcModel.BackColor = System.Drawing.Color.White
        Me.cboCalcModel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCalcModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCalcModel.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboCalcModel.ForeColor = System.Drawing.Color.Black
        Me.cboCalcModel.Items.AddRange(New Object() {StringTable.GetText(39561), StringTable.GetText(39574), StringTable.GetText(39604), StringTable.GetText(39617)})
        Me.cboCalcModel.Location = New System.Drawing.Point(128, 8)
        Me.cboCalcModel.Name = StringTable.GetText(39635)
        Me.cboCalcModel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCalcModel.Size = New System.Drawing.Size(217, 22)
        Me.cboCalcModel.TabIndex = 0
        '
        'lblTotalWeightFraction
        '
        Me.lblTotalWeightFraction.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTotalWeightFraction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalWeightFraction.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalWeightFraction.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalWeightFraction.ForeColor = System.Drawing.Color.Black
        Me.lblTotalWeightFraction.Location = New System.Drawing.Point(408, 181)
        Me.lblTotalWeightFraction.Name = StringTable.GetText(39654)
        Me.lblTotalWeightFraction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalWeightFraction.Size = New System.Drawing.Size(113, 20)
        Me.lblTotalWeightFraction.TabIndex = 85
        '
        'lblTotalMoleFraction
        '
        Me.lblTotalMoleFraction.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTotalMoleFraction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalMoleFraction.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalMoleFraction.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalMoleFraction.ForeColor = System.Drawing.Color.Black
        Me.lblTotalMoleFraction.Location = New System.Drawing.Point(296, 181)
        Me.lblTotalMoleFraction.Name = StringTable.GetText(39695)
        Me.lblTotalMoleFraction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalMoleFraction.Size = New System.Drawing.Size(113, 20)
        Me.lblTotalMoleFraction.TabIndex = 84
        '
        'lblMolWeight0
        '
        Me.lblMolWeight0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMolWeight0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMolWeight0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMolWeight0.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMolWeight0.ForeColor = System.Drawing.Color.Black
        Me.lblMolWeight0.Location = New System.Drawing.Point(192, 200)
        Me.lblMolWeight0.Name = StringTable.GetText(39706)
        Me.lblMolWeight0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMolWeight0.Size = New System.Drawing.Size(105, 20)
        Me.lblMolWeight0.TabIndex = 83
        '
        'lblMolWeight1
        '
        Me.lblMolWeight1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMolWeight1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMolWeight1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMolWeight1.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMolWeight1.ForeColor = System.Drawing.Color.Black
        Me.lblMolWeight1.Location = New System.Drawing.Point(192, 216)
        Me.lblMolWeight1.Name = StringTable.GetText(39720)
        Me.lblMolWeight1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMolWeight1.Size = New System.Drawing.Size(105, 20)
        Me.lblMolWeight1.TabIndex = 82
        '
        'lblMolWeight2
        '
        Me.lblMolWeight2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMolWeight2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMolWeight2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMolWeight2.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMolWeight2.ForeColor = System.Drawing.Color.Black
        Me.lblMolWeight2.Location = New System.Drawing.Point(192, 232)
        Me.lblMolWeight2.Name = StringTable.GetText(39742)
        Me.lblMolWeight2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMolWeight2.Size = New System.Drawing.Size(105, 20)
        Me.lblMolWeight2.TabIndex = 81
        '
        'lblMolWeight3
        '
        Me.lblMolWeight3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMolWeight3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMolWeight3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMolWeight3.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMolWeight3.ForeColor = System.Drawing.Color.Black
        Me.lblMolWeight3.Location = New System.Drawing.Point(192, 248)
        Me.lblMolWeight3.Name = StringTable.GetText(39756)
        Me.lblMolWeight3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMolWeight3.Size = New System.Drawing.Size(105, 20)
        Me.lblMolWeight3.TabIndex = 80
        '
        'lblMolWeight4
        '
        Me.lblMolWeight4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMolWeight4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMolWeight4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMolWeight4.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMolWeight4.ForeColor = System.Drawing.Color.Black
        Me.lblMolWeight4.Location = New System.Drawing.Point(192, 264)
        Me.lblMolWeight4.Name = StringTable.GetText(39746)
        Me.lblMolWeight4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMolWeight4.Size = New System.Drawing.Size(105, 20)
        Me.lblMolWeight4.TabIndex = 79
        '
        'lblMolWeight5
        '
        Me.lblMolWeight5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMolWeight5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMolWeight5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMolWeight5.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMolWeight5.ForeColor = System.Drawing.Color.Black
        Me.lblMolWeight5.Location = New System.Drawing.Point(192, 280)
        Me.lblMolWeight5.Name = StringTable.GetText(39760)
        Me.lblMolWeight5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMolWeight5.Size = New System.Drawing.Size(105, 20)
        Me.lblMolWeight5.TabIndex = 78
        '
        'lblMolWeight6
        '
        Me.lblMolWeight6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMolWeight6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMolWeight6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMolWeight6.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMolWeight6.ForeColor = System.Drawing.Color.Black
        Me.lblMolWeight6.Location = New System.Drawing.Point(192, 296)
        Me.lblMolWeight6.Name = StringTable.GetText(39782)
        Me.lblMolWeight6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMolWeight6.Size = New System.Drawing.Size(105, 20)
        Me.lblMolWeight6.TabIndex = 77
        '
        'lblMolWeight7
        '
        Me.lblMolWeight7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMolWeight7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMolWeight7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMolWeight7.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMolWeight7.ForeColor = System.Drawing.Color.Black
        Me.lblMolWeight7.Location = New System.Drawing.Point(192, 312)
        Me.lblMolWeight7.Name = StringTable.GetText(39796)
        Me.lblMolWeight7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMolWeight7.Size = New System.Drawing.Size(105, 20)
        Me.lblMolWeight7.TabIndex = 76
        '
        'lblMolWeight8
        '
        Me.lblMolWeight8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMolWeight8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMolWeight8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMolWeight8.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMolWeight8.ForeColor = System.Drawing.Color.Black
        Me.lblMolWeight8.Location = New System.Drawing.Point(192, 328)
        Me.lblMolWeight8.Name = StringTable.GetText(39818)
        Me.lblMolWeight8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMolWeight8.Size = New System.Drawing.Size(105, 20)
        Me.lblMolWeight8.TabIndex = 75
        '
        'lblMolWeight9
        '
        Me.lblMolWeight9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMolWeight9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMolWeight9.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMolWeight9.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMolWeight9.ForeColor = System.Drawing.Color.Black
        Me.lblMolWeight9.Location = New System.Drawing.Point(192, 344)
        Me.lblMolWeight9.Name = StringTable.GetText(39832)
        Me.lblMolWeight9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMolWeight9.Size = New System.Drawing.Size(105, 20)
        Me.lblMolWeight9.TabIndex = 74
        '
        'lblMolWeight10
        '
        Me.lblMolWeight10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMolWeight10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMolWeight10.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMolWeight10.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMolWeight10.ForeColor = System.Drawing.Color.Black
        Me.lblMolWeight10.Location = New System.Drawing.Point(192, 360)
        Me.lblMolWeight10.Name = StringTable.GetText(39854)
        Me.lblMolWeight10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMolWeight10.Size = New System.Drawing.Size(105, 20)
        Me.lblMolWeight10.TabIndex = 73
        '
        'lblMolWeight11
        '
        Me.lblMolWeight11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMolWeight11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMolWeight11.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMolWeight11.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMolWeight11.ForeColor = System.Drawing.Color.Black
        Me.lblMolWeight11.Location = New System.Drawing.Point(192, 376)
        Me.lblMolWeight11.Name = StringTable.GetText(39871)
        Me.lblMolWeight11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMolWeight11.Size = New System.Drawing.Size(105, 20)
        Me.lblMolWeight11.TabIndex = 72
        '
        'lblMolWeight12
        '
        Me.lblMolWeight12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMolWeight12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMolWeight12.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMolWeight12.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMolWeight12.ForeColor = System.Drawing.Color.Black
        Me.lblMolWeight12.Location = New System.Drawing.Point(192, 392)
        Me.lblMolWeight12.Name = StringTable.GetText(39884)
        Me.lblMolWeight12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMolWeight12.Size = New System.Drawing.Size(105, 20)
        Me.lblMolWeight12.TabIndex = 71
        '
        'lblMolWeight13
        '
        Me.lblMolWeight13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMolWeight13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMolWeight13.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMolWeight13.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMolWeight13.ForeColor = System.Drawing.Color.Black
        Me.lblMolWeight13.Location = New System.Drawing.Point(192, 408)
        Me.lblMolWeight13.Name = StringTable.GetText(39901)
        Me.lblMolWeight13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMolWeight13.Size = New System.Drawing.Size(105, 20)
        Me.lblMolWeight13.TabIndex = 70
        '
        'lblMolWeight14
        '
        Me.lblMolWeight14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMolWeight14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMolWeight14.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMolWeight14.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMolWeight14.ForeColor = System.Drawing.Color.Black
        Me.lblMolWeight14.Location = New System.Drawing.Point(192, 424)
        Me.lblMolWeight14.Name = StringTable.GetText(39890)
        Me.lblMolWeight14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMolWeight14.Size = New System.Drawing.Size(105, 20)
        Me.lblMolWeight14.TabIndex = 69
        '
        'lblMolWeight15
        '
        Me.lblMolWeight15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMolWeight15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMolWeight15.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMolWeight15.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMolWeight15.ForeColor = System.Drawing.Color.Black
        Me.lblMolWeight15.Location = New System.Drawing.Point(192, 440)
        Me.lblMolWeight15.Name = StringTable.GetText(39907)
        Me.lblMolWeight15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMolWeight15.Size = New System.Drawing.Size(105, 20)
        Me.lblMolWeight15.TabIndex = 68
        '
        'lblMolWeight16
        '
        Me.lblMolWeight16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMolWeight16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMolWeight16.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMolWeight16.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMolWeight16.ForeColor = System.Drawing.Color.Black
        Me.lblMolWeight16.Location = New System.Drawing.Point(192, 456)
        Me.lblMolWeight16.Name = StringTable.GetText(39920)
        Me.lblMolWeight16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMolWeight16.Size = New System.Drawing.Size(105, 20)
        Me.lblMolWeight16.TabIndex = 67
        '
        'lblMolWeight17
        '
        Me.lblMolWeight17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMolWeight17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMolWeight17.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMolWeight17.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMolWeight17.ForeColor = System.Drawing.Color.Black
        Me.lblMolWeight17.Location = New System.Drawing.Point(192, 472)
        Me.lblMolWeight17.Name = StringTable.GetText(33793)
        Me.lblMolWeight17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMolWeight17.Size = New System.Drawing.Size(105, 20)
        Me.lblMolWeight17.TabIndex = 66
        '
        'lblMolWeight18
        '
        Me.lblMolWeight18.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMolWeight18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMolWeight18.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMolWeight18.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMolWeight18.ForeColor = System.Drawing.Color.Black
        Me.lblMolWeight18.Location = New System.Drawing.Point(192, 488)
        Me.lblMolWeight18.Name = StringTable.GetText(33814)
        Me.lblMolWeight18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMolWeight18.Size = New System.Drawing.Size(105, 20)
        Me.lblMolWeight18.TabIndex = 65
        '
        'lblTotalMolWt
        '
        Me.lblTotalMolWt.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTotalMolWt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalMolWt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalMolWt.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalMolWt.ForeColor = System.Drawing.Color.Black
        Me.lblTotalMolWt.Location = New System.Drawing.Point(192, 181)
        Me.lblTotalMolWt.Name = StringTable.GetText(33831)
        Me.lblTotalMolWt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalMolWt.Size = New System.Drawing.Size(105, 20)
        Me.lblTotalMolWt.TabIndex = 64
        '
        'txtDensity
        '
        Me.txtDensity.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDensity.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtDensity.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtDensity.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDensity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtDensity.Location = New System.Drawing.Point(486, 88)
        Me.txtDensity.Name = StringTable.GetText(33845)
        Me.txtDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDensity.Size = New System.Drawing.Size(81, 17)
        Me.txtDensity.TabIndex = 63
        '
        'lblOptName
        '
        Me.lblOptName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblOptName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOptName.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOptName.ForeColor = System.Drawing.Color.Black
        Me.lblOptName.Location = New System.Drawing.Point(366, 8)
        Me.lblOptName.Name = StringTable.GetText(33870)
        Me.lblOptName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOptName.Size = New System.Drawing.Size(112, 13)
        Me.lblOptName.TabIndex = 55
        Me.lblOptName.Text = StringTable.GetText(33859)
        Me.lblOptName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblZone
        '
        Me.lblZone.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblZone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblZone.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZone.ForeColor = System.Drawing.Color.Black
        Me.lblZone.Location = New System.Drawing.Point(486, 8)
        Me.lblZone.Name = StringTable.GetText(33903)
        Me.lblZone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblZone.Size = New System.Drawing.Size(143, 19)
        Me.lblZone.TabIndex = 54
        '
        'lblVDensUnit
        '
        Me.lblVDensUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblVDensUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVDensUnit.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblVDensUnit.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblVDensUnit.Location = New System.Drawing.Point(574, 88)
        Me.lblVDensUnit.Name = StringTable.GetText(33895)
        Me.lblVDensUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVDensUnit.Size = New System.Drawing.Size(55, 17)
        Me.lblVDensUnit.TabIndex = 50
        Me.lblVDensUnit.Text = StringTable.GetText(33914)
        '
        'lblDensity
        '
        Me.lblDensity.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDensity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDensity.Font = New System.Drawing.Font(StringTable.GetText(37088), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDensity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDensity.Location = New System.Drawing.Point(397, 88)
        Me.lblDensity.Name = StringTable.GetText(33906)
        Me.lblDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDensity.Size = New System.Drawing.Size(81, 17)
        Me.lblDensity.TabIndex = 49
        Me.lblDensity.Text = StringTable.GetText(33927)
        Me.lblDensity.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblGasName2
        '
        Me.lblGasName2.BackColor = System.Drawing.Color.White
        Me.lblGasName2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGasName2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGasName2.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasName2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblGasName2.Location = New System.Drawing.Point(8, 232)
        Me.lblGasName2.Name = StringTable.GetText(33951)
        Me.lblGasName2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGasName2.Size = New System.Drawing.Size(177, 17)
        Me.lblGasName2.TabIndex = 3
        Me.lblGasName2.Tag = StringTable.GetText(37488)
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(136, 176)
        Me.Label4.Name = StringTable.GetText(33939)
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(49, 20)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = StringTable.GetText(33960)
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Shape1
        '
        Me.Shape1.BackColor = System.Drawing.Color.Black
        Me.Shape1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape1.Location = New System.Drawing.Point(8, 128)
        Me.Shape1.Name = StringTable.GetText(33952)
        Me.Shape1.Size = New System.Drawing.Size(628, 3)
        Me.Shape1.TabIndex = 146
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(192, 160)
        Me.Label3.Name = StringTable.GetText(33977)
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(105, 20)
        Me.Label3.TabIndex = 43
        Me.Label3.Text = StringTable.GetText(33974)
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 176)
        Me.Label2.Name = StringTable.GetText(33985)
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(137, 20)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = StringTable.GetText(34014)
        '
        'lblCalcModel
        '
        Me.lblCalcModel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCalcModel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCalcModel.Font = New System.Drawing.Font(StringTable.GetText(37088), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalcModel.ForeColor = System.Drawing.Color.Black
        Me.lblCalcModel.Location = New System.Drawing.Point(8, 8)
        Me.lblCalcModel.Name = StringTable.GetText(34021)
        Me.lblCalcModel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCalcModel.Size = New System.Drawing.Size(122, 21)
        Me.lblCalcModel.TabIndex = 41
        Me.lblCalcModel.Text = StringTable.GetText(34040)
        '
        'lblPressUnit
        '
        Me.lblPressUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPressUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPressUnit.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPressUnit.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblPressUnit.Location = New System.Drawing.Point(574, 48)
        Me.lblPressUnit.Name = StringTable.GetText(34053)
        Me.lblPressUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPressUnit.Size = New System.Drawing.Size(68, 17)
        Me.lblPressUnit.TabIndex = 40
        Me.lblPressUnit.Text = StringTable.GetText(34072)
        '
        'lblPressure
        '
        Me.lblPressure.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPressure.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPressure.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPressure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPressure.Location = New System.Drawing.Point(389, 48)
        Me.lblPressure.Name = StringTable.GetText(34071)
        Me.lblPressure.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPressure.Size = New System.Drawing.Size(89, 17)
        Me.lblPressure.TabIndex = 39
        Me.lblPressure.Text = StringTable.GetText(34091)
        Me.lblPressure.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTempUnit
        '
        Me.lblTempUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTempUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTempUnit.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblTempUnit.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblTempUnit.Location = New System.Drawing.Point(574, 32)
        Me.lblTempUnit.Name = StringTable.GetText(34082)
        Me.lblTempUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTempUnit.Size = New System.Drawing.Size(55, 17)
        Me.lblTempUnit.TabIndex = 38
        Me.lblTempUnit.Text = StringTable.GetText(34102)
        '
        'lblTemperature
        '
        Me.lblTemperature.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTemperature.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTemperature.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTemperature.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTemperature.Location = New System.Drawing.Point(373, 32)
        Me.lblTemperature.Name = StringTable.GetText(34127)
        Me.lblTemperature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTemperature.Size = New System.Drawing.Size(105, 17)
        Me.lblTemperature.TabIndex = 37
        Me.lblTemperature.Text = StringTable.GetText(34140)
        Me.lblTemperature.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblVVolUnit
        '
        Me.lblVVolUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblVVolUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVVolUnit.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblVVolUnit.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblVVolUnit.Location = New System.Drawing.Point(258, 55)
        Me.lblVVolUnit.Name = StringTable.GetText(34128)
        Me.lblVVolUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVVolUnit.Size = New System.Drawing.Size(94, 17)
        Me.lblVVolUnit.TabIndex = 36
        Me.lblVVolUnit.Text = StringTable.GetText(34148)
        '
        'lblStdRateUnit
        '
        Me.lblStdRateUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStdRateUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdRateUnit.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblStdRateUnit.ForeColor = System.Drawing.Color.Black
        Me.lblStdRateUnit.Location = New System.Drawing.Point(258, 72)
        Me.lblStdRateUnit.Name = StringTable.GetText(34147)
        Me.lblStdRateUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdRateUnit.Size = New System.Drawing.Size(116, 17)
        Me.lblStdRateUnit.TabIndex = 35
        '
        'lblVMassUnit
        '
        Me.lblVMassUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblVMassUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVMassUnit.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblVMassUnit.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblVMassUnit.Location = New System.Drawing.Point(258, 38)
        Me.lblVMassUnit.Name = StringTable.GetText(34160)
        Me.lblVMassUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVMassUnit.Size = New System.Drawing.Size(94, 17)
        Me.lblVMassUnit.TabIndex = 34
        Me.lblVMassUnit.Text = StringTable.GetText(34183)
        '
        'lblHumidityUnit
        '
        Me.lblHumidityUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHumidityUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHumidityUnit.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblHumidityUnit.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblHumidityUnit.Location = New System.Drawing.Point(258, 88)
        Me.lblHumidityUnit.Name = StringTable.GetText(34205)
        Me.lblHumidityUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHumidityUnit.Size = New System.Drawing.Size(94, 20)
        Me.lblHumidityUnit.TabIndex = 33
        Me.lblHumidityUnit.Text = StringTable.GetText(34221)
        '
        'lblActRate
        '
        Me.lblActRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblActRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblActRate.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblActRate.Location = New System.Drawing.Point(81, 52)
        Me.lblActRate.Name = StringTable.GetText(34211)
        Me.lblActRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblActRate.Size = New System.Drawing.Size(84, 17)
        Me.lblActRate.TabIndex = 32
        Me.lblActRate.Text = StringTable.GetText(34228)
        Me.lblActRate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblStdRate
        '
        Me.lblStdRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStdRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStdRate.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStdRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStdRate.Location = New System.Drawing.Point(78, 69)
        Me.lblStdRate.Name = StringTable.GetText(34248)
        Me.lblStdRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStdRate.Size = New System.Drawing.Size(87, 17)
        Me.lblStdRate.TabIndex = 31
        Me.lblStdRate.Text = StringTable.GetText(34269)
        Me.lblStdRate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMassRate
        '
        Me.lblMassRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMassRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMassRate.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMassRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMassRate.Location = New System.Drawing.Point(81, 35)
        Me.lblMassRate.Name = StringTable.GetText(34259)
        Me.lblMassRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMassRate.Size = New System.Drawing.Size(84, 17)
        Me.lblMassRate.TabIndex = 30
        Me.lblMassRate.Text = StringTable.GetText(34279)
        Me.lblMassRate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHumidity
        '
        Me.lblHumidity.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHumidity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHumidity.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHumidity.ForeColor = System.Drawing.Color.Black
        Me.lblHumidity.Location = New System.Drawing.Point(81, 88)
        Me.lblHumidity.Name = StringTable.GetText(34297)
        Me.lblHumidity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHumidity.Size = New System.Drawing.Size(84, 20)
        Me.lblHumidity.TabIndex = 29
        Me.lblHumidity.Text = StringTable.GetText(34317)
        Me.lblHumidity.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMessage.Font = New System.Drawing.Font(StringTable.GetText(37088), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMessage.Location = New System.Drawing.Point(300, 107)
        Me.lblMessage.Name = StringTable.GetText(34308)
        Me.lblMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMessage.Size = New System.Drawing.Size(342, 17)
        Me.lblMessage.TabIndex = 51
        Me.lblMessage.Text = StringTable.GetText(34329)
        '
        'Text1
        '
        Me.Text1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Text1.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1.ForeColor = System.Drawing.Color.Black
        Me.Text1.Location = New System.Drawing.Point(168, 136)
        Me.Text1.Name = StringTable.GetText(39539)
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(473, 393)
        Me.Text1.TabIndex = 151
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Index = 3
        Me.mnuFileExit.Text = StringTable.GetText(34382)
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileMain, Me.mnuUnitsMain, Me.mnuHelpMain})
        '
        'mnuFileMain
        '
        Me.mnuFileMain.Index = 0
        Me.mnuFileMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileItem0, Me.mnuFileItem1, Me.mnuFileItem2, Me.mnuFileExit})
        Me.mnuFileMain.Text = StringTable.GetText(34372)
        '
        'mnuFileItem0
        '
        Me.mnuFileItem0.Index = 0
        Me.mnuFileItem0.Text = StringTable.GetText(34370)
        '
        'mnuFileItem1
        '
        Me.mnuFileItem1.Index = 1
        Me.mnuFileItem1.Text = StringTable.GetText(34387)
        '
        'mnuFileItem2
        '
        Me.mnuFileItem2.Index = 2
        Me.mnuFileItem2.Text = StringTable.GetText(34408)
        '
        'mnuUnitsMain
        '
        Me.mnuUnitsMain.Index = 1
        Me.mnuUnitsMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuUnitsItem0, Me.mnuUnitsItem1, Me.mnuUnitsItem2, Me.mnuUnitsItem3})
        Me.mnuUnitsMain.Text = StringTable.GetText(34410)
        '
        'mnuUnitsItem0
        '
        Me.mnuUnitsItem0.Index = 0
        Me.mnuUnitsItem0.Text = StringTable.GetText(34403)
        '
        'mnuUnitsItem1
        '
        Me.mnuUnitsItem1.Index = 1
        Me.mnuUnitsItem1.Text = StringTable.GetText(34427)
        '
        'mnuUnitsItem2
        '
        Me.mnuUnitsItem2.Index = 2
        Me.mnuUnitsItem2.Text = StringTable.GetText(34418)
        '
        'mnuUnitsItem3
        '
        Me.mnuUnitsItem3.Index = 3
        Me.mnuUnitsItem3.Text = StringTable.GetText(34442)
        '
        'mnuHelpMain
        '
        Me.mnuHelpMain.Index = 2
        Me.mnuHelpMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpItem0, Me.mnuHelpItem1, Me.mnuHelpItem2, Me.mnuHelpItem3, Me.mnuHelpItem4, Me.mnuHelpItem5, Me.mnuHelpItem6, Me.mnuHelpItem7, Me.mnuHelpItem8, Me.mnuHelpItem9})
        Me.mnuHelpMain.Text = StringTable.GetText(34461)
        '
        'mnuHelpItem0
        '
        Me.mnuHelpItem0.Index = 0
        Me.mnuHelpItem0.Text = StringTable.GetText(34459)
        '
        'mnuHelpItem1
        '
        Me.mnuHelpItem1.Index = 1
        Me.mnuHelpItem1.Text = StringTable.GetText(34408)
        '
        'mnuHelpItem2
        '
        Me.mnuHelpItem2.Index = 2
        Me.mnuHelpItem2.Text = StringTable.GetText(34477)
        '
        'mnuHelpItem3
        '
        Me.mnuHelpItem3.Index = 3
        Me.mnuHelpItem3.Text = StringTable.GetText(34488)
        '
        'mnuHelpItem4
        '
        Me.mnuHelpItem4.Index = 4
        Me.mnuHelpItem4.Text = StringTable.GetText(34496)
        '
        'mnuHelpItem6
        '
        Me.mnuHelpItem6.Index = 6
        Me.mnuHelpItem6.Text = StringTable.GetText(34408)
        '
        'mnuHelpItem7
        '
        Me.mnuHelpItem7.Index = 7
        Me.mnuHelpItem7.Text = StringTable.GetText(34542)
        '
        'mnuHelpItem8
        '
        Me.mnuHelpItem8.Index = 8
        Me.mnuHelpItem8.Text = StringTable.GetText(34408)
        '
        'mnuHelpItem9
        '
        Me.mnuHelpItem9.Index = 9
        Me.mnuHelpItem9.Text = StringTable.GetText(34569)
        '
        'txtCompressFact
        '
        Me.txtCompressFact.AcceptsReturn = True
        Me.txtCompressFact.BackColor = System.Drawing.Color.White
        Me.txtCompressFact.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCompressFact.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompressFact.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompressFact.ForeColor = System.Drawing.Color.Black
        Me.txtCompressFact.Location = New System.Drawing.Point(486, 64)
        Me.txtCompressFact.MaxLength = 0
        Me.txtCompressFact.Name = StringTable.GetText(34586)
        Me.txtCompressFact.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompressFact.Size = New System.Drawing.Size(81, 20)
        Me.txtCompressFact.TabIndex = 155
        '
        'lblCompressFact
        '
        Me.lblCompressFact.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCompressFact.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompressFact.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompressFact.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCompressFact.Location = New System.Drawing.Point(328, 64)
        Me.lblCompressFact.Name = StringTable.GetText(34602)
        Me.lblCompressFact.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompressFact.Size = New System.Drawing.Size(150, 17)
        Me.lblCompressFact.TabIndex = 154
        Me.lblCompressFact.Text = StringTable.GetText(34618)
        Me.lblCompressFact.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fraSelection
        '
        Me.fraSelection.Controls.Add(Me.optSelection1)
        Me.fraSelection.Controls.Add(Me.optSelection0)
        Me.fraSelection.Location = New System.Drawing.Point(4, 32)
        Me.fraSelection.Name = StringTable.GetText(34627)
        Me.fraSelection.Size = New System.Drawing.Size(71, 57)
        Me.fraSelection.TabIndex = 156
        Me.fraSelection.TabStop = False
        Me.fraSelection.Text = StringTable.GetText(34650)
        '
        'optSelection1
        '
        Me.optSelection1.AutoSize = True
        Me.optSelection1.Location = New System.Drawing.Point(8, 34)
        Me.optSelection1.Name = StringTable.GetText(34640)
        Me.optSelection1.Size = New System.Drawing.Size(43, 18)
        Me.optSelection1.TabIndex = 1
        Me.optSelection1.Text = StringTable.GetText(34660)
        Me.optSelection1.UseVisualStyleBackColor = True
        '
        'optSelection0
        '
        Me.optSelection0.AutoSize = True
        Me.optSelection0.Checked = True
        Me.optSelection0.Location = New System.Drawing.Point(8, 16)
        Me.optSelection0.Name = StringTable.GetText(34656)
        Me.optSelection0.Size = New System.Drawing.Size(51, 18)
        Me.optSelection0.TabIndex = 0
        Me.optSelection0.TabStop = True
        Me.optSelection0.Text = StringTable.GetText(34678)
        Me.optSelection0.UseVisualStyleBackColor = True
        '
        'txtWaterMassRate
        '
        Me.txtWaterMassRate.AcceptsReturn = True
        Me.txtWaterMassRate.BackColor = System.Drawing.Color.White
        Me.txtWaterMassRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWaterMassRate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWaterMassRate.Font = New System.Drawing.Font(StringTable.GetText(38050), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWaterMassRate.ForeColor = System.Drawing.Color.Black
        Me.txtWaterMassRate.Location = New System.Drawing.Point(171, 104)
        Me.txtWaterMassRate.MaxLength = 0
        Me.txtWaterMassRate.Name = StringTable.GetText(34700)
        Me.txtWaterMassRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWaterMassRate.Size = New System.Drawing.Size(81, 20)
        Me.txtWaterMassRate.TabIndex = 157
        '
        'lblWaterMassRate
        '
        Me.lblWaterMassRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblWaterMassRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWaterMassRate.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWaterMassRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWaterMassRate.Location = New System.Drawing.Point(49, 104)
        Me.lblWaterMassRate.Name = StringTable.GetText(34719)
        Me.lblWaterMassRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWaterMassRate.Size = New System.Drawing.Size(116, 17)
        Me.lblWaterMassRate.TabIndex = 158
        Me.lblWaterMassRate.Text = StringTable.GetText(34734)
        Me.lblWaterMassRate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblWMassUnit
        '
        Me.lblWMassUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblWMassUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWMassUnit.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblWMassUnit.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblWMassUnit.Location = New System.Drawing.Point(258, 105)
        Me.lblWMassUnit.Name = StringTable.GetText(34750)
        Me.lblWMassUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWMassUnit.Size = New System.Drawing.Size(64, 17)
        Me.lblWMassUnit.TabIndex = 159
        Me.lblWMassUnit.Text = StringTable.GetText(34183)
        '
        'fraComposition
        '
        Me.fraComposition.Controls.Add(Me.lblDryMassUnit)
        Me.fraComposition.Controls.Add(Me.optDryRate)
        Me.fraComposition.Controls.Add(Me.optWeightFrac)
        Me.fraComposition.Controls.Add(Me.optMoleFrac)
        Me.fraComposition.Location = New System.Drawing.Point(296, 134)
        Me.fraComposition.Name = StringTable.GetText(34765)
        Me.fraComposition.Size = New System.Drawing.Size(344, 46)
        Me.fraComposition.TabIndex = 160
        Me.fraComposition.TabStop = False
        Me.fraComposition.Text = StringTable.GetText(34753)
        '
        'lblDryMassUnit
        '
        Me.lblDryMassUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDryMassUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDryMassUnit.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDryMassUnit.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDryMassUnit.Location = New System.Drawing.Point(302, 26)
        Me.lblDryMassUnit.Name = StringTable.GetText(34768)
        Me.lblDryMassUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDryMassUnit.Size = New System.Drawing.Size(39, 17)
        Me.lblDryMassUnit.TabIndex = 48
        Me.lblDryMassUnit.Text = StringTable.GetText(34183)
        '
        'optDryRate
        '
        Me.optDryRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.optDryRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDryRate.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optDryRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDryRate.Location = New System.Drawing.Point(226, 10)
        Me.optDryRate.Name = StringTable.GetText(34785)
        Me.optDryRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDryRate.Size = New System.Drawing.Size(90, 34)
        Me.optDryRate.TabIndex = 28
        Me.optDryRate.TabStop = True
        Me.optDryRate.Text = StringTable.GetText(34810)
        Me.optDryRate.UseVisualStyleBackColor = False
        '
        'optWeightFrac
        '
        Me.optWeightFrac.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.optWeightFrac.Cursor = System.Windows.Forms.Cursors.Default
        Me.optWeightFrac.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optWeightFrac.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optWeightFrac.Location = New System.Drawing.Point(112, 20)
        Me.optWeightFrac.Name = StringTable.GetText(32775)
        Me.optWeightFrac.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optWeightFrac.Size = New System.Drawing.Size(114, 20)
        Me.optWeightFrac.TabIndex = 27
        Me.optWeightFrac.TabStop = True
        Me.optWeightFrac.Text = StringTable.GetText(32789)
        Me.optWeightFrac.UseVisualStyleBackColor = False
        '
        'optMoleFrac
        '
        Me.optMoleFrac.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.optMoleFrac.Cursor = System.Windows.Forms.Cursors.Default
        Me.optMoleFrac.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.optMoleFrac.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMoleFrac.Location = New System.Drawing.Point(4, 20)
        Me.optMoleFrac.Name = StringTable.GetText(32805)
        Me.optMoleFrac.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optMoleFrac.Size = New System.Drawing.Size(114, 20)
        Me.optMoleFrac.TabIndex = 26
        Me.optMoleFrac.TabStop = True
        Me.optMoleFrac.Text = StringTable.GetText(32825)
        Me.optMoleFrac.UseVisualStyleBackColor = False
        '
        'mnuHelpItem5
        '
        Me.mnuHelpItem5.Index = 5
        Me.mnuHelpItem5.Text = StringTable.GetText(32847)
        '
        'frmGasDensity
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(641, 542)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.fraComposition)
        Me.Controls.Add(Me.txtWaterMassRate)
        Me.Controls.Add(Me.txtHumidity)
        Me.Controls.Add(Me.txtStandardRate)
        Me.Controls.Add(Me.txtVolumeRate)
        Me.Controls.Add(Me.txtMassRate)
        Me.Controls.Add(Me.lblWMassUnit)
        Me.Controls.Add(Me.lblWaterMassRate)
        Me.Controls.Add(Me.fraSelection)
        Me.Controls.Add(Me.lstGasNames)
        Me.Controls.Add(Me.txtDryRate18)
        Me.Controls.Add(Me.txtWeightFrac18)
        Me.Controls.Add(Me.txtMoleFrac18)
        Me.Controls.Add(Me.lblMolWeight18)
        Me.Controls.Add(Me.txtDryRate17)
        Me.Controls.Add(Me.txtWeightFrac17)
        Me.Controls.Add(Me.txtMoleFrac17)
        Me.Controls.Add(Me.lblMolWeight17)
        Me.Controls.Add(Me.txtDryRate16)
        Me.Controls.Add(Me.txtWeightFrac16)
        Me.Controls.Add(Me.txtMoleFrac16)
        Me.Controls.Add(Me.lblMolWeight16)
        Me.Controls.Add(Me.txtDryRate15)
        Me.Controls.Add(Me.txtWeightFrac15)
        Me.Controls.Add(Me.txtMoleFrac15)
        Me.Controls.Add(Me.lblMolWeight15)
        Me.Controls.Add(Me.txtDryRate14)
        Me.Controls.Add(Me.txtWeightFrac14)
        Me.Controls.Add(Me.txtMoleFrac14)
        Me.Controls.Add(Me.lblMolWeight14)
        Me.Controls.Add(Me.txtDryRate13)
        Me.Controls.Add(Me.txtWeightFrac13)
        Me.Controls.Add(Me.txtMoleFrac13)
        Me.Controls.Add(Me.lblMolWeight13)
        Me.Controls.Add(Me.txtDryRate12)
        Me.Controls.Add(Me.txtWeightFrac12)
        Me.Controls.Add(Me.txtMoleFrac12)
        Me.Controls.Add(Me.lblMolWeight12)
        Me.Controls.Add(Me.txtDryRate11)
        Me.Controls.Add(Me.txtWeightFrac11)
        Me.Controls.Add(Me.txtMoleFrac11)
        Me.Controls.Add(Me.lblMolWeight11)
        Me.Controls.Add(Me.txtDryRate10)
        Me.Controls.Add(Me.txtWeightFrac10)
        Me.Controls.Add(Me.txtMoleFrac10)
        Me.Controls.Add(Me.lblMolWeight10)
        Me.Controls.Add(Me.txtDryRate9)
        Me.Controls.Add(Me.txtWeightFrac9)
        Me.Controls.Add(Me.txtMoleFrac9)
        Me.Controls.Add(Me.lblMolWeight9)
        Me.Controls.Add(Me.txtDryRate8)
        Me.Controls.Add(Me.txtWeightFrac8)
        Me.Controls.Add(Me.txtMoleFrac8)
        Me.Controls.Add(Me.lblMolWeight8)
        Me.Controls.Add(Me.txtDryRate7)
        Me.Controls.Add(Me.txtWeightFrac7)
        Me.Controls.Add(Me.txtMoleFrac7)
        Me.Controls.Add(Me.lblMolWeight7)
        Me.Controls.Add(Me.txtDryRate6)
        Me.Controls.Add(Me.txtWeightFrac6)
        Me.Controls.Add(Me.txtMoleFrac6)
        Me.Controls.Add(Me.lblMolWeight6)
        Me.Controls.Add(Me.txtDryRate5)
        Me.Controls.Add(Me.txtWeightFrac5)
        Me.Controls.Add(Me.txtMoleFrac5)
        Me.Controls.Add(Me.lblMolWeight5)
        Me.Controls.Add(Me.txtDryRate4)
        Me.Controls.Add(Me.txtWeightFrac4)
        Me.Controls.Add(Me.txtMoleFrac4)
        Me.Controls.Add(Me.lblMolWeight4)
        Me.Controls.Add(Me.txtDryRate3)
        Me.Controls.Add(Me.txtWeightFrac3)
        Me.Controls.Add(Me.txtMoleFrac3)
        Me.Controls.Add(Me.lblMolWeight3)
        Me.Controls.Add(Me.txtDryRate2)
        Me.Controls.Add(Me.txtWeightFrac2)
        Me.Controls.Add(Me.txtMoleFrac2)
        Me.Controls.Add(Me.lblMolWeight2)
        Me.Controls.Add(Me.txtDryRate1)
        Me.Controls.Add(Me.txtWeightFrac1)
        Me.Controls.Add(Me.txtMoleFrac1)
        Me.Controls.Add(Me.lblMolWeight1)
        Me.Controls.Add(Me.txtDryRate0)
        Me.Controls.Add(Me.txtWeightFrac0)
        Me.Controls.Add(Me.txtMoleFrac0)
        Me.Controls.Add(Me.lblMolWeight0)
        Me.Controls.Add(Me.txtCompressFact)
        Me.Controls.Add(Me.txtTotalDryRate)
        Me.Controls.Add(Me.txtPressure)
        Me.Controls.Add(Me.txtTemperature)
        Me.Controls.Add(Me.mskGasName)
        Me.Controls.Add(Me.lblCompressFact)
        Me.Controls.Add(Me.fraDelete)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.cboCalcModel)
        Me.Controls.Add(Me.lblTotalWeightFraction)
        Me.Controls.Add(Me.lblTotalMoleFraction)
        Me.Controls.Add(Me.lblTotalMolWt)
        Me.Controls.Add(Me.txtDensity)
        Me.Controls.Add(Me.lblOptName)
        Me.Controls.Add(Me.lblZone)
        Me.Controls.Add(Me.lblVDensUnit)
        Me.Controls.Add(Me.lblDensity)
        Me.Controls.Add(Me.lblGasName18)
        Me.Controls.Add(Me.lblGasName17)
        Me.Controls.Add(Me.lblGasName16)
        Me.Controls.Add(Me.lblGasName15)
        Me.Controls.Add(Me.lblGasName14)
        Me.Controls.Add(Me.lblGasName13)
        Me.Controls.Add(Me.lblGasName12)
        Me.Controls.Add(Me.lblGasName11)
        Me.Controls.Add(Me.lblGasName10)
        Me.Controls.Add(Me.lblGasName9)
        Me.Controls.Add(Me.lblGasName8)
        Me.Controls.Add(Me.lblGasName7)
        Me.Controls.Add(Me.lblGasName6)
        Me.Controls.Add(Me.lblGasName5)
        Me.Controls.Add(Me.lblGasName4)
        Me.Controls.Add(Me.lblGasName3)
        Me.Controls.Add(Me.lblGasName2)
        Me.Controls.Add(Me.lblGasName1)
        Me.Controls.Add(Me.lblGasName0)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Shape1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblCalcModel)
        Me.Controls.Add(Me.lblPressUnit)
        Me.Controls.Add(Me.lblPressure)
        Me.Controls.Add(Me.lblTempUnit)
        Me.Controls.Add(Me.lblTemperature)
        Me.Controls.Add(Me.lblVVolUnit)
        Me.Controls.Add(Me.lblStdRateUnit)
        Me.Controls.Add(Me.lblVMassUnit)
        Me.Controls.Add(Me.lblHumidityUnit)
        Me.Controls.Add(Me.lblActRate)
        Me.Controls.Add(Me.lblStdRate)
        Me.Controls.Add(Me.lblMassRate)
        Me.Controls.Add(Me.lblHumidity)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.fraUGas)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font(StringTable.GetText(37088), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject(StringTable.GetText(32853)), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(11, 11)
        Me.Menu = Me.MainMenu1
        Me.Name = StringTable.GetText(32878)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = StringTable.GetText(32892)
        Me.fraUGas.ResumeLayout(False)
        Me.fraUGas.PerformLayout()
        Me.fraDelete.ResumeLayout(False)
        Me.fraSelection.ResumeLayout(False)
        Me.fraSelection.PerformLayout()
        Me.fraComposition.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
#End Region 
End Class
