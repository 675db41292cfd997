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
#End Region
End Class
