<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComments
  Inherits System.Windows.Forms.Form

  Public Sub New()
    MyBase.New()
    InitializeComponent()
  End Sub

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
    If Disposing Then
      If Not (components Is Nothing) Then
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
  Public WithEvents txtComment0 As System.Windows.Forms.TextBox
  Public WithEvents txtComment7 As System.Windows.Forms.TextBox
  Public WithEvents txtComment6 As System.Windows.Forms.TextBox
  Public WithEvents txtComment5 As System.Windows.Forms.TextBox
  Public WithEvents txtComment4 As System.Windows.Forms.TextBox
  Public WithEvents txtComment3 As System.Windows.Forms.TextBox
  Public WithEvents txtComment2 As System.Windows.Forms.TextBox
  Public WithEvents txtComment1 As System.Windows.Forms.TextBox
  Public WithEvents cmdCancel As System.Windows.Forms.Button
  Public WithEvents pnlComments As System.Windows.Forms.Panel
  Public WithEvents pnlRevisions As System.Windows.Forms.Panel
  Public WithEvents txtDescription0 As System.Windows.Forms.TextBox
  Public WithEvents txtDescription7 As System.Windows.Forms.TextBox
  Public WithEvents txtDescription6 As System.Windows.Forms.TextBox
  Public WithEvents txtDescription5 As System.Windows.Forms.TextBox
  Public WithEvents txtDescription4 As System.Windows.Forms.TextBox
  Public WithEvents txtDescription3 As System.Windows.Forms.TextBox
  Public WithEvents txtDescription2 As System.Windows.Forms.TextBox
  Public WithEvents txtDescription1 As System.Windows.Forms.TextBox
  Public WithEvents txtBy0 As System.Windows.Forms.TextBox
  Public WithEvents txtBy7 As System.Windows.Forms.TextBox
  Public WithEvents txtBy6 As System.Windows.Forms.TextBox
  Public WithEvents txtBy5 As System.Windows.Forms.TextBox
  Public WithEvents txtBy4 As System.Windows.Forms.TextBox
  Public WithEvents txtBy3 As System.Windows.Forms.TextBox
  Public WithEvents txtBy2 As System.Windows.Forms.TextBox
  Public WithEvents txtBy1 As System.Windows.Forms.TextBox
  Public WithEvents txtRevision0 As System.Windows.Forms.TextBox
  Public WithEvents txtRevision7 As System.Windows.Forms.TextBox
  Public WithEvents txtRevision6 As System.Windows.Forms.TextBox
  Public WithEvents txtRevision5 As System.Windows.Forms.TextBox
  Public WithEvents txtRevision4 As System.Windows.Forms.TextBox
  Public WithEvents txtRevision3 As System.Windows.Forms.TextBox
  Public WithEvents txtRevision2 As System.Windows.Forms.TextBox
  Public WithEvents txtRevision1 As System.Windows.Forms.TextBox
  Public WithEvents Label2 As System.Windows.Forms.Label
  Public WithEvents Label1 As System.Windows.Forms.Label
  Public WithEvents Label23 As System.Windows.Forms.Label
  Public WithEvents Label3 As System.Windows.Forms.Label
  Public WithEvents txtRevDate0 As System.Windows.Forms.TextBox
  Public WithEvents txtRevDate7 As System.Windows.Forms.TextBox
  Public WithEvents txtRevDate6 As System.Windows.Forms.TextBox
  Public WithEvents txtRevDate5 As System.Windows.Forms.TextBox
  Public WithEvents txtRevDate4 As System.Windows.Forms.TextBox
  Public WithEvents txtRevDate3 As System.Windows.Forms.TextBox
  Public WithEvents txtRevDate2 As System.Windows.Forms.TextBox
  Public WithEvents txtRevDate1 As System.Windows.Forms.TextBox
  Public WithEvents btnNewRevision As System.Windows.Forms.Button
  Public WithEvents cmdOK As System.Windows.Forms.Button
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmComments))
    Me.txtComment0 = New System.Windows.Forms.TextBox
    Me.txtComment7 = New System.Windows.Forms.TextBox
    Me.txtComment6 = New System.Windows.Forms.TextBox
    Me.txtComment5 = New System.Windows.Forms.TextBox
    Me.txtComment4 = New System.Windows.Forms.TextBox
    Me.txtComment3 = New System.Windows.Forms.TextBox
    Me.txtComment2 = New System.Windows.Forms.TextBox
    Me.txtComment1 = New System.Windows.Forms.TextBox
    Me.cmdCancel = New System.Windows.Forms.Button
    Me.cmdOK = New System.Windows.Forms.Button
    Me.pnlComments = New System.Windows.Forms.Panel
    Me.pnlRevisions = New System.Windows.Forms.Panel
    Me.Label3 = New System.Windows.Forms.Label
    Me.txtRevDate0 = New System.Windows.Forms.TextBox
    Me.txtRevDate7 = New System.Windows.Forms.TextBox
    Me.txtRevDate6 = New System.Windows.Forms.TextBox
    Me.txtRevDate5 = New System.Windows.Forms.TextBox
    Me.txtRevDate4 = New System.Windows.Forms.TextBox
    Me.txtRevDate3 = New System.Windows.Forms.TextBox
    Me.txtRevDate2 = New System.Windows.Forms.TextBox
    Me.txtRevDate1 = New System.Windows.Forms.TextBox
    Me.Label2 = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me.Label23 = New System.Windows.Forms.Label
    Me.txtDescription0 = New System.Windows.Forms.TextBox
    Me.txtDescription7 = New System.Windows.Forms.TextBox
    Me.txtDescription6 = New System.Windows.Forms.TextBox
    Me.txtDescription5 = New System.Windows.Forms.TextBox
    Me.txtDescription4 = New System.Windows.Forms.TextBox
    Me.txtDescription3 = New System.Windows.Forms.TextBox
    Me.txtDescription2 = New System.Windows.Forms.TextBox
    Me.txtDescription1 = New System.Windows.Forms.TextBox
    Me.txtBy0 = New System.Windows.Forms.TextBox
    Me.txtBy7 = New System.Windows.Forms.TextBox
    Me.txtBy6 = New System.Windows.Forms.TextBox
    Me.txtBy5 = New System.Windows.Forms.TextBox
    Me.txtBy4 = New System.Windows.Forms.TextBox
    Me.txtBy3 = New System.Windows.Forms.TextBox
    Me.txtBy2 = New System.Windows.Forms.TextBox
    Me.txtBy1 = New System.Windows.Forms.TextBox
    Me.txtRevision0 = New System.Windows.Forms.TextBox
    Me.txtRevision7 = New System.Windows.Forms.TextBox
    Me.txtRevision6 = New System.Windows.Forms.TextBox
    Me.txtRevision5 = New System.Windows.Forms.TextBox
    Me.txtRevision4 = New System.Windows.Forms.TextBox
    Me.txtRevision3 = New System.Windows.Forms.TextBox
    Me.txtRevision2 = New System.Windows.Forms.TextBox
    Me.txtRevision1 = New System.Windows.Forms.TextBox
    Me.btnNewRevision = New System.Windows.Forms.Button
    Me.pnlComments.SuspendLayout()
    Me.pnlRevisions.SuspendLayout()
    Me.SuspendLayout()
    '
    'txtComment0
    '
    Me.txtComment0.AcceptsReturn = True
    Me.txtComment0.BackColor = System.Drawing.Color.White
    Me.txtComment0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtComment0.CausesValidation = False
    Me.txtComment0.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtComment0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtComment0.ForeColor = System.Drawing.Color.Black
    Me.txtComment0.Location = New System.Drawing.Point(0, 4)
    Me.txtComment0.MaxLength = 80
    Me.txtComment0.Name = "txtComment0"
    Me.txtComment0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtComment0.Size = New System.Drawing.Size(858, 20)
    Me.txtComment0.TabIndex = 0
    Me.txtComment0.Tag = "0"
    '
    'txtComment7
    '
    Me.txtComment7.AcceptsReturn = True
    Me.txtComment7.BackColor = System.Drawing.Color.White
    Me.txtComment7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtComment7.CausesValidation = False
    Me.txtComment7.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtComment7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtComment7.ForeColor = System.Drawing.Color.Black
    Me.txtComment7.Location = New System.Drawing.Point(0, 144)
    Me.txtComment7.MaxLength = 80
    Me.txtComment7.Name = "txtComment7"
    Me.txtComment7.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtComment7.Size = New System.Drawing.Size(858, 20)
    Me.txtComment7.TabIndex = 7
    Me.txtComment7.Tag = "7"
    '
    'txtComment6
    '
    Me.txtComment6.AcceptsReturn = True
    Me.txtComment6.BackColor = System.Drawing.Color.White
    Me.txtComment6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtComment6.CausesValidation = False
    Me.txtComment6.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtComment6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtComment6.ForeColor = System.Drawing.Color.Black
    Me.txtComment6.Location = New System.Drawing.Point(0, 124)
    Me.txtComment6.MaxLength = 80
    Me.txtComment6.Name = "txtComment6"
    Me.txtComment6.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtComment6.Size = New System.Drawing.Size(858, 20)
    Me.txtComment6.TabIndex = 6
    Me.txtComment6.Tag = "6"
    '
    'txtComment5
    '
    Me.txtComment5.AcceptsReturn = True
    Me.txtComment5.BackColor = System.Drawing.Color.White
    Me.txtComment5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtComment5.CausesValidation = False
    Me.txtComment5.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtComment5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtComment5.ForeColor = System.Drawing.Color.Black
    Me.txtComment5.Location = New System.Drawing.Point(0, 104)
    Me.txtComment5.MaxLength = 80
    Me.txtComment5.Name = "txtComment5"
    Me.txtComment5.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtComment5.Size = New System.Drawing.Size(858, 20)
    Me.txtComment5.TabIndex = 5
    Me.txtComment5.Tag = "5"
    '
    'txtComment4
    '
    Me.txtComment4.AcceptsReturn = True
    Me.txtComment4.BackColor = System.Drawing.Color.White
    Me.txtComment4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtComment4.CausesValidation = False
    Me.txtComment4.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtComment4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtComment4.ForeColor = System.Drawing.Color.Black
    Me.txtComment4.Location = New System.Drawing.Point(0, 84)
    Me.txtComment4.MaxLength = 80
    Me.txtComment4.Name = "txtComment4"
    Me.txtComment4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtComment4.Size = New System.Drawing.Size(858, 20)
    Me.txtComment4.TabIndex = 4
    Me.txtComment4.Tag = "4"
    '
    'txtComment3
    '
    Me.txtComment3.AcceptsReturn = True
    Me.txtComment3.BackColor = System.Drawing.Color.White
    Me.txtComment3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtComment3.CausesValidation = False
    Me.txtComment3.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtComment3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtComment3.ForeColor = System.Drawing.Color.Black
    Me.txtComment3.Location = New System.Drawing.Point(0, 64)
    Me.txtComment3.MaxLength = 80
    Me.txtComment3.Name = "txtComment3"
    Me.txtComment3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtComment3.Size = New System.Drawing.Size(858, 20)
    Me.txtComment3.TabIndex = 3
    Me.txtComment3.Tag = "3"
    '
    'txtComment2
    '
    Me.txtComment2.AcceptsReturn = True
    Me.txtComment2.BackColor = System.Drawing.Color.White
    Me.txtComment2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtComment2.CausesValidation = False
    Me.txtComment2.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtComment2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtComment2.ForeColor = System.Drawing.Color.Black
    Me.txtComment2.Location = New System.Drawing.Point(0, 44)
    Me.txtComment2.MaxLength = 80
    Me.txtComment2.Name = "txtComment2"
    Me.txtComment2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtComment2.Size = New System.Drawing.Size(858, 20)
    Me.txtComment2.TabIndex = 2
    Me.txtComment2.Tag = "2"
    '
    'txtComment1
    '
    Me.txtComment1.AcceptsReturn = True
    Me.txtComment1.BackColor = System.Drawing.Color.White
    Me.txtComment1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtComment1.CausesValidation = False
    Me.txtComment1.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtComment1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtComment1.ForeColor = System.Drawing.Color.Black
    Me.txtComment1.Location = New System.Drawing.Point(0, 24)
    Me.txtComment1.MaxLength = 80
    Me.txtComment1.Name = "txtComment1"
    Me.txtComment1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtComment1.Size = New System.Drawing.Size(858, 20)
    Me.txtComment1.TabIndex = 1
    Me.txtComment1.Tag = "1"
    '
    'cmdCancel
    '
    Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.cmdCancel.CausesValidation = False
    Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdCancel.Location = New System.Drawing.Point(742, 200)
    Me.cmdCancel.Name = "cmdCancel"
    Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdCancel.Size = New System.Drawing.Size(73, 25)
    Me.cmdCancel.TabIndex = 9
    Me.cmdCancel.Text = "Cancel"
    Me.cmdCancel.UseVisualStyleBackColor = False
    '
    'cmdOK
    '
    Me.cmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdOK.Location = New System.Drawing.Point(664, 200)
    Me.cmdOK.Name = "cmdOK"
    Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdOK.Size = New System.Drawing.Size(73, 25)
    Me.cmdOK.TabIndex = 8
    Me.cmdOK.Text = "OK"
    Me.cmdOK.UseVisualStyleBackColor = False
    '
    'pnlComments
    '
    Me.pnlComments.Controls.Add(Me.txtComment0)
    Me.pnlComments.Controls.Add(Me.txtComment7)
    Me.pnlComments.Controls.Add(Me.txtComment6)
    Me.pnlComments.Controls.Add(Me.txtComment5)
    Me.pnlComments.Controls.Add(Me.txtComment4)
    Me.pnlComments.Controls.Add(Me.txtComment3)
    Me.pnlComments.Controls.Add(Me.txtComment2)
    Me.pnlComments.Controls.Add(Me.txtComment1)
    Me.pnlComments.Location = New System.Drawing.Point(2, 4)
    Me.pnlComments.Name = "pnlComments"
    Me.pnlComments.Size = New System.Drawing.Size(859, 170)
    Me.pnlComments.TabIndex = 10
    '
    'pnlRevisions
    '
    Me.pnlRevisions.Controls.Add(Me.Label3)
    Me.pnlRevisions.Controls.Add(Me.txtRevDate0)
    Me.pnlRevisions.Controls.Add(Me.txtRevDate7)
    Me.pnlRevisions.Controls.Add(Me.txtRevDate6)
    Me.pnlRevisions.Controls.Add(Me.txtRevDate5)
    Me.pnlRevisions.Controls.Add(Me.txtRevDate4)
    Me.pnlRevisions.Controls.Add(Me.txtRevDate3)
    Me.pnlRevisions.Controls.Add(Me.txtRevDate2)
    Me.pnlRevisions.Controls.Add(Me.txtRevDate1)
    Me.pnlRevisions.Controls.Add(Me.Label2)
    Me.pnlRevisions.Controls.Add(Me.Label1)
    Me.pnlRevisions.Controls.Add(Me.Label23)
    Me.pnlRevisions.Controls.Add(Me.txtDescription0)
    Me.pnlRevisions.Controls.Add(Me.txtDescription7)
    Me.pnlRevisions.Controls.Add(Me.txtDescription6)
    Me.pnlRevisions.Controls.Add(Me.txtDescription5)
    Me.pnlRevisions.Controls.Add(Me.txtDescription4)
    Me.pnlRevisions.Controls.Add(Me.txtDescription3)
    Me.pnlRevisions.Controls.Add(Me.txtDescription2)
    Me.pnlRevisions.Controls.Add(Me.txtDescription1)
    Me.pnlRevisions.Controls.Add(Me.txtBy0)
    Me.pnlRevisions.Controls.Add(Me.txtBy7)
    Me.pnlRevisions.Controls.Add(Me.txtBy6)
    Me.pnlRevisions.Controls.Add(Me.txtBy5)
    Me.pnlRevisions.Controls.Add(Me.txtBy4)
    Me.pnlRevisions.Controls.Add(Me.txtBy3)
    Me.pnlRevisions.Controls.Add(Me.txtBy2)
    Me.pnlRevisions.Controls.Add(Me.txtBy1)
    Me.pnlRevisions.Controls.Add(Me.txtRevision0)
    Me.pnlRevisions.Controls.Add(Me.txtRevision7)
    Me.pnlRevisions.Controls.Add(Me.txtRevision6)
    Me.pnlRevisions.Controls.Add(Me.txtRevision5)
    Me.pnlRevisions.Controls.Add(Me.txtRevision4)
    Me.pnlRevisions.Controls.Add(Me.txtRevision3)
    Me.pnlRevisions.Controls.Add(Me.txtRevision2)
    Me.pnlRevisions.Controls.Add(Me.txtRevision1)
    Me.pnlRevisions.Location = New System.Drawing.Point(2, 4)
    Me.pnlRevisions.Name = "pnlRevisions"
    Me.pnlRevisions.Size = New System.Drawing.Size(813, 193)
    Me.pnlRevisions.TabIndex = 11
    Me.pnlRevisions.Visible = False
    '
    'Label3
    '
    Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.ForeColor = System.Drawing.Color.Black
    Me.Label3.Location = New System.Drawing.Point(84, 7)
    Me.Label3.Name = "Label3"
    Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label3.Size = New System.Drawing.Size(71, 17)
    Me.Label3.TabIndex = 3048
    Me.Label3.Text = "Date"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'txtRevDate0
    '
    Me.txtRevDate0.AcceptsReturn = True
    Me.txtRevDate0.BackColor = System.Drawing.Color.White
    Me.txtRevDate0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtRevDate0.CausesValidation = False
    Me.txtRevDate0.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtRevDate0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtRevDate0.ForeColor = System.Drawing.Color.Black
    Me.txtRevDate0.Location = New System.Drawing.Point(78, 27)
    Me.txtRevDate0.MaxLength = 80
    Me.txtRevDate0.Name = "txtRevDate0"
    Me.txtRevDate0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtRevDate0.Size = New System.Drawing.Size(77, 20)
    Me.txtRevDate0.TabIndex = 3040
    Me.txtRevDate0.Tag = "0"
    '
    'txtRevDate7
    '
    Me.txtRevDate7.AcceptsReturn = True
    Me.txtRevDate7.BackColor = System.Drawing.Color.White
    Me.txtRevDate7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtRevDate7.CausesValidation = False
    Me.txtRevDate7.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtRevDate7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtRevDate7.ForeColor = System.Drawing.Color.Black
    Me.txtRevDate7.Location = New System.Drawing.Point(78, 167)
    Me.txtRevDate7.MaxLength = 80
    Me.txtRevDate7.Name = "txtRevDate7"
    Me.txtRevDate7.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtRevDate7.Size = New System.Drawing.Size(77, 20)
    Me.txtRevDate7.TabIndex = 3047
    Me.txtRevDate7.Tag = "7"
    '
    'txtRevDate6
    '
    Me.txtRevDate6.AcceptsReturn = True
    Me.txtRevDate6.BackColor = System.Drawing.Color.White
    Me.txtRevDate6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtRevDate6.CausesValidation = False
    Me.txtRevDate6.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtRevDate6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtRevDate6.ForeColor = System.Drawing.Color.Black
    Me.txtRevDate6.Location = New System.Drawing.Point(78, 147)
    Me.txtRevDate6.MaxLength = 80
    Me.txtRevDate6.Name = "txtRevDate6"
    Me.txtRevDate6.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtRevDate6.Size = New System.Drawing.Size(77, 20)
    Me.txtRevDate6.TabIndex = 3046
    Me.txtRevDate6.Tag = "6"
    '
    'txtRevDate5
    '
    Me.txtRevDate5.AcceptsReturn = True
    Me.txtRevDate5.BackColor = System.Drawing.Color.White
    Me.txtRevDate5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtRevDate5.CausesValidation = False
    Me.txtRevDate5.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtRevDate5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtRevDate5.ForeColor = System.Drawing.Color.Black
    Me.txtRevDate5.Location = New System.Drawing.Point(78, 127)
    Me.txtRevDate5.MaxLength = 80
    Me.txtRevDate5.Name = "txtRevDate5"
    Me.txtRevDate5.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtRevDate5.Size = New System.Drawing.Size(77, 20)
    Me.txtRevDate5.TabIndex = 3045
    Me.txtRevDate5.Tag = "5"
    '
    'txtRevDate4
    '
    Me.txtRevDate4.AcceptsReturn = True
    Me.txtRevDate4.BackColor = System.Drawing.Color.White
    Me.txtRevDate4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtRevDate4.CausesValidation = False
    Me.txtRevDate4.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtRevDate4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtRevDate4.ForeColor = System.Drawing.Color.Black
    Me.txtRevDate4.Location = New System.Drawing.Point(78, 107)
    Me.txtRevDate4.MaxLength = 80
    Me.txtRevDate4.Name = "txtRevDate4"
    Me.txtRevDate4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtRevDate4.Size = New System.Drawing.Size(77, 20)
    Me.txtRevDate4.TabIndex = 3044
    Me.txtRevDate4.Tag = "4"
    '
    'txtRevDate3
    '
    Me.txtRevDate3.AcceptsReturn = True
    Me.txtRevDate3.BackColor = System.Drawing.Color.White
    Me.txtRevDate3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtRevDate3.CausesValidation = False
    Me.txtRevDate3.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtRevDate3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtRevDate3.ForeColor = System.Drawing.Color.Black
    Me.txtRevDate3.Location = New System.Drawing.Point(78, 87)
    Me.txtRevDate3.MaxLength = 80
    Me.txtRevDate3.Name = "txtRevDate3"
    Me.txtRevDate3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtRevDate3.Size = New System.Drawing.Size(77, 20)
    Me.txtRevDate3.TabIndex = 3043
    Me.txtRevDate3.Tag = "3"
    '
    'txtRevDate2
    '
    Me.txtRevDate2.AcceptsReturn = True
    Me.txtRevDate2.BackColor = System.Drawing.Color.White
    Me.txtRevDate2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtRevDate2.CausesValidation = False
    Me.txtRevDate2.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtRevDate2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtRevDate2.ForeColor = System.Drawing.Color.Black
    Me.txtRevDate2.Location = New System.Drawing.Point(78, 67)
    Me.txtRevDate2.MaxLength = 80
    Me.txtRevDate2.Name = "txtRevDate2"
    Me.txtRevDate2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtRevDate2.Size = New System.Drawing.Size(77, 20)
    Me.txtRevDate2.TabIndex = 3042
    Me.txtRevDate2.Tag = "2"
    '
    'txtRevDate1
    '
    Me.txtRevDate1.AcceptsReturn = True
    Me.txtRevDate1.BackColor = System.Drawing.Color.White
    Me.txtRevDate1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtRevDate1.CausesValidation = False
    Me.txtRevDate1.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtRevDate1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtRevDate1.ForeColor = System.Drawing.Color.Black
    Me.txtRevDate1.Location = New System.Drawing.Point(78, 47)
    Me.txtRevDate1.MaxLength = 80
    Me.txtRevDate1.Name = "txtRevDate1"
    Me.txtRevDate1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtRevDate1.Size = New System.Drawing.Size(77, 20)
    Me.txtRevDate1.TabIndex = 3041
    Me.txtRevDate1.Tag = "1"
    '
    'Label2
    '
    Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.ForeColor = System.Drawing.Color.Black
    Me.Label2.Location = New System.Drawing.Point(244, 7)
    Me.Label2.Name = "Label2"
    Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label2.Size = New System.Drawing.Size(392, 17)
    Me.Label2.TabIndex = 3039
    Me.Label2.Text = "Description of change"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.Color.Black
    Me.Label1.Location = New System.Drawing.Point(152, 7)
    Me.Label1.Name = "Label1"
    Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label1.Size = New System.Drawing.Size(95, 17)
    Me.Label1.TabIndex = 3038
    Me.Label1.Text = "Revised By"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'Label23
    '
    Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label23.ForeColor = System.Drawing.Color.Black
    Me.Label23.Location = New System.Drawing.Point(22, 7)
    Me.Label23.Name = "Label23"
    Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label23.Size = New System.Drawing.Size(77, 17)
    Me.Label23.TabIndex = 3037
    Me.Label23.Text = "Revision #"
    '
    'txtDescription0
    '
    Me.txtDescription0.AcceptsReturn = True
    Me.txtDescription0.BackColor = System.Drawing.Color.White
    Me.txtDescription0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtDescription0.CausesValidation = False
    Me.txtDescription0.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtDescription0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtDescription0.ForeColor = System.Drawing.Color.Black
    Me.txtDescription0.Location = New System.Drawing.Point(231, 27)
    Me.txtDescription0.MaxLength = 100
    Me.txtDescription0.Name = "txtDescription0"
    Me.txtDescription0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtDescription0.Size = New System.Drawing.Size(568, 20)
    Me.txtDescription0.TabIndex = 16
    Me.txtDescription0.Tag = "0"
    '
    'txtDescription7
    '
    Me.txtDescription7.AcceptsReturn = True
    Me.txtDescription7.BackColor = System.Drawing.Color.White
    Me.txtDescription7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtDescription7.CausesValidation = False
    Me.txtDescription7.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtDescription7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtDescription7.ForeColor = System.Drawing.Color.Black
    Me.txtDescription7.Location = New System.Drawing.Point(231, 167)
    Me.txtDescription7.MaxLength = 100
    Me.txtDescription7.Name = "txtDescription7"
    Me.txtDescription7.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtDescription7.Size = New System.Drawing.Size(568, 20)
    Me.txtDescription7.TabIndex = 23
    Me.txtDescription7.Tag = "7"
    '
    'txtDescription6
    '
    Me.txtDescription6.AcceptsReturn = True
    Me.txtDescription6.BackColor = System.Drawing.Color.White
    Me.txtDescription6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtDescription6.CausesValidation = False
    Me.txtDescription6.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtDescription6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtDescription6.ForeColor = System.Drawing.Color.Black
    Me.txtDescription6.Location = New System.Drawing.Point(231, 147)
    Me.txtDescription6.MaxLength = 100
    Me.txtDescription6.Name = "txtDescription6"
    Me.txtDescription6.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtDescription6.Size = New System.Drawing.Size(568, 20)
    Me.txtDescription6.TabIndex = 22
    Me.txtDescription6.Tag = "6"
    '
    'txtDescription5
    '
    Me.txtDescription5.AcceptsReturn = True
    Me.txtDescription5.BackColor = System.Drawing.Color.White
    Me.txtDescription5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtDescription5.CausesValidation = False
    Me.txtDescription5.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtDescription5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtDescription5.ForeColor = System.Drawing.Color.Black
    Me.txtDescription5.Location = New System.Drawing.Point(231, 127)
    Me.txtDescription5.MaxLength = 100
    Me.txtDescription5.Name = "txtDescription5"
    Me.txtDescription5.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtDescription5.Size = New System.Drawing.Size(568, 20)
    Me.txtDescription5.TabIndex = 21
    Me.txtDescription5.Tag = "5"
    '
    'txtDescription4
    '
    Me.txtDescription4.AcceptsReturn = True
    Me.txtDescription4.BackColor = System.Drawing.Color.White
    Me.txtDescription4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtDescription4.CausesValidation = False
    Me.txtDescription4.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtDescription4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtDescription4.ForeColor = System.Drawing.Color.Black
    Me.txtDescription4.Location = New System.Drawing.Point(231, 107)
    Me.txtDescription4.MaxLength = 100
    Me.txtDescription4.Name = "txtDescription4"
    Me.txtDescription4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtDescription4.Size = New System.Drawing.Size(568, 20)
    Me.txtDescription4.TabIndex = 20
    Me.txtDescription4.Tag = "4"
    '
    'txtDescription3
    '
    Me.txtDescription3.AcceptsReturn = True
    Me.txtDescription3.BackColor = System.Drawing.Color.White
    Me.txtDescription3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtDescription3.CausesValidation = False
    Me.txtDescription3.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtDescription3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtDescription3.ForeColor = System.Drawing.Color.Black
    Me.txtDescription3.Location = New System.Drawing.Point(231, 87)
    Me.txtDescription3.MaxLength = 100
    Me.txtDescription3.Name = "txtDescription3"
    Me.txtDescription3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtDescription3.Size = New System.Drawing.Size(568, 20)
    Me.txtDescription3.TabIndex = 19
    Me.txtDescription3.Tag = "3"
    '
    'txtDescription2
    '
    Me.txtDescription2.AcceptsReturn = True
    Me.txtDescription2.BackColor = System.Drawing.Color.White
    Me.txtDescription2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtDescription2.CausesValidation = False
    Me.txtDescription2.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtDescription2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtDescription2.ForeColor = System.Drawing.Color.Black
    Me.txtDescription2.Location = New System.Drawing.Point(231, 67)
    Me.txtDescription2.MaxLength = 100
    Me.txtDescription2.Name = "txtDescription2"
    Me.txtDescription2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtDescription2.Size = New System.Drawing.Size(568, 20)
    Me.txtDescription2.TabIndex = 18
    Me.txtDescription2.Tag = "2"
    '
    'txtDescription1
    '
    Me.txtDescription1.AcceptsReturn = True
    Me.txtDescription1.BackColor = System.Drawing.Color.White
    Me.txtDescription1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtDescription1.CausesValidation = False
    Me.txtDescription1.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtDescription1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtDescription1.ForeColor = System.Drawing.Color.Black
    Me.txtDescription1.Location = New System.Drawing.Point(231, 47)
    Me.txtDescription1.MaxLength = 100
    Me.txtDescription1.Name = "txtDescription1"
    Me.txtDescription1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtDescription1.Size = New System.Drawing.Size(568, 20)
    Me.txtDescription1.TabIndex = 17
    Me.txtDescription1.Tag = "1"
    '
    'txtBy0
    '
    Me.txtBy0.AcceptsReturn = True
    Me.txtBy0.BackColor = System.Drawing.Color.White
    Me.txtBy0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtBy0.CausesValidation = False
    Me.txtBy0.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtBy0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtBy0.ForeColor = System.Drawing.Color.Black
    Me.txtBy0.Location = New System.Drawing.Point(155, 27)
    Me.txtBy0.MaxLength = 80
    Me.txtBy0.Name = "txtBy0"
    Me.txtBy0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtBy0.Size = New System.Drawing.Size(76, 20)
    Me.txtBy0.TabIndex = 8
    Me.txtBy0.Tag = "0"
    '
    'txtBy7
    '
    Me.txtBy7.AcceptsReturn = True
    Me.txtBy7.BackColor = System.Drawing.Color.White
    Me.txtBy7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtBy7.CausesValidation = False
    Me.txtBy7.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtBy7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtBy7.ForeColor = System.Drawing.Color.Black
    Me.txtBy7.Location = New System.Drawing.Point(155, 167)
    Me.txtBy7.MaxLength = 80
    Me.txtBy7.Name = "txtBy7"
    Me.txtBy7.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtBy7.Size = New System.Drawing.Size(76, 20)
    Me.txtBy7.TabIndex = 15
    Me.txtBy7.Tag = "7"
    '
    'txtBy6
    '
    Me.txtBy6.AcceptsReturn = True
    Me.txtBy6.BackColor = System.Drawing.Color.White
    Me.txtBy6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtBy6.CausesValidation = False
    Me.txtBy6.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtBy6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtBy6.ForeColor = System.Drawing.Color.Black
    Me.txtBy6.Location = New System.Drawing.Point(155, 147)
    Me.txtBy6.MaxLength = 80
    Me.txtBy6.Name = "txtBy6"
    Me.txtBy6.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtBy6.Size = New System.Drawing.Size(76, 20)
    Me.txtBy6.TabIndex = 14
    Me.txtBy6.Tag = "6"
    '
    'txtBy5
    '
    Me.txtBy5.AcceptsReturn = True
    Me.txtBy5.BackColor = System.Drawing.Color.White
    Me.txtBy5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtBy5.CausesValidation = False
    Me.txtBy5.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtBy5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtBy5.ForeColor = System.Drawing.Color.Black
    Me.txtBy5.Location = New System.Drawing.Point(155, 127)
    Me.txtBy5.MaxLength = 80
    Me.txtBy5.Name = "txtBy5"
    Me.txtBy5.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtBy5.Size = New System.Drawing.Size(76, 20)
    Me.txtBy5.TabIndex = 13
    Me.txtBy5.Tag = "5"
    '
    'txtBy4
    '
    Me.txtBy4.AcceptsReturn = True
    Me.txtBy4.BackColor = System.Drawing.Color.White
    Me.txtBy4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtBy4.CausesValidation = False
    Me.txtBy4.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtBy4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtBy4.ForeColor = System.Drawing.Color.Black
    Me.txtBy4.Location = New System.Drawing.Point(155, 107)
    Me.txtBy4.MaxLength = 80
    Me.txtBy4.Name = "txtBy4"
    Me.txtBy4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtBy4.Size = New System.Drawing.Size(76, 20)
    Me.txtBy4.TabIndex = 12
    Me.txtBy4.Tag = "4"
    '
    'txtBy3
    '
    Me.txtBy3.AcceptsReturn = True
    Me.txtBy3.BackColor = System.Drawing.Color.White
    Me.txtBy3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtBy3.CausesValidation = False
    Me.txtBy3.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtBy3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtBy3.ForeColor = System.Drawing.Color.Black
    Me.txtBy3.Location = New System.Drawing.Point(155, 87)
    Me.txtBy3.MaxLength = 80
    Me.txtBy3.Name = "txtBy3"
    Me.txtBy3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtBy3.Size = New System.Drawing.Size(76, 20)
    Me.txtBy3.TabIndex = 11
    Me.txtBy3.Tag = "3"
    '
    'txtBy2
    '
    Me.txtBy2.AcceptsReturn = True
    Me.txtBy2.BackColor = System.Drawing.Color.White
    Me.txtBy2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtBy2.CausesValidation = False
    Me.txtBy2.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtBy2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtBy2.ForeColor = System.Drawing.Color.Black
    Me.txtBy2.Location = New System.Drawing.Point(155, 67)
    Me.txtBy2.MaxLength = 80
    Me.txtBy2.Name = "txtBy2"
    Me.txtBy2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtBy2.Size = New System.Drawing.Size(76, 20)
    Me.txtBy2.TabIndex = 10
    Me.txtBy2.Tag = "2"
    '
    'txtBy1
    '
    Me.txtBy1.AcceptsReturn = True
    Me.txtBy1.BackColor = System.Drawing.Color.White
    Me.txtBy1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtBy1.CausesValidation = False
    Me.txtBy1.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtBy1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtBy1.ForeColor = System.Drawing.Color.Black
    Me.txtBy1.Location = New System.Drawing.Point(155, 47)
    Me.txtBy1.MaxLength = 80
    Me.txtBy1.Name = "txtBy1"
    Me.txtBy1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtBy1.Size = New System.Drawing.Size(76, 20)
    Me.txtBy1.TabIndex = 9
    Me.txtBy1.Tag = "1"
    '
    'txtRevision0
    '
    Me.txtRevision0.AcceptsReturn = True
    Me.txtRevision0.BackColor = System.Drawing.Color.White
    Me.txtRevision0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtRevision0.CausesValidation = True
    Me.txtRevision0.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtRevision0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtRevision0.ForeColor = System.Drawing.Color.Black
    Me.txtRevision0.Location = New System.Drawing.Point(19, 27)
    Me.txtRevision0.MaxLength = 10
    Me.txtRevision0.Name = "txtRevision0"
    Me.txtRevision0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtRevision0.Size = New System.Drawing.Size(59, 20)
    Me.txtRevision0.TabIndex = 0
    Me.txtRevision0.Tag = "0"
    '
    'txtRevision7
    '
    Me.txtRevision7.AcceptsReturn = True
    Me.txtRevision7.BackColor = System.Drawing.Color.White
    Me.txtRevision7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtRevision7.CausesValidation = True
    Me.txtRevision7.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtRevision7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtRevision7.ForeColor = System.Drawing.Color.Black
    Me.txtRevision7.Location = New System.Drawing.Point(19, 167)
    Me.txtRevision7.MaxLength = 80
    Me.txtRevision7.Name = "txtRevision7"
    Me.txtRevision7.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtRevision7.Size = New System.Drawing.Size(59, 20)
    Me.txtRevision7.TabIndex = 7
    Me.txtRevision7.Tag = "7"
    '
    'txtRevision6
    '
    Me.txtRevision6.AcceptsReturn = True
    Me.txtRevision6.BackColor = System.Drawing.Color.White
    Me.txtRevision6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtRevision6.CausesValidation = True
    Me.txtRevision6.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtRevision6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtRevision6.ForeColor = System.Drawing.Color.Black
    Me.txtRevision6.Location = New System.Drawing.Point(19, 147)
    Me.txtRevision6.MaxLength = 80
    Me.txtRevision6.Name = "txtRevision6"
    Me.txtRevision6.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtRevision6.Size = New System.Drawing.Size(59, 20)
    Me.txtRevision6.TabIndex = 6
    Me.txtRevision6.Tag = "6"
    '
    'txtRevision5
    '
    Me.txtRevision5.AcceptsReturn = True
    Me.txtRevision5.BackColor = System.Drawing.Color.White
    Me.txtRevision5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtRevision5.CausesValidation = True
    Me.txtRevision5.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtRevision5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtRevision5.ForeColor = System.Drawing.Color.Black
    Me.txtRevision5.Location = New System.Drawing.Point(19, 127)
    Me.txtRevision5.MaxLength = 80
    Me.txtRevision5.Name = "txtRevision5"
    Me.txtRevision5.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtRevision5.Size = New System.Drawing.Size(59, 20)
    Me.txtRevision5.TabIndex = 5
    Me.txtRevision5.Tag = "5"
    '
    'txtRevision4
    '
    Me.txtRevision4.AcceptsReturn = True
    Me.txtRevision4.BackColor = System.Drawing.Color.White
    Me.txtRevision4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtRevision4.CausesValidation = True
    Me.txtRevision4.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtRevision4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtRevision4.ForeColor = System.Drawing.Color.Black
    Me.txtRevision4.Location = New System.Drawing.Point(19, 107)
    Me.txtRevision4.MaxLength = 80
    Me.txtRevision4.Name = "txtRevision4"
    Me.txtRevision4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtRevision4.Size = New System.Drawing.Size(59, 20)
    Me.txtRevision4.TabIndex = 4
    Me.txtRevision4.Tag = "4"
    '
    'txtRevision3
    '
    Me.txtRevision3.AcceptsReturn = True
    Me.txtRevision3.BackColor = System.Drawing.Color.White
    Me.txtRevision3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtRevision3.CausesValidation = True
    Me.txtRevision3.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtRevision3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtRevision3.ForeColor = System.Drawing.Color.Black
    Me.txtRevision3.Location = New System.Drawing.Point(19, 87)
    Me.txtRevision3.MaxLength = 80
    Me.txtRevision3.Name = "txtRevision3"
    Me.txtRevision3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtRevision3.Size = New System.Drawing.Size(59, 20)
    Me.txtRevision3.TabIndex = 3
    Me.txtRevision3.Tag = "3"
    '
    'txtRevision2
    '
    Me.txtRevision2.AcceptsReturn = True
    Me.txtRevision2.BackColor = System.Drawing.Color.White
    Me.txtRevision2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtRevision2.CausesValidation = True
    Me.txtRevision2.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtRevision2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtRevision2.ForeColor = System.Drawing.Color.Black
    Me.txtRevision2.Location = New System.Drawing.Point(19, 67)
    Me.txtRevision2.MaxLength = 80
    Me.txtRevision2.Name = "txtRevision2"
    Me.txtRevision2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtRevision2.Size = New System.Drawing.Size(59, 20)
    Me.txtRevision2.TabIndex = 2
    Me.txtRevision2.Tag = "2"
    '
    'txtRevision1
    '
    Me.txtRevision1.AcceptsReturn = True
    Me.txtRevision1.BackColor = System.Drawing.Color.White
    Me.txtRevision1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtRevision1.CausesValidation = True
    Me.txtRevision1.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtRevision1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtRevision1.ForeColor = System.Drawing.Color.Black
    Me.txtRevision1.Location = New System.Drawing.Point(19, 47)
    Me.txtRevision1.MaxLength = 80
    Me.txtRevision1.Name = "txtRevision1"
    Me.txtRevision1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtRevision1.Size = New System.Drawing.Size(59, 20)
    Me.txtRevision1.TabIndex = 1
    Me.txtRevision1.Tag = "1"
    '
    'btnNewRevision
    '
    Me.btnNewRevision.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.btnNewRevision.Cursor = System.Windows.Forms.Cursors.Default
    Me.btnNewRevision.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.btnNewRevision.ForeColor = System.Drawing.SystemColors.ControlText
    Me.btnNewRevision.Location = New System.Drawing.Point(21, 200)
    Me.btnNewRevision.Name = "btnNewRevision"
    Me.btnNewRevision.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.btnNewRevision.Size = New System.Drawing.Size(157, 25)
    Me.btnNewRevision.TabIndex = 12
    Me.btnNewRevision.Text = "New Revision"
    Me.btnNewRevision.UseVisualStyleBackColor = False
    Me.btnNewRevision.Visible = False
    '
    'frmComments
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.ClientSize = New System.Drawing.Size(861, 229)
    Me.Controls.Add(Me.cmdCancel)
    Me.Controls.Add(Me.cmdOK)
    Me.Controls.Add(Me.pnlComments)
    Me.Controls.Add(Me.pnlRevisions)
    Me.Controls.Add(Me.btnNewRevision)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Location = New System.Drawing.Point(4, 23)
    Me.Name = "frmComments"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Text = "Your comments for customer output sheet"
    Me.pnlComments.ResumeLayout(False)
    Me.pnlComments.PerformLayout()
    Me.pnlRevisions.ResumeLayout(False)
    Me.pnlRevisions.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
End Class
