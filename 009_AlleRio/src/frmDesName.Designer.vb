<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDesName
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
	Public WithEvents cmdApply As System.Windows.Forms.Button
	Public WithEvents cmdNew As System.Windows.Forms.Button
	Public WithEvents lblWarn2 As System.Windows.Forms.Label
	Public WithEvents lblWarning As System.Windows.Forms.Label
	Public WithEvents lblWarn1 As System.Windows.Forms.Label
	Public WithEvents fraDeleteDesign As System.Windows.Forms.GroupBox
	Public WithEvents cmdDeleteAll As System.Windows.Forms.Button
	Public WithEvents cmdDClose As System.Windows.Forms.Button
	Public WithEvents _lblDelMessage_2 As System.Windows.Forms.Label
	Public WithEvents _lblDelMessage_1 As System.Windows.Forms.Label
	Public WithEvents _lblDelMessage_0 As System.Windows.Forms.Label
	Public WithEvents lblDelDes As System.Windows.Forms.Label
	Public WithEvents CboDesignNo As System.Windows.Forms.ComboBox
	Public WithEvents cboDesNoBackup As System.Windows.Forms.ComboBox
	Public WithEvents fraNewDesign As System.Windows.Forms.GroupBox
	Public WithEvents txtDesName As System.Windows.Forms.TextBox
	Public WithEvents lblMessage As System.Windows.Forms.Label
	Public WithEvents lbldesName As System.Windows.Forms.Label
	Public WithEvents cmdDOK As System.Windows.Forms.Button
	Public WithEvents fraSharedDesign As System.Windows.Forms.Panel
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents fraSelect As System.Windows.Forms.GroupBox
	Public WithEvents cboDesigns As System.Windows.Forms.ComboBox
	Public WithEvents cmdCancel1 As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDesName))
        Me.fraSharedDesign = New System.Windows.Forms.Panel()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.cmdNew = New System.Windows.Forms.Button()
        Me.lblWarn2 = New System.Windows.Forms.Label()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.lblWarn1 = New System.Windows.Forms.Label()
        Me.fraDeleteDesign = New System.Windows.Forms.GroupBox()
        Me.CboDesignNo = New System.Windows.Forms.ComboBox()
        Me.lblDelDes = New System.Windows.Forms.Label()
        Me._lblDelMessage_2 = New System.Windows.Forms.Label()
        Me._lblDelMessage_1 = New System.Windows.Forms.Label()
        Me._lblDelMessage_0 = New System.Windows.Forms.Label()
        Me.cmdDeleteAll = New System.Windows.Forms.Button()
        Me.cmdDClose = New System.Windows.Forms.Button()
        Me.cboDesNoBackup = New System.Windows.Forms.ComboBox()
        Me.fraNewDesign = New System.Windows.Forms.GroupBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdDOK = New System.Windows.Forms.Button()
        Me.txtDesName = New System.Windows.Forms.TextBox()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.lbldesName = New System.Windows.Forms.Label()
        Me.fraSelect = New System.Windows.Forms.GroupBox()
        Me.cmdCancel1 = New System.Windows.Forms.Button()
        Me.cboDesigns = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fraSharedDesign.SuspendLayout()
        Me.fraDeleteDesign.SuspendLayout()
        Me.fraNewDesign.SuspendLayout()
        Me.fraSelect.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraSharedDesign
        '
        Me.fraSharedDesign.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraSharedDesign.Controls.Add(Me.cmdApply)
        Me.fraSharedDesign.Controls.Add(Me.cmdNew)
        Me.fraSharedDesign.Controls.Add(Me.lblWarn2)
        Me.fraSharedDesign.Controls.Add(Me.lblWarning)
        Me.fraSharedDesign.Controls.Add(Me.lblWarn1)
        Me.fraSharedDesign.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraSharedDesign.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSharedDesign.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSharedDesign.Location = New System.Drawing.Point(0, 0)
        Me.fraSharedDesign.Name = "fraSharedDesign"
        Me.fraSharedDesign.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSharedDesign.Size = New System.Drawing.Size(328, 168)
        Me.fraSharedDesign.TabIndex = 9
        '
        'cmdApply
        '
        Me.cmdApply.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdApply.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdApply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdApply.Location = New System.Drawing.Point(16, 128)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdApply.Size = New System.Drawing.Size(97, 25)
        Me.cmdApply.TabIndex = 11
        Me.cmdApply.Text = "Apply to all"
        Me.cmdApply.UseVisualStyleBackColor = False
        '
        'cmdNew
        '
        Me.cmdNew.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNew.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNew.Location = New System.Drawing.Point(144, 128)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNew.Size = New System.Drawing.Size(133, 25)
        Me.cmdNew.TabIndex = 10
        Me.cmdNew.Text = "Save as new design"
        Me.cmdNew.UseVisualStyleBackColor = False
        '
        'lblWarn2
        '
        Me.lblWarn2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblWarn2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarn2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarn2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWarn2.Location = New System.Drawing.Point(8, 72)
        Me.lblWarn2.Name = "lblWarn2"
        Me.lblWarn2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarn2.Size = New System.Drawing.Size(313, 25)
        Me.lblWarn2.TabIndex = 14
        '
        'lblWarning
        '
        Me.lblWarning.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblWarning.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarning.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWarning.Location = New System.Drawing.Point(24, 16)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarning.Size = New System.Drawing.Size(104, 17)
        Me.lblWarning.TabIndex = 13
        Me.lblWarning.Text = "Warning:"
        '
        'lblWarn1
        '
        Me.lblWarn1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblWarn1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWarn1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarn1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWarn1.Location = New System.Drawing.Point(8, 40)
        Me.lblWarn1.Name = "lblWarn1"
        Me.lblWarn1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWarn1.Size = New System.Drawing.Size(313, 25)
        Me.lblWarn1.TabIndex = 12
        '
        'fraDeleteDesign
        '
        Me.fraDeleteDesign.Controls.Add(Me.CboDesignNo)
        Me.fraDeleteDesign.Controls.Add(Me.lblDelDes)
        Me.fraDeleteDesign.Controls.Add(Me._lblDelMessage_2)
        Me.fraDeleteDesign.Controls.Add(Me._lblDelMessage_1)
        Me.fraDeleteDesign.Controls.Add(Me._lblDelMessage_0)
        Me.fraDeleteDesign.Controls.Add(Me.cmdDeleteAll)
        Me.fraDeleteDesign.Controls.Add(Me.cmdDClose)
        Me.fraDeleteDesign.Controls.Add(Me.cboDesNoBackup)
        Me.fraDeleteDesign.Location = New System.Drawing.Point(0, 0)
        Me.fraDeleteDesign.Name = "fraDeleteDesign"
        Me.fraDeleteDesign.Size = New System.Drawing.Size(328, 168)
        Me.fraDeleteDesign.TabIndex = 19
        Me.fraDeleteDesign.TabStop = False
        '
        'CboDesignNo
        '
        Me.CboDesignNo.BackColor = System.Drawing.Color.White
        Me.CboDesignNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.CboDesignNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboDesignNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CboDesignNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CboDesignNo.Location = New System.Drawing.Point(160, 24)
        Me.CboDesignNo.Name = "CboDesignNo"
        Me.CboDesignNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CboDesignNo.Size = New System.Drawing.Size(153, 23)
        Me.CboDesignNo.TabIndex = 23
        '
        'lblDelDes
        '
        Me.lblDelDes.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDelDes.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDelDes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDelDes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDelDes.Location = New System.Drawing.Point(16, 24)
        Me.lblDelDes.Name = "lblDelDes"
        Me.lblDelDes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDelDes.Size = New System.Drawing.Size(144, 25)
        Me.lblDelDes.TabIndex = 22
        Me.lblDelDes.Text = "Delete unused design:"
        '
        '_lblDelMessage_2
        '
        Me._lblDelMessage_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblDelMessage_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblDelMessage_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDelMessage_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblDelMessage_2.Location = New System.Drawing.Point(8, 92)
        Me._lblDelMessage_2.Name = "_lblDelMessage_2"
        Me._lblDelMessage_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblDelMessage_2.Size = New System.Drawing.Size(313, 17)
        Me._lblDelMessage_2.TabIndex = 21
        Me._lblDelMessage_2.Text = "Click ""Exit"" to return to the Design screen."
        '
        '_lblDelMessage_1
        '
        Me._lblDelMessage_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblDelMessage_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblDelMessage_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDelMessage_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblDelMessage_1.Location = New System.Drawing.Point(8, 76)
        Me._lblDelMessage_1.Name = "_lblDelMessage_1"
        Me._lblDelMessage_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblDelMessage_1.Size = New System.Drawing.Size(313, 17)
        Me._lblDelMessage_1.TabIndex = 20
        Me._lblDelMessage_1.Text = "For deleting all unused designs, click ""Delete All"". "
        '
        '_lblDelMessage_0
        '
        Me._lblDelMessage_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblDelMessage_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblDelMessage_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDelMessage_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblDelMessage_0.Location = New System.Drawing.Point(8, 60)
        Me._lblDelMessage_0.Name = "_lblDelMessage_0"
        Me._lblDelMessage_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblDelMessage_0.Size = New System.Drawing.Size(313, 17)
        Me._lblDelMessage_0.TabIndex = 19
        Me._lblDelMessage_0.Text = "For deleting single design, click the name."
        '
        'cmdDeleteAll
        '
        Me.cmdDeleteAll.BackColor = System.Drawing.Color.Silver
        Me.cmdDeleteAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeleteAll.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeleteAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeleteAll.Location = New System.Drawing.Point(48, 128)
        Me.cmdDeleteAll.Name = "cmdDeleteAll"
        Me.cmdDeleteAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeleteAll.Size = New System.Drawing.Size(113, 25)
        Me.cmdDeleteAll.TabIndex = 9
        Me.cmdDeleteAll.Text = "Delete All"
        Me.cmdDeleteAll.UseVisualStyleBackColor = False
        '
        'cmdDClose
        '
        Me.cmdDClose.BackColor = System.Drawing.Color.Silver
        Me.cmdDClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDClose.Location = New System.Drawing.Point(224, 128)
        Me.cmdDClose.Name = "cmdDClose"
        Me.cmdDClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDClose.Size = New System.Drawing.Size(81, 25)
        Me.cmdDClose.TabIndex = 8
        Me.cmdDClose.Text = "Exit"
        Me.cmdDClose.UseVisualStyleBackColor = False
        '
        'cboDesNoBackup
        '
        Me.cboDesNoBackup.BackColor = System.Drawing.SystemColors.Window
        Me.cboDesNoBackup.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDesNoBackup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDesNoBackup.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDesNoBackup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDesNoBackup.Location = New System.Drawing.Point(160, 16)
        Me.cboDesNoBackup.Name = "cboDesNoBackup"
        Me.cboDesNoBackup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDesNoBackup.Size = New System.Drawing.Size(153, 23)
        Me.cboDesNoBackup.TabIndex = 24
        Me.cboDesNoBackup.Visible = False
        '
        'fraNewDesign
        '
        Me.fraNewDesign.Controls.Add(Me.cmdCancel)
        Me.fraNewDesign.Controls.Add(Me.cmdDOK)
        Me.fraNewDesign.Controls.Add(Me.txtDesName)
        Me.fraNewDesign.Controls.Add(Me.lblMessage)
        Me.fraNewDesign.Controls.Add(Me.lbldesName)
        Me.fraNewDesign.Location = New System.Drawing.Point(0, 0)
        Me.fraNewDesign.Name = "fraNewDesign"
        Me.fraNewDesign.Size = New System.Drawing.Size(328, 168)
        Me.fraNewDesign.TabIndex = 20
        Me.fraNewDesign.TabStop = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.Silver
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(216, 135)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(89, 25)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdDOK
        '
        Me.cmdDOK.BackColor = System.Drawing.Color.Silver
        Me.cmdDOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDOK.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDOK.Location = New System.Drawing.Point(129, 135)
        Me.cmdDOK.Name = "cmdDOK"
        Me.cmdDOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdDOK.TabIndex = 11
        Me.cmdDOK.Text = "OK"
        Me.cmdDOK.UseVisualStyleBackColor = False
        '
        'txtDesName
        '
        Me.txtDesName.AcceptsReturn = True
        Me.txtDesName.BackColor = System.Drawing.Color.White
        Me.txtDesName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDesName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDesName.Location = New System.Drawing.Point(148, 26)
        Me.txtDesName.MaxLength = 30
        Me.txtDesName.Name = "txtDesName"
        Me.txtDesName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDesName.Size = New System.Drawing.Size(153, 22)
        Me.txtDesName.TabIndex = 12
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMessage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMessage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMessage.Location = New System.Drawing.Point(12, 72)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMessage.Size = New System.Drawing.Size(297, 25)
        Me.lblMessage.TabIndex = 6
        '
        'lbldesName
        '
        Me.lbldesName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbldesName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbldesName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldesName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbldesName.Location = New System.Drawing.Point(12, 26)
        Me.lbldesName.Name = "lbldesName"
        Me.lbldesName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbldesName.Size = New System.Drawing.Size(129, 25)
        Me.lbldesName.TabIndex = 5
        Me.lbldesName.Text = "New Design name:"
        '
        'fraSelect
        '
        Me.fraSelect.Controls.Add(Me.cmdCancel1)
        Me.fraSelect.Controls.Add(Me.cboDesigns)
        Me.fraSelect.Controls.Add(Me.Label1)
        Me.fraSelect.Location = New System.Drawing.Point(0, 0)
        Me.fraSelect.Name = "fraSelect"
        Me.fraSelect.Size = New System.Drawing.Size(328, 168)
        Me.fraSelect.TabIndex = 21
        Me.fraSelect.TabStop = False
        '
        'cmdCancel1
        '
        Me.cmdCancel1.BackColor = System.Drawing.Color.Silver
        Me.cmdCancel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel1.Location = New System.Drawing.Point(216, 120)
        Me.cmdCancel1.Name = "cmdCancel1"
        Me.cmdCancel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel1.Size = New System.Drawing.Size(89, 25)
        Me.cmdCancel1.TabIndex = 24
        Me.cmdCancel1.Text = "Cancel"
        Me.cmdCancel1.UseVisualStyleBackColor = False
        '
        'cboDesigns
        '
        Me.cboDesigns.BackColor = System.Drawing.Color.White
        Me.cboDesigns.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDesigns.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDesigns.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDesigns.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDesigns.Location = New System.Drawing.Point(160, 24)
        Me.cboDesigns.Name = "cboDesigns"
        Me.cboDesigns.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDesigns.Size = New System.Drawing.Size(153, 23)
        Me.cboDesigns.TabIndex = 23
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(160, 25)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Select design for export"
        '
        'frmDesName
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(328, 172)
        Me.Controls.Add(Me.fraNewDesign)
        Me.Controls.Add(Me.fraDeleteDesign)
        Me.Controls.Add(Me.fraSelect)
        Me.Controls.Add(Me.fraSharedDesign)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "frmDesName"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Design Name Specification"
        Me.fraSharedDesign.ResumeLayout(False)
        Me.fraDeleteDesign.ResumeLayout(False)
        Me.fraNewDesign.ResumeLayout(False)
        Me.fraNewDesign.PerformLayout()
        Me.fraSelect.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
