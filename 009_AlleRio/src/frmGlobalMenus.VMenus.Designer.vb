Partial Class frmGlobalMenus
    Inherits System.Windows.Forms.Form

    Public WithEvents cmnuHA11 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuHA15 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuHA16 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV026 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA026 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV0 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV1 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV2 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV3 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV4 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV5 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV6 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV7 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV8 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV9 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV10 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV11 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV12 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV13 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV14 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV15 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV16 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV17 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV18 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV19 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV20 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV21 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV22 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV23 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV24 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV25 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV26 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV27 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV28 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV29 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuV30 As System.Windows.Forms.MenuItem

    Public WithEvents cmnuVA0 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA1 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA2 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA3 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA4 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA5 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA6 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA7 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA8 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA9 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA10 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA11 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVA12 As System.Windows.Forms.MenuItem

End Class
