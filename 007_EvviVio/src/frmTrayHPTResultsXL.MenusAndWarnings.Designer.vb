Partial Class frmTrayHPTResultsXL
    Inherits System.Windows.Forms.Form

    Public WithEvents lblWarnUF1 As System.Windows.Forms.Label
    Public WithEvents lblMinMax As System.Windows.Forms.Label
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents mnuExit As System.Windows.Forms.MenuItem
    Public WithEvents lblHDPUnit2 As System.Windows.Forms.Label
    Public WithEvents lblHDPUnit1 As System.Windows.Forms.Label
    Public WithEvents lblHPTWarning As System.Windows.Forms.Label
    Public WithEvents mnuSelectPrinter As System.Windows.Forms.MenuItem
    Public WithEvents mnuPrintTrayResults As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpOffices As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpAssistance As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsMetric As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsDefault As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsCustom As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindowTrayDesign As System.Windows.Forms.MenuItem
    Public WithEvents fraMinMax As System.Windows.Forms.GroupBox
    Public WithEvents btnMax As System.Windows.Forms.Button
    Public WithEvents btnDes As System.Windows.Forms.Button
    Public WithEvents btnMin As System.Windows.Forms.Button
    Public WithEvents mnuWindowMain As System.Windows.Forms.MenuItem
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mnuOption1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOption2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOption3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOption4 As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpItem2, mnuHelpItem5, mnuHelpSeparator8, mnuHelpItem9 As System.Windows.Forms.MenuItem
End Class
