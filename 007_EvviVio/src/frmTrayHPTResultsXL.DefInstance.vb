' Keeps one shared form instance, creating it on first read and again whenever the stored form is
' missing or disposed.
Partial Public Class frmTrayHPTResultsXL
    Inherits System.Windows.Forms.Form
#Region "Global Variables"
    Private Shared m_DefInstance As frmTrayHPTResultsXL
    Private Shared instancePtr As Boolean
    Public Shared Property DefInstance() As frmTrayHPTResultsXL
        Get
            ' A closed form is disposed and cannot be shown again, so it gets replaced.
            If m_DefInstance Is Nothing OrElse m_DefInstance.IsDisposed Then
                ' The flag is True only while this constructor call runs.
                instancePtr = True
                m_DefInstance = New frmTrayHPTResultsXL()
                instancePtr = False
            End If
            Return m_DefInstance
        End Get
        Set(ByVal Value As frmTrayHPTResultsXL)
            m_DefInstance = Value
        End Set
    End Property

#End Region
#Region "Form Events"
#End Region


End Class
