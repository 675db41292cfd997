Partial Class frmGasDensity
    Inherits System.Windows.Forms.Form

    Public WithEvents txtMoleFrac15 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac16 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac17 As System.Windows.Forms.TextBox
    Public WithEvents txtMoleFrac18 As System.Windows.Forms.TextBox
    Public WithEvents txtPressure As System.Windows.Forms.TextBox
    Public WithEvents txtTemperature As System.Windows.Forms.TextBox
    Public WithEvents txtStandardRate As System.Windows.Forms.TextBox
    Public WithEvents txtVolumeRate As System.Windows.Forms.TextBox
    Public WithEvents txtMassRate As System.Windows.Forms.TextBox
    Public WithEvents txtHumidity As System.Windows.Forms.TextBox
    Public WithEvents btnPrint As System.Windows.Forms.Button
    Public WithEvents lstGasNames As System.Windows.Forms.ListBox
    Public WithEvents mskGasName As System.Windows.Forms.TextBox
    Public WithEvents cboCalcModel As System.Windows.Forms.ComboBox
    Public WithEvents lblTotalWeightFraction As System.Windows.Forms.Label
    Public WithEvents lblTotalMoleFraction As System.Windows.Forms.Label
    Public WithEvents lblMolWeight0 As System.Windows.Forms.Label
    Public WithEvents lblMolWeight1 As System.Windows.Forms.Label
    Public WithEvents lblMolWeight2 As System.Windows.Forms.Label
    Public WithEvents lblMolWeight3 As System.Windows.Forms.Label
    Public WithEvents lblMolWeight4 As System.Windows.Forms.Label
    Public WithEvents lblMolWeight5 As System.Windows.Forms.Label
    Public WithEvents lblMolWeight6 As System.Windows.Forms.Label
    Public WithEvents lblMolWeight7 As System.Windows.Forms.Label
    Public WithEvents lblMolWeight8 As System.Windows.Forms.Label
    Public WithEvents lblMolWeight9 As System.Windows.Forms.Label
    Public WithEvents lblMolWeight10 As System.Windows.Forms.Label
    Public WithEvents lblMolWeight11 As System.Windows.Forms.Label
    Public WithEvents lblMolWeight12 As System.Windows.Forms.Label
    Public WithEvents lblMolWeight13 As System.Windows.Forms.Label
    Public WithEvents lblMolWeight14 As System.Windows.Forms.Label
    Public WithEvents lblMolWeight15 As System.Windows.Forms.Label
    Public WithEvents lblMolWeight16 As System.Windows.Forms.Label
    Public WithEvents lblMolWeight17 As System.Windows.Forms.Label
    Public WithEvents lblMolWeight18 As System.Windows.Forms.Label
    Public WithEvents lblTotalMolWt As System.Windows.Forms.Label
    Public WithEvents txtDensity As System.Windows.Forms.Label
    Public WithEvents lblOptName As System.Windows.Forms.Label
    Public WithEvents lblZone As System.Windows.Forms.Label
    Public WithEvents lblVDensUnit As System.Windows.Forms.Label
    Public WithEvents lblDensity As System.Windows.Forms.Label
    Public WithEvents lblGasName18 As System.Windows.Forms.Label
End Class
