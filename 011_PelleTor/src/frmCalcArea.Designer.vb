<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalcArea
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Private components As System.ComponentModel.IContainer

    Public WithEvents mskZone As System.Windows.Forms.TextBox
    Public WithEvents txtSize2 As System.Windows.Forms.TextBox
    Public WithEvents txtSize1 As System.Windows.Forms.TextBox
    Public WithEvents txtDiameter As System.Windows.Forms.TextBox
    Public WithEvents btnSectorW As System.Windows.Forms.Button
    Public WithEvents btnSliceW As System.Windows.Forms.Button
    Public WithEvents btnRectangleW As System.Windows.Forms.Button
    Public WithEvents btnCircleW As System.Windows.Forms.Button
    Public WithEvents btnSector As System.Windows.Forms.Button
    Public WithEvents btnSlice As System.Windows.Forms.Button
    Public WithEvents btnRectangle As System.Windows.Forms.Button
    Public WithEvents btnCircle As System.Windows.Forms.Button
    Public WithEvents btnOK As System.Windows.Forms.Button
    Public WithEvents lblCalcArea As System.Windows.Forms.Label
    Public WithEvents lblZone As System.Windows.Forms.Label
    Public WithEvents lblSize2Unit As System.Windows.Forms.Label
    Public WithEvents lblSize1Unit As System.Windows.Forms.Label
    Public WithEvents lblDiaUnit As System.Windows.Forms.Label
    Public WithEvents lblArea As System.Windows.Forms.Label
    Public WithEvents lblSize2 As System.Windows.Forms.Label
    Public WithEvents lblSize1 As System.Windows.Forms.Label
    Public WithEvents lblDiameter As System.Windows.Forms.Label
    Public WithEvents lblShapeName As System.Windows.Forms.Label
    Public WithEvents txtPadAngle As System.Windows.Forms.TextBox
    Public WithEvents lblAreaUnit As System.Windows.Forms.Label
    Public WithEvents lblPadAngleUnit As System.Windows.Forms.Label
    Public WithEvents lblPadAngle As System.Windows.Forms.Label
    Public WithEvents txtArea As System.Windows.Forms.TextBox
    Public WithEvents txtElements As System.Windows.Forms.TextBox
    Public WithEvents btnDonut As System.Windows.Forms.Button
    Public WithEvents btnDonutW As System.Windows.Forms.Button
    Public WithEvents lblElements As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCalcArea))
        Me.mskZone = New System.Windows.Forms.TextBox()
        Me.txtArea = New System.Windows.Forms.TextBox()
        Me.txtPadAngle = New System.Windows.Forms.TextBox()
        Me.txtSize2 = New System.Windows.Forms.TextBox()
        Me.txtSize1 = New System.Windows.Forms.TextBox()
        Me.txtDiameter = New System.Windows.Forms.TextBox()
        Me.btnSectorW = New System.Windows.Forms.Button()
        Me.btnSliceW = New System.Windows.Forms.Button()
        Me.btnRectangleW = New System.Windows.Forms.Button()
        Me.btnCircleW = New System.Windows.Forms.Button()
        Me.btnSector = New System.Windows.Forms.Button()
        Me.btnSlice = New System.Windows.Forms.Button()
        Me.btnRectangle = New System.Windows.Forms.Button()
        Me.btnCircle = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblCalcArea = New System.Windows.Forms.Label()
        Me.lblZone = New System.Windows.Forms.Label()
        Me.lblAreaUnit = New System.Windows.Forms.Label()
        Me.lblPadAngleUnit = New System.Windows.Forms.Label()
        Me.lblSize2Unit = New System.Windows.Forms.Label()
        Me.lblSize1Unit = New System.Windows.Forms.Label()
        Me.lblDiaUnit = New System.Windows.Forms.Label()
        Me.lblArea = New System.Windows.Forms.Label()
        Me.lblPadAngle = New System.Windows.Forms.Label()
        Me.lblSize2 = New System.Windows.Forms.Label()
        Me.lblSize1 = New System.Windows.Forms.Label()
        Me.lblDiameter = New System.Windows.Forms.Label()
        Me.lblShapeName = New System.Windows.Forms.Label()
        Me.txtElements = New System.Windows.Forms.TextBox()
        Me.lblElements = New System.Windows.Forms.Label()
        Me.btnDonut = New System.Windows.Forms.Button()
        Me.btnDonutW = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'mskZone
        '
        Me.mskZone.AcceptsReturn = Global.a.ar.zl(0) <> 0
        Me.mskZone.BackColor = System.Drawing.Color.FromArgb(Global.a.ar.zl(15), Global.a.ar.zl(15), Global.a.ar.zl(15))
        Me.mskZone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.mskZone.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(0), CType(Global.a.ar.zl(1), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.mskZone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.mskZone.Location = New System.Drawing.Point(Global.a.ar.zl(16), Global.a.ar.zl(17))
        Me.mskZone.MaxLength = Global.a.ar.zl(1)
        Me.mskZone.Name = Global.a.aq.zl(18876)
        Me.mskZone.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.mskZone.Size = New System.Drawing.Size(Global.a.ar.zl(18), Global.a.ar.zl(19))
        Me.mskZone.TabIndex = Global.a.ar.zl(20)
        '
        'txtArea
        '
        Me.txtArea.AcceptsReturn = Global.a.ar.zl(0) <> 0
        Me.txtArea.BackColor = System.Drawing.SystemColors.Window
        Me.txtArea.BorderStyle = CType(Global.a.ar.zl(0), System.Windows.Forms.BorderStyle)
        Me.txtArea.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtArea.Font = New System.Drawing.Font(Global.a.aq.zl(18884), Global.a.ar.zo(1), CType(Global.a.ar.zl(1), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.txtArea.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtArea.Location = New System.Drawing.Point(Global.a.ar.zl(21), Global.a.ar.zl(22))
        Me.txtArea.MaxLength = Global.a.ar.zl(1)
        Me.txtArea.Name = Global.a.aq.zl(18905)
        Me.txtArea.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.txtArea.Size = New System.Drawing.Size(Global.a.ar.zl(23), Global.a.ar.zl(19))
        Me.txtArea.TabIndex = Global.a.ar.zl(24)
        '
        'txtPadAngle
        '
        Me.txtPadAngle.AcceptsReturn = Global.a.ar.zl(0) <> 0
        Me.txtPadAngle.BackColor = System.Drawing.SystemColors.Window
        Me.txtPadAngle.BorderStyle = CType(Global.a.ar.zl(0), System.Windows.Forms.BorderStyle)
        Me.txtPadAngle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPadAngle.Font = New System.Drawing.Font(Global.a.aq.zl(18884), Global.a.ar.zo(1), CType(Global.a.ar.zl(1), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.txtPadAngle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPadAngle.Location = New System.Drawing.Point(Global.a.ar.zl(25), Global.a.ar.zl(26))
        Me.txtPadAngle.MaxLength = Global.a.ar.zl(1)
        Me.txtPadAngle.Name = Global.a.aq.zl(18913)
        Me.txtPadAngle.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.txtPadAngle.Size = New System.Drawing.Size(Global.a.ar.zl(23), Global.a.ar.zl(19))
        Me.txtPadAngle.TabIndex = Global.a.ar.zl(27)
        '
        'txtSize2
        '
        Me.txtSize2.AcceptsReturn = Global.a.ar.zl(0) <> 0
        Me.txtSize2.BackColor = System.Drawing.SystemColors.Window
        Me.txtSize2.BorderStyle = CType(Global.a.ar.zl(0), System.Windows.Forms.BorderStyle)
        Me.txtSize2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSize2.Font = New System.Drawing.Font(Global.a.aq.zl(18884), Global.a.ar.zo(1), CType(Global.a.ar.zl(1), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.txtSize2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSize2.Location = New System.Drawing.Point(Global.a.ar.zl(25), Global.a.ar.zl(28))
        Me.txtSize2.MaxLength = Global.a.ar.zl(1)
        Me.txtSize2.Name = Global.a.aq.zl(18925)
        Me.txtSize2.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.txtSize2.Size = New System.Drawing.Size(Global.a.ar.zl(23), Global.a.ar.zl(19))
        Me.txtSize2.TabIndex = Global.a.ar.zl(29)
        '
        'txtSize1
        '
        Me.txtSize1.AcceptsReturn = Global.a.ar.zl(0) <> 0
        Me.txtSize1.BackColor = System.Drawing.SystemColors.Window
        Me.txtSize1.BorderStyle = CType(Global.a.ar.zl(0), System.Windows.Forms.BorderStyle)
        Me.txtSize1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSize1.Font = New System.Drawing.Font(Global.a.aq.zl(18884), Global.a.ar.zo(1), CType(Global.a.ar.zl(1), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.txtSize1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSize1.Location = New System.Drawing.Point(Global.a.ar.zl(25), Global.a.ar.zl(22))
        Me.txtSize1.MaxLength = Global.a.ar.zl(1)
        Me.txtSize1.Name = Global.a.aq.zl(18934)
        Me.txtSize1.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.txtSize1.Size = New System.Drawing.Size(Global.a.ar.zl(23), Global.a.ar.zl(19))
        Me.txtSize1.TabIndex = Global.a.ar.zl(30)
        '
        'txtDiameter
        '
        Me.txtDiameter.AcceptsReturn = Global.a.ar.zl(0) <> 0
        Me.txtDiameter.BackColor = System.Drawing.SystemColors.Window
        Me.txtDiameter.BorderStyle = CType(Global.a.ar.zl(0), System.Windows.Forms.BorderStyle)
        Me.txtDiameter.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDiameter.Font = New System.Drawing.Font(Global.a.aq.zl(18884), Global.a.ar.zo(1), CType(Global.a.ar.zl(1), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.txtDiameter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDiameter.Location = New System.Drawing.Point(Global.a.ar.zl(25), Global.a.ar.zl(31))
        Me.txtDiameter.MaxLength = Global.a.ar.zl(1)
        Me.txtDiameter.Name = Global.a.aq.zl(18943)
        Me.txtDiameter.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.txtDiameter.Size = New System.Drawing.Size(Global.a.ar.zl(23), Global.a.ar.zl(19))
        Me.txtDiameter.TabIndex = Global.a.ar.zl(32)
        '
        'btnSectorW
        '
        Me.btnSectorW.BackColor = System.Drawing.SystemColors.Control
        Me.btnSectorW.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSectorW.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(0), CType(Global.a.ar.zl(1), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.btnSectorW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSectorW.Image = CType(resources.GetObject(Global.a.aq.zl(18443)), System.Drawing.Image)
        Me.btnSectorW.Location = New System.Drawing.Point(Global.a.ar.zl(33), Global.a.ar.zl(34))
        Me.btnSectorW.Name = Global.a.aq.zl(18460)
        Me.btnSectorW.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.btnSectorW.Size = New System.Drawing.Size(Global.a.ar.zl(35), Global.a.ar.zl(36))
        Me.btnSectorW.TabIndex = Global.a.ar.zl(13)
        Me.btnSectorW.TextAlign = CType(Global.a.ar.zl(37), System.Drawing.ContentAlignment)
        Me.btnSectorW.UseVisualStyleBackColor = Global.a.ar.zl(1) <> 0
        '
        'btnSliceW
        '
        Me.btnSliceW.BackColor = System.Drawing.SystemColors.Control
        Me.btnSliceW.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSliceW.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(0), CType(Global.a.ar.zl(1), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.btnSliceW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSliceW.Image = CType(resources.GetObject(Global.a.aq.zl(18471)), System.Drawing.Image)
        Me.btnSliceW.Location = New System.Drawing.Point(Global.a.ar.zl(38), Global.a.ar.zl(34))
        Me.btnSliceW.Name = Global.a.aq.zl(18487)
        Me.btnSliceW.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.btnSliceW.Size = New System.Drawing.Size(Global.a.ar.zl(35), Global.a.ar.zl(36))
        Me.btnSliceW.TabIndex = Global.a.ar.zl(12)
        Me.btnSliceW.TextAlign = CType(Global.a.ar.zl(37), System.Drawing.ContentAlignment)
        Me.btnSliceW.UseVisualStyleBackColor = Global.a.ar.zl(1) <> 0
        '
        'btnRectangleW
        '
        Me.btnRectangleW.BackColor = System.Drawing.SystemColors.Control
        Me.btnRectangleW.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnRectangleW.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(0), CType(Global.a.ar.zl(1), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.btnRectangleW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRectangleW.Image = CType(resources.GetObject(Global.a.aq.zl(18497)), System.Drawing.Image)
        Me.btnRectangleW.Location = New System.Drawing.Point(Global.a.ar.zl(39), Global.a.ar.zl(34))
        Me.btnRectangleW.Name = Global.a.aq.zl(18517)
        Me.btnRectangleW.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.btnRectangleW.Size = New System.Drawing.Size(Global.a.ar.zl(35), Global.a.ar.zl(36))
        Me.btnRectangleW.TabIndex = Global.a.ar.zl(0)
        Me.btnRectangleW.TextAlign = CType(Global.a.ar.zl(37), System.Drawing.ContentAlignment)
        Me.btnRectangleW.UseVisualStyleBackColor = Global.a.ar.zl(1) <> 0
        '
        'btnCircleW
        '
        Me.btnCircleW.BackColor = System.Drawing.SystemColors.Control
        Me.btnCircleW.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCircleW.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(0), CType(Global.a.ar.zl(1), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.btnCircleW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCircleW.Image = CType(resources.GetObject(Global.a.aq.zl(18531)), System.Drawing.Image)
        Me.btnCircleW.Location = New System.Drawing.Point(Global.a.ar.zl(40), Global.a.ar.zl(34))
        Me.btnCircleW.Name = Global.a.aq.zl(18548)
        Me.btnCircleW.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.btnCircleW.Size = New System.Drawing.Size(Global.a.ar.zl(35), Global.a.ar.zl(36))
        Me.btnCircleW.TabIndex = Global.a.ar.zl(1)
        Me.btnCircleW.TextAlign = CType(Global.a.ar.zl(37), System.Drawing.ContentAlignment)
        Me.btnCircleW.UseVisualStyleBackColor = Global.a.ar.zl(1) <> 0
        '
        'btnSector
        '
        Me.btnSector.BackColor = System.Drawing.SystemColors.Control
        Me.btnSector.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSector.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(0), CType(Global.a.ar.zl(1), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.btnSector.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSector.Image = CType(resources.GetObject(Global.a.aq.zl(18559)), System.Drawing.Image)
        Me.btnSector.Location = New System.Drawing.Point(Global.a.ar.zl(33), Global.a.ar.zl(34))
        Me.btnSector.Name = Global.a.aq.zl(18575)
        Me.btnSector.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.btnSector.Size = New System.Drawing.Size(Global.a.ar.zl(35), Global.a.ar.zl(36))
        Me.btnSector.TabIndex = Global.a.ar.zl(4)
        Me.btnSector.TextAlign = CType(Global.a.ar.zl(37), System.Drawing.ContentAlignment)
        Me.btnSector.UseVisualStyleBackColor = Global.a.ar.zl(1) <> 0
        '
        'btnSlice
        '
        Me.btnSlice.BackColor = System.Drawing.SystemColors.Control
        Me.btnSlice.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSlice.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(0), CType(Global.a.ar.zl(1), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.btnSlice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSlice.Image = CType(resources.GetObject(Global.a.aq.zl(18585)), System.Drawing.Image)
        Me.btnSlice.Location = New System.Drawing.Point(Global.a.ar.zl(38), Global.a.ar.zl(34))
        Me.btnSlice.Name = Global.a.aq.zl(18600)
        Me.btnSlice.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.btnSlice.Size = New System.Drawing.Size(Global.a.ar.zl(35), Global.a.ar.zl(36))
        Me.btnSlice.TabIndex = Global.a.ar.zl(2)
        Me.btnSlice.TextAlign = CType(Global.a.ar.zl(37), System.Drawing.ContentAlignment)
        Me.btnSlice.UseVisualStyleBackColor = Global.a.ar.zl(1) <> 0
        '
        'btnRectangle
        '
        Me.btnRectangle.BackColor = System.Drawing.SystemColors.Control
        Me.btnRectangle.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnRectangle.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(0), CType(Global.a.ar.zl(1), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.btnRectangle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRectangle.Image = CType(resources.GetObject(Global.a.aq.zl(18609)), System.Drawing.Image)
        Me.btnRectangle.Location = New System.Drawing.Point(Global.a.ar.zl(39), Global.a.ar.zl(34))
        Me.btnRectangle.Name = Global.a.aq.zl(18628)
        Me.btnRectangle.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.btnRectangle.Size = New System.Drawing.Size(Global.a.ar.zl(35), Global.a.ar.zl(36))
        Me.btnRectangle.TabIndex = Global.a.ar.zl(41)
        Me.btnRectangle.TextAlign = CType(Global.a.ar.zl(37), System.Drawing.ContentAlignment)
        Me.btnRectangle.UseVisualStyleBackColor = Global.a.ar.zl(1) <> 0
        '
        'btnCircle
        '
        Me.btnCircle.BackColor = System.Drawing.Color.FromArgb(Global.a.ar.zl(15), Global.a.ar.zl(15), Global.a.ar.zl(15))
        Me.btnCircle.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCircle.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(0), CType(Global.a.ar.zl(1), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.btnCircle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCircle.Image = CType(resources.GetObject(Global.a.aq.zl(18641)), System.Drawing.Image)
        Me.btnCircle.Location = New System.Drawing.Point(Global.a.ar.zl(40), Global.a.ar.zl(34))
        Me.btnCircle.Name = Global.a.aq.zl(18657)
        Me.btnCircle.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.btnCircle.Size = New System.Drawing.Size(Global.a.ar.zl(35), Global.a.ar.zl(36))
        Me.btnCircle.TabIndex = Global.a.ar.zl(42)
        Me.btnCircle.TextAlign = CType(Global.a.ar.zl(37), System.Drawing.ContentAlignment)
        Me.btnCircle.UseVisualStyleBackColor = Global.a.ar.zl(1) <> 0
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(Global.a.ar.zl(15), Global.a.ar.zl(15), Global.a.ar.zl(15))
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnOK.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(1), CType(Global.a.ar.zl(0), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Location = New System.Drawing.Point(Global.a.ar.zl(16), Global.a.ar.zl(43))
        Me.btnOK.Name = Global.a.aq.zl(18667)
        Me.btnOK.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.btnOK.Size = New System.Drawing.Size(Global.a.ar.zl(44), Global.a.ar.zl(27))
        Me.btnOK.TabIndex = Global.a.ar.zl(14)
        Me.btnOK.Text = Global.a.aq.zl(18673)
        Me.btnOK.UseVisualStyleBackColor = Global.a.ar.zl(1) <> 0
        '
        'lblCalcArea
        '
        Me.lblCalcArea.BackColor = System.Drawing.Color.FromArgb(Global.a.ar.zl(15), Global.a.ar.zl(15), Global.a.ar.zl(15))
        Me.lblCalcArea.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCalcArea.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(1), CType(Global.a.ar.zl(0), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.lblCalcArea.ForeColor = System.Drawing.Color.Black
        Me.lblCalcArea.Location = New System.Drawing.Point(Global.a.ar.zl(45), Global.a.ar.zl(46))
        Me.lblCalcArea.Name = Global.a.aq.zl(18676)
        Me.lblCalcArea.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.lblCalcArea.Size = New System.Drawing.Size(Global.a.ar.zl(47), Global.a.ar.zl(48))
        Me.lblCalcArea.TabIndex = Global.a.ar.zl(49)
        Me.lblCalcArea.Text = Global.a.aq.zl(19200)
        '
        'lblZone
        '
        Me.lblZone.BackColor = System.Drawing.Color.FromArgb(Global.a.ar.zl(15), Global.a.ar.zl(15), Global.a.ar.zl(15))
        Me.lblZone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblZone.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(1), CType(Global.a.ar.zl(0), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.lblZone.ForeColor = System.Drawing.Color.Black
        Me.lblZone.Location = New System.Drawing.Point(Global.a.ar.zl(50), Global.a.ar.zl(17))
        Me.lblZone.Name = Global.a.aq.zl(19245)
        Me.lblZone.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.lblZone.Size = New System.Drawing.Size(Global.a.ar.zl(40), Global.a.ar.zl(2))
        Me.lblZone.TabIndex = Global.a.ar.zl(19)
        Me.lblZone.Text = Global.a.aq.zl(19253)
        Me.lblZone.TextAlign = CType(Global.a.ar.zl(12), System.Drawing.ContentAlignment)
        '
        'lblAreaUnit
        '
        Me.lblAreaUnit.BackColor = System.Drawing.Color.FromArgb(Global.a.ar.zl(15), Global.a.ar.zl(15), Global.a.ar.zl(15))
        Me.lblAreaUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAreaUnit.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(1), CType(Global.a.ar.zl(0), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.lblAreaUnit.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblAreaUnit.Location = New System.Drawing.Point(Global.a.ar.zl(51), Global.a.ar.zl(22))
        Me.lblAreaUnit.Name = Global.a.aq.zl(19273)
        Me.lblAreaUnit.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.lblAreaUnit.Size = New System.Drawing.Size(Global.a.ar.zl(29), Global.a.ar.zl(6))
        Me.lblAreaUnit.TabIndex = Global.a.ar.zl(52)
        Me.lblAreaUnit.Text = Global.a.aq.zl(19285)
        '
        'lblPadAngleUnit
        '
        Me.lblPadAngleUnit.BackColor = System.Drawing.Color.FromArgb(Global.a.ar.zl(15), Global.a.ar.zl(15), Global.a.ar.zl(15))
        Me.lblPadAngleUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPadAngleUnit.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(1), CType(Global.a.ar.zl(0), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.lblPadAngleUnit.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblPadAngleUnit.Location = New System.Drawing.Point(Global.a.ar.zl(26), Global.a.ar.zl(26))
        Me.lblPadAngleUnit.Name = Global.a.aq.zl(19289)
        Me.lblPadAngleUnit.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.lblPadAngleUnit.Size = New System.Drawing.Size(Global.a.ar.zl(53), Global.a.ar.zl(6))
        Me.lblPadAngleUnit.TabIndex = Global.a.ar.zl(54)
        Me.lblPadAngleUnit.Text = Global.a.aq.zl(19305)
        '
        'lblSize2Unit
        '
        Me.lblSize2Unit.BackColor = System.Drawing.Color.FromArgb(Global.a.ar.zl(15), Global.a.ar.zl(15), Global.a.ar.zl(15))
        Me.lblSize2Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSize2Unit.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(1), CType(Global.a.ar.zl(0), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.lblSize2Unit.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblSize2Unit.Location = New System.Drawing.Point(Global.a.ar.zl(26), Global.a.ar.zl(28))
        Me.lblSize2Unit.Name = Global.a.aq.zl(19309)
        Me.lblSize2Unit.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.lblSize2Unit.Size = New System.Drawing.Size(Global.a.ar.zl(53), Global.a.ar.zl(6))
        Me.lblSize2Unit.TabIndex = Global.a.ar.zl(6)
        Me.lblSize2Unit.Text = Global.a.aq.zl(19322)
        '
        'lblSize1Unit
        '
        Me.lblSize1Unit.BackColor = System.Drawing.Color.FromArgb(Global.a.ar.zl(15), Global.a.ar.zl(15), Global.a.ar.zl(15))
        Me.lblSize1Unit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSize1Unit.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(1), CType(Global.a.ar.zl(0), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.lblSize1Unit.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblSize1Unit.Location = New System.Drawing.Point(Global.a.ar.zl(26), Global.a.ar.zl(22))
        Me.lblSize1Unit.Name = Global.a.aq.zl(19325)
        Me.lblSize1Unit.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.lblSize1Unit.Size = New System.Drawing.Size(Global.a.ar.zl(53), Global.a.ar.zl(6))
        Me.lblSize1Unit.TabIndex = Global.a.ar.zl(3)
        Me.lblSize1Unit.Text = Global.a.aq.zl(19322)
        '
        'lblDiaUnit
        '
        Me.lblDiaUnit.BackColor = System.Drawing.Color.FromArgb(Global.a.ar.zl(15), Global.a.ar.zl(15), Global.a.ar.zl(15))
        Me.lblDiaUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDiaUnit.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(1), CType(Global.a.ar.zl(0), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.lblDiaUnit.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.lblDiaUnit.Location = New System.Drawing.Point(Global.a.ar.zl(26), Global.a.ar.zl(31))
        Me.lblDiaUnit.Name = Global.a.aq.zl(19338)
        Me.lblDiaUnit.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.lblDiaUnit.Size = New System.Drawing.Size(Global.a.ar.zl(53), Global.a.ar.zl(6))
        Me.lblDiaUnit.TabIndex = Global.a.ar.zl(55)
        Me.lblDiaUnit.Text = Global.a.aq.zl(19322)
        '
        'lblArea
        '
        Me.lblArea.BackColor = System.Drawing.Color.FromArgb(Global.a.ar.zl(15), Global.a.ar.zl(15), Global.a.ar.zl(15))
        Me.lblArea.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblArea.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(1), CType(Global.a.ar.zl(0), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.lblArea.ForeColor = System.Drawing.Color.Black
        Me.lblArea.Location = New System.Drawing.Point(Global.a.ar.zl(38), Global.a.ar.zl(22))
        Me.lblArea.Name = Global.a.aq.zl(19349)
        Me.lblArea.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.lblArea.Size = New System.Drawing.Size(Global.a.ar.zl(56), Global.a.ar.zl(49))
        Me.lblArea.TabIndex = Global.a.ar.zl(57)
        Me.lblArea.Text = Global.a.aq.zl(19357)
        Me.lblArea.TextAlign = CType(Global.a.ar.zl(12), System.Drawing.ContentAlignment)
        '
        'lblPadAngle
        '
        Me.lblPadAngle.BackColor = System.Drawing.Color.FromArgb(Global.a.ar.zl(15), Global.a.ar.zl(15), Global.a.ar.zl(15))
        Me.lblPadAngle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPadAngle.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(1), CType(Global.a.ar.zl(0), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.lblPadAngle.ForeColor = System.Drawing.Color.Black
        Me.lblPadAngle.Location = New System.Drawing.Point(Global.a.ar.zl(17), Global.a.ar.zl(26))
        Me.lblPadAngle.Name = Global.a.aq.zl(19363)
        Me.lblPadAngle.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.lblPadAngle.Size = New System.Drawing.Size(Global.a.ar.zl(58), Global.a.ar.zl(49))
        Me.lblPadAngle.TabIndex = Global.a.ar.zl(59)
        Me.lblPadAngle.Text = Global.a.aq.zl(19375)
        Me.lblPadAngle.TextAlign = CType(Global.a.ar.zl(14), System.Drawing.ContentAlignment)
        '
        'lblSize2
        '
        Me.lblSize2.BackColor = System.Drawing.Color.FromArgb(Global.a.ar.zl(15), Global.a.ar.zl(15), Global.a.ar.zl(15))
        Me.lblSize2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSize2.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(1), CType(Global.a.ar.zl(0), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.lblSize2.ForeColor = System.Drawing.Color.Black
        Me.lblSize2.Location = New System.Drawing.Point(Global.a.ar.zl(1), Global.a.ar.zl(28))
        Me.lblSize2.Name = Global.a.aq.zl(19385)
        Me.lblSize2.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.lblSize2.Size = New System.Drawing.Size(Global.a.ar.zl(60), Global.a.ar.zl(49))
        Me.lblSize2.TabIndex = Global.a.ar.zl(17)
        Me.lblSize2.TextAlign = CType(Global.a.ar.zl(14), System.Drawing.ContentAlignment)
        '
        'lblSize1
        '
        Me.lblSize1.BackColor = System.Drawing.Color.FromArgb(Global.a.ar.zl(15), Global.a.ar.zl(15), Global.a.ar.zl(15))
        Me.lblSize1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSize1.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(1), CType(Global.a.ar.zl(0), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.lblSize1.ForeColor = System.Drawing.Color.Black
        Me.lblSize1.Location = New System.Drawing.Point(Global.a.ar.zl(17), Global.a.ar.zl(22))
        Me.lblSize1.Name = Global.a.aq.zl(19394)
        Me.lblSize1.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.lblSize1.Size = New System.Drawing.Size(Global.a.ar.zl(58), Global.a.ar.zl(49))
        Me.lblSize1.TabIndex = Global.a.ar.zl(61)
        Me.lblSize1.TextAlign = CType(Global.a.ar.zl(14), System.Drawing.ContentAlignment)
        '
        'lblDiameter
        '
        Me.lblDiameter.BackColor = System.Drawing.Color.FromArgb(Global.a.ar.zl(15), Global.a.ar.zl(15), Global.a.ar.zl(15))
        Me.lblDiameter.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDiameter.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(1), CType(Global.a.ar.zl(0), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.lblDiameter.ForeColor = System.Drawing.Color.Black
        Me.lblDiameter.Location = New System.Drawing.Point(Global.a.ar.zl(3), Global.a.ar.zl(31))
        Me.lblDiameter.Name = Global.a.aq.zl(19403)
        Me.lblDiameter.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.lblDiameter.Size = New System.Drawing.Size(Global.a.ar.zl(5), Global.a.ar.zl(49))
        Me.lblDiameter.TabIndex = Global.a.ar.zl(62)
        Me.lblDiameter.Text = Global.a.aq.zl(19415)
        Me.lblDiameter.TextAlign = CType(Global.a.ar.zl(14), System.Drawing.ContentAlignment)
        '
        'lblShapeName
        '
        Me.lblShapeName.BackColor = System.Drawing.Color.FromArgb(Global.a.ar.zl(15), Global.a.ar.zl(15), Global.a.ar.zl(15))
        Me.lblShapeName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblShapeName.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(2), CType(Global.a.ar.zl(0), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.lblShapeName.ForeColor = System.Drawing.Color.Black
        Me.lblShapeName.Location = New System.Drawing.Point(Global.a.ar.zl(13), Global.a.ar.zl(34))
        Me.lblShapeName.Name = Global.a.aq.zl(19425)
        Me.lblShapeName.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.lblShapeName.Size = New System.Drawing.Size(Global.a.ar.zl(40), Global.a.ar.zl(6))
        Me.lblShapeName.TabIndex = Global.a.ar.zl(11)
        Me.lblShapeName.Text = Global.a.aq.zl(19438)
        Me.lblShapeName.TextAlign = CType(Global.a.ar.zl(12), System.Drawing.ContentAlignment)
        '
        'txtElements
        '
        Me.txtElements.AcceptsReturn = Global.a.ar.zl(0) <> 0
        Me.txtElements.BackColor = System.Drawing.SystemColors.Window
        Me.txtElements.BorderStyle = CType(Global.a.ar.zl(0), System.Windows.Forms.BorderStyle)
        Me.txtElements.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtElements.Font = New System.Drawing.Font(Global.a.aq.zl(18884), Global.a.ar.zo(1), CType(Global.a.ar.zl(1), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.txtElements.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtElements.Location = New System.Drawing.Point(Global.a.ar.zl(21), Global.a.ar.zl(31))
        Me.txtElements.MaxLength = Global.a.ar.zl(1)
        Me.txtElements.Name = Global.a.aq.zl(19454)
        Me.txtElements.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.txtElements.Size = New System.Drawing.Size(Global.a.ar.zl(23), Global.a.ar.zl(19))
        Me.txtElements.TabIndex = Global.a.ar.zl(63)
        '
        'lblElements
        '
        Me.lblElements.BackColor = System.Drawing.Color.FromArgb(Global.a.ar.zl(15), Global.a.ar.zl(15), Global.a.ar.zl(15))
        Me.lblElements.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblElements.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(1), CType(Global.a.ar.zl(0), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.lblElements.ForeColor = System.Drawing.Color.Black
        Me.lblElements.Location = New System.Drawing.Point(Global.a.ar.zl(15), Global.a.ar.zl(31))
        Me.lblElements.Name = Global.a.aq.zl(18954)
        Me.lblElements.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.lblElements.Size = New System.Drawing.Size(Global.a.ar.zl(31), Global.a.ar.zl(49))
        Me.lblElements.TabIndex = Global.a.ar.zl(48)
        Me.lblElements.Text = Global.a.aq.zl(18966)
        Me.lblElements.TextAlign = CType(Global.a.ar.zl(12), System.Drawing.ContentAlignment)
        '
        'btnDonut
        '
        Me.btnDonut.BackColor = System.Drawing.Color.Silver
        Me.btnDonut.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDonut.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(0), CType(Global.a.ar.zl(1), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.btnDonut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDonut.Image = CType(resources.GetObject(Global.a.aq.zl(18981)), System.Drawing.Image)
        Me.btnDonut.Location = New System.Drawing.Point(Global.a.ar.zl(64), Global.a.ar.zl(34))
        Me.btnDonut.Name = Global.a.aq.zl(18996)
        Me.btnDonut.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.btnDonut.Size = New System.Drawing.Size(Global.a.ar.zl(35), Global.a.ar.zl(36))
        Me.btnDonut.TabIndex = Global.a.ar.zl(65)
        Me.btnDonut.TextAlign = CType(Global.a.ar.zl(37), System.Drawing.ContentAlignment)
        Me.btnDonut.UseVisualStyleBackColor = Global.a.ar.zl(1) <> 0
        '
        'btnDonutW
        '
        Me.btnDonutW.BackColor = System.Drawing.SystemColors.Control
        Me.btnDonutW.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDonutW.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(0), CType(Global.a.ar.zl(1), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.btnDonutW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDonutW.Image = CType(resources.GetObject(Global.a.aq.zl(19005)), System.Drawing.Image)
        Me.btnDonutW.Location = New System.Drawing.Point(Global.a.ar.zl(64), Global.a.ar.zl(34))
        Me.btnDonutW.Name = Global.a.aq.zl(19021)
        Me.btnDonutW.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.btnDonutW.Size = New System.Drawing.Size(Global.a.ar.zl(35), Global.a.ar.zl(36))
        Me.btnDonutW.TabIndex = Global.a.ar.zl(34)
        Me.btnDonutW.TextAlign = CType(Global.a.ar.zl(37), System.Drawing.ContentAlignment)
        Me.btnDonutW.UseVisualStyleBackColor = Global.a.ar.zl(1) <> 0
        '
        'frmCalcArea
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(Global.a.ar.zl(11), Global.a.ar.zl(2))
        Me.BackColor = System.Drawing.Color.FromArgb(Global.a.ar.zl(15), Global.a.ar.zl(15), Global.a.ar.zl(15))
        Me.ClientSize = New System.Drawing.Size(Global.a.ar.zl(66), Global.a.ar.zl(67))
        Me.Controls.Add(Me.lblElements)
        Me.Controls.Add(Me.txtElements)
        Me.Controls.Add(Me.mskZone)
        Me.Controls.Add(Me.txtArea)
        Me.Controls.Add(Me.txtPadAngle)
        Me.Controls.Add(Me.txtSize2)
        Me.Controls.Add(Me.txtSize1)
        Me.Controls.Add(Me.txtDiameter)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblCalcArea)
        Me.Controls.Add(Me.lblZone)
        Me.Controls.Add(Me.lblAreaUnit)
        Me.Controls.Add(Me.lblPadAngleUnit)
        Me.Controls.Add(Me.lblSize2Unit)
        Me.Controls.Add(Me.lblSize1Unit)
        Me.Controls.Add(Me.lblDiaUnit)
        Me.Controls.Add(Me.lblArea)
        Me.Controls.Add(Me.lblPadAngle)
        Me.Controls.Add(Me.lblSize2)
        Me.Controls.Add(Me.lblSize1)
        Me.Controls.Add(Me.lblDiameter)
        Me.Controls.Add(Me.btnSliceW)
        Me.Controls.Add(Me.btnRectangleW)
        Me.Controls.Add(Me.btnCircleW)
        Me.Controls.Add(Me.btnCircle)
        Me.Controls.Add(Me.btnRectangle)
        Me.Controls.Add(Me.btnSlice)
        Me.Controls.Add(Me.lblShapeName)
        Me.Controls.Add(Me.btnSectorW)
        Me.Controls.Add(Me.btnSector)
        Me.Controls.Add(Me.btnDonutW)
        Me.Controls.Add(Me.btnDonut)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font(Global.a.aq.zl(18870), Global.a.ar.zo(0), CType(Global.a.ar.zl(1), System.Drawing.FontStyle), CType(Global.a.ar.zl(13), System.Drawing.GraphicsUnit), CType(Global.a.ar.zl(1), Byte))
        Me.Icon = CType(resources.GetObject(Global.a.aq.zl(19031)), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(Global.a.ar.zl(14), Global.a.ar.zl(30))
        Me.Name = Global.a.aq.zl(19042)
        Me.RightToLeft = CType(Global.a.ar.zl(1), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(Global.a.ar.zl(14), System.Windows.Forms.FormStartPosition)
        Me.Text = Global.a.aq.zl(19054)
        Me.ResumeLayout(Global.a.ar.zl(1) <> 0)
        Me.PerformLayout()
    End Sub
End Class
