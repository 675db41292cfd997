Option Strict Off
Option Explicit On

''' <summary>
''' The module's report window field; the reports themselves open in frmTelerikReportViewer.
''' </summary>
Public Class frmReportViewer
	Inherits System.Windows.Forms.Form
End Class
