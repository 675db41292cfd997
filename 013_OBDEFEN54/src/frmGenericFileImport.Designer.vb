<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGenericFileImport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnOpenImportFile = New System.Windows.Forms.Button()
        Me.txtboxImportFile = New System.Windows.Forms.TextBox()
        Me.btn_ImportSelected = New System.Windows.Forms.Button()
        Me.DGVImportFile = New System.Windows.Forms.DataGridView()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.prgrsLoadFile = New System.Windows.Forms.ProgressBar()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DGVImportFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnOpenImportFile)
        Me.GroupBox1.Controls.Add(Me.txtboxImportFile)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 19)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(643, 83)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Import Generic File"
        '
        'btnOpenImportFile
        '
        Me.btnOpenImportFile.Location = New System.Drawing.Point(526, 34)
        Me.btnOpenImportFile.Name = "btnOpenImportFile"
        Me.btnOpenImportFile.Size = New System.Drawing.Size(96, 32)
        Me.btnOpenImportFile.TabIndex = 1
        Me.btnOpenImportFile.Text = "Open File"
        Me.btnOpenImportFile.UseVisualStyleBackColor = True
        '
        'txtboxImportFile
        '
        Me.txtboxImportFile.Location = New System.Drawing.Point(6, 39)
        Me.txtboxImportFile.Name = "txtboxImportFile"
        Me.txtboxImportFile.Size = New System.Drawing.Size(493, 22)
        Me.txtboxImportFile.TabIndex = 0
        '
        'btn_ImportSelected
        '
        Me.btn_ImportSelected.Location = New System.Drawing.Point(862, 53)
        Me.btn_ImportSelected.Name = "btn_ImportSelected"
        Me.btn_ImportSelected.Size = New System.Drawing.Size(97, 36)
        Me.btn_ImportSelected.TabIndex = 1
        Me.btn_ImportSelected.Text = "Import"
        Me.btn_ImportSelected.UseVisualStyleBackColor = True
        '
        'DGVImportFile
        '
        Me.DGVImportFile.AllowUserToAddRows = False
        Me.DGVImportFile.AllowUserToDeleteRows = False
        Me.DGVImportFile.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVImportFile.Location = New System.Drawing.Point(24, 160)
        Me.DGVImportFile.Name = "DGVImportFile"
        Me.DGVImportFile.ReadOnly = True
        Me.DGVImportFile.RowHeadersWidth = 51
        Me.DGVImportFile.RowTemplate.Height = 24
        Me.DGVImportFile.Size = New System.Drawing.Size(958, 357)
        Me.DGVImportFile.TabIndex = 2
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'prgrsLoadFile
        '
        Me.prgrsLoadFile.Location = New System.Drawing.Point(24, 122)
        Me.prgrsLoadFile.Name = "prgrsLoadFile"
        Me.prgrsLoadFile.Size = New System.Drawing.Size(233, 13)
        Me.prgrsLoadFile.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.prgrsLoadFile.TabIndex = 3
        '
        'frmGenericFileImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1009, 565)
        Me.Controls.Add(Me.prgrsLoadFile)
        Me.Controls.Add(Me.DGVImportFile)
        Me.Controls.Add(Me.btn_ImportSelected)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmGenericFileImport"
        Me.Text = "frmGenericFileImport"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DGVImportFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOpenImportFile As System.Windows.Forms.Button
    Friend WithEvents txtboxImportFile As System.Windows.Forms.TextBox
    Friend WithEvents btn_ImportSelected As System.Windows.Forms.Button
    Friend WithEvents DGVImportFile As System.Windows.Forms.DataGridView
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents prgrsLoadFile As System.Windows.Forms.ProgressBar
End Class
