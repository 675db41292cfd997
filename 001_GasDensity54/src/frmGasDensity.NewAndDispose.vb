' Builds the gas-density form, registering a default instance the first time one is needed, and
' releases its designer components on disposal. The declared controls cover a user gas name and
' molecular-weight entry group, a delete-confirmation group, and thirteen numbered dry-rate boxes
' plus a total box.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmGasDensity
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		' Only the first qualifying instance becomes the default, and later instances leave the
		' shared field unchanged.
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				' If the entry-point lookup throws, for example when the executing assembly has no
				' entry point, the exception is discarded and the form is still built without
				' becoming the default.
				Try 
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Managed components are disposed only on an explicit Dispose call, not when this runs
		' from the finalizer.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	
	''' <summary>
	''' WithEvents lets handler methods bind to these controls through Handles clauses.
	''' </summary>
	Public WithEvents txtUserGasName As System.Windows.Forms.TextBox
	Public WithEvents btnUserGasOK As System.Windows.Forms.Button
	Public WithEvents btnUserGasCancel As System.Windows.Forms.Button
	Public WithEvents mskUserGasMW As System.Windows.Forms.TextBox
	Public WithEvents lblGasName As System.Windows.Forms.Label
	Public WithEvents lblMolWeight As System.Windows.Forms.Label
	Public WithEvents fraUGas As System.Windows.Forms.GroupBox
	Public WithEvents btnDelCancel As System.Windows.Forms.Button
	Public WithEvents btnDelOK As System.Windows.Forms.Button
	Public WithEvents lblDelete As System.Windows.Forms.Label
	Public WithEvents fraDelete As System.Windows.Forms.GroupBox
	Public WithEvents txtTotalDryRate As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate0 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate1 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate2 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate3 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate4 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate5 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate6 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate7 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate8 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate9 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate10 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate11 As System.Windows.Forms.TextBox
	Public WithEvents txtDryRate12 As System.Windows.Forms.TextBox
#End Region 
End Class
