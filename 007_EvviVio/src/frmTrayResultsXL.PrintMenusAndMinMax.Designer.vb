Partial Class frmTrayResultsXL
    Inherits System.Windows.Forms.Form

    Public WithEvents mnuPrintTrayDesign As System.Windows.Forms.MenuItem
    Public WithEvents mnuPrintTrayResults As System.Windows.Forms.MenuItem
    Public WithEvents mnuSavedFile1 As System.Windows.Forms.MenuItem
    Public WithEvents mnuSavedFile2 As System.Windows.Forms.MenuItem
    Public WithEvents mnuSavedFile3 As System.Windows.Forms.MenuItem
    Public WithEvents mnuSavedFile4 As System.Windows.Forms.MenuItem
    Public WithEvents mnuExit As System.Windows.Forms.MenuItem
    Public WithEvents fraMinMax As System.Windows.Forms.GroupBox
    Public WithEvents btnMax As System.Windows.Forms.Button
    Public WithEvents btnDes As System.Windows.Forms.Button
    Public WithEvents btnMin As System.Windows.Forms.Button
    Public WithEvents mnuWindowMain As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindow As System.Windows.Forms.MenuItem
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents lblLineName18 As System.Windows.Forms.Label
    Public WithEvents lblUnits20 As System.Windows.Forms.Label
    Public WithEvents lblMaxDcmLoading0 As System.Windows.Forms.Label
    Public WithEvents lblMaxDcmLoading1 As System.Windows.Forms.Label
    Public WithEvents lblMaxDcmLoading2 As System.Windows.Forms.Label
    Public WithEvents lblMaxDcmLoading3 As System.Windows.Forms.Label
    Friend WithEvents mnuExtra1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExtra2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExtra3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExtra4 As System.Windows.Forms.MenuItem
    Friend WithEvents btnExtra1 As System.Windows.Forms.Button
    Friend WithEvents btnExtra2 As System.Windows.Forms.Button
    Friend WithEvents mnuExtra5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExtra6 As System.Windows.Forms.MenuItem
    Public WithEvents lblMaxDcmLoading4 As System.Windows.Forms.Label
End Class
