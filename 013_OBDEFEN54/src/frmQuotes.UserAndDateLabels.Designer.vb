Partial Class frmQuotes
	Inherits frmQuotesBase

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        '
        'lblCase9
        '
        Me.lblCase9.TabIndex = 108
        Me.lblCase9.Tag = "9"
        Me.lblCase9.Text = "Case"
        Me.lblCase9.Visible = False
        '
        'lblCase10
        '
        Me.lblCase10.BackColor = System.Drawing.Color.White
        Me.lblCase10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase10.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase10.Location = New System.Drawing.Point(582, 236)
        Me.lblCase10.Name = "lblCase10"
        Me.lblCase10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase10.Size = New System.Drawing.Size(181, 22)
        Me.lblCase10.TabIndex = 107
        Me.lblCase10.Tag = "10"
        Me.lblCase10.Text = "Case"
        Me.lblCase10.Visible = False
        '
        'lblCase11
        '
        Me.lblCase11.BackColor = System.Drawing.Color.White
        Me.lblCase11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase11.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase11.Location = New System.Drawing.Point(582, 256)
        Me.lblCase11.Name = "lblCase11"
        Me.lblCase11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase11.Size = New System.Drawing.Size(181, 22)
        Me.lblCase11.TabIndex = 106
        Me.lblCase11.Tag = "11"
        Me.lblCase11.Text = "Case"
        Me.lblCase11.Visible = False
        '
        'lblCase12
        '
        Me.lblCase12.BackColor = System.Drawing.Color.White
        Me.lblCase12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase12.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase12.Location = New System.Drawing.Point(582, 276)
        Me.lblCase12.Name = "lblCase12"
        Me.lblCase12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase12.Size = New System.Drawing.Size(181, 22)
        Me.lblCase12.TabIndex = 105
        Me.lblCase12.Tag = "12"
        Me.lblCase12.Text = "Case"
        Me.lblCase12.Visible = False
        '
        'lblCase13
        '
        Me.lblCase13.BackColor = System.Drawing.Color.White
        Me.lblCase13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase13.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase13.Location = New System.Drawing.Point(582, 295)
        Me.lblCase13.Name = "lblCase13"
        Me.lblCase13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase13.Size = New System.Drawing.Size(181, 23)
        Me.lblCase13.TabIndex = 104
        Me.lblCase13.Tag = "13"
        Me.lblCase13.Text = "Case"
        Me.lblCase13.Visible = False
        '
        'lblCase14
        '
        Me.lblCase14.BackColor = System.Drawing.Color.White
        Me.lblCase14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase14.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase14.Location = New System.Drawing.Point(582, 315)
        Me.lblCase14.Name = "lblCase14"
        Me.lblCase14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase14.Size = New System.Drawing.Size(181, 22)
        Me.lblCase14.TabIndex = 103
        Me.lblCase14.Tag = "14"
        Me.lblCase14.Text = "Case"
        Me.lblCase14.Visible = False
        '
        'lblCase15
        '
        Me.lblCase15.BackColor = System.Drawing.Color.White
        Me.lblCase15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase15.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase15.Location = New System.Drawing.Point(582, 335)
        Me.lblCase15.Name = "lblCase15"
        Me.lblCase15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase15.Size = New System.Drawing.Size(181, 22)
        Me.lblCase15.TabIndex = 102
        Me.lblCase15.Tag = "15"
        Me.lblCase15.Text = "Case"
        Me.lblCase15.Visible = False
        '
        'lblCase16
        '
        Me.lblCase16.BackColor = System.Drawing.Color.White
        Me.lblCase16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase16.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase16.Location = New System.Drawing.Point(582, 354)
        Me.lblCase16.Name = "lblCase16"
        Me.lblCase16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase16.Size = New System.Drawing.Size(181, 23)
        Me.lblCase16.TabIndex = 101
        Me.lblCase16.Tag = "16"
        Me.lblCase16.Text = "Case"
        Me.lblCase16.Visible = False
        '
        'lblCase17
        '
        Me.lblCase17.BackColor = System.Drawing.Color.White
        Me.lblCase17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase17.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase17.Location = New System.Drawing.Point(582, 374)
        Me.lblCase17.Name = "lblCase17"
        Me.lblCase17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase17.Size = New System.Drawing.Size(181, 22)
        Me.lblCase17.TabIndex = 100
        Me.lblCase17.Tag = "17"
        Me.lblCase17.Text = "Case"
        Me.lblCase17.Visible = False
        '
        'lblCase18
        '
        Me.lblCase18.BackColor = System.Drawing.Color.White
        Me.lblCase18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase18.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase18.Location = New System.Drawing.Point(582, 394)
        Me.lblCase18.Name = "lblCase18"
        Me.lblCase18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase18.Size = New System.Drawing.Size(181, 22)
        Me.lblCase18.TabIndex = 99
        Me.lblCase18.Tag = "18"
        Me.lblCase18.Text = "Case"
        Me.lblCase18.Visible = False
        '
        'lblCase19
        '
        Me.lblCase19.BackColor = System.Drawing.Color.White
        Me.lblCase19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase19.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase19.Location = New System.Drawing.Point(582, 414)
        Me.lblCase19.Name = "lblCase19"
        Me.lblCase19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase19.Size = New System.Drawing.Size(181, 22)
        Me.lblCase19.TabIndex = 98
        Me.lblCase19.Tag = "19"
        Me.lblCase19.Text = "Case"
        Me.lblCase19.Visible = False
        '
        'lblCase20
        '
        Me.lblCase20.BackColor = System.Drawing.Color.White
        Me.lblCase20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase20.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase20.Location = New System.Drawing.Point(582, 433)
        Me.lblCase20.Name = "lblCase20"
        Me.lblCase20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase20.Size = New System.Drawing.Size(181, 22)
        Me.lblCase20.TabIndex = 97
        Me.lblCase20.Tag = "20"
        Me.lblCase20.Text = "Case"
        Me.lblCase20.Visible = False
        '
        'lblCase21
        '
        Me.lblCase21.BackColor = System.Drawing.Color.White
        Me.lblCase21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase21.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase21.Location = New System.Drawing.Point(582, 453)
        Me.lblCase21.Name = "lblCase21"
        Me.lblCase21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase21.Size = New System.Drawing.Size(181, 22)
        Me.lblCase21.TabIndex = 96
        Me.lblCase21.Tag = "21"
        Me.lblCase21.Text = "Case"
        Me.lblCase21.Visible = False
        '
        'lblCase22
        '
        Me.lblCase22.BackColor = System.Drawing.Color.White
        Me.lblCase22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase22.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase22.Location = New System.Drawing.Point(582, 473)
        Me.lblCase22.Name = "lblCase22"
        Me.lblCase22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase22.Size = New System.Drawing.Size(181, 22)
        Me.lblCase22.TabIndex = 95
        Me.lblCase22.Tag = "22"
        Me.lblCase22.Text = "Case"
        Me.lblCase22.Visible = False
        '
        'lblCase23
        '
        Me.lblCase23.BackColor = System.Drawing.Color.White
        Me.lblCase23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase23.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase23.Location = New System.Drawing.Point(582, 492)
        Me.lblCase23.Name = "lblCase23"
        Me.lblCase23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase23.Size = New System.Drawing.Size(181, 22)
        Me.lblCase23.TabIndex = 94
        Me.lblCase23.Tag = "23"
        Me.lblCase23.Text = "Case"
        Me.lblCase23.Visible = False
        '
        'lblCase24
        '
        Me.lblCase24.BackColor = System.Drawing.Color.White
        Me.lblCase24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase24.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase24.Location = New System.Drawing.Point(582, 512)
        Me.lblCase24.Name = "lblCase24"
        Me.lblCase24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase24.Size = New System.Drawing.Size(181, 22)
        Me.lblCase24.TabIndex = 93
        Me.lblCase24.Tag = "24"
        Me.lblCase24.Text = "Case"
        Me.lblCase24.Visible = False
        '
        'lblCase25
        '
        Me.lblCase25.BackColor = System.Drawing.Color.White
        Me.lblCase25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase25.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase25.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase25.Location = New System.Drawing.Point(582, 532)
        Me.lblCase25.Name = "lblCase25"
        Me.lblCase25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase25.Size = New System.Drawing.Size(181, 22)
        Me.lblCase25.TabIndex = 92
        Me.lblCase25.Tag = "25"
        Me.lblCase25.Text = "Case"
        Me.lblCase25.Visible = False
        '
        'lblCase26
        '
        Me.lblCase26.BackColor = System.Drawing.Color.White
        Me.lblCase26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCase26.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCase26.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCase26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCase26.Location = New System.Drawing.Point(582, 551)
        Me.lblCase26.Name = "lblCase26"
        Me.lblCase26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCase26.Size = New System.Drawing.Size(181, 23)
        Me.lblCase26.TabIndex = 91
        Me.lblCase26.Tag = "26"
        Me.lblCase26.Text = "Case"
        Me.lblCase26.Visible = False
        '
        'lblUserID0
        '
        Me.lblUserID0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID0.Location = New System.Drawing.Point(806, 39)
        Me.lblUserID0.Name = "lblUserID0"
        Me.lblUserID0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID0.Size = New System.Drawing.Size(80, 23)
        Me.lblUserID0.TabIndex = 90
        Me.lblUserID0.Tag = "0"
        Me.lblUserID0.Text = "By"
        Me.lblUserID0.Visible = False
        '
        'lblUserID1
        '
        Me.lblUserID1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID1.Location = New System.Drawing.Point(806, 59)
        Me.lblUserID1.Name = "lblUserID1"
        Me.lblUserID1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID1.Size = New System.Drawing.Size(80, 22)
        Me.lblUserID1.TabIndex = 89
        Me.lblUserID1.Tag = "1"
        Me.lblUserID1.Text = "By"
        Me.lblUserID1.Visible = False
        '
        'lblUserID2
        '
        Me.lblUserID2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID2.Location = New System.Drawing.Point(806, 79)
        Me.lblUserID2.Name = "lblUserID2"
        Me.lblUserID2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID2.Size = New System.Drawing.Size(80, 22)
        Me.lblUserID2.TabIndex = 88
        Me.lblUserID2.Tag = "2"
        Me.lblUserID2.Text = "By"
        Me.lblUserID2.Visible = False
        '
        'lblUserID3
        '
        Me.lblUserID3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID3.Location = New System.Drawing.Point(806, 98)
        Me.lblUserID3.Name = "lblUserID3"
        Me.lblUserID3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID3.Size = New System.Drawing.Size(80, 23)
        Me.lblUserID3.TabIndex = 87
        Me.lblUserID3.Tag = "3"
        Me.lblUserID3.Text = "By"
        Me.lblUserID3.Visible = False
        '
        'lblUserID4
        '
        Me.lblUserID4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID4.Location = New System.Drawing.Point(806, 118)
        Me.lblUserID4.Name = "lblUserID4"
        Me.lblUserID4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID4.Size = New System.Drawing.Size(80, 22)
        Me.lblUserID4.TabIndex = 86
        Me.lblUserID4.Tag = "4"
        Me.lblUserID4.Text = "By"
        Me.lblUserID4.Visible = False
        '
        'lblUserID5
        '
        Me.lblUserID5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID5.Location = New System.Drawing.Point(806, 138)
        Me.lblUserID5.Name = "lblUserID5"
        Me.lblUserID5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID5.Size = New System.Drawing.Size(80, 22)
        Me.lblUserID5.TabIndex = 85
        Me.lblUserID5.Tag = "5"
        Me.lblUserID5.Text = "By"
        Me.lblUserID5.Visible = False
        '
        'lblUserID6
        '
        Me.lblUserID6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID6.Location = New System.Drawing.Point(806, 158)
        Me.lblUserID6.Name = "lblUserID6"
        Me.lblUserID6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID6.Size = New System.Drawing.Size(80, 22)
        Me.lblUserID6.TabIndex = 84
        Me.lblUserID6.Tag = "6"
        Me.lblUserID6.Text = "By"
        Me.lblUserID6.Visible = False
        '
        'lblUserID7
        '
        Me.lblUserID7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID7.Location = New System.Drawing.Point(806, 177)
        Me.lblUserID7.Name = "lblUserID7"
        Me.lblUserID7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID7.Size = New System.Drawing.Size(80, 22)
        Me.lblUserID7.TabIndex = 83
        Me.lblUserID7.Tag = "7"
        Me.lblUserID7.Text = "By"
        Me.lblUserID7.Visible = False
        '
        'lblUserID8
        '
        Me.lblUserID8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID8.Location = New System.Drawing.Point(806, 197)
        Me.lblUserID8.Name = "lblUserID8"
        Me.lblUserID8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID8.Size = New System.Drawing.Size(80, 22)
        Me.lblUserID8.TabIndex = 82
        Me.lblUserID8.Tag = "8"
        Me.lblUserID8.Text = "By"
        Me.lblUserID8.Visible = False
        '
        'lblUserID9
        '
        Me.lblUserID9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID9.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID9.Location = New System.Drawing.Point(806, 217)
        Me.lblUserID9.Name = "lblUserID9"
        Me.lblUserID9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID9.Size = New System.Drawing.Size(80, 21)
        Me.lblUserID9.TabIndex = 81
        Me.lblUserID9.Tag = "9"
        Me.lblUserID9.Text = "By"
        Me.lblUserID9.Visible = False
        '
        'lblUserID10
        '
        Me.lblUserID10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID10.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID10.Location = New System.Drawing.Point(806, 236)
        Me.lblUserID10.Name = "lblUserID10"
        Me.lblUserID10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID10.Size = New System.Drawing.Size(80, 22)
        Me.lblUserID10.TabIndex = 80
        Me.lblUserID10.Tag = "10"
        Me.lblUserID10.Text = "By"
        Me.lblUserID10.Visible = False
        '
        'lblUserID11
        '
        Me.lblUserID11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID11.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID11.Location = New System.Drawing.Point(806, 256)
        Me.lblUserID11.Name = "lblUserID11"
        Me.lblUserID11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID11.Size = New System.Drawing.Size(80, 22)
        Me.lblUserID11.TabIndex = 79
        Me.lblUserID11.Tag = "11"
        Me.lblUserID11.Text = "By"
        Me.lblUserID11.Visible = False
        '
        'lblUserID12
        '
        Me.lblUserID12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID12.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID12.Location = New System.Drawing.Point(806, 276)
        Me.lblUserID12.Name = "lblUserID12"
        Me.lblUserID12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID12.Size = New System.Drawing.Size(80, 22)
        Me.lblUserID12.TabIndex = 78
        Me.lblUserID12.Tag = "12"
        Me.lblUserID12.Text = "By"
        Me.lblUserID12.Visible = False
        '
        'lblUserID13
        '
        Me.lblUserID13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID13.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID13.Location = New System.Drawing.Point(806, 295)
        Me.lblUserID13.Name = "lblUserID13"
        Me.lblUserID13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID13.Size = New System.Drawing.Size(80, 23)
        Me.lblUserID13.TabIndex = 77
        Me.lblUserID13.Tag = "13"
        Me.lblUserID13.Text = "By"
        Me.lblUserID13.Visible = False
        '
        'lblUserID14
        '
        Me.lblUserID14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID14.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID14.Location = New System.Drawing.Point(806, 315)
        Me.lblUserID14.Name = "lblUserID14"
        Me.lblUserID14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID14.Size = New System.Drawing.Size(80, 22)
        Me.lblUserID14.TabIndex = 76
        Me.lblUserID14.Tag = "14"
        Me.lblUserID14.Text = "By"
        Me.lblUserID14.Visible = False
        '
        'lblUserID15
        '
        Me.lblUserID15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID15.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID15.Location = New System.Drawing.Point(806, 335)
        Me.lblUserID15.Name = "lblUserID15"
        Me.lblUserID15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID15.Size = New System.Drawing.Size(80, 22)
        Me.lblUserID15.TabIndex = 75
        Me.lblUserID15.Tag = "15"
        Me.lblUserID15.Text = "By"
        Me.lblUserID15.Visible = False
        '
        'lblUserID16
        '
        Me.lblUserID16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID16.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID16.Location = New System.Drawing.Point(806, 354)
        Me.lblUserID16.Name = "lblUserID16"
        Me.lblUserID16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID16.Size = New System.Drawing.Size(80, 23)
        Me.lblUserID16.TabIndex = 74
        Me.lblUserID16.Tag = "16"
        Me.lblUserID16.Text = "By"
        Me.lblUserID16.Visible = False
        '
        'lblUserID17
        '
        Me.lblUserID17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID17.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID17.Location = New System.Drawing.Point(806, 374)
        Me.lblUserID17.Name = "lblUserID17"
        Me.lblUserID17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID17.Size = New System.Drawing.Size(80, 22)
        Me.lblUserID17.TabIndex = 73
        Me.lblUserID17.Tag = "17"
        Me.lblUserID17.Text = "By"
        Me.lblUserID17.Visible = False
        '
        'lblUserID18
        '
        Me.lblUserID18.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID18.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID18.Location = New System.Drawing.Point(806, 394)
        Me.lblUserID18.Name = "lblUserID18"
        Me.lblUserID18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID18.Size = New System.Drawing.Size(80, 22)
        Me.lblUserID18.TabIndex = 72
        Me.lblUserID18.Tag = "18"
        Me.lblUserID18.Text = "By"
        Me.lblUserID18.Visible = False
        '
        'lblUserID19
        '
        Me.lblUserID19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID19.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID19.Location = New System.Drawing.Point(806, 414)
        Me.lblUserID19.Name = "lblUserID19"
        Me.lblUserID19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID19.Size = New System.Drawing.Size(80, 22)
        Me.lblUserID19.TabIndex = 71
        Me.lblUserID19.Tag = "19"
        Me.lblUserID19.Text = "By"
        Me.lblUserID19.Visible = False
        '
        'lblUserID20
        '
        Me.lblUserID20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID20.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID20.Location = New System.Drawing.Point(806, 433)
        Me.lblUserID20.Name = "lblUserID20"
        Me.lblUserID20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID20.Size = New System.Drawing.Size(80, 22)
        Me.lblUserID20.TabIndex = 70
        Me.lblUserID20.Tag = "20"
        Me.lblUserID20.Text = "By"
        Me.lblUserID20.Visible = False
        '
        'lblUserID21
        '
        Me.lblUserID21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID21.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID21.Location = New System.Drawing.Point(806, 453)
        Me.lblUserID21.Name = "lblUserID21"
        Me.lblUserID21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID21.Size = New System.Drawing.Size(80, 22)
        Me.lblUserID21.TabIndex = 69
        Me.lblUserID21.Tag = "21"
        Me.lblUserID21.Text = "By"
        Me.lblUserID21.Visible = False
        '
        'lblUserID22
        '
        Me.lblUserID22.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID22.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID22.Location = New System.Drawing.Point(806, 473)
        Me.lblUserID22.Name = "lblUserID22"
        Me.lblUserID22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID22.Size = New System.Drawing.Size(80, 22)
        Me.lblUserID22.TabIndex = 68
        Me.lblUserID22.Tag = "22"
        Me.lblUserID22.Text = "By"
        Me.lblUserID22.Visible = False
        '
        'lblUserID23
        '
        Me.lblUserID23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID23.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID23.Location = New System.Drawing.Point(806, 492)
        Me.lblUserID23.Name = "lblUserID23"
        Me.lblUserID23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID23.Size = New System.Drawing.Size(80, 22)
        Me.lblUserID23.TabIndex = 67
        Me.lblUserID23.Tag = "23"
        Me.lblUserID23.Text = "By"
        Me.lblUserID23.Visible = False
        '
        'lblUserID24
        '
        Me.lblUserID24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID24.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID24.Location = New System.Drawing.Point(806, 512)
        Me.lblUserID24.Name = "lblUserID24"
        Me.lblUserID24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID24.Size = New System.Drawing.Size(80, 22)
        Me.lblUserID24.TabIndex = 66
        Me.lblUserID24.Tag = "24"
        Me.lblUserID24.Text = "By"
        Me.lblUserID24.Visible = False
        '
        'lblUserID25
        '
        Me.lblUserID25.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID25.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID25.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID25.Location = New System.Drawing.Point(806, 532)
        Me.lblUserID25.Name = "lblUserID25"
        Me.lblUserID25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID25.Size = New System.Drawing.Size(80, 22)
        Me.lblUserID25.TabIndex = 65
        Me.lblUserID25.Tag = "25"
        Me.lblUserID25.Text = "By"
        Me.lblUserID25.Visible = False
        '
        'lblUserID26
        '
        Me.lblUserID26.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblUserID26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUserID26.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUserID26.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblUserID26.Location = New System.Drawing.Point(806, 551)
        Me.lblUserID26.Name = "lblUserID26"
        Me.lblUserID26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUserID26.Size = New System.Drawing.Size(80, 23)
        Me.lblUserID26.TabIndex = 64
        Me.lblUserID26.Tag = "26"
        Me.lblUserID26.Text = "By"
        Me.lblUserID26.Visible = False
        '
        'lblCreated0
        '
        Me.lblCreated0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated0.Location = New System.Drawing.Point(885, 39)
        Me.lblCreated0.Name = "lblCreated0"
        Me.lblCreated0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated0.Size = New System.Drawing.Size(102, 23)
        Me.lblCreated0.TabIndex = 63
        Me.lblCreated0.Tag = "0"
        Me.lblCreated0.Text = "Date"
        Me.lblCreated0.Visible = False
        '
        'lblCreated1
        '
        Me.lblCreated1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated1.Location = New System.Drawing.Point(885, 59)
        Me.lblCreated1.Name = "lblCreated1"
        Me.lblCreated1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated1.Size = New System.Drawing.Size(102, 22)
        Me.lblCreated1.TabIndex = 62
        Me.lblCreated1.Tag = "1"
        Me.lblCreated1.Text = "Date"
        Me.lblCreated1.Visible = False
        '
        'lblCreated2
        '
        Me.lblCreated2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated2.Location = New System.Drawing.Point(885, 79)
        Me.lblCreated2.Name = "lblCreated2"
        Me.lblCreated2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated2.Size = New System.Drawing.Size(102, 22)
        Me.lblCreated2.TabIndex = 61
        Me.lblCreated2.Tag = "2"
        Me.lblCreated2.Text = "Date"
        Me.lblCreated2.Visible = False
        '
        'lblCreated3
        '
        Me.lblCreated3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated3.Location = New System.Drawing.Point(885, 98)
        Me.lblCreated3.Name = "lblCreated3"
        Me.lblCreated3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated3.Size = New System.Drawing.Size(102, 23)
        Me.lblCreated3.TabIndex = 60
        Me.lblCreated3.Tag = "3"
        Me.lblCreated3.Text = "Date"
        Me.lblCreated3.Visible = False
        '
        'lblCreated4
        '
        Me.lblCreated4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated4.Location = New System.Drawing.Point(885, 118)
        Me.lblCreated4.Name = "lblCreated4"
        Me.lblCreated4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated4.Size = New System.Drawing.Size(102, 22)
        Me.lblCreated4.TabIndex = 59
        Me.lblCreated4.Tag = "4"
        Me.lblCreated4.Text = "Date"
        Me.lblCreated4.Visible = False
        '
        'lblCreated5
        '
        Me.lblCreated5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated5.Location = New System.Drawing.Point(885, 138)
        Me.lblCreated5.Name = "lblCreated5"
        Me.lblCreated5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated5.Size = New System.Drawing.Size(102, 22)
        Me.lblCreated5.TabIndex = 58
        Me.lblCreated5.Tag = "5"
        Me.lblCreated5.Text = "Date"
        Me.lblCreated5.Visible = False
        '
        'lblCreated6
        '
        Me.lblCreated6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated6.Location = New System.Drawing.Point(885, 158)
        Me.lblCreated6.Name = "lblCreated6"
        Me.lblCreated6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated6.Size = New System.Drawing.Size(102, 22)
        Me.lblCreated6.TabIndex = 57
        Me.lblCreated6.Tag = "6"
        Me.lblCreated6.Text = "Date"
        Me.lblCreated6.Visible = False
        '
        'lblCreated7
        '
        Me.lblCreated7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated7.Location = New System.Drawing.Point(885, 177)
        Me.lblCreated7.Name = "lblCreated7"
        Me.lblCreated7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated7.Size = New System.Drawing.Size(102, 22)
        Me.lblCreated7.TabIndex = 56
        Me.lblCreated7.Tag = "7"
        Me.lblCreated7.Text = "Date"
        Me.lblCreated7.Visible = False
        '
        'lblCreated8
        '
        Me.lblCreated8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated8.Location = New System.Drawing.Point(885, 197)
        Me.lblCreated8.Name = "lblCreated8"
        Me.lblCreated8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated8.Size = New System.Drawing.Size(102, 22)
        Me.lblCreated8.TabIndex = 55
        Me.lblCreated8.Tag = "8"
        Me.lblCreated8.Text = "Date"
        Me.lblCreated8.Visible = False
        '
        'lblCreated9
        '
        Me.lblCreated9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated9.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated9.Location = New System.Drawing.Point(885, 217)
        Me.lblCreated9.Name = "lblCreated9"
        Me.lblCreated9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated9.Size = New System.Drawing.Size(102, 22)
        Me.lblCreated9.TabIndex = 54
        Me.lblCreated9.Tag = "9"
        Me.lblCreated9.Text = "Date"
        Me.lblCreated9.Visible = False
        '
        'lblCreated10
        '
        Me.lblCreated10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated10.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated10.Location = New System.Drawing.Point(885, 236)
        Me.lblCreated10.Name = "lblCreated10"
        Me.lblCreated10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated10.Size = New System.Drawing.Size(102, 22)
        Me.lblCreated10.TabIndex = 53
        Me.lblCreated10.Tag = "10"
        Me.lblCreated10.Text = "Date"
        Me.lblCreated10.Visible = False
        '
        'lblCreated11
        '
        Me.lblCreated11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated11.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated11.Location = New System.Drawing.Point(885, 256)
        Me.lblCreated11.Name = "lblCreated11"
        Me.lblCreated11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated11.Size = New System.Drawing.Size(102, 22)
        Me.lblCreated11.TabIndex = 52
        Me.lblCreated11.Tag = "11"
        Me.lblCreated11.Text = "Date"
        Me.lblCreated11.Visible = False
        '
        'lblCreated12
        '
        Me.lblCreated12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated12.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated12.Location = New System.Drawing.Point(885, 276)
        Me.lblCreated12.Name = "lblCreated12"
        Me.lblCreated12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated12.Size = New System.Drawing.Size(102, 22)
        Me.lblCreated12.TabIndex = 51
        Me.lblCreated12.Tag = "12"
        Me.lblCreated12.Text = "Date"
        Me.lblCreated12.Visible = False
        '
        'lblCreated13
        '
        Me.lblCreated13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated13.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated13.Location = New System.Drawing.Point(885, 295)
        Me.lblCreated13.Name = "lblCreated13"
        Me.lblCreated13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated13.Size = New System.Drawing.Size(102, 23)
        Me.lblCreated13.TabIndex = 50
        Me.lblCreated13.Tag = "13"
        Me.lblCreated13.Text = "Date"
        Me.lblCreated13.Visible = False
        '
        'lblCreated14
        '
        Me.lblCreated14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated14.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated14.Location = New System.Drawing.Point(885, 315)
        Me.lblCreated14.Name = "lblCreated14"
        Me.lblCreated14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated14.Size = New System.Drawing.Size(102, 22)
        Me.lblCreated14.TabIndex = 49
        Me.lblCreated14.Tag = "14"
        Me.lblCreated14.Text = "Date"
        Me.lblCreated14.Visible = False
        '
        'lblCreated15
        '
        Me.lblCreated15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated15.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated15.Location = New System.Drawing.Point(885, 335)
        Me.lblCreated15.Name = "lblCreated15"
        Me.lblCreated15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated15.Size = New System.Drawing.Size(102, 22)
        Me.lblCreated15.TabIndex = 48
        Me.lblCreated15.Tag = "15"
        Me.lblCreated15.Text = "Date"
        Me.lblCreated15.Visible = False
        '
        'lblCreated16
        '
        Me.lblCreated16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated16.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated16.Location = New System.Drawing.Point(885, 354)
        Me.lblCreated16.Name = "lblCreated16"
        Me.lblCreated16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated16.Size = New System.Drawing.Size(102, 23)
        Me.lblCreated16.TabIndex = 47
        Me.lblCreated16.Tag = "16"
        Me.lblCreated16.Text = "Date"
        Me.lblCreated16.Visible = False
        '
        'lblCreated17
        '
        Me.lblCreated17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated17.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated17.Location = New System.Drawing.Point(885, 374)
        Me.lblCreated17.Name = "lblCreated17"
        Me.lblCreated17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated17.Size = New System.Drawing.Size(102, 22)
        Me.lblCreated17.TabIndex = 46
        Me.lblCreated17.Tag = "17"
        Me.lblCreated17.Text = "Date"
        Me.lblCreated17.Visible = False
        '
        'lblCreated18
        '
        Me.lblCreated18.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated18.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated18.Location = New System.Drawing.Point(885, 394)
        Me.lblCreated18.Name = "lblCreated18"
        Me.lblCreated18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated18.Size = New System.Drawing.Size(102, 22)
        Me.lblCreated18.TabIndex = 45
        Me.lblCreated18.Tag = "18"
        Me.lblCreated18.Text = "Date"
        Me.lblCreated18.Visible = False
        '
        'lblCreated19
        '
        Me.lblCreated19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated19.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated19.Location = New System.Drawing.Point(885, 414)
        Me.lblCreated19.Name = "lblCreated19"
        Me.lblCreated19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated19.Size = New System.Drawing.Size(102, 22)
        Me.lblCreated19.TabIndex = 44
        Me.lblCreated19.Tag = "19"
        Me.lblCreated19.Text = "Date"
        Me.lblCreated19.Visible = False
        '
        'lblCreated20
        '
        Me.lblCreated20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated20.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated20.Location = New System.Drawing.Point(885, 433)
        Me.lblCreated20.Name = "lblCreated20"
        Me.lblCreated20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated20.Size = New System.Drawing.Size(102, 22)
        Me.lblCreated20.TabIndex = 43
        Me.lblCreated20.Tag = "20"
        Me.lblCreated20.Text = "Date"
        Me.lblCreated20.Visible = False
        '
        'lblCreated21
        '
        Me.lblCreated21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated21.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated21.Location = New System.Drawing.Point(885, 453)
        Me.lblCreated21.Name = "lblCreated21"
        Me.lblCreated21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated21.Size = New System.Drawing.Size(102, 22)
        Me.lblCreated21.TabIndex = 42
        Me.lblCreated21.Tag = "21"
        Me.lblCreated21.Text = "Date"
        Me.lblCreated21.Visible = False
        '
        'lblCreated22
        '
        Me.lblCreated22.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated22.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated22.Location = New System.Drawing.Point(885, 473)
        Me.lblCreated22.Name = "lblCreated22"
        Me.lblCreated22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated22.Size = New System.Drawing.Size(102, 22)
        Me.lblCreated22.TabIndex = 41
        Me.lblCreated22.Tag = "22"
        Me.lblCreated22.Text = "Date"
        Me.lblCreated22.Visible = False
        '
        'lblCreated23
        '
        Me.lblCreated23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated23.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated23.Location = New System.Drawing.Point(885, 492)
        Me.lblCreated23.Name = "lblCreated23"
        Me.lblCreated23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated23.Size = New System.Drawing.Size(102, 22)
        Me.lblCreated23.TabIndex = 40
        Me.lblCreated23.Tag = "23"
        Me.lblCreated23.Text = "Date"
        Me.lblCreated23.Visible = False
        '
        'lblCreated24
        '
        Me.lblCreated24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated24.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated24.Location = New System.Drawing.Point(885, 512)
        Me.lblCreated24.Name = "lblCreated24"
        Me.lblCreated24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated24.Size = New System.Drawing.Size(102, 22)
        Me.lblCreated24.TabIndex = 39
        Me.lblCreated24.Tag = "24"
        Me.lblCreated24.Text = "Date"
        Me.lblCreated24.Visible = False
        '
        'lblCreated25
        '
        Me.lblCreated25.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated25.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated25.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated25.Location = New System.Drawing.Point(885, 532)
        Me.lblCreated25.Name = "lblCreated25"
        Me.lblCreated25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated25.Size = New System.Drawing.Size(102, 22)
        Me.lblCreated25.TabIndex = 38
        Me.lblCreated25.Tag = "25"
        Me.lblCreated25.Text = "Date"
        Me.lblCreated25.Visible = False
        '
        'lblCreated26
        '
        Me.lblCreated26.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCreated26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCreated26.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCreated26.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreated26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCreated26.Location = New System.Drawing.Point(885, 551)
        Me.lblCreated26.Name = "lblCreated26"
        Me.lblCreated26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCreated26.Size = New System.Drawing.Size(102, 23)
        Me.lblCreated26.TabIndex = 37
        Me.lblCreated26.Tag = "26"
        Me.lblCreated26.Text = "Date"
        Me.lblCreated26.Visible = False
        '
        'lblModified0
        '
        Me.lblModified0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified0.Location = New System.Drawing.Point(986, 39)
        Me.lblModified0.Name = "lblModified0"
        Me.lblModified0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified0.Size = New System.Drawing.Size(102, 23)
        Me.lblModified0.TabIndex = 36
        Me.lblModified0.Tag = "0"
        Me.lblModified0.Text = "Date"
        Me.lblModified0.Visible = False
        '
        'lblModified1
        '
        Me.lblModified1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModified1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModified1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblModified1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblModified1.Location = New System.Drawing.Point(986, 59)
        Me.lblModified1.Name = "lblModified1"
        Me.lblModified1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblModified1.Size = New System.Drawing.Size(102, 22)
        Me.lblModified1.TabIndex = 35
        Me.lblModified1.Tag = "1"
        Me.lblModified1.Text = "Date"
        Me.lblModified1.Visible = False
    End Sub

End Class
