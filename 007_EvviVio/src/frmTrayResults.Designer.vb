Partial Public Class frmTrayResults
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuExtra0 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExtra1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExtra2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExtra3 As System.Windows.Forms.MenuItem
    Friend WithEvents btnExtra0 As System.Windows.Forms.Button
    Friend WithEvents btnExtra1 As System.Windows.Forms.Button
    Friend WithEvents mnuExtra4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExtra5 As System.Windows.Forms.MenuItem
    Private Shared m_vb6FormDefInstance As frmTrayResults
    Private Shared m_InitializingDefInstance As Boolean

    ''' <summary>
    ''' The controls and menus the form declares, laid out by modLayout.LayOutTrayResults.
    ''' </summary>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        ToolTip1 = New System.Windows.Forms.ToolTip(components)
        MainMenu1 = New System.Windows.Forms.MainMenu(components)
        SuspendLayout()
        CreateControls(Me)
        LayOutTrayResults(Me, MainMenu1, "mnuExtra0 mnuExtra1 mnuExtra2 mnuExtra3 mnuExtra4 mnuExtra5")
        ResumeLayout()
    End Sub
#End Region
End Class
