' Declares the controls of a Windows Forms form as public fields of one part of the partial class
' frmGasDensity: labels, top-level menu items and a single text box. Nothing here creates, places
' or fills them. Because each is declared WithEvents, any method of the class can bind to their
' events with a Handles clause. Option Strict Off allows late binding and implicit narrowing
' conversions across the whole file, and importing System.Double lets its shared members be called
' without qualification.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports KGDensityLib_43.DensityClass
Imports KGUnitConversion43.UnitConversionClass
Imports System.Math
Imports System.Object
Imports System.Double

Partial Public Class frmGasDensity
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The eighteen lblGasName fields, numbered 0 to 17, are separate fields rather than an array,
    ''' so code cannot loop over them by index and must name each one.
    ''' </summary>
    Public WithEvents lblGasName17 As System.Windows.Forms.Label
    Public WithEvents lblGasName16 As System.Windows.Forms.Label
    Public WithEvents lblGasName15 As System.Windows.Forms.Label
    Public WithEvents lblGasName14 As System.Windows.Forms.Label
    Public WithEvents lblGasName13 As System.Windows.Forms.Label
    Public WithEvents lblGasName12 As System.Windows.Forms.Label
    Public WithEvents lblGasName11 As System.Windows.Forms.Label
    Public WithEvents lblGasName10 As System.Windows.Forms.Label
    Public WithEvents lblGasName9 As System.Windows.Forms.Label
    Public WithEvents lblGasName8 As System.Windows.Forms.Label
    Public WithEvents lblGasName7 As System.Windows.Forms.Label
    Public WithEvents lblGasName6 As System.Windows.Forms.Label
    Public WithEvents lblGasName5 As System.Windows.Forms.Label
    Public WithEvents lblGasName4 As System.Windows.Forms.Label
    Public WithEvents lblGasName3 As System.Windows.Forms.Label
    Public WithEvents lblGasName2 As System.Windows.Forms.Label
    Public WithEvents lblGasName1 As System.Windows.Forms.Label
    Public WithEvents lblGasName0 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Although named Shape1, this field is typed as a Label, so only Label members apply to it.
    ''' </summary>
    Public WithEvents Shape1 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblCalcModel As System.Windows.Forms.Label
    Public WithEvents lblPressUnit As System.Windows.Forms.Label
    Public WithEvents lblPressure As System.Windows.Forms.Label
    Public WithEvents lblTempUnit As System.Windows.Forms.Label
    Public WithEvents lblTemperature As System.Windows.Forms.Label
    Public WithEvents lblVVolUnit As System.Windows.Forms.Label
    Public WithEvents lblStdRateUnit As System.Windows.Forms.Label
    Public WithEvents lblVMassUnit As System.Windows.Forms.Label
    Public WithEvents lblHumidityUnit As System.Windows.Forms.Label
    Public WithEvents lblActRate As System.Windows.Forms.Label
    Public WithEvents lblStdRate As System.Windows.Forms.Label
    Public WithEvents lblMassRate As System.Windows.Forms.Label
    Public WithEvents lblHumidity As System.Windows.Forms.Label
    Public WithEvents lblMessage As System.Windows.Forms.Label
    ''' <summary>
    ''' Text1 is a Label, not a TextBox, so it shows text but does not accept typed input.
    ''' </summary>
    Public WithEvents Text1 As System.Windows.Forms.Label
    ''' <summary>
    ''' These are MenuItem objects, the Windows Forms type used with a MainMenu, not
    ''' ToolStripMenuItem.
    ''' </summary>
    Public WithEvents mnuFileMain As System.Windows.Forms.MenuItem
    Public WithEvents mnuUnitsMain As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelpMain As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' txtCompressFact is the only TextBox declared here, so it is the only control in this list
    ''' that accepts typed input.
    ''' </summary>
    Public WithEvents txtCompressFact As System.Windows.Forms.TextBox
    Public WithEvents lblCompressFact As System.Windows.Forms.Label
End Class
