' Computes the width, gross active area, top plate area, free area and plate-to-bottom area ratio
' of each tray panel. Each value comes from the tower area and diameter and from the widths,
' distances and areas already held by the downcomer objects. CalculatePanelAreas works through
' FirstPanel to SixthPanel in order, and _trayType sets how many of them run. The baffle, Kittel
' and disc-and-donut flags and a tray-type offset choose which downcomers feed each panel. Every
' panel ends with a width test and an area test; a failure writes a resource message to
' _errorMessage, moves _calculationValid to its failure value and ends the routine. Later panels
' read earlier results, so the order matters, and afterwards active-area ratios and baffle opening
' areas are set.
Imports Bootstrap

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

    ''' <summary>
    ''' The seven locals are shared by all panel blocks. A branch that leaves dblTopPanelArea or
    ''' dblBtmPanelArea unset, such as the baffle and Kittel branches, stores whatever the previous
    ''' block left there, or the default zero on the first panel. Panel properties are written only
    ''' through the With targets below, never returned.
    ''' </summary>
    Private Sub CalculatePanelAreas()
        Dim dblPlateArea As Double
        Dim dblActiveArea As Double
        Dim dblNetPanelArea As Double
        Dim dblEffectivePanelWdt As Double
        Dim dblTopPanelArea As Double
        Dim dblBtmPanelArea As Double
        Dim dblDCBtmArea As Double
        ' Resets the validity flag on every run, so a failure from an earlier call cannot block
        ' this one. The failure branches below always store the value built from IntValue(7), and
        ' the Exit Sub checks compare against that same constant.
        _calculationValid = ConstantTable.IntValue(1) <> 0
        With FirstPanel
            .EtoWDistM = CenterDowncomer.TopWdtM
            .ShiftedAreaSqFt = CenterDowncomer.ShiftedAreaSqFt
            ' Despite the local's name, dblDCBtmArea holds CenterDowncomer's top gross area. Only
            ' the non-baffle, non-Kittel cases subtract it from the plate area.
            dblDCBtmArea = CenterDowncomer.TopGrossAreaM2
            ' For baffle trays the net area starts as the full tower area, and the plate area and
            ' width come straight from CenterDowncomer's top net area and width.
            If isBaffleTray Then
                dblNetPanelArea = TwrAreaM2
                ' The disc-and-donut flag is turned into 1 or 0 and compared with IntValue(7).
                ' Only on a match is the net area narrowed by tray type; tray types outside both
                ' Case arms keep the full tower area.
                If If(isDiscAndDonutTray, 1, 0) = ConstantTable.IntValue(7) Then
                    Select Case _trayType
                        Case ConstantTable.IntValue(2)
                            dblNetPanelArea = TwrAreaM2 / ConstantTable.DoubleValue(3)
                        Case ConstantTable.IntValue(3) To ConstantTable.IntValue(3) + ConstantTable.IntValue(1)
                            ' Any tray type in the range IntValue(3) up to IntValue(3)+IntValue(1)
                            ' takes the segment area that SgmAreaCalc gives for the tower
                            ' diameter, Downcomer's top C-to-W distance and the actual wall
                            ' distance.
                            dblNetPanelArea = _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.TopCtoWDistM, WallDistanceActM)
                    End Select
                End If
                dblPlateArea = CenterDowncomer.TopNetAreaM2
                dblEffectivePanelWdt = CenterDowncomer.TopWdtM
            Else
                If isKittelTray = True Then
                    ' For a Kittel tray, the plate area removes CenterDowncomer's top net area,
                    ' CenterDowncomer2's bottom net area and a circle of the support pipe's
                    ' diameter. The net area removes only CenterDowncomer's top net area.
                    dblPlateArea = TwrAreaM2 - CenterDowncomer.TopNetAreaM2 - CenterDowncomer2.BtmNetAreaM2 - _trayFunc.CircleAreaCalc(CenterDowncomer2.SupportPipeDiaM)
                    dblEffectivePanelWdt = TowerDiameterM / ConstantTable.DoubleValue(3) - CenterDowncomer.TopWdtM - CenterDowncomer2.BtmWdtM / ConstantTable.DoubleValue(3)
                    dblNetPanelArea = TwrAreaM2 - CenterDowncomer.TopNetAreaM2
                Else
                    ' Cases are offsets from IntValue(1), so Case 0 is _trayType = IntValue(1). An
                    ' offset with no Case, such as 4, leaves width and areas at their default zero
                    ' before the threshold tests.
                    Select Case _trayType - ConstantTable.IntValue(1)
                        Case 0
                            ' A full-diameter panel lies between CenterDowncomer's top and its
                            ' receiving side. With a diameter of 3.0 m, a top width of 0.5 m and a
                            ' receive width of 0.4 m, the width is 2.1 m.
                            dblEffectivePanelWdt = TowerDiameterM - CenterDowncomer.TopWdtM - CenterDowncomer.ReceiveWdtM
                            dblPlateArea = TwrAreaM2 - dblDCBtmArea - CenterDowncomer.ReceiveAreaM2
                            dblNetPanelArea = TwrAreaM2 - CenterDowncomer.TopNetAreaM2
                            ' In every panel block, isPlateinDC is copied from the same downcomer
                            ' whose top area is computed next. CalcSidePanelTopArea is used
                            ' exactly where that downcomer is CenterDowncomer; elsewhere
                            ' CalcPanelTopArea receives that downcomer.
                            .isPlateinDC = CenterDowncomer.isPlateinDC
                            dblTopPanelArea = CalcSidePanelTopArea()
                            dblBtmPanelArea = TwrAreaM2 - CenterDowncomer.TopGrossAreaM2 - CenterDowncomer.BtmGrossAreaM2
                        Case 1
                            ' This branch scales the tower diameter and area by DoubleValue(3)
                            ' after removing CenterDowncomer2's receiving width or area, then
                            ' subtracts CenterDowncomer's full top width or gross area.
                            dblEffectivePanelWdt = (TowerDiameterM - CenterDowncomer2.ReceiveWdtM) / ConstantTable.DoubleValue(3) - CenterDowncomer.TopWdtM
                            dblPlateArea = (TwrAreaM2 - CenterDowncomer2.ReceiveAreaM2) / ConstantTable.DoubleValue(3) - dblDCBtmArea
                            dblNetPanelArea = TwrAreaM2 / ConstantTable.DoubleValue(3) - CenterDowncomer.TopNetAreaM2
                            .isPlateinDC = CenterDowncomer2.isPlateinDC
                            dblTopPanelArea = CalcPanelTopArea(CenterDowncomer2)
                            dblBtmPanelArea = TwrAreaM2 / ConstantTable.DoubleValue(3) - CenterDowncomer.TopGrossAreaM2 - CenterDowncomer2.BtmGrossAreaM2 / ConstantTable.DoubleValue(3)
                        Case 2, 3
                            ' The width runs from CenterDowncomer's top edge to Downcomer's
                            ' receiving E-to-W distance. With straight clamping bars, the plate
                            ' uses the top E-to-W segment plus SecondaryDowncomer's extra area, so
                            ' a 2.0 m² segment minus 0.3 plus 0.05 gives 1.75 m².
                            dblEffectivePanelWdt = Downcomer.RecEtoWDistM - CenterDowncomer.TopWdtM
                            If isClampingBarStraight Then
                                dblPlateArea = _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.TopEtoWDistM, WallDistanceActM) - dblDCBtmArea + SecondaryDowncomer.BtmExtraAreaForStraightBarsM2
                            Else : dblPlateArea = _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.RecEtoWDistM, WallDistanceActM) - dblDCBtmArea
                            End If
                            ' The net area is measured to Downcomer's top C-to-W line and
                            ' subtracts CenterDowncomer's top net area, while the plate area
                            ' subtracts its gross area.
                            dblNetPanelArea = _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.TopCtoWDistM, WallDistanceActM) - CenterDowncomer.TopNetAreaM2
                            .isPlateinDC = Downcomer.isPlateinDC
                            dblTopPanelArea = CalcPanelTopArea(Downcomer)
                            dblBtmPanelArea = _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.BtmEtoWDistM, WallDistanceActM) - CenterDowncomer.TopGrossAreaM2
                        Case 5
                            ' Mirrors Case 2 and 3 with LeftDowncomer as the outer downcomer and
                            ' FourthDowncomer's straight-bar extra area. Here the net area is
                            ' measured to LeftDowncomer's bottom C-to-W line rather than the top.
                            dblEffectivePanelWdt = LeftDowncomer.RecEtoWDistM - CenterDowncomer.TopWdtM
                            If isClampingBarStraight = True Then
                                dblPlateArea = _trayFunc.SgmAreaCalc(TowerDiameterM, LeftDowncomer.TopEtoWDistM, WallDistanceActM) - dblDCBtmArea + FourthDowncomer.BtmExtraAreaForStraightBarsM2
                            Else
                                dblPlateArea = _trayFunc.SgmAreaCalc(TowerDiameterM, LeftDowncomer.RecEtoWDistM, WallDistanceActM) - dblDCBtmArea
                            End If
                            dblNetPanelArea = _trayFunc.SgmAreaCalc(TowerDiameterM, LeftDowncomer.BtmCtoWDistM, WallDistanceActM) - CenterDowncomer.TopNetAreaM2
                            .isPlateinDC = LeftDowncomer.isPlateinDC
                            dblTopPanelArea = CalcPanelTopArea(LeftDowncomer)
                            dblBtmPanelArea = _trayFunc.SgmAreaCalc(TowerDiameterM, LeftDowncomer.BtmEtoWDistM, WallDistanceActM) - CenterDowncomer.TopGrossAreaM2
                    End Select
                End If
            End If
            ' A width not above the DoubleValue(0) threshold sets the width to DoubleValue(0),
            ' stores message 9657 and marks the run invalid. The area test still runs afterwards,
            ' and its message replaces this one if it also fails.
            If dblEffectivePanelWdt > ConstantTable.DoubleValue(0) Then .WidthM = dblEffectivePanelWdt Else _calculationValid = ConstantTable.IntValue(7) <> 0 : _errorMessage = ResourceLoader.LookupString(9657) : .WidthM = ConstantTable.DoubleValue(0)
            ' Both the plate and net areas must pass. On failure, none of this panel's area
            ' properties are written, so they keep whatever an earlier run stored.
            If dblPlateArea > ConstantTable.DoubleValue(0) And dblNetPanelArea > ConstantTable.DoubleValue(0) Then
                ' For the support type equal to IntValue(4), the MSD top area is taken off the
                ' gross active area: a plate of 2.6 m² and an MSD top of 0.3 m² give 2.3 m².
                If .intSFType = ConstantTable.IntValue(4) Then .SetGrossActiveAreaM2 = dblPlateArea - .MSDTopAreaM2 Else .SetGrossActiveAreaM2 = dblPlateArea
                If _activatorAngleOverride = True Then
                    If _isDrawnFd = True Then
                        ' With the activator override and the drawn flag both set, the top area is
                        ' capped at DoubleValue(27) times the remaining plate area. With a plate
                        ' of 2.6 and a top of 2.0, the cap is DoubleValue(27)×0.6, and the top
                        ' becomes that cap if 2.0 exceeds it.
                        If dblTopPanelArea > ConstantTable.DoubleValue(27) * (dblPlateArea - dblTopPanelArea) Then dblTopPanelArea = ConstantTable.DoubleValue(27) * (dblPlateArea - dblTopPanelArea)
                    End If
                End If
                .PlateAreaM2 = dblTopPanelArea
                .SetFreeAreaM2 = dblNetPanelArea
                ' The ratio is plate area over bottom area: 2.6 m² over 3.0 m² gives about 0.867.
                .MaxFracRatioNew = dblPlateArea / dblBtmPanelArea
            Else : _errorMessage = ResourceLoader.LookupString(9552) : _calculationValid = ConstantTable.IntValue(7) <> 0
            End If
        End With
        ' The If converts the flag to 1 or 0 so it can match the same constant the failure
        ' branches used, and leaves before any later panel or the ratio section runs.
        If If(_calculationValid, 1, 0) = ConstantTable.IntValue(7) Then Exit Sub
        ' Each later panel block runs only when _trayType exceeds the next constant in the
        ' sequence IntValue(1) to IntValue(4) and the run is still valid.
        If _trayType > ConstantTable.IntValue(1) And _calculationValid Then
            With SecondPanel
                If isBaffleTray Then
                    ' A disc-and-donut second panel uses CenterDowncomer2's unscaled top net area
                    ' and width, with the whole tower area as its net area.
                    If isDiscAndDonutTray Then
                        dblPlateArea = CenterDowncomer2.TopNetAreaM2
                        dblEffectivePanelWdt = CenterDowncomer2.TopWdtM
                        dblNetPanelArea = TwrAreaM2
                    Else
                        Select Case _trayType - ConstantTable.IntValue(2)
                            Case 0, 2
                                dblPlateArea = CenterDowncomer2.TopNetAreaM2 / ConstantTable.DoubleValue(3)
                                dblEffectivePanelWdt = CenterDowncomer2.TopWdtM / ConstantTable.DoubleValue(3)
                                dblNetPanelArea = TwrAreaM2 / ConstantTable.DoubleValue(3)
                                ' Reads the free area stored for FirstPanel above, so FirstPanel
                                ' must be finished before this block runs.
                                If _trayType = ConstantTable.IntValue(4) Then dblNetPanelArea -= FirstPanel.FreeAreaM2
                            Case 1
                                dblPlateArea = Downcomer.TopNetAreaM2 / ConstantTable.DoubleValue(3)
                                dblEffectivePanelWdt = Downcomer.TopWdtM / ConstantTable.DoubleValue(3)
                                ' The net area is the tower area less two segments: one at
                                ' Downcomer's top C-to-W line, and one whose distance argument is
                                ' CenterDowncomer's top width.
                                dblNetPanelArea = TwrAreaM2 - _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.TopCtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, CenterDowncomer.TopWdtM, WallDistanceActM)
                        End Select
                    End If
                Else
                    If isKittelTray = True Then
                        ' The Kittel second panel swaps the roles of the first panel:
                        ' CenterDowncomer2's top and CenterDowncomer's bottom are removed. Here
                        ' the support pipe circle is also taken from the net area.
                        dblPlateArea = TwrAreaM2 - CenterDowncomer2.TopNetAreaM2 - CenterDowncomer.BtmNetAreaM2 - _trayFunc.CircleAreaCalc(CenterDowncomer2.SupportPipeDiaM)
                        dblEffectivePanelWdt = TowerDiameterM / ConstantTable.DoubleValue(3) - CenterDowncomer.BtmWdtM - CenterDowncomer2.TopWdtM / ConstantTable.DoubleValue(3)
                        dblNetPanelArea = TwrAreaM2 - CenterDowncomer.BtmNetAreaM2 - _trayFunc.CircleAreaCalc(CenterDowncomer2.SupportPipeDiaM)
                    Else
                        ' Offsets here are from IntValue(2). Offsets 0, 1, 2 and 4 have arms; any
                        ' other offset leaves the locals as the first panel left them.
                        Select Case _trayType - ConstantTable.IntValue(2)
                            Case 0
                                .EtoWDistM = CenterDowncomer.ReceiveWdtM
                                ' The panel starts at CenterDowncomer's receiving width and ends
                                ' at CenterDowncomer2's top E-to-W distance: 1.4 m minus 0.4 m
                                ' gives a 1.0 m width.
                                dblEffectivePanelWdt = CenterDowncomer2.TopEtoWDistM - CenterDowncomer.ReceiveWdtM
                                dblPlateArea = (TwrAreaM2 - CenterDowncomer2.TopGrossAreaM2) / ConstantTable.DoubleValue(3) - CenterDowncomer.ReceiveAreaM2
                                dblNetPanelArea = (TwrAreaM2 - CenterDowncomer2.TopNetAreaM2) / ConstantTable.DoubleValue(3)
                                .ShiftedAreaSqFt = CenterDowncomer2.ShiftedAreaSqFt / ConstantTable.DoubleValue(3)
                                .isPlateinDC = CenterDowncomer.isPlateinDC
                                dblTopPanelArea = CalcSidePanelTopArea()
                                dblBtmPanelArea = TwrAreaM2 / ConstantTable.DoubleValue(3) - CenterDowncomer2.TopGrossAreaM2 / ConstantTable.DoubleValue(3) - CenterDowncomer.BtmGrossAreaM2
                            Case 1
                                ' The panel edge sits at Downcomer's top C-to-W distance plus its
                                ' top width scaled by DoubleValue(3). The width then removes both
                                ' outer segments and the scaled top and receiving widths from the
                                ' diameter.
                                .EtoWDistM = Downcomer.TopCtoWDistM + Downcomer.TopWdtM / ConstantTable.DoubleValue(3)
                                dblEffectivePanelWdt = TowerDiameterM - Downcomer.BtmCtoWDistM - Downcomer.TopCtoWDistM - Downcomer.TopWdtM / ConstantTable.DoubleValue(3) - Downcomer.ReceiveWdtM / ConstantTable.DoubleValue(3)
                                If isClampingBarStraight Then
                                    ' With straight bars, one segment scaled by DoubleValue(3) is
                                    ' taken from the tower area and Downcomer's extra area is
                                    ' added back. Otherwise, two different segments, at the
                                    ' receiving side and the top side, are subtracted.
                                    dblPlateArea = TwrAreaM2 - ConstantTable.DoubleValue(3) * _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.BtmCtoWDistM + Downcomer.TopWdtM / ConstantTable.DoubleValue(3), WallDistanceActM) + Downcomer.BtmExtraAreaForStraightBarsM2
                                Else : dblPlateArea = TwrAreaM2 - _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.BtmCtoWDistM + Downcomer.ReceiveWdtM / ConstantTable.DoubleValue(3), WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.TopCtoWDistM + Downcomer.TopWdtM / ConstantTable.DoubleValue(3), WallDistanceActM)
                                End If
                                dblNetPanelArea = TwrAreaM2 - _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.TopCtoWDistM + Downcomer.TopWdtM / ConstantTable.DoubleValue(3), WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.TopCtoWDistM, WallDistanceActM)
                                .ShiftedAreaSqFt = Downcomer.ShiftedAreaSqFt / ConstantTable.DoubleValue(3)
                                .isPlateinDC = Downcomer.isPlateinDC
                                dblTopPanelArea = CalcPanelTopArea(Downcomer)
                                dblBtmPanelArea = TwrAreaM2 - _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.TopCtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.BtmCtoWDistM, WallDistanceActM) - Downcomer.BtmGrossAreaM2 / ConstantTable.DoubleValue(3) - Downcomer.TopGrossAreaM2 / ConstantTable.DoubleValue(3)
                            Case 2
                                .EtoWDistM = Downcomer.BtmCtoWDistM + Downcomer.ReceiveWdtM / ConstantTable.DoubleValue(3)
                                ' Reads the E-to-W distance stored on the line above, so those two
                                ' assignments must stay in this order.
                                dblEffectivePanelWdt = CenterDowncomer2.TopEtoWDistM - .EtoWDistM
                                If isClampingBarStraight Then
                                    dblPlateArea = _trayFunc.SgmAreaCalc(TowerDiameterM, CenterDowncomer2.TopEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.BtmCtoWDistM + Downcomer.TopWdtM / ConstantTable.DoubleValue(3), WallDistanceActM) + Downcomer.BtmExtraAreaForStraightBarsM2
                                Else
                                    dblPlateArea = _trayFunc.SgmAreaCalc(TowerDiameterM, CenterDowncomer2.TopEtoWDistM, WallDistanceActM) _
                                           - _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.BtmCtoWDistM + Downcomer.ReceiveWdtM / ConstantTable.DoubleValue(3), WallDistanceActM)
                                End If
                                dblNetPanelArea = _trayFunc.SgmAreaCalc(TowerDiameterM, CenterDowncomer2.TopEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.TopCtoWDistM, WallDistanceActM)
                                .ShiftedAreaSqFt = CenterDowncomer2.ShiftedAreaSqFt / ConstantTable.DoubleValue(3)
                                .isPlateinDC = Downcomer.isPlateinDC
                                dblTopPanelArea = CalcPanelTopArea(Downcomer)
                                dblBtmPanelArea = TwrAreaM2 / ConstantTable.DoubleValue(3) - _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.BtmCtoWDistM, WallDistanceActM) - CenterDowncomer2.TopGrossAreaM2 / ConstantTable.DoubleValue(3) - Downcomer.BtmGrossAreaM2 / ConstantTable.DoubleValue(3)
                            Case 4
                                ' Same pattern as offset 2, with LeftDowncomer inside and
                                ' Downcomer's top E-to-W distance as the outer edge. The shifted
                                ' area, however, comes from SecondaryDowncomer.
                                .EtoWDistM = LeftDowncomer.BtmCtoWDistM + LeftDowncomer.ReceiveWdtM / ConstantTable.DoubleValue(3)
                                dblEffectivePanelWdt = Downcomer.TopEtoWDistM - .EtoWDistM
                                If isClampingBarStraight Then
                                    dblPlateArea = _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.TopEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, LeftDowncomer.BtmCtoWDistM + LeftDowncomer.TopWdtM / ConstantTable.DoubleValue(3), WallDistanceActM) + LeftDowncomer.BtmExtraAreaForStraightBarsM2
                                Else : dblPlateArea = _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.TopEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, LeftDowncomer.BtmCtoWDistM + LeftDowncomer.ReceiveWdtM / ConstantTable.DoubleValue(3), WallDistanceActM)
                                End If
                                dblNetPanelArea = _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.TopEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, LeftDowncomer.BtmCtoWDistM, WallDistanceActM)
                                .ShiftedAreaSqFt = SecondaryDowncomer.ShiftedAreaSqFt / ConstantTable.DoubleValue(3)
                                .isPlateinDC = LeftDowncomer.isPlateinDC
                                dblTopPanelArea = CalcPanelTopArea(LeftDowncomer)
                                dblBtmPanelArea = _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.TopEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, LeftDowncomer.BtmCtoWDistM, WallDistanceActM) - LeftDowncomer.BtmGrossAreaM2 / ConstantTable.DoubleValue(3)
                        End Select
                    End If
                End If
                If dblEffectivePanelWdt > ConstantTable.DoubleValue(0) Then .WidthM = dblEffectivePanelWdt Else _errorMessage = ResourceLoader.LookupString(9589) : _calculationValid = ConstantTable.IntValue(7) <> 0 : .WidthM = ConstantTable.DoubleValue(0)
                If dblPlateArea > ConstantTable.DoubleValue(0) And dblNetPanelArea > ConstantTable.DoubleValue(0) Then
                    If .intSFType = ConstantTable.IntValue(4) Then .SetGrossActiveAreaM2 = dblPlateArea - .MSDTopAreaM2 Else .SetGrossActiveAreaM2 = dblPlateArea
                    If _activatorAngleOverride = True Then
                        If _isDrawnFd = True Then
                            If dblTopPanelArea > ConstantTable.DoubleValue(27) * (dblPlateArea - dblTopPanelArea) Then dblTopPanelArea = ConstantTable.DoubleValue(27) * (dblPlateArea - dblTopPanelArea)
                        End If
                    End If
                    .PlateAreaM2 = dblTopPanelArea
                    .SetFreeAreaM2 = dblNetPanelArea
                    ' Unlike the other panels, a failed area test here also resets this panel's
                    ' gross active and free areas to DoubleValue(0).
                    .MaxFracRatioNew = dblPlateArea / dblBtmPanelArea
                Else : _errorMessage = ResourceLoader.LookupString(9484) : _calculationValid = ConstantTable.IntValue(7) <> 0 : .SetGrossActiveAreaM2 = ConstantTable.DoubleValue(0) : .SetFreeAreaM2 = ConstantTable.DoubleValue(0)
                End If
            End With
            If If(_calculationValid, 1, 0) = ConstantTable.IntValue(7) Then Exit Sub
        End If
        If _trayType > ConstantTable.IntValue(2) And _calculationValid Then
            With ThirdPanel
                If isBaffleTray = True Then
                    ' The baffle third panel scales Downcomer's top net area and width by
                    ' DoubleValue(3), and takes a single segment at the top C-to-W line as its net
                    ' area.
                    dblPlateArea = Downcomer.TopNetAreaM2 / ConstantTable.DoubleValue(3)
                    dblEffectivePanelWdt = Downcomer.TopWdtM / ConstantTable.DoubleValue(3)
                    dblNetPanelArea = _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.TopCtoWDistM, WallDistanceActM)
                Else
                    ' Below IntValue(5), this is a side panel against CenterDowncomer's receiving
                    ' side. The plate is the net segment less the receive area, so 1.8 m² minus
                    ' 0.3 m² gives 1.5 m².
                    If _trayType < ConstantTable.IntValue(5) Then
                        .EtoWDistM = CenterDowncomer.ReceiveWdtM
                        dblEffectivePanelWdt = Downcomer.TopEtoWDistM - CenterDowncomer.ReceiveWdtM
                        dblNetPanelArea = _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.TopEtoWDistM, WallDistanceActM)
                        dblPlateArea = dblNetPanelArea - CenterDowncomer.ReceiveAreaM2
                        .ShiftedAreaSqFt = Downcomer.ShiftedAreaSqFt / ConstantTable.DoubleValue(3)
                        .isPlateinDC = CenterDowncomer.isPlateinDC
                        dblTopPanelArea = CalcSidePanelTopArea()
                        dblBtmPanelArea = _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.TopEtoWDistM, WallDistanceActM) - CenterDowncomer.BtmGrossAreaM2
                    Else
                        .EtoWDistM = Downcomer.TopCtoWDistM + Downcomer.TopWdtM / ConstantTable.DoubleValue(3)
                        ' The panel spans from Downcomer's scaled top edge to CenterDowncomer2's
                        ' receiving E-to-W distance, using the distance stored on the line above.
                        dblEffectivePanelWdt = CenterDowncomer2.RecEtoWDistM - .EtoWDistM
                        If isClampingBarStraight Then
                            dblPlateArea = _trayFunc.SgmAreaCalc(TowerDiameterM, CenterDowncomer2.TopEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.TopCtoWDistM + Downcomer.TopWdtM / ConstantTable.DoubleValue(3), WallDistanceActM) + CenterDowncomer2.BtmExtraAreaForStraightBarsM2
                        Else : dblPlateArea = _trayFunc.SgmAreaCalc(TowerDiameterM, CenterDowncomer2.RecEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.TopCtoWDistM + Downcomer.TopWdtM / ConstantTable.DoubleValue(3), WallDistanceActM)
                        End If
                        dblNetPanelArea = _trayFunc.SgmAreaCalc(TowerDiameterM, CenterDowncomer2.RecEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.TopCtoWDistM, WallDistanceActM)
                        .ShiftedAreaSqFt = Downcomer.ShiftedAreaSqFt / ConstantTable.DoubleValue(3)
                        .isPlateinDC = CenterDowncomer2.isPlateinDC
                        dblTopPanelArea = CalcPanelTopArea(CenterDowncomer2)
                        dblBtmPanelArea = TwrAreaM2 / ConstantTable.DoubleValue(3) - _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.TopCtoWDistM, WallDistanceActM) - CenterDowncomer2.BtmGrossAreaM2 / ConstantTable.DoubleValue(3) - Downcomer.TopGrossAreaM2 / ConstantTable.DoubleValue(3)
                    End If
                End If
                ' The same width and area checks as the earlier panels, with their own message
                ' numbers and the same activator cap.
                If dblEffectivePanelWdt > ConstantTable.DoubleValue(0) Then .WidthM = dblEffectivePanelWdt Else _errorMessage = ResourceLoader.LookupString(9505) : _calculationValid = ConstantTable.IntValue(7) <> 0 : .WidthM = ConstantTable.DoubleValue(0)
                If dblPlateArea > ConstantTable.DoubleValue(0) And dblNetPanelArea > ConstantTable.DoubleValue(0) Then
                    If .intSFType = ConstantTable.IntValue(4) Then .SetGrossActiveAreaM2 = dblPlateArea - .MSDTopAreaM2 Else .SetGrossActiveAreaM2 = dblPlateArea
                    If _activatorAngleOverride = True Then
                        If _isDrawnFd = True Then
                            If dblTopPanelArea > ConstantTable.DoubleValue(27) * (dblPlateArea - dblTopPanelArea) Then dblTopPanelArea = ConstantTable.DoubleValue(27) * (dblPlateArea - dblTopPanelArea)
                        End If
                    End If
                    .PlateAreaM2 = dblTopPanelArea
                    .SetFreeAreaM2 = dblNetPanelArea
                    .MaxFracRatioNew = dblPlateArea / dblBtmPanelArea
                Else : _errorMessage = ResourceLoader.LookupString(9528) : _calculationValid = ConstantTable.IntValue(7) <> 0
                End If
            End With
            If If(_calculationValid, 1, 0) = ConstantTable.IntValue(7) Then Exit Sub
        End If
        If _trayType > ConstantTable.IntValue(3) And _calculationValid Then
            With FourthPanel
                If isBaffleTray = True Then
                    dblPlateArea = Downcomer.TopNetAreaM2 / ConstantTable.DoubleValue(3)
                    dblEffectivePanelWdt = Downcomer.TopWdtM / ConstantTable.DoubleValue(3)
                    ' Depends on ThirdPanel.FreeAreaM2 set in the previous block; the fourth
                    ' panel's net area is the scaled tower area minus it.
                    dblNetPanelArea = TwrAreaM2 / ConstantTable.DoubleValue(3) - ThirdPanel.FreeAreaM2
                Else
                    ' The branches are swapped against ThirdPanel. The side-panel form against
                    ' CenterDowncomer's receiving width, which ThirdPanel uses below IntValue(5),
                    ' is used here only at or above it, with LeftDowncomer in place of Downcomer.
                    If _trayType < ConstantTable.IntValue(5) Then
                        .EtoWDistM = Downcomer.TopCtoWDistM + Downcomer.TopWdtM / ConstantTable.DoubleValue(3)
                        dblEffectivePanelWdt = (TowerDiameterM - CenterDowncomer2.ReceiveWdtM) / ConstantTable.DoubleValue(3) - .EtoWDistM
                        dblNetPanelArea = TwrAreaM2 / ConstantTable.DoubleValue(3) - _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.TopCtoWDistM + Downcomer.TopWdtM / ConstantTable.DoubleValue(3), WallDistanceActM)
                        ' The plate area is the net area less CenterDowncomer2's receive area
                        ' scaled by DoubleValue(3).
                        dblPlateArea = dblNetPanelArea - CenterDowncomer2.ReceiveAreaM2 / ConstantTable.DoubleValue(3)
                        .ShiftedAreaSqFt = Downcomer.ShiftedAreaSqFt / ConstantTable.DoubleValue(3)
                        .isPlateinDC = CenterDowncomer2.isPlateinDC
                        dblTopPanelArea = CalcPanelTopArea(CenterDowncomer2)
                        dblBtmPanelArea = TwrAreaM2 / ConstantTable.DoubleValue(3) - _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.TopCtoWDistM, WallDistanceActM) - CenterDowncomer2.BtmGrossAreaM2 / ConstantTable.DoubleValue(3) - Downcomer.TopGrossAreaM2 / ConstantTable.DoubleValue(3)
                    Else
                        .EtoWDistM = CenterDowncomer.ReceiveWdtM
                        dblEffectivePanelWdt = LeftDowncomer.TopEtoWDistM - CenterDowncomer.ReceiveWdtM
                        dblNetPanelArea = _trayFunc.SgmAreaCalc(TowerDiameterM, LeftDowncomer.TopEtoWDistM, WallDistanceActM)
                        dblPlateArea = dblNetPanelArea - CenterDowncomer.ReceiveAreaM2
                        .ShiftedAreaSqFt = FourthDowncomer.ShiftedAreaSqFt / ConstantTable.DoubleValue(3)
                        .isPlateinDC = CenterDowncomer.isPlateinDC
                        dblTopPanelArea = CalcSidePanelTopArea()
                        dblBtmPanelArea = _trayFunc.SgmAreaCalc(TowerDiameterM, LeftDowncomer.TopEtoWDistM, WallDistanceActM) - CenterDowncomer.BtmGrossAreaM2
                    End If
                End If
                ' The same validation as the earlier panels; a failure stops the routine before
                ' the fifth and sixth panels.
                If dblEffectivePanelWdt > ConstantTable.DoubleValue(0) Then .WidthM = dblEffectivePanelWdt Else _errorMessage = ResourceLoader.LookupString(9949) : _calculationValid = ConstantTable.IntValue(7) <> 0 : .WidthM = ConstantTable.DoubleValue(0)
                If dblPlateArea > ConstantTable.DoubleValue(0) And dblNetPanelArea > ConstantTable.DoubleValue(0) Then
                    If .intSFType = ConstantTable.IntValue(4) Then .SetGrossActiveAreaM2 = dblPlateArea - .MSDTopAreaM2 Else .SetGrossActiveAreaM2 = dblPlateArea
                    If _activatorAngleOverride = True Then
                        If _isDrawnFd = True Then
                            If dblTopPanelArea > ConstantTable.DoubleValue(27) * (dblPlateArea - dblTopPanelArea) Then dblTopPanelArea = ConstantTable.DoubleValue(27) * (dblPlateArea - dblTopPanelArea)
                        End If
                    End If
                    .PlateAreaM2 = dblTopPanelArea
                    .SetFreeAreaM2 = dblNetPanelArea
                    .MaxFracRatioNew = dblPlateArea / dblBtmPanelArea
                Else : _errorMessage = ResourceLoader.LookupString(9972) : _calculationValid = ConstantTable.IntValue(7) <> 0
                End If
            End With
            If If(_calculationValid, 1, 0) = ConstantTable.IntValue(7) Then Exit Sub
        End If
        If _trayType > ConstantTable.IntValue(4) And _calculationValid Then
            With FifthPanel
                ' The fifth and sixth panels share one block and have no baffle or Kittel
                ' branches, and their top areas are never put through the activator cap. The fifth
                ' panel starts at LeftDowncomer's scaled top edge.
                .EtoWDistM = LeftDowncomer.TopCtoWDistM + LeftDowncomer.TopWdtM / ConstantTable.DoubleValue(3)
                dblEffectivePanelWdt = Downcomer.RecEtoWDistM - .EtoWDistM
                ' With straight bars, the outer segment is taken at Downcomer's top E-to-W
                ' distance plus SecondaryDowncomer's extra area. Otherwise it is taken at
                ' Downcomer's bottom C-to-W distance minus its scaled receiving width.
                If isClampingBarStraight Then
                    dblPlateArea = _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.TopEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, LeftDowncomer.TopCtoWDistM + LeftDowncomer.TopWdtM / ConstantTable.DoubleValue(3), WallDistanceActM) + SecondaryDowncomer.BtmExtraAreaForStraightBarsM2
                Else : dblPlateArea = _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.BtmCtoWDistM - Downcomer.ReceiveWdtM / ConstantTable.DoubleValue(3), WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, LeftDowncomer.TopCtoWDistM + LeftDowncomer.TopWdtM / ConstantTable.DoubleValue(3), WallDistanceActM)
                End If
                dblNetPanelArea = _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.BtmEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, LeftDowncomer.TopCtoWDistM, WallDistanceActM)
                ' The shifted area comes from LeftDowncomer, while isPlateinDC and the top area
                ' come from Downcomer.
                .ShiftedAreaSqFt = LeftDowncomer.ShiftedAreaSqFt / ConstantTable.DoubleValue(3)
                .isPlateinDC = Downcomer.isPlateinDC
                dblTopPanelArea = CalcPanelTopArea(Downcomer)
                dblBtmPanelArea = _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.BtmEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, LeftDowncomer.TopCtoWDistM, WallDistanceActM) - LeftDowncomer.TopGrossAreaM2 / ConstantTable.DoubleValue(3)
                If dblEffectivePanelWdt > ConstantTable.DoubleValue(0) Then .WidthM = dblEffectivePanelWdt Else _errorMessage = ResourceLoader.LookupString(9865) : _calculationValid = ConstantTable.IntValue(7) <> 0 : .WidthM = ConstantTable.DoubleValue(0)
                If dblPlateArea > ConstantTable.DoubleValue(0) And dblNetPanelArea > ConstantTable.DoubleValue(0) Then
                    If .intSFType = ConstantTable.IntValue(4) Then .SetGrossActiveAreaM2 = dblPlateArea - .MSDTopAreaM2 Else .SetGrossActiveAreaM2 = dblPlateArea
                    .PlateAreaM2 = dblTopPanelArea
                    .SetFreeAreaM2 = dblNetPanelArea
                    .MaxFracRatioNew = dblPlateArea / dblBtmPanelArea
                Else : _errorMessage = ResourceLoader.LookupString(9888) : _calculationValid = ConstantTable.IntValue(7) <> 0
                End If
            End With
            ' Stops before SixthPanel if the fifth panel failed either check.
            If If(_calculationValid, 1, 0) = ConstantTable.IntValue(7) Then Exit Sub
            With SixthPanel
                ' Uses the same formulas as SecondPanel's offset-2 arm for edge, width, plate, net
                ' and shifted area. Its bottom area instead matches ThirdPanel's second branch.
                .EtoWDistM = Downcomer.BtmCtoWDistM + Downcomer.ReceiveWdtM / ConstantTable.DoubleValue(3)
                dblEffectivePanelWdt = CenterDowncomer2.TopEtoWDistM - .EtoWDistM
                If isClampingBarStraight Then
                    dblPlateArea = _trayFunc.SgmAreaCalc(TowerDiameterM, CenterDowncomer2.TopEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.BtmCtoWDistM + Downcomer.TopWdtM / ConstantTable.DoubleValue(3), WallDistanceActM) + Downcomer.BtmExtraAreaForStraightBarsM2
                Else
                    dblPlateArea = _trayFunc.SgmAreaCalc(TowerDiameterM, CenterDowncomer2.TopEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.BtmCtoWDistM + Downcomer.ReceiveWdtM / ConstantTable.DoubleValue(3), WallDistanceActM)
                End If
                dblNetPanelArea = _trayFunc.SgmAreaCalc(TowerDiameterM, CenterDowncomer2.TopEtoWDistM, WallDistanceActM) - _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.BtmCtoWDistM, WallDistanceActM)
                .ShiftedAreaSqFt = CenterDowncomer2.ShiftedAreaSqFt / ConstantTable.DoubleValue(3)
                .isPlateinDC = Downcomer.isPlateinDC
                dblTopPanelArea = CalcPanelTopArea(Downcomer)
                dblBtmPanelArea = TwrAreaM2 / ConstantTable.DoubleValue(3) - _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.TopCtoWDistM, WallDistanceActM) - CenterDowncomer2.BtmGrossAreaM2 / ConstantTable.DoubleValue(3) - Downcomer.TopGrossAreaM2 / ConstantTable.DoubleValue(3)
                If dblEffectivePanelWdt > ConstantTable.DoubleValue(0) Then .WidthM = dblEffectivePanelWdt Else _errorMessage = ResourceLoader.LookupString(9797) : _calculationValid = ConstantTable.IntValue(7) <> 0 : .WidthM = ConstantTable.DoubleValue(0)
                If dblPlateArea > ConstantTable.DoubleValue(0) And dblNetPanelArea > ConstantTable.DoubleValue(0) Then
                    If .intSFType = ConstantTable.IntValue(4) Then .SetGrossActiveAreaM2 = dblPlateArea - .MSDTopAreaM2 Else .SetGrossActiveAreaM2 = dblPlateArea
                    .PlateAreaM2 = dblTopPanelArea
                    .SetFreeAreaM2 = dblNetPanelArea
                    .MaxFracRatioNew = dblPlateArea / dblBtmPanelArea
                Else : _errorMessage = ResourceLoader.LookupString(9820) : _calculationValid = ConstantTable.IntValue(7) <> 0
                End If
            End With
            ' Leaves before the ratio and opening-area sections if the sixth panel failed.
            If If(_calculationValid, 1, 0) = ConstantTable.IntValue(7) Then Exit Sub
        End If
        ' Sets each panel's share of active area, again keyed on offsets from IntValue(1). Offsets
        ' 0 and 1 use fixed constants; the others divide each panel's gross active area by a
        ' total.
        Select Case _trayType - ConstantTable.IntValue(1)
            Case 0
                FirstPanel.rtActiveArea = ConstantTable.DoubleValue(23)
            Case 1
                ' Kittel and disc-and-donut trays get the same constant as Case 0, and other trays
                ' get DoubleValue(25).
                If isKittelTray Or isDiscAndDonutTray Then
                    FirstPanel.rtActiveArea = ConstantTable.DoubleValue(23)
                    SecondPanel.rtActiveArea = ConstantTable.DoubleValue(23)
                Else
                    FirstPanel.rtActiveArea = ConstantTable.DoubleValue(25)
                    SecondPanel.rtActiveArea = ConstantTable.DoubleValue(25)
                End If
            Case 2
                ' Each ratio is the panel's gross active area over the ActiveArea1SqFt total, so
                ' 12 ft² over 40 ft² gives 0.3. If the total is not above DoubleValue(0), the
                ' ratios keep their previous values.
                dblActiveArea = ActiveArea1SqFt(ConstantTable.IntValue(7) <> 0)
                If dblActiveArea > ConstantTable.DoubleValue(0) Then
                    FirstPanel.rtActiveArea = FirstPanel.GrossActiveAreaSqFt / dblActiveArea
                    SecondPanel.rtActiveArea = SecondPanel.GrossActiveAreaSqFt / dblActiveArea
                    ThirdPanel.rtActiveArea = ThirdPanel.GrossActiveAreaSqFt / dblActiveArea
                End If
            Case 3
                dblActiveArea = ActiveArea1SqFt(ConstantTable.IntValue(7) <> 0)
                If dblActiveArea > ConstantTable.DoubleValue(0) Then
                    FirstPanel.rtActiveArea = FirstPanel.GrossActiveAreaSqFt / dblActiveArea
                    SecondPanel.rtActiveArea = SecondPanel.GrossActiveAreaSqFt / dblActiveArea
                End If
                ' For this layout, panels one and two share the first total, and panels three and
                ' four share ActiveArea2SqFt.
                dblActiveArea = ActiveArea2SqFt(ConstantTable.IntValue(7) <> 0)
                If dblActiveArea > ConstantTable.DoubleValue(0) Then
                    ThirdPanel.rtActiveArea = ThirdPanel.GrossActiveAreaSqFt / dblActiveArea
                    FourthPanel.rtActiveArea = FourthPanel.GrossActiveAreaSqFt / dblActiveArea
                End If
            Case 5
                dblActiveArea = ActiveArea1SqFt(ConstantTable.IntValue(7) <> 0)
                If dblActiveArea > ConstantTable.DoubleValue(0) Then
                    FirstPanel.rtActiveArea = FirstPanel.GrossActiveAreaSqFt / dblActiveArea
                    SecondPanel.rtActiveArea = SecondPanel.GrossActiveAreaSqFt / dblActiveArea
                    ThirdPanel.rtActiveArea = ThirdPanel.GrossActiveAreaSqFt / dblActiveArea
                End If
                ' For this layout, panels one to three use the first total and panels four to six
                ' use the second.
                dblActiveArea = ActiveArea2SqFt(ConstantTable.IntValue(7) <> 0)
                If dblActiveArea > ConstantTable.DoubleValue(0) Then
                    FourthPanel.rtActiveArea = FourthPanel.GrossActiveAreaSqFt / dblActiveArea
                    FifthPanel.rtActiveArea = FifthPanel.GrossActiveAreaSqFt / dblActiveArea
                    SixthPanel.rtActiveArea = SixthPanel.GrossActiveAreaSqFt / dblActiveArea
                End If
        End Select
        ' The baffle opening areas are keyed on intPasses, not _trayType, and are worked in square
        ' feet from TwrAreaFt2 and the SqFt net areas.
        If isBaffleTray = True Then
            Select Case intPasses - ConstantTable.IntValue(1)
                Case 0
                    ' A single opening is the tower area less CenterDowncomer's top net area: 30
                    ' ft² minus 6 ft² gives 24 ft².
                    CenterDowncomer.OpeningAreaCalcFt2 = TwrAreaFt2 - CenterDowncomer.TopNetAreaSqFt
                Case 1
                    If isDiscAndDonutTray = True Then
                        CenterDowncomer.OpeningAreaCalcFt2 = TwrAreaFt2 - CenterDowncomer2.TopNetAreaSqFt
                        ' For disc-and-donut trays, each downcomer's opening is the tower area
                        ' less the other downcomer's top net area.
                        CenterDowncomer2.OpeningAreaCalcFt2 = TwrAreaFt2 - CenterDowncomer.TopNetAreaSqFt
                    Else
                        CenterDowncomer.OpeningAreaCalcFt2 = (TwrAreaFt2 - CenterDowncomer2.TopNetAreaSqFt) / ConstantTable.DoubleValue(3)
                        CenterDowncomer2.OpeningAreaCalcFt2 = TwrAreaFt2 - ConstantTable.DoubleValue(3) * CenterDowncomer.TopNetAreaSqFt
                    End If
                Case 2
                    ' Passes the wall distance through _unitConverter.MtoFtCFac, because this call
                    ' is made with the foot-based diameter and E-to-W distance.
                    CenterDowncomer.OpeningAreaCalcFt2 = _trayFunc.SgmAreaCalc(TowerDiameterFt, Downcomer.TopEtoWDistFt, WallDistanceActM / _unitConverter.MtoFtCFac)
                    Downcomer.OpeningAreaCalcFt2 = TwrAreaFt2 - CenterDowncomer.TopNetAreaSqFt - _
                    Downcomer.TopNetAreaSqFt - CenterDowncomer.OpeningAreaCalcFt2
                Case 3
                    CenterDowncomer.OpeningAreaCalcFt2 = _trayFunc.SgmAreaCalc(TowerDiameterFt, Downcomer.TopEtoWDistFt, WallDistanceActM / _unitConverter.MtoFtCFac)
                    ' Reads CenterDowncomer.OpeningAreaCalcFt2 from the line above, scaled by
                    ' DoubleValue(3), so the two assignments cannot be reordered.
                    CenterDowncomer2.OpeningAreaCalcFt2 = TwrAreaFt2 - ConstantTable.DoubleValue(3) * Downcomer.TopNetAreaSqFt - _
                        ConstantTable.DoubleValue(3) * CenterDowncomer.OpeningAreaCalcFt2
                    ' Downcomer's opening removes CenterDowncomer's scaled top net area and
                    ' CenterDowncomer2's top net area from the tower, then scales the result by
                    ' DoubleValue(3).
                    Downcomer.OpeningAreaCalcFt2 = (TwrAreaFt2 - ConstantTable.DoubleValue(3) * CenterDowncomer.TopNetAreaSqFt - _
                    CenterDowncomer2.TopNetAreaSqFt) / ConstantTable.DoubleValue(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Delegates to CalculateSpacingFP. Layouts B to F below make the same single call, so the
    ''' result does not depend on which of the six is invoked.
    ''' </summary>
    Private Sub RecalculateLayoutA()
        CalculateSpacingFP()
    End Sub

    Private Sub RecalculateLayoutB()
        CalculateSpacingFP()
    End Sub

    Private Sub RecalculateLayoutC()
        CalculateSpacingFP()
    End Sub

    Private Sub RecalculateLayoutD()
        CalculateSpacingFP()
    End Sub

    Private Sub RecalculateLayoutE()
        CalculateSpacingFP()
    End Sub

    ''' <summary>
    ''' Like the other five layout hooks, this one only calls CalculateSpacingFP and has no other
    ''' effects.
    ''' </summary>
    Private Sub RecalculateLayoutF()
        CalculateSpacingFP()
    End Sub

End Class
End Namespace
