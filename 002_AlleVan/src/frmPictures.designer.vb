<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPictures
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents fraPicPacking24 As System.Windows.Forms.GroupBox
	Public WithEvents btnPicClose24 As System.Windows.Forms.Button
	Public WithEvents picPacking24 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicPacking23 As System.Windows.Forms.GroupBox
	Public WithEvents btnPicClose23 As System.Windows.Forms.Button
	Public WithEvents picPacking23 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicPacking22 As System.Windows.Forms.GroupBox
	Public WithEvents btnPicClose22 As System.Windows.Forms.Button
	Public WithEvents picPacking22 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicPacking21 As System.Windows.Forms.GroupBox
	Public WithEvents btnPicClose21 As System.Windows.Forms.Button
	Public WithEvents picPacking21 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicPacking9 As System.Windows.Forms.GroupBox
	Public WithEvents btnPicClose9 As System.Windows.Forms.Button
	Public WithEvents picPacking9 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicPacking8 As System.Windows.Forms.GroupBox
	Public WithEvents btnPicClose8 As System.Windows.Forms.Button
	Public WithEvents picPacking8 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicPacking7 As System.Windows.Forms.GroupBox
	Public WithEvents btnPicClose7 As System.Windows.Forms.Button
	Public WithEvents picPacking7 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicPacking6 As System.Windows.Forms.GroupBox
	Public WithEvents btnPicClose6 As System.Windows.Forms.Button
	Public WithEvents picPacking6 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicPacking5 As System.Windows.Forms.GroupBox
	Public WithEvents btnPicClose5 As System.Windows.Forms.Button
	Public WithEvents picPacking5 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicPacking4 As System.Windows.Forms.GroupBox
	Public WithEvents btnPicClose4 As System.Windows.Forms.Button
	Public WithEvents picPacking4 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicPacking3 As System.Windows.Forms.GroupBox
	Public WithEvents btnPicClose3 As System.Windows.Forms.Button
	Public WithEvents picPacking3 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicPacking20 As System.Windows.Forms.GroupBox
	Public WithEvents btnPicClose20 As System.Windows.Forms.Button
	Public WithEvents picPacking20 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicPacking2 As System.Windows.Forms.GroupBox
	Public WithEvents btnPicClose2 As System.Windows.Forms.Button
	Public WithEvents picPacking2 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicPacking19 As System.Windows.Forms.GroupBox
	Public WithEvents btnPicClose19 As System.Windows.Forms.Button
	Public WithEvents picPacking19 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicPacking18 As System.Windows.Forms.GroupBox
	Public WithEvents btnPicClose18 As System.Windows.Forms.Button
	Public WithEvents picPacking18 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicPacking17 As System.Windows.Forms.GroupBox
	Public WithEvents btnPicClose17 As System.Windows.Forms.Button
	Public WithEvents picPacking17 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicPacking16 As System.Windows.Forms.GroupBox
	Public WithEvents btnPicClose16 As System.Windows.Forms.Button
	Public WithEvents picPacking16 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicPacking15 As System.Windows.Forms.GroupBox
	Public WithEvents btnPicClose15 As System.Windows.Forms.Button
	Public WithEvents picPacking15 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicPacking14 As System.Windows.Forms.GroupBox
	Public WithEvents btnPicClose14 As System.Windows.Forms.Button
	Public WithEvents picPacking14 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicPacking13 As System.Windows.Forms.GroupBox
	Public WithEvents btnPicClose13 As System.Windows.Forms.Button
	Public WithEvents picPacking13 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicPacking12 As System.Windows.Forms.GroupBox
	Public WithEvents btnPicClose12 As System.Windows.Forms.Button
	Public WithEvents picPacking12 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicPacking11 As System.Windows.Forms.GroupBox
	Public WithEvents btnPicClose11 As System.Windows.Forms.Button
	Public WithEvents picPacking11 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicPacking10 As System.Windows.Forms.GroupBox
	Public WithEvents btnPicClose10 As System.Windows.Forms.Button
	Public WithEvents picPacking10 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicPacking1 As System.Windows.Forms.GroupBox
	Public WithEvents btnPicClose1 As System.Windows.Forms.Button
	Public WithEvents picPacking1 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicPacking0 As System.Windows.Forms.GroupBox
	Public WithEvents btnPicClose0 As System.Windows.Forms.Button
	Public WithEvents picPacking0 As System.Windows.Forms.PictureBox
	Public WithEvents lblH1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPictures))
        Me.fraPicPacking24 = New System.Windows.Forms.GroupBox()
        Me.btnPicClose24 = New System.Windows.Forms.Button()
        Me.picPacking24 = New System.Windows.Forms.PictureBox()
        Me.fraPicPacking23 = New System.Windows.Forms.GroupBox()
        Me.btnPicClose23 = New System.Windows.Forms.Button()
        Me.picPacking23 = New System.Windows.Forms.PictureBox()
        Me.fraPicPacking22 = New System.Windows.Forms.GroupBox()
        Me.btnPicClose22 = New System.Windows.Forms.Button()
        Me.picPacking22 = New System.Windows.Forms.PictureBox()
        Me.fraPicPacking21 = New System.Windows.Forms.GroupBox()
        Me.btnPicClose21 = New System.Windows.Forms.Button()
        Me.picPacking21 = New System.Windows.Forms.PictureBox()
        Me.fraPicPacking9 = New System.Windows.Forms.GroupBox()
        Me.btnPicClose9 = New System.Windows.Forms.Button()
        Me.picPacking9 = New System.Windows.Forms.PictureBox()
        Me.fraPicPacking8 = New System.Windows.Forms.GroupBox()
        Me.btnPicClose8 = New System.Windows.Forms.Button()
        Me.picPacking8 = New System.Windows.Forms.PictureBox()
        Me.fraPicPacking7 = New System.Windows.Forms.GroupBox()
        Me.btnPicClose7 = New System.Windows.Forms.Button()
        Me.picPacking7 = New System.Windows.Forms.PictureBox()
        Me.fraPicPacking6 = New System.Windows.Forms.GroupBox()
        Me.btnPicClose6 = New System.Windows.Forms.Button()
        Me.picPacking6 = New System.Windows.Forms.PictureBox()
        Me.fraPicPacking5 = New System.Windows.Forms.GroupBox()
        Me.btnPicClose5 = New System.Windows.Forms.Button()
        Me.picPacking5 = New System.Windows.Forms.PictureBox()
        Me.fraPicPacking4 = New System.Windows.Forms.GroupBox()
        Me.btnPicClose4 = New System.Windows.Forms.Button()
        Me.picPacking4 = New System.Windows.Forms.PictureBox()
        Me.fraPicPacking3 = New System.Windows.Forms.GroupBox()
        Me.btnPicClose3 = New System.Windows.Forms.Button()
        Me.picPacking3 = New System.Windows.Forms.PictureBox()
        Me.fraPicPacking20 = New System.Windows.Forms.GroupBox()
        Me.btnPicClose20 = New System.Windows.Forms.Button()
        Me.picPacking20 = New System.Windows.Forms.PictureBox()
        Me.fraPicPacking2 = New System.Windows.Forms.GroupBox()
        Me.btnPicClose2 = New System.Windows.Forms.Button()
        Me.picPacking2 = New System.Windows.Forms.PictureBox()
        Me.fraPicPacking19 = New System.Windows.Forms.GroupBox()
        Me.btnPicClose19 = New System.Windows.Forms.Button()
        Me.picPacking19 = New System.Windows.Forms.PictureBox()
        Me.fraPicPacking18 = New System.Windows.Forms.GroupBox()
        Me.btnPicClose18 = New System.Windows.Forms.Button()
        Me.picPacking18 = New System.Windows.Forms.PictureBox()
        Me.fraPicPacking17 = New System.Windows.Forms.GroupBox()
        Me.btnPicClose17 = New System.Windows.Forms.Button()
        Me.picPacking17 = New System.Windows.Forms.PictureBox()
        Me.fraPicPacking16 = New System.Windows.Forms.GroupBox()
        Me.btnPicClose16 = New System.Windows.Forms.Button()
        Me.picPacking16 = New System.Windows.Forms.PictureBox()
        Me.fraPicPacking15 = New System.Windows.Forms.GroupBox()
        Me.btnPicClose15 = New System.Windows.Forms.Button()
        Me.picPacking15 = New System.Windows.Forms.PictureBox()
        Me.fraPicPacking14 = New System.Windows.Forms.GroupBox()
        Me.btnPicClose14 = New System.Windows.Forms.Button()
        Me.picPacking14 = New System.Windows.Forms.PictureBox()
        Me.fraPicPacking13 = New System.Windows.Forms.GroupBox()
        Me.btnPicClose13 = New System.Windows.Forms.Button()
        Me.picPacking13 = New System.Windows.Forms.PictureBox()
        Me.fraPicPacking12 = New System.Windows.Forms.GroupBox()
        Me.btnPicClose12 = New System.Windows.Forms.Button()
        Me.picPacking12 = New System.Windows.Forms.PictureBox()
        Me.fraPicPacking11 = New System.Windows.Forms.GroupBox()
        Me.btnPicClose11 = New System.Windows.Forms.Button()
        Me.picPacking11 = New System.Windows.Forms.PictureBox()
        Me.fraPicPacking10 = New System.Windows.Forms.GroupBox()
        Me.btnPicClose10 = New System.Windows.Forms.Button()
        Me.picPacking10 = New System.Windows.Forms.PictureBox()
        Me.fraPicPacking1 = New System.Windows.Forms.GroupBox()
        Me.btnPicClose1 = New System.Windows.Forms.Button()
        Me.picPacking1 = New System.Windows.Forms.PictureBox()
        Me.fraPicPacking0 = New System.Windows.Forms.GroupBox()
        Me.btnPicClose0 = New System.Windows.Forms.Button()
        Me.picPacking0 = New System.Windows.Forms.PictureBox()
        Me.lblH1 = New System.Windows.Forms.Label()
        Me.fraPicPacking24.SuspendLayout()
        CType(Me.picPacking24, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicPacking23.SuspendLayout()
        CType(Me.picPacking23, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicPacking22.SuspendLayout()
        CType(Me.picPacking22, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicPacking21.SuspendLayout()
        CType(Me.picPacking21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicPacking9.SuspendLayout()
        CType(Me.picPacking9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicPacking8.SuspendLayout()
        CType(Me.picPacking8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicPacking7.SuspendLayout()
        CType(Me.picPacking7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicPacking6.SuspendLayout()
        CType(Me.picPacking6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicPacking5.SuspendLayout()
        CType(Me.picPacking5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicPacking4.SuspendLayout()
        CType(Me.picPacking4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicPacking3.SuspendLayout()
        CType(Me.picPacking3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicPacking20.SuspendLayout()
        CType(Me.picPacking20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicPacking2.SuspendLayout()
        CType(Me.picPacking2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicPacking19.SuspendLayout()
        CType(Me.picPacking19, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicPacking18.SuspendLayout()
        CType(Me.picPacking18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicPacking17.SuspendLayout()
        CType(Me.picPacking17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicPacking16.SuspendLayout()
        CType(Me.picPacking16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicPacking15.SuspendLayout()
        CType(Me.picPacking15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicPacking14.SuspendLayout()
        CType(Me.picPacking14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicPacking13.SuspendLayout()
        CType(Me.picPacking13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicPacking12.SuspendLayout()
        CType(Me.picPacking12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicPacking11.SuspendLayout()
        CType(Me.picPacking11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicPacking10.SuspendLayout()
        CType(Me.picPacking10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicPacking1.SuspendLayout()
        CType(Me.picPacking1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicPacking0.SuspendLayout()
        CType(Me.picPacking0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraPicPacking24
        '
        Me.fraPicPacking24.BackColor = System.Drawing.Color.DarkSlateGray
        Me.fraPicPacking24.Controls.Add(Me.btnPicClose24)
        Me.fraPicPacking24.Controls.Add(Me.picPacking24)
        Me.fraPicPacking24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicPacking24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicPacking24.Location = New System.Drawing.Point(0, 0)
        Me.fraPicPacking24.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking24.Name = "fraPicPacking24"
        Me.fraPicPacking24.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicPacking24.Size = New System.Drawing.Size(483, 490)
        Me.fraPicPacking24.TabIndex = 1769
        Me.fraPicPacking24.TabStop = False
        Me.fraPicPacking24.Visible = False
        '
        'btnPicClose24
        '
        Me.btnPicClose24.BackColor = System.Drawing.SystemColors.Control
        Me.btnPicClose24.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPicClose24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPicClose24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPicClose24.Location = New System.Drawing.Point(445, 1)
        Me.btnPicClose24.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPicClose24.Name = "btnPicClose24"
        Me.btnPicClose24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPicClose24.Size = New System.Drawing.Size(37, 34)
        Me.btnPicClose24.TabIndex = 149
        Me.btnPicClose24.Text = "X"
        Me.btnPicClose24.UseVisualStyleBackColor = False
        '
        'picPacking24
        '
        Me.picPacking24.BackColor = System.Drawing.SystemColors.Control
        Me.picPacking24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPacking24.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPacking24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPacking24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPacking24.Image = CType(resources.GetObject("picPacking24.Image"), System.Drawing.Image)
        Me.picPacking24.Location = New System.Drawing.Point(11, 10)
        Me.picPacking24.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPacking24.Name = "picPacking24"
        Me.picPacking24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPacking24.Size = New System.Drawing.Size(460, 467)
        Me.picPacking24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPacking24.TabIndex = 149
        Me.picPacking24.TabStop = False
        Me.picPacking24.Tag = "24"
        '
        'fraPicPacking23
        '
        Me.fraPicPacking23.BackColor = System.Drawing.Color.DarkSlateGray
        Me.fraPicPacking23.Controls.Add(Me.btnPicClose23)
        Me.fraPicPacking23.Controls.Add(Me.picPacking23)
        Me.fraPicPacking23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicPacking23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicPacking23.Location = New System.Drawing.Point(0, 0)
        Me.fraPicPacking23.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking23.Name = "fraPicPacking23"
        Me.fraPicPacking23.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicPacking23.Size = New System.Drawing.Size(483, 490)
        Me.fraPicPacking23.TabIndex = 1768
        Me.fraPicPacking23.TabStop = False
        Me.fraPicPacking23.Visible = False
        '
        'btnPicClose23
        '
        Me.btnPicClose23.BackColor = System.Drawing.SystemColors.Control
        Me.btnPicClose23.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPicClose23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPicClose23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPicClose23.Location = New System.Drawing.Point(445, 1)
        Me.btnPicClose23.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPicClose23.Name = "btnPicClose23"
        Me.btnPicClose23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPicClose23.Size = New System.Drawing.Size(37, 34)
        Me.btnPicClose23.TabIndex = 148
        Me.btnPicClose23.Text = "X"
        Me.btnPicClose23.UseVisualStyleBackColor = False
        '
        'picPacking23
        '
        Me.picPacking23.BackColor = System.Drawing.SystemColors.Control
        Me.picPacking23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPacking23.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPacking23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPacking23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPacking23.Image = CType(resources.GetObject("picPacking23.Image"), System.Drawing.Image)
        Me.picPacking23.Location = New System.Drawing.Point(11, 10)
        Me.picPacking23.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPacking23.Name = "picPacking23"
        Me.picPacking23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPacking23.Size = New System.Drawing.Size(460, 467)
        Me.picPacking23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPacking23.TabIndex = 148
        Me.picPacking23.TabStop = False
        Me.picPacking23.Tag = "23"
        '
        'fraPicPacking22
        '
        Me.fraPicPacking22.BackColor = System.Drawing.Color.DarkSlateGray
        Me.fraPicPacking22.Controls.Add(Me.btnPicClose22)
        Me.fraPicPacking22.Controls.Add(Me.picPacking22)
        Me.fraPicPacking22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicPacking22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicPacking22.Location = New System.Drawing.Point(0, 0)
        Me.fraPicPacking22.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking22.Name = "fraPicPacking22"
        Me.fraPicPacking22.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicPacking22.Size = New System.Drawing.Size(483, 490)
        Me.fraPicPacking22.TabIndex = 1767
        Me.fraPicPacking22.TabStop = False
        Me.fraPicPacking22.Visible = False
        '
        'btnPicClose22
        '
        Me.btnPicClose22.BackColor = System.Drawing.SystemColors.Control
        Me.btnPicClose22.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPicClose22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPicClose22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPicClose22.Location = New System.Drawing.Point(445, 1)
        Me.btnPicClose22.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPicClose22.Name = "btnPicClose22"
        Me.btnPicClose22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPicClose22.Size = New System.Drawing.Size(37, 34)
        Me.btnPicClose22.TabIndex = 147
        Me.btnPicClose22.Text = "X"
        Me.btnPicClose22.UseVisualStyleBackColor = False
        '
        'picPacking22
        '
        Me.picPacking22.BackColor = System.Drawing.SystemColors.Control
        Me.picPacking22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPacking22.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPacking22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPacking22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPacking22.Image = CType(resources.GetObject("picPacking22.Image"), System.Drawing.Image)
        Me.picPacking22.Location = New System.Drawing.Point(11, 10)
        Me.picPacking22.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPacking22.Name = "picPacking22"
        Me.picPacking22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPacking22.Size = New System.Drawing.Size(460, 467)
        Me.picPacking22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPacking22.TabIndex = 147
        Me.picPacking22.TabStop = False
        Me.picPacking22.Tag = "22"
        '
        'fraPicPacking21
        '
        Me.fraPicPacking21.BackColor = System.Drawing.Color.DarkSlateGray
        Me.fraPicPacking21.Controls.Add(Me.btnPicClose21)
        Me.fraPicPacking21.Controls.Add(Me.picPacking21)
        Me.fraPicPacking21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicPacking21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicPacking21.Location = New System.Drawing.Point(0, 0)
        Me.fraPicPacking21.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking21.Name = "fraPicPacking21"
        Me.fraPicPacking21.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicPacking21.Size = New System.Drawing.Size(483, 490)
        Me.fraPicPacking21.TabIndex = 1766
        Me.fraPicPacking21.TabStop = False
        Me.fraPicPacking21.Visible = False
        '
        'btnPicClose21
        '
        Me.btnPicClose21.BackColor = System.Drawing.SystemColors.Control
        Me.btnPicClose21.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPicClose21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPicClose21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPicClose21.Location = New System.Drawing.Point(445, 1)
        Me.btnPicClose21.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPicClose21.Name = "btnPicClose21"
        Me.btnPicClose21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPicClose21.Size = New System.Drawing.Size(37, 34)
        Me.btnPicClose21.TabIndex = 146
        Me.btnPicClose21.Text = "X"
        Me.btnPicClose21.UseVisualStyleBackColor = False
        '
        'picPacking21
        '
        Me.picPacking21.BackColor = System.Drawing.SystemColors.Control
        Me.picPacking21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPacking21.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPacking21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPacking21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPacking21.Image = CType(resources.GetObject("picPacking21.Image"), System.Drawing.Image)
        Me.picPacking21.Location = New System.Drawing.Point(11, 10)
        Me.picPacking21.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPacking21.Name = "picPacking21"
        Me.picPacking21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPacking21.Size = New System.Drawing.Size(460, 467)
        Me.picPacking21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPacking21.TabIndex = 147
        Me.picPacking21.TabStop = False
        Me.picPacking21.Tag = "21"
        '
        'fraPicPacking9
        '
        Me.fraPicPacking9.BackColor = System.Drawing.Color.Yellow
        Me.fraPicPacking9.Controls.Add(Me.btnPicClose9)
        Me.fraPicPacking9.Controls.Add(Me.picPacking9)
        Me.fraPicPacking9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicPacking9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicPacking9.Location = New System.Drawing.Point(0, 0)
        Me.fraPicPacking9.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking9.Name = "fraPicPacking9"
        Me.fraPicPacking9.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicPacking9.Size = New System.Drawing.Size(455, 357)
        Me.fraPicPacking9.TabIndex = 1767
        Me.fraPicPacking9.TabStop = False
        Me.fraPicPacking9.Visible = False
        '
        'btnPicClose9
        '
        Me.btnPicClose9.BackColor = System.Drawing.SystemColors.Control
        Me.btnPicClose9.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPicClose9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPicClose9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPicClose9.Location = New System.Drawing.Point(419, 0)
        Me.btnPicClose9.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPicClose9.Name = "btnPicClose9"
        Me.btnPicClose9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPicClose9.Size = New System.Drawing.Size(37, 34)
        Me.btnPicClose9.TabIndex = 172
        Me.btnPicClose9.Text = "X"
        Me.btnPicClose9.UseVisualStyleBackColor = False
        '
        'picPacking9
        '
        Me.picPacking9.BackColor = System.Drawing.SystemColors.Control
        Me.picPacking9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPacking9.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPacking9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPacking9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPacking9.Image = CType(resources.GetObject("picPacking9.Image"), System.Drawing.Image)
        Me.picPacking9.Location = New System.Drawing.Point(11, 10)
        Me.picPacking9.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPacking9.Name = "picPacking9"
        Me.picPacking9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPacking9.Size = New System.Drawing.Size(433, 338)
        Me.picPacking9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPacking9.TabIndex = 173
        Me.picPacking9.TabStop = False
        Me.picPacking9.Tag = "9"
        '
        'fraPicPacking8
        '
        Me.fraPicPacking8.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.fraPicPacking8.Controls.Add(Me.btnPicClose8)
        Me.fraPicPacking8.Controls.Add(Me.picPacking8)
        Me.fraPicPacking8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicPacking8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicPacking8.Location = New System.Drawing.Point(0, 0)
        Me.fraPicPacking8.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking8.Name = "fraPicPacking8"
        Me.fraPicPacking8.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicPacking8.Size = New System.Drawing.Size(652, 482)
        Me.fraPicPacking8.TabIndex = 1768
        Me.fraPicPacking8.TabStop = False
        Me.fraPicPacking8.Visible = False
        '
        'btnPicClose8
        '
        Me.btnPicClose8.BackColor = System.Drawing.SystemColors.Control
        Me.btnPicClose8.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPicClose8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPicClose8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPicClose8.Location = New System.Drawing.Point(613, 0)
        Me.btnPicClose8.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPicClose8.Name = "btnPicClose8"
        Me.btnPicClose8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPicClose8.Size = New System.Drawing.Size(37, 34)
        Me.btnPicClose8.TabIndex = 168
        Me.btnPicClose8.Text = "X"
        Me.btnPicClose8.UseVisualStyleBackColor = False
        '
        'picPacking8
        '
        Me.picPacking8.BackColor = System.Drawing.SystemColors.Control
        Me.picPacking8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPacking8.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPacking8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPacking8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPacking8.Image = CType(resources.GetObject("picPacking8.Image"), System.Drawing.Image)
        Me.picPacking8.Location = New System.Drawing.Point(11, 10)
        Me.picPacking8.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPacking8.Name = "picPacking8"
        Me.picPacking8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPacking8.Size = New System.Drawing.Size(627, 461)
        Me.picPacking8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPacking8.TabIndex = 169
        Me.picPacking8.TabStop = False
        Me.picPacking8.Tag = "8"
        '
        'fraPicPacking7
        '
        Me.fraPicPacking7.BackColor = System.Drawing.Color.Yellow
        Me.fraPicPacking7.Controls.Add(Me.btnPicClose7)
        Me.fraPicPacking7.Controls.Add(Me.picPacking7)
        Me.fraPicPacking7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicPacking7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicPacking7.Location = New System.Drawing.Point(0, 0)
        Me.fraPicPacking7.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking7.Name = "fraPicPacking7"
        Me.fraPicPacking7.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicPacking7.Size = New System.Drawing.Size(472, 326)
        Me.fraPicPacking7.TabIndex = 1769
        Me.fraPicPacking7.TabStop = False
        Me.fraPicPacking7.Visible = False
        '
        'btnPicClose7
        '
        Me.btnPicClose7.BackColor = System.Drawing.SystemColors.Control
        Me.btnPicClose7.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPicClose7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPicClose7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPicClose7.Location = New System.Drawing.Point(432, 0)
        Me.btnPicClose7.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPicClose7.Name = "btnPicClose7"
        Me.btnPicClose7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPicClose7.Size = New System.Drawing.Size(37, 34)
        Me.btnPicClose7.TabIndex = 165
        Me.btnPicClose7.Text = "X"
        Me.btnPicClose7.UseVisualStyleBackColor = False
        '
        'picPacking7
        '
        Me.picPacking7.BackColor = System.Drawing.SystemColors.Control
        Me.picPacking7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPacking7.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPacking7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPacking7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPacking7.Image = CType(resources.GetObject("picPacking7.Image"), System.Drawing.Image)
        Me.picPacking7.Location = New System.Drawing.Point(11, 10)
        Me.picPacking7.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPacking7.Name = "picPacking7"
        Me.picPacking7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPacking7.Size = New System.Drawing.Size(448, 307)
        Me.picPacking7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPacking7.TabIndex = 166
        Me.picPacking7.TabStop = False
        Me.picPacking7.Tag = "7"
        '
        'fraPicPacking6
        '
        Me.fraPicPacking6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.fraPicPacking6.Controls.Add(Me.btnPicClose6)
        Me.fraPicPacking6.Controls.Add(Me.picPacking6)
        Me.fraPicPacking6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicPacking6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicPacking6.Location = New System.Drawing.Point(0, 0)
        Me.fraPicPacking6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking6.Name = "fraPicPacking6"
        Me.fraPicPacking6.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.fraPicPacking6.Size = New System.Drawing.Size(557, 514)
        Me.fraPicPacking6.TabIndex = 1770
        Me.fraPicPacking6.TabStop = False
        Me.fraPicPacking6.Visible = False
        '
        'btnPicClose6
        '
        Me.btnPicClose6.BackColor = System.Drawing.SystemColors.Control
        Me.btnPicClose6.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPicClose6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPicClose6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPicClose6.Location = New System.Drawing.Point(520, 0)
        Me.btnPicClose6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPicClose6.Name = "btnPicClose6"
        Me.btnPicClose6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPicClose6.Size = New System.Drawing.Size(37, 34)
        Me.btnPicClose6.TabIndex = 161
        Me.btnPicClose6.Text = "X"
        Me.btnPicClose6.UseVisualStyleBackColor = False
        '
        'picPacking6
        '
        Me.picPacking6.BackColor = System.Drawing.SystemColors.Control
        Me.picPacking6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPacking6.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPacking6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPacking6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPacking6.Image = CType(resources.GetObject("picPacking6.Image"), System.Drawing.Image)
        Me.picPacking6.Location = New System.Drawing.Point(11, 10)
        Me.picPacking6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPacking6.Name = "picPacking6"
        Me.picPacking6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPacking6.Size = New System.Drawing.Size(532, 493)
        Me.picPacking6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPacking6.TabIndex = 162
        Me.picPacking6.TabStop = False
        Me.picPacking6.Tag = "6"
        '
        'fraPicPacking5
        '
        Me.fraPicPacking5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraPicPacking5.Controls.Add(Me.btnPicClose5)
        Me.fraPicPacking5.Controls.Add(Me.picPacking5)
        Me.fraPicPacking5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicPacking5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicPacking5.Location = New System.Drawing.Point(0, 0)
        Me.fraPicPacking5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking5.Name = "fraPicPacking5"
        Me.fraPicPacking5.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicPacking5.Size = New System.Drawing.Size(335, 279)
        Me.fraPicPacking5.TabIndex = 1771
        Me.fraPicPacking5.TabStop = False
        Me.fraPicPacking5.Visible = False
        '
        'btnPicClose5
        '
        Me.btnPicClose5.BackColor = System.Drawing.SystemColors.Control
        Me.btnPicClose5.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPicClose5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPicClose5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPicClose5.Location = New System.Drawing.Point(297, 0)
        Me.btnPicClose5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPicClose5.Name = "btnPicClose5"
        Me.btnPicClose5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPicClose5.Size = New System.Drawing.Size(37, 34)
        Me.btnPicClose5.TabIndex = 157
        Me.btnPicClose5.Text = "X"
        Me.btnPicClose5.UseVisualStyleBackColor = False
        '
        'picPacking5
        '
        Me.picPacking5.BackColor = System.Drawing.SystemColors.Control
        Me.picPacking5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPacking5.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPacking5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPacking5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPacking5.Image = CType(resources.GetObject("picPacking5.Image"), System.Drawing.Image)
        Me.picPacking5.Location = New System.Drawing.Point(11, 10)
        Me.picPacking5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPacking5.Name = "picPacking5"
        Me.picPacking5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPacking5.Size = New System.Drawing.Size(309, 256)
        Me.picPacking5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPacking5.TabIndex = 158
        Me.picPacking5.TabStop = False
        Me.picPacking5.Tag = "5"
        '
        'fraPicPacking4
        '
        Me.fraPicPacking4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.fraPicPacking4.Controls.Add(Me.btnPicClose4)
        Me.fraPicPacking4.Controls.Add(Me.picPacking4)
        Me.fraPicPacking4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicPacking4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicPacking4.Location = New System.Drawing.Point(0, 0)
        Me.fraPicPacking4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking4.Name = "fraPicPacking4"
        Me.fraPicPacking4.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicPacking4.Size = New System.Drawing.Size(500, 396)
        Me.fraPicPacking4.TabIndex = 1772
        Me.fraPicPacking4.TabStop = False
        Me.fraPicPacking4.Visible = False
        '
        'btnPicClose4
        '
        Me.btnPicClose4.BackColor = System.Drawing.SystemColors.Control
        Me.btnPicClose4.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPicClose4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPicClose4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPicClose4.Location = New System.Drawing.Point(464, 0)
        Me.btnPicClose4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPicClose4.Name = "btnPicClose4"
        Me.btnPicClose4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPicClose4.Size = New System.Drawing.Size(37, 34)
        Me.btnPicClose4.TabIndex = 149
        Me.btnPicClose4.Text = "X"
        Me.btnPicClose4.UseVisualStyleBackColor = False
        '
        'picPacking4
        '
        Me.picPacking4.BackColor = System.Drawing.SystemColors.Control
        Me.picPacking4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPacking4.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPacking4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPacking4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPacking4.Image = CType(resources.GetObject("picPacking4.Image"), System.Drawing.Image)
        Me.picPacking4.Location = New System.Drawing.Point(11, 10)
        Me.picPacking4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPacking4.Name = "picPacking4"
        Me.picPacking4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPacking4.Size = New System.Drawing.Size(479, 373)
        Me.picPacking4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPacking4.TabIndex = 150
        Me.picPacking4.TabStop = False
        Me.picPacking4.Tag = "4"
        '
        'fraPicPacking3
        '
        Me.fraPicPacking3.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.fraPicPacking3.Controls.Add(Me.btnPicClose3)
        Me.fraPicPacking3.Controls.Add(Me.picPacking3)
        Me.fraPicPacking3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicPacking3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicPacking3.Location = New System.Drawing.Point(0, 0)
        Me.fraPicPacking3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking3.Name = "fraPicPacking3"
        Me.fraPicPacking3.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicPacking3.Size = New System.Drawing.Size(549, 348)
        Me.fraPicPacking3.TabIndex = 1773
        Me.fraPicPacking3.TabStop = False
        Me.fraPicPacking3.Visible = False
        '
        'btnPicClose3
        '
        Me.btnPicClose3.BackColor = System.Drawing.SystemColors.Control
        Me.btnPicClose3.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPicClose3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPicClose3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPicClose3.Location = New System.Drawing.Point(512, 0)
        Me.btnPicClose3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPicClose3.Name = "btnPicClose3"
        Me.btnPicClose3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPicClose3.Size = New System.Drawing.Size(37, 34)
        Me.btnPicClose3.TabIndex = 146
        Me.btnPicClose3.Text = "X"
        Me.btnPicClose3.UseVisualStyleBackColor = False
        '
        'picPacking3
        '
        Me.picPacking3.BackColor = System.Drawing.SystemColors.Control
        Me.picPacking3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPacking3.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPacking3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPacking3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPacking3.Image = CType(resources.GetObject("picPacking3.Image"), System.Drawing.Image)
        Me.picPacking3.Location = New System.Drawing.Point(11, 10)
        Me.picPacking3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPacking3.Name = "picPacking3"
        Me.picPacking3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPacking3.Size = New System.Drawing.Size(396, 265)
        Me.picPacking3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPacking3.TabIndex = 147
        Me.picPacking3.TabStop = False
        Me.picPacking3.Tag = "3"
        '
        'fraPicPacking20
        '
        Me.fraPicPacking20.BackColor = System.Drawing.Color.Olive
        Me.fraPicPacking20.Controls.Add(Me.btnPicClose20)
        Me.fraPicPacking20.Controls.Add(Me.picPacking20)
        Me.fraPicPacking20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicPacking20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicPacking20.Location = New System.Drawing.Point(0, 0)
        Me.fraPicPacking20.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking20.Name = "fraPicPacking20"
        Me.fraPicPacking20.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicPacking20.Size = New System.Drawing.Size(416, 293)
        Me.fraPicPacking20.TabIndex = 1775
        Me.fraPicPacking20.TabStop = False
        Me.fraPicPacking20.Visible = False
        '
        'btnPicClose20
        '
        Me.btnPicClose20.BackColor = System.Drawing.SystemColors.Control
        Me.btnPicClose20.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPicClose20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPicClose20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPicClose20.Location = New System.Drawing.Point(379, 0)
        Me.btnPicClose20.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPicClose20.Name = "btnPicClose20"
        Me.btnPicClose20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPicClose20.Size = New System.Drawing.Size(37, 34)
        Me.btnPicClose20.TabIndex = 193
        Me.btnPicClose20.Text = "X"
        Me.btnPicClose20.UseVisualStyleBackColor = False
        '
        'picPacking20
        '
        Me.picPacking20.BackColor = System.Drawing.SystemColors.Control
        Me.picPacking20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPacking20.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPacking20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPacking20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPacking20.Image = CType(resources.GetObject("picPacking20.Image"), System.Drawing.Image)
        Me.picPacking20.Location = New System.Drawing.Point(11, 10)
        Me.picPacking20.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPacking20.Name = "picPacking20"
        Me.picPacking20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPacking20.Size = New System.Drawing.Size(393, 272)
        Me.picPacking20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPacking20.TabIndex = 194
        Me.picPacking20.TabStop = False
        Me.picPacking20.Tag = "20"
        '
        'fraPicPacking2
        '
        Me.fraPicPacking2.BackColor = System.Drawing.Color.Blue
        Me.fraPicPacking2.Controls.Add(Me.btnPicClose2)
        Me.fraPicPacking2.Controls.Add(Me.picPacking2)
        Me.fraPicPacking2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicPacking2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicPacking2.Location = New System.Drawing.Point(0, 0)
        Me.fraPicPacking2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking2.Name = "fraPicPacking2"
        Me.fraPicPacking2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicPacking2.Size = New System.Drawing.Size(644, 405)
        Me.fraPicPacking2.TabIndex = 1776
        Me.fraPicPacking2.TabStop = False
        Me.fraPicPacking2.Visible = False
        '
        'btnPicClose2
        '
        Me.btnPicClose2.BackColor = System.Drawing.SystemColors.Control
        Me.btnPicClose2.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPicClose2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPicClose2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPicClose2.Location = New System.Drawing.Point(605, 0)
        Me.btnPicClose2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPicClose2.Name = "btnPicClose2"
        Me.btnPicClose2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPicClose2.Size = New System.Drawing.Size(37, 34)
        Me.btnPicClose2.TabIndex = 143
        Me.btnPicClose2.Text = "X"
        Me.btnPicClose2.UseVisualStyleBackColor = False
        '
        'picPacking2
        '
        Me.picPacking2.BackColor = System.Drawing.SystemColors.Control
        Me.picPacking2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPacking2.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPacking2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPacking2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPacking2.Image = CType(resources.GetObject("picPacking2.Image"), System.Drawing.Image)
        Me.picPacking2.Location = New System.Drawing.Point(11, 10)
        Me.picPacking2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPacking2.Name = "picPacking2"
        Me.picPacking2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPacking2.Size = New System.Drawing.Size(621, 382)
        Me.picPacking2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPacking2.TabIndex = 144
        Me.picPacking2.TabStop = False
        Me.picPacking2.Tag = "2"
        '
        'fraPicPacking19
        '
        Me.fraPicPacking19.BackColor = System.Drawing.Color.DarkOrange
        Me.fraPicPacking19.Controls.Add(Me.btnPicClose19)
        Me.fraPicPacking19.Controls.Add(Me.picPacking19)
        Me.fraPicPacking19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicPacking19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicPacking19.Location = New System.Drawing.Point(0, 0)
        Me.fraPicPacking19.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking19.Name = "fraPicPacking19"
        Me.fraPicPacking19.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicPacking19.Size = New System.Drawing.Size(621, 416)
        Me.fraPicPacking19.TabIndex = 1777
        Me.fraPicPacking19.TabStop = False
        Me.fraPicPacking19.Visible = False
        '
        'btnPicClose19
        '
        Me.btnPicClose19.BackColor = System.Drawing.SystemColors.Control
        Me.btnPicClose19.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPicClose19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPicClose19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPicClose19.Location = New System.Drawing.Point(581, 0)
        Me.btnPicClose19.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPicClose19.Name = "btnPicClose19"
        Me.btnPicClose19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPicClose19.Size = New System.Drawing.Size(37, 34)
        Me.btnPicClose19.TabIndex = 193
        Me.btnPicClose19.Text = "X"
        Me.btnPicClose19.UseVisualStyleBackColor = False
        '
        'picPacking19
        '
        Me.picPacking19.BackColor = System.Drawing.SystemColors.Control
        Me.picPacking19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPacking19.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPacking19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPacking19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPacking19.Image = CType(resources.GetObject("picPacking19.Image"), System.Drawing.Image)
        Me.picPacking19.Location = New System.Drawing.Point(11, 10)
        Me.picPacking19.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPacking19.Name = "picPacking19"
        Me.picPacking19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPacking19.Size = New System.Drawing.Size(450, 322)
        Me.picPacking19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPacking19.TabIndex = 194
        Me.picPacking19.TabStop = False
        Me.picPacking19.Tag = "19"
        '
        'fraPicPacking18
        '
        Me.fraPicPacking18.BackColor = System.Drawing.Color.Olive
        Me.fraPicPacking18.Controls.Add(Me.btnPicClose18)
        Me.fraPicPacking18.Controls.Add(Me.picPacking18)
        Me.fraPicPacking18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicPacking18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicPacking18.Location = New System.Drawing.Point(0, 0)
        Me.fraPicPacking18.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking18.Name = "fraPicPacking18"
        Me.fraPicPacking18.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicPacking18.Size = New System.Drawing.Size(643, 406)
        Me.fraPicPacking18.TabIndex = 1778
        Me.fraPicPacking18.TabStop = False
        Me.fraPicPacking18.Visible = False
        '
        'btnPicClose18
        '
        Me.btnPicClose18.BackColor = System.Drawing.SystemColors.Control
        Me.btnPicClose18.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPicClose18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPicClose18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPicClose18.Location = New System.Drawing.Point(603, 0)
        Me.btnPicClose18.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPicClose18.Name = "btnPicClose18"
        Me.btnPicClose18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPicClose18.Size = New System.Drawing.Size(37, 34)
        Me.btnPicClose18.TabIndex = 143
        Me.btnPicClose18.Text = "X"
        Me.btnPicClose18.UseVisualStyleBackColor = False
        '
        'picPacking18
        '
        Me.picPacking18.BackColor = System.Drawing.SystemColors.Control
        Me.picPacking18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPacking18.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPacking18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPacking18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPacking18.Image = CType(resources.GetObject("picPacking18.Image"), System.Drawing.Image)
        Me.picPacking18.Location = New System.Drawing.Point(11, 10)
        Me.picPacking18.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPacking18.Name = "picPacking18"
        Me.picPacking18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPacking18.Size = New System.Drawing.Size(621, 384)
        Me.picPacking18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPacking18.TabIndex = 144
        Me.picPacking18.TabStop = False
        Me.picPacking18.Tag = "18"
        '
        'fraPicPacking17
        '
        Me.fraPicPacking17.BackColor = System.Drawing.Color.Sienna
        Me.fraPicPacking17.Controls.Add(Me.btnPicClose17)
        Me.fraPicPacking17.Controls.Add(Me.picPacking17)
        Me.fraPicPacking17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicPacking17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicPacking17.Location = New System.Drawing.Point(0, 0)
        Me.fraPicPacking17.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking17.Name = "fraPicPacking17"
        Me.fraPicPacking17.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicPacking17.Size = New System.Drawing.Size(472, 234)
        Me.fraPicPacking17.TabIndex = 1779
        Me.fraPicPacking17.TabStop = False
        Me.fraPicPacking17.Visible = False
        '
        'btnPicClose17
        '
        Me.btnPicClose17.BackColor = System.Drawing.SystemColors.Control
        Me.btnPicClose17.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPicClose17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPicClose17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPicClose17.Location = New System.Drawing.Point(435, 0)
        Me.btnPicClose17.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPicClose17.Name = "btnPicClose17"
        Me.btnPicClose17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPicClose17.Size = New System.Drawing.Size(37, 34)
        Me.btnPicClose17.TabIndex = 193
        Me.btnPicClose17.Text = "X"
        Me.btnPicClose17.UseVisualStyleBackColor = False
        '
        'picPacking17
        '
        Me.picPacking17.BackColor = System.Drawing.SystemColors.Control
        Me.picPacking17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPacking17.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPacking17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPacking17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPacking17.Image = CType(resources.GetObject("picPacking17.Image"), System.Drawing.Image)
        Me.picPacking17.Location = New System.Drawing.Point(11, 10)
        Me.picPacking17.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPacking17.Name = "picPacking17"
        Me.picPacking17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPacking17.Size = New System.Drawing.Size(447, 213)
        Me.picPacking17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPacking17.TabIndex = 194
        Me.picPacking17.TabStop = False
        Me.picPacking17.Tag = "17"
        '
        'fraPicPacking16
        '
        Me.fraPicPacking16.BackColor = System.Drawing.Color.CornflowerBlue
        Me.fraPicPacking16.Controls.Add(Me.btnPicClose16)
        Me.fraPicPacking16.Controls.Add(Me.picPacking16)
        Me.fraPicPacking16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicPacking16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicPacking16.Location = New System.Drawing.Point(0, 0)
        Me.fraPicPacking16.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking16.Name = "fraPicPacking16"
        Me.fraPicPacking16.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicPacking16.Size = New System.Drawing.Size(416, 293)
        Me.fraPicPacking16.TabIndex = 1780
        Me.fraPicPacking16.TabStop = False
        Me.fraPicPacking16.Visible = False
        '
        'btnPicClose16
        '
        Me.btnPicClose16.BackColor = System.Drawing.SystemColors.Control
        Me.btnPicClose16.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPicClose16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPicClose16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPicClose16.Location = New System.Drawing.Point(379, 0)
        Me.btnPicClose16.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPicClose16.Name = "btnPicClose16"
        Me.btnPicClose16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPicClose16.Size = New System.Drawing.Size(37, 34)
        Me.btnPicClose16.TabIndex = 193
        Me.btnPicClose16.Text = "X"
        Me.btnPicClose16.UseVisualStyleBackColor = False
        '
        'picPacking16
        '
        Me.picPacking16.BackColor = System.Drawing.SystemColors.Control
        Me.picPacking16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPacking16.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPacking16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPacking16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPacking16.Image = CType(resources.GetObject("picPacking16.Image"), System.Drawing.Image)
        Me.picPacking16.Location = New System.Drawing.Point(11, 10)
        Me.picPacking16.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPacking16.Name = "picPacking16"
        Me.picPacking16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPacking16.Size = New System.Drawing.Size(393, 272)
        Me.picPacking16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPacking16.TabIndex = 194
        Me.picPacking16.TabStop = False
        Me.picPacking16.Tag = "16"
        '
        'fraPicPacking15
        '
        Me.fraPicPacking15.BackColor = System.Drawing.Color.DarkSalmon
        Me.fraPicPacking15.Controls.Add(Me.btnPicClose15)
        Me.fraPicPacking15.Controls.Add(Me.picPacking15)
        Me.fraPicPacking15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicPacking15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicPacking15.Location = New System.Drawing.Point(0, 0)
        Me.fraPicPacking15.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking15.Name = "fraPicPacking15"
        Me.fraPicPacking15.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicPacking15.Size = New System.Drawing.Size(523, 482)
        Me.fraPicPacking15.TabIndex = 1781
        Me.fraPicPacking15.TabStop = False
        Me.fraPicPacking15.Visible = False
        '
        'btnPicClose15
        '
        Me.btnPicClose15.BackColor = System.Drawing.SystemColors.Control
        Me.btnPicClose15.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPicClose15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPicClose15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPicClose15.Location = New System.Drawing.Point(483, 0)
        Me.btnPicClose15.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPicClose15.Name = "btnPicClose15"
        Me.btnPicClose15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPicClose15.Size = New System.Drawing.Size(37, 34)
        Me.btnPicClose15.TabIndex = 193
        Me.btnPicClose15.Text = "X"
        Me.btnPicClose15.UseVisualStyleBackColor = False
        '
        'picPacking15
        '
        Me.picPacking15.BackColor = System.Drawing.SystemColors.Control
        Me.picPacking15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPacking15.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPacking15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPacking15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPacking15.Image = CType(resources.GetObject("picPacking15.Image"), System.Drawing.Image)
        Me.picPacking15.Location = New System.Drawing.Point(11, 10)
        Me.picPacking15.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPacking15.Name = "picPacking15"
        Me.picPacking15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPacking15.Size = New System.Drawing.Size(499, 461)
        Me.picPacking15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPacking15.TabIndex = 194
        Me.picPacking15.TabStop = False
        Me.picPacking15.Tag = "15"
        '
        'fraPicPacking14
        '
        Me.fraPicPacking14.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.fraPicPacking14.Controls.Add(Me.btnPicClose14)
        Me.fraPicPacking14.Controls.Add(Me.picPacking14)
        Me.fraPicPacking14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicPacking14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicPacking14.Location = New System.Drawing.Point(0, 0)
        Me.fraPicPacking14.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking14.Name = "fraPicPacking14"
        Me.fraPicPacking14.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicPacking14.Size = New System.Drawing.Size(557, 606)
        Me.fraPicPacking14.TabIndex = 1782
        Me.fraPicPacking14.TabStop = False
        Me.fraPicPacking14.Visible = False
        '
        'btnPicClose14
        '
        Me.btnPicClose14.BackColor = System.Drawing.SystemColors.Control
        Me.btnPicClose14.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPicClose14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPicClose14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPicClose14.Location = New System.Drawing.Point(520, 0)
        Me.btnPicClose14.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPicClose14.Name = "btnPicClose14"
        Me.btnPicClose14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPicClose14.Size = New System.Drawing.Size(37, 34)
        Me.btnPicClose14.TabIndex = 190
        Me.btnPicClose14.Text = "X"
        Me.btnPicClose14.UseVisualStyleBackColor = False
        '
        'picPacking14
        '
        Me.picPacking14.BackColor = System.Drawing.SystemColors.Control
        Me.picPacking14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPacking14.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPacking14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPacking14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPacking14.Image = CType(resources.GetObject("picPacking14.Image"), System.Drawing.Image)
        Me.picPacking14.Location = New System.Drawing.Point(11, 10)
        Me.picPacking14.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPacking14.Name = "picPacking14"
        Me.picPacking14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPacking14.Size = New System.Drawing.Size(535, 584)
        Me.picPacking14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPacking14.TabIndex = 191
        Me.picPacking14.TabStop = False
        Me.picPacking14.Tag = "14"
        '
        'fraPicPacking13
        '
        Me.fraPicPacking13.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.fraPicPacking13.Controls.Add(Me.btnPicClose13)
        Me.fraPicPacking13.Controls.Add(Me.picPacking13)
        Me.fraPicPacking13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicPacking13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicPacking13.Location = New System.Drawing.Point(0, 0)
        Me.fraPicPacking13.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking13.Name = "fraPicPacking13"
        Me.fraPicPacking13.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicPacking13.Size = New System.Drawing.Size(673, 452)
        Me.fraPicPacking13.TabIndex = 1783
        Me.fraPicPacking13.TabStop = False
        Me.fraPicPacking13.Visible = False
        '
        'btnPicClose13
        '
        Me.btnPicClose13.BackColor = System.Drawing.SystemColors.Control
        Me.btnPicClose13.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPicClose13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPicClose13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPicClose13.Location = New System.Drawing.Point(632, 0)
        Me.btnPicClose13.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPicClose13.Name = "btnPicClose13"
        Me.btnPicClose13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPicClose13.Size = New System.Drawing.Size(37, 34)
        Me.btnPicClose13.TabIndex = 214
        Me.btnPicClose13.Text = "X"
        Me.btnPicClose13.UseVisualStyleBackColor = False
        '
        'picPacking13
        '
        Me.picPacking13.BackColor = System.Drawing.SystemColors.Control
        Me.picPacking13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPacking13.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPacking13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPacking13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPacking13.Image = CType(resources.GetObject("picPacking13.Image"), System.Drawing.Image)
        Me.picPacking13.Location = New System.Drawing.Point(11, 10)
        Me.picPacking13.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPacking13.Name = "picPacking13"
        Me.picPacking13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPacking13.Size = New System.Drawing.Size(648, 427)
        Me.picPacking13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPacking13.TabIndex = 215
        Me.picPacking13.TabStop = False
        Me.picPacking13.Tag = "13"
        '
        'fraPicPacking12
        '
        Me.fraPicPacking12.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.fraPicPacking12.Controls.Add(Me.btnPicClose12)
        Me.fraPicPacking12.Controls.Add(Me.picPacking12)
        Me.fraPicPacking12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicPacking12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicPacking12.Location = New System.Drawing.Point(0, 0)
        Me.fraPicPacking12.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking12.Name = "fraPicPacking12"
        Me.fraPicPacking12.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicPacking12.Size = New System.Drawing.Size(687, 497)
        Me.fraPicPacking12.TabIndex = 1784
        Me.fraPicPacking12.TabStop = False
        Me.fraPicPacking12.Visible = False
        '
        'btnPicClose12
        '
        Me.btnPicClose12.BackColor = System.Drawing.SystemColors.Control
        Me.btnPicClose12.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPicClose12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPicClose12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPicClose12.Location = New System.Drawing.Point(645, 0)
        Me.btnPicClose12.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPicClose12.Name = "btnPicClose12"
        Me.btnPicClose12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPicClose12.Size = New System.Drawing.Size(37, 34)
        Me.btnPicClose12.TabIndex = 193
        Me.btnPicClose12.Text = "X"
        Me.btnPicClose12.UseVisualStyleBackColor = False
        '
        'picPacking12
        '
        Me.picPacking12.BackColor = System.Drawing.SystemColors.Control
        Me.picPacking12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPacking12.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPacking12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPacking12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPacking12.Image = CType(resources.GetObject("picPacking12.Image"), System.Drawing.Image)
        Me.picPacking12.Location = New System.Drawing.Point(11, 10)
        Me.picPacking12.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPacking12.Name = "picPacking12"
        Me.picPacking12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPacking12.Size = New System.Drawing.Size(665, 475)
        Me.picPacking12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPacking12.TabIndex = 194
        Me.picPacking12.TabStop = False
        Me.picPacking12.Tag = "12"
        '
        'fraPicPacking11
        '
        Me.fraPicPacking11.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.fraPicPacking11.Controls.Add(Me.btnPicClose11)
        Me.fraPicPacking11.Controls.Add(Me.picPacking11)
        Me.fraPicPacking11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicPacking11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicPacking11.Location = New System.Drawing.Point(0, 0)
        Me.fraPicPacking11.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking11.Name = "fraPicPacking11"
        Me.fraPicPacking11.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicPacking11.Size = New System.Drawing.Size(661, 411)
        Me.fraPicPacking11.TabIndex = 1785
        Me.fraPicPacking11.TabStop = False
        Me.fraPicPacking11.Visible = False
        '
        'btnPicClose11
        '
        Me.btnPicClose11.BackColor = System.Drawing.SystemColors.Control
        Me.btnPicClose11.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPicClose11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPicClose11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPicClose11.Location = New System.Drawing.Point(621, 2)
        Me.btnPicClose11.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPicClose11.Name = "btnPicClose11"
        Me.btnPicClose11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPicClose11.Size = New System.Drawing.Size(37, 34)
        Me.btnPicClose11.TabIndex = 190
        Me.btnPicClose11.Tag = "11"
        Me.btnPicClose11.Text = "X"
        Me.btnPicClose11.UseVisualStyleBackColor = False
        '
        'picPacking11
        '
        Me.picPacking11.BackColor = System.Drawing.SystemColors.Control
        Me.picPacking11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPacking11.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPacking11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPacking11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPacking11.Image = CType(resources.GetObject("picPacking11.Image"), System.Drawing.Image)
        Me.picPacking11.Location = New System.Drawing.Point(11, 10)
        Me.picPacking11.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPacking11.Name = "picPacking11"
        Me.picPacking11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPacking11.Size = New System.Drawing.Size(639, 389)
        Me.picPacking11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPacking11.TabIndex = 191
        Me.picPacking11.TabStop = False
        Me.picPacking11.Tag = "11"
        '
        'fraPicPacking10
        '
        Me.fraPicPacking10.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.fraPicPacking10.Controls.Add(Me.btnPicClose10)
        Me.fraPicPacking10.Controls.Add(Me.picPacking10)
        Me.fraPicPacking10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicPacking10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicPacking10.Location = New System.Drawing.Point(0, 0)
        Me.fraPicPacking10.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking10.Name = "fraPicPacking10"
        Me.fraPicPacking10.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicPacking10.Size = New System.Drawing.Size(687, 475)
        Me.fraPicPacking10.TabIndex = 1786
        Me.fraPicPacking10.TabStop = False
        Me.fraPicPacking10.Visible = False
        '
        'btnPicClose10
        '
        Me.btnPicClose10.BackColor = System.Drawing.SystemColors.Control
        Me.btnPicClose10.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPicClose10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPicClose10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPicClose10.Location = New System.Drawing.Point(647, 0)
        Me.btnPicClose10.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPicClose10.Name = "btnPicClose10"
        Me.btnPicClose10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPicClose10.Size = New System.Drawing.Size(37, 34)
        Me.btnPicClose10.TabIndex = 181
        Me.btnPicClose10.Text = "X"
        Me.btnPicClose10.UseVisualStyleBackColor = False
        '
        'picPacking10
        '
        Me.picPacking10.BackColor = System.Drawing.SystemColors.Control
        Me.picPacking10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPacking10.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPacking10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPacking10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPacking10.Image = CType(resources.GetObject("picPacking10.Image"), System.Drawing.Image)
        Me.picPacking10.Location = New System.Drawing.Point(11, 10)
        Me.picPacking10.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPacking10.Name = "picPacking10"
        Me.picPacking10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPacking10.Size = New System.Drawing.Size(664, 454)
        Me.picPacking10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPacking10.TabIndex = 182
        Me.picPacking10.TabStop = False
        Me.picPacking10.Tag = "10"
        '
        'fraPicPacking1
        '
        Me.fraPicPacking1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.fraPicPacking1.Controls.Add(Me.btnPicClose1)
        Me.fraPicPacking1.Controls.Add(Me.picPacking1)
        Me.fraPicPacking1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicPacking1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicPacking1.Location = New System.Drawing.Point(0, 0)
        Me.fraPicPacking1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking1.Name = "fraPicPacking1"
        Me.fraPicPacking1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicPacking1.Size = New System.Drawing.Size(555, 512)
        Me.fraPicPacking1.TabIndex = 1787
        Me.fraPicPacking1.TabStop = False
        Me.fraPicPacking1.Visible = False
        '
        'btnPicClose1
        '
        Me.btnPicClose1.BackColor = System.Drawing.SystemColors.Control
        Me.btnPicClose1.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPicClose1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPicClose1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPicClose1.Location = New System.Drawing.Point(519, 0)
        Me.btnPicClose1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPicClose1.Name = "btnPicClose1"
        Me.btnPicClose1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPicClose1.Size = New System.Drawing.Size(37, 34)
        Me.btnPicClose1.TabIndex = 140
        Me.btnPicClose1.Text = "X"
        Me.btnPicClose1.UseVisualStyleBackColor = False
        '
        'picPacking1
        '
        Me.picPacking1.BackColor = System.Drawing.SystemColors.Control
        Me.picPacking1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPacking1.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPacking1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPacking1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPacking1.Image = CType(resources.GetObject("picPacking1.Image"), System.Drawing.Image)
        Me.picPacking1.Location = New System.Drawing.Point(11, 10)
        Me.picPacking1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPacking1.Name = "picPacking1"
        Me.picPacking1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPacking1.Size = New System.Drawing.Size(532, 491)
        Me.picPacking1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPacking1.TabIndex = 141
        Me.picPacking1.TabStop = False
        Me.picPacking1.Tag = "1"
        '
        'fraPicPacking0
        '
        Me.fraPicPacking0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraPicPacking0.Controls.Add(Me.btnPicClose0)
        Me.fraPicPacking0.Controls.Add(Me.picPacking0)
        Me.fraPicPacking0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicPacking0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicPacking0.Location = New System.Drawing.Point(0, 0)
        Me.fraPicPacking0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking0.Name = "fraPicPacking0"
        Me.fraPicPacking0.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraPicPacking0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicPacking0.Size = New System.Drawing.Size(435, 463)
        Me.fraPicPacking0.TabIndex = 1788
        Me.fraPicPacking0.TabStop = False
        Me.fraPicPacking0.Visible = False
        '
        'btnPicClose0
        '
        Me.btnPicClose0.BackColor = System.Drawing.SystemColors.Control
        Me.btnPicClose0.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPicClose0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPicClose0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPicClose0.Location = New System.Drawing.Point(397, 0)
        Me.btnPicClose0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnPicClose0.Name = "btnPicClose0"
        Me.btnPicClose0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPicClose0.Size = New System.Drawing.Size(37, 34)
        Me.btnPicClose0.TabIndex = 137
        Me.btnPicClose0.Text = "X"
        Me.btnPicClose0.UseVisualStyleBackColor = False
        '
        'picPacking0
        '
        Me.picPacking0.BackColor = System.Drawing.SystemColors.Control
        Me.picPacking0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPacking0.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPacking0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPacking0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picPacking0.Image = CType(resources.GetObject("picPacking0.Image"), System.Drawing.Image)
        Me.picPacking0.Location = New System.Drawing.Point(11, 10)
        Me.picPacking0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picPacking0.Name = "picPacking0"
        Me.picPacking0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPacking0.Size = New System.Drawing.Size(413, 445)
        Me.picPacking0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPacking0.TabIndex = 138
        Me.picPacking0.TabStop = False
        Me.picPacking0.Tag = "0"
        '
        'lblH1
        '
        Me.lblH1.Location = New System.Drawing.Point(591, 582)
        Me.lblH1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblH1.Name = "lblH1"
        Me.lblH1.Size = New System.Drawing.Size(1, 1)
        Me.lblH1.TabIndex = 1789
        '
        'frmPictures
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(693, 608)
        Me.Controls.Add(Me.fraPicPacking24)
        Me.Controls.Add(Me.fraPicPacking23)
        Me.Controls.Add(Me.fraPicPacking22)
        Me.Controls.Add(Me.fraPicPacking21)
        Me.Controls.Add(Me.fraPicPacking14)
        Me.Controls.Add(Me.fraPicPacking0)
        Me.Controls.Add(Me.lblH1)
        Me.Controls.Add(Me.fraPicPacking11)
        Me.Controls.Add(Me.fraPicPacking1)
        Me.Controls.Add(Me.fraPicPacking10)
        Me.Controls.Add(Me.fraPicPacking12)
        Me.Controls.Add(Me.fraPicPacking13)
        Me.Controls.Add(Me.fraPicPacking15)
        Me.Controls.Add(Me.fraPicPacking16)
        Me.Controls.Add(Me.fraPicPacking17)
        Me.Controls.Add(Me.fraPicPacking18)
        Me.Controls.Add(Me.fraPicPacking19)
        Me.Controls.Add(Me.fraPicPacking2)
        Me.Controls.Add(Me.fraPicPacking20)
        Me.Controls.Add(Me.fraPicPacking3)
        Me.Controls.Add(Me.fraPicPacking4)
        Me.Controls.Add(Me.fraPicPacking5)
        Me.Controls.Add(Me.fraPicPacking6)
        Me.Controls.Add(Me.fraPicPacking7)
        Me.Controls.Add(Me.fraPicPacking8)
        Me.Controls.Add(Me.fraPicPacking9)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmPictures"
        Me.fraPicPacking24.ResumeLayout(False)
        CType(Me.picPacking24, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicPacking23.ResumeLayout(False)
        CType(Me.picPacking23, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicPacking22.ResumeLayout(False)
        CType(Me.picPacking22, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicPacking21.ResumeLayout(False)
        CType(Me.picPacking21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicPacking9.ResumeLayout(False)
        CType(Me.picPacking9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicPacking8.ResumeLayout(False)
        CType(Me.picPacking8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicPacking7.ResumeLayout(False)
        CType(Me.picPacking7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicPacking6.ResumeLayout(False)
        CType(Me.picPacking6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicPacking5.ResumeLayout(False)
        CType(Me.picPacking5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicPacking4.ResumeLayout(False)
        CType(Me.picPacking4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicPacking3.ResumeLayout(False)
        Me.fraPicPacking3.PerformLayout()
        CType(Me.picPacking3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicPacking20.ResumeLayout(False)
        CType(Me.picPacking20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicPacking2.ResumeLayout(False)
        CType(Me.picPacking2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicPacking19.ResumeLayout(False)
        Me.fraPicPacking19.PerformLayout()
        CType(Me.picPacking19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicPacking18.ResumeLayout(False)
        CType(Me.picPacking18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicPacking17.ResumeLayout(False)
        CType(Me.picPacking17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicPacking16.ResumeLayout(False)
        CType(Me.picPacking16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicPacking15.ResumeLayout(False)
        CType(Me.picPacking15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicPacking14.ResumeLayout(False)
        CType(Me.picPacking14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicPacking13.ResumeLayout(False)
        CType(Me.picPacking13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicPacking12.ResumeLayout(False)
        CType(Me.picPacking12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicPacking11.ResumeLayout(False)
        CType(Me.picPacking11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicPacking10.ResumeLayout(False)
        CType(Me.picPacking10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicPacking1.ResumeLayout(False)
        CType(Me.picPacking1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicPacking0.ResumeLayout(False)
        CType(Me.picPacking0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
