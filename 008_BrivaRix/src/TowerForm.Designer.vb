Partial Class TowerForm
    Inherits System.Windows.Forms.Form

    Public Sub New()

        If _activeInstance Is Nothing Then
            If _isRunning Then
                _activeInstance = Me
            Else
                Try
                    'For the start-up form, the first instance created is the default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then _activeInstance = Me
                Catch
                End Try
            End If
        End If

        _isModified = False

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub


    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not _components Is Nothing Then
                _components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents btnMainSelection23 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection22 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection21 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection20 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection19 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection18 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection17 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection16 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection15 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection14 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection13 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection12 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection11 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection9 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection8 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection7 As System.Windows.Forms.Button
    Public WithEvents btnMainSelection6 As System.Windows.Forms.Button
End Class
