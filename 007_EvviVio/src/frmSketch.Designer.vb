Partial Class frmSketch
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
	Public WithEvents fraPicTray2 As System.Windows.Forms.GroupBox
	Public WithEvents picTray2 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicTray1 As System.Windows.Forms.GroupBox
	Public WithEvents fraPicTray0 As System.Windows.Forms.GroupBox
	Public WithEvents picTray0 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicTray3 As System.Windows.Forms.GroupBox
	Public WithEvents picTray3 As System.Windows.Forms.PictureBox
	Public WithEvents picTray4 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicTray7 As System.Windows.Forms.GroupBox
	Public WithEvents picTray7 As System.Windows.Forms.PictureBox
	Public WithEvents fraPicTray5 As System.Windows.Forms.GroupBox
	Public WithEvents fraPicTray6 As System.Windows.Forms.GroupBox
	Public WithEvents picTray6 As System.Windows.Forms.PictureBox
	Public WithEvents lblH1 As System.Windows.Forms.Label
    Public WithEvents fraPicTray10 As System.Windows.Forms.GroupBox
    Public WithEvents picTray10 As System.Windows.Forms.PictureBox
    Public WithEvents fraPicTray8 As System.Windows.Forms.GroupBox
    Public WithEvents picTray8 As System.Windows.Forms.PictureBox
    Public WithEvents fraPicTray9 As System.Windows.Forms.GroupBox
    Public WithEvents picTray9 As System.Windows.Forms.PictureBox
    Public WithEvents fraPicTray11 As System.Windows.Forms.GroupBox
    Public WithEvents picTray11 As System.Windows.Forms.PictureBox
    Public WithEvents fraPicTray12 As System.Windows.Forms.GroupBox
    Public WithEvents picTray12 As System.Windows.Forms.PictureBox
    Public WithEvents fraPicTray13 As System.Windows.Forms.GroupBox
    Public WithEvents picTray13 As System.Windows.Forms.PictureBox
    Public WithEvents fraPicTray14 As System.Windows.Forms.GroupBox
    Public WithEvents picTray14 As System.Windows.Forms.PictureBox
    Public WithEvents fraPicTray15 As System.Windows.Forms.GroupBox
    Public WithEvents picTray15 As System.Windows.Forms.PictureBox
    Public WithEvents fraPicTray17 As System.Windows.Forms.GroupBox
    Public WithEvents picTray17 As System.Windows.Forms.PictureBox
    Public WithEvents fraPicTray18 As System.Windows.Forms.GroupBox
    Public WithEvents picTray18 As System.Windows.Forms.PictureBox
    Public WithEvents fraPicTray19 As System.Windows.Forms.GroupBox
    Public WithEvents picTray1 As System.Windows.Forms.PictureBox
    Public WithEvents picTray5 As System.Windows.Forms.PictureBox
    Friend WithEvents Picture1 As System.Windows.Forms.PictureBox
    Public WithEvents fraPicTray4 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSketch))
        Me.fraPicTray2 = New System.Windows.Forms.GroupBox()
        Me.picTray2 = New System.Windows.Forms.PictureBox()
        Me.fraPicTray1 = New System.Windows.Forms.GroupBox()
        Me.picTray1 = New System.Windows.Forms.PictureBox()
        Me.fraPicTray0 = New System.Windows.Forms.GroupBox()
        Me.picTray0 = New System.Windows.Forms.PictureBox()
        Me.fraPicTray3 = New System.Windows.Forms.GroupBox()
        Me.picTray3 = New System.Windows.Forms.PictureBox()
        Me.fraPicTray4 = New System.Windows.Forms.GroupBox()
        Me.picTray4 = New System.Windows.Forms.PictureBox()
        Me.fraPicTray7 = New System.Windows.Forms.GroupBox()
        Me.picTray7 = New System.Windows.Forms.PictureBox()
        Me.fraPicTray5 = New System.Windows.Forms.GroupBox()
        Me.picTray5 = New System.Windows.Forms.PictureBox()
        Me.fraPicTray6 = New System.Windows.Forms.GroupBox()
        Me.picTray6 = New System.Windows.Forms.PictureBox()
        Me.lblH1 = New System.Windows.Forms.Label()
        Me.fraPicTray10 = New System.Windows.Forms.GroupBox()
        Me.picTray10 = New System.Windows.Forms.PictureBox()
        Me.fraPicTray8 = New System.Windows.Forms.GroupBox()
        Me.picTray8 = New System.Windows.Forms.PictureBox()
        Me.fraPicTray9 = New System.Windows.Forms.GroupBox()
        Me.picTray9 = New System.Windows.Forms.PictureBox()
        Me.fraPicTray11 = New System.Windows.Forms.GroupBox()
        Me.picTray11 = New System.Windows.Forms.PictureBox()
        Me.fraPicTray12 = New System.Windows.Forms.GroupBox()
        Me.picTray12 = New System.Windows.Forms.PictureBox()
        Me.fraPicTray13 = New System.Windows.Forms.GroupBox()
        Me.picTray13 = New System.Windows.Forms.PictureBox()
        Me.fraPicTray14 = New System.Windows.Forms.GroupBox()
        Me.picTray14 = New System.Windows.Forms.PictureBox()
        Me.fraPicTray15 = New System.Windows.Forms.GroupBox()
        Me.picTray15 = New System.Windows.Forms.PictureBox()
        Me.fraPicTray17 = New System.Windows.Forms.GroupBox()
        Me.picTray17 = New System.Windows.Forms.PictureBox()
        Me.fraPicTray18 = New System.Windows.Forms.GroupBox()
        Me.picTray18 = New System.Windows.Forms.PictureBox()
        Me.fraPicTray19 = New System.Windows.Forms.GroupBox()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.fraPicTray2.SuspendLayout()
        CType(Me.picTray2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicTray1.SuspendLayout()
        CType(Me.picTray1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicTray0.SuspendLayout()
        CType(Me.picTray0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicTray3.SuspendLayout()
        CType(Me.picTray3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicTray4.SuspendLayout()
        CType(Me.picTray4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicTray7.SuspendLayout()
        CType(Me.picTray7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicTray5.SuspendLayout()
        CType(Me.picTray5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicTray6.SuspendLayout()
        CType(Me.picTray6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicTray10.SuspendLayout()
        CType(Me.picTray10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicTray8.SuspendLayout()
        CType(Me.picTray8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicTray9.SuspendLayout()
        CType(Me.picTray9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicTray11.SuspendLayout()
        CType(Me.picTray11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicTray12.SuspendLayout()
        CType(Me.picTray12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicTray13.SuspendLayout()
        CType(Me.picTray13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicTray14.SuspendLayout()
        CType(Me.picTray14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicTray15.SuspendLayout()
        CType(Me.picTray15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicTray17.SuspendLayout()
        CType(Me.picTray17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicTray18.SuspendLayout()
        CType(Me.picTray18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPicTray19.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraPicTray2
        '
        Me.fraPicTray2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.fraPicTray2.Controls.Add(Me.picTray2)
        Me.fraPicTray2.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicTray2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicTray2.Location = New System.Drawing.Point(0, 0)
        Me.fraPicTray2.Name = f.caj(14503)
        Me.fraPicTray2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicTray2.Size = New System.Drawing.Size(481, 363)
        Me.fraPicTray2.TabIndex = 173
        Me.fraPicTray2.TabStop = False
        Me.fraPicTray2.Visible = False
        '
        'picTray2
        '
        Me.picTray2.BackColor = System.Drawing.SystemColors.Control
        Me.picTray2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picTray2.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTray2.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTray2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTray2.Image = CType(resources.GetObject(f.caj(14515)), System.Drawing.Image)
        Me.picTray2.Location = New System.Drawing.Point(8, 8)
        Me.picTray2.Name = f.caj(14901)
        Me.picTray2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTray2.Size = New System.Drawing.Size(462, 345)
        Me.picTray2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTray2.TabIndex = 174
        Me.picTray2.TabStop = False
        '
        'fraPicTray1
        '
        Me.fraPicTray1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.fraPicTray1.Controls.Add(Me.picTray1)
        Me.fraPicTray1.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicTray1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicTray1.Location = New System.Drawing.Point(0, 0)
        Me.fraPicTray1.Name = f.caj(15054)
        Me.fraPicTray1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicTray1.Size = New System.Drawing.Size(527, 387)
        Me.fraPicTray1.TabIndex = 174
        Me.fraPicTray1.TabStop = False
        Me.fraPicTray1.Visible = False
        '
        'picTray1
        '
        Me.picTray1.BackColor = System.Drawing.SystemColors.Control
        Me.picTray1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picTray1.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTray1.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTray1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTray1.Image = CType(resources.GetObject(f.caj(15062)), System.Drawing.Image)
        Me.picTray1.Location = New System.Drawing.Point(8, 8)
        Me.picTray1.Name = f.caj(15102)
        Me.picTray1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTray1.Size = New System.Drawing.Size(511, 370)
        Me.picTray1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTray1.TabIndex = 160
        Me.picTray1.TabStop = False
        '
        'fraPicTray0
        '
        Me.fraPicTray0.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraPicTray0.Controls.Add(Me.picTray0)
        Me.fraPicTray0.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicTray0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicTray0.Location = New System.Drawing.Point(0, 0)
        Me.fraPicTray0.Name = f.caj(14985)
        Me.fraPicTray0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicTray0.Size = New System.Drawing.Size(626, 446)
        Me.fraPicTray0.TabIndex = 175
        Me.fraPicTray0.TabStop = False
        Me.fraPicTray0.Visible = False
        '
        'picTray0
        '
        Me.picTray0.BackColor = System.Drawing.SystemColors.Control
        Me.picTray0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picTray0.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTray0.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTray0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTray0.Image = CType(resources.GetObject(f.caj(15002)), System.Drawing.Image)
        Me.picTray0.Location = New System.Drawing.Point(8, 8)
        Me.picTray0.Name = f.caj(15019)
        Me.picTray0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTray0.Size = New System.Drawing.Size(612, 431)
        Me.picTray0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTray0.TabIndex = 156
        Me.picTray0.TabStop = False
        '
        'fraPicTray3
        '
        Me.fraPicTray3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.fraPicTray3.Controls.Add(Me.picTray3)
        Me.fraPicTray3.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicTray3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicTray3.Location = New System.Drawing.Point(0, 0)
        Me.fraPicTray3.Name = f.caj(15034)
        Me.fraPicTray3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicTray3.Size = New System.Drawing.Size(626, 432)
        Me.fraPicTray3.TabIndex = 176
        Me.fraPicTray3.TabStop = False
        Me.fraPicTray3.Visible = False
        '
        'picTray3
        '
        Me.picTray3.BackColor = System.Drawing.Color.White
        Me.picTray3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picTray3.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTray3.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTray3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTray3.Image = CType(resources.GetObject(f.caj(15176)), System.Drawing.Image)
        Me.picTray3.Location = New System.Drawing.Point(8, 8)
        Me.picTray3.Name = f.caj(15193)
        Me.picTray3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTray3.Size = New System.Drawing.Size(613, 419)
        Me.picTray3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTray3.TabIndex = 162
        Me.picTray3.TabStop = False
        '
        'fraPicTray4
        '
        Me.fraPicTray4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraPicTray4.Controls.Add(Me.picTray4)
        Me.fraPicTray4.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicTray4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicTray4.Location = New System.Drawing.Point(0, 0)
        Me.fraPicTray4.Name = f.caj(15208)
        Me.fraPicTray4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicTray4.Size = New System.Drawing.Size(723, 555)
        Me.fraPicTray4.TabIndex = 177
        Me.fraPicTray4.TabStop = False
        Me.fraPicTray4.Visible = False
        '
        'picTray4
        '
        Me.picTray4.Image = CType(resources.GetObject(f.caj(15206)), System.Drawing.Image)
        Me.picTray4.Location = New System.Drawing.Point(6, 7)
        Me.picTray4.Name = f.caj(15223)
        Me.picTray4.Size = New System.Drawing.Size(711, 541)
        Me.picTray4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTray4.TabIndex = 2
        Me.picTray4.TabStop = False
        '
        'fraPicTray7
        '
        Me.fraPicTray7.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraPicTray7.Controls.Add(Me.picTray7)
        Me.fraPicTray7.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicTray7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicTray7.Location = New System.Drawing.Point(0, 0)
        Me.fraPicTray7.Name = f.caj(15110)
        Me.fraPicTray7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicTray7.Size = New System.Drawing.Size(512, 690)
        Me.fraPicTray7.TabIndex = 178
        Me.fraPicTray7.TabStop = False
        Me.fraPicTray7.Visible = False
        '
        'picTray7
        '
        Me.picTray7.Image = CType(resources.GetObject(f.caj(15124)), System.Drawing.Image)
        Me.picTray7.Location = New System.Drawing.Point(4, 4)
        Me.picTray7.Name = f.caj(15141)
        Me.picTray7.Size = New System.Drawing.Size(503, 680)
        Me.picTray7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTray7.TabIndex = 5
        Me.picTray7.TabStop = False
        '
        'fraPicTray5
        '
        Me.fraPicTray5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraPicTray5.Controls.Add(Me.picTray5)
        Me.fraPicTray5.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicTray5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicTray5.Location = New System.Drawing.Point(0, 0)
        Me.fraPicTray5.Name = f.caj(15156)
        Me.fraPicTray5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicTray5.Size = New System.Drawing.Size(475, 571)
        Me.fraPicTray5.TabIndex = 179
        Me.fraPicTray5.TabStop = False
        Me.fraPicTray5.Visible = False
        '
        'picTray5
        '
        Me.picTray5.Image = CType(resources.GetObject(f.caj(15296)), System.Drawing.Image)
        Me.picTray5.Location = New System.Drawing.Point(4, 4)
        Me.picTray5.Name = f.caj(15337)
        Me.picTray5.Size = New System.Drawing.Size(466, 560)
        Me.picTray5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTray5.TabIndex = 3
        Me.picTray5.TabStop = False
        '
        'fraPicTray6
        '
        Me.fraPicTray6.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraPicTray6.Controls.Add(Me.picTray6)
        Me.fraPicTray6.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicTray6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicTray6.Location = New System.Drawing.Point(0, 0)
        Me.fraPicTray6.Name = f.caj(15352)
        Me.fraPicTray6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicTray6.Size = New System.Drawing.Size(462, 525)
        Me.fraPicTray6.TabIndex = 180
        Me.fraPicTray6.TabStop = False
        Me.fraPicTray6.Visible = False
        '
        'picTray6
        '
        Me.picTray6.Image = CType(resources.GetObject(f.caj(13433)), System.Drawing.Image)
        Me.picTray6.Location = New System.Drawing.Point(4, 4)
        Me.picTray6.Name = f.caj(13324)
        Me.picTray6.Size = New System.Drawing.Size(453, 514)
        Me.picTray6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTray6.TabIndex = 4
        Me.picTray6.TabStop = False
        '
        'lblH1
        '
        Me.lblH1.Location = New System.Drawing.Point(572, 588)
        Me.lblH1.Name = f.caj(13351)
        Me.lblH1.Size = New System.Drawing.Size(1, 1)
        Me.lblH1.TabIndex = 1790
        '
        'fraPicTray10
        '
        Me.fraPicTray10.BackColor = System.Drawing.Color.Teal
        Me.fraPicTray10.Controls.Add(Me.picTray10)
        Me.fraPicTray10.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicTray10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicTray10.Location = New System.Drawing.Point(0, 0)
        Me.fraPicTray10.Name = f.caj(13544)
        Me.fraPicTray10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicTray10.Size = New System.Drawing.Size(426, 304)
        Me.fraPicTray10.TabIndex = 1791
        Me.fraPicTray10.TabStop = False
        Me.fraPicTray10.Visible = False
        '
        'picTray10
        '
        Me.picTray10.BackColor = System.Drawing.SystemColors.Control
        Me.picTray10.BackgroundImage = CType(resources.GetObject(f.caj(13721)), System.Drawing.Image)
        Me.picTray10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picTray10.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTray10.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTray10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTray10.Image = CType(resources.GetObject(f.caj(13899)), System.Drawing.Image)
        Me.picTray10.Location = New System.Drawing.Point(8, 8)
        Me.picTray10.Name = f.caj(13909)
        Me.picTray10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTray10.Size = New System.Drawing.Size(409, 288)
        Me.picTray10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTray10.TabIndex = 195
        Me.picTray10.TabStop = False
        '
        'fraPicTray8
        '
        Me.fraPicTray8.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraPicTray8.Controls.Add(Me.picTray8)
        Me.fraPicTray8.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicTray8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicTray8.Location = New System.Drawing.Point(0, 0)
        Me.fraPicTray8.Name = f.caj(13950)
        Me.fraPicTray8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicTray8.Size = New System.Drawing.Size(294, 243)
        Me.fraPicTray8.TabIndex = 1792
        Me.fraPicTray8.TabStop = False
        Me.fraPicTray8.Visible = False
        '
        'picTray8
        '
        Me.picTray8.BackColor = System.Drawing.SystemColors.Control
        Me.picTray8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picTray8.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTray8.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTray8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTray8.Image = CType(resources.GetObject(f.caj(11705)), System.Drawing.Image)
        Me.picTray8.Location = New System.Drawing.Point(8, 8)
        Me.picTray8.Name = f.caj(11886)
        Me.picTray8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTray8.Size = New System.Drawing.Size(278, 227)
        Me.picTray8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTray8.TabIndex = 161
        Me.picTray8.TabStop = False
        '
        'fraPicTray9
        '
        Me.fraPicTray9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.fraPicTray9.Controls.Add(Me.picTray9)
        Me.fraPicTray9.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicTray9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicTray9.Location = New System.Drawing.Point(0, 0)
        Me.fraPicTray9.Name = f.caj(11897)
        Me.fraPicTray9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicTray9.Size = New System.Drawing.Size(426, 396)
        Me.fraPicTray9.TabIndex = 1793
        Me.fraPicTray9.TabStop = False
        Me.fraPicTray9.Visible = False
        '
        'picTray9
        '
        Me.picTray9.BackColor = System.Drawing.SystemColors.Control
        Me.picTray9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picTray9.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTray9.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTray9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTray9.Image = CType(resources.GetObject(f.caj(11780)), System.Drawing.Image)
        Me.picTray9.Location = New System.Drawing.Point(8, 8)
        Me.picTray9.Name = f.caj(11971)
        Me.picTray9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTray9.Size = New System.Drawing.Size(409, 380)
        Me.picTray9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTray9.TabIndex = 195
        Me.picTray9.TabStop = False
        '
        'fraPicTray11
        '
        Me.fraPicTray11.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.fraPicTray11.Controls.Add(Me.picTray11)
        Me.fraPicTray11.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicTray11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicTray11.Location = New System.Drawing.Point(0, 0)
        Me.fraPicTray11.Name = f.caj(11994)
        Me.fraPicTray11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicTray11.Size = New System.Drawing.Size(374, 272)
        Me.fraPicTray11.TabIndex = 1794
        Me.fraPicTray11.TabStop = False
        Me.fraPicTray11.Visible = False
        '
        'picTray11
        '
        Me.picTray11.BackColor = System.Drawing.SystemColors.Control
        Me.picTray11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picTray11.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTray11.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTray11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTray11.Image = CType(resources.GetObject(f.caj(12003)), System.Drawing.Image)
        Me.picTray11.Location = New System.Drawing.Point(8, 8)
        Me.picTray11.Name = f.caj(11907)
        Me.picTray11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTray11.Size = New System.Drawing.Size(358, 256)
        Me.picTray11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTray11.TabIndex = 164
        Me.picTray11.TabStop = False
        '
        'fraPicTray12
        '
        Me.fraPicTray12.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.fraPicTray12.Controls.Add(Me.picTray12)
        Me.fraPicTray12.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicTray12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicTray12.Location = New System.Drawing.Point(0, 0)
        Me.fraPicTray12.Name = f.caj(11941)
        Me.fraPicTray12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicTray12.Size = New System.Drawing.Size(417, 320)
        Me.fraPicTray12.TabIndex = 1795
        Me.fraPicTray12.TabStop = False
        Me.fraPicTray12.Visible = False
        '
        'picTray12
        '
        Me.picTray12.BackColor = System.Drawing.SystemColors.Control
        Me.picTray12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picTray12.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTray12.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTray12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTray12.Image = CType(resources.GetObject(f.caj(10919)), System.Drawing.Image)
        Me.picTray12.Location = New System.Drawing.Point(8, 8)
        Me.picTray12.Name = f.caj(11015)
        Me.picTray12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTray12.Size = New System.Drawing.Size(401, 304)
        Me.picTray12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTray12.TabIndex = 168
        Me.picTray12.TabStop = False
        '
        'fraPicTray13
        '
        Me.fraPicTray13.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.fraPicTray13.Controls.Add(Me.picTray13)
        Me.fraPicTray13.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicTray13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicTray13.Location = New System.Drawing.Point(0, 0)
        Me.fraPicTray13.Name = f.caj(11065)
        Me.fraPicTray13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicTray13.Size = New System.Drawing.Size(325, 342)
        Me.fraPicTray13.TabIndex = 1796
        Me.fraPicTray13.TabStop = False
        Me.fraPicTray13.Visible = False
        '
        'picTray13
        '
        Me.picTray13.BackColor = System.Drawing.SystemColors.Control
        Me.picTray13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picTray13.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTray13.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTray13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTray13.Image = CType(resources.GetObject(f.caj(11217)), System.Drawing.Image)
        Me.picTray13.Location = New System.Drawing.Point(8, 8)
        Me.picTray13.Name = f.caj(11256)
        Me.picTray13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTray13.Size = New System.Drawing.Size(308, 327)
        Me.picTray13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTray13.TabIndex = 171
        Me.picTray13.TabStop = False
        '
        'fraPicTray14
        '
        Me.fraPicTray14.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.fraPicTray14.Controls.Add(Me.picTray14)
        Me.fraPicTray14.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicTray14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicTray14.Location = New System.Drawing.Point(0, 0)
        Me.fraPicTray14.Name = f.caj(11139)
        Me.fraPicTray14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicTray14.Size = New System.Drawing.Size(579, 320)
        Me.fraPicTray14.TabIndex = 1797
        Me.fraPicTray14.TabStop = False
        Me.fraPicTray14.Visible = False
        '
        'picTray14
        '
        Me.picTray14.BackColor = System.Drawing.SystemColors.Control
        Me.picTray14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picTray14.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTray14.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTray14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTray14.Image = CType(resources.GetObject(f.caj(11172)), System.Drawing.Image)
        Me.picTray14.Location = New System.Drawing.Point(8, 8)
        Me.picTray14.Name = f.caj(9304)
        Me.picTray14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTray14.Size = New System.Drawing.Size(563, 304)
        Me.picTray14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTray14.TabIndex = 174
        Me.picTray14.TabStop = False
        '
        'fraPicTray15
        '
        Me.fraPicTray15.BackColor = System.Drawing.Color.SteelBlue
        Me.fraPicTray15.Controls.Add(Me.picTray15)
        Me.fraPicTray15.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicTray15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicTray15.Location = New System.Drawing.Point(0, 0)
        Me.fraPicTray15.Name = f.caj(9313)
        Me.fraPicTray15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicTray15.Size = New System.Drawing.Size(339, 260)
        Me.fraPicTray15.TabIndex = 1798
        Me.fraPicTray15.TabStop = False
        Me.fraPicTray15.Visible = False
        '
        'picTray15
        '
        Me.picTray15.BackColor = System.Drawing.SystemColors.Control
        Me.picTray15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picTray15.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTray15.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTray15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTray15.Image = CType(resources.GetObject(f.caj(9221)), System.Drawing.Image)
        Me.picTray15.Location = New System.Drawing.Point(8, 8)
        Me.picTray15.Name = f.caj(10185)
        Me.picTray15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTray15.Size = New System.Drawing.Size(324, 244)
        Me.picTray15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picTray15.TabIndex = 189
        Me.picTray15.TabStop = False
        '
        'fraPicTray17
        '
        Me.fraPicTray17.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.fraPicTray17.Controls.Add(Me.picTray17)
        Me.fraPicTray17.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicTray17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicTray17.Location = New System.Drawing.Point(0, 0)
        Me.fraPicTray17.Name = f.caj(10219)
        Me.fraPicTray17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicTray17.Size = New System.Drawing.Size(383, 352)
        Me.fraPicTray17.TabIndex = 1800
        Me.fraPicTray17.TabStop = False
        Me.fraPicTray17.Visible = False
        '
        'picTray17
        '
        Me.picTray17.BackColor = System.Drawing.SystemColors.Control
        Me.picTray17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picTray17.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTray17.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTray17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTray17.Image = CType(resources.GetObject(f.caj(10119)), System.Drawing.Image)
        Me.picTray17.Location = New System.Drawing.Point(8, 8)
        Me.picTray17.Name = f.caj(10149)
        Me.picTray17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTray17.Size = New System.Drawing.Size(365, 335)
        Me.picTray17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTray17.TabIndex = 192
        Me.picTray17.TabStop = False
        '
        'fraPicTray18
        '
        Me.fraPicTray18.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.fraPicTray18.Controls.Add(Me.picTray18)
        Me.fraPicTray18.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicTray18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicTray18.Location = New System.Drawing.Point(0, 0)
        Me.fraPicTray18.Name = f.caj(8219)
        Me.fraPicTray18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicTray18.Size = New System.Drawing.Size(336, 256)
        Me.fraPicTray18.TabIndex = 1801
        Me.fraPicTray18.TabStop = False
        Me.fraPicTray18.Visible = False
        '
        'picTray18
        '
        Me.picTray18.BackColor = System.Drawing.SystemColors.Control
        Me.picTray18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picTray18.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTray18.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTray18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTray18.Image = CType(resources.GetObject(f.caj(7416)), System.Drawing.Image)
        Me.picTray18.Location = New System.Drawing.Point(8, 8)
        Me.picTray18.Name = f.caj(7322)
        Me.picTray18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTray18.Size = New System.Drawing.Size(320, 240)
        Me.picTray18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTray18.TabIndex = 177
        Me.picTray18.TabStop = False
        '
        'fraPicTray19
        '
        Me.fraPicTray19.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.fraPicTray19.Controls.Add(Me.Picture1)
        Me.fraPicTray19.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPicTray19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPicTray19.Location = New System.Drawing.Point(0, 0)
        Me.fraPicTray19.Name = f.caj(7316)
        Me.fraPicTray19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPicTray19.Size = New System.Drawing.Size(303, 205)
        Me.fraPicTray19.TabIndex = 1802
        Me.fraPicTray19.TabStop = False
        Me.fraPicTray19.Visible = False
        '
        'Picture1
        '
        Me.Picture1.Image = CType(resources.GetObject(f.caj(7498)), System.Drawing.Image)
        Me.Picture1.Location = New System.Drawing.Point(8, 8)
        Me.Picture1.Name = f.caj(7485)
        Me.Picture1.Size = New System.Drawing.Size(291, 193)
        Me.Picture1.TabIndex = 0
        Me.Picture1.TabStop = False
        '
        'frmSketch
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(744, 685)
        Me.Controls.Add(Me.fraPicTray19)
        Me.Controls.Add(Me.fraPicTray18)
        Me.Controls.Add(Me.fraPicTray15)
        Me.Controls.Add(Me.fraPicTray17)
        Me.Controls.Add(Me.fraPicTray14)
        Me.Controls.Add(Me.fraPicTray13)
        Me.Controls.Add(Me.fraPicTray12)
        Me.Controls.Add(Me.fraPicTray11)
        Me.Controls.Add(Me.fraPicTray10)
        Me.Controls.Add(Me.fraPicTray9)
        Me.Controls.Add(Me.fraPicTray8)
        Me.Controls.Add(Me.fraPicTray7)
        Me.Controls.Add(Me.fraPicTray6)
        Me.Controls.Add(Me.fraPicTray5)
        Me.Controls.Add(Me.fraPicTray4)
        Me.Controls.Add(Me.fraPicTray3)
        Me.Controls.Add(Me.fraPicTray2)
        Me.Controls.Add(Me.fraPicTray1)
        Me.Controls.Add(Me.fraPicTray0)
        Me.Controls.Add(Me.lblH1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font(f.caj(14483), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject(f.caj(7637)), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = f.caj(7563)
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = f.caj(7585)
        Me.fraPicTray2.ResumeLayout(False)
        CType(Me.picTray2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicTray1.ResumeLayout(False)
        CType(Me.picTray1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicTray0.ResumeLayout(False)
        CType(Me.picTray0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicTray3.ResumeLayout(False)
        CType(Me.picTray3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicTray4.ResumeLayout(False)
        CType(Me.picTray4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicTray7.ResumeLayout(False)
        CType(Me.picTray7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicTray5.ResumeLayout(False)
        CType(Me.picTray5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicTray6.ResumeLayout(False)
        CType(Me.picTray6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicTray10.ResumeLayout(False)
        CType(Me.picTray10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicTray8.ResumeLayout(False)
        CType(Me.picTray8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicTray9.ResumeLayout(False)
        CType(Me.picTray9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicTray11.ResumeLayout(False)
        CType(Me.picTray11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicTray12.ResumeLayout(False)
        CType(Me.picTray12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicTray13.ResumeLayout(False)
        CType(Me.picTray13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicTray14.ResumeLayout(False)
        CType(Me.picTray14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicTray15.ResumeLayout(False)
        Me.fraPicTray15.PerformLayout()
        CType(Me.picTray15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicTray17.ResumeLayout(False)
        CType(Me.picTray17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicTray18.ResumeLayout(False)
        CType(Me.picTray18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPicTray19.ResumeLayout(False)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
