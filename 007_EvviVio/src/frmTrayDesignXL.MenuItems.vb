' Declares the form's menu items, button, text boxes and labels as public WithEvents fields, so
' any method of this partial class with a Handles clause naming one of them is attached to
' whichever control the field currently holds, and other code can read or replace these controls
' directly.
Imports KGTrayCalcDesign47
Imports EvviVio.frmTrayDesignXL

Partial Public Class frmTrayDesignXL
    Inherits System.Windows.Forms.Form
#Region "Public Declares"
    ''' <summary>
    ''' Each field is Nothing until a control is assigned; reassigning a WithEvents field detaches
    ''' Handles-clause handlers from the old instance and attaches them to the new one.
    ''' </summary>
    Public WithEvents mnuPrintTrayDesign As System.Windows.Forms.MenuItem
    Public WithEvents mnuPrintTrayResults As System.Windows.Forms.MenuItem
    Public WithEvents mnuPrint As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The four units menu items are separate fields, so each can carry its own Click handler.
    ''' </summary>
    Public WithEvents mnuUnitsEnglish As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsMetric As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsDefault As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsCustom As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindowLoadings As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindowTrayResults As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindowPacking As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpContents As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpOffices As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpAssistance As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
    Public WithEvents mnuEstimateDiameter As System.Windows.Forms.MenuItem
    Public WithEvents mnuEstimateDowncomers As System.Windows.Forms.MenuItem
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents txtMessage As System.Windows.Forms.TextBox
    Public WithEvents txtTray10 As System.Windows.Forms.TextBox
    Public WithEvents txtTray11 As System.Windows.Forms.TextBox
    Public WithEvents mnuWindowMain As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindow As System.Windows.Forms.MenuItem
    Public WithEvents lblPanels As System.Windows.Forms.Label
    ''' <summary>
    ''' Label4, Label5 and Label6 have only numbered names, so their roles show only through the
    ''' code that uses them.
    ''' </summary>
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents lblDcm23 As System.Windows.Forms.Label
    Public WithEvents lblDcm24 As System.Windows.Forms.Label
    Public WithEvents lblDcmUnits24 As System.Windows.Forms.Label
    Public WithEvents lblDcmUnits23 As System.Windows.Forms.Label
    ''' <summary>
    ''' Center boxes use suffixes 23 and 24 and Offcenter boxes use 23, 24, 43, 44 and 45; suffixes
    ''' 23 and 24 match the lblDcm and lblDcmUnits labels.
    ''' </summary>
    Public WithEvents txtDcmCenter24 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter23 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter45 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter44 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter24 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter23 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter43 As System.Windows.Forms.TextBox
#End Region

End Class
