Partial Class frmTrayResultsXL
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "

    Public WithEvents _mnuFile_7 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuFile_11 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuFile_16 As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileMain As System.Windows.Forms.MenuItem
    Public WithEvents _mnuUnits_4 As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsMain As System.Windows.Forms.MenuItem
    Public WithEvents _mnuWindow_2 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuWindow_4 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuWindow_6 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuHelp_2 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuHelp_5 As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpMain As System.Windows.Forms.MenuItem
    Public WithEvents lblT352 As System.Windows.Forms.Label
    Public WithEvents lblT336 As System.Windows.Forms.Label
    Public WithEvents lblT320 As System.Windows.Forms.Label
    Public WithEvents lblMinMax As System.Windows.Forms.Label
    Public WithEvents btnTriton As System.Windows.Forms.Button
    Public WithEvents btnSF As System.Windows.Forms.Button
    Public WithEvents btnUF As System.Windows.Forms.Button
    Public WithEvents txtDisclaimer As System.Windows.Forms.TextBox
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
    Public WithEvents mnuWindowPacking As System.Windows.Forms.MenuItem
    Public WithEvents mnuNewCase As System.Windows.Forms.MenuItem
    Public WithEvents mnuOpenCase As System.Windows.Forms.MenuItem
    Public WithEvents mnuSave As System.Windows.Forms.MenuItem
    Public WithEvents mnuSaveCaseAs As System.Windows.Forms.MenuItem
    Public WithEvents mnuSelectPrinter As System.Windows.Forms.MenuItem
    Public WithEvents mnuPreviewMain As System.Windows.Forms.MenuItem
    Public WithEvents mnuPreviewTrayDesign As System.Windows.Forms.MenuItem
    Public WithEvents mnuPreviewTrayResults As System.Windows.Forms.MenuItem
    Public WithEvents mnuPrintMain As System.Windows.Forms.MenuItem
#End Region
End Class
