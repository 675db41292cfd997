Partial Class frmGlobalMenus
    Inherits System.Windows.Forms.Form

    Public WithEvents cmnuIntaloxUltraT As System.Windows.Forms.MenuItem
    Public WithEvents cmnuWireGauzeBX As System.Windows.Forms.MenuItem
    Public WithEvents cmnuWireGauzeAX As System.Windows.Forms.MenuItem
    Public WithEvents cmnuFPHC10 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuFPHC9 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuIntaloxUltraO As System.Windows.Forms.MenuItem
    Public WithEvents cmnuProfluxMain As System.Windows.Forms.MenuItem
    Public WithEvents cmnuProflux0 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuProflux1 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuDPVMain As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVane250 As System.Windows.Forms.MenuItem
    Public WithEvents cmnuVane350 As System.Windows.Forms.MenuItem
    Public WithEvents CmnuDPVanes As ContextMenuStrip
    Public WithEvents cmnuDPV0 As ToolStripMenuItem
    Public WithEvents cmnuDPV1 As ToolStripMenuItem
    Public WithEvents cmnuIntaloxUltraX As System.Windows.Forms.MenuItem
    Public WithEvents cmnuProflux2 As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuFPHC13 As MenuItem
    Public WithEvents cmnuWireGauzeBXHC As MenuItem
    Public WithEvents cmnuFPHC18 As MenuItem
    Public WithEvents cmnuFPHC19 As MenuItem
    Public WithEvents cmnuIntaloxUltraN As MenuItem
    Public WithEvents cmnuFP23 As MenuItem
End Class
