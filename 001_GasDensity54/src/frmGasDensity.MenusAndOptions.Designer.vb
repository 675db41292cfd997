Partial Class frmGasDensity
    Inherits System.Windows.Forms.Form
    Public WithEvents mnuFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpContents As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
    Public WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents mnuTitleView As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPureFluidView As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPropertiesView As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptionsView As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOutput As System.Windows.Forms.MenuItem
    Friend WithEvents fraSelection As System.Windows.Forms.GroupBox
    Friend WithEvents optSelection1 As System.Windows.Forms.RadioButton
    Friend WithEvents optSelection0 As System.Windows.Forms.RadioButton
    Public WithEvents txtWaterMassRate As System.Windows.Forms.TextBox
    Public WithEvents lblWaterMassRate As System.Windows.Forms.Label
    Public WithEvents lblWMassUnit As System.Windows.Forms.Label
    Friend WithEvents fraComposition As System.Windows.Forms.GroupBox
    Public WithEvents optDryRate As System.Windows.Forms.RadioButton
    Public WithEvents optWeightFrac As System.Windows.Forms.RadioButton
    Public WithEvents optMoleFrac As System.Windows.Forms.RadioButton
    Public WithEvents lblDryMassUnit As System.Windows.Forms.Label
    Friend WithEvents mnuGeneratePerfData As System.Windows.Forms.MenuItem
    Friend WithEvents mnuLabel6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGenerateLineData As System.Windows.Forms.MenuItem
    Friend WithEvents printPreview As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGetPlotData As System.Windows.Forms.MenuItem
    Friend WithEvents cmdPrintPreview As System.Windows.Forms.MenuItem
    Friend WithEvents cmdPrintOutput As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGetPerfData As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGetLineData As System.Windows.Forms.MenuItem
End Class
