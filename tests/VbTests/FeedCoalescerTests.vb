Imports System.Linq
Imports System.Reflection
Imports QualaNex

''' <summary>
''' 014 QualaNex: feed inlet, feed pipe designs, Evenflow, coalescer stages and fibre beds.
''' Hidden constants answer 1 here, so these check structure and trends, not figures.
''' </summary>
Public Class FeedCoalescerTests

    ''' <summary> Five zones whose feed momentum rises from zone to zone. </summary>
    Private Shared Function FiveZones() As clsFeedPar
        Dim par As New clsFeedPar
        For z As Short = 0 To 4
            par.VapMassRateKgHr(z) = 5000 * (z + 1)
            par.VapDensKgM3(z) = 5
            par.VapVolRateM3Hr(z) = 1000 * (z + 1)
            par.LiqMassRateKgHr(z) = 8000
            par.LiqDensKgM3(z) = 800
            par.LiqVolRateM3Hr(z) = 10
            par.SurfTensionDynCm2(z) = 20
            par.pctMinLoadVap(z) = 50
            par.pctMinLoadLiq(z) = 50
            par.pctMaxLoadVap(z) = 120
            par.pctMaxLoadLiq(z) = 120
            par.TwrDia(z) = 2
            par.InletNozzleDia(z) = 0.3
            par.OutletNozzleDia(z) = 0.4
        Next
        Return par
    End Function

    <Fact>
    Public Sub FeedInletGivesNozzleFlowsMomentumAndDevice()
        Dim par As clsFeedPar = FiveZones()
        Dim strBands() As String = {"NULL", "Deflector Baffle", "Half-Pipe", "Perferated Pipe Distributor"}
        Dim intLastBand As Integer = 0
        For z As Short = 0 To 4
            Dim dblArea As Double = Math.PI / 4 * par.InletNozzleDiaM(z) ^ 2
            Dim dblVel As Double = par.InletNozzleVelocityMS(z, False, False)
            Assert.Equal((par.VapVolRateM3Hr(z) + par.LiqVolRateM3Hr(z)) / 3600 / dblArea, dblVel, 6)
            Assert.Equal(par.VapVolRateM3Hr(z) / 3600 / (Math.PI / 4 * par.OutletNozzleDiaM(z) ^ 2), par.OutletVapVelocityMS(z, False, False), 6)
            Assert.Equal((5000.0 * (z + 1) + 8000) / (1000.0 * (z + 1) + 10), par.AvgFeedDensityKgM3(z, False, False), 6)
            Assert.Equal(par.AvgFeedDensityKgM3(z, False, False) * dblVel ^ 2, par.FeedMomentumKgMS2(z, False, False), 6)
            Assert.Equal(800 * par.OutletLiqVelocityMS(z, False, False) ^ 2, par.LiqOutMomentumKgMS2(z, False, False), 6)
            Assert.True(par.InletNozzleDPMmHg(z, False, False) > 0 And par.OutletNozzleDPMmHg(z, False, False) > 0)
            Assert.InRange(par.EntrainmentFraction(z, False, False), 0.0, 1.0)
            ' The device follows the momentum bands 225 / 1400 / 4500 and never steps back.
            Dim dblMom As Double = par.FeedMomentumKgMS2(z, False, False)
            Dim intBand As Integer = If(dblMom > 4500, 3, If(dblMom > 1400, 2, If(dblMom > 225, 1, 0)))
            Assert.Equal(strBands(intBand), par.strInletDevice(z, False, False))
            Assert.True(intBand >= intLastBand)
            intLastBand = intBand
            ' Min and max rates scale the flows, so the nozzle pressure drop falls and rises.
            Assert.True(par.InletNozzleDPMmHg(z, True, False) < par.InletNozzleDPMmHg(z, False, False))
            Assert.True(par.InletNozzleDPMmHg(z, False, True) > par.InletNozzleDPMmHg(z, False, False))
        Next
        Assert.True(intLastBand > 0)
    End Sub

    ''' <summary>
    ''' A two-zone case on the mesh screen opens the feed inlet, and zone 1 takes a tower diameter
    ''' and a nozzle as a user types them (a key, the text, leaving the box).
    ''' </summary>
    Private Shared Function FeedFromMeshScreen(ByVal mesh As KGTMeshMain54.MeshSupport, ByVal strDia As String, ByVal strNozzle As String) As PelleTor.frmFeed
        Dim load As New KGLoadings.clsLoadings
        For z As Short = 0 To 1
            load.ZoneName(z) = "Z" & z
            load.VapMassRateKgHr(z) = 20000
            load.VapDensKgM3(z) = 5
            load.LiqMassRateKgHr(z) = 30000
            load.LiqDensKgM3(z) = 800
            load.SurfTension(z) = 20
            load.pctMinLoadVap(z) = 50
            load.pctMinLoadLiq(z) = 50
            load.pctMaxLoadVap(z) = 120
            load.pctMaxLoadLiq(z) = 120
            load.TwrDiaM(z) = 2.4
        Next
        mesh.ShowMesh(load, 0, New AlleRio.Quote, New AlleRio.GlobalInfo, New AlleRio.frmGlobalMenus)
        mesh.frmMeshScreen.cmdFeed.PerformClick()
        Dim frm As PelleTor.frmFeed = Application.OpenForms.OfType(Of PelleTor.frmFeed).Last
        For Each txt As TextBox In {frm.txtDiameter1, frm.txtNozzleID1}
            txt.GetType.GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(txt, {New KeyEventArgs(Keys.D3)})
            txt.Text = If(txt Is frm.txtDiameter1, strDia, strNozzle)
            txt.GetType.GetMethod("OnLeave", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(txt, {EventArgs.Empty})
        Next
        Return frm
    End Function

    <Fact>
    Public Sub FeedInletFromTheMeshScreenTakesZoneEntriesAndReturnsChanged()
        Dim mesh As New KGTMeshMain54.MeshSupport, intUpdates As Integer
        Dim frm As PelleTor.frmFeed = FeedFromMeshScreen(mesh, "3.2", "0.1")
        Assert.False(frm.pnlColumn2.Visible)
        Assert.Equal("3.20", frm.txtDiameter1.Text)
        Assert.Equal("2.40", frm.txtDiameter0.Text)
        Assert.Equal("NULL", frm.txtDevice0.Text)
        Assert.NotEqual("NULL", frm.txtDevice1.Text)
        Dim strDes As String = frm.txtMomentum1.Text
        frm.btnMin.PerformClick()
        Assert.True(Val(frm.txtMomentum1.Text.Replace(",", "")) < Val(strDes.Replace(",", "")))
        frm.btnMax.PerformClick()
        Assert.True(Val(frm.txtMomentum1.Text.Replace(",", "")) > Val(strDes.Replace(",", "")))
        AddHandler mesh.UpdateLoadings, Sub(z) intUpdates += 1
        frm.cmdExit.PerformClick()
        Assert.Equal(1, intUpdates)
        Assert.True(mesh.frmMeshScreen.Visible)
        mesh.frmMeshScreen.Close()
    End Sub

    <Fact>
    Public Sub EvenflowFromTheFeedInletSizesTheZonesDevice()
        Dim mesh As New KGTMeshMain54.MeshSupport
        SizedEvenflow(600, mesh.mEvenflow)
        Dim frm As PelleTor.frmFeed = FeedFromMeshScreen(mesh, "3000", "700")
        frm.btnYEV1.PerformClick()
        Assert.Contains("Z1", mesh.frmMeshScreen.lblZone.Text)
        Assert.Contains("Vane length: " & Format(SizedEvenflow(700).ActualDistanceYEVBlades, "0.0"), mesh.frmMeshScreen.txtResults.Text)
        frm.Close()
        mesh.frmMeshScreen.Close()
    End Sub

    ''' <summary>
    ''' Under the stand-in a millimetre is a metre (agy(627) = 1), the thresholds are 1 and the
    ''' vane-count format gives 21366 vanes a ladder, so the sizes are given in millimetres and the
    ''' wall offset takes up the inlet depth.
    ''' </summary>
    Private Shared Function SizedEvenflow(ByVal dblNozzle As Double, Optional ByVal ev As Evenflow = Nothing) As Evenflow
        If ev Is Nothing Then ev = New Evenflow
        ev.isVesselHorizontalSet = True
        ev.VesselDiaM = 3000
        ev.InletNozzleDiaM = dblNozzle
        ev.ManwayDiaM = 600
        ev.OffsetFromWallM = 3000
        ev.VaneRadiusM = 50
        ev.VaneThicknessM = 2
        ev.VaneLengthEntranceM = 30
        ev.VaneChordAngleDegSet = 0.5
        ev.PitchChordRatioSet = 0.5
        ev.PlateLWidthM = 150
        ev.PlateMWidthM = 100
        ev.CalcEvenflow()
        Return ev
    End Function

    <Fact>
    Public Sub EvenflowSizesVanesLaddersAndPlatesForVesselAndNozzle()
        Dim ev As Evenflow = SizedEvenflow(600)
        Assert.Equal(Math.Min(ev.AutoCalcYEVLength, ev.MaxYEVLengthFromLDRatio), ev.ActualDistanceYEVBlades, 6)
        Assert.True(ev.intNumOfVanes > 0 And ev.ActualVanePitch > 0)
        Assert.Equal(ev.intNumOfVaneLaddersStacked, ev.intNumOfVaneLaddersPerSide)
        Assert.True(ev.intNumOfLPlates > 0 And ev.intNumOfMPlates > 0)
        Assert.True(ev.intFinalNumOfLPlates <= ev.intNumOfLPlates And ev.intFinalNumOfMPlates <= ev.intNumOfMPlates)
        Assert.Equal(ev.TotalWeightOfVanes + ev.TotalWeightOfLadderPlates, ev.WeightOfLadderPlusVanes, 6)
        ' A larger nozzle needs a longer vane row and more vanes.
        Dim ev2 As Evenflow = SizedEvenflow(700)
        Assert.True(ev2.ActualDistanceYEVBlades > ev.ActualDistanceYEVBlades)
        Assert.True(ev2.EstimatedNumOfVanes > ev.EstimatedNumOfVanes)
    End Sub

    <Fact>
    Public Sub CoalescerStagesGiveTheirPressureDrops()
        Dim coal As New Coalescer
        Dim d As Short = CShort(App.ConstantLookup.agu(2)) ' the working design
        For s As Short = 1 To 4
            coal.mCoalStage(d, s).intStageType = s
            coal.mCoalStage(d, s).ThicknessM = 0.05 * s
        Next
        For s As Short = 1 To 4
            Dim stage As clsCoalStage = coal.mCoalStage(d, s)
            Assert.Equal(s, CInt(stage.intStageType))
            Assert.True(stage.PressureDrop(0.2, 50, 1) > 0)
            Assert.Equal(2 * stage.PressureDrop(0.1, 50, 1), stage.PressureDrop(0.2, 50, 1), 9)
        Next
        ' Thicker stages of the same media lose more.
        Assert.True(coal.mCoalStage(d, 2).PressureDrop(0.2, 50, 1) > coal.mCoalStage(d, 1).PressureDrop(0.2, 50, 1))
        ' A copied design keeps stages of its own.
        coal.CopyDesign(d, coal.intTotalDesigns)
        coal.mCoalStage(d, 1).ThicknessM = 1
        Assert.Equal(0.05, coal.mCoalStage(coal.intTotalDesigns, 1).ThicknessM, 9)
        ' EfficiencyCalcPct cannot run here: its drop arrays end at agu(84) - 1 = 0 while it
        ' writes their entry agu(2) = 1.
    End Sub

    <Fact>
    Public Sub CoalescerStagesTakeTheirInchSizesInFeet()
        Dim stage As New clsCoalStage
        stage.intStageType = 4 ' fibre cartridges
        stage.ThicknessM = QuanoTro.DefaultBedThickIn * 0.0254
        Assert.Equal(stage.TotalThicknessFt, stage.BedThicknessFt, 9)
        Assert.Equal(stage.TotalThickness, stage.BedThickness, 9)
        ' Wire (inches) and fibre (microns) stages of one thickness: the pressure drop goes with
        ' the surface area squared, so with the diameter ratio squared.
        Dim wire As New clsCoalStage
        wire.intStageType = 1
        wire.ThicknessM = stage.ThicknessM
        Dim dblRatio As Double = QuanoTro.MeshTable(0, 0) * 0.0254 / (QuanoTro.DefaultFiberDiaMic / 1000000.0)
        Assert.Equal(dblRatio ^ 2, stage.PressureDrop(0.2, 50, 1) / wire.PressureDrop(0.2, 50, 1), 6)
    End Sub

    <Fact>
    Public Sub FiberBedGivesAreaVelocityAndPressureDropForItsElements()
        Dim load As New KGLoadings.clsLoadings
        load.VapMassRateKgHr(0) = 20000
        load.VapDensKgM3(0) = 1.2
        load.VapVisc(0) = 0.018
        Dim bed As New clsFBED
        Dim d As Short = CShort(App.ConstantLookup.agu(2)) ' the working design
        bed.intDeviceIDx(d) = 1
        bed.TwrDiaM(d) = 3
        bed.intBaseNoOfElements(d) = 10
        bed.CalcFiberBed(load, d, 0, False, False)
        Dim dblArea As Double = bed.EffAreaFt2(d)
        Dim dblVel As Double = bed.FBVelFtMin1(d)
        Dim dblDP As Double = bed.DPinW(d)
        Assert.True(dblArea > 0 And dblVel > 0 And dblDP > 0)
        Assert.Equal(load.VapVolRateFt3S(0) * 60 / dblArea, dblVel, 6)
        Assert.True(bed.BedThickInX(d, 1) > 0)
        ' More elements: more area, a slower bed and less pressure drop.
        bed.intBaseNoOfElements(d) = 20
        bed.CalcFiberBed(load, d, 0, False, False)
        Assert.True(bed.EffAreaFt2(d) > dblArea)
        Assert.True(bed.FBVelFtMin1(d) < dblVel)
        Assert.True(bed.DPinW(d) < dblDP)
    End Sub

    ''' <summary>
    ''' The DOE model solves for pressure drop above the velocity limit and for velocity below it,
    ''' from the pressure drop it is given; both ways must agree for fibres of any diameter.
    ''' </summary>
    <Fact>
    Public Sub FiberBedVelocityFromPressureDropUndoesThePressureDrop()
        Dim calc As New FiberBedPressureCalc
        Dim dblArea, dblVel, dblVelA, dblOut, dblOutInner, dblDPAW, dblDP90, dblFs, dblOutGlobal As Double
        calc.CalculateFiberBedPressureDrop(5, 0, 90000, 0, 2, 2, 10, 4, 24, 100, 0.1, 0, 0, False, 0.012, dblArea,
            dblVel, dblVelA, dblOut, dblOutInner, dblDPAW, dblDP90, False, True, 1, 1, 1, 1, 1, 1, 1, 1, 1, dblFs, dblOutGlobal)
        Dim dblForwardVel As Double = dblVel
        Assert.True(dblForwardVel > 1 And dblDP90 > 0)
        ' A gas rate below the limit hands the same pressure drop back for the velocity.
        calc.CalculateFiberBedPressureDrop(5, 0, 900, 0, 2, 2, 10, 4, 24, 100, 0.1, 0, 0, False, 0.012, dblArea,
            dblVel, dblVelA, dblOut, dblOutInner, dblDPAW, dblDP90, False, True, 1, 1, 1, 1, 1, 1, 1, 1, 1, dblFs, dblOutGlobal)
        Assert.Equal(dblForwardVel, dblVel, 9)
    End Sub

End Class
