Partial Class frmFeed
    Inherits System.Windows.Forms.Form

    Public WithEvents lblLiqOutMomentum1 As System.Windows.Forms.Label
    Public WithEvents lblVapOutMomentum1 As System.Windows.Forms.Label
    Public WithEvents lblVapOutMomentum4 As System.Windows.Forms.Label
    Public WithEvents lblLiqOutMomentum4 As System.Windows.Forms.Label
    Public WithEvents lblLiqOutMomentum0 As System.Windows.Forms.Label
    Public WithEvents lblVapOutMomentum0 As System.Windows.Forms.Label
    Public WithEvents lblInletMomUnit2 As System.Windows.Forms.Label
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents lblInletMomUnit1 As System.Windows.Forms.Label
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents btnKGDS3 As System.Windows.Forms.Button
    Public WithEvents btnKGDS2 As System.Windows.Forms.Button
    Public WithEvents btnKGDS1 As System.Windows.Forms.Button
    Public WithEvents btnKGDS0 As System.Windows.Forms.Button
    Public WithEvents btnKGDS4 As System.Windows.Forms.Button
    Public WithEvents btnYEV0 As System.Windows.Forms.Button
End Class
