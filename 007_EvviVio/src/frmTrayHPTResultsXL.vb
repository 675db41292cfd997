' Declares part of a Windows Forms form class: its tooltip, main menu and menu item fields, two
' class-level shared fields, and the events the form can raise to subscribers.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports KGTrayCalcDesign47.MinimumRatesClass
Imports KGTrayCalcDesign47.ReportPrint47
Imports KGTrayCalcDesign47.HPTResults47
Imports KGTrayCalcDesign47.Settings47
Imports KGTrayCalcDesign47.GeneralUtilities47
Imports KGTrayCalcDesign47.ApplicationErrors47
Partial Public Class frmTrayHPTResultsXL
	Inherits System.Windows.Forms.Form
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public MainMenu1 As System.Windows.Forms.MainMenu
	''' <summary>
	''' Declaring the menu items WithEvents lets methods in this class attach to their events
	''' through Handles clauses.
	''' </summary>
	Friend WithEvents mnuPreviewTrayResults As System.Windows.Forms.MenuItem
	Friend WithEvents mnuHelpContents As System.Windows.Forms.MenuItem
	Friend WithEvents mnuUnitsEnglish As System.Windows.Forms.MenuItem
	Friend WithEvents mnuWindowLoadings As System.Windows.Forms.MenuItem
	Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
	Friend WithEvents mnuUnits As System.Windows.Forms.MenuItem
	Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
	Friend WithEvents mnuSeparator As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Shared fields belong to the class rather than to an instance, so every instance of this form
    ''' reads and writes the same two values.
    ''' </summary>
    Private Shared frmNewHPT As frmTrayHPTResultsXL
    Private Shared bAlreadyOpened As Boolean

    ''' <summary>
    ''' Shadows hides any same-named member inherited from the Form hierarchy, so these events are
    ''' the ones seen through a reference of this class's type.
    ''' </summary>
    Public Shadows Event ActivateReport As ActivateReportEventHandler
    Public Shadows Event OptChange As OptChangeEventHandler
    Public Event UpdateUnits As UpdateUnitsEventHandler
    Public Event ActivateHelp As ActivateHelpEventHandler
    Public Shadows Event SetCursor As SetCursorEventHandler
    Public Shadows Event LoadFieldAction As LoadFieldActionEventHandler
    Public Event MenuClick As MenuClickEventHandler
    Public Shadows Event CloseApplication As CloseApplicationEventHandler
    Public Shadows Event PrintReport As PrintReportEventHandler
    Public Event ActivateLoadings As ActivateLoadingsEventHandler
    Public Event ActivatePackings As ActivatePackingsEventHandler
    Public Event ActivateTrays As ActivateTraysEventHandler
    Public Event SelectHPTResult As SelectHPTResultEventHandler
    Public Event EraseResults As EraseResultsEventHandler
    Public Event DisplayPicture As DisplayPictureEventHandler

End Class
