' Copies inlet and outlet downcomer results onto a tray panel, so that later panel-level
' calculations can read them from one place. UpdatePanel reads the downcomers through DcmIn and
' DcmOut, called with the same panel and a Boolean, and writes weir lengths, clearances, escape
' area and velocity, kickback, net areas, unit count and insert values onto the panel passed
' ByRef. Class-level flags such as isSFTraysWithMFOr3T, isDesignSet, _activatorAngleOverride and
' _isHoleFlag decide which source each value comes from.
Imports System.Math
Imports KGTrayObjects47
Imports KGTrayCalcFlood47
Imports KGDefinitions47
Imports KGTrayCalcWeepage47
Imports KGTrayCalcPDrop47
Imports KGTrayCalcDcm47
Imports KGTrayCalcUF47
Imports KGUnitConversion47


Namespace KGTrayCalcDesign
Partial Public Class TrDTray
#Region "Declaration Of Variables"
#End Region


#Region "Write Panel"
    Private Sub UpdatePanel(ByRef np As Panel)
        With np
            .WeirLgtOutletFt = DcmOut(np, True).TopWeirLgtFt

            ' Divides the receive chord length in metres by the metre-to-feet factor to get the
            ' inlet weir length in feet.
            .WeirLgtInletFt = DcmIn(np, False).ReceiveChordLgtM / _unitConverter.MtoFtCFac

            ' The panel flag is set when either of the two inlet chord flags is set.
            If (DcmIn(np, True).isBtmEfChordLgtF) Or (DcmIn(np, True).ispctBlBtmChordF) Then
                .isBtmEfChordLgtF = True
            Else
                .isBtmEfChordLgtF = False
            End If

            .ClearanceIn = DcmIn(np, True).ClearanceIn
            .FWClearanceM = DcmIn(np, True).FWClearanceM
            .isClearanceF = DcmIn(np, True).isClearanceF

            .DCHeightAboveIn = DcmIn(np, True).DcmNetLgtAboveIn
            .DCHeightBelowIn = DcmIn(np, True).DcmNetLgtBelowIn
            .DcmEscVelocFtS = DcmIn(np, True).DcmEscVelocFpS
            .isDcmEscVelocF = DcmIn(np, True).isDcmEscVelocF

            ' Without the override, isPunchDownSet keeps its previous value.
            If _activatorAngleOverride Then .isPunchDownSet = isPunchDown

            ' When the inlet's isEscAreaF is set, its EscAreaSqFt is used directly. Otherwise the
            ' hole area counts as calculated for triangular-hole inlets when any DcmSide gap flag
            ' and the DcmSide clearance flag are set. For other inlet types it counts as
            ' calculated when the hole count is flagged or zero and the inlet clearance flag is
            ' set. If no hole area is calculated, the orifice area is used instead.
            If isSFTraysWithMFOr3T Then

                If DcmIn(np, True).isEscAreaF Then
                    .DcmInEscapeAreaSqFt = DcmIn(np, True).EscAreaSqFt
                Else

                    Dim blnIsHoleAreaCalculated As Boolean

                    If isSFTraysWithMFOr3T Then
                        blnIsHoleAreaCalculated = False
                        If DcmIn(np, True).intType = DcmType.TriangularHoles Then
                            If (DcmSide.isGapAreaF Or DcmSide.isGapWdtF Or DcmSide.isGapWdtCorrected) And DcmSide.isFWClearanceF Then
                                blnIsHoleAreaCalculated = True
                            End If
                        Else
                            If ((DcmIn(np, True).isNoOfCLHolesF) Or (DcmIn(np, True).NoOfCLHoles = 0)) And (DcmIn(np, True).isFWClearanceF) Then
                                blnIsHoleAreaCalculated = True
                            End If
                        End If
                    End If

                    If blnIsHoleAreaCalculated Then
                        .DcmInEscapeAreaSqFt = DcmIn(np, True).EscAreaSqFt
                    Else
                        If isDesignSet Or isSFTraysWithMFOr3T Then
                            .DcmInEscapeAreaSqFt = DcmIn(np, True).OrificeAreaFt2
                        Else
                            .DcmInEscapeAreaSqFt = 0
                            .DcmEscVelocFtS = 0
                        End If
                    End If
                End If
            Else
                .DcmInEscapeAreaSqFt = DcmIn(np, True).EscAreaSqFt
            End If

            .DcmInBtmEfChordLgtFt = DcmIn(np, True).BtmEfChordLgtFt

            ' The insert face length takes the inlet weir length that was just computed.
            .NyeInsertFaceLgtFt = .WeirLgtInletFt

            .DcmOutTopWdtFt = DcmOut(np, False).TopWdtFt
            .DcmOutBtmWdtFt = DcmOut(np, False).BtmWdtFt

            ' For the CJ types, kickback is the bottom edge-to-wall distance minus the top one.
            ' For the straight sloped types, it compares the far edges: for example, top 0.5 + 1.0
            ' = 1.5 ft and bottom 0.3 + 0.9 = 1.2 ft give 0.3 ft. Every other type copies
            ' KickBackFt.
            Select Case DcmOut(np, True).intType
                Case DcmType.CJBack
                    .DcmOutKickbackFt = DcmOut(np, False).BtmEtoWDistFt - DcmOut(np, False).TopEtoWDistFt
                Case DcmType.CJFront
                    .DcmOutKickbackFt = DcmOut(np, False).BtmEtoWDistFt - DcmOut(np, False).TopEtoWDistFt
                Case DcmType.StraightSloped
                    .DcmOutKickbackFt = DcmOut(np, False).TopEtoWDistFt + DcmOut(np, False).TopWdtFt - (DcmOut(np, False).BtmEtoWDistFt + DcmOut(np, False).BtmWdtFt)
                Case DcmType.StraightSlopedBack
                    .DcmOutKickbackFt = DcmOut(np, False).TopEtoWDistFt + DcmOut(np, False).TopWdtFt - (DcmOut(np, False).BtmEtoWDistFt + DcmOut(np, False).BtmWdtFt)
                Case Else
                    .DcmOutKickbackFt = DcmOut(np, False).KickBackFt
            End Select

            .InlWeirHtIn = DcmIn(np, False).InlWeirHtIn
            .WeirHtM = DcmOut(np, True).WeirHtIn * _unitConverter.MtoInCFac


            Dim sngUnits As Double = .Units
            ' For A1 valves, the unit count is scaled by 378 and truncated toward zero: 2.5
            ' becomes 945. CShort throws an OverflowException if the product exceeds the Int16
            ' range.
            If intValveTypeNum = ValveType.A1 Then
                Dim intUnits As Int16
                intUnits = CShort(Fix(sngUnits * 378))
                sngUnits = intUnits
            End If

            .UnitsRev = sngUnits

            .DcmOutTopNetAreaSqFt = DcmOut(np, False).TopNetAreaSqFt
            .DcmOutBtmNetAreaSqFt = DcmOut(np, False).BtmNetAreaSqFt
            .DcmInTopNetAreaSqFt = DcmIn(np, False).TopNetAreaSqFt

            .DcmOutBtmChordLgtM = DcmOut(np, True).BtmChordLgtM
            .DcmOutStraightLgtIn = DcmOut(np, False).StraightLgtIn

            .isDcmOutStraightLgtF = DcmOut(np, False).isStraightLgtF

            .RadiusIn = DcmIn(np, False).RadiusIn

            .NumberOfNotches = DcmOut(np, False).intNumberOfNotches

            If _isHoleFlag Then
                Dim sngMaxInsertPctSet As Double = cDCMaxInsertPct
                If intValveTypeNum = ValveType.A10 Then
                    .NyeBtmHoleDiaIn = HoleDiaIn
                End If
                ' The insert area depends on the inlet type. Type 1 takes the whole center receive
                ' area, and type 2 takes a third of it. Type 3 splits the receive area by this
                ' panel's share of gross active area; for example, 40 / (40 + 60) gives 0.4 of it.
                ' Any other type leaves NyeInsertAreaM2 unchanged.
                Select Case DcmIn(np, False).intType

                    Case 1
                        .NyeInsertAreaM2 = CenterDowncomer.ReceiveAreaM2
                    Case 2
                        .NyeInsertAreaM2 = CenterDowncomer2.ReceiveAreaM2 / 3
                    Case 3
                        Dim FpThisPanel = .GrossActiveAreaSqFt / (FirstPanel.GrossActiveAreaSqFt + SecondPanel.GrossActiveAreaSqFt)
                        .NyeInsertAreaM2 = Downcomer.ReceiveAreaM2 * FpThisPanel
                End Select

                ' The effective insert area is capped at cDCMaxInsertPct times the gross active
                ' area, so a large receive area cannot exceed that fraction of the panel.
                .EffNyeInsertAreaSqFt = .NyeInsertAreaSqFt

                If .EffNyeInsertAreaSqFt > (sngMaxInsertPctSet * .GrossActiveAreaSqFt) Then
                    .EffNyeInsertAreaSqFt = (sngMaxInsertPctSet * .GrossActiveAreaSqFt)
                End If

                .NyeInsertHtIn = DcmIn(np, False).NyeInsertHtIn

                .isNyeInsertHtF = DcmIn(np, False).isNyeInsertHtF
            Else
                ' Without the hole flag, only the insert height is cleared; the insert area fields
                ' keep their earlier values.
                .NyeInsertHtIn = 0

            End If

        End With
    End Sub


#End Region
End Class
End Namespace
