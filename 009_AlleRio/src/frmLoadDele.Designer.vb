Imports Microsoft.VisualBasic
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadDele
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
    Public WithEvents medEnd As System.Windows.Forms.TextBox
    Public WithEvents medStart As System.Windows.Forms.TextBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents fraDelete As System.Windows.Forms.GroupBox
    Public WithEvents lblThrough As System.Windows.Forms.Label
    Public WithEvents lblBottom As System.Windows.Forms.Label
    Public WithEvents fraKGDS As System.Windows.Forms.GroupBox
    Public WithEvents cboKGDSSheets As System.Windows.Forms.ComboBox
    Public WithEvents lblKGDSTitle As System.Windows.Forms.Label
    Public WithEvents lblTop As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLoadDele))
        Me.medEnd = New System.Windows.Forms.TextBox()
        Me.medStart = New System.Windows.Forms.TextBox()
        Me.fraDelete = New System.Windows.Forms.GroupBox()
        Me.lblBottom = New System.Windows.Forms.Label()
        Me.lblTop = New System.Windows.Forms.Label()
        Me.lblThrough = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.fraKGDS = New System.Windows.Forms.GroupBox()
        Me.lblKGDSTitle = New System.Windows.Forms.Label()
        Me.cboKGDSSheets = New System.Windows.Forms.ComboBox()
        Me.fraDelete.SuspendLayout()
        Me.fraKGDS.SuspendLayout()
        Me.SuspendLayout()
        '
        'medEnd
        '
        Me.medEnd.AcceptsReturn = True
        Me.medEnd.BackColor = System.Drawing.Color.White
        Me.medEnd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.medEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.medEnd.ForeColor = System.Drawing.Color.Black
        Me.medEnd.Location = New System.Drawing.Point(192, 40)
        Me.medEnd.MaxLength = 0
        Me.medEnd.Name = "medEnd"
        Me.medEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.medEnd.Size = New System.Drawing.Size(41, 20)
        Me.medEnd.TabIndex = 5
        '
        'medStart
        '
        Me.medStart.AcceptsReturn = True
        Me.medStart.BackColor = System.Drawing.Color.White
        Me.medStart.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.medStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.medStart.ForeColor = System.Drawing.Color.Black
        Me.medStart.Location = New System.Drawing.Point(72, 40)
        Me.medStart.MaxLength = 0
        Me.medStart.Name = "medStart"
        Me.medStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.medStart.Size = New System.Drawing.Size(41, 20)
        Me.medStart.TabIndex = 4
        '
        'fraDelete
        '
        Me.fraDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fraDelete.Controls.Add(Me.lblBottom)
        Me.fraDelete.Controls.Add(Me.lblTop)
        Me.fraDelete.Controls.Add(Me.lblThrough)
        Me.fraDelete.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDelete.Location = New System.Drawing.Point(24, 16)
        Me.fraDelete.Name = "fraDelete"
        Me.fraDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDelete.Size = New System.Drawing.Size(233, 57)
        Me.fraDelete.TabIndex = 1
        Me.fraDelete.TabStop = False
        Me.fraDelete.Text = "Column Numbers:"
        '
        'lblBottom
        '
        Me.lblBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblBottom.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBottom.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBottom.Location = New System.Drawing.Point(104, 24)
        Me.lblBottom.Name = "lblBottom"
        Me.lblBottom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBottom.Size = New System.Drawing.Size(56, 18)
        Me.lblBottom.TabIndex = 5
        Me.lblBottom.Text = "Bottom"
        '
        'lblTop
        '
        Me.lblTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTop.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTop.Location = New System.Drawing.Point(8, 24)
        Me.lblTop.Name = "lblTop"
        Me.lblTop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTop.Size = New System.Drawing.Size(56, 18)
        Me.lblTop.TabIndex = 4
        Me.lblTop.Text = "Top"
        '
        'lblThrough
        '
        Me.lblThrough.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblThrough.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblThrough.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblThrough.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblThrough.Location = New System.Drawing.Point(104, 24)
        Me.lblThrough.Name = "lblThrough"
        Me.lblThrough.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblThrough.Size = New System.Drawing.Size(56, 18)
        Me.lblThrough.TabIndex = 3
        Me.lblThrough.Text = "Through"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.Silver
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(104, 88)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(76, 26)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "&OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.Silver
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(184, 88)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(76, 26)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'fraKGDS
        '
        Me.fraKGDS.Controls.Add(Me.lblKGDSTitle)
        Me.fraKGDS.Controls.Add(Me.cboKGDSSheets)
        Me.fraKGDS.Location = New System.Drawing.Point(6, 3)
        Me.fraKGDS.Name = "fraKGDS"
        Me.fraKGDS.Size = New System.Drawing.Size(321, 79)
        Me.fraKGDS.TabIndex = 1928
        Me.fraKGDS.TabStop = False
        Me.fraKGDS.Visible = False
        '
        'lblKGDSTitle
        '
        Me.lblKGDSTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblKGDSTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKGDSTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKGDSTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKGDSTitle.Location = New System.Drawing.Point(6, 16)
        Me.lblKGDSTitle.Name = "lblKGDSTitle"
        Me.lblKGDSTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKGDSTitle.Size = New System.Drawing.Size(309, 17)
        Me.lblKGDSTitle.TabIndex = 27
        Me.lblKGDSTitle.Text = """No open KGDS sheet with enabled editing found."""
        '
        'cboKGDSSheets
        '
        Me.cboKGDSSheets.FormattingEnabled = True
        Me.cboKGDSSheets.Items.AddRange(New Object() {"KG-ROBIN"})
        Me.cboKGDSSheets.Location = New System.Drawing.Point(29, 42)
        Me.cboKGDSSheets.Name = "cboKGDSSheets"
        Me.cboKGDSSheets.Size = New System.Drawing.Size(199, 22)
        Me.cboKGDSSheets.TabIndex = 0
        '
        'frmLoadDele
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(330, 130)
        Me.Controls.Add(Me.medEnd)
        Me.Controls.Add(Me.medStart)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.fraDelete)
        Me.Controls.Add(Me.fraKGDS)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "frmLoadDele"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Delete Data from Zones"
        Me.fraDelete.ResumeLayout(False)
        Me.fraKGDS.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
