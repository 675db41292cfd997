' Holds one shared form instance that is created on first read, rebuilt after disposal, and
' replaceable through the setter.
Partial Public Class frmTrayDesign
    Inherits System.Windows.Forms.Form

#Region "Default Instance"
    Private Shared m_vb6FormDefInstance As frmTrayDesign
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As frmTrayDesign
        Get
            ' A disposed form cannot be shown again, so a closed instance is replaced just like a
            ' missing one.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag is true only while this getter runs the constructor.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmTrayDesign()
                m_InitializingDefInstance = False
            End If
            Return m_vb6FormDefInstance
        End Get
        Set(value As frmTrayDesign)
            m_vb6FormDefInstance = value
        End Set
    End Property
#End Region


    '-------------------------------------------------------------------------------------------
    '----------------------------- events ------------------------------------------------------

End Class
