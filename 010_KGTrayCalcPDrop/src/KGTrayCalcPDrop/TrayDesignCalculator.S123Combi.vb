Imports KGTrayObjects

Namespace KGTrayCalcPDrop
Partial Public Class TrayDesignCalculator
    Private dryCalc As New DryPressureDrop

    ''' <summary>
    ''' TR-123 hydraulics of one panel into PnlRes, through CalcPDrTR1C with the liquid passing to
    ''' PanelB (whose PnlResB holds the area under the downcomer): clear liquid height, wet drop
    ''' (clear liquid plus froth head), dry drop (sieve orifice form), and unless isTray245Only,
    ''' downcomer backup, froth height and densities, head loss under the downcomer and the aerated
    ''' downcomer flood against spacing plus weir. isFirstSpacing takes the spacing above the panel,
    ''' otherwise the tray's spacing below; the second round keeps the larger flood.
    ''' </summary>
    Public Sub PDropS123Combi(ByVal wT As wTray, ByVal Panel As Panel, ByVal PanelB As Panel, ByRef PnlRes As wPnlRes, ByRef PnlResB As wPnlRes,
                              ByVal isFirstSpacing As Boolean, ByVal isTray245Only As Boolean)
        Dim isValid, isDcmFull, isMSD As Boolean
        Dim dblKadjust, dblKLiq, dblFric, dblDryRatio, dblPerf, dblHDcm, dblHtb, dblHDrilq, dblFrothFrac, dblDcmLiq, dblHdcmRes As Double
        Dim dblWeirLgtM, dblTopAreaM2, dblPerimM, dblVapLoad, dblFs, dblSpacingIn, dblPct As Double

        dblWeirLgtM = Panel.WeirLgtOutletM
        dblTopAreaM2 = Panel.DcmOutTopNetAreaM2 * PnlRes.rtDcmLiqFlow
        If dblWeirLgtM > 0 Then dblPerimM = 2 * (dblWeirLgtM + dblTopAreaM2 / dblWeirLgtM)
        If Panel.GrossActiveAreaM2 > 0 Then dblVapLoad = PnlRes.VapRatePnlOnlyM3S / Panel.GrossActiveAreaM2
        dblDcmLiq = wT.LiqRateM3S * PnlRes.rtLiqFlow
        isMSD = Panel.MSDTopAreaM2 > 0

        CalcPDrTR1C(wT, Panel, PanelB, PnlRes, PnlResB, isValid, dblKadjust, dblKLiq, dblFric, dblDryRatio, dblPerf, dblHDcm, dblHtb, dblHDrilq,
                    dblFrothFrac, 0, isDcmFull, Panel.GrossActiveAreaM2, dblDcmLiq, wT.SystemFactor, dblPerimM, Panel.ClearanceIn * oConv.MtoInCFac,
                    dblVapLoad, dblHdcmRes, isTray245Only, isMSD)

        PnlRes.isTR123ResultOK = isValid
        PnlRes.isPDropTR123OK = isValid
        PnlRes.ClearLiqHtInTR123 = dblKLiq / oConv.MtoInCFac
        PnlRes.PDropWetInTR123 = dblFric / oConv.MtoInCFac
        If Panel.OpenAreaSqFt > 0 Then dblFs = wT.VapRateCFS * PnlRes.rtVapFlow / Panel.OpenAreaSqFt * System.Math.Sqrt(wT.VapDensLbFt3)
        PnlRes.PDropDryInTR123 = dryCalc.OrificeCoef(Panel.pctOpenArea, wT.HoleDiaIn / wT.TrayThkIn, Panel.isPunchDown) * dblFs * dblFs / wT.LiqDensLbFt3
        If isTray245Only Then Exit Sub

        PnlRes.BackupInTR123 = dblHDcm / oConv.MtoInCFac
        PnlRes.TotalFrothHtInTR123 = dblHDrilq / oConv.MtoInCFac
        PnlRes.AvgFrothDensTR123 = dblHtb
        PnlRes.BtmFrothDensTR123 = dblFrothFrac
        PnlRes.HeadLossInTR123 = dblHdcmRes / oConv.MtoInCFac
        PnlRes.isTR123DcmFloodOK = Not isDcmFull
        If isFirstSpacing Then dblSpacingIn = Panel.SpacingAboveIn Else dblSpacingIn = wT.SpacingBelowIn
        If dblSpacingIn + Panel.WeirHtIn > 0 Then dblPct = 100 * PnlRes.TotalFrothHtInTR123 / (dblSpacingIn + Panel.WeirHtIn)
        If isFirstSpacing Or dblPct > PnlRes.pctDcmAerFloodTR123 Then PnlRes.pctDcmAerFloodTR123 = dblPct
    End Sub

    ''' <summary>
    ''' Colwell clear liquid height KLiqM (m) and froth density KadjustM of the deck, with the
    ''' density ratio (rhoL - rhoV) / rhoV (TrayFunc.CalcLiqHtColwellM, Colwell's weir coefficient).
    ''' </summary>
    Private Sub KLiqColwellM(ByVal dblDensRatio As Double, ByVal dblOpenFrac As Double, ByVal dblWeirHtM As Double, ByVal dblVapVelMS As Double,
                             ByVal dblLiqLoadM2S As Double, ByRef dblKadjustM As Double, ByRef dblKLiqM As Double)
        dblKLiqM = TF.CalcLiqHtColwellM(1 / dblDensRatio, dblOpenFrac, dblWeirHtM, dblVapVelMS, dblLiqLoadM2S, dblKadjustM, 3)
    End Sub

    ''' <summary>
    ''' Froth head the vapour adds over the clear liquid, m of liquid: its velocity head through
    ''' the open fraction, rhoV / rhoL * (u / open fraction)^2 / (2 g). The hole ratio does not enter it.
    ''' </summary>
    Private Function FrothRelativeDensity(ByVal dblVapLiqDens As Double, ByVal dblHoleRatio As Double, ByVal dblOpenFrac As Double, ByVal dblVelMS As Double) As Double
        Return dblVapLiqDens * (dblVelMS / dblOpenFrac) ^ 2 / (2 * TF.GSI)
    End Function

    ''' <summary>As FrothRelativeDensity, in froth of density dblFrothDens.</summary>
    Private Function FrothRelDensity(ByVal dblVapLiqDens As Double, ByVal dblHoleRatio As Double, ByVal dblOpenFrac As Double, ByVal dblVelMS As Double,
                                     ByVal dblFrothDens As Double) As Double
        Return FrothRelativeDensity(dblVapLiqDens, dblHoleRatio, dblOpenFrac, dblVelMS) * dblFrothDens
    End Function

    ''' <summary>
    ''' Equivalent hole diameter of a valve, in: the circle of the unit's open area, no larger than
    ''' the valve. The valve type does not enter it.
    ''' </summary>
    Default Friend ReadOnly Property EqHoleDiaIn(ByVal intValveType As Short, ByVal dblUnitOpAreaFt2 As Double, ByVal dblValveDiaIn As Double) As Double
        Get
            Return System.Math.Min(System.Math.Sqrt(4 * dblUnitOpAreaFt2 * 144 / oConv.Pi), dblValveDiaIn)
        End Get
    End Property

End Class

''' <summary>The name TrDTray (017) uses for the TR-123 pressure drop (PDropS123Combi).</summary>
Public Class Tr123PressureDrop
    Inherits TrayDesignCalculator
End Class
End Namespace
