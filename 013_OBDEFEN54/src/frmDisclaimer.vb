Option Strict Off
Option Explicit On

''' <summary>
''' Help › License Agreement. The agreement's text is not part of the program's files, so the box
''' stays empty.
''' </summary>
Friend Class frmDisclaimer
	Inherits System.Windows.Forms.Form

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmDisclaimer
	Public Shared Property DefInstance() As frmDisclaimer
		Get
			' Builds a new form on first use, and again after the previous one was disposed,
			' because a disposed form cannot be shown again.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_vb6FormDefInstance = New frmDisclaimer()
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmDisclaimer)
			' Setting Nothing makes the next Get build a new form.
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region

	Public WithEvents txtLicense As TextBox
	Public WithEvents cmdOK As Button

	Public Sub New()
		MyBase.New()
		' Read-only and multiline with a vertical scroll bar; the constructor sets no Text, so the
		' box starts empty.
		Me.txtLicense = New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Location = New Point(12, 12), .Size = New Size(456, 300)}
		Me.cmdOK = New Button With {.Text = "OK", .Location = New Point(388, 322), .Size = New Size(80, 26)}
		Me.Controls.AddRange(New Control() {Me.txtLicense, Me.cmdOK})
		Me.AcceptButton = Me.cmdOK
		Me.ClientSize = New Size(480, 360)
		Me.FormBorderStyle = FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.StartPosition = FormStartPosition.CenterScreen
		Me.Text = "License Agreement"
	End Sub

	Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
		' A form shown with Show is disposed by Close, so the next DefInstance Get creates a fresh
		' one.
		Me.Close()
	End Sub
End Class
