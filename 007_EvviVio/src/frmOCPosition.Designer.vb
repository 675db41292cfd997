Partial Class frmOCPosition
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOCPosition))
        Me.txtOCDistance = New System.Windows.Forms.TextBox()
        Me.cboOCDPosition = New System.Windows.Forms.ComboBox()
        Me.cmdOCClose = New System.Windows.Forms.Button()
        Me.lblOCLineUnits = New System.Windows.Forms.Label()
        Me.lblRule = New System.Windows.Forms.Label()
        Me.lblCtrlLine = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtOCDistance
        '
        Me.txtOCDistance.AcceptsReturn = True
        Me.txtOCDistance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtOCDistance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOCDistance.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOCDistance.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOCDistance.ForeColor = System.Drawing.Color.Black
        Me.txtOCDistance.Location = New System.Drawing.Point(152, 75)
        Me.txtOCDistance.MaxLength = 15
        Me.txtOCDistance.Name = "txtOCDistance"
        Me.txtOCDistance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOCDistance.Size = New System.Drawing.Size(73, 20)
        Me.txtOCDistance.TabIndex = 300
        '
        'cboOCDPosition
        '
        Me.cboOCDPosition.BackColor = System.Drawing.SystemColors.Window
        Me.cboOCDPosition.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboOCDPosition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOCDPosition.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOCDPosition.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOCDPosition.Items.AddRange(New Object() {"Above Hyp", "Below Hyp", "Above Flange"})
        Me.cboOCDPosition.Location = New System.Drawing.Point(96, 11)
        Me.cboOCDPosition.Name = "cboOCDPosition"
        Me.cboOCDPosition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboOCDPosition.Size = New System.Drawing.Size(145, 22)
        Me.cboOCDPosition.TabIndex = 295
        '
        'cmdOCClose
        '
        Me.cmdOCClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdOCClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOCClose.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOCClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOCClose.Location = New System.Drawing.Point(216, 123)
        Me.cmdOCClose.Name = "cmdOCClose"
        Me.cmdOCClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOCClose.Size = New System.Drawing.Size(81, 25)
        Me.cmdOCClose.TabIndex = 296
        Me.cmdOCClose.Text = "&Close"
        Me.cmdOCClose.UseVisualStyleBackColor = False
        '
        'lblOCLineUnits
        '
        Me.lblOCLineUnits.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblOCLineUnits.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOCLineUnits.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOCLineUnits.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblOCLineUnits.Location = New System.Drawing.Point(232, 75)
        Me.lblOCLineUnits.Name = "lblOCLineUnits"
        Me.lblOCLineUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOCLineUnits.Size = New System.Drawing.Size(41, 17)
        Me.lblOCLineUnits.TabIndex = 299
        Me.lblOCLineUnits.Text = "inches"
        Me.lblOCLineUnits.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblRule
        '
        Me.lblRule.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblRule.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRule.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRule.ForeColor = System.Drawing.Color.Black
        Me.lblRule.Location = New System.Drawing.Point(40, 11)
        Me.lblRule.Name = "lblRule"
        Me.lblRule.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRule.Size = New System.Drawing.Size(49, 17)
        Me.lblRule.TabIndex = 298
        Me.lblRule.Text = "Rule"
        '
        'lblCtrlLine
        '
        Me.lblCtrlLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCtrlLine.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCtrlLine.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCtrlLine.ForeColor = System.Drawing.Color.Black
        Me.lblCtrlLine.Location = New System.Drawing.Point(8, 51)
        Me.lblCtrlLine.Name = "lblCtrlLine"
        Me.lblCtrlLine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCtrlLine.Size = New System.Drawing.Size(273, 17)
        Me.lblCtrlLine.TabIndex = 297
        Me.lblCtrlLine.Text = "OC Spacing"
        '
        'frmOCPosition
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(304, 158)
        Me.Controls.Add(Me.txtOCDistance)
        Me.Controls.Add(Me.cboOCDPosition)
        Me.Controls.Add(Me.cmdOCClose)
        Me.Controls.Add(Me.lblOCLineUnits)
        Me.Controls.Add(Me.lblRule)
        Me.Controls.Add(Me.lblCtrlLine)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOCPosition"
        Me.Text = "On Center Spacing"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cboOCDPosition As System.Windows.Forms.ComboBox
    Public WithEvents cmdOCClose As System.Windows.Forms.Button
    Public WithEvents lblRule As System.Windows.Forms.Label
    Public WithEvents lblCtrlLine As System.Windows.Forms.Label
    Public WithEvents txtOCDistance As System.Windows.Forms.TextBox
    Public WithEvents lblOCLineUnits As System.Windows.Forms.Label
#End Region
End Class
