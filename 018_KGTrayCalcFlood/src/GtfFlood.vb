' Computes a flood percentage, spray height and entrainment for one tray panel under the GTF
' method and writes them into the panel result record, returning a success flag. Valve-type blocks
' first set the coefficients inLLe, inLVe, inLRe, inOAo and HoleFactorC. Geometry and density
' factors that do not depend on the trial value are then fixed. A loop finds the ratio x between
' the limiting vapor mass rate VLtd and the actual VapMassRate, with liquid loads scaled by x. The
' first pass also yields spray height and VapFloodFact, and the final x gives pctFldGTF, while
' VapFloodFact feeds the entrainment estimate.
Imports MethodBodyCodec
Imports KGTrayObjects
Imports AlleRio

Public Class GtfFlood
    '
    Private TrayFunc As New TrayFunc
    '
    Friend Function ComputeGtfFlood(ByVal wTr As wTray, ByVal wPnl As Panel, ByRef wRtPnl As wPnlRes) As Boolean
        ' Tray properties are read through wTr, panel geometry through wPnl, and results go into
        ' the ByRef wRtPnl, which is the only record this function writes.
        With wTr
            '
            ' correlation inputs
            Dim inLLe, inLVe, inLRe, HoleFactorC, inOAo, inCapFact, RiseFact As Double
            Dim WeirLgt, ChordLgt, XK1, FlowWidth, xactArea As Double
            Dim ClrCoefX, ClrCoefAj, dADPD, inVSTR, SprayHtAjusted As Double
            Dim x, fx, xBound, xLow, xHigh, xTol, fPrev, xPrev As Double
            Dim iCalc, iNewtonsMax As Short
            Dim bRes As Boolean
            Dim inVBo, inWeirHtHtil, WeirLoad, inVAo, VAp, VAop, AreaShiftFact, AreaShiftMin As Double
            Dim ArgZ2, ARGZ, AVP, VP1, VapFlowArea, VJc, ApOut, VLtd As Double
            Dim RatioInv, VapTerm, inVJ1, SprayHeight, FmaxValue, inVJ, VapFloodFact As Double
            Dim FloodFactCorr, EntrainArg, VapMassRate As Double
            '
            VapMassRate = wRtPnl.VapRateCFS * .VapDensLbFt3 * ConstantTable.ap(21)
            ' bRes is replaced only when the iteration reaches its pass limit, or it keeps this
            ' starting value when the loop exits otherwise.
            bRes = ConstantTable.ak(0) <> 0
            '
            inOAo = ConstantTable.ap(2) + wPnl.HoleAreaSqFt / wPnl.CorrectedActiveAreaSqFt
            '
            inLLe = ConstantTable.ap(2)
            ' These three loading coefficients stay at ap(2) unless a valve-type block below
            ' replaces them.
            inLVe = ConstantTable.ap(2)
            inLRe = ConstantTable.ap(2)
            '
            If (.intValveTypeNum = ConstantTable.ak(15)) Then
                ' The valve-type blocks are separate Ifs, so if a type number met more than one
                ' test, the later block's values would overwrite the earlier ones; a type matching
                ' none leaves HoleFactorC at its Double default of zero.
                inOAo = ConstantTable.ap(237) * inOAo
                HoleFactorC = Math.Exp(ConstantTable.ap(14) * .HoleDiaIn)
            End If
            '
            If (.intValveTypeNum = ConstantTable.ak(7) Or
                .intValveTypeNum = ConstantTable.ak(26) Or
                .intValveTypeNum = ConstantTable.ak(19) Or
                .intValveTypeNum = ConstantTable.ak(20) Or
                .intValveTypeNum = ConstantTable.ak(1) Or
                .intValveTypeNum = ConstantTable.ak(0) Or
                .intValveTypeNum = ConstantTable.ak(6) Or
                .intValveTypeNum = ConstantTable.ak(5) Or
                .intValveTypeNum = ConstantTable.ak(22)) Then
                If (.LUnitNetRiseIn > ConstantTable.ap(212)) Then  ' recalculation for units with overhang
                    ' Each coefficient takes the form a - b / exp(sqrt(rise)) and approaches a as
                    ' the rise grows; a rise of 4 gives sqrt 2 and e^2 ≈ 7.39, so inLLe = ap(335)
                    ' - ap(336) / 7.39.
                    RiseFact = Math.Exp(Math.Sqrt(.LUnitNetRiseIn))
                    inLLe = ConstantTable.ap(335) - ConstantTable.ap(336) / RiseFact
                    inLVe = ConstantTable.ap(337) - ConstantTable.ap(338) / RiseFact
                    inLRe = ConstantTable.ap(339) - ConstantTable.ap(340) / RiseFact
                End If
                ' This scales inOAo after any overhang recalculation, so it keeps the open-area
                ' ratio built from HoleAreaSqFt.
                inOAo = ConstantTable.ap(341) * inOAo
                HoleFactorC = ConstantTable.ap(342)
            End If
            '
            If (.intValveTypeNum = ConstantTable.ak(14)) Then
                inOAo = ConstantTable.ap(343) * inOAo
                HoleFactorC = ConstantTable.ap(255)
                If (.NetRiseIn > ConstantTable.ap(344)) Then
                    RiseFact = Math.Exp(Math.Sqrt(.NetRiseIn))
                    inLLe = ConstantTable.ap(335) - ConstantTable.ap(345) / RiseFact
                    inLVe = ConstantTable.ap(337) - ConstantTable.ap(346) / RiseFact
                    inLRe = ConstantTable.ap(339) - ConstantTable.ap(347) / RiseFact
                End If
            End If
            '
            If (.intValveTypeNum = ConstantTable.ak(9) Or .intValveTypeNum = ConstantTable.ak(27)) Then
                inOAo = ConstantTable.ap(66) * inOAo
                HoleFactorC = ConstantTable.ap(342)
                ' Unlike the earlier blocks, this one fixes inLVe and inLRe before the rise test,
                ' so they differ from ap(2) even for units without overhang.
                inLVe = ConstantTable.ap(348)
                inLRe = ConstantTable.ap(349)
                If (.LUnitNetRiseIn > ConstantTable.ap(212)) Then ' recalculation for units with overhang
                    RiseFact = Math.Exp(Math.Sqrt(.LUnitNetRiseIn))
                    inLLe = ConstantTable.ap(335) - ConstantTable.ap(336) / RiseFact
                    inLVe = ConstantTable.ap(337) - ConstantTable.ap(350) / RiseFact
                    inLRe = ConstantTable.ap(339) - ConstantTable.ap(351) / RiseFact
                End If
            End If
            '
            If (.intValveTypeNum = ConstantTable.ak(11) Or
                .intValveTypeNum = ConstantTable.ak(13) Or
                .intValveTypeNum = ConstantTable.ak(12) Or
                .intValveTypeNum = ConstantTable.ak(37) Or
                .isProValve) Then
                ' This block replaces inOAo outright, dropping the hole-to-active-area ratio set
                ' earlier.
                inOAo = ConstantTable.ap(343)
                HoleFactorC = ConstantTable.ap(352)
                inLVe = ConstantTable.ap(348)
                inLRe = ConstantTable.ap(349)
                ' Pro valves always recompute the coefficients from LUnitNetRiseIn, with no
                ' threshold on the rise.
                If (.isProValve) Then
                    RiseFact = Math.Exp(Math.Sqrt(.LUnitNetRiseIn))
                    inLLe = ConstantTable.ap(335) - ConstantTable.ap(353) / RiseFact
                    inLVe = ConstantTable.ap(337) - ConstantTable.ap(354) / RiseFact
                    inLRe = ConstantTable.ap(339) - ConstantTable.ap(355) / RiseFact
                Else
                    If .NetRiseIn > ConstantTable.ap(356) Then
                        RiseFact = Math.Exp(Math.Sqrt(.NetRiseIn))
                        inLLe = ConstantTable.ap(335) - ConstantTable.ap(353) / RiseFact
                        inLVe = ConstantTable.ap(337) - ConstantTable.ap(354) / RiseFact
                        inLRe = ConstantTable.ap(339) - ConstantTable.ap(355) / RiseFact
                    End If
                End If
            End If
            '
            WeirLgt = wPnl.WeirLgtOutletFt * ConstantTable.ap(213)
            ChordLgt = wPnl.ChordLgtOutletFt * ConstantTable.ap(213)
            ' The weir length is capped at the chord length, both in the same ap(213) units.
            If (WeirLgt > ChordLgt) Then
                WeirLgt = ChordLgt
            End If
            XK1 = wPnl.DcmOutTopWdtFt * wRtPnl.rtDcmVapFlow     ' DCM outlet width times DCM outlet vapor rate
            inCapFact = ConstantTable.ap(2)
            If (.intValveTypeNum = ConstantTable.ak(26) Or .intValveTypeNum = ConstantTable.ak(5) _
            Or .intValveTypeNum = ConstantTable.ak(22)) Then
                inCapFact = ConstantTable.ap(357)
            End If
            '
            FlowWidth = ConstantTable.ap(213) * wPnl.CorrectedActiveAreaSqFt / wPnl.FlowPathLgtFt
            xactArea = wPnl.pctOpenArea / ConstantTable.ap(20)
            '
            If (xactArea > ConstantTable.ap(358)) Then xactArea = ConstantTable.ap(358)
            ClrCoefX = ConstantTable.ap(359) + ConstantTable.ap(360) / (Math.Exp(ConstantTable.ap(361) * xactArea))
            ' ClrCoefAj grows with the liquid-to-vapor density ratio, while dADPD uses the inverse
            ' ratio for the downcomer terms.
            ClrCoefAj = Math.Pow(.LiqDensLbFt3 / .VapDensLbFt3, ConstantTable.ap(362))
            dADPD = Math.Pow(.VapDensLbFt3 / .LiqDensLbFt3, ConstantTable.ap(363))
            inVSTR = ConstantTable.ap(2)
            If (.intValveTypeNum = ConstantTable.ak(15)) Then
                ClrCoefAj = ClrCoefAj * ConstantTable.ap(364)
                inVSTR = ConstantTable.ap(2) - ConstantTable.ap(9) / (Math.Exp(ConstantTable.ap(365) * .HoleDiaIn))
            End If
            '
            SprayHtAjusted = ConstantTable.ap(366) * Math.Sqrt(.VapDensLbFt3) / Math.Pow(.DensDiffLbFt3, ConstantTable.ap(35)) * wPnl.SpacingAboveIn

            ' fPrev and xPrev start at zero and are handed to TrayFunc.Iterate with the bounds,
            ' tolerance and iteration cap.
            x = ConstantTable.ap(2)
            iNewtonsMax = CShort(ConstantTable.ak(0))
            xBound = ConstantTable.ap(0)
            xLow = ConstantTable.ap(1)
            xHigh = ConstantTable.ap(3)
            xTol = ConstantTable.ap(324)
            iCalc = CShort(ConstantTable.ak(1))

            ' First pass (iCalc = ak(1)) takes x directly as VLtd / VapMassRate and records spray
            ' height; later passes hand fx = x - VLtd / VapMassRate to TrayFunc.Iterate, which moves x
            ' toward the point where the two agree.
            Do
                ' x multiplies every liquid load in this pass, so each trial evaluates the tray
                ' with liquid scaled by the same ratio as vapor.
                inVBo = Math.Pow(x * wRtPnl.LoadInWeirWithoutBypass, ConstantTable.ap(367))
                inWeirHtHtil = ConstantTable.ap(368) * wPnl.WeirHtIn + ConstantTable.ap(369) * inVBo
                ' An effective weir height above the spacing is replaced by ap(370) times the
                ' spacing before the clearance SpacingAboveIn - inWeirHtHtil enters VLtd.
                If (inWeirHtHtil > wPnl.SpacingAboveIn) Then inWeirHtHtil = ConstantTable.ap(370) * wPnl.SpacingAboveIn

                WeirLoad = x * wRtPnl.LiqRateWithoutMSDGPM / WeirLgt
                ' WeirLoad is capped at ap(20) before it sets the exponential decay in the VAp
                ' terms.
                If (WeirLoad > ConstantTable.ap(20)) Then WeirLoad = ConstantTable.ap(20)
                inVAo = x * wRtPnl.LiqRateWithoutMSDGPM / FlowWidth

                If (.intValveTypeNum = ConstantTable.ak(15)) Then
                    VAp = inVSTR * ClrCoefAj * (ConstantTable.ap(371) + ConstantTable.ap(372) * xactArea * xactArea / (ClrCoefX * Math.Exp(ConstantTable.ap(373) * WeirLoad)))
                    VAop = ConstantTable.ap(374) * ClrCoefAj * inVAo * inVSTR
                Else
                    VAp = inCapFact * ClrCoefAj * (ConstantTable.ap(375) * inLLe + inLVe * ConstantTable.ap(376) * xactArea * xactArea / (ClrCoefX * Math.Exp(ConstantTable.ap(210) * WeirLoad)))
                    VAop = inLRe * ConstantTable.ap(377) * ClrCoefAj * inVAo
                End If

                ' shifted area correction
                AreaShiftFact = wPnl.ShiftedAreaSqFt / wPnl.CorrectedActiveAreaSqFt
                ' A shifted-area ratio at or below ap(19) leaves the factor at ap(2); otherwise
                ' the factor is ap(2) minus the ratio, with a floor at ap(378).
                If If(AreaShiftFact <= ConstantTable.ap(19), 0, 1) = ConstantTable.ak(1) Then
                    AreaShiftFact = ConstantTable.ap(2)
                Else
                    AreaShiftFact = ConstantTable.ap(2) - AreaShiftFact
                    If AreaShiftFact < ConstantTable.ap(378) Then
                        If .VapDensLbFt3 < ConstantTable.ap(289) Then
                            AreaShiftFact = ConstantTable.ap(378)
                        Else
                            ' At higher vapor density the floor shrinks with the square root of
                            ' the density; a density of four times ap(289) gives a floor of
                            ' ap(378) × 0.5.
                            AreaShiftMin = ConstantTable.ap(378) * Math.Sqrt(ConstantTable.ap(289) / .VapDensLbFt3)
                            If AreaShiftFact < AreaShiftMin Then AreaShiftFact = AreaShiftMin
                        End If
                    End If
                End If
                VAp = VAp * AreaShiftFact
                VAop = VAop * AreaShiftFact

                ArgZ2 = ConstantTable.ap(379) * dADPD * inVBo / (XK1 * ConstantTable.ap(213))
                ' Arguments above ap(380) skip the exponential and take the saturated value ap(2)
                ' directly.
                If ArgZ2 > ConstantTable.ap(380) Then
                    ArgZ2 = ConstantTable.ap(2)
                Else
                    ArgZ2 = ConstantTable.ap(2) - ConstantTable.ap(2) / Math.Exp(ArgZ2)
                End If
                ' The length ratio here equals one unless WeirLgt was cut to the chord length, in
                ' which case it exceeds one and raises ARGZ.
                ARGZ = dADPD * WeirLoad * (wPnl.WeirLgtOutletFt * ConstantTable.ap(213) / WeirLgt) * ConstantTable.ap(76)

                ARGZ = ARGZ * AreaShiftFact
                AVP = VAp / Math.Pow(wPnl.OpenAreaSqFt, ConstantTable.ap(35))
                VP1 = VAop / Math.Pow(wPnl.CorrectedActiveAreaSqFt, ConstantTable.ap(35))
                VapFlowArea = wPnl.CorrectedActiveAreaSqFt + ArgZ2 * wPnl.DcmOutTopNetAreaSqFt * wRtPnl.rtDcmVapFlow
                VJc = ARGZ / (VapFlowArea * VapFlowArea)
                ApOut = SprayHtAjusted / Math.Pow(wPnl.FreeAreaSqFt, ConstantTable.ap(35))
                ' Each resistance term is divided by a power of its own area, so a larger sum of
                ' AVP, VP1, VJc and ApOut lowers the limiting vapor rate VLtd.
                VLtd = ConstantTable.ap(381) * Math.Sqrt(.LiqDensLbFt3 * .VapDensLbFt3 * (wPnl.SpacingAboveIn - inWeirHtHtil) / (AVP + VP1 + VJc + ApOut))
                If iCalc = ConstantTable.ak(1) Then
                    x = VLtd / VapMassRate
                    ' RatioInv is capped at ap(2), so the spray terms below stay bounded when x is
                    ' small.
                    RatioInv = ConstantTable.ap(2) / x
                    If (RatioInv > ConstantTable.ap(2)) Then
                        RatioInv = ConstantTable.ap(2)
                    End If

                    VapTerm = Math.Pow(VapMassRate / ConstantTable.ap(381), ConstantTable.ap(35))

                    inVJ1 = Math.Pow(ConstantTable.ap(2) - RatioInv, ConstantTable.ap(368))
                    inVJ1 = .LiqDensLbFt3 * .VapDensLbFt3 * (inWeirHtHtil + inVJ1 * ConstantTable.ap(358) * wPnl.WeirHtIn)

                    SprayHeight = VapTerm * (HoleFactorC * AVP + HoleFactorC * VP1 + VJc) + inVJ1

                    ' FmaxValue subtracts the free-area spray term, relative to the spacing, from
                    ' the density product and becomes the common divisor of both spray estimates.
                    FmaxValue = .LiqDensLbFt3 * .VapDensLbFt3 - VapTerm * (ApOut / wPnl.SpacingAboveIn)

                    SprayHeight = SprayHeight / FmaxValue

                    inVJ = VapTerm * (inOAo / RatioInv) * (AVP + VP1 + VJc) + inVJ1

                    inVJ = inVJ / FmaxValue

                    ' The larger of the two spray estimates is stored as the panel spray height.
                    If (inVJ > SprayHeight) Then
                        SprayHeight = inVJ
                    End If
                    wRtPnl.SprayHtIn = SprayHeight
                    ' VapFloodFact is taken from the first-pass x only and drives the entrainment
                    ' estimate even after the iteration moves x.
                    VapFloodFact = ConstantTable.ap(20) / x
                    ' With constant liquid the loop ends here, and pctFldGTF comes from this
                    ' direct ratio.
                    If (.isConstLiq) Then Exit Do
                Else
                    fx = x - VLtd / VapMassRate
                    ' An Iterate result above ak(1) ends the loop before the pass-limit check.
                    If (Me.TrayFunc.Iterate(x, fx, xBound, xLow, xHigh, xTol, iNewtonsMax, fPrev, xPrev) > ConstantTable.ak(1)) Then Exit Do
                    ' Reaching pass ak(2) without Iterate ending the loop sets pctFldGTF to ap(19)
                    ' and replaces bRes.
                    If iCalc = ConstantTable.ak(2) Then
                        wRtPnl.pctFldGTF = ConstantTable.ap(19)
                        bRes = ConstantTable.ak(1) <> 0
                        Exit Do
                    End If
                End If
                iCalc = CShort(iCalc + ConstantTable.ak(0))
            Loop Until iCalc > ConstantTable.ak(2)
            If bRes Then
                ' Flooding is ap(20) divided by the final ratio x and corrected by the system
                ' factor, as in the entrainment input below.
                wRtPnl.pctFldGTF = ConstantTable.ap(20) / x / .SystemFactor
                FloodFactCorr = VapFloodFact / .SystemFactor
                ' FloodFactCorr divides both the exponent term and VapMassRate below, and it takes
                ' ap(1) when the comparison flag equals ak(1).
                If If(FloodFactCorr <= ConstantTable.ap(1), 0, 1) = ConstantTable.ak(1) Then FloodFactCorr = ConstantTable.ap(1)
                EntrainArg = (ConstantTable.ap(382) * wRtPnl.VapLoadCFS * (ConstantTable.ap(2) - ConstantTable.ap(20) / FloodFactCorr) * (ConstantTable.ap(383) + ConstantTable.ap(24) * Math.Sqrt(wRtPnl.LiqRateWithoutMSDGPM / WeirLgt)) / (wPnl.CorrectedActiveAreaSqFt * Math.Pow(.DensDiffLbFt3 / .VapDensLbFt3, ConstantTable.ap(12))))
                ' Exponent arguments above ap(380) take ap(384) instead of calling Math.Exp.
                If (EntrainArg > ConstantTable.ap(380)) Then
                    EntrainArg = ConstantTable.ap(384)
                Else
                    EntrainArg = Math.Exp(EntrainArg)
                End If
                '
                EntrainArg = EntrainArg * VapMassRate / (FloodFactCorr * ConstantTable.ap(0))
                ' Entrainment is expressed against the liquid mass rate scaled by the panel
                ' liquid-flow ratio rtLiqFlow.
                wRtPnl.pctEntrainmentGTF = ConstantTable.ap(20) * EntrainArg / (.LiqRateLbHr * wRtPnl.rtLiqFlow)
            End If
            ' The caller gets bRes, while the numeric results are written only into wRtPnl.
            ComputeGtfFlood = bRes
        End With
    End Function
End Class
