Partial Class frmTrayDesignXL
    Inherits System.Windows.Forms.Form

    Public WithEvents txtDcmOffcenter42 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter41 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter40 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter39 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter38 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter37 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter36 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter35 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter34 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmOffcenter33 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide24 As System.Windows.Forms.TextBox
    Public WithEvents txtDcmSide23 As System.Windows.Forms.TextBox
    Public WithEvents lblCPanel As System.Windows.Forms.Label
    Public WithEvents lbl4Pass As System.Windows.Forms.Label
    Public WithEvents lbl3Pass As System.Windows.Forms.Label
    Friend WithEvents cei As System.Windows.Forms.MenuItem
    Friend WithEvents cej As System.Windows.Forms.MenuItem
    Friend WithEvents cek As System.Windows.Forms.MenuItem
    Friend WithEvents cel As System.Windows.Forms.MenuItem
    Friend WithEvents cem As System.Windows.Forms.MenuItem
    Friend WithEvents cen As System.Windows.Forms.MenuItem
    Public WithEvents lbl2pass As System.Windows.Forms.Label
End Class
