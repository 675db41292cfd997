''' <summary>
''' Offers PLM choices and reports the user's pick to the owner through events, then closes itself.
''' A shared default instance comes from DefInstance, which builds a new form when none exists or
''' the last one was disposed. ChangeFolder carries the folder combo's text, CheckOutAction carries
''' a read-only flag, and ClosePLMFile carries a numeric code. Handlers must be attached before the
''' user acts, because each event is raised synchronously just before Close; the cancel buttons
''' close without raising anything.
''' </summary>
Public Class frmPLMDialogs

    Private Shared m_vb6FormDefInstance As frmPLMDialogs
    Private Shared m_InitializingDefInstance As Boolean

#Region "Events"
    Public Event ChangeFolder(ByVal strFolderID As String)
    Public Event CheckOutAction(ByVal isReadOnly As Boolean)
    Public Event ClosePLMFile(ByVal intCode As Short)
    Public Event PLMDialogAction(ByVal intCode As Short)
#End Region

    Public Sub New()
        MyBase.New()
        ' The form becomes the shared instance only when DefInstance is building it or when its
        ' type is the application's entry point.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    ' For a library assembly EntryPoint is Nothing, so this line throws and the
                    ' empty Catch leaves the shared instance unset.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
    End Sub

    Public Shared Property DefInstance() As frmPLMDialogs
        Get
            ' A form closed after Show is disposed, so the next read builds a fresh form instead
            ' of returning the dead one.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag tells the constructor to register itself as the shared instance.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmPLMDialogs()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmPLMDialogs)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Private Sub frmPLM_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Top = 200
        Me.Left = 200
    End Sub

    Private Sub cmdPLMOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdPLMOK.Click
        RaiseEvent ChangeFolder(cboLastFolders.Text)
        Me.Close()
    End Sub

    Private Sub cmdPLMCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdPLMCancel.Click
        Me.Close()
    End Sub

    Private Sub btnCheckOut_Click(sender As System.Object, e As System.EventArgs) Handles btnCheckOut.Click
        RaiseEvent CheckOutAction(False)
        Me.Close()
    End Sub

    Private Sub btnReadOnly_Click(sender As System.Object, e As System.EventArgs) Handles btnReadOnly.Click
        RaiseEvent CheckOutAction(True)
        Me.Close()
    End Sub

    Private Sub btnCancelCheck_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelCheck.Click
        Me.Close()
    End Sub

    Private Sub btnKeepLocked_Click(sender As System.Object, e As System.EventArgs) Handles btnKeepLocked.Click
        ' The codes distinguish the three closing choices: 1 keeps the lock, 2 unlocks, 3 checks
        ' in.
        RaiseEvent ClosePLMFile(1)
        Me.Close()
    End Sub

    Private Sub btnUnlock_Click(sender As System.Object, e As System.EventArgs) Handles btnUnlock.Click
        RaiseEvent ClosePLMFile(2)
        Me.Close()
    End Sub

    Private Sub btnCheckInPLM_Click(sender As System.Object, e As System.EventArgs) Handles btnCheckInPLM.Click
        RaiseEvent ClosePLMFile(3)
        Me.Close()
    End Sub

    Private Sub cboLastFolders_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles cboLastFolders.KeyDown
        Dim KeyCode As Short = CShort(e.KeyCode)
        ' 13 is Keys.Enter, so pressing Enter in the combo acts like OK.
        If KeyCode = 13 Then
            Me.Cursor = Cursors.WaitCursor
            RaiseEvent ChangeFolder(cboLastFolders.Text)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' This event also fires when the selection is changed in code, so filling or selecting the
    ''' combo programmatically would raise ChangeFolder and close the form.
    ''' </summary>
    Private Sub cboLastFolders_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLastFolders.SelectedIndexChanged
        Me.Cursor = Cursors.WaitCursor
        RaiseEvent ChangeFolder(cboLastFolders.Text)
        Me.Close()
    End Sub

End Class
