Imports KGTrayCalcDesign
Imports KGTrayObjects

''' <summary>
''' 017 tray design: a tray built from its downcomers, and the design store. Rating and designing
''' run through 010's PressureDropWetCalc, whose arrays are sized by hidden constants that the
''' stand-in's 1 leaves too small, so they are tested only on a Kittel tray, whose wet pressure drop
''' needs none of those arrays.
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

    <Fact>
    Public Sub RatingLoadsThePanelPerInchOfWeirAndChord()
        ' A Kittel tray rated at load 1: the panel's loads are gpm per inch of outlet weir and of
        ' the feeding downcomer's bottom chord.
        Dim tray As TrDTray = NewTray()
        tray.intValveTypeNum = TrayHelper.ValveType.VT_9B
        Dim zone As TrDZone = tray.LoadByNumber(1)
        tray.HydrCalcForLoad(zone)
        With zone.PanelA
            Assert.Equal(.LiqRateWithoutMSDGPM / tray.PanelA.WeirLgtOutletIn, .LoadInWeirWithoutBypass, 9)
            Assert.Equal(.LiqRateGPM / tray.DcmSide.BtmChordLgtIn, .LoadInBtmChord, 9)
        End With
    End Sub

    <Fact>
    Public Sub EnteredPitchIsFixedAndReleasesTheUnitCount()
        ' A valve tray whose unit count was given: an entered pitch is fixed and frees the count,
        ' so the pitch drives it.
        Dim tray As TrDTray = NewTray()
        Assert.True(tray.isUnitsF)
        tray.PitchIn = 3
        Assert.True(tray.isPitchF)
        Assert.Equal(3.0, tray.PitchIn, 9)
        Assert.False(tray.isUnitsF)
    End Sub

#Region "Downcomer seal types"

    <Theory>
    <InlineData(2S)>
    <InlineData(3S)>
    Public Sub NewSealTypeReachesEveryDowncomerCarryingMF(ByVal intPasses As Short)
        ' A two-pass SUPERFRAC tray whose side and center downcomers carry MF devices, and a
        ' three-pass one, with no center downcomer, whose side and off-center pair do: a new 3T
        ' type reaches each of them.
        Dim tray As New TrDTray
        tray.intPasses = intPasses
        Dim dcms() As Downcomer = If(intPasses = 2, {tray.DcmSide, tray.DcmCenter}, {tray.DcmSide, tray.DcmOffCenterToC, tray.DcmOffCenterToS})
        For Each dcm As Downcomer In dcms
            dcm.isSFrTrays = True
            dcm.SetintSFType = 6
        Next
        tray.UpdateSFTypes(0, 5)
        For Each dcm As Downcomer In dcms
            Assert.True(dcm.isSFTrays3T)
        Next
    End Sub

    <Fact>
    Public Sub LouvresOfAnMFCenterDowncomerMakeUpItsFixedEscapeArea()
        ' A two-pass tray with MF devices, whose center downcomer has a fixed escape area, hole
        ' count and zero front-wall clearance: the louvres take what the holes leave, so the
        ' escape area comes back as given, to within one louvre.
        Dim tray As New TrDTray
        tray.intPasses = 2
        tray.TowerDiameterM = 2
        For Each dcm As Downcomer In {tray.DcmSide, tray.DcmCenter}
            dcm.isSFrTrays = True
            dcm.SetintSFType = 6
        Next
        With tray.DcmCenter
            .BtmWdtM = 0.3
            .CenterHoleDiaM = 0.025
            .EscAreaM2 = 0.05
            .NoOfCLHolesSet = 10
            .isNoOfCLHolesF = True
            .isFWClearanceF = True
        End With
        tray.PanelA.LouvreDiaM = 0.02
        GetType(TrDTray).GetMethod("CalculateDowncomerArea", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing,
                                   {GetType(Downcomer).MakeByRefType, GetType(Short)}, Nothing).Invoke(tray, New Object() {tray.DcmCenter, 1S})
        Assert.Equal(0.05, tray.DcmCenter.EscAreaM2, 3)
    End Sub

#End Region

    <Fact>
    Public Sub CompartmentNoteIsReplacedNotRepeated()
        ' Adding a compartment's note again replaces its earlier note; another compartment gets
        ' its own.
        Dim tray As New TrDTray
        tray.intCompUnitsSet = 2
        tray.NetRiseCompIn = 0.5
        tray.AddCompInfoToNote()
        tray.NetRiseCompIn = 1.5
        tray.AddCompInfoToNote()
        Assert.StartsWith("Compartment 2.00, ", tray.DesignNote(0))
        Assert.Contains("1.5 in", tray.DesignNote(0))
        Assert.True(String.IsNullOrEmpty(tray.DesignNote(1)))
        tray.intCompUnitsSet = 3
        tray.AddCompInfoToNote()
        Assert.StartsWith("Compartment 3.00, ", tray.DesignNote(1))
    End Sub

End Class
