''' <summary>
''' The name under which the program's main module creates the tower sketch.
''' </summary>
Public Class frmTwr
    Inherits TowerForm
End Class

Partial Public Class TowerForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' The numbered control sets of the sketch: name prefix, first and last number and kind
    ''' (L label, P picture, B button).
    ''' </summary>
    Private Shared ReadOnly strarControlSets() As String = {"lblTower:0:30:L", "picSpace:0:30:P", "btnMainSelection:0:23:B", _
        "lblLiqFeed:0:6:L", "lblVapFeed:0:5:L", "lblLiqProduct:0:7:L", "lblVapProduct:0:7:L", "picLeftArrow:0:7:P", _
        "picRightArrow:0:13:P", "picRefluxArrow:0:12:P", "picStripper:0:9:P", "picStripperArrows:0:9:P", _
        "picStripperPumpArrow:0:5:P", "picPump:0:5:P", "picPumpVFeedLProduct:0:4:P", "picPumpLProduct:0:6:P", _
        "picFeedSection:0:4:P", "picQ:1:4:P", "PictureQ:0:0:P", "SectionPicture:3:3:P", "SectionPicture:9:11:P", _
        "SectionPicture:37:39:P", "BottomPicture::0:P", "lbl:3:5:L", "lbl:8:8:L", "lbl:12:12:L", "lbl:14:14:L", _
        "lbl:19:19:L", "lbl:21:21:L", "lbl:29:29:L", "lbl:32:32:L", "lbl:40:40:L", "lbl:48:48:L"}

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim strarSet() As String
        Dim intI As Short
        Dim ctlNew As Control
        Me._components = New System.ComponentModel.Container()
        Me.ToolTip1 = New ToolTip(Me._components)
        Me.TowerGroup = New GroupBox With {.Location = New Point(8, 8), .Size = New Size(560, 604)}
        Me.SuspendLayout()
        For Each strSet As String In strarControlSets
            strarSet = Split(strSet, ":")
            For intI = Val(strarSet(1)) To CShort(strarSet(2))
                Select Case strarSet(3)
                    Case "L"
                        ctlNew = New Label With {.AutoSize = False, .Size = New Size(120, 14)}
                    Case "B"
                        ctlNew = New Button With {.Size = New Size(32, 23), .Text = CStr(intI + 1), .Tag = intI + 1}
                        AddHandler ctlNew.Click, AddressOf RaisePickSection
                    Case Else
                        ctlNew = New PictureBox With {.Size = New Size(26, 8), .BackColor = Color.SteelBlue}
                End Select
                ctlNew.Name = strarSet(0) & IIf(strarSet(1) = "", "", CStr(intI))
                ctlNew.Visible = False
                GetType(TowerForm).GetProperty(ctlNew.Name).SetValue(Me, ctlNew, Nothing)
                Me.TowerGroup.Controls.Add(ctlNew)
            Next
        Next
        For intI = 0 To 30
            AddHandler Ctl("lblTower" & intI).MouseUp, AddressOf SelectSection
        Next
        Me.lblStrip = New Label With {.Text = "Side strippers", .Location = New Point(470, 14), .AutoSize = True, .Visible = False}
        Me.TowerGroup.Controls.Add(Me.lblStrip)

        Me.Label1 = New Label With {.Text = "Sections", .Location = New Point(580, 14), .AutoSize = True, .Font = New Font(Me.Font, FontStyle.Bold)}
        Me.lblClick = New Label With {.Text = "Click a section to select it, right-click it for the options, or pick it with its number button.", .Location = New Point(580, 34), .Size = New Size(200, 56)}
        Me.lblH1 = New Label With {.Location = New Point(580, 94), .Size = New Size(200, 30)}
        Me.fraSave = New Panel With {.Location = New Point(580, 130), .Size = New Size(200, 76), .BorderStyle = BorderStyle.FixedSingle, .Visible = False}
        Me.lblSaveTower = New Label With {.Text = "Save the section as", .Location = New Point(6, 4), .AutoSize = True}
        Me.optTray = New RadioButton With {.Text = "Trays", .Location = New Point(10, 24), .AutoSize = True}
        Me.optPack = New RadioButton With {.Text = "Packing", .Location = New Point(10, 46), .AutoSize = True}
        Me.fraSave.Controls.AddRange(New Control() {Me.lblSaveTower, Me.optTray, Me.optPack})
        Me.cboCutNames = New ComboBox With {.Location = New Point(580, 250), .Size = New Size(200, 21), .DropDownStyle = ComboBoxStyle.DropDownList, .Visible = False}
        Me.cmdCuts = New Button With {.Text = "Cuts", .Location = New Point(580, 220), .Size = New Size(96, 24)}
        Me.cmdExport = New Button With {.Text = "Export", .Location = New Point(580, 540), .Size = New Size(96, 28)}
        Me.cmdOK = New Button With {.Text = "OK", .Location = New Point(684, 540), .Size = New Size(96, 28)}
        Me.fraNewSection = New Panel With {.Location = New Point(580, 290), .Size = New Size(200, 110), .BorderStyle = BorderStyle.FixedSingle, .Visible = False}
        Me.lblNewSection = New Label With {.Text = "Divide the section", .Location = New Point(6, 4), .AutoSize = True}
        Me.Label2 = New Label With {.Text = "Trays in the upper part", .Location = New Point(6, 28), .AutoSize = True}
        Me.cboUTrays = New ComboBox With {.Location = New Point(6, 46), .Size = New Size(80, 21), .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.cmdAddSectionOK = New Button With {.Text = "OK", .Location = New Point(6, 76), .Size = New Size(80, 24)}
        Me.cmdAddSectionCancel = New Button With {.Text = "Cancel", .Location = New Point(100, 76), .Size = New Size(80, 24)}
        Me.fraNewSection.Controls.AddRange(New Control() {Me.lblNewSection, Me.Label2, Me.cboUTrays, Me.cmdAddSectionOK, Me.cmdAddSectionCancel})

        Me.cmnuAddSection = New MenuItem("Divide section")
        Me.cmnuJoinLine = New MenuItem("-")
        Me.cmnuJoinUp = New MenuItem("Join to the section above")
        Me.cmnuJoinDown = New MenuItem("Join to the section below")
        Me.cmnuRefluxLine = New MenuItem("-")
        Me.cmnuReflux = New MenuItem("Reflux")
        Me.ActionMenuItem = New MenuItem("Load section")
        Me.cmnuOption = New ContextMenu(New MenuItem() {Me.cmnuAddSection, Me.ActionMenuItem, Me.cmnuJoinLine, Me.cmnuJoinUp, Me.cmnuJoinDown, Me.cmnuRefluxLine, Me.cmnuReflux})
        Me.StripContextMenu = New ContextMenu()

        Me.Controls.AddRange(New Control() {Me.TowerGroup, Me.Label1, Me.lblClick, Me.lblH1, Me.fraSave, Me.cmdCuts, Me.cboCutNames, Me.fraNewSection, Me.cmdExport, Me.cmdOK})
        Me.ClientSize = New Size(790, 620)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Name = "TowerForm"
        Me.Text = "Simulation tower"
        Me.ResumeLayout(False)
    End Sub
#End Region

    ''' <summary>
    ''' One control of the sketch by its name, such as lblTower3.
    ''' </summary>
    Private Function Ctl(ByVal strName As String) As Control
        ' The name must be that of a public property of TowerForm holding a control; GetProperty
        ' finds no other kind, and for a name it does not find it returns Nothing, so the GetValue
        ' call then throws.
        Return CType(GetType(TowerForm).GetProperty(strName).GetValue(Me, Nothing), Control)
    End Function

    ''' <summary>
    ''' Places a control of the sketch and shows it with its text and tooltip.
    ''' </summary>
    Private Sub PlaceControl(ByVal strName As String, ByVal intLeft As Integer, ByVal intTop As Integer, Optional ByVal strText As String = Nothing)
        Dim ctlPlaced As Control = Ctl(strName)
        ctlPlaced.Location = New Point(intLeft, intTop)
        ' Only labels take the text as their caption; pictures and the number buttons keep their
        ' own look and get the text only as a tooltip.
        If Not strText Is Nothing Then
            If TypeOf ctlPlaced Is Label Then ctlPlaced.Text = strText
            Me.ToolTip1.SetToolTip(ctlPlaced, strText)
        End If
        ' Nothing here sizes the control, so it keeps its size from InitializeComponent unless the
        ' caller resizes it afterwards, as DrawTower does for section blocks and strippers.
        ctlPlaced.Visible = True
    End Sub

#Region " Drawing "
    ''' <summary>
    ''' Draws tower intTwrIndex of the case: one block per section, as tall as its trays, with
    ''' its number button, its feeds on the left, its products on the right, pumparound and heat
    ''' marks, the reflux arrow and the side strippers.
    ''' </summary>
    Public Sub DrawTower(ByVal sc As SimCase, ByVal intTwrIndex As Short)
        Dim twr As MainTwr = sc(intTwrIndex)
        Dim intSect, intTop, intHeight, intTotal, intNumSect As Integer
        Dim intLiqFeed, intVapFeed, intLiqProd, intVapProd, intLeftArrow, intRightArrow, intPump, intQ As Integer
        Dim dblScale As Double

        ' Every control of the previous drawing is hidden first, lblStrip included, so only what
        ' this call places stays visible.
        For Each ctlOld As Control In Me.TowerGroup.Controls
            ctlOld.Visible = False
        Next
        ' Here _currentSectionIndex holds the tower index and _currentTrayIndex the selected
        ' section number; the handlers pass both to the owner in every event.
        _currentSectionIndex = intTwrIndex
        ' A selected section beyond the new tower's section count falls back to 0, meaning no
        ' selection.
        If _currentTrayIndex > twr.NumberOfSections Then _currentTrayIndex = 0
        Me.TowerGroup.Text = twr.TwrName & "  " & twr.TwrType
        cmnuReflux.Checked = twr.isReflux
        ' Only the 31 block labels lblTower0 to lblTower30 exist, so a tower with more sections is
        ' drawn only down to its 31st.
        intNumSect = Math.Min(twr.NumberOfSections, 31)
        For intSect = 1 To intNumSect
            intTotal = intTotal + twr.SectD(intSect).intLastTray - twr.SectD(intSect).intFirstTray + 1
        Next
        ' Each block gets 18 pixels plus a share of the rest of the 560-pixel height in proportion
        ' to its trays. For sections of 10, 20 and 30 trays the scale is (560 - 54) / 60 = 8.43,
        ' giving heights 102, 187 and 271, which sum to 560. With no trays the scale stays 0 and
        ' each block is 18 high.
        If intTotal > 0 Then dblScale = (560 - 18 * intNumSect) / intTotal
        intTop = 24
        If twr.isReflux Then PlaceControl("picRefluxArrow0", 270, 16, "Reflux")
        For intSect = 1 To intNumSect
            With twr.SectD(intSect)
                intHeight = 18 + CInt(dblScale * (.intLastTray - .intFirstTray + 1))
                PlaceControl("lblTower" & intSect - 1, 168, intTop, "Trays " & .intFirstTray & " - " & .intLastTray)
                With CType(Ctl("lblTower" & intSect - 1), Label)
                    .Size = New Size(100, intHeight - 2)
                    .Tag = intSect
                    .BackColor = IIf(intSect = _currentTrayIndex, Color.SteelBlue, Color.LightSteelBlue)
                    .BorderStyle = BorderStyle.FixedSingle
                    .TextAlign = ContentAlignment.MiddleCenter
                End With
                ' Only 24 number buttons exist, so sections after the 24th cannot be picked by
                ' button; the 23-pixel button sits near the block's middle.
                If intSect <= 24 Then PlaceControl("btnMainSelection" & intSect - 1, 430, intTop + intHeight \ 2 - 10)
                ' Each count limit is the last index of its control set; feeds share one
                ' left-arrow set of 8 and products one right-arrow set of 14. Liquid feeds and
                ' vapour products sit at the block's top, vapour feeds and liquid products 16
                ' pixels above its bottom.
                If .isLiqFeed And intLiqFeed <= 6 Then
                    PlaceControl("lblLiqFeed" & intLiqFeed, 8, intTop, Trim(.LiqFeedName & " " & .Feed2Name))
                    intLiqFeed = intLiqFeed + 1
                    If intLeftArrow <= 7 Then PlaceControl("picLeftArrow" & intLeftArrow, 138, intTop + 3) : intLeftArrow = intLeftArrow + 1
                End If
                If .isVapFeed And intVapFeed <= 5 Then
                    PlaceControl("lblVapFeed" & intVapFeed, 8, intTop + intHeight - 16, .VapFeedName)
                    intVapFeed = intVapFeed + 1
                    If intLeftArrow <= 7 Then PlaceControl("picLeftArrow" & intLeftArrow, 138, intTop + intHeight - 13) : intLeftArrow = intLeftArrow + 1
                End If
                If .isVapProduct And intVapProd <= 7 Then
                    PlaceControl("lblVapProduct" & intVapProd, 302, intTop, .VapProductName)
                    intVapProd = intVapProd + 1
                    If intRightArrow <= 13 Then PlaceControl("picRightArrow" & intRightArrow, 272, intTop + 3) : intRightArrow = intRightArrow + 1
                End If
                If .isLiqProduct And intLiqProd <= 7 Then
                    PlaceControl("lblLiqProduct" & intLiqProd, 302, intTop + intHeight - 16, Trim(.LiqProductName & " " & .StripProdName))
                    intLiqProd = intLiqProd + 1
                    If intRightArrow <= 13 Then PlaceControl("picRightArrow" & intRightArrow, 272, intTop + intHeight - 13) : intRightArrow = intRightArrow + 1
                End If
                If (.isPumparoundOut Or .isPumparoundIn) And intPump <= 5 Then
                    PlaceControl("picPump" & intPump, 272, intTop + intHeight \ 2 - 4, "Pumparound")
                    intPump = intPump + 1
                End If
                If .isHeatStream And intQ <= 4 Then
                    ' The first heat mark uses PictureQ0 and later ones picQ1 to picQ4, five in
                    ' all.
                    PlaceControl(IIf(intQ = 0, "PictureQ0", "picQ" & intQ), 138, intTop + intHeight \ 2 - 4, "Q")
                    intQ = intQ + 1
                End If
            End With
            intTop = intTop + intHeight
        Next
        ' Up to ten strippers are stacked 56 pixels apart, each picture 50 high, with its name and
        ' tray count only as a tooltip.
        For intSect = 1 To Math.Min(twr.NumberOfStrippers, 10)
            If intSect = 1 Then Me.lblStrip.Visible = True
            PlaceControl("picStripper" & intSect - 1, 480, 40 + (intSect - 1) * 56, twr(intSect).TwrName & ": " & twr(intSect).NumberOfTrays & " trays")
            Ctl("picStripper" & intSect - 1).Size = New Size(30, 50)
        Next
        ' The save panel shows only while a section is selected.
        Me.fraSave.Visible = _currentTrayIndex > 0
    End Sub
#End Region

#Region " Control handlers "
    ''' <summary>
    ''' A click on a section block selects it; the right button then asks the owner which options
    ''' apply to it and opens the section menu. ModifyOptions always carries the reflux that the
    ''' form shows, which the owner keeps on the tower.
    ''' </summary>
    Private Sub SelectSection(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim isJoinUp, isJoinDown, isDivide As Boolean
        ' The reflux passed in starts as the shown one, so a handler that leaves it alone keeps
        ' it; the three option flags start False and stay so unless a handler sets them.
        Dim isReflux As Boolean = cmnuReflux.Checked
        For intI As Short = 0 To 30
            Ctl("lblTower" & intI).BackColor = Color.LightSteelBlue
        Next
        sender.BackColor = Color.SteelBlue
        ' The Tag is the section number that DrawTower gives each block.
        _currentTrayIndex = CShort(sender.Tag)
        If e.Button = MouseButtons.Right Then
            RaiseEvent ModifyOptions(_currentSectionIndex, _currentTrayIndex, isJoinUp, isJoinDown, isDivide, isReflux)
            cmnuJoinUp.Enabled = isJoinUp
            cmnuJoinDown.Enabled = isJoinDown
            cmnuAddSection.Enabled = isDivide
            cmnuReflux.Checked = isReflux
            ' The menu opens at the click point, relative to the clicked block.
            cmnuOption.Show(CType(sender, Control), New Point(e.X, e.Y))
        End If
    End Sub

    ''' <summary>
    ''' A section's number button picks it: the section is selected and the owner loads it.
    ''' </summary>
    Private Sub RaisePickSection(ByVal sender As Object, ByVal e As EventArgs)
        ' A button's Tag is its section number, one more than its block label's index; the made-up
        ' left click selects the block without opening the menu.
        SelectSection(Ctl("lblTower" & CShort(sender.Tag) - 1), New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Me.fraSave.Visible = True
        RaiseEvent LoadSection(_currentSectionIndex, _currentTrayIndex)
    End Sub

    ''' <summary>
    ''' Opens the divide panel with the choice of trays that can stay in the upper part.
    ''' </summary>
    Private Sub cmnuAddSection_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuAddSection.Click
        Dim intTrays, intI As Short
        ' The owner returns the section's tray count by reference; choices run from 1 to one less,
        ' so each part keeps at least one tray, and a one-tray section leaves the list empty with
        ' nothing selected.
        RaiseEvent GetTraysInSection(_currentSectionIndex, _currentTrayIndex, intTrays)
        Me.cboUTrays.Items.Clear()
        For intI = 1 To intTrays - 1
            Me.cboUTrays.Items.Add(CStr(intI))
        Next
        If Me.cboUTrays.Items.Count > 0 Then Me.cboUTrays.SelectedIndex = 0
        Me.fraNewSection.Visible = True
    End Sub

    Private Sub cmdAddSectionCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAddSectionCancel.Click
        ' Closing the panel changes nothing in the tower.
        Me.fraNewSection.Visible = False
    End Sub

    ''' <summary>
    ''' Turns the tower's reflux on or off through the owner and has the tower shown again.
    ''' </summary>
    Private Sub cmnuReflux_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmnuReflux.Click
        Dim isJoinUp, isJoinDown, isDivide As Boolean
        ' The opposite of the shown state is proposed; the owner may change it through the
        ' reference, and the check mark follows what comes back.
        Dim isReflux As Boolean = Not cmnuReflux.Checked
        RaiseEvent ModifyOptions(_currentSectionIndex, _currentTrayIndex, isJoinUp, isJoinDown, isDivide, isReflux)
        cmnuReflux.Checked = isReflux
        ' The redraw sets the check again from the tower's own reflux flag in DrawTower.
        RaiseEvent ShowTower(_currentSectionIndex)
    End Sub

    ''' <summary>
    ''' Shows or hides the cut list; the owner fills it when it opens.
    ''' </summary>
    Private Sub cmdCuts_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCuts.Click
        Me.cboCutNames.Visible = Not Me.cboCutNames.Visible
        ' The owner is asked to fill the list only when it opens, not when it closes.
        If Me.cboCutNames.Visible Then RaiseEvent DisplayCuts(_currentSectionIndex)
    End Sub

    Private Sub cmdExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExport.Click
        RaiseEvent ExportSimTower(_currentSectionIndex)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        ' Hiding keeps the form and its selection alive for the owner to show again.
        Me.Hide()
    End Sub
#End Region
End Class
