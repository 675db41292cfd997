''' <summary>
''' A modal dialog with two modes, picked by whichever Open method the caller uses: copying loads
''' (source, from/to pair and a design flag) or entering a tower and/or case name. Each Open method
''' sets mintCallCode, shows or hides parts of the tower/case frame and then blocks in ShowDialog.
''' On OK, cmdOK_Click reads mintCallCode to choose which fields go out through ReturnFromCopy.
''' Results arrive only through that event, raised before ShowDialog returns, so callers must
''' subscribe before opening.
''' </summary>
Public Class frmLoadCopy
#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As frmLoadCopy
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Builds a new form only when none exists or the last one was disposed. A form that was merely
    ''' hidden is reused and keeps its previous field values.
    ''' </summary>
    Public Shared Property DefInstance() As frmLoadCopy
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmLoadCopy()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmLoadCopy)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Holds 1 for copy mode and 2 for naming mode. It is set before ShowDialog and read by
    ''' cmdOK_Click; while it is still 0, OK raises no event.
    ''' </summary>
    Private mintCallCode As Short
    ''' <summary>
    ''' Cancel is signalled by "Cancel" in strTo with empty source and from strings. Naming mode
    ''' sends the tower name as strSource, the case name as strFrom and an empty strTo.
    ''' </summary>
    Public Event ReturnFromCopy(ByVal strSource As String, ByVal strFrom As String, ByVal strTo As String, ByVal isDesign As Boolean)
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        RaiseEvent ReturnFromCopy("", "", "Cancel", False)
        Me.Hide()
    End Sub
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' Hiding the form ends the modal ShowDialog, but the event below is still raised from
        ' within this handler.
        Me.Hide()
        Select Case mintCallCode
            Case 1
                RaiseEvent ReturnFromCopy(Me.medSource.Text, Me.medBetween.Text, Me.medAnd.Text, Me.chkDesign.Checked)
            Case 2
                ' In tower save-as mode the case box is hidden, yet its text (possibly left from
                ' an earlier use) is still sent as strFrom.
                RaiseEvent ReturnFromCopy(Me.txtTowerName.Text, Me.txtCaseName.Text, "", False)
        End Select
    End Sub
    Public Sub OpenForCopy()
        mintCallCode = 1
        ' Only the copy mode hides the naming frame; the naming modes instead show it and bring it
        ' in front of the copy fields.
        Me.fraTwrCase.Visible = False
        Me.Text = "Copy Loads"
        Me.ShowDialog()
    End Sub
    Public Sub OpenForNewCase(ByVal strTwrName As String)
        mintCallCode = 2
        Me.lblTwrName.Visible = True
        Me.lblCaseName.Visible = True
        Me.txtTowerName.Text = strTwrName
        Me.txtCaseName.Text = ""
        Me.txtTowerName.Enabled = False
        Me.txtCaseName.Enabled = True
        Me.txtCaseName.Visible = True
        Me.Text = "New Case Name"
        Me.fraTwrCase.Visible = True
        Me.fraTwrCase.BringToFront()
        Me.txtCaseName.Focus()
        Me.ShowDialog()
    End Sub
    Public Sub OpenForNewTower()
        mintCallCode = 2
        Me.txtTowerName.Text = ""
        Me.txtCaseName.Text = ""
        Me.lblTwrName.Visible = True
        Me.lblCaseName.Visible = True
        Me.txtTowerName.Enabled = True
        Me.txtCaseName.Enabled = True
        Me.txtCaseName.Visible = True
        Me.Text = "New Tower Name"
        Me.fraTwrCase.Visible = True
        Me.fraTwrCase.BringToFront()
        Me.txtTowerName.Focus()
        Me.ShowDialog()
    End Sub
    ''' <summary>
    ''' Unlike OpenForNewTower, this does not clear txtTowerName, so a reused instance shows the
    ''' last name typed.
    ''' </summary>
    Public Sub OpenForTowerSaveAs()
        mintCallCode = 2
        Me.Text = "Save As Tower Name"
        Me.lblTwrName.Visible = True
        Me.txtTowerName.Enabled = True
        Me.txtTowerName.Visible = True
        Me.lblCaseName.Visible = False
        Me.txtCaseName.Visible = False
        Me.fraTwrCase.Visible = True
        Me.fraTwrCase.BringToFront()
        Me.txtTowerName.Focus()
        Me.ShowDialog()
    End Sub
    Public Sub OpenForSaveCaseAs(ByVal strModuleName As String, ByVal strTwrName As String)
        mintCallCode = 2
        Me.lblTwrName.Visible = True
        Me.lblCaseName.Visible = True
        Me.txtTowerName.Text = strTwrName
        Me.txtCaseName.Text = ""
        Me.txtTowerName.Enabled = False
        Me.txtCaseName.Enabled = True
        Me.txtCaseName.Visible = True
        ' For example, a strModuleName of "Wind" gives the title "Save As Wind Case Name".
        Me.Text = "Save As " & strModuleName & " Case Name"
        Me.fraTwrCase.Visible = True
        Me.fraTwrCase.BringToFront()
        Me.txtCaseName.Focus()
        Me.ShowDialog()
    End Sub

    Private Sub txtCaseName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtCaseName.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' Up moves to the tower box only when that box is visible and enabled, which is the case
        ' in the new-tower and save-as-tower modes. In the case-naming modes the tower box is
        ' disabled, so Up stays put.
        If (Me.txtTowerName.Visible = True And Me.txtTowerName.Enabled = True) And KeyCode = System.Windows.Forms.Keys.Up Then
            KeyCode = 0
            Me.txtTowerName.Focus()
        End If
        If KeyCode = System.Windows.Forms.Keys.Down Then
            KeyCode = 0
            Me.cmdOK.Focus()
        End If
    End Sub

    Private Sub txtCaseName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCaseName.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' On Enter, a name that is blank after trimming shows a prompt and lets the key through. A
        ' non-blank name moves focus to OK and marks the key handled.
        If KeyAscii = 13 Then
            If Trim(Me.txtCaseName.Text) = vbNullString Then
                MsgBox("Please specify Case Name")
            Else
                KeyAscii = 0
                Me.cmdOK.Focus()
            End If
        End If
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtTowerName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTowerName.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Down Then
            KeyCode = 0
            ' Focus falls through to OK when the case box is hidden or disabled, as in
            ' save-as-tower mode.
            If Me.txtCaseName.Enabled = True And Me.txtCaseName.Visible = True Then
                Me.txtCaseName.Focus()
            Else
                Me.cmdOK.Focus()
            End If
        End If
    End Sub

    Private Sub txtTowerName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTowerName.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            If Trim(Me.txtTowerName.Text) = vbNullString Then
                MsgBox("Please specify Tower Name")
            Else
                KeyAscii = 0
                If Me.txtCaseName.Enabled = True And Me.txtCaseName.Visible = True Then
                    Me.txtCaseName.Focus()
                Else
                    Me.cmdOK.Focus()
                End If
            End If
        End If
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
    Private Sub chkDesign_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkDesign.CheckedChanged
        ' The caption only mirrors the state; cmdOK_Click passes Checked, not Text.
        If Me.chkDesign.Checked Then
            Me.chkDesign.Text = "Yes"
        Else
            Me.chkDesign.Text = "No"
        End If
    End Sub
End Class
