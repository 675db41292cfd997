' Declares part of a tray design form: its tooltip, main menu, six window menu items, shared
' default-instance fields and the public events it exposes. InitializeComponent creates the
' container first so the tooltip and menu can join it, then suspends layout while CreateControls
' builds the controls and LayOutTrayDesign arranges them with the menu and six named popup items.
' Option Strict Off allows late binding and implicit narrowing conversions in this class.
Option Strict Off
Option Explicit On

Partial Public Class frmTrayDesign
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the tooltip and main menu, which join it through their constructors.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public MainMenu1 As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' WithEvents lets methods handle these items' events with Handles clauses.
    ''' </summary>
    Friend WithEvents mnuWindow10 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWindow11 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWindow12 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWindow13 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWindow14 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWindow15 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Shared, so these hold one value for the class rather than one per form.
    ''' </summary>
    Private Shared defaultInstance As frmTrayDesign
    Private Shared initializingDefaultInstance As Boolean

    ''' <summary>
    ''' The controls and menus the form declares, laid out by modLayout.LayOutTrayDesign.
    ''' </summary>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        ToolTip1 = New System.Windows.Forms.ToolTip(components)
        MainMenu1 = New System.Windows.Forms.MainMenu(components)
        SuspendLayout()
        CreateControls(Me)
        LayOutTrayDesign(Me, MainMenu1, "mnuPopupItem1 mnuPopupItem2 mnuPopupItem3 mnuPopupItem4 mnuPopupItem5 mnuPopupItem6")
        ResumeLayout()
    End Sub

    ''' <summary>
    ''' Twenty-three events, each typed by its own delegate.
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
    Public Event TestDLL As TestDLLEventHandler
    Public Event InputFromDcm As InputFromDcmEventHandler
    Public Event InputFromTray As InputFromTrayEventHandler
End Class
