' Computes the area figures of one Downcomer and the louvre counts of the panels returned by
' PnlOut, writing every result back through setters and properties on those objects. When
' isSFTraysWithMFOr3T is set, a Select on dcm.intType splits a target area among the gap, the
' louvres and the CL holes. Seg1 and Seg2 work on dcm alone, while Seg3 and Seg5 pair dcm with a
' partner downcomer, share one hole count between the two, and refine the split through
' SplitEscapeArea, _trayFunc.Iterate and CLHolesNo. In the other branch, an EscAreaM2 that is not
' fixed is derived from a clearance times BtmEfChordLgtM, and a sump depth can cap it with a
' circle-segment flow area. RefClearanceIn is recomputed last from the stored area, unless an
' invalid geometry makes the method return early.
Option Strict Off
Option Explicit On

Imports System.Math

Imports KGTrayObjects
Imports AlleRio
Imports KGDefinitions.Enumerations
Imports VelteRio
Imports KGTrayCalcFlood
Imports KGTrayCalcPDrop
Imports GarvoNor
Imports KGTrayCalcDcm

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region "  Variables "

    ' =====================================================================
    '   Declare variables
    ' =====================================================================


    'Raise an Event to intimate the User of DCA Weir Hgt Design Violation.


    ' ===================================================================
    '   Global variable declaration
    ' ===================================================================

#End Region


#Region "  Procedures  "


    ''' <summary>
    ''' dcm is updated in place, and for Seg3 and Seg5 so are its partner and both panels. blnSctn
    ''' only matters on the invalid-geometry exit in the second branch, where a value of 1 raises
    ''' DesignUpdate before returning.
    ''' </summary>
    Private Sub CalculateDowncomerArea(ByRef dcm As Downcomer, ByVal blnSctn As Short)
        Dim louvreAreaLeft As Double
        Dim gapArea As Double
        Dim holeShare As Double
        Dim prevCenterHoleDiaM As Double
        Dim targetArea As Double
        Dim targetAreaO As Double
        Dim targetAreaX As Double
        Dim louvresCount As Double
        Dim clHolesTargetArea As Double
        Dim louvresCountX As Double
        Dim louvreAreaX As Double
        Dim splitRatio As Double
        Dim isSplit As Boolean
        Dim iterValue As Double
        Dim iterFunc As Double
        Dim clHolesArea As Double
        Dim pnlX As Panel
        Dim dcmX As Downcomer
        ' For Seg3 and Seg5 the partner (DcmOffCenterToS or DcmOffSideToS) and its panel become
        ' dcmX and pnlX. For every other type they alias dcm and pnlO, so any write through the X
        ' names lands on the same objects.
        Dim pnlO As Panel = PnlOut(dcm)
        If dcm.intType = TypeDowncomer.Seg3 Then
            pnlX = PnlOut(DcmOffCenterToS)
            dcmX = DcmOffCenterToS
        ElseIf dcm.intType = TypeDowncomer.Seg5 Then
            pnlX = PnlOut(DcmOffSideToS)
            dcmX = DcmOffSideToS
        Else
            pnlX = pnlO
            dcmX = dcm
        End If
        ' These locals have no initializer, so they start at 0. The paths that never assign them
        ' therefore write 0 louvres and 0 hole area into the closing totals.
        Dim clHolesCount As Double
        Dim louvreAreaO As Double
        Dim louvresCountO As Double
        Dim louvreArea As Double
        Dim holeArea As Double
        Dim min_Clrnce As Double
        Dim gapDensityFactor As Double
        If isSFTraysWithMFOr3T Then
            ' ClearanceM is cleared on entry to this branch. None of the area calculations below
            ' read it; they work from FWClearanceM, FWAreaM2 and EscAreaM2.
            dcm.ClearanceM = 0
            Dim isCLHolesSet As Boolean = False
            Dim isGapWdtFixed As Boolean = False
            Dim isFWClearanceFixed As Boolean = False
            Dim isEscAreaFixed As Boolean = dcm.isEscAreaF
            Dim isLouvresFixed As Boolean = False
            ' Seg1 and Seg2 multiply EscAreaM2 by this starting value of 360 to form their target
            ' area. Seg3 and Seg5 replace it with min_Clrnce and later with open-area ratios.
            gapDensityFactor = 360
            ' With FW clearance fixed, FWAreaM2 is treated as an input and EscAreaM2 is rebuilt
            ' from its parts at the end of each case. Otherwise FWAreaM2 is what remains of
            ' EscAreaM2 after the holes and louvres.
            If dcm.isFWClearanceF Then
                isFWClearanceFixed = True
            End If
            ' When isDesignSet is on, the area is always treated as fixed, and EscAreaM2 is
            ' refreshed from RequiredOrificeAreaFt2 using _unitConverter.M2toFt2CFac before any
            ' case reads it.
            If isDesignSet Then
                isEscAreaFixed = True
                dcm.SetEscAreaM2 = dcm.RequiredOrificeAreaFt2 * _unitConverter.M2toFt2CFac
            End If
            ' These are reset on every call, so a case that never touches louvres or hole flags
            ' starts from zero and cleared flags rather than values left over from an earlier run.
            louvreArea = 0
            louvreAreaX = 0
            louvresCount = 0
            dcm.isCLHolesLow = False
            dcm.isCLHolesHigh = False
            If dcm.isNoOfCLHolesF Then
                isCLHolesSet = True
            End If
            ' Only the Seg2 and Seg3/Seg5 paths can set isCenterHoleDia13Mm below.
            ' isCenterHoleDia19Mm is only cleared here and copied to the partner.
            dcm.isCenterHoleDia19Mm = False
            dcm.isCenterHoleDia13Mm = False
            Select Case dcm.intType
                Case TypeDowncomer.Seg1
                    isGapWdtFixed = dcm.isGapWdtF
                    dcm.isGapWdtCorrected = False
                    If isFWClearanceFixed Then
                        ' With FWClearanceM > 0 the divisor is 23 − 360 = −337, so a positive
                        ' FWAreaM2 such as 0.337 yields −0.36, which the clamp below turns into 0.
                        targetArea = If(dcm.FWClearanceM <= 0, dcm.EscAreaM2, (dcm.FWAreaM2 * gapDensityFactor / (23 - gapDensityFactor)))
                    Else
                        ' Example: EscAreaM2 = 0.01 gives targetArea = 3.6.
                        targetArea = gapDensityFactor * dcm.EscAreaM2
                    End If
                    ' When the target is zero, the gap and louvres are left untouched and gapArea
                    ' keeps its default of 0 for the closing arithmetic.
                    If targetArea < 0 Then
                        targetArea = 0
                    End If
                    If targetArea > 0 Then
                        ' The whole target goes to the gap first, and GapWdtM is read after that
                        ' assignment. Below 361 the gap is reset to 361 × GapLgtM, flagged as
                        ' corrected and fixed, and the louvres are zeroed.
                        dcm.SetGapAreaM2 = targetArea
                        If dcm.GapWdtM < 361 Then
                            dcm.SetGapAreaM2 = 361 * dcm.GapLgtM
                            dcm.isGapWdtCorrected = True
                            isGapWdtFixed = True
                            gapArea = dcm.GapAreaM2
                            pnlO.SetNoOfLouvres = 0
                        Else
                            If dcm.isSFTraysWithMF Then
                                isLouvresFixed = pnlO.isNoOfLouvresF
                                ' The louvre count is the panel's fixed count when isNoOfLouvresF
                                ' is set. Otherwise it is the floored result of CalcDowncomerWidth
                                ' for this plate hole type and louvre diameter.
                                louvresCount = If(isLouvresFixed, CDbl(pnlO.intNoOfLouvres), Floor(CalcDowncomerWidth(intPlateHoleType, pnlO.LouvreDiaM, dcm)))
                                louvreArea = louvresCount * pnlO.LouvreAreaM2(intPlateHoleType)
                                ' This checks whether the louvres plus the minimum gap (361 ×
                                ' GapLgtM) fit inside the target. Example: target 3.6, louvres
                                ' 1.0, GapLgtM 0.002 gives 1.0 + 0.722 ≤ 3.6, so the gap takes 3.6
                                ' − 1.0 = 2.6 unless its width is fixed.
                                If ((louvreArea + 361 * dcm.GapLgtM) <= targetArea) Then
                                    pnlO.SetNoOfLouvres = CShort(louvresCount)
                                    If (isGapWdtFixed = False) Then
                                        If isFWClearanceFixed Then
                                            If dcm.FWClearanceM > 0 Then
                                                gapArea = (dcm.FWAreaM2 * gapDensityFactor / (23 - gapDensityFactor)) - louvreArea
                                            Else
                                                gapArea = targetArea - louvreArea
                                            End If
                                        Else
                                            gapArea = gapDensityFactor * dcm.EscAreaM2 - louvreArea
                                        End If
                                        dcm.SetGapAreaM2 = gapArea
                                    Else
                                        gapArea = dcm.GapAreaM2
                                    End If
                                Else
                                    ' If they do not fit, the gap is pinned to its minimum. Free
                                    ' louvres then shrink to the floored remainder, while fixed
                                    ' louvres only mark the gap width as corrected.
                                    dcm.SetGapAreaM2 = 361 * dcm.GapLgtM
                                    If (isLouvresFixed) Then
                                        dcm.isGapWdtCorrected = True
                                    Else
                                        louvreArea = (targetArea - dcm.GapAreaM2)
                                        louvresCount = (louvreArea / pnlO.LouvreAreaM2(intPlateHoleType))
                                        pnlO.SetNoOfLouvres = CShort(Floor(louvresCount))
                                    End If
                                    gapArea = dcm.GapAreaM2
                                End If
                            Else
                                gapArea = dcm.GapAreaM2
                            End If
                        End If
                    End If
                    ' With FW clearance fixed, EscAreaM2 is cleared and then set to FW + gap +
                    ' louvre area, and OrificeAreaFt2 is taken from the resulting EscAreaSqFt.
                    ' Otherwise FWAreaM2 absorbs whatever is left after the gap and louvres.
                    If isFWClearanceFixed Then
                        dcm.EscAreaM2 = 0
                        dcm.SetEscAreaM2 = (dcm.FWAreaM2 + dcm.GapAreaM2) + louvreArea
                        dcm.OrificeAreaFt2 = dcm.EscAreaSqFt
                    Else
                        dcm.FWAreaM2 = (dcm.EscAreaM2 - gapArea) - louvreArea
                    End If
                    Exit Select
                Case TypeDowncomer.Seg2
                    If (dcm.isBtmEfChordLgtF = False) And (dcm.ispctBlBtmChordF = False) Then
                        ' When neither chord flag is fixed, this is (176 + 186) / 360 ≈ 1.0056
                        ' times BtmChordLgtIn. For example, 100 in becomes about 100.56.
                        dcm.BtmEfChordLgtFt = (((176.0 + 186.0) * dcm.BtmChordLgtIn) / 360.0)
                    End If
                    ' Only a fixed, positive EscAreaM2 is distributed. Otherwise the Else path
                    ' sizes holes from geometry alone and derives EscAreaM2 from them.
                    If ((dcm.isEscAreaF Or isEscAreaFixed) And dcm.EscAreaM2 > 0) Then

                        If isFWClearanceFixed Then
                            If (dcm.FWClearanceM <= 0) Then
                                targetArea = dcm.EscAreaM2
                            Else
                                targetArea = ((dcm.FWAreaM2 * gapDensityFactor) / (23 - gapDensityFactor))
                            End If
                        Else
                            dcm.FWClearanceM = 0
                            targetArea = (gapDensityFactor * dcm.EscAreaM2)
                        End If
                        ' This first value is overwritten once the louvre area is known. Holes are
                        ' sized for three times the share left after the louvres, matching the
                        ' holeArea / 3 used in the closing totals. Example: target 3.6 and louvres
                        ' 1.0 give 7.8.
                        clHolesTargetArea = (targetArea * 3.0)
                        If dcm.isSFTraysWithMF Then
                            isLouvresFixed = pnlO.isNoOfLouvresF
                            louvresCount = If(isLouvresFixed, CDbl(pnlO.intNoOfLouvres), Floor(CalcDowncomerWidth(intPlateHoleType, pnlO.LouvreDiaM, dcm)))
                            louvreArea = louvresCount * pnlO.LouvreAreaM2(intPlateHoleType)
                        Else
                            louvresCount = 0
                            louvreArea = 0
                        End If
                        clHolesTargetArea = ((targetArea - louvreArea) * 3.0)

                        ' With a fixed hole count, the hole area is count ×
                        ' CircleAreaCalc(CenterHoleDiaM). isCLHolesHigh is set when a third of it
                        ' exceeds the target, which also drops the louvres. isCLHolesLow is set
                        ' when it falls short of clHolesTargetArea.
                        If dcm.isNoOfCLHolesF Then
                            clHolesCount = dcm.NoOfCLHoles

                            isCLHolesSet = True
                            holeArea = (clHolesCount * _trayFunc.CircleAreaCalc(dcm.CenterHoleDiaM))

                            If (targetArea < (holeArea / 3)) Then
                                louvresCount = 0
                                dcm.isCLHolesHigh = True
                            End If

                            If (holeArea < clHolesTargetArea) Then dcm.isCLHolesLow = True

                            ' Only when both checks pass and the louvre count is free do the
                            ' louvres fill target − holeArea / 3, rounded to whole louvres.
                            If ((dcm.isSFTraysWithMF) And (dcm.isCLHolesHigh = False) And (dcm.isCLHolesLow = False) And (isLouvresFixed = False)) Then
                                louvreArea = (targetArea - (holeArea / 3))
                                louvresCount = Round((louvreArea / pnlO.LouvreAreaM2(intPlateHoleType)))
                            End If
                        Else
                            ' This is a trial layout with diameter 38, or the fixed
                            ' CenterHoleDiaM, passed to CLHolesNo as diameter × 161, 14 and the
                            ' chord length less 3 × EnvelopeWdtM.
                            Dim centerHoleDiaM As Double = 38
                            If (dcm.isCenterHoleDiaF) Then centerHoleDiaM = dcm.CenterHoleDiaM
                            clHolesCount = CLHolesNo(centerHoleDiaM * 161, 14, dcm.CenterlineEfChordLgtM - 3 * EnvelopeWdtM)
                            clHolesArea = (clHolesCount * _trayFunc.CircleAreaCalc(centerHoleDiaM))

                            ' If the trial layout already exceeds the hole target, its count is
                            ' adopted as final. The louvres then get target − holes / 3, floored;
                            ' a negative remainder zeroes them and flags the holes as high. For 3T
                            ' trays or fixed louvres the holes are only flagged.
                            If (clHolesTargetArea < clHolesArea) Then

                                If (dcm.isCenterHoleDiaF = False) Then dcm.isCenterHoleDia13Mm = True

                                isCLHolesSet = True

                                dcm.NoOfCLHolesSet = CDbl(clHolesCount)
                                holeArea = clHolesArea

                                If (dcm.isSFTrays3T Or pnlO.isNoOfLouvresF) Then
                                    dcm.isCLHolesHigh = True
                                Else
                                    louvreAreaLeft = (targetArea - (clHolesArea / 3))
                                    If (louvreAreaLeft < 0) Then
                                        louvresCount = 0
                                        louvreArea = 0
                                        dcm.isCLHolesHigh = True
                                    Else
                                        louvresCount = Floor((louvreAreaLeft / pnlO.LouvreAreaM2(intPlateHoleType)))
                                    End If

                                End If
                            End If
                        End If

                        ' Without a fixed or adopted count, CLHolesNo sizes the holes from the
                        ' target. The hole area uses dcm.CenterHoleDiaM as read after that call.
                        If isCLHolesSet = False Then
                            clHolesCount = CLHolesNo(dcm, clHolesTargetArea)
                            holeArea = (clHolesCount * _trayFunc.CircleAreaCalc(dcm.CenterHoleDiaM))
                            dcm.NoOfCLHolesSet = clHolesCount
                        End If
                    Else
                        ' For an area that is not fixed, holes come from geometry only and
                        ' EscAreaM2 = holeArea / 3 / 360. louvresCount is still the 0 set earlier,
                        ' so the panel's louvres are cleared below. Example: holeArea 0.036 gives
                        ' 0.012 / 360 ≈ 3.3e-5.
                        Dim centerHoleDiaM As Double = dcm.CenterHoleDiaM * 161
                        clHolesCount = CLHolesNo(centerHoleDiaM, 23 * TrayThkM + dcm.CenterHoleDiaM * 161, dcm.CenterlineEfChordLgtM - 3 * EnvelopeWdtM)
                        holeArea = (clHolesCount * _trayFunc.CircleAreaCalc(dcm.CenterHoleDiaM))
                        dcm.SetEscAreaM2 = (((holeArea / 3) / 360))
                    End If
                    ' The louvre area is recomputed from the whole count written to the panel, so
                    ' the closing totals use the stored count rather than the fractional area used
                    ' while sizing.
                    pnlO.SetNoOfLouvres = CShort(louvresCount)
                    louvreArea = (louvresCount * pnlO.LouvreAreaM2(intPlateHoleType))
                    If (isFWClearanceFixed) Then
                        dcm.EscAreaM2 = 0
                        dcm.SetEscAreaM2 = (dcm.FWAreaM2 + (holeArea / 3)) + louvreArea
                        dcm.OrificeAreaFt2 = dcm.EscAreaSqFt
                    Else
                        ' Example: EscAreaM2 3.6, holeArea 3.6 (1.2 after dividing by 3), louvres
                        ' 1.0 gives FW 1.4. With a chord of 2.0 and an envelope width of 0.1,
                        ' FWClearanceM = 1.4 / 1.7 ≈ 0.82.
                        dcm.FWAreaM2 = dcm.EscAreaM2 - (holeArea / 3) - louvreArea
                        dcm.SetFWClearanceM = dcm.FWAreaM2 / (dcm.BtmEfChordLgtM - 3 * EnvelopeWdtM)
                    End If
                    Exit Select
                Case TypeDowncomer.Seg3, TypeDowncomer.Seg5
                    ' The partner's EscAreaM2 is refreshed from its own RequiredOrificeAreaFt2 on
                    ' every call, before the fixed-area test, which reads dcm's flags only.
                    dcmX.SetEscAreaM2 = (dcmX.RequiredOrificeAreaFt2 * _unitConverter.M2toFt2CFac)

                    If ((dcm.isEscAreaF Or isEscAreaFixed) And dcm.EscAreaM2 > 0) Then
                        ' These hold the search state handed to _trayFunc.Iterate: bounds 271 and
                        ' 229, increment 63, percent 25 and a pass counter. min_Clrnce starts at
                        ' 23 when FW clearance is fixed at zero, otherwise at 360.
                        Dim iterCount As Short = 1
                        Dim maxValue As Double = 271
                        Dim minValue As Double = 229

                        If isFWClearanceFixed And (dcm.FWClearanceM = 0) Then
                            min_Clrnce = 23
                        Else
                            min_Clrnce = 360
                        End If
                        Dim increment As Double = 63
                        Dim percent As Double = 25
                        Dim searchPass As Short = 1

                        ' Each pass re-splits the area between the two sides with the current
                        ' min_Clrnce and rebuilds both targets. Only a fixed hole count keeps the
                        ' loop going, and it ends after at most 19 passes or when Iterate returns
                        ' a positive value.
                        Do
                            SplitEscapeArea(dcm, dcmX, pnlO, pnlX, min_Clrnce, splitRatio, isSplit)
                            If (isFWClearanceFixed And (dcm.FWClearanceM > 0)) Then
                                targetAreaO = (dcm.FWAreaM2 * min_Clrnce) / (23 - min_Clrnce)
                                targetAreaX = (dcmX.FWAreaM2 * min_Clrnce) / (23 - min_Clrnce)
                            Else
                                targetAreaO = min_Clrnce * dcm.EscAreaM2
                                targetAreaX = min_Clrnce * dcmX.EscAreaM2
                                If (isFWClearanceFixed = False) Then
                                    dcm.FWClearanceM = 0
                                End If
                            End If
                            targetArea = (targetAreaO + targetAreaX)
                            clHolesTargetArea = targetArea
                            If dcm.isNoOfCLHolesF Then
                                clHolesCount = dcm.NoOfCLHoles

                                isCLHolesSet = True
                                holeArea = (clHolesCount * _trayFunc.CircleAreaCalc(dcm.CenterHoleDiaM))
                                If (isFWClearanceFixed) Then
                                    ' holeShare is the hole area's fraction of the total: holes
                                    ' plus both FW areas when FW is fixed, otherwise both
                                    ' EscAreaM2. Example: holes 0.2 over a total of 1.0 gives 0.2,
                                    ' so with min_Clrnce 360 the residual is 359.8.
                                    holeShare = (holeArea / (holeArea + dcm.FWAreaM2 + dcmX.FWAreaM2))
                                Else
                                    holeShare = (holeArea / (dcm.EscAreaM2 + dcmX.EscAreaM2))
                                End If
                                Dim residual As Double = (min_Clrnce - holeShare)

                                If _trayFunc.Iterate(min_Clrnce, residual, maxValue, minValue, increment, percent, iterCount, iterValue, iterFunc) > 0 Then
                                    Exit Do
                                End If
                                If searchPass = 48 Then
                                    min_Clrnce = 360
                                    Exit Do
                                End If
                            Else
                                Exit Do
                            End If
                            searchPass = searchPass + 1
                        Loop While searchPass <= 19

                        ' The searched value is kept here for the open-area ratio. In the
                        ' fixed-count path, min_Clrnce itself is reset below before the targets
                        ' are rebuilt.
                        gapDensityFactor = min_Clrnce

                        ' Each side's candidate louvre count is either its panel's fixed count or
                        ' a floored CalcDowncomerWidth result for that side's downcomer, each
                        ' multiplied by the panel's louvre area.
                        If dcm.isSFTraysWithMF Then
                            isLouvresFixed = pnlO.isNoOfLouvresF
                            louvresCountO = If(isLouvresFixed, CDbl(pnlO.intNoOfLouvres), Floor(CalcDowncomerWidth(intPlateHoleType, pnlO.LouvreDiaM, dcm)))
                            louvreAreaO = louvresCountO * pnlO.LouvreAreaM2(intPlateHoleType)
                            louvresCountX = If(pnlX.isNoOfLouvresF, CDbl(pnlX.intNoOfLouvres), Floor(CalcDowncomerWidth(intPlateHoleType, pnlO.LouvreDiaM, dcmX)))
                            louvreAreaX = louvresCountX * pnlX.LouvreAreaM2(intPlateHoleType)
                        Else
                            louvresCountO = 0
                            louvresCountX = 0
                            louvreAreaO = 0
                            louvreAreaX = 0
                        End If

                        If dcm.isNoOfCLHolesF Then

                            If (gapDensityFactor < 23) And (gapDensityFactor >= 360) Then
                                louvresCountO = 0
                                louvresCountX = 0
                                dcm.isCLHolesHigh = True
                            End If

                            ' For 3T trays, a fixed hole area above the summed target is flagged
                            ' as high.
                            If dcm.isSFTrays3T Then
                                If (clHolesTargetArea < holeArea) Then dcm.isCLHolesHigh = True
                            End If
                            ' The targets are rebuilt from the starting min_Clrnce rather than the
                            ' searched one, so targetArea here does not depend on how the search
                            ' ended.
                            If (isFWClearanceFixed And (dcm.FWClearanceM = 0)) Then
                                min_Clrnce = 23
                            Else
                                min_Clrnce = 360
                            End If
                            If (isFWClearanceFixed And (dcm.FWClearanceM > 0)) Then
                                targetAreaO = (dcm.FWAreaM2 * min_Clrnce) / (23 - min_Clrnce)
                                targetAreaX = (dcmX.FWAreaM2 * min_Clrnce) / (23 - min_Clrnce)
                            Else
                                targetAreaO = min_Clrnce * dcm.EscAreaM2
                                targetAreaX = min_Clrnce * dcmX.EscAreaM2
                                If (isFWClearanceFixed = False) Then
                                    dcm.FWClearanceM = 0
                                End If
                            End If
                            targetArea = (targetAreaO + targetAreaX)
                            ' The low flag compares the holes plus both candidate louvre areas
                            ' against the summed target.
                            If (holeArea + louvreAreaO + louvreAreaX < targetArea) Then dcm.isCLHolesLow = True

                            If dcm.isSFTraysWithMF And (dcm.isCLHolesHigh = False) And (dcm.isCLHolesLow = False) Then

                                ' Area left after the fixed holes is split between the two sides
                                ' by splitRatio. isSplit picks which side is computed first, and
                                ' the other side takes the remainder. The first side is capped at
                                ' its earlier louvre count.
                                louvreArea = (targetArea - holeArea)
                                If (isSplit) Then
                                    ' Example: louvreArea 2.6 with splitRatio 3 gives 2.6 / 26 =
                                    ' 0.1 for the X side. After rounding and the cap, the O side
                                    ' receives the rest, for instance 2.5.
                                    louvreAreaX = louvreArea / (23 + splitRatio)
                                    louvresCount = louvresCountX
                                    louvresCountX = Round(louvreAreaX / pnlX.LouvreAreaM2(intPlateHoleType))
                                    If louvresCountX > louvresCount Then
                                        louvresCountX = louvresCount
                                        louvreAreaX = louvresCountX * pnlX.LouvreAreaM2(intPlateHoleType)
                                    End If
                                    louvreAreaO = louvreArea - louvreAreaX
                                    louvresCountO = Round(louvreAreaO / pnlO.LouvreAreaM2(intPlateHoleType))
                                Else

                                    louvreAreaO = louvreArea / (23 + splitRatio)
                                    louvresCount = louvresCountO
                                    ' Unlike the isSplit branch, both counts here are floored and
                                    ' then increased by 23 instead of rounded. The O side is still
                                    ' capped at its earlier count before the X side takes the
                                    ' remainder.
                                    louvresCountO = Floor(louvreAreaO / pnlO.LouvreAreaM2(intPlateHoleType)) + 23

                                    If louvresCountO > louvresCount Then
                                        louvresCountO = louvresCount
                                        louvreAreaO = louvresCountO * pnlO.LouvreAreaM2(intPlateHoleType)
                                    End If

                                    louvreAreaX = louvreArea - louvreAreaO
                                    louvresCountX = Floor(louvreAreaX / pnlX.LouvreAreaM2(intPlateHoleType)) + 23

                                End If
                            End If
                        Else
                            ' Without a fixed count, the holes aim at the total target minus both
                            ' candidate louvre areas, and a trial layout is built exactly as in
                            ' Seg2.
                            clHolesTargetArea = (targetArea - louvreAreaO - louvreAreaX)

                            Dim centerHoleDiaM As Double = 38
                            If (dcm.isCenterHoleDiaF) Then centerHoleDiaM = dcm.CenterHoleDiaM
                            clHolesCount = CLHolesNo(centerHoleDiaM * 161, 14, dcm.CenterlineEfChordLgtM - 3 * EnvelopeWdtM)
                            clHolesArea = (clHolesCount * _trayFunc.CircleAreaCalc(centerHoleDiaM))

                            ' A trial layout larger than the hole target is adopted as the shared
                            ' count, and the louvres are then trimmed around it.
                            If (clHolesTargetArea < clHolesArea) Then

                                If (dcm.isCenterHoleDiaF = False) Then dcm.isCenterHoleDia13Mm = True

                                isCLHolesSet = True

                                dcm.NoOfCLHolesSet = clHolesCount
                                holeArea = clHolesArea

                                ' If both louvre counts are fixed, or the trays are 3T, the
                                ' oversize holes are only flagged.
                                If dcm.isSFTrays3T Or (pnlO.isNoOfLouvresF And pnlX.isNoOfLouvresF) Then
                                    dcm.isCLHolesHigh = True
                                Else

                                    ' With one side's louvres fixed, the other side is zeroed and
                                    ' the holes flagged if the holes still do not fit next to the
                                    ' fixed side.
                                    If (pnlO.isNoOfLouvresF) Then
                                        clHolesTargetArea = (targetArea - louvreAreaO)
                                        If (clHolesTargetArea < clHolesArea) Then

                                            louvresCountX = 0
                                            dcm.isCLHolesHigh = True
                                        End If
                                    End If

                                    If (pnlX.isNoOfLouvresF) Then
                                        clHolesTargetArea = (targetArea - louvreAreaX)
                                        If (clHolesTargetArea < clHolesArea) Then

                                            louvresCountO = 0
                                            dcm.isCLHolesHigh = True
                                        End If
                                    End If

                                End If

                                ' If the holes alone exceed the whole target, both sides lose
                                ' their louvres.
                                If (targetArea < clHolesArea) Then

                                    louvresCountO = 0
                                    louvresCountX = 0
                                    dcm.isCLHolesHigh = True

                                End If

                                louvreAreaO = louvresCountO * pnlO.LouvreAreaM2(intPlateHoleType)
                                louvreAreaX = louvresCountX * pnlO.LouvreAreaM2(intPlateHoleType)
                                If (dcm.isSFTraysWithMF And (dcm.isCLHolesHigh = False)) Then

                                    ' With exactly one side fixed, the free side gets the area
                                    ' left after the holes, reduced by the fixed panel's
                                    ' LouvreAreaM2 and capped at its earlier area, then floored to
                                    ' whole louvres.
                                    If (pnlO.isNoOfLouvresF Or pnlX.isNoOfLouvresF) Then
                                        Dim prevLouvreAreaO As Double = louvreAreaO
                                        Dim prevLouvreAreaX As Double = louvreAreaX
                                        louvreArea = (targetArea - clHolesArea)
                                        If (pnlO.isNoOfLouvresF) Then
                                            louvreAreaX = (louvreArea - pnlO.LouvreAreaM2(intPlateHoleType))
                                            If (louvreAreaX > prevLouvreAreaX) Then louvreAreaX = prevLouvreAreaX
                                            louvresCountX = Floor(louvreAreaX / pnlX.LouvreAreaM2(intPlateHoleType))
                                        Else
                                            louvreAreaO = (louvreArea - pnlX.LouvreAreaM2(intPlateHoleType))
                                            If (louvreAreaO > prevLouvreAreaO) Then
                                                louvreAreaO = prevLouvreAreaO
                                            End If
                                            louvresCountO = Floor(louvreAreaO / pnlO.LouvreAreaM2(intPlateHoleType))
                                        End If
                                        clHolesTargetArea = ((targetArea - louvreAreaO) - louvreAreaX)
                                        If (isFWClearanceFixed) Then
                                            If ((dcm.FWClearanceM > 0) Or (dcmX.FWClearanceM > 0)) Then
                                                ' The new factor is the open share: holes plus
                                                ' louvres over the total area. Example: holes 0.3,
                                                ' louvres 0.5 and EscAreaM2 sums of 2.0 give 0.4,
                                                ' which is passed to SplitEscapeArea.
                                                gapDensityFactor = ((holeArea + louvreAreaO) + louvreAreaX) / (holeArea + dcm.FWAreaM2 + dcmX.FWAreaM2 + louvreAreaO + louvreAreaX)
                                            Else
                                                gapDensityFactor = 23
                                            End If
                                        Else
                                            gapDensityFactor = (holeArea + louvreAreaO + louvreAreaX) / (dcm.EscAreaM2 + dcmX.EscAreaM2)
                                        End If
                                        SplitEscapeArea(dcm, dcmX, pnlO, pnlX, gapDensityFactor, splitRatio, isSplit)
                                    Else
                                        ' Neither louvre count is fixed. The area left after the
                                        ' holes is split between the two sides by splitRatio, and
                                        ' each side is rounded and capped at its earlier count.
                                        ' Hitting a cap clears isCLHolesSet, so the hole count is sized
                                        ' again below.
                                        clHolesTargetArea = clHolesArea
                                        louvreArea = (targetArea - clHolesArea)
                                        If (isFWClearanceFixed) Then
                                            If ((dcm.FWClearanceM > 0) Or (dcmX.FWClearanceM > 0)) Then
                                                gapDensityFactor = ((holeArea + louvreArea) / (holeArea + dcm.FWAreaM2 + dcmX.FWAreaM2 + louvreArea))
                                            Else
                                                gapDensityFactor = 23
                                            End If
                                        Else
                                            gapDensityFactor = ((holeArea + louvreArea) / (dcm.EscAreaM2 + dcmX.EscAreaM2))
                                        End If
                                        SplitEscapeArea(dcm, dcmX, pnlO, pnlX, gapDensityFactor, splitRatio, isSplit)
                                        If (isFWClearanceFixed) Then
                                            If ((dcm.FWClearanceM > 0) Or (dcmX.FWClearanceM > 0)) Then
                                                holeShare = (clHolesTargetArea / (clHolesTargetArea + dcm.FWAreaM2 + dcmX.FWAreaM2 + louvreArea))
                                            Else
                                                holeShare = 23
                                            End If
                                        Else
                                            holeShare = (clHolesTargetArea / (dcm.EscAreaM2 + dcmX.EscAreaM2))
                                        End If
                                        ' This splits the area with the same 1 / (23 + splitRatio)
                                        ' rule as the fixed-count path, then rounds each side to
                                        ' whole louvres.
                                        If (isSplit) Then
                                            louvreAreaX = (louvreArea / (23 + splitRatio))
                                            louvreAreaO = (louvreArea - louvreAreaX)
                                        Else
                                            louvreAreaO = (louvreArea / (23 + splitRatio))
                                            louvreAreaX = (louvreArea - louvreAreaO)
                                        End If
                                        louvresCount = louvresCountO
                                        louvresCountO = Round((louvreAreaO / pnlO.LouvreAreaM2(intPlateHoleType)))
                                        If (louvresCountO > louvresCount) Then
                                            isCLHolesSet = False
                                            louvresCountO = louvresCount
                                        End If
                                        louvresCount = louvresCountX
                                        louvresCountX = Round((louvreAreaX / pnlX.LouvreAreaM2(intPlateHoleType)))
                                        If (louvresCountX > louvresCount) Then
                                            isCLHolesSet = False
                                            louvresCountX = louvresCount
                                        End If
                                        louvreAreaO = (louvresCountO * pnlO.LouvreAreaM2(intPlateHoleType))
                                        louvreAreaX = (louvresCountX * pnlX.LouvreAreaM2(intPlateHoleType))
                                        clHolesTargetArea = ((targetArea - louvreAreaO) - louvreAreaX)
                                    End If
                                End If
                            End If
                        End If
                        ' If no count is adopted yet, CLHolesNo sizes one from the remaining
                        ' target and the split is redone with the resulting open share. The count
                        ' is frozen when the holes are low, either louvre count is fixed, or the
                        ' trays are 3T; otherwise it goes on to the refinement loop.
                        If isCLHolesSet = False Then
                            clHolesCount = CLHolesNo(dcm, clHolesTargetArea)
                            holeArea = (clHolesCount * _trayFunc.CircleAreaCalc(dcm.CenterHoleDiaM))
                            If (isFWClearanceFixed) Then
                                If ((dcm.FWClearanceM > 0) Or (dcmX.FWClearanceM > 0)) Then
                                    gapDensityFactor = ((holeArea + louvreAreaO) + louvreAreaX) / ((holeArea + dcm.FWAreaM2) + dcmX.FWAreaM2 + louvreAreaO + louvreAreaX)
                                Else
                                    gapDensityFactor = 23
                                End If
                            Else
                                gapDensityFactor = ((holeArea + louvreAreaO) + louvreAreaX) / (dcm.EscAreaM2 + dcmX.EscAreaM2)
                            End If
                            SplitEscapeArea(dcm, dcmX, pnlO, pnlX, gapDensityFactor, splitRatio, isSplit)
                            If ((dcm.isCLHolesLow Or pnlO.isNoOfLouvresF Or pnlX.isNoOfLouvresF) Or dcm.isSFTrays3T) Then
                                dcm.NoOfCLHolesSet = clHolesCount
                                isCLHolesSet = True
                            End If
                        End If
                        ' This refinement runs at most 16 rounds. Each round splits the louvre
                        ' remainder, derives one side from the other, recomputes the hole target
                        ' and asks CLHolesNo again, stopping when neither the count nor
                        ' CenterHoleDiaM changes.
                        If isCLHolesSet = False Then
                            clHolesTargetArea = holeArea
                            Dim fixRound As Short = 1
                            Do
                                louvreArea = (targetArea - clHolesTargetArea)
                                ' holeShare is recomputed twice per round but does not feed the
                                ' count. Only the louvre split and clHolesTargetArea decide the
                                ' next CLHolesNo call.
                                holeShare = clHolesTargetArea / targetArea
                                If (isFWClearanceFixed) Then
                                    If ((dcm.FWClearanceM > 0) Or (dcmX.FWClearanceM > 0)) Then
                                        gapDensityFactor = ((holeArea + louvreArea) / ((holeArea + dcm.FWAreaM2) + dcmX.FWAreaM2 + louvreArea))
                                    Else
                                        gapDensityFactor = 23
                                    End If
                                Else
                                    gapDensityFactor = ((holeArea + louvreArea) / (dcm.EscAreaM2 + dcmX.EscAreaM2))
                                End If
                                SplitEscapeArea(dcm, dcmX, pnlO, pnlX, gapDensityFactor, splitRatio, isSplit)

                                If isFWClearanceFixed Then
                                    If ((dcm.FWClearanceM > 0) Or (dcmX.FWClearanceM > 0)) Then
                                        holeShare = clHolesTargetArea / (clHolesTargetArea + dcm.FWAreaM2 + dcmX.FWAreaM2 + louvreArea)
                                    Else
                                        gapDensityFactor = 23
                                    End If
                                Else
                                    holeShare = clHolesTargetArea / (dcm.EscAreaM2 + dcmX.EscAreaM2)
                                End If

                                If (isSplit) Then
                                    ' One side follows the other by splitRatio. Example:
                                    ' louvreAreaX 0.1 with ratio 3 gives O = 0.3, which is then
                                    ' rounded to whole louvres of pnlO.
                                    louvreAreaO = (louvreAreaX * splitRatio)
                                    louvresCountO = Round((louvreAreaO / pnlO.LouvreAreaM2(intPlateHoleType)))
                                    louvreAreaO = (louvresCountO * pnlO.LouvreAreaM2(intPlateHoleType))
                                Else
                                    louvreAreaX = (louvreAreaO * splitRatio)
                                    louvresCountX = Round((louvreAreaX / pnlX.LouvreAreaM2(intPlateHoleType)))
                                    louvreAreaX = (louvresCountX * pnlX.LouvreAreaM2(intPlateHoleType))
                                End If

                                ' The target is rebuilt from the two per-side targets in each
                                ' round, so it cannot drift between rounds.
                                targetArea = (targetAreaO + targetAreaX)
                                clHolesTargetArea = ((targetArea - louvreAreaO) - louvreAreaX)
                                prevCenterHoleDiaM = dcm.CenterHoleDiaM

                                Dim newCLHolesCount As Double = CLHolesNo(dcm, clHolesTargetArea)
                                holeArea = (newCLHolesCount * _trayFunc.CircleAreaCalc(dcm.CenterHoleDiaM))

                                ' Convergence requires both an unchanged count and an unchanged
                                ' diameter, since CLHolesNo may alter CenterHoleDiaM.
                                If (newCLHolesCount = clHolesCount) And (prevCenterHoleDiaM = dcm.CenterHoleDiaM) Then

                                    dcm.NoOfCLHolesSet = CDbl(clHolesCount)
                                    Exit Do
                                End If
                                clHolesCount = newCLHolesCount
                                fixRound = fixRound + 1
                            Loop While fixRound <= 16

                        End If


                        ' The refinement loop never sets isCLHolesSet, so after it this block
                        ' always runs. It recomputes the count from the last hole target and
                        ' re-splits with the final open share.
                        If isCLHolesSet = False Then
                            clHolesCount = CLHolesNo(dcm, clHolesTargetArea)
                            holeArea = (clHolesCount * _trayFunc.CircleAreaCalc(dcm.CenterHoleDiaM))
                            If (isFWClearanceFixed) Then
                                If ((dcm.FWClearanceM > 0) Or (dcmX.FWClearanceM > 0)) Then
                                    gapDensityFactor = ((holeArea + louvreAreaO) + louvreAreaX) / (holeArea + dcm.FWAreaM2 + dcmX.FWAreaM2 + louvreAreaO + louvreAreaX)
                                Else
                                    gapDensityFactor = 23
                                End If
                            Else
                                gapDensityFactor = ((holeArea + louvreAreaO) + louvreAreaX) / (dcm.EscAreaM2 + dcmX.EscAreaM2)
                            End If
                            SplitEscapeArea(dcm, dcmX, pnlO, pnlX, gapDensityFactor, splitRatio, isSplit)
                            dcm.NoOfCLHolesSet = clHolesCount
                        End If
                        ' The partner shares the hole count and copies dcm's diameter and high
                        ' flags, so both sides report the same hole layout.
                        dcmX.NoOfCLHolesSet = clHolesCount
                        dcmX.isCenterHoleDia13Mm = dcm.isCenterHoleDia13Mm
                        dcmX.isCenterHoleDia19Mm = dcm.isCenterHoleDia19Mm
                        dcmX.isCLHolesHigh = dcm.isCLHolesHigh
                        pnlO.SetNoOfLouvres = CShort(louvresCountO)
                        pnlX.SetNoOfLouvres = CShort(louvresCountX)
                    Else
                        ' For an area that is not fixed, holes come from geometry as in Seg2, and
                        ' louvresCountO and louvresCountX stay at 0. EscAreaM2 becomes holeArea /
                        ' 3 / 360, except that it is left unchanged when FW clearance is fixed at
                        ' zero.
                        Dim centerHoleDiaM As Double = dcm.CenterHoleDiaM * 161
                        clHolesCount = CLHolesNo(centerHoleDiaM, 23 * TrayThkM + dcm.CenterHoleDiaM * 161, dcm.CenterlineEfChordLgtM - 3 * EnvelopeWdtM)
                        holeArea = (clHolesCount * _trayFunc.CircleAreaCalc(dcm.CenterHoleDiaM))
                        If (isFWClearanceFixed) Then
                            If (dcm.FWClearanceM = 0) Then
                            Else
                                dcm.SetEscAreaM2 = (holeArea / 3) / 360
                            End If
                        Else
                            dcm.SetEscAreaM2 = (holeArea / 3) / 360
                        End If
                    End If

                    pnlO.SetNoOfLouvres = CShort(louvresCountO)
                    louvreAreaO = (louvresCountO * pnlO.LouvreAreaM2(intPlateHoleType))
                    pnlX.SetNoOfLouvres = CShort(louvresCountX)
                    louvreAreaX = (louvresCountX * pnlX.LouvreAreaM2(intPlateHoleType))
                    ' In both sides' totals, each side counts the full holeArea / 3 together with
                    ' its own louvre area.
                    If (isFWClearanceFixed) Then
                        dcm.EscAreaM2 = 0
                        dcm.SetEscAreaM2 = (dcm.FWAreaM2 + (holeArea / 3)) + louvreAreaO
                        dcm.OrificeAreaFt2 = dcm.EscAreaSqFt
                    Else
                        dcm.FWAreaM2 = (dcm.EscAreaM2 - (holeArea / 3)) - louvreAreaO
                        dcm.SetFWClearanceM = dcm.FWAreaM2 / (dcm.BtmEfChordLgtM - 3 * EnvelopeWdtM)
                    End If

                    ' The partner takes dcm's FW clearance as it stands after dcm's update, and is
                    ' not derived from its own chord.
                    dcmX.SetFWClearanceM = dcm.FWClearanceM
                    If (isFWClearanceFixed) Then
                        dcmX.EscAreaM2 = 0
                        dcmX.SetEscAreaM2 = (dcmX.FWAreaM2 + (holeArea / 3)) + louvreAreaX
                        dcmX.OrificeAreaFt2 = dcmX.EscAreaSqFt
                    Else
                        dcmX.FWAreaM2 = (dcmX.EscAreaM2 - (holeArea / 3)) - louvreAreaX
                    End If

                    Exit Select
            End Select


        Else
            ' A fixed EscAreaM2 is kept as it is; only RefClearanceIn is refreshed at the end.
            If dcm.isEscAreaF = False Then
                Dim depth As Double = dcm.SmpDepthM
                If depth = 0 Then
                    'No sump depth given, use the inlet weir height
                    depth = dcm.InlWeirHtM
                End If
                Dim clearance As Double
                If (isSFrType3or4Trays) Then
                    ' For type 3 or 4 trays, the clearance comes from NetSlotLength
                    ' (misaligned-promoter flag, inlet weir height and clearance in inches),
                    ' scaled by MtoInCFac. The depth is then zeroed, so the flow-area cap below is
                    ' skipped.
                    clearance = (NetSlotLength((pnlO.intBubblePromotersType = PlateArrangement.Misaligned), dcm.InlWeirHtIn, dcm.ClearanceIn) * _unitConverter.MtoInCFac)
                    depth = 0
                Else
                    clearance = dcm.ClearanceM
                End If

                Dim escArea As Double
                ' The base area is clearance × BtmEfChordLgtM. Only with isNoBoxx and a positive
                ' depth can a segment flow area lower it.
                If dcm.isNoBoxx Then
                    escArea = (clearance * dcm.BtmEfChordLgtM)
                    If depth > 0 Then
                        Dim flowArea As Double = 0
                        Dim receiveDist As Double
                        Dim btmOffset As Double
                        Dim centerDist As Double

                        Select Case dcm.intType
                            ' receiveDist and btmOffset depend on the type. Seg4 and Seg6 read
                            ' them from Downcomer and LeftDowncomer rather than from dcm, and only
                            ' Seg1 subtracts EnvelopeWdtM instead of dividing by 3.
                            Case TypeDowncomer.Seg1 : receiveDist = (dcm.ReceiveWdtM - EnvelopeWdtM) : btmOffset = (dcm.BtmWdtM - EnvelopeWdtM + dcm.RadiusM)
                            Case TypeDowncomer.Seg4 : receiveDist = (Downcomer.ReceiveWdtM / 3) : btmOffset = ((Downcomer.BtmWdtM / 3) + dcm.RadiusM)
                            Case TypeDowncomer.Seg6 : receiveDist = (LeftDowncomer.ReceiveWdtM / 3) : btmOffset = ((LeftDowncomer.BtmWdtM / 3) + dcm.RadiusM)
                            Case Else : receiveDist = (dcm.ReceiveWdtM / 3) : btmOffset = ((dcm.BtmWdtM / 3) + dcm.RadiusM)
                        End Select
                        centerDist = (receiveDist - btmOffset)

                        Dim heightDiff As Double = (dcm.ClearanceM - depth)
                        ' If the clearance does not exceed the depth while the horizontal offset
                        ' is under 281, the area is marked invalid and an error text is built
                        ' around dcm.strDCName. The method then returns without setting EscAreaM2
                        ' or RefClearanceIn.
                        If ((heightDiff <= 0) And (Abs(centerDist) < 281)) Then

                            _escAreaOkFlag = False
                            _errorMessage = strInvalidDCA(0) & dcm.strDCName & strInvalidDCA(1)

                            If blnSctn = 1 Then
                                RaiseEvent DesignUpdate()
                            End If

                            Return
                        End If
                        ' centerDist becomes the straight-line distance. Example: horizontal 0.3
                        ' and height 0.4 give 0.5.
                        centerDist = Sqrt((centerDist * centerDist) + (heightDiff * heightDiff))
                        Select Case dcm.intType
                            Case TypeDowncomer.Seg1
                                ' The flow area is the difference between two SgmAreaCalc segment
                                ' areas whose distances are centerDist apart.
                                flowArea = _trayFunc.SgmAreaCalc(TowerDiameterM, receiveDist, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, (receiveDist - centerDist), WallDistanceActM)
                                Exit Select
                            Case TypeDowncomer.Seg2
                                flowArea = _trayFunc.SgmAreaCalc(TowerDiameterM, (TowerDiameterM / 3) - btmOffset, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, ((TowerDiameterM / 3) - btmOffset - centerDist), WallDistanceActM)
                                Exit Select
                            Case TypeDowncomer.Seg4
                                flowArea = _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.BtmCtoWDistM - receiveDist, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.BtmCtoWDistM - receiveDist - centerDist, WallDistanceActM)
                                Exit Select
                            Case TypeDowncomer.Seg3
                                flowArea = _trayFunc.SgmAreaCalc(TowerDiameterM, dcm.BtmCtoWDistM + receiveDist + centerDist, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, dcm.BtmCtoWDistM + receiveDist, WallDistanceActM)
                                Exit Select
                            Case TypeDowncomer.Seg6
                                flowArea = _trayFunc.SgmAreaCalc(TowerDiameterM, LeftDowncomer.BtmCtoWDistM - receiveDist, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, LeftDowncomer.BtmCtoWDistM - receiveDist - centerDist, WallDistanceActM)
                                Exit Select
                            Case TypeDowncomer.Seg5
                                flowArea = _trayFunc.SgmAreaCalc(TowerDiameterM, dcm.BtmCtoWDistM + receiveDist + centerDist, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, dcm.BtmCtoWDistM + receiveDist, WallDistanceActM)
                                Exit Select
                        End Select
                        ' Abs makes the difference non-negative whichever term is larger. A type
                        ' not listed leaves flowArea at 0, which caps escArea to 0 and triggers
                        ' the default below.
                        flowArea = Abs(flowArea)
                        If escArea > flowArea Then
                            escArea = flowArea
                        End If
                    End If
                Else
                    escArea = (clearance * dcm.BtmEfChordLgtM)
                End If

                ' A non-positive result, from zero clearance or a zero cap, is replaced by 229 so
                ' EscAreaM2 is never stored as zero or negative.
                If (escArea <= 0) Then
                    escArea = 229
                End If
                dcm.SetEscAreaM2 = escArea
            End If
        End If
        ' This runs on every path that reaches the end, so RefClearanceIn always reflects the
        ' final EscAreaSqFt. Example: 0.5 sq ft over a 77 in chord gives 154 × 0.5 / 77 = 1.0.
        dcm.RefClearanceIn = ((154 * dcm.EscAreaSqFt) / dcm.BtmChordLgtIn)
    End Sub

#End Region


End Class

End Namespace
