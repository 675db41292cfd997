' Declares part of a Windows form holding a shared form reference and a flag, plus events that let
' other code react to exit, printing, cursor, graph, export and option actions.
Partial Public Class frmFeed
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Shared, so one value exists for the whole type rather than one per form.
    ''' </summary>
    Private Shared defaultInstance As frmFeed
    Private Shared initializingDefaultInstance As Boolean

    Public Event ExitFeedCalc As ExitFeedCalcEventHandler
    Public Event PrintFeedReport As PrintFeedReportEventHandler
    Public Event SetCursor As SetCursorEventHandler
    Public Event DisplayGraph As DisplayGraphEventHandler
    Public Event ActivateEvenflow As ActivateEvenflowEventHandler
    Public Event ActivateDPVDesign As ActivateDPVDesignEventHandler
    Public Event ExportKGDS As ExportKGDSEventHandler
    Public Event LoadFieldAction As LoadFieldActionEventHandler
    Public Event OptChange As OptChangeEventHandler

End Class
