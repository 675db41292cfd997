' Shows a sketch form whose listed tray picture boxes, when clicked, raise ClosePicture for a
' listener to act on, while a shared default instance is created lazily and reused.
Imports KGTrayCalcDesign47

Public Class frmSketch
	Public Sub New() 
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			' The flag is true only while DefInstance is building a form, so that new form becomes
			' the default. Otherwise it becomes the default only if it is the application's
			' start-up type.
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

#Region "Boilerplate code for form instancing"
    Private Shared m_vb6FormDefInstance As frmSketch
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As frmSketch
        Get
            ' A disposed form cannot be shown again, so a closed default is replaced by a fresh
            ' one.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmSketch()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmSketch)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    Public Event ClosePicture()

    ''' <summary>
    ''' Any click only raises the event. The form never closes itself here.
    ''' </summary>
    Private Sub PictureClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picTray2.Click, picTray0.Click, picTray3.Click, picTray4.Click, picTray7.Click, picTray6.Click, picTray10.Click, picTray8.Click, picTray9.Click, picTray11.Click, picTray12.Click, picTray13.Click, picTray14.Click, picTray15.Click, picTray17.Click, picTray18.Click, picTray1.Click, picTray5.Click
        RaiseEvent ClosePicture()
    End Sub
End Class
