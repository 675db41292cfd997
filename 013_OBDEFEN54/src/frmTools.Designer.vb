Partial Class frmTools
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try 
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents txtCompany As System.Windows.Forms.TextBox
	Public WithEvents txtName As System.Windows.Forms.TextBox
	Public WithEvents fraPaperSize As System.Windows.Forms.GroupBox
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents fraUnits As System.Windows.Forms.GroupBox
	Public WithEvents lblNote As System.Windows.Forms.Label
	Public WithEvents lblCompany As System.Windows.Forms.Label
	Public WithEvents lblName As System.Windows.Forms.Label
	Public WithEvents optLetter As System.Windows.Forms.RadioButton
	Public WithEvents optA4 As System.Windows.Forms.RadioButton
	Public WithEvents optMetric As System.Windows.Forms.RadioButton
	Public WithEvents optEnglish As System.Windows.Forms.RadioButton
	Public WithEvents fraWindowsSize As System.Windows.Forms.GroupBox
	Public WithEvents optSmall As System.Windows.Forms.RadioButton
	Public WithEvents optLarge As System.Windows.Forms.RadioButton
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTools))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.txtCompany = New System.Windows.Forms.TextBox
		Me.txtName = New System.Windows.Forms.TextBox
		Me.fraPaperSize = New System.Windows.Forms.GroupBox
		Me.optLetter = New System.Windows.Forms.RadioButton
		Me.optA4 = New System.Windows.Forms.RadioButton
		Me.cmdClose = New System.Windows.Forms.Button
		Me.fraUnits = New System.Windows.Forms.GroupBox
		Me.optMetric = New System.Windows.Forms.RadioButton
		Me.optEnglish = New System.Windows.Forms.RadioButton
		Me.lblNote = New System.Windows.Forms.Label
		Me.lblCompany = New System.Windows.Forms.Label
		Me.lblName = New System.Windows.Forms.Label
		Me.fraWindowsSize = New System.Windows.Forms.GroupBox
		Me.optSmall = New System.Windows.Forms.RadioButton
		Me.optLarge = New System.Windows.Forms.RadioButton
		Me.fraPaperSize.SuspendLayout()
		Me.fraUnits.SuspendLayout()
		Me.fraWindowsSize.SuspendLayout()
		Me.SuspendLayout()
		'
		'txtCompany
		'
		Me.txtCompany.AcceptsReturn = True
		Me.txtCompany.BackColor = System.Drawing.Color.White
		Me.txtCompany.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCompany.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCompany.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCompany.Location = New System.Drawing.Point(144, 59)
		Me.txtCompany.MaxLength = 30
		Me.txtCompany.Name = "txtCompany"
		Me.txtCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCompany.Size = New System.Drawing.Size(260, 23)
		Me.txtCompany.TabIndex = 1
		'
		'txtName
		'
		Me.txtName.AcceptsReturn = True
		Me.txtName.BackColor = System.Drawing.Color.White
		Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtName.Location = New System.Drawing.Point(144, 20)
		Me.txtName.MaxLength = 30
		Me.txtName.Name = "txtName"
		Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtName.Size = New System.Drawing.Size(260, 23)
		Me.txtName.TabIndex = 0
		'
		'fraPaperSize
		'
		Me.fraPaperSize.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.fraPaperSize.Controls.Add(Me.optLetter)
		Me.fraPaperSize.Controls.Add(Me.optA4)
		Me.fraPaperSize.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPaperSize.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraPaperSize.Location = New System.Drawing.Point(67, 236)
		Me.fraPaperSize.Name = "fraPaperSize"
		Me.fraPaperSize.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPaperSize.Size = New System.Drawing.Size(337, 128)
		Me.fraPaperSize.TabIndex = 7
		Me.fraPaperSize.TabStop = False
		Me.fraPaperSize.Text = "Default paper size :"
		'
		'optLetter
		'
		Me.optLetter.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optLetter.Checked = True
		Me.optLetter.Cursor = System.Windows.Forms.Cursors.Default
		Me.optLetter.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optLetter.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optLetter.Location = New System.Drawing.Point(67, 79)
		Me.optLetter.Name = "optLetter"
		Me.optLetter.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optLetter.Size = New System.Drawing.Size(193, 31)
		Me.optLetter.TabIndex = 5
		Me.optLetter.TabStop = True
		Me.optLetter.Text = "Letter  (8.5 x11.5 in.)"
		Me.optLetter.UseVisualStyleBackColor = False
		'
		'optA4
		'
		Me.optA4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optA4.Cursor = System.Windows.Forms.Cursors.Default
		Me.optA4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optA4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optA4.Location = New System.Drawing.Point(56, 24)
		Me.optA4.Name = "optA4"
		Me.optA4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optA4.Size = New System.Drawing.Size(169, 33)
		Me.optA4.TabIndex = 4
		Me.optA4.TabStop = True
		Me.optA4.Text = "A4 (210 x 297 mm)"
		Me.optA4.UseVisualStyleBackColor = False
		'
		'cmdClose
		'
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Hand
		Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(336, 522)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(88, 31)
		Me.cmdClose.TabIndex = 6
		Me.cmdClose.Text = "&OK"
		Me.cmdClose.UseVisualStyleBackColor = False
		'
		'fraUnits
		'
		Me.fraUnits.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.fraUnits.Controls.Add(Me.optMetric)
		Me.fraUnits.Controls.Add(Me.optEnglish)
		Me.fraUnits.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraUnits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraUnits.Location = New System.Drawing.Point(67, 108)
		Me.fraUnits.Name = "fraUnits"
		Me.fraUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraUnits.Size = New System.Drawing.Size(337, 118)
		Me.fraUnits.TabIndex = 8
		Me.fraUnits.TabStop = False
		Me.fraUnits.Text = "Basic System of Units :"
		'
		'optMetric
		'
		Me.optMetric.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optMetric.Checked = True
		Me.optMetric.Cursor = System.Windows.Forms.Cursors.Default
		Me.optMetric.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optMetric.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optMetric.Location = New System.Drawing.Point(67, 30)
		Me.optMetric.Name = "optMetric"
		Me.optMetric.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optMetric.Size = New System.Drawing.Size(154, 40)
		Me.optMetric.TabIndex = 2
		Me.optMetric.TabStop = True
		Me.optMetric.Text = "Metric"
		Me.optMetric.UseVisualStyleBackColor = False
		'
		'optEnglish
		'
		Me.optEnglish.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optEnglish.Cursor = System.Windows.Forms.Cursors.Default
		Me.optEnglish.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optEnglish.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optEnglish.Location = New System.Drawing.Point(67, 69)
		Me.optEnglish.Name = "optEnglish"
		Me.optEnglish.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optEnglish.Size = New System.Drawing.Size(145, 31)
		Me.optEnglish.TabIndex = 3
		Me.optEnglish.TabStop = True
		Me.optEnglish.Text = "English"
		Me.optEnglish.UseVisualStyleBackColor = False
		'
		'lblNote
		'
		Me.lblNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblNote.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNote.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblNote.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.lblNote.Location = New System.Drawing.Point(5, 502)
		Me.lblNote.Name = "lblNote"
		Me.lblNote.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNote.Size = New System.Drawing.Size(321, 65)
		Me.lblNote.TabIndex = 11
		Me.lblNote.Text = "Note:  Preferences may be later modified by ""Preferences"" option in the upper me" & _
		"nu. For details see Help - Setting Preferences."
		'
		'lblCompany
		'
		Me.lblCompany.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblCompany.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCompany.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCompany.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCompany.Location = New System.Drawing.Point(48, 59)
		Me.lblCompany.Name = "lblCompany"
		Me.lblCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCompany.Size = New System.Drawing.Size(78, 21)
		Me.lblCompany.TabIndex = 10
		Me.lblCompany.Text = "Company:"
		Me.lblCompany.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblName
		'
		Me.lblName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.lblName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblName.Location = New System.Drawing.Point(38, 20)
		Me.lblName.Name = "lblName"
		Me.lblName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblName.Size = New System.Drawing.Size(88, 21)
		Me.lblName.TabIndex = 9
		Me.lblName.Text = "Name:"
		Me.lblName.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'fraWindowsSize
		'
		Me.fraWindowsSize.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.fraWindowsSize.Controls.Add(Me.optSmall)
		Me.fraWindowsSize.Controls.Add(Me.optLarge)
		Me.fraWindowsSize.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraWindowsSize.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraWindowsSize.Location = New System.Drawing.Point(67, 374)
		Me.fraWindowsSize.Name = "fraWindowsSize"
		Me.fraWindowsSize.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraWindowsSize.Size = New System.Drawing.Size(337, 118)
		Me.fraWindowsSize.TabIndex = 12
		Me.fraWindowsSize.TabStop = False
		Me.fraWindowsSize.Text = "Windows Size"
		'
		'optSmall
		'
		Me.optSmall.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optSmall.Checked = True
		Me.optSmall.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSmall.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optSmall.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSmall.Location = New System.Drawing.Point(67, 30)
		Me.optSmall.Name = "optSmall"
		Me.optSmall.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSmall.Size = New System.Drawing.Size(154, 40)
		Me.optSmall.TabIndex = 2
		Me.optSmall.TabStop = True
		Me.optSmall.Text = "Small"
		Me.optSmall.UseVisualStyleBackColor = False
		'
		'optLarge
		'
		Me.optLarge.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.optLarge.Cursor = System.Windows.Forms.Cursors.Default
		Me.optLarge.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optLarge.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optLarge.Location = New System.Drawing.Point(67, 69)
		Me.optLarge.Name = "optLarge"
		Me.optLarge.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optLarge.Size = New System.Drawing.Size(145, 31)
		Me.optLarge.TabIndex = 3
		Me.optLarge.TabStop = True
		Me.optLarge.Text = "Large"
		Me.optLarge.UseVisualStyleBackColor = False
		'
		'frmTools
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(484, 577)
		Me.Controls.Add(Me.fraWindowsSize)
		Me.Controls.Add(Me.txtCompany)
		Me.Controls.Add(Me.txtName)
		Me.Controls.Add(Me.fraPaperSize)
		Me.Controls.Add(Me.cmdClose)
		Me.Controls.Add(Me.fraUnits)
		Me.Controls.Add(Me.lblNote)
		Me.Controls.Add(Me.lblCompany)
		Me.Controls.Add(Me.lblName)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(204, 123)
		Me.Name = "frmTools"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "KG-TOWER® Software v 5.4 Preferences"
		Me.fraPaperSize.ResumeLayout(False)
		Me.fraUnits.ResumeLayout(False)
		Me.fraWindowsSize.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
