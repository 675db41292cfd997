' Declares part of a Windows Forms results window: its tooltip, menu, shared default-instance
' fields and a set of public events that other code can subscribe to. With Option Strict Off,
' implicit narrowing conversions and late binding are allowed in this file.
Option Strict Off
Option Explicit On


Imports KGTrayCalcDesign47.KGTrayCalculations471
Imports KGTrayCalcDesign47.KGTypeDeclarations471
Imports KGTrayCalcDesign47.CommonVariables471
Imports KGTrayCalcDesign47.CommonVariables471.TrayIDConstants
Imports KGTrayCalcDesign47.KGStaticDataModule471
Imports KGTrayCalcDesign47.KGTrayParameters471
Partial Public Class frmTrayHPTResults
    Inherits System.Windows.Forms.Form
    Public ToolTip1 As System.Windows.Forms.ToolTip
#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Being Shared, this field and the flag below hold one value for the whole type rather than
    ''' one per form object.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmTrayHPTResults 'This is the default form instand in vb6
    Private Shared m_InitializingDefInstance As Boolean 'Set to true when the default instance of the form is being created.
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public MainMenu1 As MainMenu
    ''' <summary>
    ''' WithEvents lets methods attach to these items' events through Handles clauses, and Friend
    ''' keeps them visible only inside this assembly.
    ''' </summary>
    Friend WithEvents mnuPlantInfo7 As MenuItem
    Friend WithEvents mnuPlantInfo6 As MenuItem
    Friend WithEvents mnuPlantInfo5 As MenuItem
    Friend WithEvents mnuPlantInfo4 As MenuItem
#End Region

    ''' <summary>
    ''' Each event's signature comes from its delegate type, and callers attach with AddHandler or a
    ''' WithEvents variable.
    ''' </summary>
    Public Event ActivateReport As ActivateReportEventHandler
    Public Event OptChange As OptChangeEventHandler
    Public Event UpdateUnits As UpdateUnitsEventHandler
    Public Event ActivateHelp As ActivateHelpEventHandler
    Public Event SetCursor As SetCursorEventHandler
    Public Event LoadFieldAction As LoadFieldActionEventHandler
    Public Event MenuClick As MenuClickEventHandler
    Public Event CloseApplication As CloseApplicationEventHandler
    Public Event PrintReport As PrintReportEventHandler
    Public Event ActivateLoadings As ActivateLoadingsEventHandler
    Public Event ActivatePackings As ActivatePackingsEventHandler
    Public Event ActivateTrays As ActivateTraysEventHandler
    Public Event SelectHPTResult As SelectHPTResultEventHandler
    Public Event EraseResults As EraseResultsEventHandler
    Public Event DisplayPicture As DisplayPictureEventHandler
End Class
