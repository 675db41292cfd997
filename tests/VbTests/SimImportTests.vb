Imports BrivaRix

''' <summary>
''' The tower view is driven without the program's main module: each test handles frmTwr's events
''' itself and checks the labels, the case and the values those events pass.
''' </summary>
Public Class SimImportTests

    ''' <summary>
    ''' A ten-tray tower in two sections, 1-6 fed with FEED and 7-10 giving BTMS. The liquid load
    ''' peaks on tray 3 and the vapour load on tray 4.
    ''' </summary>
    Private Shared Function TenTrayCase() As SimCase
        ' The arrays are zero-based, so tray intI reads element intI - 1.
        Dim dblarLiq() As Double = {100, 120, 150, 130, 110, 105, 140, 145, 150, 155}
        Dim dblarVap() As Double = {200, 210, 220, 240, 230, 215, 300, 310, 305, 290}
        Dim sc As New SimCase()
        sc.SetNewTower()
        With sc(1)
            .TwrName = "C1"
            For intI As Short = 1 To 10
                .SetNewTray()
                .TrayD(intI).BtmLiqLoad = dblarLiq(intI - 1)
                .TrayD(intI).BtmVapLoad = dblarVap(intI - 1)
            Next
            .NumberOfTrays = 10
            .SetNewSection()
            .SectD(1).intFirstTray = 1
            .SectD(1).intLastTray = 6
            .SectD(1).LiqFeedName = "FEED"
            .SetNewSection()
            .SectD(2).intFirstTray = 7
            .SectD(2).intLastTray = 10
            .SectD(2).LiqProductName = "BTMS"
        End With
        Return sc
    End Function

    <Fact>
    Public Sub TowerViewDividesJoinsPicksAndExportsASection()
        Dim sc As SimCase = TenTrayCase()
        Dim intPicked, intExported As Short
        Dim isTrays As Boolean = True
        Using f As New frmTwr()
            ' The test stands in for the program's main module, which owns the case.
            AddHandler f.ShowTower, Sub(t) f.DrawTower(sc, t)
            ' The tray count is returned through the ByRef argument. For section 1 it is 6 - 1 + 1
            ' = 6.
            AddHandler f.GetTraysInSection, Sub(t As Short, s As Short, ByRef n As Short) n = sc(t).SectD(s).intLastTray - sc(t).SectD(s).intFirstTray + 1
            AddHandler f.DivideSection, Sub(t, s, n) sc(t).DivideSection(s, n)
            AddHandler f.JoinSections, Sub(t, s) sc(t).JoinSections(s)
            AddHandler f.LoadSection, Sub(t, s) intPicked = s
            AddHandler f.SetTowerSave, Sub(t, isT) isTrays = isT
            AddHandler f.ExportSimTower, Sub(t) intExported = t
            f.Show()
            f.DrawTower(sc, 1)
            Assert.Equal("Trays 1 - 6", f.lblTower0.Text)
            Assert.Equal("FEED", f.lblLiqFeed0.Text)
            Assert.Equal("BTMS", f.lblLiqProduct0.Text)
            Assert.False(f.lblTower2.Visible)

            ' Divide section 1, keeping 2 trays above.
            f.btnMainSelection0.PerformClick()
            f.cmnuAddSection.PerformClick()
            ' A six-tray section can keep 1 to 5 trays above the split. Index 1 keeps 2, giving
            ' trays 1 - 2 and 3 - 6.
            Assert.Equal(5, f.cboUTrays.Items.Count)
            f.cboUTrays.SelectedIndex = 1
            f.cmdAddSectionOK.PerformClick()
            Assert.Equal(3S, sc(1).NumberOfSections)
            Assert.Equal("Trays 1 - 2", f.lblTower0.Text)
            Assert.Equal("Trays 3 - 6", f.lblTower1.Text)
            Assert.True(f.lblTower2.Visible)
            ' In the new section, trays 3 to 6, the liquid load peaks at 150 on tray 3 and the
            ' vapour load at 240 on tray 4.
            Assert.Equal(3S, sc(1).SectD(2).intTrayWithMaxLiquid)
            Assert.Equal(4S, sc(1).SectD(2).intTrayWithMaxVapor)

            ' Join it back to the section below.
            f.cmnuJoinDown.PerformClick()
            Assert.Equal(2S, sc(1).NumberOfSections)
            Assert.Equal("Trays 1 - 6", f.lblTower0.Text)
            Assert.False(f.lblTower2.Visible)

            ' Pick section 2 and export it as packing.
            f.btnMainSelection1.PerformClick()
            f.optPack.Checked = True
            f.cmdExport.PerformClick()
            ' The picked section is passed as 2 and the tower as 1, and packing makes SetTowerSave
            ' pass False.
            Assert.Equal(2S, intPicked)
            Assert.False(isTrays)
            Assert.Equal(1S, intExported)
        End Using
    End Sub

    <Fact>
    Public Sub SaveOptionSendsOnlyThePickedKind()
        Dim strLog As String = ""
        Using f As New frmTwr()
            AddHandler f.SetTowerSave, Sub(t, isT) strLog &= isT & " "
            ' Each checked option raises SetTowerSave once: trays pass True, then packing passes
            ' False. The tray option being cleared adds nothing to the log.
            f.optTray.Checked = True
            f.optPack.Checked = True
            Assert.Equal("True False ", strLog)
        End Using
    End Sub
End Class
