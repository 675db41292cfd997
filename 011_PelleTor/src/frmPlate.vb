''' <summary>
''' A plate dialog that decides nothing itself and reports user actions to its owner through events.
''' The OK button and closing the form raise ClosePlateForm with True, and the remove button raises
''' it with False. The open-area box raises UpdateOpenArea only when focused while
''' cboPctOpenAreaMustLoad is set.
''' </summary>
Public Class frmPlate

    Private imperialUnit As AlleRio.UtType
    Public Event ClosePlateForm(ByVal isRemoved As Boolean)

    Private cboPctOpenAreaMustLoad As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub cmdPlateOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlateOK.Click
        RaiseEvent ClosePlateForm(True)
    End Sub

    Private Sub txtPctOpenArea_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPctOpenArea.GotFocus
        If Not cboPctOpenAreaMustLoad Then
            Exit Sub
        End If
        ' Val reads the leading number, so "12.5%" gives 12.5 and non-numeric text gives 0.
        RaiseEvent UpdateOpenArea(Val(txtPctOpenArea.Text))
        ' Clearing the flag after raising keeps later focus changes from raising the event again.
        cboPctOpenAreaMustLoad = False
    End Sub

    Public Event UpdateOpenArea(ByVal PctOpenArea As Double)

    Private Sub cboPctOpenArea_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPctOpenArea.GotFocus
        cboPctOpenArea.BringToFront()
    End Sub

    Private Sub cmdRemovePlate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemovePlate.Click
        RaiseEvent ClosePlateForm(False)
    End Sub

    Private Sub frmPlate_FormClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.FormClosing
        ' Closing through the window sends the same True value as OK, so the owner treats both
        ' alike.
        RaiseEvent ClosePlateForm(True)
    End Sub

End Class
