' Declares the control fields, two shared default-instance fields and the public events of a
' Windows Forms form for gas density work, with no methods shown here.
Partial Public Class frmGasDensity
    Inherits System.Windows.Forms.Form

#Region "Controls"
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' ToolTip1 and MainMenu1 are Public and lack WithEvents, so no Handles clause can bind to
    ''' their events; any handler for them would have to be attached with AddHandler.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public MainMenu1 As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' Because these fields are WithEvents, methods can bind to their events through Handles
    ''' clauses, and assigning a different control to a field moves those bindings to the new
    ''' control; Friend limits access to this assembly.
    ''' </summary>
    Friend WithEvents mnuFileSep As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileOptions As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileAbout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnitsSep1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnitsPreferences As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnitsSep2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpSearch As System.Windows.Forms.MenuItem
    Friend WithEvents fraCalcBasis As System.Windows.Forms.GroupBox
    Friend WithEvents optAbsPress As System.Windows.Forms.RadioButton
    Friend WithEvents optAbsTemp As System.Windows.Forms.RadioButton
    Friend WithEvents fraHumidityBasis As System.Windows.Forms.GroupBox
    Friend WithEvents mnuUnitsSI As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnitsEnglish As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnitsCustom1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnitsCustom2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnitsCustom3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnitsCustom4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnitsCustom5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpSep As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileItem0 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnitsItem0 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnitsItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnitsItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUnitsItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpItem0 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpItem9 As System.Windows.Forms.MenuItem
#End Region

#Region "Default Instance"
    ''' <summary>
    ''' Shared, so a single value serves every frmGasDensity in the process; it stays Nothing until
    ''' something assigns it.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmGasDensity
    ''' <summary>
    ''' Shared flag that stays False until set.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean
#End Region

#Region "Events"
    ''' <summary>
    ''' Each event's parameters come from its named delegate type. RaiseEvent calls every subscribed
    ''' handler in turn, and raising one with no subscribers does nothing.
    ''' </summary>
    Public Event ActivateHelp As ActivateHelpEventHandler
    Public Event UpdateUnits As UpdateUnitsEventHandler
    Public Event PrintGasDensReport As PrintGasDensReportEventHandler
    Public Event DeleteGasIndex As DeleteGasEventHandler
    Public Event SetGasUser As SetUserGasEventHandler
    Public Event CloseGasDensModule As CloseGasDensModuleEventHandler
    Public Event SetGasIndex As SetGasIndexEventHandler
    Public Event SelectionChange As SelectionChangeEventHandler
    Public Event MenuClick As MenuClickEventHandler
    Public Event InputFieldAction As InputFieldActionEventHandler
    Public Event OptChange As OptChangeEventHandler
#End Region

End Class
