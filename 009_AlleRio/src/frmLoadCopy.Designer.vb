<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadCopy
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			End If
		End If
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
    Public WithEvents medAnd As System.Windows.Forms.TextBox
    Public WithEvents medBetween As System.Windows.Forms.TextBox
    Public WithEvents medSource As System.Windows.Forms.TextBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents _lblLabels_2 As System.Windows.Forms.Label
    Public WithEvents _lblLabels_3 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents fraTwrCase As System.Windows.Forms.GroupBox
    Public WithEvents txtCaseName As System.Windows.Forms.TextBox
    Public WithEvents txtTowerName As System.Windows.Forms.TextBox
    Public WithEvents lblCaseName As System.Windows.Forms.Label
    Public WithEvents lblTwrName As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents chkDesign As System.Windows.Forms.CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLoadCopy))
        Me.medAnd = New System.Windows.Forms.TextBox
        Me.medBetween = New System.Windows.Forms.TextBox
        Me.medSource = New System.Windows.Forms.TextBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.chkDesign = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me._lblLabels_2 = New System.Windows.Forms.Label
        Me._lblLabels_3 = New System.Windows.Forms.Label
        Me.fraTwrCase = New System.Windows.Forms.GroupBox
        Me.txtCaseName = New System.Windows.Forms.TextBox
        Me.txtTowerName = New System.Windows.Forms.TextBox
        Me.lblCaseName = New System.Windows.Forms.Label
        Me.lblTwrName = New System.Windows.Forms.Label
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.fraTwrCase.SuspendLayout()
        Me.SuspendLayout()
        '
        'medAnd
        '
        Me.medAnd.AcceptsReturn = True
        Me.medAnd.BackColor = System.Drawing.Color.White
        Me.medAnd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.medAnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.medAnd.ForeColor = System.Drawing.Color.Black
        Me.medAnd.Location = New System.Drawing.Point(168, 20)
        Me.medAnd.MaxLength = 0
        Me.medAnd.Name = "medAnd"
        Me.medAnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.medAnd.Size = New System.Drawing.Size(41, 20)
        Me.medAnd.TabIndex = 11
        '
        'medBetween
        '
        Me.medBetween.AcceptsReturn = True
        Me.medBetween.BackColor = System.Drawing.Color.White
        Me.medBetween.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.medBetween.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.medBetween.ForeColor = System.Drawing.Color.Black
        Me.medBetween.Location = New System.Drawing.Point(72, 20)
        Me.medBetween.MaxLength = 0
        Me.medBetween.Name = "medBetween"
        Me.medBetween.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.medBetween.Size = New System.Drawing.Size(41, 20)
        Me.medBetween.TabIndex = 10
        '
        'medSource
        '
        Me.medSource.AcceptsReturn = True
        Me.medSource.BackColor = System.Drawing.Color.White
        Me.medSource.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.medSource.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.medSource.ForeColor = System.Drawing.Color.Black
        Me.medSource.Location = New System.Drawing.Point(112, 20)
        Me.medSource.MaxLength = 0
        Me.medSource.Name = "medSource"
        Me.medSource.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.medSource.Size = New System.Drawing.Size(41, 20)
        Me.medSource.TabIndex = 9
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.Silver
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(256, 160)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(76, 26)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.Silver
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(168, 160)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(76, 26)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame1.Controls.Add(Me.medSource)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(64, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(224, 49)
        Me.Frame1.TabIndex = 5
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Source Column  Number"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Frame2.Controls.Add(Me.chkDesign)
        Me.Frame2.Controls.Add(Me.Label12)
        Me.Frame2.Controls.Add(Me._lblLabels_2)
        Me.Frame2.Controls.Add(Me._lblLabels_3)
        Me.Frame2.Controls.Add(Me.medBetween)
        Me.Frame2.Controls.Add(Me.medAnd)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(64, 72)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(224, 72)
        Me.Frame2.TabIndex = 2
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Destination Column Number"
        '
        'chkDesign
        '
        Me.chkDesign.BackColor = System.Drawing.Color.Silver
        Me.chkDesign.Checked = True
        Me.chkDesign.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDesign.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDesign.Location = New System.Drawing.Point(152, 48)
        Me.chkDesign.Name = "chkDesign"
        Me.chkDesign.Size = New System.Drawing.Size(48, 16)
        Me.chkDesign.TabIndex = 1863
        Me.chkDesign.Text = "Yes"
        Me.chkDesign.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(16, 48)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(96, 17)
        Me.Label12.TabIndex = 1862
        Me.Label12.Text = "Copy Design"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblLabels_2
        '
        Me._lblLabels_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblLabels_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabels_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLabels_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabels_2.Location = New System.Drawing.Point(8, 20)
        Me._lblLabels_2.Name = "_lblLabels_2"
        Me._lblLabels_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabels_2.Size = New System.Drawing.Size(64, 18)
        Me._lblLabels_2.TabIndex = 4
        Me._lblLabels_2.Text = "Between"
        '
        '_lblLabels_3
        '
        Me._lblLabels_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblLabels_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabels_3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLabels_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabels_3.Location = New System.Drawing.Point(120, 20)
        Me._lblLabels_3.Name = "_lblLabels_3"
        Me._lblLabels_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabels_3.Size = New System.Drawing.Size(40, 18)
        Me._lblLabels_3.TabIndex = 3
        Me._lblLabels_3.Text = "And"
        '
        'fraTwrCase
        '
        Me.fraTwrCase.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraTwrCase.Controls.Add(Me.txtCaseName)
        Me.fraTwrCase.Controls.Add(Me.txtTowerName)
        Me.fraTwrCase.Controls.Add(Me.lblCaseName)
        Me.fraTwrCase.Controls.Add(Me.lblTwrName)
        Me.fraTwrCase.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTwrCase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTwrCase.Location = New System.Drawing.Point(16, 16)
        Me.fraTwrCase.Name = "fraTwrCase"
        Me.fraTwrCase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTwrCase.Size = New System.Drawing.Size(312, 136)
        Me.fraTwrCase.TabIndex = 41
        Me.fraTwrCase.TabStop = False
        Me.fraTwrCase.Visible = False
        '
        'txtCaseName
        '
        Me.txtCaseName.AcceptsReturn = True
        Me.txtCaseName.BackColor = System.Drawing.Color.White
        Me.txtCaseName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCaseName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCaseName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCaseName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCaseName.Location = New System.Drawing.Point(112, 56)
        Me.txtCaseName.MaxLength = 30
        Me.txtCaseName.Name = "txtCaseName"
        Me.txtCaseName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCaseName.Size = New System.Drawing.Size(177, 20)
        Me.txtCaseName.TabIndex = 41
        '
        'txtTowerName
        '
        Me.txtTowerName.AcceptsReturn = True
        Me.txtTowerName.BackColor = System.Drawing.Color.White
        Me.txtTowerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTowerName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTowerName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTowerName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTowerName.Location = New System.Drawing.Point(112, 24)
        Me.txtTowerName.MaxLength = 30
        Me.txtTowerName.Name = "txtTowerName"
        Me.txtTowerName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTowerName.Size = New System.Drawing.Size(177, 20)
        Me.txtTowerName.TabIndex = 40
        '
        'lblCaseName
        '
        Me.lblCaseName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCaseName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCaseName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaseName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCaseName.Location = New System.Drawing.Point(24, 56)
        Me.lblCaseName.Name = "lblCaseName"
        Me.lblCaseName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCaseName.Size = New System.Drawing.Size(89, 25)
        Me.lblCaseName.TabIndex = 43
        Me.lblCaseName.Text = "Case Name"
        '
        'lblTwrName
        '
        Me.lblTwrName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTwrName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTwrName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTwrName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTwrName.Location = New System.Drawing.Point(24, 24)
        Me.lblTwrName.Name = "lblTwrName"
        Me.lblTwrName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTwrName.Size = New System.Drawing.Size(89, 25)
        Me.lblTwrName.TabIndex = 42
        Me.lblTwrName.Text = "Tower Name"
        '
        'frmLoadCopy
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(352, 190)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.fraTwrCase)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "frmLoadCopy"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Copy Data from Source Zone to Destination Zones"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.fraTwrCase.ResumeLayout(False)
        Me.fraTwrCase.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
