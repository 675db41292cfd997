' Builds a tray-design form whose font keeps the default family at size 10, and declares events
' that other code can handle. InitializeComponent first creates the component container, so the
' tooltip and main menu are owned by it. It then suspends layout while CreateControls adds the
' controls and LayOutTrayDesign arranges them together with the main menu. Layout resumes only
' once, after both calls.
Partial Public Class frmTrayDesignXL
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Handed to LayOutTrayDesign together with a space-separated code string.
    ''' </summary>
    Public MainMenu1 As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' WithEvents lets Handles clauses bind these six menu items' events.
    ''' </summary>
    Friend WithEvents __mnuMRUFile_0 As System.Windows.Forms.MenuItem
    Friend WithEvents __mnuMRUFile_1 As System.Windows.Forms.MenuItem
    Friend WithEvents __mnuMRUFile_2 As System.Windows.Forms.MenuItem
    Friend WithEvents __mnuMRUFile_3 As System.Windows.Forms.MenuItem
    Friend WithEvents __mnuMRUFile_4 As System.Windows.Forms.MenuItem
    Friend WithEvents __mnuMRUFile_5 As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' The controls and menus of frmTrayDesign in a larger font.
    ''' </summary>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        ToolTip1 = New System.Windows.Forms.ToolTip(components)
        MainMenu1 = New System.Windows.Forms.MainMenu(components)
        SuspendLayout()
        Font = New System.Drawing.Font(Font.FontFamily, 10)
        CreateControls(Me)
        LayOutTrayDesign(Me, MainMenu1, "cei cej cek cel cem cen")
        ResumeLayout()
    End Sub
#End Region

    ''' <summary>
    ''' Shared, so the whole class holds one reference here, not one per form.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmTrayDesignXL
    Private Shared m_InitializingDefInstance As Boolean

#Region "Control Events"
    ''' <summary>
    ''' Each event takes its signature from its delegate type, so handlers must match it.
    ''' </summary>
    Public Event ActivateReport As ActivateReportEventHandler
    Public Event ActivateHelp As ActivateHelpEventHandler
    Public Event ActivateLoadings As ActivateLoadingsEventHandler
    Public Event ActivatePackings As ActivatePackingsEventHandler
    Public Event ActivateMeshpad As ActivateMeshpadEventHandler
    Public Event ActivateTrays As ActivateTraysEventHandler
    Public Event CloseApplication As CloseApplicationEventHandler
    Public Event DisplayComment As DisplayCommentEventHandler
    Public Event LoadFieldAction As LoadFieldActionEventHandler
    Public Event MenuClick As MenuClickEventHandler
    Public Event OptChange As OptChangeEventHandler
    Public Event PrintReport As PrintReportEventHandler
    Public Event SetCursor As SetCursorEventHandler
    Public Event UpdateProperty As UpdatePropertyEventHandler
    Public Event UpdateUnits As UpdateUnitsEventHandler
    Public Event EraseTrays As EraseTraysEventHandler
    Public Event ActivateNetRiseField As ActivateNetRiseFieldEventHandler
    Public Event DisplayPicture As DisplayPictureEventHandler
    Public Event ActivateOCPosition As ActivateOCPositionEventHandler
    Public Event ActivateTrayDetails As ActivateTrayDetailsEventHandler
    Public Event InputFromDcm As InputFromDcmEventHandler
    Public Event InputFromTray As InputFromTrayEventHandler
#End Region

End Class
