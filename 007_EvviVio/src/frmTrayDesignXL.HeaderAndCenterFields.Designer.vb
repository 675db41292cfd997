Partial Class frmTrayDesignXL
    Inherits System.Windows.Forms.Form

    Public WithEvents txtHeader1 As System.Windows.Forms.TextBox
    Public WithEvents txtHeader2 As System.Windows.Forms.TextBox
    Public WithEvents _lblHeader_3 As System.Windows.Forms.Label
    Public WithEvents _lblHeader_4 As System.Windows.Forms.Label
    Public WithEvents _lblHeader_5 As System.Windows.Forms.Label
    Public WithEvents fraHeader As System.Windows.Forms.GroupBox
    Public WithEvents txtValveType As System.Windows.Forms.TextBox
    Public WithEvents cboPasses As System.Windows.Forms.ComboBox
    Public WithEvents cmdResults As System.Windows.Forms.Button
    Public WithEvents cmdComment As System.Windows.Forms.Button
    Public WithEvents cboTrayType As System.Windows.Forms.ComboBox
    Public WithEvents cboValveType As System.Windows.Forms.ComboBox
    Public WithEvents cmdTrayDet As System.Windows.Forms.Button
    Public WithEvents txtDcmCenter22 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter21 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter20 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter19 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter18 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter17 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter16 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter15 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter14 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter13 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter12 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter11 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter10 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter9 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter8 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter7 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter6 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmCenter5 As System.Windows.Forms.TextBox

End Class
