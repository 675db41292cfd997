Partial Class frmEfficME
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents btnDes As System.Windows.Forms.Button
	Public WithEvents fraHeader As System.Windows.Forms.GroupBox
	Public WithEvents txtTower As System.Windows.Forms.Label
	Public WithEvents txtCase As System.Windows.Forms.Label
	Public WithEvents txtUserID As System.Windows.Forms.Label
	Public WithEvents txtDate As System.Windows.Forms.Label
	Public WithEvents txtCustomer As System.Windows.Forms.Label
	Public WithEvents txtRevision As System.Windows.Forms.Label
	Public WithEvents txtQuote As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents _Label4_2 As System.Windows.Forms.Label
	Public WithEvents _Label4_5 As System.Windows.Forms.Label
	Public WithEvents _Label4_3 As System.Windows.Forms.Label
	Public WithEvents _Label4_0 As System.Windows.Forms.Label
	Public WithEvents _Label4_4 As System.Windows.Forms.Label
	Public WithEvents _Label4_1 As System.Windows.Forms.Label
	Public WithEvents btnGraph As System.Windows.Forms.Button
	Public WithEvents fraGraphs As System.Windows.Forms.GroupBox
	Public WithEvents optCombinedMinMax As System.Windows.Forms.RadioButton
	Public WithEvents optCombinedZones As System.Windows.Forms.RadioButton
	Public WithEvents optParametric As System.Windows.Forms.RadioButton
	Public WithEvents optEfficiency As System.Windows.Forms.RadioButton
	Public WithEvents btnExitGraph As System.Windows.Forms.Button
	Public WithEvents btnOKGraph As System.Windows.Forms.Button
	Public WithEvents lblGraphType As System.Windows.Forms.Label
	Public WithEvents txtGraphTitle As System.Windows.Forms.TextBox
	Public WithEvents lblGraphTitle As System.Windows.Forms.Label
	Public WithEvents fraGraphLimits As System.Windows.Forms.GroupBox
	Public WithEvents txtMinY As System.Windows.Forms.TextBox
	Public WithEvents txtMaxX As System.Windows.Forms.TextBox
	Public WithEvents lblPct2 As System.Windows.Forms.Label
	Public WithEvents lblGraph2 As System.Windows.Forms.Label
	Public WithEvents lblPartSize As System.Windows.Forms.Label
	Public WithEvents _lblLabel1_38 As System.Windows.Forms.Label
	Public WithEvents pnlHeader As System.Windows.Forms.Panel
	Public WithEvents lblCaseNameP As System.Windows.Forms.Label
	Public WithEvents lblPLM As System.Windows.Forms.Label
	Public WithEvents lblVesselName As System.Windows.Forms.Label
	Public WithEvents lblDocument As System.Windows.Forms.Label
	Public WithEvents Label47 As System.Windows.Forms.Label
	Public WithEvents lblUserIDP As System.Windows.Forms.Label
	Public WithEvents lblCustomerP As System.Windows.Forms.Label
	Public WithEvents lblFolder As System.Windows.Forms.Label
	Public WithEvents Label51 As System.Windows.Forms.Label
	Public WithEvents Label52 As System.Windows.Forms.Label
	Public WithEvents Label54 As System.Windows.Forms.Label
	Public WithEvents Label55 As System.Windows.Forms.Label
	Public WithEvents Label56 As System.Windows.Forms.Label
	Public WithEvents txtGraphPoints As System.Windows.Forms.TextBox
	Public WithEvents lblGraph3 As System.Windows.Forms.Label
	Public WithEvents btnMin As System.Windows.Forms.Button

#End Region 
End Class
