Partial Class frmQuotes
	Inherits frmQuotesBase

	'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmQuotes))
        Me.lblModified2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified2.Location = New System.Drawing.Point(986, 79)
        Me.lblModified2.Name = "lblModified2"
        Me.lblModified2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified2.Size = New System.Drawing.Size(102, 22)
        Me.lblModified2.TabIndex = 34
        Me.lblModified2.Tag = "2"
        Me.lblModified2.Text = "Date"
        Me.lblModified2.Visible = False
        '
        'lblModified3
        '
        Me.lblModified3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified3.Location = New System.Drawing.Point(986, 98)
        Me.lblModified3.Name = "lblModified3"
        Me.lblModified3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified3.Size = New System.Drawing.Size(102, 23)
        Me.lblModified3.TabIndex = 33
        Me.lblModified3.Tag = "3"
        Me.lblModified3.Text = "Date"
        Me.lblModified3.Visible = False
        '
        'lblModified4
        '
        Me.lblModified4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified4.Location = New System.Drawing.Point(986, 118)
        Me.lblModified4.Name = "lblModified4"
        Me.lblModified4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified4.Size = New System.Drawing.Size(102, 22)
        Me.lblModified4.TabIndex = 32
        Me.lblModified4.Tag = "4"
        Me.lblModified4.Text = "Date"
        Me.lblModified4.Visible = False
        '
        'lblModified5
        '
        Me.lblModified5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified5.Location = New System.Drawing.Point(986, 138)
        Me.lblModified5.Name = "lblModified5"
        Me.lblModified5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified5.Size = New System.Drawing.Size(102, 22)
        Me.lblModified5.TabIndex = 31
        Me.lblModified5.Tag = "5"
        Me.lblModified5.Text = "Date"
        Me.lblModified5.Visible = False
        '
        'lblModified6
        '
        Me.lblModified6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified6.Location = New System.Drawing.Point(986, 158)
        Me.lblModified6.Name = "lblModified6"
        Me.lblModified6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified6.Size = New System.Drawing.Size(102, 22)
        Me.lblModified6.TabIndex = 30
        Me.lblModified6.Tag = "6"
        Me.lblModified6.Text = "Date"
        Me.lblModified6.Visible = False
        '
        'lblModified7
        '
        Me.lblModified7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified7.Location = New System.Drawing.Point(986, 177)
        Me.lblModified7.Name = "lblModified7"
        Me.lblModified7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified7.Size = New System.Drawing.Size(102, 22)
        Me.lblModified7.TabIndex = 29
        Me.lblModified7.Tag = "7"
        Me.lblModified7.Text = "Date"
        Me.lblModified7.Visible = False
        '
        'lblModified8
        '
        Me.lblModified8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified8.Location = New System.Drawing.Point(986, 197)
        Me.lblModified8.Name = "lblModified8"
        Me.lblModified8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified8.Size = New System.Drawing.Size(102, 22)
        Me.lblModified8.TabIndex = 28
        Me.lblModified8.Tag = "8"
        Me.lblModified8.Text = "Date"
        Me.lblModified8.Visible = False
        '
        'lblModified9
        '
        Me.lblModified9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified9.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified9.Location = New System.Drawing.Point(986, 217)
        Me.lblModified9.Name = "lblModified9"
        Me.lblModified9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified9.Size = New System.Drawing.Size(102, 22)
        Me.lblModified9.TabIndex = 27
        Me.lblModified9.Tag = "9"
        Me.lblModified9.Text = "Date"
        Me.lblModified9.Visible = False
        '
        'lblModified10
        '
        Me.lblModified10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified10.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified10.Location = New System.Drawing.Point(986, 236)
        Me.lblModified10.Name = "lblModified10"
        Me.lblModified10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified10.Size = New System.Drawing.Size(102, 22)
        Me.lblModified10.TabIndex = 26
        Me.lblModified10.Tag = "10"
        Me.lblModified10.Text = "Date"
        Me.lblModified10.Visible = False
        '
        'lblModified11
        '
        Me.lblModified11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified11.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified11.Location = New System.Drawing.Point(986, 256)
        Me.lblModified11.Name = "lblModified11"
        Me.lblModified11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified11.Size = New System.Drawing.Size(102, 22)
        Me.lblModified11.TabIndex = 25
        Me.lblModified11.Tag = "11"
        Me.lblModified11.Text = "Date"
        Me.lblModified11.Visible = False
        '
        'lblModified12
        '
        Me.lblModified12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified12.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified12.Location = New System.Drawing.Point(986, 276)
        Me.lblModified12.Name = "lblModified12"
        Me.lblModified12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified12.Size = New System.Drawing.Size(102, 22)
        Me.lblModified12.TabIndex = 24
        Me.lblModified12.Tag = "12"
        Me.lblModified12.Text = "Date"
        Me.lblModified12.Visible = False
        '
        'lblModified13
        '
        Me.lblModified13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified13.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified13.Location = New System.Drawing.Point(986, 295)
        Me.lblModified13.Name = "lblModified13"
        Me.lblModified13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified13.Size = New System.Drawing.Size(102, 23)
        Me.lblModified13.TabIndex = 23
        Me.lblModified13.Tag = "13"
        Me.lblModified13.Text = "Date"
        Me.lblModified13.Visible = False
        '
        'lblModified14
        '
        Me.lblModified14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified14.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified14.Location = New System.Drawing.Point(986, 315)
        Me.lblModified14.Name = "lblModified14"
        Me.lblModified14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified14.Size = New System.Drawing.Size(102, 22)
        Me.lblModified14.TabIndex = 22
        Me.lblModified14.Tag = "14"
        Me.lblModified14.Text = "Date"
        Me.lblModified14.Visible = False
        '
        'lblModified15
        '
        Me.lblModified15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified15.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified15.Location = New System.Drawing.Point(986, 335)
        Me.lblModified15.Name = "lblModified15"
        Me.lblModified15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified15.Size = New System.Drawing.Size(102, 22)
        Me.lblModified15.TabIndex = 21
        Me.lblModified15.Tag = "15"
        Me.lblModified15.Text = "Date"
        Me.lblModified15.Visible = False
        '
        'lblModified16
        '
        Me.lblModified16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified16.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified16.Location = New System.Drawing.Point(986, 354)
        Me.lblModified16.Name = "lblModified16"
        Me.lblModified16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified16.Size = New System.Drawing.Size(102, 23)
        Me.lblModified16.TabIndex = 20
        Me.lblModified16.Tag = "16"
        Me.lblModified16.Text = "Date"
        Me.lblModified16.Visible = False
        '
        'lblModified17
        '
        Me.lblModified17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified17.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified17.Location = New System.Drawing.Point(986, 374)
        Me.lblModified17.Name = "lblModified17"
        Me.lblModified17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified17.Size = New System.Drawing.Size(102, 22)
        Me.lblModified17.TabIndex = 19
        Me.lblModified17.Tag = "17"
        Me.lblModified17.Text = "Date"
        Me.lblModified17.Visible = False
        '
        'lblModified18
        '
        Me.lblModified18.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified18.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified18.Location = New System.Drawing.Point(986, 394)
        Me.lblModified18.Name = "lblModified18"
        Me.lblModified18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified18.Size = New System.Drawing.Size(102, 22)
        Me.lblModified18.TabIndex = 18
        Me.lblModified18.Tag = "18"
        Me.lblModified18.Text = "Date"
        Me.lblModified18.Visible = False
        '
        'lblModified19
        '
        Me.lblModified19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified19.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified19.Location = New System.Drawing.Point(986, 414)
        Me.lblModified19.Name = "lblModified19"
        Me.lblModified19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified19.Size = New System.Drawing.Size(102, 22)
        Me.lblModified19.TabIndex = 17
        Me.lblModified19.Tag = "19"
        Me.lblModified19.Text = "Date"
        Me.lblModified19.Visible = False
        '
        'lblModified20
        '
        Me.lblModified20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified20.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified20.Location = New System.Drawing.Point(986, 433)
        Me.lblModified20.Name = "lblModified20"
        Me.lblModified20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified20.Size = New System.Drawing.Size(102, 22)
        Me.lblModified20.TabIndex = 16
        Me.lblModified20.Tag = "20"
        Me.lblModified20.Text = "Date"
        Me.lblModified20.Visible = False
        '
        'lblModified21
        '
        Me.lblModified21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified21.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified21.Location = New System.Drawing.Point(986, 453)
        Me.lblModified21.Name = "lblModified21"
        Me.lblModified21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified21.Size = New System.Drawing.Size(102, 22)
        Me.lblModified21.TabIndex = 15
        Me.lblModified21.Tag = "21"
        Me.lblModified21.Text = "Date"
        Me.lblModified21.Visible = False
        '
        'lblModified22
        '
        Me.lblModified22.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified22.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified22.Location = New System.Drawing.Point(986, 473)
        Me.lblModified22.Name = "lblModified22"
        Me.lblModified22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified22.Size = New System.Drawing.Size(102, 22)
        Me.lblModified22.TabIndex = 14
        Me.lblModified22.Tag = "22"
        Me.lblModified22.Text = "Date"
        Me.lblModified22.Visible = False
        '
        'lblModified23
        '
        Me.lblModified23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified23.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified23.Location = New System.Drawing.Point(986, 492)
        Me.lblModified23.Name = "lblModified23"
        Me.lblModified23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified23.Size = New System.Drawing.Size(102, 22)
        Me.lblModified23.TabIndex = 13
        Me.lblModified23.Tag = "23"
        Me.lblModified23.Text = "Date"
        Me.lblModified23.Visible = False
        '
        'lblModified24
        '
        Me.lblModified24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified24.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified24.Location = New System.Drawing.Point(986, 512)
        Me.lblModified24.Name = "lblModified24"
        Me.lblModified24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified24.Size = New System.Drawing.Size(102, 22)
        Me.lblModified24.TabIndex = 12
        Me.lblModified24.Tag = "24"
        Me.lblModified24.Text = "Date"
        Me.lblModified24.Visible = False
        '
        'lblModified25
        '
        Me.lblModified25.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified25.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified25.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified25.Location = New System.Drawing.Point(986, 532)
        Me.lblModified25.Name = "lblModified25"
        Me.lblModified25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified25.Size = New System.Drawing.Size(102, 22)
        Me.lblModified25.TabIndex = 11
        Me.lblModified25.Tag = "25"
        Me.lblModified25.Text = "Date"
        Me.lblModified25.Visible = False
        '
        'lblModified26
        '
        Me.lblModified26.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified26.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified26.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified26.Location = New System.Drawing.Point(986, 551)
        Me.lblModified26.Name = "lblModified26"
        Me.lblModified26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified26.Size = New System.Drawing.Size(102, 23)
        Me.lblModified26.TabIndex = 10
        Me.lblModified26.Tag = "26"
        Me.lblModified26.Text = "Date"
        Me.lblModified26.Visible = False
        '
        'fraNoQuote
        '
        Me.fraNoQuote.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraNoQuote.Controls.Add(Me.lblNoQuote)
        Me.fraNoQuote.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraNoQuote.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraNoQuote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraNoQuote.Location = New System.Drawing.Point(146, 118)
        Me.fraNoQuote.Name = "fraNoQuote"
        Me.fraNoQuote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraNoQuote.Size = New System.Drawing.Size(638, 79)
        Me.fraNoQuote.TabIndex = 200
        Me.fraNoQuote.Tag = "7"
        Me.fraNoQuote.Visible = False
        '
        'lblNoQuote
        '
        Me.lblNoQuote.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblNoQuote.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNoQuote.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoQuote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNoQuote.Location = New System.Drawing.Point(22, 30)
        Me.lblNoQuote.Name = "lblNoQuote"
        Me.lblNoQuote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNoQuote.Size = New System.Drawing.Size(595, 30)
        Me.lblNoQuote.TabIndex = 201
        Me.lblNoQuote.Text = "No EVROVEL-TOWER® case found in the working directory."
        '
        'lblFile2
        '
        Me.lblFile2.BackColor = System.Drawing.Color.White
        Me.lblFile2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile2.Location = New System.Drawing.Point(11, 79)
        Me.lblFile2.Name = "lblFile2"
        Me.lblFile2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile2.Size = New System.Drawing.Size(214, 22)
        Me.lblFile2.TabIndex = 197
        Me.lblFile2.Tag = "2"
        Me.lblFile2.Text = "Quote"
        Me.lblFile2.Visible = False
        '
        'lblFile3
        '
        Me.lblFile3.BackColor = System.Drawing.SystemColors.Window
        Me.lblFile3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile3.Location = New System.Drawing.Point(11, 98)
        Me.lblFile3.Name = "lblFile3"
        Me.lblFile3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile3.Size = New System.Drawing.Size(214, 23)
        Me.lblFile3.TabIndex = 196
        Me.lblFile3.Tag = "3"
        Me.lblFile3.Text = "Quote"
        Me.lblFile3.Visible = False
        '
        'lblFile4
        '
        Me.lblFile4.BackColor = System.Drawing.SystemColors.Window
        Me.lblFile4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile4.Location = New System.Drawing.Point(11, 118)
        Me.lblFile4.Name = "lblFile4"
        Me.lblFile4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile4.Size = New System.Drawing.Size(214, 22)
        Me.lblFile4.TabIndex = 195
        Me.lblFile4.Tag = "4"
        Me.lblFile4.Text = "Quote"
        Me.lblFile4.Visible = False
        '
        'lblFile5
        '
        Me.lblFile5.BackColor = System.Drawing.SystemColors.Window
        Me.lblFile5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile5.Location = New System.Drawing.Point(11, 138)
        Me.lblFile5.Name = "lblFile5"
        Me.lblFile5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile5.Size = New System.Drawing.Size(214, 22)
        Me.lblFile5.TabIndex = 194
        Me.lblFile5.Tag = "5"
        Me.lblFile5.Text = "Quote"
        Me.lblFile5.Visible = False
        '
        'lblFile6
        '
        Me.lblFile6.BackColor = System.Drawing.SystemColors.Window
        Me.lblFile6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile6.Location = New System.Drawing.Point(11, 158)
        Me.lblFile6.Name = "lblFile6"
        Me.lblFile6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile6.Size = New System.Drawing.Size(214, 22)
        Me.lblFile6.TabIndex = 193
        Me.lblFile6.Tag = "6"
        Me.lblFile6.Text = "Quote"
        Me.lblFile6.Visible = False
        '
        'lblFile7
        '
        Me.lblFile7.BackColor = System.Drawing.SystemColors.Window
        Me.lblFile7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile7.Location = New System.Drawing.Point(11, 177)
        Me.lblFile7.Name = "lblFile7"
        Me.lblFile7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile7.Size = New System.Drawing.Size(214, 22)
        Me.lblFile7.TabIndex = 192
        Me.lblFile7.Tag = "7"
        Me.lblFile7.Text = "Quote"
        Me.lblFile7.Visible = False
        '
        'lblFile8
        '
        Me.lblFile8.BackColor = System.Drawing.SystemColors.Window
        Me.lblFile8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile8.Location = New System.Drawing.Point(11, 197)
        Me.lblFile8.Name = "lblFile8"
        Me.lblFile8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile8.Size = New System.Drawing.Size(214, 22)
        Me.lblFile8.TabIndex = 191
        Me.lblFile8.Tag = "8"
        Me.lblFile8.Text = "Quote"
        Me.lblFile8.Visible = False
        '
        'lblFile9
        '
        Me.lblFile9.BackColor = System.Drawing.SystemColors.Window
        Me.lblFile9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile9.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile9.Location = New System.Drawing.Point(11, 217)
        Me.lblFile9.Name = "lblFile9"
        Me.lblFile9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile9.Size = New System.Drawing.Size(214, 22)
        Me.lblFile9.TabIndex = 190
        Me.lblFile9.Tag = "9"
        Me.lblFile9.Text = "Quote"
        Me.lblFile9.Visible = False
        '
        'lblFile10
        '
        Me.lblFile10.BackColor = System.Drawing.SystemColors.Window
        Me.lblFile10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile10.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile10.Location = New System.Drawing.Point(11, 236)
        Me.lblFile10.Name = "lblFile10"
        Me.lblFile10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile10.Size = New System.Drawing.Size(214, 22)
        Me.lblFile10.TabIndex = 189
        Me.lblFile10.Tag = "10"
        Me.lblFile10.Text = "Quote"
        Me.lblFile10.Visible = False
        '
        'lblFile11
        '
        Me.lblFile11.BackColor = System.Drawing.SystemColors.Window
        Me.lblFile11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile11.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile11.Location = New System.Drawing.Point(11, 256)
        Me.lblFile11.Name = "lblFile11"
        Me.lblFile11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile11.Size = New System.Drawing.Size(214, 22)
        Me.lblFile11.TabIndex = 188
        Me.lblFile11.Tag = "11"
        Me.lblFile11.Text = "Quote"
        Me.lblFile11.Visible = False
        '
        'lblFile12
        '
        Me.lblFile12.BackColor = System.Drawing.SystemColors.Window
        Me.lblFile12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile12.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile12.Location = New System.Drawing.Point(11, 276)
        Me.lblFile12.Name = "lblFile12"
        Me.lblFile12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile12.Size = New System.Drawing.Size(214, 22)
        Me.lblFile12.TabIndex = 187
        Me.lblFile12.Tag = "12"
        Me.lblFile12.Text = "Quote"
        Me.lblFile12.Visible = False
        '
        'lblFile13
        '
        Me.lblFile13.BackColor = System.Drawing.SystemColors.Window
        Me.lblFile13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile13.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile13.Location = New System.Drawing.Point(11, 295)
        Me.lblFile13.Name = "lblFile13"
        Me.lblFile13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile13.Size = New System.Drawing.Size(214, 23)
        Me.lblFile13.TabIndex = 186
        Me.lblFile13.Tag = "13"
        Me.lblFile13.Text = "Quote"
        Me.lblFile13.Visible = False
        '
        'lblFile14
        '
        Me.lblFile14.BackColor = System.Drawing.SystemColors.Window
        Me.lblFile14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile14.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile14.Location = New System.Drawing.Point(11, 315)
        Me.lblFile14.Name = "lblFile14"
        Me.lblFile14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile14.Size = New System.Drawing.Size(214, 22)
        Me.lblFile14.TabIndex = 185
        Me.lblFile14.Tag = "14"
        Me.lblFile14.Text = "Quote"
        Me.lblFile14.Visible = False
        '
        'lblFile15
        '
        Me.lblFile15.BackColor = System.Drawing.SystemColors.Window
        Me.lblFile15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile15.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile15.Location = New System.Drawing.Point(11, 335)
        Me.lblFile15.Name = "lblFile15"
        Me.lblFile15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile15.Size = New System.Drawing.Size(214, 22)
        Me.lblFile15.TabIndex = 184
        Me.lblFile15.Tag = "15"
        Me.lblFile15.Text = "Quote"
        Me.lblFile15.Visible = False
        '
        'lblFile16
        '
        Me.lblFile16.BackColor = System.Drawing.SystemColors.Window
        Me.lblFile16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile16.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile16.Location = New System.Drawing.Point(11, 354)
        Me.lblFile16.Name = "lblFile16"
        Me.lblFile16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile16.Size = New System.Drawing.Size(214, 23)
        Me.lblFile16.TabIndex = 183
        Me.lblFile16.Tag = "16"
        Me.lblFile16.Text = "Quote"
        Me.lblFile16.Visible = False
        '
        'lblFile17
        '
        Me.lblFile17.BackColor = System.Drawing.SystemColors.Window
        Me.lblFile17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile17.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile17.Location = New System.Drawing.Point(11, 374)
        Me.lblFile17.Name = "lblFile17"
        Me.lblFile17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile17.Size = New System.Drawing.Size(214, 22)
        Me.lblFile17.TabIndex = 182
        Me.lblFile17.Tag = "17"
        Me.lblFile17.Text = "Quote"
        Me.lblFile17.Visible = False
        '
        'lblFile18
        '
        Me.lblFile18.BackColor = System.Drawing.SystemColors.Window
        Me.lblFile18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile18.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile18.Location = New System.Drawing.Point(11, 394)
        Me.lblFile18.Name = "lblFile18"
        Me.lblFile18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile18.Size = New System.Drawing.Size(214, 22)
        Me.lblFile18.TabIndex = 181
        Me.lblFile18.Tag = "18"
        Me.lblFile18.Text = "Quote"
        Me.lblFile18.Visible = False
        '
        'lblFile19
        '
        Me.lblFile19.BackColor = System.Drawing.SystemColors.Window
        Me.lblFile19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile19.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile19.Location = New System.Drawing.Point(11, 414)
        Me.lblFile19.Name = "lblFile19"
        Me.lblFile19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile19.Size = New System.Drawing.Size(214, 22)
        Me.lblFile19.TabIndex = 180
        Me.lblFile19.Tag = "19"
        Me.lblFile19.Text = "Quote"
        Me.lblFile19.Visible = False
        '
        'lblFile20
        '
        Me.lblFile20.BackColor = System.Drawing.SystemColors.Window
        Me.lblFile20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile20.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile20.Location = New System.Drawing.Point(11, 433)
        Me.lblFile20.Name = "lblFile20"
        Me.lblFile20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile20.Size = New System.Drawing.Size(214, 22)
        Me.lblFile20.TabIndex = 179
        Me.lblFile20.Tag = "20"
        Me.lblFile20.Text = "Quote"
        Me.lblFile20.Visible = False
        '
        'lblFile21
        '
        Me.lblFile21.BackColor = System.Drawing.SystemColors.Window
        Me.lblFile21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile21.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile21.Location = New System.Drawing.Point(11, 453)
        Me.lblFile21.Name = "lblFile21"
        Me.lblFile21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile21.Size = New System.Drawing.Size(214, 22)
        Me.lblFile21.TabIndex = 178
        Me.lblFile21.Tag = "21"
        Me.lblFile21.Text = "Quote"
        Me.lblFile21.Visible = False
        '
        'lblFile22
        '
        Me.lblFile22.BackColor = System.Drawing.SystemColors.Window
        Me.lblFile22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile22.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile22.Location = New System.Drawing.Point(11, 473)
        Me.lblFile22.Name = "lblFile22"
        Me.lblFile22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile22.Size = New System.Drawing.Size(214, 22)
        Me.lblFile22.TabIndex = 177
        Me.lblFile22.Tag = "22"
        Me.lblFile22.Text = "Quote"
        Me.lblFile22.Visible = False
        '
        'lblFile23
        '
        Me.lblFile23.BackColor = System.Drawing.SystemColors.Window
        Me.lblFile23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile23.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile23.Location = New System.Drawing.Point(11, 492)
        Me.lblFile23.Name = "lblFile23"
        Me.lblFile23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile23.Size = New System.Drawing.Size(214, 22)
        Me.lblFile23.TabIndex = 176
        Me.lblFile23.Tag = "23"
        Me.lblFile23.Text = "Quote"
        Me.lblFile23.Visible = False
        '
        'lblFile24
        '
        Me.lblFile24.BackColor = System.Drawing.SystemColors.Window
        Me.lblFile24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile24.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile24.Location = New System.Drawing.Point(11, 512)
        Me.lblFile24.Name = "lblFile24"
        Me.lblFile24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile24.Size = New System.Drawing.Size(214, 22)
        Me.lblFile24.TabIndex = 175
        Me.lblFile24.Tag = "24"
        Me.lblFile24.Text = "Quote"
        Me.lblFile24.Visible = False
        '
        'lblFile25
        '
        Me.lblFile25.BackColor = System.Drawing.SystemColors.Window
        Me.lblFile25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile25.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile25.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile25.Location = New System.Drawing.Point(11, 532)
        Me.lblFile25.Name = "lblFile25"
        Me.lblFile25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile25.Size = New System.Drawing.Size(214, 22)
        Me.lblFile25.TabIndex = 174
        Me.lblFile25.Tag = "25"
        Me.lblFile25.Text = "Quote"
        Me.lblFile25.Visible = False
        '
        'lblFile26
        '
        Me.lblFile26.BackColor = System.Drawing.SystemColors.Window
        Me.lblFile26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile26.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile26.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFile26.Location = New System.Drawing.Point(11, 551)
        Me.lblFile26.Name = "lblFile26"
        Me.lblFile26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile26.Size = New System.Drawing.Size(214, 23)
        Me.lblFile26.TabIndex = 173
        Me.lblFile26.Tag = "26"
        Me.lblFile26.Text = "Quote"
        Me.lblFile26.Visible = False
        '
        'txtOptions
        '
        Me.txtOptions.Location = New System.Drawing.Point(157, 0)
        Me.txtOptions.Name = "txtOptions"
        Me.txtOptions.Size = New System.Drawing.Size(3, 2)
        Me.txtOptions.TabIndex = 231
        '
        'mnuNewCase
        '
        Me.mnuNewCase.Index = 0
        Me.mnuNewCase.Text = "&New Case"
        '
        '_mnuFile_2
        '
        Me._mnuFile_2.Index = 1
        Me._mnuFile_2.Text = "-"
        '
        'mnuImport
        '
        Me.mnuImport.Index = 2
        Me.mnuImport.Text = "&Import File"
        '
        '_mnuFile_4
        '
        Me._mnuFile_4.Index = 4
        Me._mnuFile_4.Text = "-"
        '
        'mnuProperty
        '
        Me.mnuProperty.Index = 6
        Me.mnuProperty.Text = "&Property"
        Me.mnuProperty.Visible = False
        '
        'mnuExit
        '
        Me.mnuExit.Index = 7
        Me.mnuExit.Text = "E&xit"
        '
        'mnuHelpContents
        '
        Me.mnuHelpContents.Index = 0
        Me.mnuHelpContents.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.mnuHelpContents.Text = "&Contents"
        '
        '_mnuHelp_2
        '
        Me._mnuHelp_2.Index = 1
        Me._mnuHelp_2.Text = "-"
        '
        'mnuOffices
        '
        Me.mnuOffices.Index = 3
        Me.mnuOffices.Text = "&Regional Sales Offices"
        '
        'mnuAssistance
        '
        Me.mnuAssistance.Index = 4
        Me.mnuAssistance.Text = "&Technical Assistance"
        '
        '_mnuHelp_5
        '
        Me._mnuHelp_5.Index = 6
        Me._mnuHelp_5.Text = "-"
        '
        'mnuAbout
        '
        Me.mnuAbout.Index = 7
        Me.mnuAbout.Text = "&About EVROVEL-TOWER® Software v 5.4"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileMain, Me.mnuPreferences, Me.mnuOptionMain, Me.mnuHelpMain})
        '
        'mnuFileMain
        '
        Me.mnuFileMain.Index = 0
        Me.mnuFileMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNewCase, Me._mnuFile_2, Me.mnuImport, Me.mnuImportGenericFile, Me._mnuFile_4, Me.mnuImportSimFile, Me.mnuProperty, Me.mnuExit})
        Me.mnuFileMain.Text = "&File"
        '
        'mnuImportGenericFile
        '
        Me.mnuImportGenericFile.Index = 3
        Me.mnuImportGenericFile.Text = "Import Generic File"
        Me.mnuImportGenericFile.Visible = False
        '
        'mnuImportSimFile
        '
        Me.mnuImportSimFile.Index = 5
        Me.mnuImportSimFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPROII, Me.mnuAspen})
        Me.mnuImportSimFile.Text = "Import &Simulation Output"
        '
        'mnuPROII
        '
        Me.mnuPROII.Index = 0
        Me.mnuPROII.Text = "PRO/II®"
        '
        'mnuAspen
        '
        Me.mnuAspen.Index = 1
        Me.mnuAspen.Text = "Aspen®"
        '
        'mnuPreferences
        '
        Me.mnuPreferences.Index = 1
        Me.mnuPreferences.Text = "&Preferences"
        '
        'mnuOptionMain
        '
        Me.mnuOptionMain.Index = 2
        Me.mnuOptionMain.Text = "&Option"
        Me.mnuOptionMain.Visible = False
        '
        'mnuHelpMain
        '
        Me.mnuHelpMain.Index = 3
        Me.mnuHelpMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpContents, Me._mnuHelp_2, Me.mnuKGWebSite, Me.mnuOffices, Me.mnuAssistance, Me.mnuSchool, Me._mnuHelp_5, Me.mnuAbout, Me.MenuItem1, Me.mnuLicense})
        Me.mnuHelpMain.Text = "&Help"
        '
        'mnuKGWebSite
        '
        Me.mnuKGWebSite.Index = 2
        Me.mnuKGWebSite.Text = "www.vendor-site.example"
        '
        'mnuSchool
        '
        Me.mnuSchool.Index = 5
        Me.mnuSchool.Text = "&Mass Transfer School"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 8
        Me.MenuItem1.Text = "-"
        '
        'mnuLicense
        '
        Me.mnuLicense.Index = 9
        Me.mnuLicense.Text = "&License Agreement"
        '
        'cmnuOption
        '
        Me.cmnuOption.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuLoad, Me.MenuItem2, Me.cmnuDelete})
        '
        'cmnuLoad
        '
        Me.cmnuLoad.Index = 0
        Me.cmnuLoad.Text = "Load"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        '
        'cmnuDelete
        '
        Me.cmnuDelete.Index = 2
        Me.cmnuDelete.Text = "Delete"
        '
        'cmnuSimTwr
        '
        Me.cmnuSimTwr.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.MenuItem8, Me.MenuItem9, Me.MenuItem10, Me.MenuItem11, Me.MenuItem12, Me.MenuItem13, Me.MenuItem14, Me.MenuItem15, Me.MenuItem16, Me.MenuItem17, Me.MenuItem18, Me.MenuItem19, Me.MenuItem20, Me.MenuItem21, Me.MenuItem22})
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 0
        Me.MenuItem3.Text = "Twr1"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.Text = "Twr2"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 2
        Me.MenuItem5.Text = "Twr3"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 3
        Me.MenuItem6.Text = "Twr4"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 4
        Me.MenuItem7.Text = "Twr5"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 5
        Me.MenuItem8.Text = "Twr6"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 6
        Me.MenuItem9.Text = "Twr7"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 7
        Me.MenuItem10.Text = "Twr8"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 8
        Me.MenuItem11.Text = "Twr9"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 9
        Me.MenuItem12.Text = "Twr10"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 10
        Me.MenuItem13.Text = "Twr11"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 11
        Me.MenuItem14.Text = "Twr12"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 12
        Me.MenuItem15.Text = "Twr13"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 13
        Me.MenuItem16.Text = "Twr14"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 14
        Me.MenuItem17.Text = "Twr15"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 15
        Me.MenuItem18.Text = "Twr16"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 16
        Me.MenuItem19.Text = "Twr17"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 17
        Me.MenuItem20.Text = "Twr18"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 18
        Me.MenuItem21.Text = "Twr19"
        '
        'MenuItem22
        '
        Me.MenuItem22.Index = 19
        Me.MenuItem22.Text = "Twr20"
        '
        'cmnuSimSections
        '
        Me.cmnuSimSections.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem23, Me.MenuItem24, Me.MenuItem25, Me.MenuItem26, Me.MenuItem27, Me.MenuItem28, Me.MenuItem29, Me.MenuItem30, Me.MenuItem31, Me.MenuItem32, Me.MenuItem33, Me.MenuItem34, Me.MenuItem35, Me.MenuItem36, Me.MenuItem37, Me.MenuItem38, Me.MenuItem39, Me.MenuItem40, Me.MenuItem41, Me.MenuItem42, Me.MenuItem43, Me.MenuItem44, Me.MenuItem45, Me.MenuItem46, Me.MenuItem47, Me.MenuItem48, Me.MenuItem49, Me.MenuItem50, Me.MenuItem51, Me.MenuItem52})
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 0
        Me.MenuItem23.Text = "S1"
        '
        'MenuItem24
        '
        Me.MenuItem24.Index = 1
        Me.MenuItem24.Text = "S2"
        '
        'MenuItem25
        '
        Me.MenuItem25.Index = 2
        Me.MenuItem25.Text = "S3"
        '
        'MenuItem26
        '
        Me.MenuItem26.Index = 3
        Me.MenuItem26.Text = "S4"
        '
        'MenuItem27
        '
        Me.MenuItem27.Index = 4
        Me.MenuItem27.Text = "S5"
        '
        'MenuItem28
        '
        Me.MenuItem28.Index = 5
        Me.MenuItem28.Text = "S6"
        '
        'MenuItem29
        '
        Me.MenuItem29.Index = 6
        Me.MenuItem29.Text = "S7"
        '
        'MenuItem30
        '
        Me.MenuItem30.Index = 7
        Me.MenuItem30.Text = "S8"
        '
        'MenuItem31
        '
        Me.MenuItem31.Index = 8
        Me.MenuItem31.Text = "S9"
        '
        'MenuItem32
        '
        Me.MenuItem32.Index = 9
        Me.MenuItem32.Text = "S10"
        '
        'MenuItem33
        '
        Me.MenuItem33.Index = 10
        Me.MenuItem33.Text = "S11"
        '
        'MenuItem34
        '
        Me.MenuItem34.Index = 11
        Me.MenuItem34.Text = "S12"
        '
        'MenuItem35
        '
        Me.MenuItem35.Index = 12
        Me.MenuItem35.Text = "S13"
        '
        'MenuItem36
        '
        Me.MenuItem36.Index = 13
        Me.MenuItem36.Text = "S14"
        '
        'MenuItem37
        '
        Me.MenuItem37.Index = 14
        Me.MenuItem37.Text = "S15"
        '
        'MenuItem38
        '
        Me.MenuItem38.Index = 15
        Me.MenuItem38.Text = "S16"
        '
        'MenuItem39
        '
        Me.MenuItem39.Index = 16
        Me.MenuItem39.Text = "S17"
        '
        'MenuItem40
        '
        Me.MenuItem40.Index = 17
        Me.MenuItem40.Text = "S18"
        '
        'MenuItem41
        '
        Me.MenuItem41.Index = 18
        Me.MenuItem41.Text = "S19"
        '
        'MenuItem42
        '
        Me.MenuItem42.Index = 19
        Me.MenuItem42.Text = "S20"
        '
        'MenuItem43
        '
        Me.MenuItem43.Index = 20
        Me.MenuItem43.Text = "S21"
        '
        'MenuItem44
        '
        Me.MenuItem44.Index = 21
        Me.MenuItem44.Text = "S22"
        '
        'MenuItem45
        '
        Me.MenuItem45.Index = 22
        Me.MenuItem45.Text = "S23"
        '
        'MenuItem46
        '
        Me.MenuItem46.Index = 23
        Me.MenuItem46.Text = "S24"
        '
        'MenuItem47
        '
        Me.MenuItem47.Index = 24
        Me.MenuItem47.Text = "S25"
        '
        'MenuItem48
        '
        Me.MenuItem48.Index = 25
        Me.MenuItem48.Text = "S26"
        '
        'MenuItem49
        '
        Me.MenuItem49.Index = 26
        Me.MenuItem49.Text = "S27"
        '
        'MenuItem50
        '
        Me.MenuItem50.Index = 27
        Me.MenuItem50.Text = "S28"
        '
        'MenuItem51
        '
        Me.MenuItem51.Index = 28
        Me.MenuItem51.Text = "S29"
        '
        'MenuItem52
        '
        Me.MenuItem52.Index = 29
        Me.MenuItem52.Text = "S30"
        '
        'frmQuotes
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 16)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(802, 512)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(74, 23)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmQuotes"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "EVROVEL-TOWER® Software v 5.4"
        Me.Frame1.ResumeLayout(False)
        Me.fraNoQuote.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
