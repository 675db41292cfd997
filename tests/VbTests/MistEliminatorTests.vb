Imports System.Linq
Imports App
Imports KGLoadings
Imports QualaNex

Public Class MistEliminatorTests

    ''' <summary>
    ''' One zone's loads; isSet fixes the zone's 2 m diameter.
    ''' </summary>
    Private Shared Function ZoneLoads(ByVal intZone As Short, ByVal dblVapKgHr As Double, ByVal isSet As Boolean) As clsLoadings
        Dim load As New clsLoadings
        load.ZoneName(intZone) = "Top"
        load.VapMassRateKgHr(intZone) = dblVapKgHr
        load.VapDensKgM3(intZone) = 3
        load.VapVisc(intZone) = 0.012
        load.LiqMassRateKgHr(intZone) = 3600
        load.LiqDensKgM3(intZone) = 800
        load.SurfTension(intZone) = 25
        load.PressurePsia(intZone) = 50
        load.TwrDiaM(intZone) = 2
        ' When False the zone's diameter is left for the calculator to size.
        load.isTwrDiaF(intZone) = isSet
        Return load
    End Function

    ''' <summary>
    ''' The stand-in's zero (1) is above any real mesh's hydraulic diameter in ft, which CalcNew
    ''' requires to exceed it: the test pad's zone has coarse 0.3 in wires.
    ''' </summary>
    Private Shared Sub CoarseWire(ByVal pad As MeshPad, ByVal intDIndex As Short)
        ' 0.3 in is 0.00762 m; the flag marks the wire diameter as set.
        pad.MeshZone1x(intDIndex).WireDiaM = 0.3 * 0.0254
        pad.MeshZone1x(intDIndex).isWireDiaF = True
    End Sub

    <Fact>
    Public Sub MeshPadSizesTheZoneAndReportsItsResults()
        ' Starts below any pressure drop so the first rate passes; each doubled vapour rate must
        ' give a higher drop.
        Dim dblPrevDP As Double = -1
        For Each dblVap As Double In {18000, 36000, 72000}
            Dim load As clsLoadings = ZoneLoads(0, dblVap, True)
            Dim pad As New MeshPad
            CoarseWire(pad, 0)
            pad.CalcNew(load, 0, 0, False, False)
            ' With the diameter fixed, the design area is the tower area and the velocity is the
            ' volumetric vapour rate over it.
            Assert.Equal(load.TwrAreaFt2(0), pad.DesignAreaFt2(0), 9)
            Assert.Equal(load.VapVolRateFt3S(0) / load.TwrAreaFt2(0), pad.DesignVelocityFtS(0), 9)
            Assert.Equal(load.CFactorFtS(0, 1), pad.DesignCFactorFtS(0), 9)
            Assert.True(pad.LimitKValue(0) > 0)
            Assert.True(pad.PctLiqLoadCapacity(0) > 0)
            Assert.True(pad.DPInH2O(0) > dblPrevDP)
            Assert.True(pad.PctDPCapacity(0) > 0)
            dblPrevDP = pad.DPInH2O(0)
        Next
        ' With the diameter free CalcNew sizes the pad, and at least one of the four limit flags
        ' must say which limit set the size.
        Dim free As clsLoadings = ZoneLoads(0, 36000, False)
        Dim sized As New MeshPad
        CoarseWire(sized, 0)
        sized.CalcNew(free, 0, 0, False, False)
        Assert.True(sized.isPadSizedOnCapacityLimit(0) Or sized.isPadSizedOnKValueLimit(0) Or sized.isPadSizedOnLiqLoadLimit(0) Or sized.isPadSizedOnDPLimit(0))
    End Sub

    <Fact>
    Public Sub ChevronOfAChosenStyleFindsItsAreaAndPressureDrop()
        Dim menus As New AlleRio.frmGlobalMenus
        Dim intDevice As Short
        ' Only the device number of the event is kept; the second argument is ignored.
        AddHandler menus.SetChevronDevice, Sub(d, w) intDevice = d
        menus.SetChevSizeList(1, "Style I")
        ' Clicking cmnuN2 after filling the category 1 list raises SetChevronDevice with the
        ' device stored at intChevDeviceID(1, 2).
        menus.cmnuN2.PerformClick()
        Assert.Equal(menus.intChevDeviceID(1, 2), intDevice)
        Assert.Equal(CShort(1), intChevCategoryID(intDevice))
        Assert.Equal("Style I", strProductStyle(intDevice))

        Dim chev As New clsChev, load As clsLoadings = ZoneLoads(0, 36000, True), ep As New EfficParam
        chev.intDeviceIDSet(0) = intDevice
        ' CalcAreaForMaxCapacity clears the fixed-diameter flag, sets the zone area, and derives
        ' the diameter from it through CircleDiaCalc; the velocity is vapour rate over that area,
        ' and both it and the device are copied into ep.
        chev.CalcAreaForMaxCapacity(load, New MeshPad, 0, 0, 0, ep, False, False, 80, 0)
        Assert.False(load.isTwrDiaF(0))
        Assert.True(load.TwrAreaFt2(0) > 0)
        Assert.Equal(New AlleRio.TrayFunc().CircleDiaCalc(load.TwrAreaM2(0)), load.TwrDiaM(0), 9)
        Assert.Equal(load.VapVolRateFt3S(0) / load.TwrAreaFt2(0), chev.VelocityFtS(0), 9)
        Assert.Equal(intDevice, ep.intDeviceID(0))
        Assert.Equal(chev.VelocityFtS(0), ep.GasVelocityFtS(0), 9)

        ' dblPrev starts at zero so the first gas rate passes the rise check; each pass stores
        ' drop, flood and Cv in that order.
        Dim dp As New clsChDPCalc, dblPrev(2) As Double
        For Each dblGas As Double In {5, 10, 20}
            Dim dblArea As Double = 10, dblFlood, dblFS, dblCv, dblCvMax, dblFSCrit, dblDP As Double
            dp.FSCRIT(dblArea, dblFlood, 2, dblGas, dblFS, dblCv, dblCvMax, 50, 0.2, 25, intDevice, 0, dblFSCrit, dblDP, False)
            ' The F-factor is gas over area times the root of 0.2: at 10 and 10 it is 1 × 0.447 =
            ' 0.447.
            Assert.Equal(dblGas / 10 * Math.Sqrt(0.2), dblFS, 9)
            Assert.True(dblFSCrit > 0)
            Assert.True(dblDP > dblPrev(0) And dblFlood > dblPrev(1) And dblCv > dblPrev(2))
            dblPrev = {dblDP, dblFlood, dblCv}
        Next
    End Sub

    <Fact>
    Public Sub EfficiencyScreenShowsTheDistributionAndOpensItsGraphFrame()
        Dim load As clsLoadings = ZoneLoads(0, 36000, True), pad As New MeshPad
        Dim eff As New clsEffCalc, strGraph As String = ""
        ' Six points: drop sizes 1, 2, 4, 8, 16, 32 and cumulative weights 16.7, 33.3 … 100
        ' percent.
        For i As Short = 0 To 5
            eff.EffPar.DropDiaMic(i) = 2 ^ i
            eff.EffPar.InletCumWt(i) = 100 * (i + 1) / 6
        Next i
        AddHandler eff.DisplayGraph, Sub(t, s) strGraph = s
        eff.InitializeEfficiencyForm("", New AlleRio.Quote, "", False, False, "", "", load, pad, 0, True)
        ' The form under test is the last frmEfficME in Application.OpenForms.
        Dim frm As PelleTor.frmEfficME = Application.OpenForms.OfType(Of PelleTor.frmEfficME)().Last()
        Assert.Equal(Format(eff.EffPar.InletCumWt(1), StringTable.GetString(16954)), frm.txtCumWeight(1).Text)
        frm.btnGraph.PerformClick()
        Assert.True(frm.fraGraphs.Visible)
        frm.optEfficiency.Checked = True
        frm.btnOKGraph.PerformClick()
        Assert.Equal(frm.txtGraphTitle.Text, strGraph)
        ' The owner draws it: in feed mode the efficiency graph type shows the inlet distribution.
        eff.DisplayEfficiencyGraph(load, pad, 0, CShort(ConstantLookup.GetInt(162)), strGraph, New AlleRio.GlobalInfo, New AlleRio.Quote)
        Dim graph As frmEffGraph = Application.OpenForms.OfType(Of frmEffGraph)().Last()
        Assert.Equal(strGraph, graph.Text)
        ' Both forms are closed so later lookups by type in OpenForms do not find them.
        graph.Close()
        frm.Close()
    End Sub

    <Fact>
    Public Sub MeshpadOpensForTheZoneAndHandsItsResultsBack()
        ' Zone loads and results sit at index 2, while the wire, K value and chevron settings used
        ' here sit at index 3.
        Dim load As clsLoadings = ZoneLoads(2, 36000, True), menus As New AlleRio.frmGlobalMenus
        Dim mesh As New KGTMeshMain54.MeshSupport, strLog As String = ""
        ' Each event appends a letter and its argument, so the log records the order and values of
        ' the raised events.
        AddHandler mesh.UpdateLoadings, Sub(z) strLog &= "U" & z
        AddHandler mesh.PrintMeshReport, Sub(isPreview) strLog &= "P" & isPreview
        CoarseWire(mesh.mMeshCalc, 3)
        mesh.ShowMesh(load, 2, New AlleRio.Quote, New AlleRio.GlobalInfo, menus)
        Dim frm As KGTMeshMain54.frmMesh = mesh.frmMeshScreen
        Assert.True(frm.Visible)
        Assert.Equal(load.VapVolRateFt3S(2) / load.TwrAreaFt2(2), mesh.mMeshCalc.DesignVelocityFtS(2), 9)
        Assert.Equal(load.CFactorFtS(2, 1), mesh.mMeshCalc.DesignCFactorFtS(2), 9)
        Assert.True(mesh.mMeshCalc.LimitKValue(3) > 0 And mesh.mMeshCalc.PctLiqLoadCapacity(2) > 0 And mesh.mMeshCalc.PctDPCapacity(2) > 0)
        Assert.Contains(Format(mesh.mMeshCalc.DPInH2O(2), "0.000"), frm.txtResults.Text)

        ' cmnuV1 sets the index 3 chevron device to intChevDeviceID(1, 1) and marks it as V style.
        menus.cmnuV1.PerformClick()
        Assert.Equal(menus.intChevDeviceID(1, 1), mesh.mMeshCalc.intChevronDeviceIDx(3))
        Assert.True(mesh.mMeshCalc.isDemisterVStyle(3))
        Assert.StartsWith("Style I", frm.lblDevice.Text)
        frm.cmdPreview.PerformClick()
        ' Two UpdateLoadings for zone 2 must come before the report event, which the preview
        ' button raises with True.
        Assert.Equal("U2U2PTrue", strLog)
        frm.Close()
    End Sub

End Class
