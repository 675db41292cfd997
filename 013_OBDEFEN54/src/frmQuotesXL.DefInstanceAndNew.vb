Option Strict Off
Option Explicit On

''' <summary>
''' The quote list in large fonts: one line for each case file of the quotes folder, 27 lines to a page.
''' The form holds the layout only; what its lines, buttons and menus ask for is raised to
''' ObdeFenMain, which fills the lines.
''' </summary>
Partial Friend Class frmQuotesXL
	Inherits frmQuotesBase

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmQuotesXL
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As frmQuotesXL
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmQuotesXL()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmQuotesXL)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region

#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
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
		InitializeLines()
	End Sub
	Public Tab20 As System.Windows.Forms.Label
#End Region
End Class
