Partial Class frmGasDensity
    Inherits System.Windows.Forms.Form

    Public WithEvents txtDryRate13 As System.Windows.Forms.TextBox
    Public WithEvents txtDryRate14 As System.Windows.Forms.TextBox
    Public WithEvents txtDryRate15 As System.Windows.Forms.TextBox
    Public WithEvents txtDryRate16 As System.Windows.Forms.TextBox
    Public WithEvents txtDryRate17 As System.Windows.Forms.TextBox
    Public WithEvents txtDryRate18 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac0 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac1 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac2 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac3 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac4 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac5 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac6 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac7 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac8 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac9 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac10 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac11 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac12 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac13 As System.Windows.Forms.TextBox
End Class
