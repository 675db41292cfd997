Option Strict Off
Option Explicit On

Namespace KGTMeshMain54
''' <summary>
''' The mesh-pad screen of one zone: its design (mesh style, chevron) and results, with buttons for
''' the chevron menus, the efficiency screen, the feed inlet and the report. The form does no work:
''' every action goes to the owning MeshSupport as an event.
''' </summary>
Public Class frmMesh
    Inherits System.Windows.Forms.Form

    Public WithEvents lblZone As Label
    Public WithEvents lblStyle As Label
    Public WithEvents nudMeshStyle As NumericUpDown
    Public WithEvents lblDevice As Label
    Public WithEvents cmdDevice As Button
    Public WithEvents cmdSize As Button
    Public WithEvents txtResults As TextBox
    Public WithEvents cmdEfficiency As Button
    Public WithEvents cmdFeed As Button
    Public WithEvents cmdPreview As Button
    Public WithEvents cmdPrint As Button
    Public WithEvents cmdExit As Button

    Public Event MeshStyleChange(ByVal intStyle As Short)
    Public Event ChooseDevice()
    Public Event ChooseSize()
    Public Event ShowEfficiency()
    Public Event ShowFeed()
    Public Event PrintMesh(ByVal isPreview As Boolean)
    ''' <summary>
    ''' False from the Exit button, True when the window is closing.
    ''' </summary>
    Public Event ExitMesh(ByVal isClosed As Boolean)
    Public Event SetCursor(ByVal intIndex As Short)
    Public Event ActivateAreaCalc()

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Function Place(ByVal ctl As Control, ByVal strText As String, ByVal intX As Integer, ByVal intY As Integer, ByVal intW As Integer, ByVal intH As Integer) As Control
        ctl.Text = strText
        ctl.SetBounds(intX, intY, intW, intH)
        Controls.Add(ctl)
        Return ctl
    End Function

    Private Sub InitializeComponent()
        SuspendLayout()
        lblZone = Place(New Label, "", 8, 8, 520, 20)
        lblStyle = Place(New Label, "Mesh style", 8, 36, 90, 20)
        nudMeshStyle = Place(New NumericUpDown, "", 100, 34, 60, 22)
        nudMeshStyle.Maximum = 200
        lblDevice = Place(New Label, "", 170, 36, 180, 20)
        cmdDevice = Place(New Button, "Chevron...", 350, 32, 86, 26)
        cmdSize = Place(New Button, "Size...", 442, 32, 86, 26)
        txtResults = Place(New TextBox, "", 8, 66, 520, 230)
        txtResults.Multiline = True
        txtResults.ReadOnly = True
        cmdEfficiency = Place(New Button, "Efficiency", 8, 304, 100, 28)
        cmdPreview = Place(New Button, "Preview", 116, 304, 100, 28)
        cmdPrint = Place(New Button, "Print", 224, 304, 100, 28)
        cmdFeed = Place(New Button, "Feed Inlet", 332, 304, 88, 28)
        cmdExit = Place(New Button, "Exit", 428, 304, 100, 28)
        ' The five zones' names, descriptions and area boxes, which the loadings hub finds by name.
        For i As Short = 0 To 4
            Place(New TextBox, "", 8 + i * 104, 340, 100, 22).Name = "txtZoneName" & i
            Place(New TextBox, "", 8 + i * 104, 366, 100, 22).Name = "txtDescription" & i
            With Place(New TextBox, "", 8 + i * 104, 392, 100, 22)
                .Name = "txtArea" & i
                .Tag = i
                AddHandler .Click, AddressOf txtArea_Click
            End With
        Next i
        Text = "Mesh Pad"
        ClientSize = New Size(536, 422)
        ResumeLayout()
    End Sub

    Private Sub nudMeshStyle_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudMeshStyle.ValueChanged
        RaiseEvent MeshStyleChange(CShort(nudMeshStyle.Value))
    End Sub

    Private Sub cmdDevice_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDevice.Click
        RaiseEvent ChooseDevice()
    End Sub

    Private Sub cmdSize_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSize.Click
        RaiseEvent ChooseSize()
    End Sub

    Private Sub cmdEfficiency_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEfficiency.Click
        RaiseEvent ShowEfficiency()
    End Sub

    Private Sub cmdFeed_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdFeed.Click
        RaiseEvent ShowFeed()
    End Sub

    Private Sub cmdPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPreview.Click
        RaiseEvent PrintMesh(True)
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrint.Click
        RaiseEvent PrintMesh(False)
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        RaiseEvent ExitMesh(False)
    End Sub

    ''' <summary>
    ''' A zone's area box opens the area calculator on that zone; the hub's AreaExit brings the
    ''' cursor back to the box.
    ''' </summary>
    Private Sub txtArea_Click(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent SetCursor(CShort(CType(sender, TextBox).Tag))
        RaiseEvent ActivateAreaCalc()
    End Sub

    ''' <summary>
    ''' The window's close box leaves the screen as Exit does: hidden, so the hub can still refresh it.
    ''' </summary>
    Private Sub frmMesh_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            RaiseEvent ExitMesh(False)
        Else
            RaiseEvent ExitMesh(True)
        End If
    End Sub
End Class

''' <summary>
''' The same screen in large fonts.
''' </summary>
Public Class frmMeshXL
    Inherits frmMesh

    Public Sub New()
        MyBase.New()
        Font = New Font(Font.FontFamily, Font.Size * 1.5F)
        Scale(New SizeF(1.5F, 1.5F))
    End Sub
End Class
End Namespace
