' Lazily supplies one shared default instance of this form, building a new one whenever none is
' stored or the stored form has been disposed.
Partial Public Class frmTrayHPTResults
    Inherits System.Windows.Forms.Form

    Public Shared Property DefInstance() As frmTrayHPTResults
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmTrayHPTResults
                m_InitializingDefInstance = False
            End If
            Return m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmTrayHPTResults)
            ' Assigning Nothing here makes the next read construct a fresh form.
            m_vb6FormDefInstance = Value
        End Set
    End Property

End Class
