Partial Class frmTrayDesign
    Inherits System.Windows.Forms.Form

    Public WithEvents txtDcmSide1 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide0 As System.Windows.Forms.TextBox
    Public WithEvents lblSide As System.Windows.Forms.Label
    Public WithEvents fraSide As System.Windows.Forms.Panel
    Public WithEvents txtDcmOffcenter22 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter21 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter20 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter19 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter18 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter17 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter16 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter15 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter14 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter13 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter12 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter11 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter10 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter9 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter8 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter7 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter6 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter5 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter4 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter2 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter1 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter3 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter0 As System.Windows.Forms.TextBox
    Public WithEvents cmdOCPos As System.Windows.Forms.Button
    Public WithEvents LabelOffc As System.Windows.Forms.Label
    Public WithEvents fraOffCntr As System.Windows.Forms.Panel
End Class
