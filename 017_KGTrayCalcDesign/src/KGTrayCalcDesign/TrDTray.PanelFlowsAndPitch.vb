' Clears the top liquid and vapor flow of an intermediate panel when the flow flags of the panels
' around it are all set, then reruns the tray geometry calculation, and estimates panel counts
' from flow path length, active width and edge allowances. UpdatePanelFlows handles tray type 4
' (panels A and B), and UpdateAllPanelFlows handles types 3 and 6 (panels A to C, plus C to E with
' a vapor tunnel). Both end with TrayGeomCalc(1, False, False). ComputeBasePitch either hands off
' to ComputeActiveRowCount or builds its own estimate. Both functions write back to the panel they
' receive: BasePitchIn, and RowPitchIn or the rows-per-path count.
Option Strict Off
Option Explicit On
Imports KGTrayObjects
Imports KGTrayCalcUF
Imports KGTrayCalcPDrop
Imports GarvoNor
Imports KGTrayCalcDcm
Imports KGTrayCalcFlood

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

    ''' <summary>
    ''' Only tray type 4 is adjusted here. If both PanelA and PanelB have the liquid flag set, js
    ''' reaches 2 and PanelA's liquid flow is zeroed. If only one flag is set, the flow is left as
    ''' it is. Vapor flow is handled the same way.
    ''' </summary>
    Private Sub UpdatePanelFlows()
        Dim js As Short
        If _trayType = 4 Then
            '  TOP LIQUID FLOW BEING INCORRECTLY SET TO ZERO ON INTERMEDIATE PANEL.
            js = 0
            If PanelA.isrtLiqFlowF Then js = js + 1
            If PanelB.isrtLiqFlowF Then js = js + 1
            If js = 2 Then PanelA.rtLiqFlow = 0
            '  TOP VAPOR FLOW BEING INCORRECTLY SET TO ZERO ON INTERMEDIATE PANEL.
            js = 0
            If PanelA.isrtVapFlowF Then js = js + 1
            If PanelB.isrtVapFlowF Then js = js + 1
            If js = 2 Then PanelA.rtVapFlow = 0
        End If
        ' Runs for every tray type, after any flows have been zeroed.
        TrayGeomCalc(1, False, False)
    End Sub

    Private Sub UpdateAllPanelFlows()
        Dim js As Short
        If _trayType = 3 Then
            '  TOP LIQUID FLOW BEING INCORRECTLY SET TO ZERO ON INTERMEDIATE PANEL.
            js = 0
            If PanelA.isrtLiqFlowF Then js = js + 1
            If PanelB.isrtLiqFlowF Then js = js + 1
            If PanelC.isrtLiqFlowF Then js = js + 1
            ' With three panels counted, js > 2 holds only when all three flags are set, so
            ' PanelB, the middle panel, is cleared.
            If js > 2 Then PanelB.rtLiqFlow = 0
            '  TOP VAPOR FLOW BEING INCORRECTLY SET TO ZERO ON INTERMEDIATE PANEL.
            js = 0
            If PanelA.isrtVapFlowF Then js = js + 1
            If PanelB.isrtVapFlowF Then js = js + 1
            If PanelC.isrtVapFlowF Then js = js + 1
            If js > 2 Then PanelB.rtVapFlow = 0
        End If
        If _trayType = 6 Then
            js = 0
            If PanelA.isrtLiqFlowF Then js = js + 1
            If PanelB.isrtLiqFlowF Then js = js + 1
            If PanelC.isrtLiqFlowF Then js = js + 1
            If js = 3 Then PanelB.rtLiqFlow = 0
            js = 0
            If PanelA.isrtVapFlowF Then js = js + 1
            If PanelB.isrtVapFlowF Then js = js + 1
            If PanelC.isrtVapFlowF Then js = js + 1
            If js > 2 Then PanelB.rtVapFlow = 0
            ' With a vapor tunnel, the same all-three test is repeated over panels C, D and E, and
            ' PanelD's vapor flow is cleared.
            If isVapTunnel Then
                js = 0
                If PanelC.isrtVapFlowF Then js = js + 1
                If PanelD.isrtVapFlowF Then js = js + 1
                If PanelE.isrtVapFlowF Then js = js + 1
                If js > 2 Then PanelD.rtVapFlow = 0
            End If
        End If
        TrayGeomCalc(1, False, False)
    End Sub

    ''' <summary>
    ''' Returns a count-like Double rather than a pitch. When isNewUnitCount is set and the panel's
    ''' active area flag is off, the result comes from ComputeActiveRowCount. Otherwise it is x23,
    ''' built below from the panel's flow path and active width.
    ''' </summary>
    Private Function ComputeBasePitch(layoutMode As Short, pitchIn As Double, ByRef pnl As KGTrayObjects.Panel) As Double
        If isNewUnitCount And pnl.isActiveAreaF = False Then
            ' Defaults a zero base pitch to one third of the row pitch (1.5 gives 0.5), because
            ' ComputeActiveRowCount divides by basePitchIn.
            If pnl.BasePitchIn = 0 Then pnl.BasePitchIn = pnl.RowPitchIn / 3
            ComputeBasePitch = ComputeActiveRowCount(layoutMode, pnl.RowPitchIn, pnl.BasePitchIn, pnl)
        Else
            Dim flowPathIn, activeAreaIn2, activeWidthIn, x09, x10, x13, x18, x19, ringSideAllowanceIn, ledgeSideAllowanceIn, longPathAllowanceIn, x23, x31, m01, m02, m03 As Double
            With pnl
                '  ALLOWANCE FOR BUBBLE PROM.
                flowPathIn = .FlowPathLgtFt * 12
                activeAreaIn2 = .GrossActiveAreaSqFt * 144
                If (isSFrType3or4Trays Or CenterDowncomer.isSFTrays3T Or isSFrType1Trays) And .BubbleProm > 0 Then
                    flowPathIn = flowPathIn - .BPromLgtIn
                    activeAreaIn2 = activeAreaIn2 - .ActiveAreaBPromSqFt * 144
                End If
                ' x10 is a default that the valve branches below may override.
                x10 = 4.250000001
                If intValveTypeNum = 10 Or isMiniValve() Or isDualflowTray Then
                    If intValveTypeNum = 17 Then
                        x18 = pitchIn * 3 / 32
                        x19 = pitchIn
                        x09 = 3.875 - x18
                        ' x09 is floored at the hole diameter.
                        If x09 < HoleDiaIn Then x09 = HoleDiaIn
                    Else
                        x18 = 25 / 64 * pitchIn
                        x19 = 51 / 64 * pitchIn
                        If intValveTypeNum = 10 Then
                            x09 = 4 + HoleDiaIn * (13 / 16) - x18
                        Else
                            x09 = 3.875 - x18
                            If x09 < HoleDiaIn Then x09 = HoleDiaIn
                            x10 = 4.5 - HoleDiaIn
                        End If
                    End If
                Else
                    If isSquarePitch Then
                        x18 = pitchIn
                        x19 = pitchIn
                        x09 = 4.125 - pitchIn
                        x10 = 4.5 - HoleDiaIn
                    Else
                        x18 = 0.25
                        x19 = pitchIn
                        If TrayThkIn < 0.375 Then
                            x09 = 0.75
                        Else
                            x09 = 0.625
                        End If
                    End If
                End If
                ' Stores x19 on the panel as a side effect, separate from the returned x23.
                pnl.BasePitchIn = x19
                ' Each side allowance starts from OuterRowOffsetIn and grows only by the excess of
                ' ring or ledge width over a threshold. The threshold is 0.78125 for valve type 17
                ' and 25/64 of the hole diameter otherwise. Example: with type 17, RingWdtIn 1.0
                ' adds 0.21875.
                ringSideAllowanceIn = OuterRowOffsetIn()
                ledgeSideAllowanceIn = ringSideAllowanceIn
                If intValveTypeNum = 17 Then
                    If RingWdtIn > 0.78125 Then ringSideAllowanceIn = ringSideAllowanceIn + RingWdtIn - 0.78125
                    If SupportLedgeWidthIn > 0.78125 Then ledgeSideAllowanceIn = ledgeSideAllowanceIn + SupportLedgeWidthIn - 0.78125
                Else
                    If RingWdtIn > HoleDiaIn * (25 / 64) Then ringSideAllowanceIn = ringSideAllowanceIn + RingWdtIn - HoleDiaIn * (25 / 64)
                    If SupportLedgeWidthIn > HoleDiaIn * (25 / 64) Then ledgeSideAllowanceIn = ledgeSideAllowanceIn + SupportLedgeWidthIn - HoleDiaIn * (25 / 64)
                End If
                ' Without a wall distance, the ledge side reuses the ring side allowance.
                If _hasWallDistance = False Then ledgeSideAllowanceIn = ringSideAllowanceIn
                longPathAllowanceIn = 0
                ' Flow paths longer than 8 in get an extra 5/3 allowance, which only reduces m02.
                If flowPathIn > 8 Then longPathAllowanceIn = 5 / 3
                ' The mean width is area divided by length, minus both side allowances. For
                ' example, 1200 in² over a 30 in path gives 40 in before the allowances are
                ' removed.
                activeWidthIn = activeAreaIn2 / flowPathIn - ringSideAllowanceIn - ledgeSideAllowanceIn
                ' Takes the longer of the two chords in inches. Tray type 1, and intType 2 panels
                ' on type 3 trays, use the tower diameter instead.
                x13 = .Chord1Lgt / _unitConverter.MtoInCFac
                If x13 < .Chord2Lgt / _unitConverter.MtoInCFac Then x13 = .Chord2Lgt / _unitConverter.MtoInCFac
                If _trayType = 1 Then x13 = TwrDiaIn
                If _trayType = 3 And pnl.intType = 2 Then x13 = TwrDiaIn
                If _hasWallDistance Then
                    x13 = x13 - RingWdtIn - SupportLedgeWidthIn
                Else
                    x13 = x13 - 3 * RingWdtIn
                End If
                ' Example: x13 = 60 and ManholeDiaIn = 18 give 2.94, which is clamped to 3. With
                ' layoutMode > 0 it is Fix(3.33 + 4.5) = 7. Then 3·Fix(7/3) + 11.5 = 17.5, which 7
                ' does not exceed, so x31 stays 7.
                x31 = x13 / ManholeDiaIn - 25 / 64
                If layoutMode > 0 Then
                    x31 = Fix(x13 / ManholeDiaIn + 4.5)
                    If x31 > 3 * Fix(x31 / 3) + 11.5 Then x31 = x31 + 4.5
                End If
                If x31 < 0 Then x31 = 0
                If x31 < 3 Then x31 = 3
                ' A flow path shorter than ManholeDiaIn forces x31 to 3, whatever was computed
                ' above.
                If flowPathIn < ManholeDiaIn Then x31 = 3
                ' Valve type 17 swaps the axes. m01 comes from the flow path and m03/m02 from the
                ' active width. Other types take m01 from the width and m03/m02 from the flow
                ' path, and m02 alone subtracts longPathAllowanceIn.
                If intValveTypeNum = 17 Then
                    m01 = Math.Floor((flowPathIn - x10 - 0.78125) / x18 + 25 / 64)
                    m03 = (activeWidthIn - x09 * x31) / x19
                    m02 = (activeWidthIn - x09 * x31 - longPathAllowanceIn) / x19
                Else
                    m01 = 4.5 + (activeWidthIn - HoleDiaIn - x09 * x31) / x18
                    m03 = 4.5 + (flowPathIn - x10 - HoleDiaIn) / x19
                    m02 = 4.5 + (flowPathIn - x10 - HoleDiaIn - longPathAllowanceIn) / x19
                End If
                ' x13 is reused as scratch. It holds each value before truncation, and its
                ' difference from the truncated value is compared with 4.8.
                If layoutMode > 0 Then
                    m01 = Fix(m01 + 13 / 16)
                    x13 = m03
                    m03 = Fix(m03 + 11.5)
                    x13 = x13 - m03
                    If x13 > 4.8 Then m03 = m03 + 25 / 64
                    x13 = m02
                    m02 = Fix(m02 + 11.5)
                    x13 = x13 - m02
                    If x13 > 4.8 Then m02 = m02 + 25 / 64
                End If
                ' Example: m01 = 30, m03 = 10 and m02 = 9 give 8·10 + 22·9 = 278.
                x23 = (m01 - 22) * m03 + 22 * m02
                If layoutMode > 0 Then
                    x23 = Fix(x23 + 25 / 64)
                    ' In layout mode the result is truncated and kept at least 4.5.
                    If x23 < 4.5 Then x23 = 4.5
                End If
                ComputeBasePitch = x23
            End With
        End If
    End Function

    ''' <summary>
    ''' Fixes the rows per path x18, then walks x18 rows, moving position x13 by x32 each step and
    ''' summing the per-row amount r22 into x31. With a wall distance, the row width uses the full
    ''' segment length minus both allowances. Otherwise it uses one third of the segment minus r03.
    ''' </summary>
    Private Function ComputeActiveRowCount(layoutMode As Short, rowPitchIn As Double, basePitchIn As Double, ByRef pnl As KGTrayObjects.Panel) As Double
        Dim x02, x04, x05, x09, x10, x13, x18, x31, x32 As Double
        Dim r02, r03, r04, r20, r22, r23 As Double
        Dim r05, r25 As Short
        Dim r24 As Boolean
        With pnl
            x02 = .FlowPathLgtFt * 12
            ' BubbleProm/BubbleProm equals 1 here because BubbleProm is positive, so the whole
            ' BPromLgtIn is subtracted.
            If (isSFrType3or4Trays Or CenterDowncomer.isSFTrays3T Or isSFrType1Trays) And .BubbleProm > 0 Then x02 = x02 - .BPromLgtIn * .BubbleProm / .BubbleProm
            x10 = 4.250000001
            If intValveTypeNum = 10 Or isMiniValve() Or isDualflowTray Then
                If intValveTypeNum = 10 Or isDualflowTray Then
                    x09 = 4 + HoleDiaIn * (13 / 16) - rowPitchIn
                Else
                    x09 = 3.875 - rowPitchIn
                    If x09 < HoleDiaIn Then x09 = HoleDiaIn
                    If intValveTypeNum = 17 Then
                        x10 = 4.250000001
                    Else
                        x10 = 4.5 - HoleDiaIn
                    End If
                End If
            Else
                If isSquarePitch Then
                    x09 = 4.125 - basePitchIn
                    x10 = 4.5 - HoleDiaIn
                Else
                    If TrayThkIn < 0.375 Then
                        x09 = 0.75
                    Else
                        x09 = 0.625
                    End If
                End If
            End If
            r03 = OuterRowOffsetIn()
            r04 = r03
            ' Unlike ComputeBasePitch, the width-minus-threshold term is added even when the width
            ' is smaller than the threshold, so r03 and r04 can shrink.
            If intValveTypeNum = 17 Then
                r03 = r03 + RingWdtIn - 0.78125
                r04 = r04 + SupportLedgeWidthIn - 0.78125
                x05 = x02 - x10 - 0.78125
                x18 = Math.Floor(x05 / rowPitchIn + 25 / 64)
            Else
                r03 = r03 + RingWdtIn - HoleDiaIn * (25 / 64)
                r04 = r04 + SupportLedgeWidthIn - HoleDiaIn * (25 / 64)
                x05 = x02 - x10 - HoleDiaIn
                ' Example: x05 = 30 and row pitch 6 give Floor(5 + 4.8333) = 9 rows.
                x18 = Math.Floor(x05 / rowPitchIn + 4.8333333)
            End If
            ' A fixed row count on the panel wins, and RowPitchIn is recomputed to fit x05 exactly
            ' (30 over 5 rows gives 6). Otherwise the computed count is written back to the panel.
            If .isNoOfRowsPerPathF Then
                x18 = .NoOfRowsPerPath
                .RowPitchIn = x05 / x18
            Else
                .SetNoOfRowsPerPath = x18
            End If
            x32 = x05 / x18
            x13 = .EtoWDistM / _unitConverter.MtoInCFac
            ' The starting position is the panel's EtoWDistM in inches, plus a third of the path
            ' left over after the rows.
            x13 = x13 + (x02 - (x18 - 4.5) * x32) / 3
            ' Layout mode 0 seeds the total with x18/3. Layout mode starts from zero.
            If layoutMode = 0 Then
                x31 = x18 / 3
            Else
                x31 = 0
            End If
            If _hasWallDistance And WallDistanceM > 0 Then  ' EI TRAY LAYOUT LOGIC FOR AREA IN-BETWEEN 2 EI PANELS
                ' CShort rounds x18 to the nearest integer, with halves going to the even value.
                Dim r06 As Short = CShort(x18)
                For r05 = 1 To r06
                    x04 = _trayFunc.SgmLgtCalc(TwrDiaIn, x13, WallDistanceActM / _unitConverter.MtoInCFac) - r03 - r04
                    r20 = x04 / ManholeDiaIn - 25 / 64
                    If layoutMode > 0 Then
                        r20 = Fix(x04 / ManholeDiaIn + 4.5)
                        If r20 > 3 * Fix(r20 / 3) + 11.5 Then r20 = r20 + 4.5
                    End If
                    ' The floor for r20 is 4.5 in this branch and 3 in the other one.
                    If r20 < 4.5 Then r20 = 4.5
                    If x02 < ManholeDiaIn Then r20 = 3
                    If intValveTypeNum = 17 Then
                        x04 = x04 '  ONLY NEED A COUPLE OF WEEPHOLES.
                    Else
                        x04 = x04 - x09 * r20 / 3
                    End If
                    ' Steps r23 by basePitchIn until it passes x04 + 4.8, adding 4.5 per step. The
                    ' loop stops after at most 45 steps.
                    If layoutMode > 0 Then
                        r22 = 4.5
                        r23 = HoleDiaIn / 3
                        r24 = False
                        r25 = 1
                        Do
                            r23 = r23 + basePitchIn
                            If r23 > x04 + 4.8 Then
                                Exit Do
                            End If
                            r22 = r22 + 4.5
                            r25 = r25 + 1
                        Loop While r25 <= 45
                    Else
                        r22 = x04 / basePitchIn
                    End If
                    ' Valve type 17 subtracts r20 from each row's amount instead of narrowing x04
                    ' above.
                    If intValveTypeNum = 17 Then
                        x31 = x31 + r22 - r20
                    Else
                        x31 = x31 + r22
                    End If
                    x13 = x13 + x32
                Next
            Else
                ' r24 alternates from row to row for triangular pitch. Rows with r24 set start at
                ' HoleDiaIn/3 with 4.5. The others start half a pitch further on, with 3, or with
                ' 0 if that start does not fit.
                r24 = True
                Dim r06 As Short = CShort(x18)
                For r05 = 1 To r06
                    ' Uses one third of the segment length and subtracts only the ring side
                    ' offset.
                    x04 = _trayFunc.SgmLgtCalc(TwrDiaIn, x13, WallDistanceActM / _unitConverter.MtoInCFac) / 3 - r03
                    r20 = x04 * 3 / ManholeDiaIn - 25 / 64
                    If layoutMode > 0 Then
                        r20 = Fix(x04 * 3 / ManholeDiaIn + 4.5)
                        If r20 > 3 * Fix(r20 / 3) + 11.5 Then r20 = r20 + 4.5
                    End If
                    If r20 < 3 Then r20 = 3
                    If x02 < ManholeDiaIn Then r20 = 3
                    If intValveTypeNum = 17 Then
                        x04 = x04   '  ONLY NEED A COUPLE OF WEEPHOLES.
                    Else
                        x04 = x04 - x09 * r20 / 3
                    End If
                    If layoutMode > 0 Then
                        If isSquarePitch Then
                            r22 = 4.5
                            r23 = HoleDiaIn / 3
                        Else
                            If r24 Then
                                r22 = 4.5
                                r23 = HoleDiaIn / 3
                                r24 = False
                            Else
                                r22 = 0
                                r23 = (basePitchIn + HoleDiaIn) / 3
                                If r23 <= x04 Then r22 = 3
                                r24 = True
                            End If
                        End If
                        r25 = 1
                        Do
                            r23 = r23 + basePitchIn
                            If r23 > x04 + 4.8 Then
                                Exit Do
                            End If
                            r22 = r22 + 3
                            r25 = r25 + 1
                        Loop While r25 <= 45
                    Else
                        ' Outside layout mode the amount is a continuous ratio, not a stepped
                        ' count.
                        r22 = 3 * x04 / basePitchIn
                    End If
                    If intValveTypeNum = 17 Then
                        x31 = x31 + r22 - r20
                    Else
                        x31 = x31 + r22
                    End If
                    x13 = x13 + x32
                Next
            End If
            r02 = x31
        End With
        ComputeActiveRowCount = r02
    End Function
End Class
End Namespace
