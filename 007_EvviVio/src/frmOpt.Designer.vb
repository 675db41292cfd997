Partial Class frmOpt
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOpt))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraResEst = New System.Windows.Forms.Panel()
        Me.fraSizes = New System.Windows.Forms.GroupBox()
        Me.pnlDCUnits = New System.Windows.Forms.Panel()
        Me.lblOffsetUnit = New System.Windows.Forms.Label()
        Me.lblEstBtmUnit = New System.Windows.Forms.Label()
        Me.lblEstTopUnit = New System.Windows.Forms.Label()
        Me.pnlOC1 = New System.Windows.Forms.Panel()
        Me.lblOCOffset = New System.Windows.Forms.Label()
        Me.lblBtmOC = New System.Windows.Forms.Label()
        Me.lblTopOC = New System.Windows.Forms.Label()
        Me.lblOC = New System.Windows.Forms.Label()
        Me.pnlCenter1 = New System.Windows.Forms.Panel()
        Me.lblBtmCenter = New System.Windows.Forms.Label()
        Me.lblTopCenter = New System.Windows.Forms.Label()
        Me.lblCenter = New System.Windows.Forms.Label()
        Me.lblBtmSide = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblTopSide = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblEstDiaUnit = New System.Windows.Forms.Label()
        Me.lblEstDia = New System.Windows.Forms.Label()
        Me.lblTwrDia = New System.Windows.Forms.Label()
        Me.lblSide = New System.Windows.Forms.Label()
        Me.lblTab2 = New System.Windows.Forms.Label()
        Me.lblTab3 = New System.Windows.Forms.Label()
        Me.lblTab4 = New System.Windows.Forms.Label()
        Me.fraFloods = New System.Windows.Forms.GroupBox()
        Me.lblMaxDcmFlood = New System.Windows.Forms.Label()
        Me.lblMaxJetFlood = New System.Windows.Forms.Label()
        Me.lblMaxJetFloodZone = New System.Windows.Forms.Label()
        Me.lblMaxDcmFloodZone = New System.Windows.Forms.Label()
        Me._lblEst_12 = New System.Windows.Forms.Label()
        Me._lblEst_10 = New System.Windows.Forms.Label()
        Me._lblEst_9 = New System.Windows.Forms.Label()
        Me._lblEst_7 = New System.Windows.Forms.Label()
        Me._lblEst_6 = New System.Windows.Forms.Label()
        Me._lblEst_13 = New System.Windows.Forms.Label()
        Me._lblEst_14 = New System.Windows.Forms.Label()
        Me.cmdResOK = New System.Windows.Forms.Button()
        Me.fraEst = New System.Windows.Forms.Panel()
        Me.lblNote5 = New System.Windows.Forms.Label()
        Me.lblNote4 = New System.Windows.Forms.Label()
        Me.lblNote3 = New System.Windows.Forms.Label()
        Me.lblNote2 = New System.Windows.Forms.Label()
        Me.lblNote1 = New System.Windows.Forms.Label()
        Me.lblNotesHeader = New System.Windows.Forms.Label()
        Me.fraBottom = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLimits2 = New System.Windows.Forms.TextBox()
        Me.optSloped1 = New System.Windows.Forms.RadioButton()
        Me.optStraight = New System.Windows.Forms.RadioButton()
        Me.fraDesign = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblPctDCArea = New System.Windows.Forms.Label()
        Me.optFloodLimits = New System.Windows.Forms.RadioButton()
        Me.optDCArea = New System.Windows.Forms.RadioButton()
        Me.txtLimits1 = New System.Windows.Forms.TextBox()
        Me.txtLimits0 = New System.Windows.Forms.TextBox()
        Me.lblMaxFlood1 = New System.Windows.Forms.Label()
        Me.lblMaxFlood2 = New System.Windows.Forms.Label()
        Me.cmdEstOK = New System.Windows.Forms.Button()
        Me.cmdEstCancel = New System.Windows.Forms.Button()
        Me.TabRules = New System.Windows.Forms.Label()
        Me.fraResEst.SuspendLayout()
        Me.fraSizes.SuspendLayout()
        Me.pnlDCUnits.SuspendLayout()
        Me.pnlOC1.SuspendLayout()
        Me.pnlCenter1.SuspendLayout()
        Me.fraFloods.SuspendLayout()
        Me.fraEst.SuspendLayout()
        Me.fraBottom.SuspendLayout()
        Me.fraDesign.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraResEst
        '
        Me.fraResEst.BackColor = System.Drawing.Color.White
        Me.fraResEst.Controls.Add(Me.fraSizes)
        Me.fraResEst.Controls.Add(Me.fraFloods)
        Me.fraResEst.Controls.Add(Me.cmdResOK)
        Me.fraResEst.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraResEst.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraResEst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraResEst.Location = New System.Drawing.Point(0, 0)
        Me.fraResEst.Name = "fraResEst"
        Me.fraResEst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraResEst.Size = New System.Drawing.Size(400, 296)
        Me.fraResEst.TabIndex = 12
        Me.fraResEst.Text = ""
        '
        'fraSizes
        '
        Me.fraSizes.BackColor = System.Drawing.Color.Silver
        Me.fraSizes.Controls.Add(Me.pnlDCUnits)
        Me.fraSizes.Controls.Add(Me.pnlOC1)
        Me.fraSizes.Controls.Add(Me.pnlCenter1)
        Me.fraSizes.Controls.Add(Me.lblBtmSide)
        Me.fraSizes.Controls.Add(Me.Label11)
        Me.fraSizes.Controls.Add(Me.Label10)
        Me.fraSizes.Controls.Add(Me.lblTopSide)
        Me.fraSizes.Controls.Add(Me.Label4)
        Me.fraSizes.Controls.Add(Me.lblEstDiaUnit)
        Me.fraSizes.Controls.Add(Me.lblEstDia)
        Me.fraSizes.Controls.Add(Me.lblTwrDia)
        Me.fraSizes.Controls.Add(Me.lblSide)
        Me.fraSizes.Controls.Add(Me.lblTab2)
        Me.fraSizes.Controls.Add(Me.lblTab3)
        Me.fraSizes.Controls.Add(Me.lblTab4)
        Me.fraSizes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSizes.Location = New System.Drawing.Point(8, 8)
        Me.fraSizes.Name = "fraSizes"
        Me.fraSizes.Size = New System.Drawing.Size(376, 120)
        Me.fraSizes.TabIndex = 33
        Me.fraSizes.TabStop = False
        Me.fraSizes.Text = "Size Estimates"
        '
        'pnlDCUnits
        '
        Me.pnlDCUnits.Controls.Add(Me.lblOffsetUnit)
        Me.pnlDCUnits.Controls.Add(Me.lblEstBtmUnit)
        Me.pnlDCUnits.Controls.Add(Me.lblEstTopUnit)
        Me.pnlDCUnits.Location = New System.Drawing.Point(280, 56)
        Me.pnlDCUnits.Name = "pnlDCUnits"
        Me.pnlDCUnits.Size = New System.Drawing.Size(40, 56)
        Me.pnlDCUnits.TabIndex = 69
        '
        'lblOffsetUnit
        '
        Me.lblOffsetUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblOffsetUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOffsetUnit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOffsetUnit.ForeColor = System.Drawing.Color.Black
        Me.lblOffsetUnit.Location = New System.Drawing.Point(2, 36)
        Me.lblOffsetUnit.Name = "lblOffsetUnit"
        Me.lblOffsetUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOffsetUnit.Size = New System.Drawing.Size(32, 16)
        Me.lblOffsetUnit.TabIndex = 67
        Me.lblOffsetUnit.Text = "in"
        '
        'lblEstBtmUnit
        '
        Me.lblEstBtmUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblEstBtmUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEstBtmUnit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstBtmUnit.ForeColor = System.Drawing.Color.Black
        Me.lblEstBtmUnit.Location = New System.Drawing.Point(2, 20)
        Me.lblEstBtmUnit.Name = "lblEstBtmUnit"
        Me.lblEstBtmUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEstBtmUnit.Size = New System.Drawing.Size(32, 16)
        Me.lblEstBtmUnit.TabIndex = 66
        Me.lblEstBtmUnit.Text = "in"
        '
        'lblEstTopUnit
        '
        Me.lblEstTopUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblEstTopUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEstTopUnit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstTopUnit.ForeColor = System.Drawing.Color.Black
        Me.lblEstTopUnit.Location = New System.Drawing.Point(2, 2)
        Me.lblEstTopUnit.Name = "lblEstTopUnit"
        Me.lblEstTopUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEstTopUnit.Size = New System.Drawing.Size(32, 17)
        Me.lblEstTopUnit.TabIndex = 65
        Me.lblEstTopUnit.Text = "in"
        '
        'pnlOC1
        '
        Me.pnlOC1.Controls.Add(Me.lblOCOffset)
        Me.pnlOC1.Controls.Add(Me.lblBtmOC)
        Me.pnlOC1.Controls.Add(Me.lblTopOC)
        Me.pnlOC1.Controls.Add(Me.lblOC)
        Me.pnlOC1.Location = New System.Drawing.Point(136, 40)
        Me.pnlOC1.Name = "pnlOC1"
        Me.pnlOC1.Size = New System.Drawing.Size(72, 72)
        Me.pnlOC1.TabIndex = 67
        '
        'lblOCOffset
        '
        Me.lblOCOffset.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblOCOffset.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOCOffset.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOCOffset.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOCOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOCOffset.Location = New System.Drawing.Point(0, 48)
        Me.lblOCOffset.Name = "lblOCOffset"
        Me.lblOCOffset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOCOffset.Size = New System.Drawing.Size(72, 17)
        Me.lblOCOffset.TabIndex = 67
        '
        'lblBtmOC
        '
        Me.lblBtmOC.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBtmOC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBtmOC.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBtmOC.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBtmOC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBtmOC.Location = New System.Drawing.Point(0, 32)
        Me.lblBtmOC.Name = "lblBtmOC"
        Me.lblBtmOC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBtmOC.Size = New System.Drawing.Size(72, 17)
        Me.lblBtmOC.TabIndex = 65
        '
        'lblTopOC
        '
        Me.lblTopOC.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTopOC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTopOC.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTopOC.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopOC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTopOC.Location = New System.Drawing.Point(0, 16)
        Me.lblTopOC.Name = "lblTopOC"
        Me.lblTopOC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTopOC.Size = New System.Drawing.Size(72, 17)
        Me.lblTopOC.TabIndex = 63
        '
        'lblOC
        '
        Me.lblOC.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblOC.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOC.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOC.ForeColor = System.Drawing.Color.Black
        Me.lblOC.Location = New System.Drawing.Point(0, 0)
        Me.lblOC.Name = "lblOC"
        Me.lblOC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOC.Size = New System.Drawing.Size(72, 17)
        Me.lblOC.TabIndex = 64
        Me.lblOC.Text = "O/C"
        Me.lblOC.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlCenter1
        '
        Me.pnlCenter1.Controls.Add(Me.lblBtmCenter)
        Me.pnlCenter1.Controls.Add(Me.lblTopCenter)
        Me.pnlCenter1.Controls.Add(Me.lblCenter)
        Me.pnlCenter1.Location = New System.Drawing.Point(208, 40)
        Me.pnlCenter1.Name = "pnlCenter1"
        Me.pnlCenter1.Size = New System.Drawing.Size(72, 56)
        Me.pnlCenter1.TabIndex = 66
        '
        'lblBtmCenter
        '
        Me.lblBtmCenter.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBtmCenter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBtmCenter.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBtmCenter.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBtmCenter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBtmCenter.Location = New System.Drawing.Point(0, 32)
        Me.lblBtmCenter.Name = "lblBtmCenter"
        Me.lblBtmCenter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBtmCenter.Size = New System.Drawing.Size(72, 17)
        Me.lblBtmCenter.TabIndex = 67
        '
        'lblTopCenter
        '
        Me.lblTopCenter.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTopCenter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTopCenter.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTopCenter.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopCenter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTopCenter.Location = New System.Drawing.Point(0, 16)
        Me.lblTopCenter.Name = "lblTopCenter"
        Me.lblTopCenter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTopCenter.Size = New System.Drawing.Size(72, 17)
        Me.lblTopCenter.TabIndex = 65
        '
        'lblCenter
        '
        Me.lblCenter.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCenter.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCenter.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCenter.ForeColor = System.Drawing.Color.Black
        Me.lblCenter.Location = New System.Drawing.Point(0, 0)
        Me.lblCenter.Name = "lblCenter"
        Me.lblCenter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCenter.Size = New System.Drawing.Size(72, 17)
        Me.lblCenter.TabIndex = 66
        Me.lblCenter.Text = "Center"
        Me.lblCenter.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblBtmSide
        '
        Me.lblBtmSide.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBtmSide.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBtmSide.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBtmSide.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBtmSide.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBtmSide.Location = New System.Drawing.Point(64, 72)
        Me.lblBtmSide.Name = "lblBtmSide"
        Me.lblBtmSide.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBtmSide.Size = New System.Drawing.Size(72, 17)
        Me.lblBtmSide.TabIndex = 60
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(8, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(48, 17)
        Me.Label11.TabIndex = 55
        Me.Label11.Text = "Bottom"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(8, 56)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(40, 17)
        Me.Label10.TabIndex = 54
        Me.Label10.Text = "Top"
        '
        'lblTopSide
        '
        Me.lblTopSide.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTopSide.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTopSide.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTopSide.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopSide.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTopSide.Location = New System.Drawing.Point(64, 56)
        Me.lblTopSide.Name = "lblTopSide"
        Me.lblTopSide.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTopSide.Size = New System.Drawing.Size(72, 17)
        Me.lblTopSide.TabIndex = 49
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(16, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(104, 17)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "Diaphragm"
        '
        'lblEstDiaUnit
        '
        Me.lblEstDiaUnit.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblEstDiaUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEstDiaUnit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstDiaUnit.ForeColor = System.Drawing.Color.Black
        Me.lblEstDiaUnit.Location = New System.Drawing.Point(320, 16)
        Me.lblEstDiaUnit.Name = "lblEstDiaUnit"
        Me.lblEstDiaUnit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEstDiaUnit.Size = New System.Drawing.Size(48, 17)
        Me.lblEstDiaUnit.TabIndex = 47
        Me.lblEstDiaUnit.Text = "in"
        '
        'lblEstDia
        '
        Me.lblEstDia.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblEstDia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEstDia.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEstDia.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstDia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEstDia.Location = New System.Drawing.Point(240, 16)
        Me.lblEstDia.Name = "lblEstDia"
        Me.lblEstDia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEstDia.Size = New System.Drawing.Size(72, 17)
        Me.lblEstDia.TabIndex = 46
        '
        'lblTwrDia
        '
        Me.lblTwrDia.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTwrDia.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTwrDia.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTwrDia.ForeColor = System.Drawing.Color.Black
        Me.lblTwrDia.Location = New System.Drawing.Point(128, 16)
        Me.lblTwrDia.Name = "lblTwrDia"
        Me.lblTwrDia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTwrDia.Size = New System.Drawing.Size(104, 17)
        Me.lblTwrDia.TabIndex = 36
        Me.lblTwrDia.Text = "Straight Tower Dia."
        '
        'lblSide
        '
        Me.lblSide.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSide.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSide.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSide.ForeColor = System.Drawing.Color.Black
        Me.lblSide.Location = New System.Drawing.Point(64, 40)
        Me.lblSide.Name = "lblSide"
        Me.lblSide.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSide.Size = New System.Drawing.Size(72, 17)
        Me.lblSide.TabIndex = 53
        Me.lblSide.Text = "Side"
        Me.lblSide.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTab2
        '
        Me.lblTab2.Location = New System.Drawing.Point(136, 40)
        Me.lblTab2.Name = "lblTab2"
        Me.lblTab2.Size = New System.Drawing.Size(32, 16)
        Me.lblTab2.TabIndex = 71
        Me.lblTab2.Visible = False
        '
        'lblTab3
        '
        Me.lblTab3.Location = New System.Drawing.Point(208, 40)
        Me.lblTab3.Name = "lblTab3"
        Me.lblTab3.Size = New System.Drawing.Size(32, 16)
        Me.lblTab3.TabIndex = 72
        Me.lblTab3.Visible = False
        '
        'lblTab4
        '
        Me.lblTab4.Location = New System.Drawing.Point(280, 40)
        Me.lblTab4.Name = "lblTab4"
        Me.lblTab4.Size = New System.Drawing.Size(32, 16)
        Me.lblTab4.TabIndex = 73
        Me.lblTab4.Visible = False
        '
        'fraFloods
        '
        Me.fraFloods.BackColor = System.Drawing.Color.Silver
        Me.fraFloods.Controls.Add(Me.lblMaxDcmFlood)
        Me.fraFloods.Controls.Add(Me.lblMaxJetFlood)
        Me.fraFloods.Controls.Add(Me.lblMaxJetFloodZone)
        Me.fraFloods.Controls.Add(Me.lblMaxDcmFloodZone)
        Me.fraFloods.Controls.Add(Me._lblEst_12)
        Me.fraFloods.Controls.Add(Me._lblEst_10)
        Me.fraFloods.Controls.Add(Me._lblEst_9)
        Me.fraFloods.Controls.Add(Me._lblEst_7)
        Me.fraFloods.Controls.Add(Me._lblEst_6)
        Me.fraFloods.Controls.Add(Me._lblEst_13)
        Me.fraFloods.Controls.Add(Me._lblEst_14)
        Me.fraFloods.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraFloods.Location = New System.Drawing.Point(8, 136)
        Me.fraFloods.Name = "fraFloods"
        Me.fraFloods.Size = New System.Drawing.Size(376, 96)
        Me.fraFloods.TabIndex = 32
        Me.fraFloods.TabStop = False
        Me.fraFloods.Text = "Expected Flood"
        '
        'lblMaxDcmFlood
        '
        Me.lblMaxDcmFlood.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMaxDcmFlood.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMaxDcmFlood.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxDcmFlood.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxDcmFlood.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxDcmFlood.Location = New System.Drawing.Point(160, 56)
        Me.lblMaxDcmFlood.Name = "lblMaxDcmFlood"
        Me.lblMaxDcmFlood.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxDcmFlood.Size = New System.Drawing.Size(33, 17)
        Me.lblMaxDcmFlood.TabIndex = 46
        '
        'lblMaxJetFlood
        '
        Me.lblMaxJetFlood.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMaxJetFlood.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMaxJetFlood.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxJetFlood.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxJetFlood.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxJetFlood.Location = New System.Drawing.Point(160, 32)
        Me.lblMaxJetFlood.Name = "lblMaxJetFlood"
        Me.lblMaxJetFlood.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxJetFlood.Size = New System.Drawing.Size(33, 17)
        Me.lblMaxJetFlood.TabIndex = 45
        '
        'lblMaxJetFloodZone
        '
        Me.lblMaxJetFloodZone.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMaxJetFloodZone.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMaxJetFloodZone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxJetFloodZone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxJetFloodZone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxJetFloodZone.Location = New System.Drawing.Point(264, 32)
        Me.lblMaxJetFloodZone.Name = "lblMaxJetFloodZone"
        Me.lblMaxJetFloodZone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxJetFloodZone.Size = New System.Drawing.Size(81, 17)
        Me.lblMaxJetFloodZone.TabIndex = 44
        '
        'lblMaxDcmFloodZone
        '
        Me.lblMaxDcmFloodZone.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMaxDcmFloodZone.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMaxDcmFloodZone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxDcmFloodZone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxDcmFloodZone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxDcmFloodZone.Location = New System.Drawing.Point(264, 56)
        Me.lblMaxDcmFloodZone.Name = "lblMaxDcmFloodZone"
        Me.lblMaxDcmFloodZone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxDcmFloodZone.Size = New System.Drawing.Size(81, 17)
        Me.lblMaxDcmFloodZone.TabIndex = 43
        '
        '_lblEst_12
        '
        Me._lblEst_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblEst_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblEst_12.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEst_12.ForeColor = System.Drawing.Color.Black
        Me._lblEst_12.Location = New System.Drawing.Point(264, 16)
        Me._lblEst_12.Name = "_lblEst_12"
        Me._lblEst_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblEst_12.Size = New System.Drawing.Size(88, 17)
        Me._lblEst_12.TabIndex = 41
        Me._lblEst_12.Text = "Flood Zone (in)"
        '
        '_lblEst_10
        '
        Me._lblEst_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblEst_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblEst_10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEst_10.ForeColor = System.Drawing.Color.Black
        Me._lblEst_10.Location = New System.Drawing.Point(200, 56)
        Me._lblEst_10.Name = "_lblEst_10"
        Me._lblEst_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblEst_10.Size = New System.Drawing.Size(25, 17)
        Me._lblEst_10.TabIndex = 39
        Me._lblEst_10.Text = "nf'ft"
        '
        '_lblEst_9
        '
        Me._lblEst_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblEst_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblEst_9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEst_9.ForeColor = System.Drawing.Color.Black
        Me._lblEst_9.Location = New System.Drawing.Point(200, 32)
        Me._lblEst_9.Name = "_lblEst_9"
        Me._lblEst_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblEst_9.Size = New System.Drawing.Size(25, 17)
        Me._lblEst_9.TabIndex = 38
        Me._lblEst_9.Text = "nf'ft"
        '
        '_lblEst_7
        '
        Me._lblEst_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblEst_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblEst_7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEst_7.ForeColor = System.Drawing.Color.Black
        Me._lblEst_7.Location = New System.Drawing.Point(32, 56)
        Me._lblEst_7.Name = "_lblEst_7"
        Me._lblEst_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblEst_7.Size = New System.Drawing.Size(120, 17)
        Me._lblEst_7.TabIndex = 36
        Me._lblEst_7.Text = "Max. DCM Flood"
        '
        '_lblEst_6
        '
        Me._lblEst_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblEst_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblEst_6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEst_6.ForeColor = System.Drawing.Color.Black
        Me._lblEst_6.Location = New System.Drawing.Point(32, 32)
        Me._lblEst_6.Name = "_lblEst_6"
        Me._lblEst_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblEst_6.Size = New System.Drawing.Size(120, 17)
        Me._lblEst_6.TabIndex = 35
        Me._lblEst_6.Text = "Max. Jet Flood Rate"
        '
        '_lblEst_13
        '
        Me._lblEst_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblEst_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblEst_13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEst_13.ForeColor = System.Drawing.Color.Black
        Me._lblEst_13.Location = New System.Drawing.Point(224, 32)
        Me._lblEst_13.Name = "_lblEst_13"
        Me._lblEst_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblEst_13.Size = New System.Drawing.Size(17, 17)
        Me._lblEst_13.TabIndex = 34
        Me._lblEst_13.Text = "="
        '
        '_lblEst_14
        '
        Me._lblEst_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblEst_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblEst_14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEst_14.ForeColor = System.Drawing.Color.Black
        Me._lblEst_14.Location = New System.Drawing.Point(224, 56)
        Me._lblEst_14.Name = "_lblEst_14"
        Me._lblEst_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblEst_14.Size = New System.Drawing.Size(17, 17)
        Me._lblEst_14.TabIndex = 33
        Me._lblEst_14.Text = "="
        '
        'cmdResOK
        '
        Me.cmdResOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdResOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdResOK.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdResOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdResOK.Location = New System.Drawing.Point(312, 256)
        Me.cmdResOK.Name = "cmdResOK"
        Me.cmdResOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdResOK.Size = New System.Drawing.Size(80, 25)
        Me.cmdResOK.TabIndex = 13
        Me.cmdResOK.Text = "OK"
        Me.cmdResOK.UseVisualStyleBackColor = False
        '
        'fraEst
        '
        Me.fraEst.BackColor = System.Drawing.Color.White
        Me.fraEst.Controls.Add(Me.lblNote5)
        Me.fraEst.Controls.Add(Me.lblNote4)
        Me.fraEst.Controls.Add(Me.lblNote3)
        Me.fraEst.Controls.Add(Me.lblNote2)
        Me.fraEst.Controls.Add(Me.lblNote1)
        Me.fraEst.Controls.Add(Me.lblNotesHeader)
        Me.fraEst.Controls.Add(Me.fraBottom)
        Me.fraEst.Controls.Add(Me.fraDesign)
        Me.fraEst.Controls.Add(Me.cmdEstOK)
        Me.fraEst.Controls.Add(Me.cmdEstCancel)
        Me.fraEst.Controls.Add(Me.TabRules)
        Me.fraEst.Cursor = System.Windows.Forms.Cursors.Default
        Me.fraEst.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraEst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraEst.Location = New System.Drawing.Point(0, 0)
        Me.fraEst.Name = "fraEst"
        Me.fraEst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraEst.Size = New System.Drawing.Size(400, 360)
        Me.fraEst.TabIndex = 0
        Me.fraEst.Text = "Estimate Options"
        '
        'lblNote5
        '
        Me.lblNote5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote5.Location = New System.Drawing.Point(16, 280)
        Me.lblNote5.Name = "lblNote5"
        Me.lblNote5.Size = New System.Drawing.Size(368, 16)
        Me.lblNote5.TabIndex = 47
        Me.lblNote5.Text = "2. Maximum Jet Flood Rate is in np'ft and Maximum Downcomer Flood is in nf'ft."
        '
        'lblNote4
        '
        Me.lblNote4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote4.Location = New System.Drawing.Point(16, 264)
        Me.lblNote4.Name = "lblNote4"
        Me.lblNote4.Size = New System.Drawing.Size(368, 16)
        Me.lblNote4.TabIndex = 46
        Me.lblNote4.Text = "1. Disregard ""Jet Flood Rate Unit"" on ""Multiple flow path Downcomer Area Estimate"""
        '
        'lblNote3
        '
        Me.lblNote3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote3.Location = New System.Drawing.Point(16, 248)
        Me.lblNote3.Name = "lblNote3"
        Me.lblNote3.Size = New System.Drawing.Size(368, 16)
        Me.lblNote3.TabIndex = 45
        Me.lblNote3.Text = "9. If fabrication requires blanketing between bubble cap rows, check Pressure fal" & _
    "l."
        '
        'lblNote2
        '
        Me.lblNote2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote2.Location = New System.Drawing.Point(16, 232)
        Me.lblNote2.Name = "lblNote2"
        Me.lblNote2.Size = New System.Drawing.Size(368, 16)
        Me.lblNote2.TabIndex = 44
        Me.lblNote2.Text = "7(b). The vapor channeling rule is only for modified pipe-style DCMs."
        '
        'lblNote1
        '
        Me.lblNote1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote1.Location = New System.Drawing.Point(16, 216)
        Me.lblNote1.Name = "lblNote1"
        Me.lblNote1.Size = New System.Drawing.Size(368, 16)
        Me.lblNote1.TabIndex = 43
        Me.lblNote1.Text = "6. Minimum freeboard of 8 in. is recommended above a factory length downcomer."
        '
        'lblNotesHeader
        '
        Me.lblNotesHeader.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotesHeader.Location = New System.Drawing.Point(24, 200)
        Me.lblNotesHeader.Name = "lblNotesHeader"
        Me.lblNotesHeader.Size = New System.Drawing.Size(176, 16)
        Me.lblNotesHeader.TabIndex = 42
        Me.lblNotesHeader.Text = "Approved by NF Design Rules:"
        '
        'fraBottom
        '
        Me.fraBottom.BackColor = System.Drawing.Color.Silver
        Me.fraBottom.Controls.Add(Me.Label2)
        Me.fraBottom.Controls.Add(Me.Label1)
        Me.fraBottom.Controls.Add(Me.txtLimits2)
        Me.fraBottom.Controls.Add(Me.optSloped1)
        Me.fraBottom.Controls.Add(Me.optStraight)
        Me.fraBottom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBottom.Location = New System.Drawing.Point(16, 104)
        Me.fraBottom.Name = "fraBottom"
        Me.fraBottom.Size = New System.Drawing.Size(368, 88)
        Me.fraBottom.TabIndex = 40
        Me.fraBottom.TabStop = False
        Me.fraBottom.Text = "Downcomer Bottom Slope"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(176, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(191, 32)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "Specify preference on unit with multiple bases while staying within the upper an" & _
    "d lower weir range. (Center ever Side)"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(208, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(56, 17)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Between"
        '
        'txtLimits2
        '
        Me.txtLimits2.AcceptsReturn = True
        Me.txtLimits2.BackColor = System.Drawing.Color.White
        Me.txtLimits2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLimits2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLimits2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLimits2.ForeColor = System.Drawing.Color.Black
        Me.txtLimits2.Location = New System.Drawing.Point(272, 56)
        Me.txtLimits2.MaxLength = 15
        Me.txtLimits2.Name = "txtLimits2"
        Me.txtLimits2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLimits2.Size = New System.Drawing.Size(57, 17)
        Me.txtLimits2.TabIndex = 45
        Me.txtLimits2.Tag = "47"
        '
        'optSloped1
        '
        Me.optSloped1.Location = New System.Drawing.Point(32, 48)
        Me.optSloped1.Name = "optSloped1"
        Me.optSloped1.Size = New System.Drawing.Size(160, 24)
        Me.optSloped1.TabIndex = 43
        Me.optSloped1.Text = "Sloped (2"" center step)"
        '
        'optStraight
        '
        Me.optStraight.Checked = True
        Me.optStraight.Location = New System.Drawing.Point(32, 24)
        Me.optStraight.Name = "optStraight"
        Me.optStraight.Size = New System.Drawing.Size(176, 24)
        Me.optStraight.TabIndex = 42
        Me.optStraight.TabStop = True
        Me.optStraight.Text = "Straight (FT Requires >1""fa)"
        '
        'fraDesign
        '
        Me.fraDesign.BackColor = System.Drawing.Color.Silver
        Me.fraDesign.Controls.Add(Me.Label3)
        Me.fraDesign.Controls.Add(Me.lblPctDCArea)
        Me.fraDesign.Controls.Add(Me.optFloodLimits)
        Me.fraDesign.Controls.Add(Me.optDCArea)
        Me.fraDesign.Controls.Add(Me.txtLimits1)
        Me.fraDesign.Controls.Add(Me.txtLimits0)
        Me.fraDesign.Controls.Add(Me.lblMaxFlood1)
        Me.fraDesign.Controls.Add(Me.lblMaxFlood2)
        Me.fraDesign.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDesign.Location = New System.Drawing.Point(16, 8)
        Me.fraDesign.Name = "fraDesign"
        Me.fraDesign.Size = New System.Drawing.Size(368, 88)
        Me.fraDesign.TabIndex = 38
        Me.fraDesign.TabStop = False
        Me.fraDesign.Text = "Download Default Desired Values"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(268, 16)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "Based on Downcomer Area / Design liquid feed rate"
        '
        'lblPctDCArea
        '
        Me.lblPctDCArea.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPctDCArea.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPctDCArea.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPctDCArea.ForeColor = System.Drawing.Color.Black
        Me.lblPctDCArea.Location = New System.Drawing.Point(168, 24)
        Me.lblPctDCArea.Name = "lblPctDCArea"
        Me.lblPctDCArea.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPctDCArea.Size = New System.Drawing.Size(104, 17)
        Me.lblPctDCArea.TabIndex = 42
        Me.lblPctDCArea.Text = "% Downcomer Area"
        '
        'optFloodLimits
        '
        Me.optFloodLimits.Location = New System.Drawing.Point(32, 42)
        Me.optFloodLimits.Name = "optFloodLimits"
        Me.optFloodLimits.Size = New System.Drawing.Size(112, 24)
        Me.optFloodLimits.TabIndex = 41
        Me.optFloodLimits.Text = "Flood Limits"
        '
        'optDCArea
        '
        Me.optDCArea.Checked = True
        Me.optDCArea.Location = New System.Drawing.Point(32, 18)
        Me.optDCArea.Name = "optDCArea"
        Me.optDCArea.Size = New System.Drawing.Size(96, 24)
        Me.optDCArea.TabIndex = 40
        Me.optDCArea.TabStop = True
        Me.optDCArea.Text = "% Downcomer Area"
        '
        'txtLimits1
        '
        Me.txtLimits1.AcceptsReturn = True
        Me.txtLimits1.BackColor = System.Drawing.Color.White
        Me.txtLimits1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLimits1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLimits1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLimits1.ForeColor = System.Drawing.Color.Black
        Me.txtLimits1.Location = New System.Drawing.Point(276, 48)
        Me.txtLimits1.MaxLength = 15
        Me.txtLimits1.Name = "txtLimits1"
        Me.txtLimits1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLimits1.Size = New System.Drawing.Size(57, 17)
        Me.txtLimits1.TabIndex = 39
        Me.txtLimits1.Tag = "49"
        '
        'txtLimits0
        '
        Me.txtLimits0.AcceptsReturn = True
        Me.txtLimits0.BackColor = System.Drawing.Color.White
        Me.txtLimits0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLimits0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLimits0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLimits0.ForeColor = System.Drawing.Color.Black
        Me.txtLimits0.Location = New System.Drawing.Point(276, 24)
        Me.txtLimits0.MaxLength = 15
        Me.txtLimits0.Name = "txtLimits0"
        Me.txtLimits0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLimits0.Size = New System.Drawing.Size(57, 17)
        Me.txtLimits0.TabIndex = 38
        Me.txtLimits0.Tag = "50"
        '
        'lblMaxFlood1
        '
        Me.lblMaxFlood1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMaxFlood1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxFlood1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxFlood1.ForeColor = System.Drawing.Color.Black
        Me.lblMaxFlood1.Location = New System.Drawing.Point(152, 24)
        Me.lblMaxFlood1.Name = "lblMaxFlood1"
        Me.lblMaxFlood1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxFlood1.Size = New System.Drawing.Size(120, 17)
        Me.lblMaxFlood1.TabIndex = 37
        Me.lblMaxFlood1.Text = "Max. Jet Flood Rate"
        '
        'lblMaxFlood2
        '
        Me.lblMaxFlood2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMaxFlood2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxFlood2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxFlood2.ForeColor = System.Drawing.Color.Black
        Me.lblMaxFlood2.Location = New System.Drawing.Point(152, 48)
        Me.lblMaxFlood2.Name = "lblMaxFlood2"
        Me.lblMaxFlood2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxFlood2.Size = New System.Drawing.Size(128, 17)
        Me.lblMaxFlood2.TabIndex = 36
        Me.lblMaxFlood2.Text = "Max. DCM Flood"
        '
        'cmdEstOK
        '
        Me.cmdEstOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdEstOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdEstOK.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEstOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEstOK.Location = New System.Drawing.Point(208, 320)
        Me.cmdEstOK.Name = "cmdEstOK"
        Me.cmdEstOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEstOK.Size = New System.Drawing.Size(81, 25)
        Me.cmdEstOK.TabIndex = 4
        Me.cmdEstOK.Text = "OK"
        Me.cmdEstOK.UseVisualStyleBackColor = False
        '
        'cmdEstCancel
        '
        Me.cmdEstCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdEstCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdEstCancel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEstCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEstCancel.Location = New System.Drawing.Point(296, 320)
        Me.cmdEstCancel.Name = "cmdEstCancel"
        Me.cmdEstCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEstCancel.Size = New System.Drawing.Size(81, 25)
        Me.cmdEstCancel.TabIndex = 3
        Me.cmdEstCancel.Text = "Close"
        Me.cmdEstCancel.UseVisualStyleBackColor = False
        '
        'TabRules
        '
        Me.TabRules.Location = New System.Drawing.Point(8, 296)
        Me.TabRules.Name = "TabRules"
        Me.TabRules.Size = New System.Drawing.Size(40, 24)
        Me.TabRules.TabIndex = 48
        Me.TabRules.Text = "Label2"
        Me.TabRules.Visible = False
        '
        'frmOpt
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(400, 358)
        Me.Controls.Add(Me.fraEst)
        Me.Controls.Add(Me.fraResEst)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("frmOpt.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "frmOpt"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Estimate&Results"
        Me.fraResEst.ResumeLayout(False)
        Me.fraSizes.ResumeLayout(False)
        Me.pnlDCUnits.ResumeLayout(False)
        Me.pnlOC1.ResumeLayout(False)
        Me.pnlCenter1.ResumeLayout(False)
        Me.fraFloods.ResumeLayout(False)
        Me.fraEst.ResumeLayout(False)
        Me.fraBottom.ResumeLayout(False)
        Me.fraDesign.ResumeLayout(False)
        Me.ResumeLayout(False)

	End Sub
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents fraResEst As System.Windows.Forms.Panel
    Public WithEvents fraEst As System.Windows.Forms.Panel
    Public WithEvents fraDesign As System.Windows.Forms.GroupBox
    Public WithEvents optFloodLimits As System.Windows.Forms.RadioButton
    Public WithEvents optDCArea As System.Windows.Forms.RadioButton
    Public WithEvents txtLimits1 As System.Windows.Forms.TextBox
    Public WithEvents txtLimits0 As System.Windows.Forms.TextBox
    Public WithEvents lblMaxFlood1 As System.Windows.Forms.Label
    Public WithEvents lblMaxFlood2 As System.Windows.Forms.Label
    Public WithEvents lblPctDCArea As System.Windows.Forms.Label
    Public WithEvents optSloped1 As System.Windows.Forms.RadioButton
    Public WithEvents optStraight As System.Windows.Forms.RadioButton
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtLimits2 As System.Windows.Forms.TextBox
    Public WithEvents cmdEstOK As System.Windows.Forms.Button
    Public WithEvents cmdEstCancel As System.Windows.Forms.Button
    Public WithEvents cmdResOK As System.Windows.Forms.Button
    Public WithEvents lblNote1 As System.Windows.Forms.Label
    Public WithEvents lblNote2 As System.Windows.Forms.Label
    Public WithEvents lblNote3 As System.Windows.Forms.Label
    Public WithEvents lblNote4 As System.Windows.Forms.Label
    Public WithEvents lblNote5 As System.Windows.Forms.Label
    Public WithEvents lblNotesHeader As System.Windows.Forms.Label
    Public WithEvents fraFloods As System.Windows.Forms.GroupBox
    Public WithEvents lblMaxDcmFlood As System.Windows.Forms.Label
    Public WithEvents lblMaxJetFlood As System.Windows.Forms.Label
    Public WithEvents lblMaxJetFloodZone As System.Windows.Forms.Label
    Public WithEvents lblMaxDcmFloodZone As System.Windows.Forms.Label
    Public WithEvents _lblEst_12 As System.Windows.Forms.Label
    Public WithEvents _lblEst_10 As System.Windows.Forms.Label
    Public WithEvents _lblEst_9 As System.Windows.Forms.Label
    Public WithEvents _lblEst_7 As System.Windows.Forms.Label
    Public WithEvents _lblEst_6 As System.Windows.Forms.Label
    Public WithEvents _lblEst_13 As System.Windows.Forms.Label
    Public WithEvents _lblEst_14 As System.Windows.Forms.Label
    Public WithEvents lblTwrDia As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents fraSizes As System.Windows.Forms.GroupBox
    Public WithEvents lblBtmSide As System.Windows.Forms.Label
    Public WithEvents lblTopSide As System.Windows.Forms.Label
    Public WithEvents lblEstDiaUnit As System.Windows.Forms.Label
    Public WithEvents lblSide As System.Windows.Forms.Label
    Public WithEvents pnlCenter1 As System.Windows.Forms.Panel
    Public WithEvents lblBtmCenter As System.Windows.Forms.Label
    Public WithEvents lblTopCenter As System.Windows.Forms.Label
    Public WithEvents lblCenter As System.Windows.Forms.Label
    Public WithEvents pnlOC1 As System.Windows.Forms.Panel
    Public WithEvents lblBtmOC As System.Windows.Forms.Label
    Public WithEvents lblTopOC As System.Windows.Forms.Label
    Public WithEvents lblOC As System.Windows.Forms.Label
    Public WithEvents pnlDCUnits As System.Windows.Forms.Panel
    Public WithEvents lblEstBtmUnit As System.Windows.Forms.Label
    Public WithEvents lblEstTopUnit As System.Windows.Forms.Label
    Public WithEvents lblTab2 As System.Windows.Forms.Label
    Public WithEvents lblTab3 As System.Windows.Forms.Label
    Public WithEvents lblTab4 As System.Windows.Forms.Label
    Public WithEvents lblEstDia As System.Windows.Forms.Label
    Public WithEvents lblOCOffset As System.Windows.Forms.Label
    Public WithEvents lblOffsetUnit As System.Windows.Forms.Label
    Public WithEvents fraBottom As System.Windows.Forms.GroupBox
    Public WithEvents TabRules As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
#End Region 
End Class
