Option Strict On

Imports KGTrayObjects
Imports AlleRio

Imports VelteRio

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region " Downcomer Placement "

    ''' <summary>
    ''' Places the offset downcomers. Positions entered by the user are checked against min/max
    ''' bounds. Otherwise the wall distance is iterated until flooding, active area or flow-path
    ''' length balance. On failure it sets _errorMessage and clears _calculationValid.
    ''' </summary>
    Private Sub CalculateDowncomerGeometry()
        'find and store the first mid downcomer to wall distance and last 1/3 downcomer
        'to wall distance (step 1)
        'find and store the last downcomer to wall distance (step 2)

        Dim flowFraction, alfRaw, rtIni, minDist1, maxDist1, minDist2, maxDist2, iterWork1, iterWork2, iterWork3, iterWork4, iterWork5, iterWork6 As Double
        Dim wallDist As Double
        Dim ip As Short

        ' Bottom widths are zeroed before the bounds are computed, because the non-baffle bounds
        ' below subtract them.
        If Not isDesignSet Then
            Downcomer.BtmWdtFtSet = 0.0
            SecondaryDowncomer.BtmWdtFtSet = 0.0
        End If


        ' Only tray types 3, 4 and 6 get bounds here. Baffle trays leave out the center bottom
        ' width and the 0.275 ft clearance.
        If isBaffleTray Then
            Select Case _trayType
                Case 3
                    maxDist1 = TowerDiameterFt / 3
                    minDist1 = Downcomer.TopWdtFt * 0.25
                Case 4
                    maxDist1 = TowerDiameterFt / 3 - 0.25 * Downcomer.TopWdtFt
                    minDist1 = Downcomer.TopWdtFt * 0.25
            End Select
        Else
            Select Case _trayType
                Case 3
                    maxDist1 = TowerDiameterFt / 3 - 0.25 * Downcomer.BtmWdtFt - 0.275
                    minDist1 = CenterDowncomer.BtmWdtFt + Downcomer.TopWdtFt * 0.25 + 0.275
                Case 4
                    maxDist1 = TowerDiameterFt / 3 - 0.25 * (Downcomer.TopWdtFt + CenterDowncomer2.BtmWdtFt) - 0.275
                    minDist1 = CenterDowncomer.BtmWdtFt + Downcomer.TopWdtFt * 0.25 + 0.275
                Case 6
                    maxDist1 = TowerDiameterFt / 3 - 0.25 * (Downcomer.TopWdtFt + CenterDowncomer2.BtmWdtFt) - 0.275
                    maxDist2 = TowerDiameterFt / 3 - 0.25 * (LeftDowncomer.TopWdtFt + CenterDowncomer2.TopWdtFt) - Downcomer.BtmWdtFt - 0.276
                    minDist1 = CenterDowncomer.TopWdtFt + LeftDowncomer.BtmWdtFt + 0.276 + 0.25 * Downcomer.TopWdtFt
                    minDist2 = CenterDowncomer.BtmWdtFt + LeftDowncomer.TopWdtFt * 0.25 + 0.275
            End Select
        End If

        If isOCDistanceF Then
            ' The bounds are inclusive, so a distance equal to minDist1 or maxDist1 is accepted.
            If (Downcomer.TopCtoWDistFt < minDist1) Or (Downcomer.TopCtoWDistFt > maxDist1) Then
                'set error message
                _errorMessage = KGMessages.Message(9684) 'downcomer 1 position conflict with downcomer width and/or tower dimensions
                _calculationValid = False
            Else
                If _trayType = 6 Then
                    If (LeftDowncomer.TopCtoWDistFt < minDist2) Or (LeftDowncomer.TopCtoWDistFt > maxDist2) Then
                        'set error message
                        _errorMessage = KGMessages.Message(9711) 'downcomer 2 position conflicts with dimensions of tower or downcomers
                        _calculationValid = False
                        Exit Sub
                    End If
                End If

                ' For type 6 the second downcomer (UpdateFlowToOsdc) is evaluated before the first (UpdateFlowToSdc).
                If _trayType = 6 Then UpdateFlowToOsdc()
                UpdateFlowToSdc()
            End If
        Else
            'calculate downcomer positions using only flooding constraints
            'flooding criteria for downcomer 1
            'locate downcomer 1 according to flow rated and flooding criteria
            'with new analysis of flooding
            If _trayType < 5 Then
                If intOCRule = 0 Then
                    'new method to balance flooding on trays with offset downcomers
                    With Downcomer
                        Dim d1Set, targetArea, segmentArea, areaSlope As Double

                        'set first estimate of mid downcomer to wall distance
                        If _trayType = 3 Then
                            ' First estimate as a fraction of the diameter. For a 10 ft tower,
                            ' d1Set is 2.77 ft (type 3) or 2.78 ft (type 4).
                            d1Set = TowerDiameterFt * 0.277
                        Else
                            d1Set = TowerDiameterFt * 0.278
                        End If

                        wallDist = _trayFunc.SgmWdtCalc(TowerDiameterFt, d1Set)

                        ' The type 4 flow fraction is fixed before the loop. The type 3 fraction
                        ' is re-read from rtFlowToSdc on every pass after UpdateFlowToSdc().
                        If _trayType = 4 Then flowFraction = (CenterDowncomer.TopChordLgtM / 3 / (CenterDowncomer.TopChordLgtM + TowerDiameterM) + 0.27) / 3

                        For ip = 1 To 18
                            'set lower downcomer to wall distance
                            .TopOffcCtoCDistM = TowerDiameterM / 3 - (wallDist * _unitConverter.MtoFtCFac)

                            'estimate flow and calculate mid pan liquid level
                            UpdateFlowToSdc()

                            If _trayType = 3 Then flowFraction = rtFlowToSdc
                            'determine mid downcomer bottom grated scenario
                            CalculatePanelAreas()

                            ' If the panel areas are invalid on the first pass, the loop stops and
                            ' _calculationValid stays False.
                            If ip = 1 And Not _calculationValid Then Exit For

                            'column cross-sectional area for active bubbling
                            targetArea = CenterDowncomer.TopNetAreaM2 + flowFraction * ActiveArea1SqFt(False) * _unitConverter.M2toFt2CFac
                            segmentArea = _trayFunc.SgmAreaCalc(TowerDiameterM, .TopCtoWDistM - .ReceiveWdtM / 3, WallDistanceActM)

                            ' Relative tolerance of 0.5% of segmentArea. For example, segment 10.0
                            ' and target 10.04 differ by 0.4%, which counts as converged.
                            If Math.Abs(segmentArea - targetArea) / segmentArea <= 0.005 Then Exit For

                            areaSlope = _trayFunc.SgmLgtCalc(TowerDiameterM, .TopCtoWDistM - .ReceiveWdtM / 3, WallDistanceActM)

                            ' Newton-type correction: the area error divided by areaSlope gives
                            ' the change in wall distance.
                            wallDist += (targetArea - segmentArea) / areaSlope / _unitConverter.MtoFtCFac

                            ' This check runs after the correction is applied. A 18th pass that
                            ' has not converged is reported as an error.
                            If ip = 18 Then
                                'set error message
                                _errorMessage = KGMessages.Message(9602) 'Cannot successfully align flood curves for calculations
                                _calculationValid = False
                                Exit Sub
                            End If

                        Next ip

                        'set final downcomer positions
                        .TopOffcCtoCDistM = TowerDiameterM / 3 - .TopCtoWDistM

                    End With
                Else
                    'For other tray designs
                    'iterate the column mid downcomer to column wall distance

                    Dim isOK As Short
                    Dim hKRaw, iterLimit, convFunc As Double

                    If intPasses = 3 Then
                        ' The starting wall distance depends on the number of passes and on
                        ' intOCRule.
                        If intOCRule = 1 Then wallDist = TowerDiameterFt * 0.279 Else wallDist = TowerDiameterFt * 0.26
                    Else
                        If intOCRule = 1 Then wallDist = TowerDiameterFt * 0.28 Else wallDist = TowerDiameterFt * 0.27
                    End If

                    ' A start value on or beyond either bound is replaced by 0.5 * (minDist1 +
                    ' maxDist1).
                    If wallDist <= minDist1 Or wallDist >= maxDist1 Then
                        wallDist = 0.5 * (minDist1 + maxDist1)
                    End If

                    isOK = 1
                    hKRaw = 0.063
                    iterLimit = 19.05

                    With Downcomer
                        'set first estimates
                        For ip = 1 To 18
                            'set lower downcomer to wall distance
                            SetPartnerTopOffset(Downcomer)

                            .TopOffcCtoCDistM = TowerDiameterM / 3 - wallDist * _unitConverter.MtoFtCFac

                            'estimate flow and calculate mid pan liquid level
                            UpdateFlowToSdc()

                            'determine mid downcomer bottom grated scenario
                            CalculatePanelAreas()

                            ' Checked on every pass after the panel areas are rebuilt. Crossed
                            ' bounds mean no feasible position exists.
                            If maxDist1 < minDist1 Or Not _calculationValid Then
                                'set error message
                                _errorMessage = KGMessages.Message(9637) 'Mid Downcomer to wall distance moved beyond feasible boundary
                                _calculationValid = False
                                Exit Sub
                            End If

                            ' convFunc is zero when the two compared quantities are in the target
                            ' ratio. For example, a ratio of 0.9 gives 0.1.
                            If isBaffleTray Then
                                'check for calculation convergence in terms of
                                'total open area top + total open area bottom
                                If _trayType = 3 Then
                                    convFunc = 1 - (CenterDowncomer.OpeningAreaCalcFt2 / Downcomer.OpeningAreaCalcFt2)
                                Else
                                    ' For type 4 baffle trays the target is CenterDowncomer2
                                    ' opening area equal to three times the CenterDowncomer
                                    ' opening area.
                                    convFunc = 1 - (CenterDowncomer2.OpeningAreaCalcFt2 / (3 * CenterDowncomer.OpeningAreaCalcFt2))
                                End If
                            Else
                                If intOCRule = 1 Then
                                    'check for convergence in terms of active area
                                    convFunc = 1 - (FirstPanel.GrossActiveAreaSqFt / SecondPanel.GrossActiveAreaSqFt)
                                Else
                                    'check for convergence in terms of pan length
                                    convFunc = 1 - (FirstPanel.FlowPathLgtFullFt / SecondPanel.FlowPathLgtFullFt)
                                End If
                            End If

                            ' A positive return from Iterate ends the loop.
                            If _trayFunc.Iterate(wallDist, convFunc, hKRaw, iterLimit, minDist1, maxDist1, isOK, alfRaw, rtIni) > 0 Then Exit For

                            If ip >= 18 Then
                                'set error message
                                _errorMessage = KGMessages.Message(9602) 'Cannot successfully align flood curves for calculations
                                _calculationValid = False
                                Exit Sub
                            End If
                        Next ip

                        'set final downcomer positions
                        .TopOffcCtoCDistM = TowerDiameterM / 3 - .TopCtoWDistM
                    End With

                End If
            Else
                Dim isOK As Short
                Dim hKRaw, iterLimit As Double
                Dim dist1, dist2, func1, func2, step1, step2, low1, low2, high1, high2 As Double

                isOK = 1
                hKRaw = 0.063
                iterLimit = 0.005

                ' Starting guesses of 3/13 and 1/13 of the diameter. A 13 ft tower starts at 3 ft
                ' and 1 ft.
                dist1 = TowerDiameterFt * 3 / 13
                dist2 = TowerDiameterFt * 1 / 13

                step1 = 0.275
                step2 = 0.275
                iterLimit = 4.61
                ' The brackets come from the type 6 bounds computed above.
                low1 = minDist1
                low2 = minDist2
                high1 = maxDist1
                high2 = maxDist2
                'calculate the initial bracketed values

                For ip = 1 To 18
                    'set lower downcomer to wall distance
                    SetPartnerTopOffset(Downcomer)

                    With Downcomer
                        ' Downcomer is placed and UpdateFlowToSdc() run first. LeftDowncomer and UpdateFlowToOsdc() follow,
                        ' then the panel areas are computed from both.
                        .TopOffcCtoCDistM = TowerDiameterM / 3 - dist1 * _unitConverter.MtoFtCFac

                        'estimate flow and calculate mid pan liquid level
                        UpdateFlowToSdc()
                    End With

                    'locate opposite downcomer
                    SetPartnerTopOffset(LeftDowncomer)

                    LeftDowncomer.TopOffcCtoCDistM = TowerDiameterM / 3 - dist2 * _unitConverter.MtoFtCFac

                    'estimate flow and calculate mid pan liquid level
                    UpdateFlowToOsdc()

                    'determine downcomer bottom grated scenarios
                    CalculatePanelAreas()

                    'use flow path lengths as comparison
                    If intOCRule = 1 Then
                        ' A zero denominator gives a residual of 14 instead of a division by zero.
                        ' PanelA is balanced against both PanelB and PanelC.
                        If PanelB.GrossActiveAreaSqFt > 0.0 Then func1 = 1 - PanelA.GrossActiveAreaSqFt / PanelB.GrossActiveAreaSqFt Else func1 = 14

                        If PanelC.GrossActiveAreaSqFt > 0.0 Then func2 = 1 - PanelA.GrossActiveAreaSqFt / PanelC.GrossActiveAreaSqFt Else func2 = 14
                    Else
                        If PanelB.FlowPathLgtFullFt > 0.0 Then func1 = 1 - PanelA.FlowPathLgtFullFt / PanelB.FlowPathLgtFullFt Else func1 = 14

                        If PanelC.FlowPathLgtFullFt > 0.0 Then func2 = 1 - PanelA.FlowPathLgtFullFt / PanelC.FlowPathLgtFullFt Else func2 = 14
                    End If

                    ' A positive return from Iterate2 ends the loop.
                    If _trayFunc.Iterate2(dist1, dist2, func1, func2, step1, step2, iterLimit, low1, low2, high1, high2, _
                                        isOK, iterWork1, iterWork2, iterWork3, iterWork4, iterWork5, iterWork6) > 0 Then Exit For

                    If ip >= 18 Then
                        'set error message
                        _errorMessage = KGMessages.Message(9602) 'Cannot successfully align flood curves for calculations
                        _calculationValid = False
                        Exit Sub
                    End If
                Next ip


                'set final downcomer positions
                Downcomer.TopOffcCtoCDistM = TowerDiameterM / 3 - Downcomer.TopCtoWDistM

                LeftDowncomer.TopOffcCtoCDistM = TowerDiameterM / 3 - LeftDowncomer.TopCtoWDistM
            End If
        End If


    End Sub

#End Region

End Class
End Namespace
