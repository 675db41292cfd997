''' <summary>
''' Shows tray detail inputs and forwards each user change as an event carrying the control's text,
''' index, check state or a fixed option code; the form stores none of these values. A single shared
''' instance is created lazily by DefInstance and replaced once disposed. Closing by the user is
''' cancelled and turned into a hide, so that instance stays alive for the next use. The five detail
''' text boxes share handlers and are told apart by their Tag values.
''' </summary>
Public Class frmTrayDetails
    Shared m_vb6FormDefInstance As frmTrayDetails
    ''' <summary>
    ''' True only while the DefInstance getter runs its own New. The constructor then records that
    ''' form as the shared instance, so a form built directly with New elsewhere never becomes it.
    ''' </summary>
    Shared m_InitializingDefInstance As Boolean

    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            End If
        End If
        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Shared Property DefInstance() As frmTrayDetails
        Get
            ' Rebuilds when no instance exists yet or the last one was disposed, so callers always
            ' get a usable form. The flag is set around the New call so the constructor registers
            ' itself too.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmTrayDetails()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmTrayDetails)
            ' Assigning Nothing makes the next read build a fresh form.
            m_vb6FormDefInstance = Value
        End Set
    End Property

    ' '''''''''''''''''''''
    ' Events
    ' '''''''''''''''''''''
    Public Event ChangeMaterial(ByVal Index As Short)
    Public Event SetLightValves(ByVal strTxt As String)
    Public Event SetHeavyValves(ByVal strTxt As String)
    Public Event SetTrayThickness(ByVal strTxt As String)
    Public Event SetHeavies(ByVal isThere As Boolean)
    Public Event LoadFieldAction(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short)
    Public Event SetValveTypeOption(ByVal intType As Short)
    Public Event SetNorproType(ByVal intIndex As Short)

    Private Sub cboMaterial_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMaterial.SelectedIndexChanged
        ' SelectedIndex is -1 when the selection is cleared, and that value is forwarded as well.
        RaiseEvent ChangeMaterial(cboMaterial.SelectedIndex)
    End Sub

    Private Sub frmTrayDetails_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only user closes are cancelled; other close reasons still close the form, though Hide
        ' runs in every case.
        If eventArgs.CloseReason = System.Windows.Forms.CloseReason.UserClosing Then eventArgs.Cancel = True
        Me.Hide()
    End Sub

    Private Sub cboLValve_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLValve.SelectedIndexChanged
        RaiseEvent SetLightValves(cboLValve.Text)
    End Sub

    Private Sub cboHValve_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboHValve.SelectedIndexChanged
        RaiseEvent SetHeavyValves(cboHValve.Text)
    End Sub

    Private Sub cboTrayThk_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTrayThk.SelectedIndexChanged
        ' Index 0 and a cleared selection (-1) raise nothing, so choosing the first entry never
        ' changes the thickness.
        If cboTrayThk.SelectedIndex > 0 Then RaiseEvent SetTrayThickness(cboTrayThk.Text)
    End Sub

    Private Sub chkHeavy_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkHeavy.CheckStateChanged
        ' Indeterminate is sent as False, the same as unchecked.
        RaiseEvent SetHeavies(chkHeavy.CheckState = System.Windows.Forms.CheckState.Checked)
    End Sub

    Private Sub optAC_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAC.CheckedChanged
        ' Checked is read late-bound from Object. Testing it keeps one event per switch, because
        ' the button being unchecked also fires CheckedChanged.
        If eventSender.Checked Then
            RaiseEvent SetValveTypeOption(1)
        End If
    End Sub


    Private Sub optAD_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAD.CheckedChanged
        If eventSender.Checked Then
            RaiseEvent SetValveTypeOption(2)
        End If
    End Sub

    Private Sub optAE_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAE.CheckedChanged
        If eventSender.Checked Then
            RaiseEvent SetValveTypeOption(3)
        End If
    End Sub

    Private Sub txtDetails_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDetails4.KeyDown, txtDetails3.KeyDown, txtDetails2.KeyDown, txtDetails1.KeyDown, txtDetails0.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' The first argument is 73 here, 72 on KeyPress and 71 on Leave, so the listener can tell
        ' these apart. Every handler passes 7 as the second argument. Tag is converted to Short,
        ' so each text box needs a numeric Tag.
        RaiseEvent LoadFieldAction(73, 7, CType(eventSender, System.Windows.Forms.TextBox).Tag, KeyCode)
    End Sub

    Private Sub txtDetails_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDetails4.KeyPress, txtDetails3.KeyPress, txtDetails2.KeyPress, txtDetails1.KeyPress, txtDetails0.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 7, CType(eventSender, System.Windows.Forms.TextBox).Tag, KeyAscii)
    End Sub

    Private Sub txtDetails_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDetails4.Leave, txtDetails3.Leave, txtDetails2.Leave, txtDetails1.Leave, txtDetails0.Leave
        ' Leave has no key, so 0 fills the last argument.
        RaiseEvent LoadFieldAction(71, 7, CType(eventSender, System.Windows.Forms.TextBox).Tag, 0)
    End Sub

    Private Sub OptLowDP_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptLowDP.CheckedChanged
        If eventSender.Checked Then
            ' OptLowDP sends 0 and OptStandard sends 1.
            RaiseEvent SetNorproType(0)
        End If
    End Sub

    Private Sub OptStandard_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptStandard.CheckedChanged
        If eventSender.Checked Then
            RaiseEvent SetNorproType(1)
        End If
    End Sub
End Class
