' Lazily supplies one shared default instance of this form, building a new one whenever none
' exists or the previous one was disposed.
Imports System.Object
Imports KGTrayCalcDesign47
Imports VB = Microsoft.VisualBasic

Partial Public Class frmTrayDesignXL
    Inherits System.Windows.Forms.Form

    Private Shared m_DefInstance As frmTrayDesignXL
    Private Shared mcreatingDefInstance As Boolean

    Public Shared Property DefInstance() As frmTrayDesignXL
        Get
            If m_DefInstance Is Nothing OrElse m_DefInstance.IsDisposed Then
                ' The flag is true only while the constructor runs.
                mcreatingDefInstance = True
                m_DefInstance = New frmTrayDesignXL()
                mcreatingDefInstance = False
            End If
            Return m_DefInstance
        End Get
        Set(ByVal value As frmTrayDesignXL)
            ' Assigning Nothing makes the next Get build a fresh form.
            m_DefInstance = value
        End Set
    End Property


End Class
