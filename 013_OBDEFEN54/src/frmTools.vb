' Gives this form a single shared default instance that is created on demand, and turns its Close
' button into a SetPreferences event for subscribers.
Option Strict Off

Imports VB = Microsoft.VisualBasic
Partial Friend Class frmTools
    Inherits System.Windows.Forms.Form

#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As frmTools
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As frmTools
        Get
            ' A new form is built whenever none exists or the old one was disposed, for example
            ' after the user closed it.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmTools()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmTools)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    Public Event SetPreferences()

    ''' <summary>
    ''' The handler only raises SetPreferences and does not close or hide the form itself.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        RaiseEvent SetPreferences()
    End Sub

End Class
