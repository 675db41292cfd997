Partial Class frmPlate
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlate))
        Me.txtZoneName = New System.Windows.Forms.TextBox()
        Me.lblZone = New System.Windows.Forms.Label()
        Me.cmdPlateOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtVapRate = New System.Windows.Forms.TextBox()
        Me.txtVapDensity = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtArea = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtEliminatorDP = New System.Windows.Forms.TextBox()
        Me.lblVMassUnit = New System.Windows.Forms.Label()
        Me.lblVDensUnit = New System.Windows.Forms.Label()
        Me.lblAreaUnit = New System.Windows.Forms.Label()
        Me.lblDP1Unit = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPctOpenArea = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtDPRatio = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblDP2Unit = New System.Windows.Forms.Label()
        Me.txtPlateDP = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblVelocityUnit = New System.Windows.Forms.Label()
        Me.txtHoleVelocity = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.fraWarning = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboPctOpenArea = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmdRemovePlate = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.fraWarning.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtZoneName
        '
        Me.txtZoneName.AcceptsReturn = True
        Me.txtZoneName.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.txtZoneName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtZoneName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.txtZoneName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtZoneName.Location = New System.Drawing.Point(81, 17)
        Me.txtZoneName.MaxLength = 1
        Me.txtZoneName.Name = "txtZoneName"
        Me.txtZoneName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtZoneName.Size = New System.Drawing.Size(18, 19)
        Me.txtZoneName.TabIndex = 48
        '
        'lblZone
        '
        Me.lblZone.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.lblZone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblZone.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.lblZone.ForeColor = System.Drawing.Color.Black
        Me.lblZone.Location = New System.Drawing.Point(15, 17)
        Me.lblZone.Name = "lblZone"
        Me.lblZone.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblZone.Size = New System.Drawing.Size(40, 2)
        Me.lblZone.TabIndex = 63
        Me.lblZone.Text = "Zone:"
        Me.lblZone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdPlateOK
        '
        Me.cmdPlateOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.cmdPlateOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPlateOK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.cmdPlateOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlateOK.Location = New System.Drawing.Point(21, 77)
        Me.cmdPlateOK.Name = "cmdPlateOK"
        Me.cmdPlateOK.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmdPlateOK.Size = New System.Drawing.Size(44, 27)
        Me.cmdPlateOK.TabIndex = 218
        Me.cmdPlateOK.Text = "OK"
        Me.cmdPlateOK.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(68, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label1.Size = New System.Drawing.Size(117, 2)
        Me.Label1.TabIndex = 65
        Me.Label1.Text = "Vapor Flow, mass"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(68, 167)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label2.Size = New System.Drawing.Size(117, 2)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Vapor Density, mass"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVapRate
        '
        Me.txtVapRate.AcceptsReturn = True
        Me.txtVapRate.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.txtVapRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVapRate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapRate.Font = New System.Drawing.Font("Small Fonts", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.txtVapRate.ForeColor = System.Drawing.Color.Black
        Me.txtVapRate.Location = New System.Drawing.Point(184, 9)
        Me.txtVapRate.MaxLength = 1
        Me.txtVapRate.Name = "txtVapRate"
        Me.txtVapRate.ReadOnly = True
        Me.txtVapRate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtVapRate.Size = New System.Drawing.Size(44, 19)
        Me.txtVapRate.TabIndex = 186
        Me.txtVapRate.TabStop = True
        '
        'txtVapDensity
        '
        Me.txtVapDensity.AcceptsReturn = True
        Me.txtVapDensity.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.txtVapDensity.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVapDensity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVapDensity.Font = New System.Drawing.Font("Small Fonts", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.txtVapDensity.ForeColor = System.Drawing.Color.Black
        Me.txtVapDensity.Location = New System.Drawing.Point(184, 167)
        Me.txtVapDensity.MaxLength = 1
        Me.txtVapDensity.Name = "txtVapDensity"
        Me.txtVapDensity.ReadOnly = True
        Me.txtVapDensity.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtVapDensity.Size = New System.Drawing.Size(44, 19)
        Me.txtVapDensity.TabIndex = 185
        Me.txtVapDensity.TabStop = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(223, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(91, 2)
        Me.Label3.TabIndex = 184
        Me.Label3.Text = "Area:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtArea
        '
        Me.txtArea.AcceptsReturn = True
        Me.txtArea.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.txtArea.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtArea.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtArea.Font = New System.Drawing.Font("Small Fonts", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.txtArea.ForeColor = System.Drawing.Color.Black
        Me.txtArea.Location = New System.Drawing.Point(184, 31)
        Me.txtArea.MaxLength = 1
        Me.txtArea.Name = "txtArea"
        Me.txtArea.ReadOnly = True
        Me.txtArea.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtArea.Size = New System.Drawing.Size(44, 19)
        Me.txtArea.TabIndex = 183
        Me.txtArea.TabStop = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(1, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(161, 2)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Eliminator Pressure Drop:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEliminatorDP
        '
        Me.txtEliminatorDP.AcceptsReturn = True
        Me.txtEliminatorDP.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.txtEliminatorDP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEliminatorDP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEliminatorDP.Font = New System.Drawing.Font("Small Fonts", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.txtEliminatorDP.ForeColor = System.Drawing.Color.Black
        Me.txtEliminatorDP.Location = New System.Drawing.Point(184, 22)
        Me.txtEliminatorDP.MaxLength = 1
        Me.txtEliminatorDP.Name = "txtEliminatorDP"
        Me.txtEliminatorDP.ReadOnly = True
        Me.txtEliminatorDP.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtEliminatorDP.Size = New System.Drawing.Size(44, 19)
        Me.txtEliminatorDP.TabIndex = 182
        Me.txtEliminatorDP.TabStop = True
        '
        'lblVMassUnit
        '
        Me.lblVMassUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.lblVMassUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVMassUnit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.lblVMassUnit.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblVMassUnit.Location = New System.Drawing.Point(533, 9)
        Me.lblVMassUnit.Name = "lblVMassUnit"
        Me.lblVMassUnit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblVMassUnit.Size = New System.Drawing.Size(167, 6)
        Me.lblVMassUnit.TabIndex = 181
        Me.lblVMassUnit.Text = "lb/s"
        '
        'lblVDensUnit
        '
        Me.lblVDensUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.lblVDensUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVDensUnit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.lblVDensUnit.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblVDensUnit.Location = New System.Drawing.Point(533, 167)
        Me.lblVDensUnit.Name = "lblVDensUnit"
        Me.lblVDensUnit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblVDensUnit.Size = New System.Drawing.Size(167, 6)
        Me.lblVDensUnit.TabIndex = 202
        Me.lblVDensUnit.Text = "lb/s"
        '
        'lblAreaUnit
        '
        Me.lblAreaUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.lblAreaUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAreaUnit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.lblAreaUnit.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblAreaUnit.Location = New System.Drawing.Point(533, 31)
        Me.lblAreaUnit.Name = "lblAreaUnit"
        Me.lblAreaUnit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblAreaUnit.Size = New System.Drawing.Size(167, 6)
        Me.lblAreaUnit.TabIndex = 534
        Me.lblAreaUnit.Text = "lb/s"
        '
        'lblDP1Unit
        '
        Me.lblDP1Unit.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.lblDP1Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDP1Unit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.lblDP1Unit.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDP1Unit.Location = New System.Drawing.Point(533, 22)
        Me.lblDP1Unit.Name = "lblDP1Unit"
        Me.lblDP1Unit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDP1Unit.Size = New System.Drawing.Size(167, 6)
        Me.lblDP1Unit.TabIndex = 201
        Me.lblDP1Unit.Text = "lb/s"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(223, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label8.Size = New System.Drawing.Size(91, 6)
        Me.Label8.TabIndex = 180
        Me.Label8.Text = "Open Area Percent:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPctOpenArea
        '
        Me.txtPctOpenArea.AcceptsReturn = True
        Me.txtPctOpenArea.BackColor = System.Drawing.Color.White
        Me.txtPctOpenArea.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPctOpenArea.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPctOpenArea.Font = New System.Drawing.Font("Small Fonts", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.txtPctOpenArea.ForeColor = System.Drawing.Color.Black
        Me.txtPctOpenArea.Location = New System.Drawing.Point(184, 47)
        Me.txtPctOpenArea.MaxLength = 1
        Me.txtPctOpenArea.Name = "txtPctOpenArea"
        Me.txtPctOpenArea.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPctOpenArea.Size = New System.Drawing.Size(23, 19)
        Me.txtPctOpenArea.TabIndex = 200
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.Label9.Location = New System.Drawing.Point(533, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label9.Size = New System.Drawing.Size(167, 6)
        Me.Label9.TabIndex = 97
        Me.Label9.Text = "%"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtDPRatio)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.lblDP2Unit)
        Me.GroupBox1.Controls.Add(Me.txtPlateDP)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.lblVelocityUnit)
        Me.GroupBox1.Controls.Add(Me.txtHoleVelocity)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(17, 26)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(317, 31)
        Me.GroupBox1.TabIndex = 535
        Me.GroupBox1.TabStop = True
        Me.GroupBox1.Text = "Plate Calculations Results"
        '
        'txtDPRatio
        '
        Me.txtDPRatio.AcceptsReturn = True
        Me.txtDPRatio.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.txtDPRatio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDPRatio.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDPRatio.Font = New System.Drawing.Font("Small Fonts", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.txtDPRatio.ForeColor = System.Drawing.Color.Black
        Me.txtDPRatio.Location = New System.Drawing.Point(161, 167)
        Me.txtDPRatio.MaxLength = 1
        Me.txtDPRatio.Name = "txtDPRatio"
        Me.txtDPRatio.ReadOnly = True
        Me.txtDPRatio.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDPRatio.Size = New System.Drawing.Size(44, 19)
        Me.txtDPRatio.TabIndex = 536
        Me.txtDPRatio.TabStop = True
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(34, 167)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label14.Size = New System.Drawing.Size(84, 2)
        Me.Label14.TabIndex = 320
        Me.Label14.Text = "Pressure Drop Ratio: "
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDP2Unit
        '
        Me.lblDP2Unit.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.lblDP2Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDP2Unit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.lblDP2Unit.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDP2Unit.Location = New System.Drawing.Point(537, 9)
        Me.lblDP2Unit.Name = "lblDP2Unit"
        Me.lblDP2Unit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDP2Unit.Size = New System.Drawing.Size(167, 6)
        Me.lblDP2Unit.TabIndex = 535
        Me.lblDP2Unit.Text = "lb/s"
        '
        'txtPlateDP
        '
        Me.txtPlateDP.AcceptsReturn = True
        Me.txtPlateDP.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.txtPlateDP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPlateDP.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPlateDP.Font = New System.Drawing.Font("Small Fonts", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.txtPlateDP.ForeColor = System.Drawing.Color.Black
        Me.txtPlateDP.Location = New System.Drawing.Point(161, 9)
        Me.txtPlateDP.MaxLength = 1
        Me.txtPlateDP.Name = "txtPlateDP"
        Me.txtPlateDP.ReadOnly = True
        Me.txtPlateDP.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPlateDP.Size = New System.Drawing.Size(44, 19)
        Me.txtPlateDP.TabIndex = 97
        Me.txtPlateDP.TabStop = True
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(34, 9)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label12.Size = New System.Drawing.Size(84, 2)
        Me.Label12.TabIndex = 200
        Me.Label12.Text = "Pressure Drop: "
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVelocityUnit
        '
        Me.lblVelocityUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.lblVelocityUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVelocityUnit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.lblVelocityUnit.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblVelocityUnit.Location = New System.Drawing.Point(537, 3)
        Me.lblVelocityUnit.Name = "lblVelocityUnit"
        Me.lblVelocityUnit.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblVelocityUnit.Size = New System.Drawing.Size(167, 6)
        Me.lblVelocityUnit.TabIndex = 180
        Me.lblVelocityUnit.Text = "lb/s"
        '
        'txtHoleVelocity
        '
        Me.txtHoleVelocity.AcceptsReturn = True
        Me.txtHoleVelocity.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.txtHoleVelocity.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtHoleVelocity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHoleVelocity.Font = New System.Drawing.Font("Small Fonts", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.txtHoleVelocity.ForeColor = System.Drawing.Color.Black
        Me.txtHoleVelocity.Location = New System.Drawing.Point(161, 3)
        Me.txtHoleVelocity.MaxLength = 1
        Me.txtHoleVelocity.Name = "txtHoleVelocity"
        Me.txtHoleVelocity.ReadOnly = True
        Me.txtHoleVelocity.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtHoleVelocity.Size = New System.Drawing.Size(44, 19)
        Me.txtHoleVelocity.TabIndex = 181
        Me.txtHoleVelocity.TabStop = True
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(167, 3)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label10.Size = New System.Drawing.Size(117, 2)
        Me.Label10.TabIndex = 53
        Me.Label10.Text = "Hole Velocity: "
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraWarning
        '
        Me.fraWarning.Controls.Add(Me.Label15)
        Me.fraWarning.Font = New System.Drawing.Font("Small Fonts", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.fraWarning.ForeColor = System.Drawing.Color.Purple
        Me.fraWarning.Location = New System.Drawing.Point(17, 88)
        Me.fraWarning.Name = "fraWarning"
        Me.fraWarning.Size = New System.Drawing.Size(325, 9)
        Me.fraWarning.TabIndex = 320
        Me.fraWarning.TabStop = True
        Me.fraWarning.Text = "WARNING"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(17, 3)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label15.Size = New System.Drawing.Size(315, 2)
        Me.Label15.TabIndex = 536
        Me.Label15.Text = "Cannot exceed the maximum value for the eliminator pressure drop."
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboPctOpenArea
        '
        Me.cboPctOpenArea.BackColor = System.Drawing.SystemColors.Window
        Me.cboPctOpenArea.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPctOpenArea.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.cboPctOpenArea.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPctOpenArea.Items.AddRange(New Object() {"", "4", "5", "10", "15", "20", "59", "69", "90"})
        Me.cboPctOpenArea.Location = New System.Drawing.Point(184, 28)
        Me.cboPctOpenArea.Name = "cboPctOpenArea"
        Me.cboPctOpenArea.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cboPctOpenArea.Size = New System.Drawing.Size(142, 32)
        Me.cboPctOpenArea.TabIndex = 538
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(17, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label5.Size = New System.Drawing.Size(9, 2)
        Me.Label5.TabIndex = 488
        Me.Label5.Text = "1"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(169, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label6.Size = New System.Drawing.Size(81, 2)
        Me.Label6.TabIndex = 539
        Me.Label6.Text = "Open Area"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(17, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label7.Size = New System.Drawing.Size(325, 2)
        Me.Label7.TabIndex = 540
        Me.Label7.Text = "Vendor Name"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(17, 80)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label11.Size = New System.Drawing.Size(194, 2)
        Me.Label11.TabIndex = 92
        Me.Label11.Text = "Draw and Style"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(17, 51)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label13.Size = New System.Drawing.Size(16, 2)
        Me.Label13.TabIndex = 505
        Me.Label13.Text = "2"
        '
        'cmdRemovePlate
        '
        Me.cmdRemovePlate.BackColor = System.Drawing.Color.FromArgb(CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer), CType(CType(15, Byte), Integer))
        Me.cmdRemovePlate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemovePlate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
        Me.cmdRemovePlate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemovePlate.Location = New System.Drawing.Point(3, 77)
        Me.cmdRemovePlate.Name = "cmdRemovePlate"
        Me.cmdRemovePlate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmdRemovePlate.Size = New System.Drawing.Size(123, 27)
        Me.cmdRemovePlate.TabIndex = 423
        Me.cmdRemovePlate.Text = "Remove Plate"
        Me.cmdRemovePlate.UseVisualStyleBackColor = True
        '
        'frmPlate
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(11, 2)
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(74, 382)
        Me.Controls.Add(Me.cmdRemovePlate)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.fraWarning)
        Me.Controls.Add(Me.cmdPlateOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtPctOpenArea)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblDP1Unit)
        Me.Controls.Add(Me.lblAreaUnit)
        Me.Controls.Add(Me.lblVDensUnit)
        Me.Controls.Add(Me.lblVMassUnit)
        Me.Controls.Add(Me.txtEliminatorDP)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtArea)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtVapDensity)
        Me.Controls.Add(Me.txtVapRate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtZoneName)
        Me.Controls.Add(Me.lblZone)
        Me.Controls.Add(Me.cboPctOpenArea)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPlate"
        Me.Text = "Eliminator & Plate Information"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.fraWarning.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents lblZone As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents lblVMassUnit As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents txtVapRate As System.Windows.Forms.TextBox
    Public WithEvents txtVapDensity As System.Windows.Forms.TextBox
    Public WithEvents txtArea As System.Windows.Forms.TextBox
    Public WithEvents txtEliminatorDP As System.Windows.Forms.TextBox
    Public WithEvents lblVDensUnit As System.Windows.Forms.Label
    Public WithEvents lblAreaUnit As System.Windows.Forms.Label
    Public WithEvents lblDP1Unit As System.Windows.Forms.Label
    Public WithEvents txtPctOpenArea As System.Windows.Forms.TextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents txtHoleVelocity As System.Windows.Forms.TextBox
    Public WithEvents lblVelocityUnit As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents txtPlateDP As System.Windows.Forms.TextBox
    Public WithEvents lblDP2Unit As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents txtDPRatio As System.Windows.Forms.TextBox
    Public WithEvents fraWarning As System.Windows.Forms.GroupBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents cmdPlateOK As System.Windows.Forms.Button
    Public WithEvents cboPctOpenArea As System.Windows.Forms.ComboBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents txtZoneName As System.Windows.Forms.TextBox
    Public WithEvents cmdRemovePlate As System.Windows.Forms.Button
End Class
