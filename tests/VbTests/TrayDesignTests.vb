Imports KGTrayCalcDesign
Imports KGTrayObjects

''' <summary>
''' 017 tray design: rating a tray for a load, designing it at the design, minimum and maximum
''' rates, and the design store. The hidden constants answer 1 here, so the tests check that the
''' chain fills its results and that they move the right way, not exact numbers.
''' </summary>
Public Class TrayDesignTests

    ''' <summary> A one-pass valve tray of 1.5 m on 0.6 m spacing with one load in every zone. </summary>
    Private Shared Function NewTray() As TrDTray
        Dim tray As New TrDTray
        tray.intPasses = 1
        tray.TowerDiameterM = 1.5
        tray.SpacingAboveM = 0.6
        tray.SpacingBelowM = 0.6
        With tray.DcmSide
            .TopWdtM = 0.2
            .BtmWdtM = 0.2
            .TopWeirLgtM = 1.0
            .ClearanceIn = 20
            .SetWeirHtIn = 2
        End With
        tray.intValveTypeNum = TrayHelper.ValveType.ImprovedType2
        tray.UnitsSet = 100
        ' The panel's share of the active area comes from hidden constants; give it here.
        tray.PanelA.rtActiveArea = 1
        For intLoad As Short = 0 To 5
            FillLoad(tray.LoadByNumber(intLoad))
        Next
        FillLoad(tray.LoadOpt)
        tray.Recalculate(1)
        Return tray
    End Function

    Private Shared Sub FillLoad(ByVal zone As TrDZone)
        zone.VapRateKgHr = 20000
        zone.VapDensKgM3 = 3
        zone.VapVisc = 0.01
        zone.LiqRateKgHr = 30000
        zone.LiqDensKgM3 = 700
        zone.LiqVisc = 0.3
        zone.SurfTen = 20
        zone.SystemFactor = 1
        zone.SpacingM = 0.6
        zone.PctMinVapRate = 60
        zone.PctMinLiqRate = 60
        zone.PctMaxVapRate = 120
        zone.PctMaxLiqRate = 120
        zone.isLoadPresent = True
    End Sub

    <Fact>
    Public Sub RatingATrayFillsTheZoneResults()
        Dim tray As TrDTray = NewTray()
        Assert.True(tray.isGeometryOK)
        Dim load As TrDZone = tray.Load1
        tray.isCalculationNeed = True
        tray.HydrCalcForLoad(load)
        Assert.True(load.isHydraulicsOK)
        Assert.True(load.PctTNFFlood > 0)
        Assert.True(load.pctJetFldFinal > 0)
        Assert.True(load.PDropMFinal > 0)
        ' The downcomer takes the panel's liquid; backup, weep and turndown are worked out too.
        Assert.Equal(load.PanelA.LiqRateWithoutMSDGPM, load.DcmSide.LiqRateGPM, 9)
        Assert.False(Double.IsNaN(load.BackupMFinal) Or Double.IsNaN(load.pctTurnDown) Or Double.IsNaN(load.PanelA.pctWeepFinal))
    End Sub

    <Fact>
    Public Sub DesigningAtMinDesignAndMaxRatesScalesTheLoad()
        Dim tray As TrDTray = NewTray()
        tray.isObdeFenCall = True
        tray.isCalculationNeed = True
        Dim dblFlood(2) As Double
        For intRate As Short = 0 To 2
            tray.intRatesType = intRate
            tray.HydrCalcForLoad(tray.Load1)
            Assert.True(tray.Load1.isHydraulicsOK)
            dblFlood(intRate) = tray.Load1.PctTNFFlood
        Next
        ' Rates type 1 is the minimum (60 %), 2 the maximum (120 %), 0 the design load.
        Assert.True(dblFlood(1) < dblFlood(0))
        Assert.True(dblFlood(0) < dblFlood(2))
    End Sub

    <Fact>
    Public Sub DesignsAreSavedCopiedAndRestored()
        ' The tray's panels are built from its downcomers' dimensions.
        Dim tray As TrDTray = NewTray()
        Assert.Equal(tray.DcmSide.TopWeirLgtFt, tray.PanelA.WeirLgtOutletFt, 9)
        Assert.Equal(tray.DcmSide.ClearanceIn, tray.PanelA.ClearanceIn, 9)

        Dim designs As New TrayDesigns
        designs.DeleteDesign(0, True)
        designs.TwrDiaM(0) = 1.5
        designs.intPasses(0) = 2
        designs.DcmSide(0).TopWdtM = 0.2
        designs.PnlA(0).Units = 120
        designs.SaveDesign("", "First")
        Assert.Equal(1S, designs.intTotalDesigns)
        Assert.Equal("First", designs.strDesignName(1))
        Assert.Equal(120.0, designs.PnlA(1).Units)

        ' Change the working design, then restore it from the saved slot.
        designs.TwrDiaM(0) = 3
        designs.DcmSide(0).TopWdtM = 0.5
        designs.CopyDesign(1, 0)
        Assert.Equal(1.5, designs.TwrDiaM(0))
        Assert.Equal(0.2, designs.DcmSide(0).TopWdtM)
        Assert.Equal(2S, designs.intPasses(0))
    End Sub

End Class
