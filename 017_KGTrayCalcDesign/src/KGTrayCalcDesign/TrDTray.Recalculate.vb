' Drives tray design and hydraulic recalculation for each load case of a TrDTray.
' RecalculateHydraulics runs RunDesignCalculations, which, when _activatorAngleOverride is set,
' first sizes downcomer clearances and recomputes geometry, then designs every load. Otherwise it
' picks a loading through the SelectLoading event, redoes geometry for some tray kinds and designs
' NinthZone. Flag checks throughout turn a Boolean into 1 or 0 and compare it with a ConstantTable
' entry. intRatesType and _calculationNeeded are shared state that several steps change
' temporarily and then put back.
Imports System.Math
Imports Bootstrap
Imports AlleRio
Imports KGTrayObjects
Imports VelteRio
Imports KGTrayCalcFlood
Imports KGTrayCalcDcm
Imports KGTrayCalcPDrop
Imports GarvoNor
Imports KGTrayCalcUF
Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region "Declarations"

#End Region

#Region "MethodsOfTray"

    Private Sub RunDesignCalculations(ByVal intCalcCode As Short)

        Dim intItem As Short, isBafflesForPerfTray As Boolean, isAboveMax As Boolean, isSkipped As Boolean
        Dim loadCurrent As TrDZone, load As TrDZone, dblFFu As Double, intRateTypeOk As Short
        Dim isDesignLoadFixed As Boolean

        ' Stops at once when isCalculationNeed matches the table flag; this Boolean-as-number test
        ' against the same entry recurs below.
        If If(isCalculationNeed, 1, 0) = ConstantTable.GetInt32(7) Then Exit Sub

        ' The override branch never assigns isDesignLoadFixed, so it keeps its Dim default of
        ' False by the time of the NinthZone check below.
        If _activatorAngleOverride Then
            If isMaxFrac Or isSFrType3Trays Then CalculateDowncomerClearances()

            If isSieveTray Then
                If If(ispctOpenAreaF, 1, 0) = ConstantTable.GetInt32(7) And _
                If(isUnitsF, 1, 0) = ConstantTable.GetInt32(7) And _
                If(isUnitsDensF, 1, 0) = ConstantTable.GetInt32(7) Then

                    ' _maxVelocity starts from table entry 0 and only rises, so it ends at the
                    ' largest clamped value among the loads. For example, clamped values of 0.8,
                    ' 1.2 and 0.9 leave 1.2.
                    _maxVelocity = ConstantTable.GetDouble(0)
                    intItem = CShort(ConstantTable.GetInt32(7))
                    ' Do...Loop While runs the body once before checking the last load number, so
                    ' the first load is always visited.
                    Do
                        loadCurrent = LoadByNumber(intItem)
                        ' Loads without positive liquid and vapor densities are skipped, which
                        ' keeps the density ratio and its square root below defined.
                        isBafflesForPerfTray = loadCurrent.LiqDensKgM3 > ConstantTable.GetDouble(0) And loadCurrent.VapDensKgM3 > ConstantTable.GetDouble(0)
                        If isBafflesForPerfTray Then
                            ' Vapor rate is scaled by the load's fraction of maximum rate and
                            ' divided by the square root of the liquid-to-vapor density ratio.
                            dblFFu = loadCurrent.VapRateCFS * loadCurrent.PctMaxVapRate * ConstantTable.GetDouble(63) / Sqrt(ConstantTable.GetDouble(57) * loadCurrent.LiqDensKgM3 / loadCurrent.VapDensKgM3)
                            ' The value is made per unit of active area and then held between
                            ' table entries 22 and 299.
                            dblFFu = ConstantTable.GetDouble(14) * dblFFu / ActiveAreaSqFt
                            isAboveMax = dblFFu > ConstantTable.GetDouble(299)
                            If isAboveMax Then dblFFu = ConstantTable.GetDouble(299)
                            If dblFFu < ConstantTable.GetDouble(22) Then dblFFu = ConstantTable.GetDouble(22)
                            If dblFFu > _maxVelocity Then _maxVelocity = dblFFu
                        End If
                        loadCurrent = Nothing
                        intItem = CShort(intItem + ConstantTable.GetInt32(1))
                    Loop While intItem <= ConstantTable.GetInt32(4)

                    ' _calculationNeeded is set from one table entry only while TrayGeomCalc runs,
                    ' then set from another. The geometry pass therefore sees a different setting
                    ' than the code after it.
                    _calculationNeeded = ConstantTable.GetInt32(7) <> 0
                    TrayGeomCalc(CShort(ConstantTable.GetInt32(1)), ConstantTable.GetInt32(7) <> 0, ConstantTable.GetInt32(7) <> 0)
                    _calculationNeeded = ConstantTable.GetInt32(1) <> 0
                End If
            End If

            ' A failed geometry pass leaves _calculationValid matching the flag, and the per-load
            ' design is skipped.
            If If(_calculationValid, 1, 0) = ConstantTable.GetInt32(7) Then Exit Sub

            intItem = CShort(ConstantTable.GetInt32(7))
            Do
                load = LoadByNumber(intItem)
                ' Every load is designed with the same table scale factor for vapor and for
                ' liquid.
                DesignTray(load, CShort(ConstantTable.GetInt32(1)), ConstantTable.GetInt32(7) <> 0, ConstantTable.GetDouble(23), ConstantTable.GetDouble(23))
                intItem = CShort(intItem + ConstantTable.GetInt32(1))
            Loop While intItem <= ConstantTable.GetInt32(4)

        Else
            isDesignLoadFixed = ConstantTable.GetInt32(7) <> 0
            ' The skip needs isUltraFracTrays to match the flag and at least one of the geometry,
            ' units or escape-area checks to match it too.
            isSkipped = If(isUltraFracTrays, 1, 0) = ConstantTable.GetInt32(7) And _
                (If(isGeometryOK, 1, 0) = ConstantTable.GetInt32(7) Or _
                 If(isUnitsOK, 1, 0) = ConstantTable.GetInt32(7) Or _
                 If(isEscAreaOK, 1, 0) = ConstantTable.GetInt32(7))
            If isSkipped Then Exit Sub

            ' And binds tighter than Or, so the sieve term needs both escape-area checks. The
            ' whole Or group also needs isDesignSet. Non-short-circuit And/Or means both
            ' escape-area functions are called whenever this condition is evaluated.
            If (_isHoleFlag Or isSFrType3or4Trays Or isSFTraysWithMFOr3T Or isUltraFracTrays Or _
                isSieveTray And If(EscAreaCalcOK(), 1, 0) = ConstantTable.GetInt32(7) And If(DcmEscAreaCalcOK(), 1, 0) = ConstantTable.GetInt32(7)) And _
                If(isDesignSet, 1, 0) = ConstantTable.GetInt32(7) Then

                ' The rate type is saved and restored around SelectLoading, so a handler that
                ' changes intRatesType has no lasting effect.
                intRateTypeOk = intRatesType
                RaiseEvent SelectLoading()
                intRatesType = intRateTypeOk

                ' Again And groups first: isSFrType3or4Trays counts only together with
                ' isDesignSet.
                If isSFTraysWithMFOr3T Or isFlexiproTray Or isSFrType3or4Trays And isDesignSet Then
                    TrayGeomCalc(intCalcCode, ConstantTable.GetInt32(1) <> 0, ConstantTable.GetInt32(7) <> 0)
                    isDesignLoadFixed = ConstantTable.GetInt32(1) <> 0
                End If
            End If
        End If

        If If(isDesignLoadFixed, 1, 0) = ConstantTable.GetInt32(7) Then
            DesignTray(NinthZone, intCalcCode, ConstantTable.GetInt32(7) <> 0, ConstantTable.GetDouble(23), ConstantTable.GetDouble(23))
        End If

        ' DesignUpdate is raised only for the one calculation code equal to table entry 1.
        If intCalcCode <> ConstantTable.GetInt32(1) Then Exit Sub
        RaiseEvent DesignUpdate()

    End Sub

    ''' <summary>
    ''' Steps the downcomer clearance until the worst head loss (MaxFrac) or worst escape velocity
    ''' meets its target. Every downcomer gets the same clearance. On every exit, intRatesType is
    ''' put back afterwards.
    ''' </summary>
    Private Sub CalculateDowncomerClearances()

        Dim dblClearance As Double, dblStep As Double, dblDeviation As Double, dblTolerance As Double
        Dim intIterState As Short, dblPrev1 As Double, dblPrev2 As Double, dblMin As Double, dblMax As Double
        Dim dblMaxHeadLoss As Double, dblMaxEscVeloc As Double, intCriticalLoad As Short, isFirstPass As Boolean
        Dim intSavedRatesType As Short, intIteration As Short, intLoad As Short
        Dim loadCurrent As TrDZone, loadDesign As TrDZone

        intIterState = CShort(ConstantTable.GetInt32(1))
        dblStep = ConstantTable.GetDouble(313)
        dblTolerance = ConstantTable.GetDouble(281)
        dblMin = ConstantTable.GetDouble(63)
        ' Super-frac trays use a different lower bound for the clearance search.
        If isSuperFracTrays Then dblMin = ConstantTable.GetDouble(381)
        dblMax = ConstantTable.GetDouble(299)

        ' The starting clearance comes from entry 5, the same entry used as the head-loss target
        ' further down.
        dblClearance = ConstantTable.GetDouble(5)
        ' -1 means no critical load has been found yet.
        intCriticalLoad = -1
        isFirstPass = ConstantTable.GetInt32(1) <> 0
        intSavedRatesType = intRatesType
        intRatesType = CShort(ConstantTable.GetInt32(2))

        intIteration = CShort(ConstantTable.GetInt32(1))
        Do
            ' The trial clearance is written to the center downcomer. It is also written to the
            ' second center downcomer when isCenterDcm() holds, and to the side and secondary
            ' downcomers when _trayType exceeds table entry 2.
            CenterDowncomer.isClearanceF = ConstantTable.GetInt32(7) <> 0
            CenterDowncomer.ClearanceIn = dblClearance
            If isCenterDcm() Then
                CenterDowncomer2.isClearanceF = ConstantTable.GetInt32(7) <> 0
                CenterDowncomer2.ClearanceIn = dblClearance
            End If
            If _trayType > ConstantTable.GetInt32(2) Then
                Downcomer.isClearanceF = ConstantTable.GetInt32(7) <> 0
                Downcomer.ClearanceIn = dblClearance
                SecondaryDowncomer.isClearanceF = ConstantTable.GetInt32(7) <> 0
                SecondaryDowncomer.ClearanceIn = dblClearance
            End If

            dblMaxHeadLoss = ConstantTable.GetDouble(0)
            dblMaxEscVeloc = ConstantTable.GetDouble(0)
            _calculationNeeded = ConstantTable.GetInt32(7) <> 0
            TrayGeomCalc(CShort(ConstantTable.GetInt32(1)), ConstantTable.GetInt32(7) <> 0, ConstantTable.GetInt32(7) <> 0)
            _calculationNeeded = ConstantTable.GetInt32(1) <> 0
            ' The forced rate type is applied again after the geometry pass, so each load is
            ' designed under it.
            intRatesType = CShort(ConstantTable.GetInt32(2))

            intLoad = CShort(ConstantTable.GetInt32(7))
            Do
                loadCurrent = LoadByNumber(intLoad)
                ' This parses as critical-load match Or (first pass And load present). The first
                ' pass designs every present load; later passes redesign only the load that
                ' governed last time.
                If intCriticalLoad = intLoad Or isFirstPass And loadCurrent.isLoadPresent Then
                    loadDesign = LoadByNumber(intLoad)
                    DesignTray(loadDesign, CShort(ConstantTable.GetInt32(1)), ConstantTable.GetInt32(7) <> 0, ConstantTable.GetDouble(23), ConstantTable.GetDouble(23))
                    If isMaxFrac Then
                        If dblMaxHeadLoss < loadCurrent.HeadLossMFinal Then
                            dblMaxHeadLoss = loadCurrent.HeadLossMFinal
                            intCriticalLoad = intLoad
                        End If
                    Else
                        If dblMaxEscVeloc < loadCurrent.DcmEscVelocMSFinalMax Then
                            dblMaxEscVeloc = loadCurrent.DcmEscVelocMSFinalMax
                            intCriticalLoad = intLoad
                        End If
                    End If
                End If
                loadCurrent = Nothing
                ' An invalid calculation ends the whole search at once, restoring the caller's
                ' rate type before exiting.
                If If(_calculationValid, 1, 0) = ConstantTable.GetInt32(7) Then intRatesType = intSavedRatesType : Exit Sub
                intLoad = CShort(intLoad + ConstantTable.GetInt32(1))
            Loop While intLoad <= ConstantTable.GetInt32(4)

            isFirstPass = ConstantTable.GetInt32(7) <> 0
            ' Maxima are divided by the unit factors before they are compared with the targets.
            dblMaxHeadLoss /= _unitConverter.MtoInCFac
            dblMaxEscVeloc /= _unitConverter.MtoFtCFac
            If isMaxFrac Then dblDeviation = ConstantTable.GetDouble(5) - dblMaxHeadLoss
            ' If both tray flags are set, the escape-velocity deviation overwrites the head-loss
            ' one.
            If isSFrType3Trays Then dblDeviation = ConstantTable.GetDouble(3) - dblMaxEscVeloc

            ' Iterate receives the clearance, deviation, step, tolerance, bounds and the running
            ' state kept across passes. A result above the table entry ends the search.
            If _trayFunc.Iterate(dblClearance, dblDeviation, dblStep, dblTolerance, dblMin, dblMax, intIterState, dblPrev1, dblPrev2) > ConstantTable.GetInt32(7) Then Exit Do
            ' After the iteration count passes entry 30, the search stops once the clearance sits
            ' within entry 275 of either bound.
            If intIteration > ConstantTable.GetInt32(30) Then
                If dblClearance < dblMin + ConstantTable.GetDouble(275) Or dblClearance > dblMax - ConstantTable.GetDouble(275) Then Exit Do
            End If

            intIteration = CShort(intIteration + ConstantTable.GetInt32(1))
        Loop Until intIteration > ConstantTable.GetInt32(18)

        intRatesType = intSavedRatesType

    End Sub

    Public Sub HydrCalcMax(ByVal VaporScale As Double, ByVal LiquidScale As Double, Optional ByVal isEstimation As Boolean = False)

        ' HydrCalcMax does nothing unless the isCalculationNeed check lets it through.
        If If(isCalculationNeed, 1, 0) = ConstantTable.GetInt32(7) Then Exit Sub

        ' Both flags are set before DesignTray, so the design of EighthZone runs with them in
        ' place, using the caller's vapor and liquid scale factors.
        isDesignSet = ConstantTable.GetInt32(7) <> 0
        isSelectedZoneAndRate = ConstantTable.GetInt32(1) <> 0
        DesignTray(EighthZone, CShort(ConstantTable.GetInt32(2)), isEstimation, VaporScale, LiquidScale)

    End Sub

    Public Sub Recalculate(ByVal intCalcCode As Short, Optional ByVal isEstimation As Boolean = False, Optional ByVal isPicketing As Boolean = False)

        ' Baffles are estimated from the given open area before geometry is recomputed, and only
        ' when that area is flagged and positive.
        If isBaffleTray And ispctOpenAreaF And pctOpenArea > ConstantTable.GetDouble(0) Then
            EstimateBaffles(pctOpenArea)
        End If
        TrayGeomCalc(intCalcCode, isEstimation, isPicketing)

    End Sub

    Public Sub RecalculateHydraulics(ByVal intCalcCode As Short)
        RunDesignCalculations(intCalcCode)
    End Sub

#End Region

End Class
End Namespace
