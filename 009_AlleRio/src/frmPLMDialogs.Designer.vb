Partial Class frmPLMDialogs
    Inherits System.Windows.Forms.Form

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
    Public WithEvents fraPLM As System.Windows.Forms.GroupBox
    Public WithEvents cmdPLMCancel As System.Windows.Forms.Button
    Public WithEvents cmdPLMOK As System.Windows.Forms.Button
    Public WithEvents lblPLMTitle As System.Windows.Forms.Label
    Public WithEvents cboLastFolders As System.Windows.Forms.ComboBox
    Public WithEvents pnlCheckedFile As System.Windows.Forms.Panel
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents btnCheckOut As System.Windows.Forms.Button
    Public WithEvents btnReadOnly As System.Windows.Forms.Button
    Public WithEvents btnCancelCheck As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents pnlCheckIn As System.Windows.Forms.Panel
    Public WithEvents btnKeepLocked As System.Windows.Forms.Button
    Public WithEvents btnUnlock As System.Windows.Forms.Button
    Public WithEvents btnCheckInPLM As System.Windows.Forms.Button
    Public WithEvents Label4 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPLMDialogs))
        Me.fraPLM = New System.Windows.Forms.GroupBox()
        Me.cmdPLMCancel = New System.Windows.Forms.Button()
        Me.cmdPLMOK = New System.Windows.Forms.Button()
        Me.lblPLMTitle = New System.Windows.Forms.Label()
        Me.cboLastFolders = New System.Windows.Forms.ComboBox()
        Me.pnlCheckedFile = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCheckOut = New System.Windows.Forms.Button()
        Me.btnReadOnly = New System.Windows.Forms.Button()
        Me.btnCancelCheck = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlCheckIn = New System.Windows.Forms.Panel()
        Me.btnKeepLocked = New System.Windows.Forms.Button()
        Me.btnUnlock = New System.Windows.Forms.Button()
        Me.btnCheckInPLM = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.fraPLM.SuspendLayout()
        Me.pnlCheckedFile.SuspendLayout()
        Me.pnlCheckIn.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraPLM
        '
        Me.fraPLM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.fraPLM.Controls.Add(Me.cmdPLMCancel)
        Me.fraPLM.Controls.Add(Me.cmdPLMOK)
        Me.fraPLM.Controls.Add(Me.lblPLMTitle)
        Me.fraPLM.Controls.Add(Me.cboLastFolders)
        Me.fraPLM.Location = New System.Drawing.Point(0, 0)
        Me.fraPLM.Name = "fraPLM"
        Me.fraPLM.Size = New System.Drawing.Size(460, 120)
        Me.fraPLM.TabIndex = 2225
        Me.fraPLM.TabStop = False
        Me.fraPLM.Visible = False
        '
        'cmdPLMCancel
        '
        Me.cmdPLMCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdPLMCancel.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.cmdPLMCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cmdPLMCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLMCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdPLMCancel.Location = New System.Drawing.Point(309, 84)
        Me.cmdPLMCancel.Name = "cmdPLMCancel"
        Me.cmdPLMCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPLMCancel.Size = New System.Drawing.Size(117, 28)
        Me.cmdPLMCancel.TabIndex = 380
        Me.cmdPLMCancel.Text = "&Cancel"
        Me.cmdPLMCancel.UseVisualStyleBackColor = False
        '
        'cmdPLMOK
        '
        Me.cmdPLMOK.BackColor = System.Drawing.Color.Silver
        Me.cmdPLMOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPLMOK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLMOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLMOK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdPLMOK.Location = New System.Drawing.Point(185, 84)
        Me.cmdPLMOK.Name = "cmdPLMOK"
        Me.cmdPLMOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPLMOK.Size = New System.Drawing.Size(117, 28)
        Me.cmdPLMOK.TabIndex = 29
        Me.cmdPLMOK.Text = "&OK"
        Me.cmdPLMOK.UseVisualStyleBackColor = False
        '
        'lblPLMTitle
        '
        Me.lblPLMTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblPLMTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPLMTitle.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.lblPLMTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPLMTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPLMTitle.Location = New System.Drawing.Point(15, 18)
        Me.lblPLMTitle.Name = "lblPLMTitle"
        Me.lblPLMTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPLMTitle.Size = New System.Drawing.Size(405, 17)
        Me.lblPLMTitle.TabIndex = 26
        Me.lblPLMTitle.Text = "Specify Folder Name (Inquiry ID or Vessel ID or Sales Order ID):"
        '
        'cboLastFolders
        '
        Me.cboLastFolders.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.cboLastFolders.FormattingEnabled = True
        Me.cboLastFolders.Items.AddRange(New Object() {"EVROVEL-SAMPLE"})
        Me.cboLastFolders.Location = New System.Drawing.Point(46, 47)
        Me.cboLastFolders.Name = "cboLastFolders"
        Me.cboLastFolders.Size = New System.Drawing.Size(199, 24)
        Me.cboLastFolders.TabIndex = 0
        '
        'pnlCheckedFile
        '
        Me.pnlCheckedFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlCheckedFile.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlCheckedFile.Controls.Add(Me.Label2)
        Me.pnlCheckedFile.Controls.Add(Me.btnCheckOut)
        Me.pnlCheckedFile.Controls.Add(Me.btnReadOnly)
        Me.pnlCheckedFile.Controls.Add(Me.btnCancelCheck)
        Me.pnlCheckedFile.Controls.Add(Me.Label1)
        Me.pnlCheckedFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlCheckedFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.pnlCheckedFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCheckedFile.Location = New System.Drawing.Point(0, 0)
        Me.pnlCheckedFile.Name = "pnlCheckedFile"
        Me.pnlCheckedFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pnlCheckedFile.Size = New System.Drawing.Size(460, 120)
        Me.pnlCheckedFile.TabIndex = 2227
        Me.pnlCheckedFile.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Italic)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(10, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(440, 23)
        Me.Label2.TabIndex = 382
        Me.Label2.Text = "Note: You can work with read only file, but not save your changes on exit."
        '
        'btnCheckOut
        '
        Me.btnCheckOut.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCheckOut.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btnCheckOut.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnCheckOut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCheckOut.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCheckOut.Location = New System.Drawing.Point(16, 42)
        Me.btnCheckOut.Name = "btnCheckOut"
        Me.btnCheckOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCheckOut.Size = New System.Drawing.Size(134, 28)
        Me.btnCheckOut.TabIndex = 381
        Me.btnCheckOut.Text = "Check out from &PLM"
        Me.btnCheckOut.UseVisualStyleBackColor = False
        '
        'btnReadOnly
        '
        Me.btnReadOnly.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnReadOnly.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btnReadOnly.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnReadOnly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnReadOnly.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnReadOnly.Location = New System.Drawing.Point(156, 42)
        Me.btnReadOnly.Name = "btnReadOnly"
        Me.btnReadOnly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnReadOnly.Size = New System.Drawing.Size(134, 28)
        Me.btnReadOnly.TabIndex = 380
        Me.btnReadOnly.Text = "&Open as read only"
        Me.btnReadOnly.UseVisualStyleBackColor = False
        '
        'btnCancelCheck
        '
        Me.btnCancelCheck.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancelCheck.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btnCancelCheck.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnCancelCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancelCheck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCancelCheck.Location = New System.Drawing.Point(296, 42)
        Me.btnCancelCheck.Name = "btnCancelCheck"
        Me.btnCancelCheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancelCheck.Size = New System.Drawing.Size(128, 28)
        Me.btnCancelCheck.TabIndex = 379
        Me.btnCancelCheck.Text = "&Cancel"
        Me.btnCancelCheck.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(10, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(408, 25)
        Me.Label1.TabIndex = 287
        Me.Label1.Text = "The file was checked in PLM database. Please select:"
        '
        'pnlCheckIn
        '
        Me.pnlCheckIn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlCheckIn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlCheckIn.Controls.Add(Me.btnKeepLocked)
        Me.pnlCheckIn.Controls.Add(Me.btnUnlock)
        Me.pnlCheckIn.Controls.Add(Me.btnCheckInPLM)
        Me.pnlCheckIn.Controls.Add(Me.Label4)
        Me.pnlCheckIn.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlCheckIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.pnlCheckIn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlCheckIn.Location = New System.Drawing.Point(0, 0)
        Me.pnlCheckIn.Name = "pnlCheckIn"
        Me.pnlCheckIn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pnlCheckIn.Size = New System.Drawing.Size(460, 120)
        Me.pnlCheckIn.TabIndex = 2228
        Me.pnlCheckIn.Visible = False
        '
        'btnKeepLocked
        '
        Me.btnKeepLocked.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnKeepLocked.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btnKeepLocked.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnKeepLocked.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnKeepLocked.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnKeepLocked.Location = New System.Drawing.Point(16, 42)
        Me.btnKeepLocked.Name = "btnKeepLocked"
        Me.btnKeepLocked.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnKeepLocked.Size = New System.Drawing.Size(128, 28)
        Me.btnKeepLocked.TabIndex = 381
        Me.btnKeepLocked.Text = "&Keep file locked"
        Me.btnKeepLocked.UseVisualStyleBackColor = False
        '
        'btnUnlock
        '
        Me.btnUnlock.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnUnlock.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btnUnlock.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnUnlock.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnUnlock.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnUnlock.Location = New System.Drawing.Point(156, 42)
        Me.btnUnlock.Name = "btnUnlock"
        Me.btnUnlock.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnUnlock.Size = New System.Drawing.Size(128, 28)
        Me.btnUnlock.TabIndex = 380
        Me.btnUnlock.Text = "&Unlock file"
        Me.btnUnlock.UseVisualStyleBackColor = False
        '
        'btnCheckInPLM
        '
        Me.btnCheckInPLM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCheckInPLM.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btnCheckInPLM.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnCheckInPLM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCheckInPLM.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCheckInPLM.Location = New System.Drawing.Point(296, 42)
        Me.btnCheckInPLM.Name = "btnCheckInPLM"
        Me.btnCheckInPLM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCheckInPLM.Size = New System.Drawing.Size(128, 28)
        Me.btnCheckInPLM.TabIndex = 379
        Me.btnCheckInPLM.Text = "&Check in PLM"
        Me.btnCheckInPLM.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(10, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(408, 25)
        Me.Label4.TabIndex = 287
        Me.Label4.Text = "Select option:"
        '
        'frmPLMDialogs
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(460, 121)
        Me.Controls.Add(Me.fraPLM)
        Me.Controls.Add(Me.pnlCheckedFile)
        Me.Controls.Add(Me.pnlCheckIn)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "frmPLMDialogs"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPLM.ResumeLayout(False)
        Me.pnlCheckedFile.ResumeLayout(False)
        Me.pnlCheckIn.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
