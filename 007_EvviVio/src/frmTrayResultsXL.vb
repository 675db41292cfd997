' Builds a larger-font variant of the tray results form: InitializeComponent creates the component
' container, tooltip and main menu, sets a 10-point font, and then calls CreateControls and
' LayOutTrayResults with a list of extra menu names. Layout is suspended across those calls so the
' controls are arranged only once. The form then exposes events for subscribing code.
Imports VB = Microsoft.VisualBasic
Partial Public Class frmTrayResultsXL
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Owns the tooltip and main menu, since both are constructed with it, so disposing the
	''' container disposes them too.
	''' </summary>
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' Passed to LayOutTrayResults together with six space-separated menu names.
	''' </summary>
	Public MainMenu1 As System.Windows.Forms.MainMenu
	Friend WithEvents mnuHelpOfficesItem As System.Windows.Forms.MenuItem
	Friend WithEvents mnuHelpAssistanceItem As System.Windows.Forms.MenuItem
	Friend WithEvents mnuPrintTrayDesignItem As System.Windows.Forms.MenuItem
	Friend WithEvents mnuPrintTrayResultsItem As System.Windows.Forms.MenuItem
	Friend WithEvents mnuFileSelectPrinter As System.Windows.Forms.MenuItem
	Friend WithEvents cmdPrintReport As System.Windows.Forms.Button
	Friend WithEvents cmdPrintResult As System.Windows.Forms.Button
	Friend WithEvents mnuFileExit As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' The controls and menus of frmTrayResults in a larger font.
    ''' </summary>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        ToolTip1 = New System.Windows.Forms.ToolTip(components)
        MainMenu1 = New System.Windows.Forms.MainMenu(components)
        SuspendLayout()
        Font = New System.Drawing.Font(Font.FontFamily, 10)
        CreateControls(Me)
        LayOutTrayResults(Me, MainMenu1, "mnuExtra1 mnuExtra2 mnuExtra3 mnuExtra4 mnuExtra5 mnuExtra6")
        ResumeLayout()
    End Sub
	''' <summary>
	''' Shared by every instance, so the class holds only one value.
	''' </summary>
	Private Shared defaultInstance As frmTrayResultsXL
	Private Shared initializingDefaultInstance As Boolean
	''' <summary>
	''' Each event has its own handler delegate, so subscribers must match that delegate's
	''' signature.
	''' </summary>
	Public Event ActivateLoadings As ActivateLoadingsEventHandler
	Public Event ActivatePackings As ActivatePackingsEventHandler
	Public Event ActivateMeshpad As ActivateMeshpadEventHandler
	Public Event ActivateTrays As ActivateTraysEventHandler
	Public Event ActivateReport As ActivateReportEventHandler
	Public Event OptChange As OptChangeEventHandler
	Public Event UpdateUnits As UpdateUnitsEventHandler
	Public Event ActivateHelp As ActivateHelpEventHandler
	Public Event SetCursor As SetCursorEventHandler
	Public Event LoadFieldAction As LoadFieldActionEventHandler
	Public Event MenuClick As MenuClickEventHandler
	Public Event DisplayWarning As DisplayWarningEventHandler
	Public Event CloseApplication As CloseApplicationEventHandler
	Public Event PrintReport As PrintReportEventHandler
	Public Event DisplayComment As DisplayCommentEventHandler
	Public Event EraseResults As EraseResultsEventHandler
	Public Event SelectHPTResult As SelectHPTResultEventHandler
	Public Event DisplayPicture As DisplayPictureEventHandler
End Class
