Option Strict Off
Option Explicit On

''' <summary>
''' Help › Technical Assistance.
''' </summary>
Friend Class frmAssist
	Inherits System.Windows.Forms.Form

	Public WithEvents lblAssist As Label
	Public WithEvents cmdOK As Button

	Public Sub New()
		MyBase.New()
		' This fixed sentence is the only text the form shows; nothing else in this class changes
		' it.
		Me.lblAssist = New Label With {.Text = "For technical assistance please contact your regional sales office.", .Location = New Point(16, 16), .Size = New Size(328, 48)}
		Me.cmdOK = New Button With {.Text = "OK", .Location = New Point(264, 72), .Size = New Size(80, 26)}
		Me.Controls.AddRange(New Control() {Me.lblAssist, Me.cmdOK})
		' Enter presses OK.
		Me.AcceptButton = Me.cmdOK
		Me.ClientSize = New Size(360, 110)
		Me.FormBorderStyle = FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.StartPosition = FormStartPosition.CenterScreen
		Me.Text = "Technical Assistance"
	End Sub

	Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
		' A form shown with ShowDialog is only hidden by Close and the caller still has to dispose
		' it; a form shown with Show is disposed here.
		Me.Close()
	End Sub
End Class
