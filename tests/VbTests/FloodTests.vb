Imports KGTrayObjects
Imports KGTrayCalcFlood
Imports MethodBodyCodec

''' <summary>
''' 018 KGTrayCalcFlood: the jet flood of one panel over the tray families (fldMain.FloodsCalc) and
''' Kittel's CT/RT entrainment and jet flood (clsFldKittel).
''' </summary>
Public Class FloodTests

    Private Shared Function NewTray(ByVal intValveType As Short) As wTray
        Dim tr As New wTray
        With tr
            .intValveTypeNum = intValveType
            .SystemFactor = 1
            .LiqDensLbFt3 = 40 : .VapDensLbFt3 = 0.3 : .LiqDensKgM3 = 640.7 : .VapDensKgM3 = 4.8 : .SurfTen = 20
            .LiqRateLbHr = 100000 : .VapRateLbHr = 100000
            .SpacingAboveIn = 24 : .HoleDiaIn = 0.5 : .ValveDiaIn = 1.5 : .NetRiseIn = 0.3 : .TrayThkIn = 0.1
        End With
        Return tr
    End Function

    ''' <summary>
    ''' FloodsCalc on a 50 sq ft panel, 12 percent open, 24 in spacing, with the given outlet weir,
    ''' then the controlling jet flood must be the one that picker gives.
    ''' </summary>
    Private Shared Function Flood(ByVal tr As wTray, ByVal dblWeirLgtFt As Double, ByVal Pick As Func(Of wPnlRes, Double)) As wPnlRes
        Dim pnl As New Panel
        With pnl
            .SpacingAboveIn = 24 : .GrossActiveAreaM2 = 50 * 0.09290304 : .pctOpenAreaSet = 12
            .OpenAreaM2 = 6 * 0.09290304 : .SetFreeAreaM2 = 40 * 0.09290304 : .FlowPathLgtM = 1.5
            .WeirHtM = 0.0508 : .WeirLgtOutletFt = dblWeirLgtFt : .WeirPrjLgtFt = dblWeirLgtFt
        End With
        Dim res As New wPnlRes
        With res
            .VapLoadCFS = 15 : .VapRateCFS = 92 : .CFactorFtS = 0.3 : .rtLiqFlow = 1
            .LiqRateGPM = 300 : .LoadInWeirWithoutBypass = 300 / 96
        End With
        Call New fldMain().FloodsCalc(tr, pnl, res)
        Assert.Equal(Pick(res), res.pctJetFldFinal)
        Return res
    End Function

    <Fact>
    Public Sub FloodsCalcPicksTheJetFloodOfEachTrayFamily()
        Dim tr As wTray, res As wPnlRes

        ' Sieve up to 15.67 % open: FRI 112, with its flag.
        res = Flood(NewTray(lngTypeCV), 8, Function(r) r.pctFldFRI112)
        Assert.True(res.pctFldFRI112 > 0 And res.pctFldFRI138 > 0 And res.pctFldEq13 > 0 And res.pctFldSieve > 0)
        Assert.True(res.pctFldFan > 0 And res.pctFldGFC > 0 And res.pctBlowRate > 0)
        Assert.Equal(res.isFRIFldOK, res.isJetFldOK)

        ' Moving valve: BELLAVIA, or the RD flood when the new RD result is asked for.
        res = Flood(NewTray(lngTypeFV), 8, Function(r) r.pctFldBELLAVIA)
        Assert.True(res.pctFldBELLAVIA > 0 And res.PctFloodSFNew10Ent > 0 And res.CbAt10SFNewFtS > 0)
        tr = NewTray(lngTypeFV) : tr.isNewRDResult = True
        Flood(tr, 8, Function(r) r.PctFloodSFNew10Ent)

        ' ProValve and fixed valve: KER, with its flag.
        tr = NewTray(ValveType.ProValve2001) : tr.isProValve = True
        res = Flood(tr, 8, Function(r) r.pctFldKER)
        Assert.True(res.pctFldProValve > 0)
        Assert.Equal(res.isKERFldOK, res.isJetFldOK)
        Flood(NewTray(lngTypeFCP), 8, Function(r) r.pctFldKER)

        ' Bubble cap: TR78S.
        tr = NewTray(lngTypeFV) : tr.isBubbleCapTrays = True
        res = Flood(tr, 8, Function(r) r.pctFldBCapTR78S)
        Assert.True(res.pctFldBCapTR78S > 0 And res.pctFldEq13 > 0)

        ' Baffle and dual flow (no outlet weir): TR102.
        tr = NewTray(lngTypeFV) : tr.isBaffleTray = True
        res = Flood(tr, 8, Function(r) r.pctFldBaffleTR102)
        Assert.True(res.pctFldBaffleTR102 > 0 And res.pctFldBaffleTR76 > 0 And res.pctFldWithoutBaffles > 0)
        Flood(NewTray(lngTypeEV), 0, Function(r) r.pctFldBaffleTR102)

        ' Kittel trays: BELLAVIA here; their own jet flood is clsFldKittel's.
        Flood(NewTray(ValveType.VT_9B), 8, Function(r) r.pctFldBELLAVIA)
    End Sub

    <Fact>
    Public Sub KittelEntrainmentAndJetFloodForCtAndRt()
        Dim kittel As New clsFldKittel
        Dim intType As Short = CShort(ConstantTable.ak(30))
        Dim dblTs As Double = ConstantTable.ap(287) ' the reference spacing
        Dim dblEntCT As Double = -1, dblEntRT As Double = -1
        Dim dblFldCT As Double, dblFldRT As Double, dblFld2CT As Double, dblFld2RT As Double

        kittel.PctEntrainment(intType, dblTs, dblTs, 10, 12, 0.3, 0.25, 5, 6, dblEntCT, dblEntRT)
        Assert.True(dblEntCT > 0 And dblEntRT > 0)

        ' Jet flood is the C-factor over the section's flood factor: CT and RT apart, each doubling
        ' with its C-factor.
        kittel.JetFloodKittel(intType, dblTs, dblTs, 10, 12, 0.3, 0.25, 5, 6, dblFldCT, dblFldRT)
        kittel.JetFloodKittel(intType, dblTs, dblTs, 10, 12, 0.6, 0.5, 5, 6, dblFld2CT, dblFld2RT)
        Assert.True(dblFldCT > 0 And dblFldRT > 0 And dblFldCT <> dblFldRT)
        Assert.Equal(2 * dblFldCT, dblFld2CT, 9)
        Assert.Equal(2 * dblFldRT, dblFld2RT, 9)
    End Sub

End Class
