Partial Class frmGasDensity
    Inherits System.Windows.Forms.Form

    Public WithEvents txtWeightFrac14 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac15 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac16 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac17 As System.Windows.Forms.TextBox
    Public WithEvents txtWeightFrac18 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac0 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac1 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac2 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac3 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac4 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac5 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac6 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac7 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac8 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac9 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac10 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac11 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac12 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac13 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac14 As System.Windows.Forms.TextBox
End Class
