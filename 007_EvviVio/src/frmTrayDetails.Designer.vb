Option Strict Off
Option Explicit On
Partial Class frmTrayDetails
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTrayDetails))
		Me.txtDetails4 = New System.Windows.Forms.TextBox()
		Me.txtDetails3 = New System.Windows.Forms.TextBox()
		Me.txtDetails2 = New System.Windows.Forms.TextBox()
		Me.txtDetails1 = New System.Windows.Forms.TextBox()
		Me.txtDetails0 = New System.Windows.Forms.TextBox()
		Me.fraNorpro = New System.Windows.Forms.Panel()
		Me.OptLowDP = New System.Windows.Forms.RadioButton()
		Me.OptStandard = New System.Windows.Forms.RadioButton()
		Me.lblValveStyle = New System.Windows.Forms.Label()
		Me.lblLegLength = New System.Windows.Forms.Label()
		Me.optAD = New System.Windows.Forms.RadioButton()
		Me.optAE = New System.Windows.Forms.RadioButton()
		Me.cboTrayThk = New System.Windows.Forms.ComboBox()
		Me.cboLValve = New System.Windows.Forms.ComboBox()
		Me.cboHValve = New System.Windows.Forms.ComboBox()
		Me.cboMaterial = New System.Windows.Forms.ComboBox()
		Me.chkHeavy = New System.Windows.Forms.CheckBox()
		Me.optAC = New System.Windows.Forms.RadioButton()
		Me._lblTDet_1 = New System.Windows.Forms.Label()
		Me._lblTDetUnit_1 = New System.Windows.Forms.Label()
		Me._lblTDetUnit_2 = New System.Windows.Forms.Label()
		Me._lblTDet_2 = New System.Windows.Forms.Label()
		Me._lblTDetUnit_3 = New System.Windows.Forms.Label()
		Me._lblTDet_3 = New System.Windows.Forms.Label()
		Me._lblTDet_4 = New System.Windows.Forms.Label()
		Me._lblTDetUnit_5 = New System.Windows.Forms.Label()
		Me._lblTDet_5 = New System.Windows.Forms.Label()
		Me._lblTDet_6 = New System.Windows.Forms.Label()
		Me._lblTDetUnit_6 = New System.Windows.Forms.Label()
		Me._lblTDet_9 = New System.Windows.Forms.Label()
		Me._lblTDet_10 = New System.Windows.Forms.Label()
		Me._lblTDet_11 = New System.Windows.Forms.Label()
		Me._lblTDet_12 = New System.Windows.Forms.Label()
		Me._lblTDetUnit_7 = New System.Windows.Forms.Label()
		Me._lblTDetUnit_8 = New System.Windows.Forms.Label()
		Me._lblTDetUnit_9 = New System.Windows.Forms.Label()
		Me.fraNorpro.SuspendLayout()
		Me.SuspendLayout()
		'
		'txtDetails4
		'
		Me.txtDetails4.AcceptsReturn = True
		Me.txtDetails4.BackColor = System.Drawing.Color.White
		Me.txtDetails4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDetails4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDetails4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDetails4.ForeColor = System.Drawing.Color.Black
		Me.txtDetails4.Location = New System.Drawing.Point(125, 332)
		Me.txtDetails4.MaxLength = 15
		Me.txtDetails4.Name = "txtDetails4"
		Me.txtDetails4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDetails4.Size = New System.Drawing.Size(73, 20)
		Me.txtDetails4.TabIndex = 338
		Me.txtDetails4.Tag = "9"
		'
		'txtDetails3
		'
		Me.txtDetails3.AcceptsReturn = True
		Me.txtDetails3.BackColor = System.Drawing.Color.White
		Me.txtDetails3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDetails3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDetails3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDetails3.ForeColor = System.Drawing.Color.Black
		Me.txtDetails3.Location = New System.Drawing.Point(125, 316)
		Me.txtDetails3.MaxLength = 15
		Me.txtDetails3.Name = "txtDetails3"
		Me.txtDetails3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDetails3.Size = New System.Drawing.Size(73, 20)
		Me.txtDetails3.TabIndex = 337
		Me.txtDetails3.Tag = "8"
		'
		'txtDetails2
		'
		Me.txtDetails2.AcceptsReturn = True
		Me.txtDetails2.BackColor = System.Drawing.Color.White
		Me.txtDetails2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDetails2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDetails2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDetails2.ForeColor = System.Drawing.Color.Black
		Me.txtDetails2.Location = New System.Drawing.Point(125, 300)
		Me.txtDetails2.MaxLength = 15
		Me.txtDetails2.Name = "txtDetails2"
		Me.txtDetails2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDetails2.Size = New System.Drawing.Size(73, 20)
		Me.txtDetails2.TabIndex = 336
		Me.txtDetails2.Tag = "7"
		'
		'txtDetails1
		'
		Me.txtDetails1.AcceptsReturn = True
		Me.txtDetails1.BackColor = System.Drawing.Color.White
		Me.txtDetails1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDetails1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDetails1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDetails1.ForeColor = System.Drawing.Color.Black
		Me.txtDetails1.Location = New System.Drawing.Point(117, 228)
		Me.txtDetails1.MaxLength = 15
		Me.txtDetails1.Name = "txtDetails1"
		Me.txtDetails1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDetails1.Size = New System.Drawing.Size(73, 20)
		Me.txtDetails1.TabIndex = 335
		Me.txtDetails1.Tag = "6"
		'
		'txtDetails0
		'
		Me.txtDetails0.AcceptsReturn = True
		Me.txtDetails0.BackColor = System.Drawing.Color.White
		Me.txtDetails0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDetails0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDetails0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDetails0.ForeColor = System.Drawing.Color.Black
		Me.txtDetails0.Location = New System.Drawing.Point(117, 92)
		Me.txtDetails0.MaxLength = 15
		Me.txtDetails0.Name = "txtDetails0"
		Me.txtDetails0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDetails0.Size = New System.Drawing.Size(73, 20)
		Me.txtDetails0.TabIndex = 334
		Me.txtDetails0.Tag = "3"
		'
		'fraNorpro
		'
		Me.fraNorpro.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.fraNorpro.Controls.Add(Me.OptLowDP)
		Me.fraNorpro.Controls.Add(Me.OptStandard)
		Me.fraNorpro.Controls.Add(Me.lblValveStyle)
		Me.fraNorpro.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraNorpro.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraNorpro.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraNorpro.Location = New System.Drawing.Point(12, 12)
		Me.fraNorpro.Name = "fraNorpro"
		Me.fraNorpro.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraNorpro.Size = New System.Drawing.Size(218, 33)
		Me.fraNorpro.TabIndex = 333
		Me.fraNorpro.Visible = False
		'
		'OptLowDP
		'
		Me.OptLowDP.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.OptLowDP.Checked = True
		Me.OptLowDP.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptLowDP.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptLowDP.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptLowDP.Location = New System.Drawing.Point(105, -1)
		Me.OptLowDP.Name = "OptLowDP"
		Me.OptLowDP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptLowDP.Size = New System.Drawing.Size(89, 17)
		Me.OptLowDP.TabIndex = 198
		Me.OptLowDP.TabStop = True
		Me.OptLowDP.Text = "LowDP"
		Me.OptLowDP.UseVisualStyleBackColor = False
		'
		'OptStandard
		'
		Me.OptStandard.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.OptStandard.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptStandard.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptStandard.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptStandard.Location = New System.Drawing.Point(105, 16)
		Me.OptStandard.Name = "OptStandard"
		Me.OptStandard.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptStandard.Size = New System.Drawing.Size(81, 17)
		Me.OptStandard.TabIndex = 197
		Me.OptStandard.TabStop = True
		Me.OptStandard.Text = "Standard"
		Me.OptStandard.UseVisualStyleBackColor = False
		'
		'lblValveStyle
		'
		Me.lblValveStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblValveStyle.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblValveStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblValveStyle.ForeColor = System.Drawing.Color.Black
		Me.lblValveStyle.Location = New System.Drawing.Point(18, -1)
		Me.lblValveStyle.Name = "lblValveStyle"
		Me.lblValveStyle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblValveStyle.Size = New System.Drawing.Size(81, 17)
		Me.lblValveStyle.TabIndex = 199
		Me.lblValveStyle.Text = "NOR-PRO"
		Me.lblValveStyle.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblLegLength
		'
		Me.lblLegLength.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblLegLength.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLegLength.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLegLength.ForeColor = System.Drawing.Color.Black
		Me.lblLegLength.Location = New System.Drawing.Point(38, 6)
		Me.lblLegLength.Name = "lblLegLength"
		Me.lblLegLength.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLegLength.Size = New System.Drawing.Size(73, 17)
		Me.lblLegLength.TabIndex = 332
		Me.lblLegLength.Text = "Leg Length"
		Me.lblLegLength.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'optAD
		'
		Me.optAD.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optAD.Cursor = System.Windows.Forms.Cursors.Default
		Me.optAD.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optAD.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAD.Location = New System.Drawing.Point(117, 20)
		Me.optAD.Name = "optAD"
		Me.optAD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optAD.Size = New System.Drawing.Size(97, 17)
		Me.optAD.TabIndex = 313
		Me.optAD.TabStop = True
		Me.optAD.Text = "Add On"
		Me.optAD.UseVisualStyleBackColor = False
		'
		'optAE
		'
		Me.optAE.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optAE.Cursor = System.Windows.Forms.Cursors.Default
		Me.optAE.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optAE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAE.Location = New System.Drawing.Point(117, 36)
		Me.optAE.Name = "optAE"
		Me.optAE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optAE.Size = New System.Drawing.Size(97, 17)
		Me.optAE.TabIndex = 312
		Me.optAE.TabStop = True
		Me.optAE.Text = "Inherent"
		Me.optAE.UseVisualStyleBackColor = False
		'
		'cboTrayThk
		'
		Me.cboTrayThk.BackColor = System.Drawing.SystemColors.Window
		Me.cboTrayThk.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboTrayThk.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboTrayThk.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cboTrayThk.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboTrayThk.Items.AddRange(New Object() {"", "2", "1.5", "1"})
		Me.cboTrayThk.Location = New System.Drawing.Point(117, 68)
		Me.cboTrayThk.Name = "cboTrayThk"
		Me.cboTrayThk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboTrayThk.Size = New System.Drawing.Size(73, 22)
		Me.cboTrayThk.TabIndex = 307
		'
		'cboLValve
		'
		Me.cboLValve.BackColor = System.Drawing.SystemColors.Window
		Me.cboLValve.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboLValve.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboLValve.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cboLValve.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboLValve.Items.AddRange(New Object() {"1.5", "1", "0.5", "0.25", "None"})
		Me.cboLValve.Location = New System.Drawing.Point(117, 116)
		Me.cboLValve.Name = "cboLValve"
		Me.cboLValve.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboLValve.Size = New System.Drawing.Size(73, 22)
		Me.cboLValve.TabIndex = 308
		'
		'cboHValve
		'
		Me.cboHValve.BackColor = System.Drawing.SystemColors.Window
		Me.cboHValve.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboHValve.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboHValve.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cboHValve.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboHValve.Items.AddRange(New Object() {"1.5", "1", "0.25", "None"})
		Me.cboHValve.Location = New System.Drawing.Point(117, 164)
		Me.cboHValve.Name = "cboHValve"
		Me.cboHValve.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboHValve.Size = New System.Drawing.Size(73, 22)
		Me.cboHValve.TabIndex = 310
		'
		'cboMaterial
		'
		Me.cboMaterial.BackColor = System.Drawing.SystemColors.Window
		Me.cboMaterial.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboMaterial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboMaterial.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.cboMaterial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboMaterial.Items.AddRange(New Object() {"SS", "AL", "MONEL", "HST", "CARBSTL", "304SS", "304LSS", "316SS", "316LSS", "317LSS", "321SS", "347SS", "410SS", "430SS", "CORTEN", "A283 GR C", "A36", "BRONZE", "DUPLEX", "304 ELC", "316 ELC", "CS/304 ELC", "CS/304", "CS/316 ELC", "CS/316", "CS/317L", "CS/2205", "S-32205", "S-32550", "S-32750"})
		Me.cboMaterial.Location = New System.Drawing.Point(117, 204)
		Me.cboMaterial.Name = "cboMaterial"
		Me.cboMaterial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboMaterial.Size = New System.Drawing.Size(108, 22)
		Me.cboMaterial.TabIndex = 311
		'
		'chkHeavy
		'
		Me.chkHeavy.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.chkHeavy.CausesValidation = False
		Me.chkHeavy.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkHeavy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkHeavy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkHeavy.Location = New System.Drawing.Point(117, 144)
		Me.chkHeavy.Name = "chkHeavy"
		Me.chkHeavy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkHeavy.Size = New System.Drawing.Size(44, 16)
		Me.chkHeavy.TabIndex = 309
		Me.chkHeavy.Text = "--"
		Me.chkHeavy.UseVisualStyleBackColor = False
		'
		'optAC
		'
		Me.optAC.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optAC.Cursor = System.Windows.Forms.Cursors.Default
		Me.optAC.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optAC.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAC.Location = New System.Drawing.Point(117, 4)
		Me.optAC.Name = "optAC"
		Me.optAC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optAC.Size = New System.Drawing.Size(97, 17)
		Me.optAC.TabIndex = 306
		Me.optAC.TabStop = True
		Me.optAC.Text = "N/A"
		Me.optAC.UseVisualStyleBackColor = False
		'
		'_lblTDet_1
		'
		Me._lblTDet_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblTDet_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTDet_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTDet_1.ForeColor = System.Drawing.Color.Black
		Me._lblTDet_1.Location = New System.Drawing.Point(8, 72)
		Me._lblTDet_1.Name = "_lblTDet_1"
		Me._lblTDet_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTDet_1.Size = New System.Drawing.Size(103, 17)
		Me._lblTDet_1.TabIndex = 331
		Me._lblTDet_1.Text = "TRAY THK"
		Me._lblTDet_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblTDetUnit_1
		'
		Me._lblTDetUnit_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblTDetUnit_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTDetUnit_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTDetUnit_1.ForeColor = System.Drawing.Color.DarkSlateGray
		Me._lblTDetUnit_1.Location = New System.Drawing.Point(189, 68)
		Me._lblTDetUnit_1.Name = "_lblTDetUnit_1"
		Me._lblTDetUnit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTDetUnit_1.Size = New System.Drawing.Size(48, 17)
		Me._lblTDetUnit_1.TabIndex = 330
		Me._lblTDetUnit_1.Text = "in"
		'
		'_lblTDetUnit_2
		'
		Me._lblTDetUnit_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblTDetUnit_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTDetUnit_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTDetUnit_2.ForeColor = System.Drawing.Color.DarkSlateGray
		Me._lblTDetUnit_2.Location = New System.Drawing.Point(197, 92)
		Me._lblTDetUnit_2.Name = "_lblTDetUnit_2"
		Me._lblTDetUnit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTDetUnit_2.Size = New System.Drawing.Size(25, 17)
		Me._lblTDetUnit_2.TabIndex = 329
		Me._lblTDetUnit_2.Text = "lb"
		'
		'_lblTDet_2
		'
		Me._lblTDet_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblTDet_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTDet_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTDet_2.ForeColor = System.Drawing.Color.Black
		Me._lblTDet_2.Location = New System.Drawing.Point(30, 119)
		Me._lblTDet_2.Name = "_lblTDet_2"
		Me._lblTDet_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTDet_2.Size = New System.Drawing.Size(81, 17)
		Me._lblTDet_2.TabIndex = 328
		Me._lblTDet_2.Text = "LIGHT VALVE"
		Me._lblTDet_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblTDetUnit_3
		'
		Me._lblTDetUnit_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblTDetUnit_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTDetUnit_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTDetUnit_3.ForeColor = System.Drawing.Color.DarkSlateGray
		Me._lblTDetUnit_3.Location = New System.Drawing.Point(189, 116)
		Me._lblTDetUnit_3.Name = "_lblTDetUnit_3"
		Me._lblTDetUnit_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTDetUnit_3.Size = New System.Drawing.Size(48, 17)
		Me._lblTDetUnit_3.TabIndex = 327
		Me._lblTDetUnit_3.Text = "in"
		'
		'_lblTDet_3
		'
		Me._lblTDet_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblTDet_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTDet_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTDet_3.ForeColor = System.Drawing.Color.Black
		Me._lblTDet_3.Location = New System.Drawing.Point(30, 144)
		Me._lblTDet_3.Name = "_lblTDet_3"
		Me._lblTDet_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTDet_3.Size = New System.Drawing.Size(81, 17)
		Me._lblTDet_3.TabIndex = 326
		Me._lblTDet_3.Text = "HEAVY VALVE"
		Me._lblTDet_3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblTDet_4
		'
		Me._lblTDet_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblTDet_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTDet_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTDet_4.ForeColor = System.Drawing.Color.Black
		Me._lblTDet_4.Location = New System.Drawing.Point(30, 167)
		Me._lblTDet_4.Name = "_lblTDet_4"
		Me._lblTDet_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTDet_4.Size = New System.Drawing.Size(81, 17)
		Me._lblTDet_4.TabIndex = 325
		Me._lblTDet_4.Text = "TRAY MATL"
		Me._lblTDet_4.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblTDetUnit_5
		'
		Me._lblTDetUnit_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblTDetUnit_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTDetUnit_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTDetUnit_5.ForeColor = System.Drawing.Color.DarkSlateGray
		Me._lblTDetUnit_5.Location = New System.Drawing.Point(189, 164)
		Me._lblTDetUnit_5.Name = "_lblTDetUnit_5"
		Me._lblTDetUnit_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTDetUnit_5.Size = New System.Drawing.Size(48, 17)
		Me._lblTDetUnit_5.TabIndex = 324
		Me._lblTDetUnit_5.Text = "in"
		'
		'_lblTDet_5
		'
		Me._lblTDet_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblTDet_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTDet_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTDet_5.ForeColor = System.Drawing.Color.Black
		Me._lblTDet_5.Location = New System.Drawing.Point(30, 207)
		Me._lblTDet_5.Name = "_lblTDet_5"
		Me._lblTDet_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTDet_5.Size = New System.Drawing.Size(81, 17)
		Me._lblTDet_5.TabIndex = 323
		Me._lblTDet_5.Text = "MATL GRADE"
		Me._lblTDet_5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblTDet_6
		'
		Me._lblTDet_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblTDet_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTDet_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTDet_6.ForeColor = System.Drawing.Color.Black
		Me._lblTDet_6.Location = New System.Drawing.Point(19, 231)
		Me._lblTDet_6.Name = "_lblTDet_6"
		Me._lblTDet_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTDet_6.Size = New System.Drawing.Size(92, 17)
		Me._lblTDet_6.TabIndex = 322
		Me._lblTDet_6.Text = "LAST HEAVY"
		Me._lblTDet_6.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblTDetUnit_6
		'
		Me._lblTDetUnit_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblTDetUnit_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTDetUnit_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTDetUnit_6.ForeColor = System.Drawing.Color.DarkSlateGray
		Me._lblTDetUnit_6.Location = New System.Drawing.Point(197, 228)
		Me._lblTDetUnit_6.Name = "_lblTDetUnit_6"
		Me._lblTDetUnit_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTDetUnit_6.Size = New System.Drawing.Size(44, 17)
		Me._lblTDetUnit_6.TabIndex = 321
		Me._lblTDetUnit_6.Text = "tray #"
		'
		'_lblTDet_9
		'
		Me._lblTDet_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblTDet_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTDet_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTDet_9.ForeColor = System.Drawing.Color.Black
		Me._lblTDet_9.Location = New System.Drawing.Point(8, 272)
		Me._lblTDet_9.Name = "_lblTDet_9"
		Me._lblTDet_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTDet_9.Size = New System.Drawing.Size(144, 16)
		Me._lblTDet_9.TabIndex = 320
		Me._lblTDet_9.Text = "DOWNCOMER DATA"
		'
		'_lblTDet_10
		'
		Me._lblTDet_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblTDet_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTDet_10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTDet_10.ForeColor = System.Drawing.Color.Black
		Me._lblTDet_10.Location = New System.Drawing.Point(30, 300)
		Me._lblTDet_10.Name = "_lblTDet_10"
		Me._lblTDet_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTDet_10.Size = New System.Drawing.Size(81, 17)
		Me._lblTDet_10.TabIndex = 319
		Me._lblTDet_10.Text = "TIP THK"
		Me._lblTDet_10.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblTDet_11
		'
		Me._lblTDet_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblTDet_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTDet_11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTDet_11.ForeColor = System.Drawing.Color.Black
		Me._lblTDet_11.Location = New System.Drawing.Point(0, 316)
		Me._lblTDet_11.Name = "_lblTDet_11"
		Me._lblTDet_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTDet_11.Size = New System.Drawing.Size(112, 17)
		Me._lblTDet_11.TabIndex = 318
		Me._lblTDet_11.Text = "CLEARANCE"
		Me._lblTDet_11.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblTDet_12
		'
		Me._lblTDet_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblTDet_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTDet_12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTDet_12.ForeColor = System.Drawing.Color.Black
		Me._lblTDet_12.Location = New System.Drawing.Point(6, 332)
		Me._lblTDet_12.Name = "_lblTDet_12"
		Me._lblTDet_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTDet_12.Size = New System.Drawing.Size(105, 17)
		Me._lblTDet_12.TabIndex = 317
		Me._lblTDet_12.Text = "CLEARANCE"
		Me._lblTDet_12.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblTDetUnit_7
		'
		Me._lblTDetUnit_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblTDetUnit_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTDetUnit_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTDetUnit_7.ForeColor = System.Drawing.Color.DarkSlateGray
		Me._lblTDetUnit_7.Location = New System.Drawing.Point(205, 300)
		Me._lblTDetUnit_7.Name = "_lblTDetUnit_7"
		Me._lblTDetUnit_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTDetUnit_7.Size = New System.Drawing.Size(25, 17)
		Me._lblTDetUnit_7.TabIndex = 316
		Me._lblTDetUnit_7.Text = "lb"
		'
		'_lblTDetUnit_8
		'
		Me._lblTDetUnit_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblTDetUnit_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTDetUnit_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTDetUnit_8.ForeColor = System.Drawing.Color.DarkSlateGray
		Me._lblTDetUnit_8.Location = New System.Drawing.Point(205, 316)
		Me._lblTDetUnit_8.Name = "_lblTDetUnit_8"
		Me._lblTDetUnit_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTDetUnit_8.Size = New System.Drawing.Size(25, 17)
		Me._lblTDetUnit_8.TabIndex = 315
		Me._lblTDetUnit_8.Text = "lb"
		'
		'_lblTDetUnit_9
		'
		Me._lblTDetUnit_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._lblTDetUnit_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblTDetUnit_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblTDetUnit_9.ForeColor = System.Drawing.Color.DarkSlateGray
		Me._lblTDetUnit_9.Location = New System.Drawing.Point(205, 332)
		Me._lblTDetUnit_9.Name = "_lblTDetUnit_9"
		Me._lblTDetUnit_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblTDetUnit_9.Size = New System.Drawing.Size(25, 17)
		Me._lblTDetUnit_9.TabIndex = 314
		Me._lblTDetUnit_9.Text = "lb"
		'
		'frmTrayDetails
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.Color.Silver
		Me.ClientSize = New System.Drawing.Size(242, 358)
		Me.Controls.Add(Me.txtDetails4)
		Me.Controls.Add(Me.txtDetails3)
		Me.Controls.Add(Me.lblLegLength)
		Me.Controls.Add(Me.txtDetails2)
		Me.Controls.Add(Me.txtDetails1)
		Me.Controls.Add(Me.txtDetails0)
		Me.Controls.Add(Me.optAD)
		Me.Controls.Add(Me.optAE)
		Me.Controls.Add(Me.cboTrayThk)
		Me.Controls.Add(Me.cboLValve)
		Me.Controls.Add(Me.cboHValve)
		Me.Controls.Add(Me.cboMaterial)
		Me.Controls.Add(Me.chkHeavy)
		Me.Controls.Add(Me.optAC)
		Me.Controls.Add(Me._lblTDet_1)
		Me.Controls.Add(Me._lblTDetUnit_1)
		Me.Controls.Add(Me._lblTDetUnit_2)
		Me.Controls.Add(Me._lblTDet_2)
		Me.Controls.Add(Me._lblTDetUnit_3)
		Me.Controls.Add(Me._lblTDet_3)
		Me.Controls.Add(Me._lblTDet_4)
		Me.Controls.Add(Me._lblTDetUnit_5)
		Me.Controls.Add(Me._lblTDet_5)
		Me.Controls.Add(Me._lblTDet_6)
		Me.Controls.Add(Me._lblTDetUnit_6)
		Me.Controls.Add(Me._lblTDet_9)
		Me.Controls.Add(Me._lblTDet_10)
		Me.Controls.Add(Me._lblTDet_11)
		Me.Controls.Add(Me._lblTDet_12)
		Me.Controls.Add(Me._lblTDetUnit_7)
		Me.Controls.Add(Me._lblTDetUnit_8)
		Me.Controls.Add(Me._lblTDetUnit_9)
		Me.Controls.Add(Me.fraNorpro)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "frmTrayDetails"
		Me.Text = "Extra Information for Excel TrayDetail Sheet"
		Me.fraNorpro.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
    Public WithEvents txtDetails4 As System.Windows.Forms.TextBox
    Public WithEvents txtDetails3 As System.Windows.Forms.TextBox
    Public WithEvents txtDetails2 As System.Windows.Forms.TextBox
    Public WithEvents txtDetails1 As System.Windows.Forms.TextBox
    Public WithEvents txtDetails0 As System.Windows.Forms.TextBox
    Public WithEvents fraNorpro As System.Windows.Forms.Panel
    Public WithEvents lblValveStyle As System.Windows.Forms.Label
    Public WithEvents cboTrayThk As System.Windows.Forms.ComboBox
    Public WithEvents cboLValve As System.Windows.Forms.ComboBox
    Public WithEvents cboHValve As System.Windows.Forms.ComboBox
    Public WithEvents cboMaterial As System.Windows.Forms.ComboBox
    Public WithEvents chkHeavy As System.Windows.Forms.CheckBox
    Public WithEvents _lblTDet_1 As System.Windows.Forms.Label
    Public WithEvents _lblTDetUnit_1 As System.Windows.Forms.Label
    Public WithEvents _lblTDetUnit_2 As System.Windows.Forms.Label
    Public WithEvents _lblTDet_2 As System.Windows.Forms.Label
    Public WithEvents _lblTDetUnit_3 As System.Windows.Forms.Label
    Public WithEvents _lblTDet_3 As System.Windows.Forms.Label
    Public WithEvents _lblTDet_4 As System.Windows.Forms.Label
    Public WithEvents _lblTDetUnit_5 As System.Windows.Forms.Label
    Public WithEvents _lblTDet_5 As System.Windows.Forms.Label
    Public WithEvents _lblTDet_6 As System.Windows.Forms.Label
    Public WithEvents _lblTDetUnit_6 As System.Windows.Forms.Label
    Public WithEvents _lblTDet_9 As System.Windows.Forms.Label
    Public WithEvents _lblTDet_10 As System.Windows.Forms.Label
    Public WithEvents _lblTDet_11 As System.Windows.Forms.Label
    Public WithEvents _lblTDet_12 As System.Windows.Forms.Label
    Public WithEvents _lblTDetUnit_7 As System.Windows.Forms.Label
    Public WithEvents _lblTDetUnit_8 As System.Windows.Forms.Label
    Public WithEvents _lblTDetUnit_9 As System.Windows.Forms.Label
    Public WithEvents lblLegLength As System.Windows.Forms.Label
    Public WithEvents optAD As System.Windows.Forms.RadioButton
    Public WithEvents optAE As System.Windows.Forms.RadioButton
    Public WithEvents optAC As System.Windows.Forms.RadioButton
    Public WithEvents OptLowDP As System.Windows.Forms.RadioButton
    Public WithEvents OptStandard As System.Windows.Forms.RadioButton
#End Region
End Class
