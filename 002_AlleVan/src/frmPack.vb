Option Strict Off
Option Explicit On

''' <summary>
''' The packing screen: the zones of the case in columns (name, description, tray/bed number and
''' the packing chosen), the packing type whose sizes the Size button lists, and the print
''' commands. The form does no work: its actions go to the loadings hub as events.
''' </summary>
Public Class frmPack
    Inherits System.Windows.Forms.Form

    Public WithEvents nudPackType As NumericUpDown
    Public WithEvents cmdSize As Button
    Public WithEvents cmdPrint As Button
    Public WithEvents mnuPrintPreview As MenuItem
    Public WithEvents mnuPrint As MenuItem

    ''' <summary>
    ''' Report 1 (packing), to the screen (isPreview) or to the printer.
    ''' </summary>
    Public Event ActivateReport(ByVal intModuleID As Short, ByVal isPreview As Boolean)
    ''' <summary>
    ''' The Size button: the sizes of packing type intPackType are to be listed.
    ''' </summary>
    Public Event ChooseSize(ByVal intPackType As Short)

    Public Sub New()
        MyBase.New()
        Dim strSets() As String = {"ZoneName", "Description", "TrayNumber", "Packing"}
        Dim txt As TextBox
        SuspendLayout()
        For k As Integer = 0 To 3
            For i As Integer = 0 To 4
                txt = New TextBox
                txt.Name = "txt" & strSets(k) & i
                txt.Tag = CStr(i)
                txt.ReadOnly = True
                txt.SetBounds(8 + i * 110, 8 + k * 28, 104, 22)
                Controls.Add(txt)
            Next i
        Next k
        nudPackType = New NumericUpDown
        nudPackType.Maximum = 24
        nudPackType.SetBounds(8, 124, 60, 22)
        cmdSize = New Button
        cmdSize.Text = "Size..."
        cmdSize.SetBounds(76, 122, 86, 26)
        cmdPrint = New Button
        cmdPrint.Text = "Print"
        cmdPrint.SetBounds(170, 122, 86, 26)
        Controls.AddRange(New Control() {nudPackType, cmdSize, cmdPrint})
        mnuPrintPreview = New MenuItem("Print Pre&view")
        mnuPrint = New MenuItem("&Print")
        Menu = New MainMenu(New MenuItem() {New MenuItem("&File", New MenuItem() {mnuPrintPreview, mnuPrint})})
        Text = "Packing"
        ClientSize = New Size(560, 160)
        ResumeLayout()
    End Sub

    Private Sub cmdSize_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSize.Click
        RaiseEvent ChooseSize(CShort(nudPackType.Value))
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrint.Click
        RaiseEvent ActivateReport(1, False)
    End Sub

    Private Sub mnuPrintPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrintPreview.Click
        RaiseEvent ActivateReport(1, True)
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrint.Click
        RaiseEvent ActivateReport(1, False)
    End Sub

    ''' <summary>
    ''' Closing only hides the screen; the hub keeps it for the case.
    ''' </summary>
    Private Sub frmPack_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Hide()
        End If
    End Sub
End Class

''' <summary>
''' The same screen in large fonts.
''' </summary>
Public Class frmPackXL
    Inherits frmPack

    Public Sub New()
        MyBase.New()
        Font = New Font(Font.FontFamily, Font.Size * 1.5F)
        Scale(New SizeF(1.5F, 1.5F))
    End Sub
End Class

''' <summary>
''' The packing efficiency screen the hub holds for the case.
''' </summary>
Public Class frmEffPack
    Inherits System.Windows.Forms.Form
End Class
