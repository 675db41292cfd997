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


    Private Sub CalculateDowncomerArea(ByRef dcm As Downcomer, ByVal blnSctn As Short)
        Dim num2 As Double
        Dim num4 As Double
        Dim num5 As Double
        Dim num6 As Double
        Dim num7 As Double
        Dim num9 As Double
        Dim num10 As Double
        Dim num11 As Double
        Dim num12 As Double
        Dim num17 As Double
        Dim num21 As Double
        Dim splitRatio As Double
        Dim flag14 As Boolean
        Dim iterValue As Double
        Dim iterFunc As Double
        Dim clHolesArea As Double
        Dim pnlX As Panel
        Dim dcmX As Downcomer
        ' Seg3 and Seg5 are sized together with a paired downcomer. For every other type, dcmX and
        ' pnlX are the same objects as dcm and pnlO.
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
        Dim num3 As Double
        Dim num13 As Double
        Dim num14 As Double
        Dim num15 As Double
        Dim holeArea As Double
        Dim min_Clrnce As Double
        Dim gapDensityFactor As Double
        If isSFTraysWithMFOr3T Then
            dcm.ClearanceM = 0
            Dim flag9 As Boolean = False
            Dim flag10 As Boolean = False
            Dim flag11 As Boolean = False
            Dim flag12 As Boolean = dcm.isEscAreaF
            Dim flag13 As Boolean = False
            gapDensityFactor = 360
            If dcm.isFWClearanceF Then
                flag11 = True
            End If
            ' In design mode the escape area is reset from the required orifice area and then
            ' treated as fixed.
            If isDesignSet Then
                flag12 = True
                dcm.SetEscAreaM2 = dcm.RequiredOrificeAreaFt2 * _unitConverter.M2toFt2CFac
            End If
            num15 = 0
            num21 = 0
            num11 = 0
            dcm.isCLHolesLow = False
            dcm.isCLHolesHigh = False
            If dcm.isNoOfCLHolesF Then
                flag9 = True
            End If
            dcm.isCenterHoleDia19Mm = False
            dcm.isCenterHoleDia13Mm = False
            Select Case dcm.intType
                Case TypeDowncomer.Seg1
                    flag10 = dcm.isGapWdtF
                    dcm.isGapWdtCorrected = False
                    If flag11 Then
                        ' A fixed positive front-wall clearance drives the target gap area from
                        ' the front-wall area. Otherwise the target is scaled from the escape
                        ' area.
                        num7 = If(dcm.FWClearanceM <= 0, dcm.EscAreaM2, (dcm.FWAreaM2 * gapDensityFactor / (23 - gapDensityFactor)))
                    Else
                        num7 = gapDensityFactor * dcm.EscAreaM2
                    End If
                    ' A negative target is clamped to zero, so the gap area and louvres are left
                    ' as they were.
                    If num7 < 0 Then
                        num7 = 0
                    End If
                    If num7 > 0 Then
                        dcm.SetGapAreaM2 = num7
                        ' A gap narrower than the minimum width is widened to it along the gap
                        ' length. All louvres are removed, and the gap is then treated as fixed.
                        If dcm.GapWdtM < 361 Then
                            dcm.SetGapAreaM2 = 361 * dcm.GapLgtM
                            dcm.isGapWdtCorrected = True
                            flag10 = True
                            num4 = dcm.GapAreaM2
                            pnlO.SetNoOfLouvres = 0
                        Else
                            If dcm.isSFTraysWithMF Then
                                flag13 = pnlO.isNoOfLouvresF
                                num11 = If(flag13, CDbl(pnlO.intNoOfLouvres), Floor(CalcDowncomerWidth(intPlateHoleType, pnlO.LouvreDiaM, dcm)))
                                num15 = num11 * pnlO.LouvreAreaM2(intPlateHoleType)
                                ' The louvres fit beside a minimum-width gap, so their count is
                                ' kept. Unless the gap width is fixed, the gap takes what remains
                                ' of the target.
                                If ((num15 + 361 * dcm.GapLgtM) <= num7) Then
                                    pnlO.SetNoOfLouvres = CShort(num11)
                                    If (flag10 = False) Then
                                        If flag11 Then
                                            If dcm.FWClearanceM > 0 Then
                                                num4 = (dcm.FWAreaM2 * gapDensityFactor / (23 - gapDensityFactor)) - num15
                                            Else
                                                num4 = num7 - num15
                                            End If
                                        Else
                                            num4 = gapDensityFactor * dcm.EscAreaM2 - num15
                                        End If
                                        dcm.SetGapAreaM2 = num4
                                    Else
                                        num4 = dcm.GapAreaM2
                                    End If
                                Else
                                    ' The louvres do not fit, so the gap drops to minimum width. A
                                    ' fixed louvre count is kept and flagged; otherwise the count
                                    ' becomes the whole louvres that fit in the remainder.
                                    dcm.SetGapAreaM2 = 361 * dcm.GapLgtM
                                    If (flag13) Then
                                        dcm.isGapWdtCorrected = True
                                    Else
                                        num15 = (num7 - dcm.GapAreaM2)
                                        num11 = (num15 / pnlO.LouvreAreaM2(intPlateHoleType))
                                        pnlO.SetNoOfLouvres = CShort(Floor(num11))
                                    End If
                                    num4 = dcm.GapAreaM2
                                End If
                            Else
                                num4 = dcm.GapAreaM2
                            End If
                        End If
                    End If
                    ' With a fixed front-wall clearance, the escape area is rebuilt from its
                    ' parts. Otherwise the front wall takes whatever the gap and louvres leave.
                    If flag11 Then
                        dcm.EscAreaM2 = 0
                        dcm.SetEscAreaM2 = (dcm.FWAreaM2 + dcm.GapAreaM2) + num15
                        dcm.OrificeAreaFt2 = dcm.EscAreaSqFt
                    Else
                        dcm.FWAreaM2 = (dcm.EscAreaM2 - num4) - num15
                    End If
                    Exit Select
                Case TypeDowncomer.Seg2
                    ' The effective bottom chord length is derived from the bottom chord length
                    ' only when neither it nor the blocked percentage is fixed.
                    If (dcm.isBtmEfChordLgtF = False) And (dcm.ispctBlBtmChordF = False) Then
                        dcm.BtmEfChordLgtFt = (((176.0 + 186.0) * dcm.BtmChordLgtIn) / 360.0)
                    End If
                    If ((dcm.isEscAreaF Or flag12) And dcm.EscAreaM2 > 0) Then

                        If flag11 Then
                            If (dcm.FWClearanceM <= 0) Then
                                num7 = dcm.EscAreaM2
                            Else
                                num7 = ((dcm.FWAreaM2 * gapDensityFactor) / (23 - gapDensityFactor))
                            End If
                        Else
                            dcm.FWClearanceM = 0
                            num7 = (gapDensityFactor * dcm.EscAreaM2)
                        End If
                        num12 = (num7 * 3.0)
                        If dcm.isSFTraysWithMF Then
                            flag13 = pnlO.isNoOfLouvresF
                            num11 = If(flag13, CDbl(pnlO.intNoOfLouvres), Floor(CalcDowncomerWidth(intPlateHoleType, pnlO.LouvreDiaM, dcm)))
                            num15 = num11 * pnlO.LouvreAreaM2(intPlateHoleType)
                        Else
                            num11 = 0
                            num15 = 0
                        End If
                        num12 = ((num7 - num15) * 3.0)

                        If dcm.isNoOfCLHolesF Then
                            num3 = dcm.NoOfCLHoles

                            flag9 = True
                            holeArea = (num3 * _trayFunc.CircleAreaCalc(dcm.CenterHoleDiaM))

                            ' Centre-line holes count toward the escape area at one third of their
                            ' area (see holeArea / 3 below). When that share alone exceeds the
                            ' target, louvres are dropped and the holes are marked too many.
                            If (num7 < (holeArea / 3)) Then
                                num11 = 0
                                dcm.isCLHolesHigh = True
                            End If

                            ' Holes whose full area falls short of the target left for them are
                            ' marked too few.
                            If (holeArea < num12) Then dcm.isCLHolesLow = True

                            If ((dcm.isSFTraysWithMF = False) And (dcm.isCLHolesHigh = False) And (dcm.isCLHolesLow = False) And (flag13 = False)) Then
                                num15 = (num7 - (holeArea / 3))
                                num11 = Round((num15 / pnlO.LouvreAreaM2(intPlateHoleType)))
                            End If
                        Else
                            ' A trial hole count along the centre-line chord, shortened by three
                            ' envelope widths. It uses the default diameter unless the diameter is
                            ' fixed.
                            Dim centerHoleDiaM As Double = 38
                            If (dcm.isCenterHoleDiaF) Then centerHoleDiaM = dcm.CenterHoleDiaM
                            num3 = CLHolesNo(centerHoleDiaM * 161, 14, dcm.CenterlineEfChordLgtM - 3 * EnvelopeWdtM)
                            clHolesArea = (num3 * _trayFunc.CircleAreaCalc(centerHoleDiaM))

                            ' The trial holes already exceed the area left for them, so their
                            ' count is fixed at the trial. The 13 mm flag is raised only when the
                            ' diameter was not fixed.
                            If (num12 < clHolesArea) Then

                                If (dcm.isCenterHoleDiaF = False) Then dcm.isCenterHoleDia13Mm = True

                                flag9 = True

                                dcm.NoOfCLHolesSet = CDbl(num3)
                                holeArea = clHolesArea

                                ' With 3T trays or a fixed louvre count there are no louvres to
                                ' give up, so the holes are marked too many.
                                If (dcm.isSFTrays3T Or pnlO.isNoOfLouvresF) Then
                                    dcm.isCLHolesHigh = True
                                Else
                                    num2 = (num7 - (clHolesArea / 3))
                                    ' A negative remainder means one third of the holes alone
                                    ' exceeds the target, so all louvres are removed.
                                    If (num2 < 0) Then
                                        num11 = 0
                                        num15 = 0
                                        dcm.isCLHolesHigh = True
                                    Else
                                        num11 = Floor((num2 / pnlO.LouvreAreaM2(intPlateHoleType)))
                                    End If

                                End If
                            End If
                        End If

                        ' Hole count still open: size it from the area left after louvres, and
                        ' store it.
                        If flag9 = False Then
                            num3 = CLHolesNo(dcm, num12)
                            holeArea = (num3 * _trayFunc.CircleAreaCalc(dcm.CenterHoleDiaM))
                            dcm.NoOfCLHolesSet = num3
                        End If
                    Else
                        ' Escape area not fixed: holes are laid along the chord at a pitch set by
                        ' tray thickness and hole diameter. The escape area is then derived from
                        ' one third of their area.
                        Dim centerHoleDiaM As Double = dcm.CenterHoleDiaM * 161
                        num3 = CLHolesNo(centerHoleDiaM, 23 * TrayThkM + dcm.CenterHoleDiaM * 161, dcm.CenterlineEfChordLgtM - 3 * EnvelopeWdtM)
                        holeArea = (num3 * _trayFunc.CircleAreaCalc(dcm.CenterHoleDiaM))
                        dcm.SetEscAreaM2 = (((holeArea / 3) / 360))
                    End If
                    ' The count is written back first, and louvre area is recomputed from the
                    ' stored whole count.
                    pnlO.SetNoOfLouvres = CShort(num11)
                    num15 = (num11 * pnlO.LouvreAreaM2(intPlateHoleType))
                    If (flag11) Then
                        dcm.EscAreaM2 = 0
                        dcm.SetEscAreaM2 = (dcm.FWAreaM2 + (holeArea / 3)) + num15
                        dcm.OrificeAreaFt2 = dcm.EscAreaSqFt
                    Else
                        dcm.FWAreaM2 = dcm.EscAreaM2 - (holeArea / 3) - num15
                        ' Example: 0.06 m² of front-wall area over a 1.5 m chord less 3 × 0.1 m of
                        ' envelope, i.e. 1.2 m, gives a 0.05 m clearance.
                        dcm.SetFWClearanceM = dcm.FWAreaM2 / (dcm.BtmEfChordLgtM - 3 * EnvelopeWdtM)
                    End If
                    Exit Select
                Case TypeDowncomer.Seg3, TypeDowncomer.Seg5
                    ' The paired downcomer's escape area is reset from its own required orifice
                    ' area on every call.
                    dcmX.SetEscAreaM2 = (dcmX.RequiredOrificeAreaFt2 * _unitConverter.M2toFt2CFac)

                    If ((dcm.isEscAreaF Or flag12) And dcm.EscAreaM2 > 0) Then
                        Dim num16 As Short = 1
                        Dim maxValue As Double = 271
                        Dim minValue As Double = 229

                        ' Starting gap factor for the search below. It also serves as the final
                        ' factor when the search ends without a fixed hole count.
                        If flag11 And (dcm.FWClearanceM = 0) Then
                            min_Clrnce = 23
                        Else
                            min_Clrnce = 360
                        End If
                        Dim increment As Double = 63
                        Dim percent As Double = 25
                        Dim num22 As Short = 1

                        ' Search for the gap factor when the hole count is fixed. Each pass splits
                        ' the escape area between both downcomers, then rebuilds the target area.
                        ' _trayFunc.Iterate moves min_Clrnce between minValue and maxValue toward
                        ' the fixed holes' share of the escape area, and a result above zero ends
                        ' the search. With no fixed hole count, the loop leaves after a single
                        ' split.
                        Do
                            SplitEscapeArea(dcm, dcmX, pnlO, pnlX, min_Clrnce, splitRatio, flag14)
                            If (flag11 And (dcm.FWClearanceM > 0)) Then
                                num9 = (dcm.FWAreaM2 * min_Clrnce) / (23 - min_Clrnce)
                                num10 = (dcmX.FWAreaM2 * min_Clrnce) / (23 - min_Clrnce)
                            Else
                                num9 = min_Clrnce * dcm.EscAreaM2
                                num10 = min_Clrnce * dcmX.EscAreaM2
                                If (flag11 = False) Then
                                    dcm.FWClearanceM = 0
                                End If
                            End If
                            num7 = (num9 + num10)
                            num12 = num7
                            If dcm.isNoOfCLHolesF Then
                                num3 = dcm.NoOfCLHoles

                                flag9 = True
                                holeArea = (num3 * _trayFunc.CircleAreaCalc(dcm.CenterHoleDiaM))
                                If (flag11) Then
                                    num5 = (holeArea / (holeArea + dcm.FWAreaM2 + dcmX.FWAreaM2))
                                Else
                                    num5 = (holeArea / (dcm.EscAreaM2 + dcmX.EscAreaM2))
                                End If
                                Dim func2 As Double = (min_Clrnce - num5)

                                If _trayFunc.Iterate(min_Clrnce, func2, maxValue, minValue, increment, percent, num16, iterValue, iterFunc) > 0 Then
                                    Exit Do
                                End If
                                If num22 = 48 Then
                                    min_Clrnce = 360
                                    Exit Do
                                End If
                            Else
                                Exit Do
                            End If
                            num22 = num22 + 1
                        Loop While num22 <= 19

                        ' The searched factor becomes the gap factor for the louvre and hole
                        ' sizing below.
                        gapDensityFactor = min_Clrnce

                        If dcm.isSFTraysWithMF Then
                            flag13 = pnlO.isNoOfLouvresF
                            num14 = If(flag13, CDbl(pnlO.intNoOfLouvres), Floor(CalcDowncomerWidth(intPlateHoleType, pnlO.LouvreDiaM, dcm)))
                            num13 = num14 * pnlO.LouvreAreaM2(intPlateHoleType)
                            num17 = If(pnlX.isNoOfLouvresF, CDbl(pnlX.intNoOfLouvres), Floor(CalcDowncomerWidth(intPlateHoleType, pnlO.LouvreDiaM, dcmX)))
                            num21 = num17 * pnlX.LouvreAreaM2(intPlateHoleType)
                        Else
                            num14 = 0
                            num17 = 0
                            num13 = 0
                            num21 = 0
                        End If

                        If dcm.isNoOfCLHolesF Then

                            If (gapDensityFactor < 23) And (gapDensityFactor >= 360) Then
                                num14 = 0
                                num17 = 0
                                dcm.isCLHolesHigh = True
                            End If

                            If dcm.isSFTrays3T Then
                                If (num12 < holeArea) Then dcm.isCLHolesHigh = True
                            End If
                            ' The target area is rebuilt from the starting factor, on the areas as
                            ' the splits above left them.
                            If (flag11 And (dcm.FWClearanceM = 0)) Then
                                min_Clrnce = 23
                            Else
                                min_Clrnce = 360
                            End If
                            If (flag11 And (dcm.FWClearanceM > 0)) Then
                                num9 = (dcm.FWAreaM2 * min_Clrnce) / (23 - min_Clrnce)
                                num10 = (dcmX.FWAreaM2 * min_Clrnce) / (23 - min_Clrnce)
                            Else
                                num9 = min_Clrnce * dcm.EscAreaM2
                                num10 = min_Clrnce * dcmX.EscAreaM2
                                If (flag11 = False) Then
                                    dcm.FWClearanceM = 0
                                End If
                            End If
                            num7 = (num9 + num10)
                            ' Holes and louvres on both sides together short of the target mark
                            ' the holes as too few.
                            If (holeArea + num13 + num21 < num7) Then dcm.isCLHolesLow = True

                            If dcm.isSFTraysWithMF And (dcm.isCLHolesHigh = False) And (dcm.isCLHolesLow = False) Then

                                ' Area left after the fixed holes is split between the two sides
                                ' by splitRatio. flag14 picks which side is computed first, and
                                ' the other side takes the remainder. The first side is capped at
                                ' its earlier louvre count.
                                num15 = (num7 - holeArea)
                                If (flag14) Then
                                    num21 = num15 / (23 + splitRatio)
                                    num11 = num17
                                    num17 = Round(num21 / pnlX.LouvreAreaM2(intPlateHoleType))
                                    If num17 > num11 Then
                                        num17 = num11
                                        num21 = num17 * pnlX.LouvreAreaM2(intPlateHoleType)
                                    End If
                                    num13 = num15 - num21
                                    num14 = Round(num13 / pnlO.LouvreAreaM2(intPlateHoleType))
                                Else

                                    num13 = num15 / (23 + splitRatio)
                                    num11 = num14
                                    num14 = Floor(num13 / pnlO.LouvreAreaM2(intPlateHoleType)) + 23

                                    If num14 > num11 Then
                                        num14 = num11
                                        num13 = num14 * pnlO.LouvreAreaM2(intPlateHoleType)
                                    End If

                                    num21 = num15 - num13
                                    num17 = Floor(num21 / pnlX.LouvreAreaM2(intPlateHoleType)) + 23

                                End If
                            End If
                        Else
                            ' Area left for centre-line holes once both sides' louvres are taken
                            ' out.
                            num12 = (num7 - num13 - num21)

                            Dim centerHoleDiaM As Double = 38
                            If (dcm.isCenterHoleDiaF) Then centerHoleDiaM = dcm.CenterHoleDiaM
                            num3 = CLHolesNo(centerHoleDiaM * 161, 14, dcm.CenterlineEfChordLgtM - 3 * EnvelopeWdtM)
                            clHolesArea = (num3 * _trayFunc.CircleAreaCalc(centerHoleDiaM))

                            If (num12 < clHolesArea) Then

                                If (dcm.isCenterHoleDiaF = False) Then dcm.isCenterHoleDia13Mm = True

                                flag9 = True

                                dcm.NoOfCLHolesSet = num3
                                holeArea = clHolesArea

                                ' With 3T trays or both louvre counts fixed, the trial holes
                                ' cannot be made room for.
                                If dcm.isSFTrays3T Or (pnlO.isNoOfLouvresF And pnlX.isNoOfLouvresF) Then
                                    dcm.isCLHolesHigh = True
                                Else

                                    ' With one side fixed, the holes are checked against the
                                    ' target less that side's louvres alone. If they do not fit,
                                    ' the other side's louvres are removed.
                                    If (pnlO.isNoOfLouvresF) Then
                                        num12 = (num7 - num13)
                                        If (num12 < clHolesArea) Then

                                            num17 = 0
                                            dcm.isCLHolesHigh = True
                                        End If
                                    End If

                                    If (pnlX.isNoOfLouvresF) Then
                                        num12 = (num7 - num21)
                                        If (num12 < clHolesArea) Then

                                            num14 = 0
                                            dcm.isCLHolesHigh = True
                                        End If
                                    End If

                                End If

                                ' Holes larger than the whole target leave no room for any
                                ' louvres.
                                If (num7 < clHolesArea) Then

                                    num14 = 0
                                    num17 = 0
                                    dcm.isCLHolesHigh = True

                                End If

                                num13 = num14 * pnlO.LouvreAreaM2(intPlateHoleType)
                                num21 = num17 * pnlO.LouvreAreaM2(intPlateHoleType)
                                If (dcm.isSFTraysWithMF And (dcm.isCLHolesHigh = False)) Then

                                    ' One side's louvre count is fixed. The other side gets the
                                    ' area left after the holes, less one louvre, capped at its
                                    ' earlier area and floored to whole louvres. The gap factor is
                                    ' then taken as the open share of the escape area, and the
                                    ' split is redone with it.
                                    If (pnlO.isNoOfLouvresF Or pnlX.isNoOfLouvresF) Then
                                        Dim num18 As Double = num13
                                        Dim num19 As Double = num21
                                        num15 = (num7 - clHolesArea)
                                        If (pnlO.isNoOfLouvresF) Then
                                            num21 = (num15 - pnlO.LouvreAreaM2(intPlateHoleType))
                                            If (num21 > num19) Then num21 = num19
                                            num17 = Floor(num21 / pnlX.LouvreAreaM2(intPlateHoleType))
                                        Else
                                            num13 = (num15 - pnlX.LouvreAreaM2(intPlateHoleType))
                                            If (num13 > num18) Then
                                                num13 = num18
                                            End If
                                            num14 = Floor(num13 / pnlO.LouvreAreaM2(intPlateHoleType))
                                        End If
                                        num12 = ((num7 - num13) - num21)
                                        If (flag11) Then
                                            If ((dcm.FWClearanceM > 0) Or (dcmX.FWClearanceM > 0)) Then
                                                gapDensityFactor = ((holeArea + num13) + num21) / (holeArea + dcm.FWAreaM2 + dcmX.FWAreaM2 + num13 + num21)
                                            Else
                                                gapDensityFactor = 23
                                            End If
                                        Else
                                            gapDensityFactor = (holeArea + num13 + num21) / (dcm.EscAreaM2 + dcmX.EscAreaM2)
                                        End If
                                        SplitEscapeArea(dcm, dcmX, pnlO, pnlX, gapDensityFactor, splitRatio, flag14)
                                    Else
                                        ' Neither louvre count is fixed. The area left after the
                                        ' holes is split between the two sides by splitRatio, and
                                        ' each side is rounded and capped at its earlier count.
                                        ' Hitting a cap clears flag9, so the hole count is sized
                                        ' again below.
                                        num12 = clHolesArea
                                        num15 = (num7 - clHolesArea)
                                        If (flag11) Then
                                            If ((dcm.FWClearanceM > 0) Or (dcmX.FWClearanceM > 0)) Then
                                                gapDensityFactor = ((holeArea + num15) / (holeArea + dcm.FWAreaM2 + dcmX.FWAreaM2 + num15))
                                            Else
                                                gapDensityFactor = 23
                                            End If
                                        Else
                                            gapDensityFactor = ((holeArea + num15) / (dcm.EscAreaM2 + dcmX.EscAreaM2))
                                        End If
                                        SplitEscapeArea(dcm, dcmX, pnlO, pnlX, gapDensityFactor, splitRatio, flag14)
                                        If (flag11) Then
                                            If ((dcm.FWClearanceM > 0) Or (dcmX.FWClearanceM > 0)) Then
                                                num5 = (num12 / (num12 + dcm.FWAreaM2 + dcmX.FWAreaM2 + num15))
                                            Else
                                                num5 = 23
                                            End If
                                        Else
                                            num5 = (num12 / (dcm.EscAreaM2 + dcmX.EscAreaM2))
                                        End If
                                        If (flag14) Then
                                            num21 = (num15 / (23 + splitRatio))
                                            num13 = (num15 - num21)
                                        Else
                                            num13 = (num15 / (23 + splitRatio))
                                            num21 = (num15 - num13)
                                        End If
                                        num11 = num14
                                        num14 = Round((num13 / pnlO.LouvreAreaM2(intPlateHoleType)))
                                        If (num14 > num11) Then
                                            flag9 = False
                                            num14 = num11
                                        End If
                                        num11 = num17
                                        num17 = Round((num21 / pnlX.LouvreAreaM2(intPlateHoleType)))
                                        If (num17 > num11) Then
                                            flag9 = False
                                            num17 = num11
                                        End If
                                        num13 = (num14 * pnlO.LouvreAreaM2(intPlateHoleType))
                                        num21 = (num17 * pnlX.LouvreAreaM2(intPlateHoleType))
                                        num12 = ((num7 - num13) - num21)
                                    End If
                                End If
                            End If
                        End If
                        ' Holes are sized from the remaining area and the escape area is re-split.
                        ' The count is fixed here when holes are too few, either louvre count is
                        ' fixed, or the trays are 3T.
                        If flag9 = False Then
                            num3 = CLHolesNo(dcm, num12)
                            holeArea = (num3 * _trayFunc.CircleAreaCalc(dcm.CenterHoleDiaM))
                            If (flag11) Then
                                If ((dcm.FWClearanceM > 0) Or (dcmX.FWClearanceM > 0)) Then
                                    gapDensityFactor = ((holeArea + num13) + num21) / ((holeArea + dcm.FWAreaM2) + dcmX.FWAreaM2 + num13 + num21)
                                Else
                                    gapDensityFactor = 23
                                End If
                            Else
                                gapDensityFactor = ((holeArea + num13) + num21) / (dcm.EscAreaM2 + dcmX.EscAreaM2)
                            End If
                            SplitEscapeArea(dcm, dcmX, pnlO, pnlX, gapDensityFactor, splitRatio, flag14)
                            If ((dcm.isCLHolesLow Or pnlO.isNoOfLouvresF Or pnlX.isNoOfLouvresF) Or dcm.isSFTrays3T) Then
                                dcm.NoOfCLHolesSet = num3
                                flag9 = True
                            End If
                        End If
                        ' Fixed-point pass of at most 16 rounds. Each round re-splits the escape
                        ' area, scales one side's louvre area from the other by splitRatio, and
                        ' resizes the centre-line holes from what remains. It stops only when
                        ' CLHolesNo returns the same count and leaves CenterHoleDiaM unchanged;
                        ' otherwise the last count carries on to the sizing below.
                        If flag9 = False Then
                            num12 = holeArea
                            Dim num23 As Short = 1
                            Do
                                num15 = (num7 - num12)
                                num5 = num12 / num7
                                If (flag11) Then
                                    If ((dcm.FWClearanceM > 0) Or (dcmX.FWClearanceM > 0)) Then
                                        gapDensityFactor = ((holeArea + num15) / ((holeArea + dcm.FWAreaM2) + dcmX.FWAreaM2 + num15))
                                    Else
                                        gapDensityFactor = 23
                                    End If
                                Else
                                    gapDensityFactor = ((holeArea + num15) / (dcm.EscAreaM2 + dcmX.EscAreaM2))
                                End If
                                SplitEscapeArea(dcm, dcmX, pnlO, pnlX, gapDensityFactor, splitRatio, flag14)

                                If flag11 Then
                                    If ((dcm.FWClearanceM > 0) Or (dcmX.FWClearanceM > 0)) Then
                                        num5 = num12 / (num12 + dcm.FWAreaM2 + dcmX.FWAreaM2 + num15)
                                    Else
                                        gapDensityFactor = 23
                                    End If
                                Else
                                    num5 = num12 / (dcm.EscAreaM2 + dcmX.EscAreaM2)
                                End If

                                If (flag14) Then
                                    num13 = (num21 * splitRatio)
                                    num14 = Round((num13 / pnlO.LouvreAreaM2(intPlateHoleType)))
                                    num13 = (num14 * pnlO.LouvreAreaM2(intPlateHoleType))
                                Else
                                    num21 = (num13 * splitRatio)
                                    num17 = Round((num21 / pnlX.LouvreAreaM2(intPlateHoleType)))
                                    num21 = (num17 * pnlX.LouvreAreaM2(intPlateHoleType))
                                End If

                                num7 = (num9 + num10)
                                num12 = ((num7 - num13) - num21)
                                num6 = dcm.CenterHoleDiaM

                                Dim num24 As Double = CLHolesNo(dcm, num12)
                                holeArea = (num24 * _trayFunc.CircleAreaCalc(dcm.CenterHoleDiaM))

                                If (num24 = num3) And (num6 = dcm.CenterHoleDiaM) Then

                                    dcm.NoOfCLHolesSet = CDbl(num3)
                                    Exit Do
                                End If
                                num3 = num24
                                num23 = num23 + 1
                            Loop While num23 <= 16

                        End If


                        ' Final sizing from the last remainder when the count is still open.
                        If flag9 = False Then
                            num3 = CLHolesNo(dcm, num12)
                            holeArea = (num3 * _trayFunc.CircleAreaCalc(dcm.CenterHoleDiaM))
                            If (flag11) Then
                                If ((dcm.FWClearanceM > 0) Or (dcmX.FWClearanceM > 0)) Then
                                    gapDensityFactor = ((holeArea + num13) + num21) / (holeArea + dcm.FWAreaM2 + dcmX.FWAreaM2 + num13 + num21)
                                Else
                                    gapDensityFactor = 23
                                End If
                            Else
                                gapDensityFactor = ((holeArea + num13) + num21) / (dcm.EscAreaM2 + dcmX.EscAreaM2)
                            End If
                            SplitEscapeArea(dcm, dcmX, pnlO, pnlX, gapDensityFactor, splitRatio, flag14)
                            dcm.NoOfCLHolesSet = num3
                        End If
                        ' The paired downcomer mirrors the hole count and flags of this one. Both
                        ' louvre counts are written back.
                        dcmX.NoOfCLHolesSet = num3
                        dcmX.isCenterHoleDia13Mm = dcm.isCenterHoleDia13Mm
                        dcmX.isCenterHoleDia19Mm = dcm.isCenterHoleDia19Mm
                        dcmX.isCLHolesHigh = dcm.isCLHolesHigh
                        pnlO.SetNoOfLouvres = CShort(num14)
                        pnlX.SetNoOfLouvres = CShort(num17)
                    Else
                        Dim centerHoleDiaM As Double = dcm.CenterHoleDiaM * 161
                        num3 = CLHolesNo(centerHoleDiaM, 23 * TrayThkM + dcm.CenterHoleDiaM * 161, dcm.CenterlineEfChordLgtM - 3 * EnvelopeWdtM)
                        holeArea = (num3 * _trayFunc.CircleAreaCalc(dcm.CenterHoleDiaM))
                        If (flag11) Then
                            ' With a fixed clearance of zero, the escape area is left as it is.
                            If (dcm.FWClearanceM = 0) Then
                            Else
                                dcm.SetEscAreaM2 = (holeArea / 3) / 360
                            End If
                        Else
                            dcm.SetEscAreaM2 = (holeArea / 3) / 360
                        End If
                    End If

                    ' Louvre areas are recomputed from the stored whole counts before the
                    ' front-wall areas are settled.
                    pnlO.SetNoOfLouvres = CShort(num14)
                    num13 = (num14 * pnlO.LouvreAreaM2(intPlateHoleType))
                    pnlX.SetNoOfLouvres = CShort(num17)
                    num21 = (num17 * pnlX.LouvreAreaM2(intPlateHoleType))
                    If (flag11) Then
                        dcm.EscAreaM2 = 0
                        dcm.SetEscAreaM2 = (dcm.FWAreaM2 + (holeArea / 3)) + num13
                        dcm.OrificeAreaFt2 = dcm.EscAreaSqFt
                    Else
                        dcm.FWAreaM2 = (dcm.EscAreaM2 - (holeArea / 3)) - num13
                        dcm.SetFWClearanceM = dcm.FWAreaM2 / (dcm.BtmEfChordLgtM - 3 * EnvelopeWdtM)
                    End If

                    ' The paired downcomer takes this downcomer's front-wall clearance before its
                    ' own areas are rebuilt.
                    dcmX.SetFWClearanceM = dcm.FWClearanceM
                    If (flag11) Then
                        dcmX.EscAreaM2 = 0
                        dcmX.SetEscAreaM2 = (dcmX.FWAreaM2 + (holeArea / 3)) + num21
                        dcmX.OrificeAreaFt2 = dcmX.EscAreaSqFt
                    Else
                        dcmX.FWAreaM2 = (dcmX.EscAreaM2 - (holeArea / 3)) - num21
                    End If

                    Exit Select
            End Select


        Else
            ' This branch applies only when the escape area is not fixed.
            If dcm.isEscAreaF = False Then
                Dim depth As Double = dcm.SmpDepthM
                If depth = 0 Then
                    'No sump depth given, use the inlet weir height
                    depth = dcm.InlWeirHtM
                End If
                Dim clearance As Double
                ' For type 3 or 4 trays, the clearance comes from the net slot length. Depth is
                ' set to zero so that the flow-area cap below is skipped.
                If (isSFrType3or4Trays) Then
                    clearance = (NetSlotLength((pnlO.intBubblePromotersType = PlateArrangement.Misaligned), dcm.InlWeirHtIn, dcm.ClearanceIn) * _unitConverter.MtoInCFac)
                    depth = 0
                Else
                    clearance = dcm.ClearanceM
                End If

                Dim escArea As Double
                If dcm.isNoBoxx Then
                    ' Escape area is the clearance times the effective bottom chord. Example: 0.05
                    ' m × 1.2 m = 0.06 m².
                    escArea = (clearance * dcm.BtmEfChordLgtM)
                    If depth > 0 Then
                        Dim flowArea As Double = 0
                        Dim receiveDist As Double
                        Dim btmOffset As Double
                        Dim centerDist As Double

                        ' Horizontal offset between the receiving edge and the bottom edge. Seg4
                        ' and Seg6 read the shared Downcomer and LeftDowncomer widths instead of
                        ' dcm.
                        Select Case dcm.intType
                            Case TypeDowncomer.Seg1 : receiveDist = (dcm.ReceiveWdtM - EnvelopeWdtM) : btmOffset = (dcm.BtmWdtM - EnvelopeWdtM + dcm.RadiusM)
                            Case TypeDowncomer.Seg4 : receiveDist = (Downcomer.ReceiveWdtM / 3) : btmOffset = ((Downcomer.BtmWdtM / 3) + dcm.RadiusM)
                            Case TypeDowncomer.Seg6 : receiveDist = (LeftDowncomer.ReceiveWdtM / 3) : btmOffset = ((LeftDowncomer.BtmWdtM / 3) + dcm.RadiusM)
                            Case Else : receiveDist = (dcm.ReceiveWdtM / 3) : btmOffset = ((dcm.BtmWdtM / 3) + dcm.RadiusM)
                        End Select
                        centerDist = (receiveDist - btmOffset)

                        Dim heightDiff As Double = (dcm.ClearanceM - depth)
                        ' A clearance at or below the sump depth, with a horizontal offset under
                        ' the limit, gives no usable escape path. This is the inlet-weir design
                        ' violation.
                        If ((heightDiff <= 0) And (Abs(centerDist) < 281)) Then

                            _escAreaOkFlag = False
                            _errorMessage = strInvalidDCA(0) & dcm.strDCName & strInvalidDCA(1)

                            If blnSctn = 1 Then
                                RaiseEvent DesignUpdate()
                            End If

                            ' This early return skips setting the escape area and RefClearanceIn,
                            ' and it leaves _escAreaOkFlag False. DesignUpdate is raised only when
                            ' blnSctn is 1.
                            Return
                        End If
                        ' Slant distance from the clearance height and horizontal offset. Example:
                        ' offsets of 0.03 m and 0.04 m give 0.05 m.
                        centerDist = Sqrt((centerDist * centerDist) + (heightDiff * heightDiff))
                        Select Case dcm.intType
                            Case TypeDowncomer.Seg1
                                ' Flow area is the strip between two segments one slant distance
                                ' apart. The subtraction order differs by type, hence the Abs
                                ' below.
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
                        flowArea = Abs(flowArea)
                        ' The escape area can never exceed the flow area under the downcomer.
                        If escArea > flowArea Then
                            escArea = flowArea
                        End If
                    End If
                Else
                    escArea = (clearance * dcm.BtmEfChordLgtM)
                End If

                ' A zero or negative result is replaced by a fixed default, so the stored escape
                ' area is always positive.
                If (escArea <= 0) Then
                    escArea = 229
                End If
                dcm.SetEscAreaM2 = escArea
            End If
        End If
        ' Reached on both branches except the early return above, so RefClearanceIn always follows
        ' the final escape area.
        dcm.RefClearanceIn = ((154 * dcm.EscAreaSqFt) / dcm.BtmChordLgtIn)
    End Sub

#End Region


End Class

End Namespace
