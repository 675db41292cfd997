Partial Class frmTrayHPTResults
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
        InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
    Public WithEvents cmdWClose As System.Windows.Forms.Button
    Public WithEvents txtTitleBar As System.Windows.Forms.TextBox
    Public WithEvents fraWarn As System.Windows.Forms.GroupBox
    Public WithEvents lblHPT5 As System.Windows.Forms.Label
    Public WithEvents lblHPT4 As System.Windows.Forms.Label
    Public WithEvents lblHPT3 As System.Windows.Forms.Label
    Public WithEvents lblHPT2 As System.Windows.Forms.Label
    Public WithEvents lblHPT1 As System.Windows.Forms.Label
    Public WithEvents lblHPT0 As System.Windows.Forms.Label
    Public WithEvents fraHPT As System.Windows.Forms.Panel
    Public WithEvents txtPressureDropAbs4 As System.Windows.Forms.TextBox
    Public WithEvents txtPressureDropAbs3 As System.Windows.Forms.TextBox
    Public WithEvents txtPressureDropAbs2 As System.Windows.Forms.TextBox
    Public WithEvents txtPressureDropAbs1 As System.Windows.Forms.TextBox
    Public WithEvents txtPressureDropAbs0 As System.Windows.Forms.TextBox
    Public WithEvents txtPressureDrop4 As System.Windows.Forms.TextBox
    Public WithEvents txtPressureDrop3 As System.Windows.Forms.TextBox
    Public WithEvents txtPressureDrop2 As System.Windows.Forms.TextBox
    Public WithEvents txtPressureDrop1 As System.Windows.Forms.TextBox
    Public WithEvents txtPressureDrop0 As System.Windows.Forms.TextBox
    Public WithEvents txtCapacity4 As System.Windows.Forms.TextBox
    Public WithEvents txtCapacity3 As System.Windows.Forms.TextBox
    Public WithEvents txtCapacity2 As System.Windows.Forms.TextBox
    Public WithEvents txtCapacity1 As System.Windows.Forms.TextBox
    Public WithEvents txtCapacity0 As System.Windows.Forms.TextBox
    Public WithEvents _lblLineName_27 As System.Windows.Forms.Label
    Public WithEvents _lblLineName_26 As System.Windows.Forms.Label
    Public WithEvents lblMinRates As System.Windows.Forms.Label
    Public WithEvents _lblUnits_21 As System.Windows.Forms.Label
    Public WithEvents _lblLineName_25 As System.Windows.Forms.Label
    Public WithEvents _lblUnits_20 As System.Windows.Forms.Label
    Public WithEvents _lblLineName_24 As System.Windows.Forms.Label
    Public WithEvents fraHiCapResults As System.Windows.Forms.GroupBox
    Public WithEvents btnRegimes As System.Windows.Forms.Button
    Public WithEvents cmdPrintRep As System.Windows.Forms.Button
    Public WithEvents txtTrayNumber0 As System.Windows.Forms.TextBox
    Public WithEvents txtDescription0 As System.Windows.Forms.TextBox
    Public WithEvents txtZoneName0 As System.Windows.Forms.TextBox
    Public WithEvents btnWarning0 As System.Windows.Forms.Button
    Public WithEvents lblColumnID0 As System.Windows.Forms.Label
    Public WithEvents pnlLoad0 As System.Windows.Forms.Panel
    Public WithEvents txtTrayNumber1 As System.Windows.Forms.TextBox
    Public WithEvents txtDescription1 As System.Windows.Forms.TextBox
    Public WithEvents txtZoneName1 As System.Windows.Forms.TextBox
    Public WithEvents btnWarning1 As System.Windows.Forms.Button
    Public WithEvents lblColumnID1 As System.Windows.Forms.Label
    Public WithEvents pnlLoad1 As System.Windows.Forms.Panel
    Public WithEvents txtTrayNumber2 As System.Windows.Forms.TextBox
#End Region
End Class
