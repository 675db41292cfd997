' Fills one panel's results with every flood, entrainment, baffle and weep figure the tray needs,
' then picks a single final jet-flood percent. FloodsCalc runs each flood model in turn against
' the same Tray, Pnl and PnlRes, and the models write their results into PnlRes. Some fields are
' written by more than one call, and the selection step near the end reads the stored fields by
' tray type. Nye trays get extra runs whose percents are copied to locals before the design-flow
' runs. Baffle TR130 and weep rates are computed last.
Option Strict Off
Option Explicit On

Imports System.Math
Imports KGTrayObjects
Imports AlleRio

Public Class fldMain

    ''' <summary>
    ''' Only FRIFld, KerFld, BellaviaFld and tf are created with the class. FloodsCalc sets each
    ''' other model field to a new instance right before using it.
    ''' </summary>
    Private EqXIII As FieldEquations
    Private FRIFld As New FriFloodModel
    Private GTFFLd As GtfFlood
    Private FanFld As FanFloodModel
    Private KerFld As New TrayFloodCalculator
    Private BrcKerFld As BrandXCalculator
    Private BellaviaFld As New FldBELLAVIA
    Private BaffFld As FldBaffle
    Private Baffle As FldBaffle
    Private SiveFld As FldSiev
    Private BlowFld As FldBlow
    Private NorProFLd As ProValveFloodModel
    Private BubCapFld As FldBubCap
    Private SFNewFld As FldSFNew
    Private tf As New TrayFunc


#Region " Completing Panel Results "
    ''' <summary>
    ''' Every output goes into PnlRes. EV trays with an outlet weir longer than IC take the short
    ''' path and get only NyeRatio, isJetFldOK and pctJetFldFinal.
    ''' </summary>
    Public Sub FloodsCalc(ByVal Tray As wTray, ByVal Pnl As Panel, ByRef PnlRes As wPnlRes)

        Dim pctFloodTemp As Double, isFloodValid As Boolean, Dh As Double, LiqRateMin As Double
        Dim pctFloodAlt As Double, PctFloodKER As Double, isFloodValidTemp As Boolean, pctEntRD As Double
        Dim CbAt10RD As Double, CbAt50RD As Double
        Dim PctFloodKERNye As Double, FRINye As Double, BELLAVIANye As Double

        With PnlRes
            ' Example: 10 cfs through the panel and 2 cfs through Nye inserts give 1.2. The
            ' panel-only rate must be nonzero for the ratio to be finite.
            .NyeRatio = (.VapRatePnlOnlyCFS + .NyeInsVapRateCFS) / .VapRatePnlOnlyCFS
        End With

        If (Not Pnl.WeirLgtOutletIn <= IC) = True And (Tray.intValveTypeNum = lngTypeEV) = True Then
            PnlRes.isJetFldOK = True
            PnlRes.pctJetFldFinal = IC
        Else
            With Tray
                ' The RD estimate runs only for these seven types. For all other types this sub
                ' leaves PctFloodSFNew10Ent and the related fields as they were.
                If .intValveTypeNum = lngTypeNSCP Or .intValveTypeNum = lngTypeCP Or .intValveTypeNum = lngTypeCF Or .intValveTypeNum = lngTypeCF2 _
                Or .intValveTypeNum = lngTypeVGCCP Or .intValveTypeNum = lngTypeSfm Or .intValveTypeNum = lngTypeFV Then
                    SFNewFld = New FldSFNew
                    ' The promoter flag needs both the tray setting and a panel BubbleProm above
                    ' IC. Spacing is sent as inches times SC, which JetFloodRD divides back out.
                    pctFloodTemp = SFNewFld.JetFloodRD(.intValveTypeNum, _
                                                (.isBubblePromoters And Pnl.BubbleProm > IC), _
                                                PnlRes.CFactorFtS, _
                                                PnlRes.WeirLoadGpmFtWithoutBypass, _
                                                .SurfTen, .LiqDensKgM3, .VapDensKgM3, _
                                                .NetRiseIn * FC, _
                                                Pnl.SpacingAboveIn * SC, _
                                                pctFloodAlt, pctEntRD, CbAt10RD, CbAt50RD)

                    ' Percents are divided by SystemFactor and capacities are multiplied by it.
                    ' With 0.9, a raw 90 percent becomes 100 and a CbAt10 of 0.40 becomes 0.36.
                    PnlRes.PctFloodSFNew10Ent = pctFloodTemp / .SystemFactor
                    PnlRes.PctEntSFNew = pctEntRD / .SystemFactor
                    PnlRes.PctFloodSFNew95Ent = pctFloodAlt / .SystemFactor
                    PnlRes.CbAt10SFNewFtS = CbAt10RD * .SystemFactor
                    PnlRes.CbAt50SFNewFtS = CbAt50RD * .SystemFactor

                    SFNewFld = Nothing
                End If

                'Calculate Eq XIII results.
                EqXIII = New FieldEquations
                EqXIII.CalcEqXIII(Tray, Pnl, PnlRes, 100)

                'Calculate FRI112 results.
                If .isNyeTrays = True Then ' We should treat arrival flow as design flow for NYE trays
                    ' The arrival-flow run goes first, so its percent is copied to FRINye before
                    ' the design-flow run on the next call.
                    isFloodValidTemp = FRIFld.CalcField112(Tray, Pnl, PnlRes, False)
                    FRINye = PnlRes.pctFldFRI112
                End If

                ' This FRI112 flag is replaced at once. isFRIFldOK ends as the CalcField138 result
                ' for CV trays and the CalcFieldKE result otherwise, and bubble-cap trays replace
                ' it again below.
                PnlRes.isFRIFldOK = FRIFld.CalcField112(Tray, Pnl, PnlRes, True)
                If .intValveTypeNum = lngTypeCV Then
                    PnlRes.isFRIFldOK = FRIFld.CalcField138(Tray, Pnl, PnlRes, False)
                Else
                    PnlRes.isFRIFldOK = FRIFld.CalcFieldKE(Tray, Pnl, PnlRes, False)
                End If

                'Calculate GTF results.
                GTFFLd = New GtfFlood
                PnlRes.isGTFFldOK = GTFFLd.ComputeGtfFlood(Tray, Pnl, PnlRes)
                GTFFLd = Nothing
                'Calculate BELLAVIA results.
                BellaviaFld.ComputeBellaviaFlood(Tray, Pnl, PnlRes)
                If .isNyeTrays = True Then
                    ' The percent is copied out here because the next call overwrites pctFldBELLAVIA.
                    BellaviaFld.ComputeBellaviaFlood(Tray, Pnl, PnlRes, False)
                    BELLAVIANye = PnlRes.pctFldBELLAVIA
                End If
                BellaviaFld.ComputeBellaviaFlood(Tray, Pnl, PnlRes, True)
                If .isProValve = True Then
                    'Calculate Normal & ProValve results.
                    NorProFLd = New ProValveFloodModel
                    PnlRes.pctFldProValve = NorProFLd.NormalProValveFloodCalc(Tray, Pnl, PnlRes, False)
                    NorProFLd = Nothing
                End If

                If .isBubbleCapTrays = True Then
                    'Calculate bubble cap trays results.
                    BubCapFld = New FldBubCap
                    PnlRes.pctFldBCapTR78S = BubCapFld.CalculateBubbleCapEntrainment(Tray, Pnl, PnlRes)
                    PnlRes.pctFldBCapTR150 = BubCapFld.CalculateEntrainment(Tray, Pnl, PnlRes, isFloodValidTemp)
                    PnlRes.isFRIFldOK = isFloodValidTemp
                    BubCapFld = Nothing
                    EqXIII.CalcEqXIII(Tray, Pnl, PnlRes, Dryt)
                End If

                ' Flood calcs for Baffle Tray.
                If .isBaffleTray = True Or .intValveTypeNum = lngTypeEV Then
                    BaffFld = New FldBaffle
                    PnlRes.pctFldBaffleTR102 = BaffFld.FldBaffTR102(Tray, Pnl, PnlRes)
                    If .isBaffleTray = True Then
                        BaffFld.CalcFieldBaff_TR115(Tray, Pnl, PnlRes)
                    Else
                        BaffFld.DualflowCalc(Tray, Pnl, PnlRes)
                    End If
                    BaffFld = Nothing
                End If

                'Calculate Fan and GFC results.

                FanFld = New FanFloodModel
                Dh = .HoleDiaIn
                ' Fan's hole diameter is overridden only for Nye trays of SF type 3 or 4. The
                ' FV-like list gets 3*IC, and NSCP, CP, CF, CF2 and NYE get 3.25*IC.
                If .isNyeTrays = True And .isSFrType3or4Trays = True Then
                    If .intValveTypeNum = lngTypeKskv Or .intValveTypeNum = lngTypeFV Or .intValveTypeNum = lngTypeVu200 Or _
                       .intValveTypeNum = lngTypeFVOrig Or .intValveTypeNum = lngTypeVsc Or .intValveTypeNum = lngTypeSsv Or _
                       .intValveTypeNum = lngTypeMsdt Or .intValveTypeNum = lngTypeVST Then Dh = 3 * IC
                    If .intValveTypeNum = lngTypeNSCP Or .intValveTypeNum = lngTypeCP Or .intValveTypeNum = lngTypeCF Or _
                       .intValveTypeNum = lngTypeCF2 Or .intValveTypeNum = lngTypeNYE Then Dh = 3.25 * IC
                End If
                PnlRes.pctFldFan = FanFld.CalcField117(Tray, Pnl, _
                                                PnlRes, _
                                                PnlRes.LiqRateWithoutMSDGPM, _
                                                Dh, isFloodValidTemp)
                PnlRes.isFANFldOK = isFloodValidTemp

                ' GFC resets Dh and applies its own sizes to every tray, Nye or not: 0.25 for the
                ' FV-like list, 3.25*IC for CP, CF and CF2, and 4*IC for NSCP and NYE.
                Dh = .HoleDiaIn
                If .intValveTypeNum = lngTypeKskv Or .intValveTypeNum = lngTypeFV Or .intValveTypeNum = lngTypeVu200 Or _
                .intValveTypeNum = lngTypeFVOrig Or .intValveTypeNum = lngTypeVsc Or .intValveTypeNum = lngTypeSsv Or _
                .intValveTypeNum = lngTypeMsdt Or .intValveTypeNum = lngTypeVST Then Dh = 0.25
                If .intValveTypeNum = lngTypeCP Or .intValveTypeNum = lngTypeCF Or _
                .intValveTypeNum = lngTypeCF2 Then Dh = 3.25 * IC
                If .intValveTypeNum = lngTypeNSCP Or .intValveTypeNum = lngTypeNYE Then Dh = 4 * IC
                PnlRes.pctFldGFC = FanFld.CalcField117(Tray, Pnl, _
                                                PnlRes, _
                                                PnlRes.LiqRateWithoutMSDGPM, _
                                                Dh, isFloodValidTemp)

                ' When the GFC run is valid but the weir load is under QLMin, GFC is rerun at
                ' QLMin per foot of outlet weir, and the larger valid percent is kept. Example: 8
                ' gpm over 4 ft is 2 gpm/ft; if QLMin exceeds that, the rerun uses QLMin*4.
                ' pctFloodAlt can be reused because its RD value was stored above.
                If isFloodValidTemp = True And (PnlRes.LiqRateWithoutMSDGPM / Pnl.WeirLgtOutletFt) < QLMin Then
                    LiqRateMin = QLMin * Pnl.WeirLgtOutletFt
                    pctFloodAlt = FanFld.CalcField117(Tray, Pnl, _
                                    PnlRes, _
                                    LiqRateMin, _
                                    Dh, isFloodValidTemp)
                    If isFloodValidTemp = True Then If PnlRes.pctFldGFC < pctFloodAlt Then PnlRes.pctFldGFC = pctFloodAlt

                End If


                If .isNyeTrays = True Then
                    'NYE trays no MSD or MSDGPM
                    isFloodValidTemp = KerFld.EvaluateFlooding(Tray, Pnl, PnlRes, PctFloodKERNye, False, False, False)
                End If

                ' Calcs KER field with MSD deduction.
                PnlRes.isKERFldOK = KerFld.EvaluateFlooding(Tray, Pnl, PnlRes, PctFloodKER, True, False, False)
                PnlRes.pctFldKER = PctFloodKER

                ' Calcs KER field w/o MSD deduction.
                If .isProValve = True Then
                    ' Calcs ProValve case base on KER Field w/o deduction.
                    PnlRes.isKERFldUncorrectedOK = KerFld.EvaluateFlooding(Tray, Pnl, PnlRes, PctFloodKER, True, True, True)
                Else
                    ' Non-ProValve trays pass isNyeTrays where ProValve trays pass True.
                    PnlRes.isKERFldUncorrectedOK = KerFld.EvaluateFlooding(Tray, Pnl, PnlRes, PctFloodKER, .isNyeTrays, True, True)
                End If
                PnlRes.pctFldKERUncorrected = PctFloodKER

                'Calculate Brc Ker only
                BrcKerFld = New BrandXCalculator
                BrcKerFld.CalculateBrandX(Tray, Pnl, PnlRes)

                ' Calculate Sieve results.
                SiveFld = New FldSiev
                ' As SieveFldCalc shows, this flag is False whenever isConstLiq is set.
                PnlRes.isSieveFldOK = SiveFld.SieveFldCalc(Tray, Pnl, PnlRes)
                SiveFld = Nothing

                ' This stays False on every path that does not set it. Those paths are CV trays
                ' above 15.67 percent open area, bubble cap, baffle or EV trays, and the BELLAVIA
                ' fallback. isJetFldOK then reports False for all of them.
                isFloodValid = False
                ' The final jet flood is chosen by type in priority order. CV uses BELLAVIA above
                ' 15.67 percent open area and FRI at or below it. Other trays use KER types first,
                ' then bubble caps, then baffle or EV, then BELLAVIA. Nye trays read the percents
                ' copied earlier.
                If .intValveTypeNum = lngTypeCV Then
                    ' 1st. CV Trays uses either FRI112 or BELLAVIA to control
                    If (Not Pnl.pctOpenArea <= 15.67) = True Then
                        If .isNyeTrays = True Then
                            pctFloodTemp = BELLAVIANye
                        Else
                            pctFloodTemp = PnlRes.pctFldBELLAVIA
                        End If

                    Else
                        If .isNyeTrays = True Then
                            pctFloodTemp = FRINye
                        Else
                            ' isNewSieveModel picks FRI138 over FRI112 here, and TR150 over TR78S
                            ' for bubble caps.
                            If .isNewSieveModel = True Then
                                pctFloodTemp = PnlRes.pctFldFRI138
                            Else
                                pctFloodTemp = PnlRes.pctFldFRI112
                            End If
                        End If
                        isFloodValid = PnlRes.isFRIFldOK
                    End If
                Else

                    ' FCP is in this KER list even though the RD estimate above does not run for
                    ' it.
                    If (.intValveTypeNum = lngTypeNSCP Or _
                        .intValveTypeNum = lngTypeCP Or _
                        .intValveTypeNum = lngTypeFCP Or _
                        .intValveTypeNum = lngTypeCF Or _
                        .intValveTypeNum = lngTypeCF2 Or _
                        .isProValve = True Or _
                        .intValveTypeNum = lngTypeNYE) Then
                        '2nd. Use KER for FCP and ProValve Trays
                        If .isNyeTrays = True Then
                            pctFloodTemp = PctFloodKERNye
                        Else
                            pctFloodTemp = PnlRes.pctFldKER
                        End If
                        isFloodValid = PnlRes.isKERFldOK
                    Else
                        If .isBubbleCapTrays = True Then '3rd use BCr150 or BCr78S
                            If .isNewSieveModel = True Then
                                pctFloodTemp = PnlRes.pctFldBCapTR150
                            Else
                                pctFloodTemp = PnlRes.pctFldBCapTR78S
                            End If
                        Else
                            If .isBaffleTray = True Or .intValveTypeNum = lngTypeEV Then '4th  Use baffle for baffle trays
                                pctFloodTemp = PnlRes.pctFldBaffleTR102
                            Else
                                If .isNyeTrays = True Then
                                    pctFloodTemp = BELLAVIANye
                                Else
                                    pctFloodTemp = PnlRes.pctFldBELLAVIA
                                End If

                            End If
                        End If
                    End If

                    ' The parentheses give (SF type 3 or 4 Or lngSFMSDTSiNYE) And ProValve. The
                    ' divide by CorrUFactor applies to non-CV trays only.
                    If (.isSFrType3or4Trays = True Or .intSFType = lngSFMSDTSiNYE) And .isProValve = True Then
                        pctFloodTemp = pctFloodTemp / CorrUFactor
                    End If
                End If

                ' pctJetFldFinalCurr keeps the method-based value. Only pctJetFldFinal takes the
                ' RD result when isNewRDResult is set, while isJetFldOK still reports the chosen
                ' method's flag.
                PnlRes.pctJetFldFinalCurr = pctFloodTemp

                If .isNewRDResult = True Then
                    pctFloodTemp = PnlRes.PctFloodSFNew10Ent
                End If

                PnlRes.pctJetFldFinal = pctFloodTemp
                PnlRes.isJetFldOK = isFloodValid


                ' Block of code for Baffle calcs
                Baffle = New FldBaffle
                ' TR130 and the weep calculation run for every tray outside the EV short path.
                Baffle.CalcFieldBaff_TR130(Tray, Pnl, PnlRes)
                Baffle = Nothing

                ' Weep Rate (Blow) Field
                BlowFld = New FldBlow
                ' CV trays use their own weep routine, and all other types share CalcBlow_Others.
                If .intValveTypeNum = lngTypeCV Then
                    BlowFld.CalcBlow_CV(Tray, Pnl, PnlRes)
                Else
                    BlowFld.CalcBlow_Others(Tray, Pnl, PnlRes)
                End If

            End With

        End If


    End Sub
#End Region

End Class
