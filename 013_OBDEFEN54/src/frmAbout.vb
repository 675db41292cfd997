Option Strict Off
Option Explicit On

''' <summary>
''' Help › About: the program, its version and the user it is set up for.
''' </summary>
Friend Class frmAbout
	Inherits System.Windows.Forms.Form

	Public WithEvents lblVersion As Label
	Public WithEvents cmdOK As Button

	Public Sub New()
		MyBase.New()
		' The constructor gives lblVersion a place and a size but no text, so the label stays
		' empty until its Text is set after the form is built.
		Me.lblVersion = New Label With {.Location = New Point(16, 16), .Size = New Size(328, 64)}
		Me.cmdOK = New Button With {.Text = "OK", .Location = New Point(264, 88), .Size = New Size(80, 26)}
		Me.Controls.AddRange(New Control() {Me.lblVersion, Me.cmdOK})
		' Enter presses OK, which closes the form.
		Me.AcceptButton = Me.cmdOK
		Me.ClientSize = New Size(360, 126)
		' FixedDialog with both boxes turned off keeps the window at the 360 by 126 client size
		' set above.
		Me.FormBorderStyle = FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.StartPosition = FormStartPosition.CenterScreen
		Me.Text = "About EVROVEL-TOWER® Software v 5.4"
	End Sub

	Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
		Me.Close()
	End Sub
End Class
