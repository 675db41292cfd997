''' <summary>
''' A dialog that lets the user pick a position rule and type a distance, and passes both to its
''' owner through events. A shared default instance is kept and rebuilt once the old one is
''' disposed. A user close is turned into a hide, so the same form and its values can be shown
''' again. The distance is raised with one code when the text box loses focus and with another when
''' the form closes.
''' </summary>
Public Class frmOCPosition
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        ' The DefInstance getter sets the flag so that the instance it creates registers itself.
        ' Otherwise a form registers only when its type declares the program's entry point, and
        ' any failure in that check is ignored.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    'For the start-up form, the first instance created is the default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmOCPosition
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As frmOCPosition
		Get
			' A disposed default instance is replaced with a new one.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmOCPosition()
                m_InitializingDefInstance = False
            End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region

    Public Event SetOCRule(ByVal intRuleCode As Short)
    Public Event UpdateOCPositionValue(ByVal intCode As Short, ByVal NewValue As Double)
    Public Event KeyPressAction(ByVal KeyCode As Short)

    Private Sub cmdOCClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOCClose.Click
        Me.Hide()
    End Sub

    Private Sub cboOCPosition_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOCDPosition.SelectedIndexChanged
        ' The combo's index is the rule code, so -1 is raised when nothing is selected.
        RaiseEvent SetOCRule(cboOCDPosition.SelectedIndex)
    End Sub

    Private Sub txtOCDistance_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOCDistance.Leave
        ' Val reads only the leading number, so "12.5m" gives 12.5 and text with no number gives
        ' 0.
        RaiseEvent UpdateOCPositionValue(96, Val(txtOCDistance.Text))
    End Sub

    Private Sub txtOCDistance_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtOCDistance.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Select Case KeyCode
            ' Enter or Down moves focus to the close button, which makes Leave report the distance
            ' first.
            Case System.Windows.Forms.Keys.Enter, System.Windows.Forms.Keys.Down
                cmdOCClose.Focus()
        End Select
    End Sub

    Private Sub txtOCDistance_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtOCDistance.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' The code is passed by value, so a handler cannot change or suppress the keystroke.
        RaiseEvent KeyPressAction(KeyAscii)
    End Sub

    Private Sub frmOCPosition_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only user closes are cancelled, but the form is hidden and the distance raised for every
        ' close reason.
        If eventArgs.CloseReason = System.Windows.Forms.CloseReason.UserClosing Then eventArgs.Cancel = True
        Me.Hide()

        RaiseEvent UpdateOCPositionValue(61, Val(txtOCDistance.Text))
    End Sub

End Class
