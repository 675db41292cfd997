Partial Class frmTrayHPTResults
    Inherits System.Windows.Forms.Form

    Public WithEvents lblWarnUF1 As System.Windows.Forms.Label
    Public WithEvents lblMinMax As System.Windows.Forms.Label
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents mnuExit As System.Windows.Forms.MenuItem
    Public WithEvents lblHDPUnit2 As System.Windows.Forms.Label
    Public WithEvents lblHDPUnit1 As System.Windows.Forms.Label
    Public WithEvents lblHPTWarning As System.Windows.Forms.Label
    Public WithEvents mnuSelectPrinter As System.Windows.Forms.MenuItem
    Public WithEvents mnuPreviewTrayResults As System.Windows.Forms.MenuItem
    Public WithEvents mnuPrintTrayResults As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpContents As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpOffices As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpAssistance As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsEnglish As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsMetric As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsDefault As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsCustom As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindowLoadings As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindowTrayDesign As System.Windows.Forms.MenuItem
    Public WithEvents fraMinMax As System.Windows.Forms.GroupBox
    Public WithEvents btnMax As Button
    Public WithEvents btnDes As Button
    Public WithEvents btnMin As Button
    Public WithEvents mnuWindowMain As MenuItem
    Public WithEvents Label1 As Label
    Public WithEvents Label2 As Label

    Friend WithEvents mnuMetric As MenuItem
    Friend WithEvents mnuMetricUnits As MenuItem
    Friend WithEvents mnuEnglishUnits As MenuItem
    Friend WithEvents mnuWorkingUnits As MenuItem
    Public WithEvents mnuWindow As MenuItem
    Friend WithEvents mnuHelpItem2, mnuHelpItem5, mnuHelpSeparator8, mnuHelpItem9 As MenuItem
End Class
