' Keeps one shared instance of the form, built on first read of DefInstance and rebuilt whenever
' the stored form has been disposed.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Printing



Partial Public Class frmTrayResultsXL
    Inherits System.Windows.Forms.Form
#Region "Variable Dimensions"

#End Region
#Region "Method Declarations"

#End Region

    Private Shared m_vb6FormDefInstance As frmTrayResultsXL
    ''' <summary>
    ''' True only while the getter runs the constructor.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As frmTrayResultsXL
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmTrayResultsXL()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal value As frmTrayResultsXL)
            ' Setting Nothing makes the next read build a new form.
            m_vb6FormDefInstance = value
        End Set
    End Property

End Class
