' Estimates a panel's tray pressure drop for many tray and valve types and writes the results into
' a wPnlRes object passed by reference, including coefficients reported as ChForVibration.
' CalculateDryPressureDrop picks a correlation from tray flags and the valve type number. Its
' valve branches hand per-unit work to GetValvePDrop and GetUnitPDrop. Where light and heavy units
' share a panel, oTF.Iterate loops split the vapour until both unit types give the same drop.
' CalculateNyePanelDrop calls CalculateDryPressureDrop on every pass of its own iteration and
' reads back the wet drop left in wPnlRes to size the insert holes and height. The oTF and oConv
' helpers are built in the constructor and shared across calls.
#Region "Imports statements"
Imports System.Math
Imports AlleRio
Imports VelteRio
Imports KGTrayObjects
Imports App.Dynamic
#End Region

Namespace KGTrayCalcPDrop
Partial Public Class DryPressureDrop
    ''' <summary>
    ''' Shared helper that supplies the Iterate step used by the search loops, the UniThkIn
    ''' thickness lookups, and the index and constant lookups for isKittelTray trays; it is created
    ''' once in the constructor and reused across calls.
    ''' </summary>
    Dim oTF As AlleRio.TrayFunc
    ''' <summary>
    ''' Only its Pi member is read here, inside the circle-area expressions for hole and unit areas.
    ''' </summary>
    Dim oConv As VelteRio.UConv   'units conversion object.
    '
    REM ************************************************************
    '
    Public Sub New()
        ' Both helpers are built here because the calculation methods call oTF and oConv directly
        ' without checking for Nothing.
        MyBase.New()
        oTF = New TrayFunc
        oConv = New UConv
    End Sub
    '
    REM ************************************************************
    '
    ''' <summary>
    ''' Estimate dry tray pressure drop
    ''' </summary>
    ''' <param name="Tray">Tray</param>
    ''' <param name="FC">Design Parameters</param>
    Friend Sub CalculateDryPressureDrop(ByVal Tray As wTray, FC As KGTrayObjects.Panel, ByRef wPnlRes As wPnlRes, ByVal VapVelFtS As Double)
        ' Several of these locals serve more than one purpose. IterX is a scratch value outside
        ' the solver loops. NetRiseInOne, FCOne, PitchIn and ChForLimit first receive coefficients
        ' from the unit-drop calls in the valve block and are later reloaded from tray geometry.
        Dim NetRiseInOne, FCOne, PitchIn, ChForLimit, IterX, IterMem1, IterMem2, PDropL, UnitRefL, UnitRefH, ParK2Out, ChL As Double
        Dim VapRateCFS2, VapRateCFMPerValve2, ExpCoef, ExpFactor, LiqHeadIn, HoleFs, rtHoleDiaToThk, DryCoef, VapFlLiq, ConstK2, PDropCalc, FsHole As Double
        Dim IterNo As Short
        Dim IterStep, IterErr, IterTol As Double
        Dim IterCount As Short
        Dim IterMin, IterMax, VH2DVLUnit, PDropH, FracTotal, PDropA, PDropB, XLights, XHeavys, VapL, VapH, VapLBal As Double
        Dim IntOpt, IntWeight As Short
        Dim ValveIntStatus As Boolean
        Dim ValveTypeCalc As Short
        ' Holds the coefficient array as Object, so HoleFrictCoefs(ValveStatus) in the bubble-cap
        ' loop is resolved at run time.
        Dim HoleFrictCoefs As Object

        ' The loadings computed here feed the later branches: per-unit vapour rates corrected to
        ' the reference densities ConstantTable.ci(202) and ci(203), the velocity-head term
        ' VapFlLiq (also stored as VH2DVL), and the open-area F-factor FSValveFtS. VapVelFtS is
        ' divided by hole or open areas here, and CalculateNyePanelDrop passes its remaining
        ' VapRateCFS in this argument.
        With wPnlRes
            ' The flag starts from ConstantTable.ce(9) converted to Boolean. The light/heavy
            ' balancing loops set it to the ce(1) value when they run past their pass limit and
            ' back to the ce(9) value when they accept a split.
            .isBalancedDryDropLH = CBool(ConstantTable.ce(9))
            ' ParS5 gets a default here; the orifice branch later replaces it with the computed
            ' orifice coefficient.
            .ParS5 = ConstantTable.ci(201)
            ' VapRateCFS2 divides by FC.UnitsRev while VapRateCFMPerValve1 divides by FC.Units, so
            ' the two per-valve rates differ whenever those counts differ; a zero count gives
            ' Infinity or NaN, because Double division does not throw.
            VapRateCFS2 = VapVelFtS * ConstantTable.ci(85) / FC.UnitsRev
            VapRateCFMPerValve2 = VapRateCFS2 * Sqrt(Tray.VapDensLbFt3 / ConstantTable.ci(202))
            .VapRateCFMPerValve2 = VapRateCFMPerValve2
            .VapRateCFMPerValve1 = VapVelFtS * ConstantTable.ci(85) / FC.Units * Sqrt(Tray.VapDensLbFt3 / ConstantTable.ci(203))
            VapFlLiq = (VapVelFtS / FC.HoleAreaSqFt) ^ ConstantTable.ci(17) * Tray.VapDensLbFt3 / Tray.LiqDensLbFt3
            .VH2DVL = VapFlLiq
            ' FSValveFtS multiplies open-area velocity by the square root of vapour density; the
            ' isKittelTray branch uses it as its velocity term.
            .FSValveFtS = VapVelFtS / FC.OpenAreaSqFt * Sqrt(Tray.VapDensLbFt3)
        End With

        ' Baffle trays take a separate empirical path. The wet drop is set to ConstantTable.ci(9),
        ' and the dry drop comes from liquid loading, weep fraction and open-area velocity, with
        ' VapDensFact applied last.
        If Tray.isBaffleTray Then
            With wPnlRes
                wPnlRes.PDropWetInStd = ConstantTable.ci(9)
                IterX = .LiqRateGPM
                IterX = Tray.LiqRateGPM * .rtLiqFlow
                ' The divisor used on the next line is tower diameter times ConstantTable.ci(80)
                ' times the liquid-flow ratio, so a zero rtLiqFlow or TwrDiaFt makes the dry drop
                ' Infinity or NaN.
                IterX = Tray.TwrDiaFt * ConstantTable.ci(80) * .rtLiqFlow
                ' The liquid-loading term is weighted by a bracket from which
                ' ConstantTable.ci(204) times pctWeepFinal is subtracted. It is then multiplied by
                ' the open-area velocity (VapRateCFS over OpenAreaSqFt) raised to
                ' ConstantTable.ci(17).
                .PDropDryInStd = ConstantTable.ci(177) + (ConstantTable.ci(3) - ConstantTable.ci(204) * .pctWeepFinal) * .LiqRateGPM / IterX * (.VapRateCFS / FC.OpenAreaSqFt) ^ ConstantTable.ci(17) * Tray.VapDensFact
            End With
        ElseIf Tray.intValveTypeNum = ConstantTable.ce(14) Then

            'Bubble cap trays:
            Dim CoefArray(ConstantTable.ce(25) - 1) As Object
            ' CoefArray is a flat coefficient table, and the nested loop below reads consecutive
            ' slots starting at ValveStatus; what matters is which value lands in which slot
            ' index, not the order of these assignments.
            CoefArray(ConstantTable.ce(1)) = ConstantTable.ci(9)
            CoefArray(ConstantTable.ce(9)) = ConstantTable.ci(205)
            CoefArray(ConstantTable.ce(12)) = ConstantTable.ci(206)
            CoefArray(ConstantTable.ce(20)) = ConstantTable.ci(207)
            CoefArray(ConstantTable.ce(21)) = ConstantTable.ci(208)
            CoefArray(ConstantTable.ce(5)) = ConstantTable.ci(209)
            CoefArray(ConstantTable.ce(22)) = ConstantTable.ci(210)
            CoefArray(ConstantTable.ce(0)) = ConstantTable.ci(211)
            CoefArray(ConstantTable.ce(2)) = ConstantTable.ci(212)
            CoefArray(ConstantTable.ce(4)) = ConstantTable.ci(213)
            CoefArray(ConstantTable.ce(24)) = ConstantTable.ci(214)
            CoefArray(ConstantTable.ce(6)) = ConstantTable.ci(215)
            CoefArray(ConstantTable.ce(26)) = ConstantTable.ci(216)
            CoefArray(ConstantTable.ce(18)) = ConstantTable.ci(217)
            CoefArray(ConstantTable.ce(27)) = ConstantTable.ci(218)
            CoefArray(ConstantTable.ce(15)) = ConstantTable.ci(219)
            CoefArray(ConstantTable.ce(28)) = ConstantTable.ci(220)
            CoefArray(ConstantTable.ce(29)) = ConstantTable.ci(221)
            CoefArray(ConstantTable.ce(30)) = ConstantTable.ci(222)
            CoefArray(ConstantTable.ce(13)) = ConstantTable.ci(223)
            CoefArray(ConstantTable.ce(16)) = ConstantTable.ci(224)
            CoefArray(ConstantTable.ce(31)) = ConstantTable.ci(225)
            CoefArray(ConstantTable.ce(32)) = ConstantTable.ci(226)
            CoefArray(ConstantTable.ce(33)) = ConstantTable.ci(227)
            CoefArray(ConstantTable.ce(8)) = ConstantTable.ci(228)
            CoefArray(ConstantTable.ce(34)) = ConstantTable.ci(229)
            CoefArray(ConstantTable.ce(35)) = ConstantTable.ci(230)
            CoefArray(ConstantTable.ce(36)) = ConstantTable.ci(231)
            CoefArray(ConstantTable.ce(37)) = ConstantTable.ci(232)
            CoefArray(ConstantTable.ce(38)) = ConstantTable.ci(233)
            CoefArray(ConstantTable.ce(39)) = ConstantTable.ci(234)
            CoefArray(ConstantTable.ce(40)) = ConstantTable.ci(235)
            CoefArray(ConstantTable.ce(41)) = ConstantTable.ci(236)
            ' A ValveStatus beyond the array's upper bound, ConstantTable.ce(25) - 1, raises an
            ' index exception when the loop reads the table.
            HoleFrictCoefs = CoefArray
            Dim Vr, Re0, ParC0, FrictSum, WetTerm, VrRatio, E0, ParCb0, PowThk, PowArea, Lw0, Lw0F, PDropTotal As Double
            Dim ValveStatus, RowNo, ColNo As Short

            With Tray
                PDropTotal = ConstantTable.ci(9)
                ' Re0 turns the vapour mass rate into a volumetric-style rate by dividing by
                ' ConstantTable.ci(0) times vapour density. Vr applies the density factor ParC0.
                ' E0 then combines Vr with open area and densities into the energy term that
                ' scales both the dry and the total drop.
                Re0 = .VapRateLbHr / (ConstantTable.ci(0) * .VapDensLbFt3)
                ' ParC0 is Infinity when vapour and liquid densities are equal, because of
                ' division by zero. It is NaN when vapour density is higher, because Sqrt of a
                ' negative Double returns NaN.
                ParC0 = Sqrt(.VapDensLbFt3 / (.LiqDensLbFt3 - .VapDensLbFt3))
                Vr = Re0 * ParC0
                ' Lw0 is the liquid volumetric rate scaled by ConstantTable.ci(86)/ci(85) and then
                ' by ci(237); it is the denominator of VrRatio, so zero liquid flow makes VrRatio
                ' Infinity.
                Lw0F = ConstantTable.ci(86) * .LiqRateLbHr / (ConstantTable.ci(85) * .LiqDensLbFt3)
                Lw0 = Lw0F * ConstantTable.ci(237)
                ' ParCb0, hole diameter over tray thickness, is the base of the thickness powers
                ' in FrictSum.
                ParCb0 = .HoleDiaIn / .TrayThkIn
                E0 = Vr * Vr * (.LiqDensLbFt3 - .VapDensLbFt3) / (FC.OpenAreaSqFt ^ ConstantTable.ci(17) * .LiqDensLbFt3)

                FrictSum = ConstantTable.ci(9)

                ' The punch-down flag chooses the first table slot. Because ValveStatus then
                ' advances by ConstantTable.ce(9) per term, the two flag values read different
                ' runs of consecutive coefficients.
                If FC.isPunchDown Then
                    ValveStatus = ConstantTable.ce(29)
                Else
                    ValveStatus = ConstantTable.ce(9)
                End If

                ' FrictSum is a two-variable polynomial: each term is the coefficient at slot
                ' ValveStatus times PowThk times PowArea. PowArea restarts at ConstantTable.ci(3)
                ' for each row and is multiplied by pctOpenArea after each column; PowThk is
                ' multiplied by ParCb0 after each row. For example, the third term of the second
                ' row carries ParCb0 once and pctOpenArea twice on top of the starting values.
                PowThk = ConstantTable.ci(3)
                For RowNo = ConstantTable.ce(9) To ConstantTable.ce(21)
                    PowArea = ConstantTable.ci(3)
                    For ColNo = ConstantTable.ce(9) To ConstantTable.ce(21)
                        FrictSum = FrictSum + HoleFrictCoefs(ValveStatus) * PowThk * PowArea
                        ValveStatus += ConstantTable.ce(9)
                        PowArea *= FC.pctOpenArea
                    Next
                    PowThk *= ParCb0
                Next
                ' VrRatio compares the density-corrected vapour load with the liquid load Lw0.
                ' WetTerm divides a linear term in the gap between pitch and hole diameter by
                ' ConstantTable.ci(49) plus VrRatio raised to ci(45).
                VrRatio = Vr * Sqrt((.LiqDensLbFt3 - .VapDensLbFt3) / .LiqDensLbFt3) / Lw0
                WetTerm = (ConstantTable.ci(25) + ConstantTable.ci(238) * (FC.PitchIn - .HoleDiaIn)) / (ConstantTable.ci(49) + VrRatio ^ ConstantTable.ci(45))
                ' The dry drop is the friction sum alone times E0. The total adds WetTerm and
                ' switches to an offset form when E0 exceeds ConstantTable.ci(27). The wet drop is
                ' whatever the total exceeds the dry part by, so dry plus wet reproduces the total
                ' in both forms.
                wPnlRes.PDropDryInStd = FrictSum * E0
                If E0 > ConstantTable.ci(27) Then
                    PDropTotal = ConstantTable.ci(239) * (FrictSum + WetTerm) * (E0 + ConstantTable.ci(65))
                Else
                    PDropTotal = (FrictSum + WetTerm) * E0
                End If
                wPnlRes.PDropWetInStd = PDropTotal - wPnlRes.PDropDryInStd
            End With
        ElseIf Tray.isKittelTray Then
            ' For isKittelTray trays the coefficient is looked up, not computed. intKittelIndex
            ' picks a constant set from valve type, whether FC.intType equals ConstantTable.ce(9),
            ' tray spacing and open area. GetKittelConstants then returns that set, with IterX
            ' absorbing the outputs this branch does not read.
            IntOpt = oTF.intKittelIndex(Tray.intValveTypeNum, FC.intType = ConstantTable.ce(9), FC.SpacingAboveIn, FC.pctOpenArea)

            oTF.GetKittelConstants(IntOpt, IterX, IterX, IterX, IterX, IterX, IterX, PDropL, IterX)

            ' PDropL is the coefficient in PDropL times FSValveFtS raised to ConstantTable.ci(17),
            ' divided by liquid density; it is also stored as the vibration coefficient.
            wPnlRes.PDropDryInStd = PDropL * wPnlRes.FSValveFtS ^ ConstantTable.ci(17) / Tray.LiqDensLbFt3
            wPnlRes.ChForVibration = PDropL
            '
        ElseIf Tray.intValveTypeNum = ConstantTable.ce(26) Then
            ' Valve types ConstantTable.ce(26) and ce(22) share one form: a coefficient times
            ' VapRateCFMPerValve2 raised to ci(241), converted by ci(242) over liquid density.
            ' They differ only in the coefficient (ci(240) or ci(243)), which also becomes
            ' ChForVibration.
            wPnlRes.PDropDryInStd = ConstantTable.ci(240) * VapRateCFMPerValve2 ^ ConstantTable.ci(241) * ConstantTable.ci(242) / Tray.LiqDensLbFt3
            wPnlRes.ChForVibration = ConstantTable.ci(240)
            '
        ElseIf Tray.intValveTypeNum = ConstantTable.ce(22) Then
            wPnlRes.PDropDryInStd = ConstantTable.ci(243) * VapRateCFMPerValve2 ^ ConstantTable.ci(241) * ConstantTable.ci(242) / Tray.LiqDensLbFt3
            wPnlRes.ChForVibration = ConstantTable.ci(243)
        Else
            With Tray
                ' For these six valve types the block first finds the reference loads XLights and
                ' XHeavys. For each unit type, the solver searches for the vapour rate IterX at
                ' which the two PDropOpt variants of the unit drop satisfy the target ratio.
                ' UnitRefLights and UnitRefHeavys later express the actual load relative to that
                ' rate.
                If .intValveTypeNum = ConstantTable.ce(9) Or .intValveTypeNum = ConstantTable.ce(12) Or .intValveTypeNum = ConstantTable.ce(18) _
                    Or .intValveTypeNum = ConstantTable.ce(1) Or .intValveTypeNum = ConstantTable.ce(27) Or .intValveTypeNum = ConstantTable.ce(33) Then
                    ' The UnitRef outputs and both reference loads start at ConstantTable.ci(9); a
                    ' reference load left there fails the greater-than guards below, so its
                    ' UnitRef is not recomputed.
                    wPnlRes.UnitRefLights = ConstantTable.ci(9)
                    wPnlRes.UnitRefHeavys = ConstantTable.ci(9)
                    XLights = ConstantTable.ci(9)
                    XHeavys = ConstantTable.ci(9)
                    ' IntWeight steps from ConstantTable.ce(1) to ce(9), and IntOpt runs ce(9) for
                    ' lights and ce(12) for heavies. Each later IntWeight pass overwrites XLights
                    ' and XHeavys, so the kept values come from the last pass that ran.
                    For IntWeight = ConstantTable.ce(1) To ConstantTable.ce(9)
                        For IntOpt = ConstantTable.ce(9) To ConstantTable.ce(12)
                            ' Panels whose pctHeavys equals ConstantTable.ci(9) skip the heavy
                            ' search, leaving XHeavys at its start value.
                            If IntOpt = ConstantTable.ce(12) And FC.pctHeavys = ConstantTable.ci(9) Then Exit For
                            ' Solver state is reset for every search so one unit type's count and
                            ' bounds do not carry into the next; IterMem1 and IterMem2 are not
                            ' reset here.
                            IterCount = ConstantTable.ce(9)
                            IterX = ConstantTable.ci(244)
                            IterStep = ConstantTable.ci(90)
                            IterTol = ConstantTable.ci(8)
                            IterMin = ConstantTable.ci(90)
                            IterMax = ConstantTable.ci(245)
                            For IterNo = ConstantTable.ce(9) To ConstantTable.ce(39)
                                If .intValveTypeNum = ConstantTable.ce(33) Then
                                    ' Valve type ConstantTable.ce(33) evaluates the two variants
                                    ' with UnitPDropFromCoefs instead of GetValvePDrop, with IterX
                                    ' as the load and IntOpt selecting the unit.
                                    PDropA = UnitPDropFromCoefs(Tray, IterX, ConstantTable.ce(9), IntOpt, PitchIn)
                                    PDropB = UnitPDropFromCoefs(Tray, IterX, ConstantTable.ce(12), IntOpt, PitchIn)
                                Else
                                    ' IntOpt + IntWeight * ConstantTable.ce(12) packs unit type
                                    ' and weight pass into one UnitOpt. GetValvePDrop's Select
                                    ' Case reads 1 and 3 as the light unit and 2 and 4 as the
                                    ' heavy unit, and skips the dimple cap when UnitOpt is
                                    ' ConstantTable.ce(20) or more.
                                    PDropA = GetValvePDrop(Tray, FC, IterX, ConstantTable.ce(9), IntOpt + IntWeight * ConstantTable.ce(12), PitchIn)
                                    PDropB = GetValvePDrop(Tray, FC, IterX, ConstantTable.ce(12), IntOpt + IntWeight * ConstantTable.ce(12), PitchIn)
                                End If
                                ' The error is zero when PDropB/PDropA equals ConstantTable.ci(3).
                                IterErr = PDropB / PDropA - ConstantTable.ci(3)
                                ' A return above ConstantTable.ce(1) from Iterate ends the search
                                ' and keeps IterX as the reference load for the current unit type.
                                If oTF.Iterate(IterX, IterErr, IterStep, IterTol, IterMin, IterMax, IterCount, IterMem1, IterMem2) > ConstantTable.ce(1) Then
                                    If IntOpt = ConstantTable.ce(9) Then XLights = IterX Else XHeavys = IterX
                                    Exit For
                                End If
                                ' If the light search passes ConstantTable.ce(37) iterations
                                ' without acceptance, isUnitRefLightsOK is set to the ce(1) value,
                                ' and the comparison after the IterNo loop then ends the IntOpt
                                ' loop; a heavy search that hits the limit just stops.
                                If IterNo > ConstantTable.ce(37) Then
                                    If IntOpt = ConstantTable.ce(9) Then wPnlRes.isUnitRefLightsOK = CBool(ConstantTable.ce(1))
                                    Exit For
                                End If
                            Next
                            If wPnlRes.isUnitRefLightsOK = CBool(ConstantTable.ce(1)) Then Exit For
                        Next
                        ' Type ConstantTable.ce(33) needs one IntWeight pass. Otherwise the loop
                        ' ends when the flag is True, and if it is not, the flag is cleared to the
                        ' ce(9) value before the next weight pass.
                        If .intValveTypeNum = ConstantTable.ce(33) Or wPnlRes.isUnitRefLightsOK Then Exit For
                        wPnlRes.isUnitRefLightsOK = CBool(ConstantTable.ce(9))
                    Next

                    ' Without heavies the dry drop is a single unit-drop call at the full per-unit
                    ' load with PDropOpt ConstantTable.ce(1); its chosen coefficient, returned
                    ' through PitchIn, becomes ChForVibration.
                    If FC.pctHeavys = ConstantTable.ci(9) Then
                        If .intValveTypeNum = ConstantTable.ce(33) Then
                            wPnlRes.PDropDryInStd = UnitPDropFromCoefs(Tray, VapFlLiq, ConstantTable.ce(1), ConstantTable.ce(9), PitchIn)
                            wPnlRes.ChForVibration = PitchIn
                            ' Type ConstantTable.ce(33) works with VapFlLiq instead of a rate, so
                            ' its reference ratio is square-rooted; other types use VapRateCFS2
                            ' over XLights directly. The XLights guard avoids dividing by a
                            ' reference load that was never found.
                            If XLights > ConstantTable.ci(9) Then wPnlRes.UnitRefLights = ConstantTable.ci(4) * Sqrt(VapFlLiq / XLights)
                        Else
                            wPnlRes.PDropDryInStd = GetValvePDrop(Tray, FC, VapRateCFS2, ConstantTable.ce(1), ConstantTable.ce(9), PitchIn)
                            wPnlRes.ChForVibration = PitchIn
                            If XLights > ConstantTable.ci(9) Then wPnlRes.UnitRefLights = ConstantTable.ci(4) * VapRateCFS2 / XLights
                        End If
                    Else
                        ' With heavies present, four drops are compared. PDropL is the light units
                        ' at the plain load, and PDropA the light units at VapLBal, which divides
                        ' the load by ConstantTable.ci(3) minus ci(90) times pctHeavys. PDropH is
                        ' the heavy units at the plain load, and PDropB the heavy units at the
                        ' fixed rate ci(90). Each call's last argument is NetRiseInOne, PitchIn,
                        ' FCOne and ChForLimit respectively.
                        If .intValveTypeNum = ConstantTable.ce(33) Then
                            PDropL = UnitPDropFromCoefs(Tray, VapFlLiq, ConstantTable.ce(1), ConstantTable.ce(9), NetRiseInOne)
                            VapLBal = VapFlLiq / (ConstantTable.ci(3) - ConstantTable.ci(90) * FC.pctHeavys)
                            PDropA = UnitPDropFromCoefs(Tray, VapLBal, ConstantTable.ce(1), ConstantTable.ce(9), PitchIn)
                            PDropH = UnitPDropFromCoefs(Tray, VapFlLiq, ConstantTable.ce(1), ConstantTable.ce(12), FCOne)
                            PDropB = UnitPDropFromCoefs(Tray, ConstantTable.ci(90), ConstantTable.ce(1), ConstantTable.ce(12), ChForLimit)
                        Else
                            PDropL = GetValvePDrop(Tray, FC, VapRateCFS2, ConstantTable.ce(1), ConstantTable.ce(9), NetRiseInOne)
                            VapLBal = VapRateCFS2 / (ConstantTable.ci(3) - ConstantTable.ci(90) * FC.pctHeavys)
                            PDropA = GetValvePDrop(Tray, FC, VapLBal, ConstantTable.ce(1), ConstantTable.ce(9), PitchIn)
                            PDropH = GetValvePDrop(Tray, FC, VapRateCFS2, ConstantTable.ce(1), ConstantTable.ce(12), FCOne)
                            PDropB = GetValvePDrop(Tray, FC, ConstantTable.ci(90), ConstantTable.ce(1), ConstantTable.ce(12), ChForLimit)
                        End If

                        ' Written as Not (x <= y) instead of x > y, this test is True when the
                        ' drop gap is NaN. Depending on how the heavy/light gap compares with
                        ' ConstantTable.ci(90), the light drop and reference loads are reported
                        ' directly, or the block goes on to compare PDropA with PDropB.
                        If (Not (Abs(PDropH - PDropL) <= ConstantTable.ci(90))) = CBool(ConstantTable.ce(1)) Then
                            wPnlRes.PDropDryInStd = PDropL
                            wPnlRes.ChForVibration = NetRiseInOne
                            If XLights > ConstantTable.ci(9) Then
                                If .intValveTypeNum = ConstantTable.ce(33) Then
                                    wPnlRes.UnitRefLights = ConstantTable.ci(4) * Sqrt(VapFlLiq / XLights)
                                Else
                                    wPnlRes.UnitRefLights = ConstantTable.ci(4) * VapRateCFS2 / XLights
                                End If
                            End If
                            If XHeavys > ConstantTable.ci(9) Then
                                If .intValveTypeNum = ConstantTable.ce(33) Then
                                    wPnlRes.UnitRefHeavys = ConstantTable.ci(4) * Sqrt(VapFlLiq / XHeavys)
                                Else
                                    wPnlRes.UnitRefHeavys = ConstantTable.ci(4) * VapRateCFS2 / XHeavys
                                End If
                            End If
                        Else
                            ' The same Not form: depending on PDropA versus PDropB, either the
                            ' light drop at the balanced load VapLBal is reported, or an iteration
                            ' searches for the light-unit share of vapour.
                            If (Not (PDropA <= PDropB)) = CBool(ConstantTable.ce(1)) Then
                                If XLights > ConstantTable.ci(9) Then wPnlRes.UnitRefLights = ConstantTable.ci(4) * If(.intValveTypeNum = ConstantTable.ce(33), Sqrt(VapLBal / XLights), VapLBal / XLights)
                                wPnlRes.PDropDryInStd = PDropA
                                wPnlRes.ChForVibration = NetRiseInOne
                            Else
                                ' IterX is the share of vapour through light units. VapL spreads
                                ' IterX over the light fraction, VapH spreads the remainder over
                                ' ConstantTable.ci(90) times pctHeavys, and the error is zero when
                                ' PDropL/PDropH equals ci(3). pctHeavys differs from ci(9) on this
                                ' path.
                                IterCount = ConstantTable.ce(9)
                                IterX = ConstantTable.ci(103)
                                IterStep = ConstantTable.ci(90)
                                IterTol = ConstantTable.ci(16)
                                IterMin = ConstantTable.ci(6)
                                IterMax = ConstantTable.ci(3)
                                For IterNo = ConstantTable.ce(9) To ConstantTable.ce(10)
                                    If .intValveTypeNum = ConstantTable.ce(33) Then
                                        VapL = VapFlLiq * IterX / (ConstantTable.ci(3) - ConstantTable.ci(90) * FC.pctHeavys)
                                        PDropL = UnitPDropFromCoefs(Tray, VapL, ConstantTable.ce(1), ConstantTable.ce(9), NetRiseInOne)
                                        VapH = VapFlLiq * (ConstantTable.ci(3) - IterX) / (ConstantTable.ci(90) * FC.pctHeavys)
                                        PDropH = UnitPDropFromCoefs(Tray, VapH, ConstantTable.ce(1), ConstantTable.ce(12), FCOne)
                                    Else
                                        VapL = VapRateCFS2 * IterX / (ConstantTable.ci(3) - ConstantTable.ci(90) * FC.pctHeavys)
                                        PDropL = GetValvePDrop(Tray, FC, VapL, ConstantTable.ce(1), ConstantTable.ce(9), NetRiseInOne)
                                        VapH = VapRateCFS2 * (ConstantTable.ci(3) - IterX) / (ConstantTable.ci(90) * FC.pctHeavys)
                                        PDropH = GetValvePDrop(Tray, FC, VapH, ConstantTable.ce(1), ConstantTable.ce(12), FCOne)
                                    End If
                                    IterErr = ConstantTable.ci(3) - PDropL / PDropH
                                    If oTF.Iterate(IterX, IterErr, IterStep, IterTol, IterMin, IterMax, IterCount, IterMem1, IterMem2) > ConstantTable.ce(1) Then
                                        ' On acceptance the flag returns to the ce(9) value and
                                        ' the light drop is reported. ChForVibration is the light
                                        ' and heavy coefficients returned in NetRiseInOne and
                                        ' FCOne, summed and divided by ConstantTable.ci(17).
                                        wPnlRes.isBalancedDryDropLH = CBool(ConstantTable.ce(9))
                                        wPnlRes.PDropDryInStd = PDropL
                                        wPnlRes.ChForVibration = (NetRiseInOne + FCOne) / ConstantTable.ci(17)
                                        If XLights > ConstantTable.ci(9) Then wPnlRes.UnitRefLights = ConstantTable.ci(4) * If(.intValveTypeNum = ConstantTable.ce(33), Sqrt(VapL / XLights), VapL / XLights)
                                        If XHeavys > ConstantTable.ci(9) Then wPnlRes.UnitRefHeavys = ConstantTable.ci(4) * If(.intValveTypeNum = ConstantTable.ce(33), Sqrt(VapH / XHeavys), VapH / XHeavys)
                                        Exit For
                                    End If
                                    ' Past ConstantTable.ce(42) passes the flag is set to the
                                    ' ce(1) value, which triggers the second search below.
                                    If IterNo > ConstantTable.ce(42) Then wPnlRes.isBalancedDryDropLH = CBool(ConstantTable.ce(1))
                                Next
                                ' The retry repeats the balance search from a different start,
                                ' ConstantTable.ci(88), with a fresh IterCount; if it also fails,
                                ' this block does not set PDropDryInStd and the flag keeps the
                                ' ce(1) value.
                                If wPnlRes.isBalancedDryDropLH = CBool(ConstantTable.ce(1)) Then
                                    IterCount = ConstantTable.ce(9)
                                    IterX = ConstantTable.ci(88)
                                    IterStep = ConstantTable.ci(90)
                                    IterTol = ConstantTable.ci(16)
                                    IterMin = ConstantTable.ci(6)
                                    IterMax = ConstantTable.ci(3)
                                    For IterNo = ConstantTable.ce(9) To ConstantTable.ce(10)
                                        If .intValveTypeNum = ConstantTable.ce(33) Then
                                            VapL = VapFlLiq * IterX / (ConstantTable.ci(3) - ConstantTable.ci(90) * FC.pctHeavys)
                                            PDropL = UnitPDropFromCoefs(Tray, VapL, ConstantTable.ce(1), ConstantTable.ce(9), NetRiseInOne)
                                            VapH = VapFlLiq * (ConstantTable.ci(3) - IterX) / (ConstantTable.ci(90) * FC.pctHeavys)
                                            PDropH = UnitPDropFromCoefs(Tray, VapH, ConstantTable.ce(1), ConstantTable.ce(12), FCOne)
                                        Else
                                            VapL = VapRateCFS2 * IterX / (ConstantTable.ci(3) - ConstantTable.ci(90) * FC.pctHeavys)
                                            PDropL = GetValvePDrop(Tray, FC, VapL, ConstantTable.ce(1), ConstantTable.ce(9), NetRiseInOne)
                                            VapH = VapRateCFS2 * (ConstantTable.ci(3) - IterX) / (ConstantTable.ci(90) * FC.pctHeavys)
                                            PDropH = GetValvePDrop(Tray, FC, VapH, ConstantTable.ce(1), ConstantTable.ce(12), FCOne)
                                        End If
                                        IterErr = ConstantTable.ci(3) - PDropL / PDropH
                                        If oTF.Iterate(IterX, IterErr, IterStep, IterTol, IterMin, IterMax, IterCount, IterMem1, IterMem2) > ConstantTable.ce(1) Then
                                            wPnlRes.isBalancedDryDropLH = CBool(ConstantTable.ce(9))
                                            wPnlRes.PDropDryInStd = PDropL
                                            wPnlRes.ChForVibration = (NetRiseInOne + FCOne) / ConstantTable.ci(17)
                                            If XLights > ConstantTable.ci(9) Then wPnlRes.UnitRefLights = ConstantTable.ci(4) * If(.intValveTypeNum = ConstantTable.ce(33), Sqrt(VapL / XLights), VapL / XLights)
                                            If XHeavys > ConstantTable.ci(9) Then wPnlRes.UnitRefHeavys = ConstantTable.ci(4) * If(.intValveTypeNum = ConstantTable.ce(33), Sqrt(VapH / XHeavys), VapH / XHeavys)
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End If
                End If
            End With
            ' NetRiseInOne, FCOne and PitchIn are reloaded with net rise, tray thickness and panel
            ' pitch, replacing the coefficients written into them above, because the correlations
            ' below take these geometry values.
            With Tray
                NetRiseInOne = .NetRiseIn
                FCOne = .TrayThkIn
                PitchIn = FC.PitchIn
            End With

            ' Valve type ConstantTable.ce(6) uses an orifice model. The hole F-factor comes from
            ' hole-area velocity, and the orifice coefficient from open area,
            ' diameter-to-thickness ratio and punch direction. A liquid-head correction is applied
            ' on top.
            If Tray.intValveTypeNum = ConstantTable.ce(6) Then
                HoleFs = VapVelFtS / FC.HoleAreaSqFt * Sqrt(Tray.VapDensLbFt3)
                rtHoleDiaToThk = Tray.HoleDiaIn / Tray.TrayThkIn
                DryCoef = OrificeCoef(FC.pctOpenArea, rtHoleDiaToThk, FC.isPunchDown)
                wPnlRes.ParS5 = DryCoef
                ExpCoef = ConstantTable.ci(246)
                ' LiqHeadIn is a power-law crest term in the weir load plus ParS6 times weir
                ' height.
                LiqHeadIn = ConstantTable.ci(35) * wPnlRes.LoadInWeirWithoutBypass ^ ConstantTable.ci(176) + wPnlRes.ParS6 * FC.WeirHtIn
                ' ExpFactor is Exp(-ExpCoef * h / (h + ConstantTable.ci(247))). At zero head it is
                ' exactly 1, and as head grows h/(h + c) approaches 1, so the factor tends to
                ' Exp(-ExpCoef); the same factor also scales ChForVibration.
                ExpFactor = Exp(-ExpCoef * LiqHeadIn / (LiqHeadIn + ConstantTable.ci(247)))
                wPnlRes.PDropDryInStd = ExpFactor * DryCoef * HoleFs * HoleFs / Tray.LiqDensLbFt3
                wPnlRes.ChForVibration = ExpFactor * DryCoef
            ElseIf Tray.intValveTypeNum = ConstantTable.ce(24) Then
                ' The positive-rise guard avoids dividing by zero in the ci(137)/rise² term; with
                ' no rise, ConstK2 is ConstantTable.ci(9) and the dry drop becomes ci(9) times
                ' VapFlLiq.
                If NetRiseInOne > ConstantTable.ci(9) Then
                    ConstK2 = ConstantTable.ci(136) / FCOne + ConstantTable.ci(137) / (NetRiseInOne * NetRiseInOne)
                Else
                    ConstK2 = ConstantTable.ci(9)
                End If
                wPnlRes.PDropDryInStd = ConstK2 * VapFlLiq
                wPnlRes.ParK2 = ConstK2
                wPnlRes.ChForVibration = ConstK2
            ElseIf Tray.intValveTypeNum = ConstantTable.ce(0) Or Tray.intValveTypeNum = ConstantTable.ce(2) Or Tray.intValveTypeNum = ConstantTable.ce(3) Then
                ' A zero rise or pitch gives a dry drop of ConstantTable.ci(9) and leaves ParK2
                ' and ChForVibration as they were.
                If NetRiseInOne = ConstantTable.ci(9) Or PitchIn = ConstantTable.ci(9) Then
                    wPnlRes.PDropDryInStd = ConstantTable.ci(9)
                Else
                    ' ConstK2 sums power terms in rise, thickness and pitch. It is stored as ParK2
                    ' in both sub-branches but enters the drop only through the low-value fallback
                    ' of the isNyeTrays form.
                    ConstK2 = ConstantTable.ci(138) * NetRiseInOne ^ ConstantTable.ci(139) + ConstantTable.ci(140) * FCOne ^ ConstantTable.ci(141) + ConstantTable.ci(142) * PitchIn ^ ConstantTable.ci(143)
                    If Tray.isNyeTrays Then
                        ' The isNyeTrays form multiplies a thickness polynomial plus a rise term
                        ' by Atan of VapFlLiq times a pitch-and-rise factor. Atan stays between
                        ' -π/2 and π/2, so this drop levels off at high load. When it falls below
                        ' ConstantTable.ci(8), the linear ConstK2 * VapFlLiq form is used instead.
                        PDropCalc = (ConstantTable.ci(144) - ConstantTable.ci(145) * FCOne + ConstantTable.ci(146) * FCOne * FCOne + ConstantTable.ci(147) * NetRiseInOne ^ ConstantTable.ci(148)) * Atan(VapFlLiq * (ConstantTable.ci(149) - ConstantTable.ci(150) * PitchIn - ConstantTable.ci(151) * NetRiseInOne))
                        If PDropCalc < ConstantTable.ci(8) Then
                            wPnlRes.PDropDryInStd = ConstK2 * VapFlLiq
                        Else
                            wPnlRes.PDropDryInStd = PDropCalc
                        End If
                    Else
                        ' The other types here use coefficient ConstantTable.ci(248) times the
                        ' open-area F-factor raised to ci(17), converted by ci(242) over liquid
                        ' density; ci(248) is reported as the vibration coefficient in both
                        ' sub-branches.
                        FsHole = VapVelFtS * Sqrt(Tray.VapDensLbFt3) / FC.OpenAreaSqFt
                        PDropCalc = ConstantTable.ci(248) * FsHole ^ ConstantTable.ci(17)
                        wPnlRes.PDropDryInStd = PDropCalc * ConstantTable.ci(242) / Tray.LiqDensLbFt3
                    End If
                    wPnlRes.ParK2 = ConstK2
                    wPnlRes.ChForVibration = ConstantTable.ci(248)
                End If
            ElseIf Tray.intValveTypeNum = ConstantTable.ce(4) Then
                ' Type ConstantTable.ce(4) stores its own ConstK2 for reporting, but the drop
                ' comes from coefficient ci(255) and exponent ci(256) on the open-area F-factor.
                ConstK2 = ConstantTable.ci(249) * NetRiseInOne ^ ConstantTable.ci(250) + ConstantTable.ci(251) * FCOne ^ ConstantTable.ci(252) - ConstantTable.ci(253) * PitchIn ^ ConstantTable.ci(254)
                wPnlRes.ParK2 = ConstK2
                FsHole = VapVelFtS * Sqrt(Tray.VapDensLbFt3) / FC.OpenAreaSqFt
                wPnlRes.PDropDryInStd = ConstantTable.ci(255) * FsHole ^ ConstantTable.ci(256) * ConstantTable.ci(242) / Tray.LiqDensLbFt3
                wPnlRes.ChForVibration = ConstantTable.ci(255)
            Else
                ' The remaining types go through GetUnitPDrop, keeping their type number by
                ' default with ValveIntStatus at the ce(1) value. Cases 0, 1, 2 and
                ' ConstantTable.ce(18) remap the type to another GetUnitPDrop group and set the
                ' status to the ce(9) value. Select Case takes the first matching case, so if
                ' ce(18) equals 0, 1 or 2, that literal case runs instead.
                ValveIntStatus = CBool(ConstantTable.ce(1))
                ValveTypeCalc = Tray.intValveTypeNum
                Select Case Tray.intValveTypeNum
                    Case 0
                        ValveIntStatus = CBool(ConstantTable.ce(9))
                        ValveTypeCalc = ConstantTable.ce(20)
                    Case 1
                        ValveIntStatus = CBool(ConstantTable.ce(9))
                        ValveTypeCalc = ConstantTable.ce(28)
                    Case 2
                        ValveIntStatus = CBool(ConstantTable.ce(9))
                        ValveTypeCalc = ConstantTable.ce(30)
                    Case ConstantTable.ce(18)
                        ValveIntStatus = CBool(ConstantTable.ce(9))
                        ValveTypeCalc = ConstantTable.ce(28)
                        ' For type ConstantTable.ce(18), NetRiseInOne temporarily holds an area
                        ' built from Pi, a squared constant and FC.Units. VapFlLiq is rebuilt from
                        ' the velocity through that area instead of the hole area.
                        NetRiseInOne = oConv.Pi * ConstantTable.ci(88) * ConstantTable.ci(257) * ConstantTable.ci(257)
                        NetRiseInOne = NetRiseInOne / ConstantTable.ci(98) * FC.Units
                        VapFlLiq = (VapVelFtS / FC.HoleAreaSqFt) ^ ConstantTable.ci(17) * Tray.VapDensLbFt3 / Tray.LiqDensLbFt3
                        VapFlLiq = (VapVelFtS / NetRiseInOne) ^ ConstantTable.ci(17) * Tray.VapDensLbFt3 / Tray.LiqDensLbFt3
                End Select

                FracTotal = ConstantTable.ci(3)
                With Tray
                    ' IterX is the fraction of vapour through light units. It starts at
                    ' ConstantTable.ci(3), or at ci(103) when heavies are present, and is bounded
                    ' by ci(90) and ci(3).
                    IterCount = ConstantTable.ce(9)
                    IterX = ConstantTable.ci(3)
                    If FC.pctHeavys > ConstantTable.ci(9) Then IterX = ConstantTable.ci(103)
                    IterStep = ConstantTable.ci(90)
                    IterTol = ConstantTable.ci(16)
                    IterMin = ConstantTable.ci(90)
                    IterMax = ConstantTable.ci(3)
                    For IterNo = ConstantTable.ce(9) To ConstantTable.ce(10)
                        ' Inside the loop NetRiseInOne is reused as a load multiplier, and
                        ' VH2DVLUnit is VapFlLiq times its square; a multiplier of 1.5 scales the
                        ' term by 2.25.
                        NetRiseInOne = IterX / (ConstantTable.ci(3) - ConstantTable.ci(90) * FC.pctHeavys)
                        VH2DVLUnit = VapFlLiq * NetRiseInOne * NetRiseInOne
                        ' The light call returns its K in ParK2Out and its chosen coefficient in
                        ' ChL. The heavy call below returns the same two outputs into FCOne and
                        ' PitchIn, overwriting the geometry held there, which is why the combined
                        ' vibration coefficient later reads PitchIn.
                        PDropL = GetUnitPDrop(ValveTypeCalc, .TrayThkIn, .LUnitNetRiseIn, .LUnitThkIn, VH2DVLUnit, .LiqDensLbFt3, FC.UnitsDenspSqFt, .ValveMatDensLbFt3, UnitRefL, ParK2Out, ChL)
                        ' With no heavy units the loop ends after one light evaluation, so IterX
                        ' keeps its start value and PDropH is not computed.
                        If FC.pctHeavys = ConstantTable.ci(9) Then Exit For
                        NetRiseInOne = (ConstantTable.ci(3) - IterX) / (ConstantTable.ci(90) * FC.pctHeavys)
                        VH2DVLUnit = VapFlLiq * NetRiseInOne * NetRiseInOne
                        PDropH = GetUnitPDrop(ValveTypeCalc, .TrayThkIn, .HUnitNetRiseIn, .HUnitThkIn, VH2DVLUnit, .LiqDensLbFt3, FC.UnitsDenspSqFt, .ValveMatDensLbFt3, UnitRefH, FCOne, PitchIn)
                        ' A zero heavy drop, for example after GetUnitPDrop returns early for zero
                        ' weight or rise, would make the ratio divide by zero, so a fixed error
                        ' ConstantTable.ci(7) is used instead.
                        If PDropH = ConstantTable.ci(9) Then
                            IterErr = ConstantTable.ci(7)
                        Else
                            IterErr = ConstantTable.ci(3) - PDropL / PDropH
                        End If
                        If oTF.Iterate(IterX, IterErr, IterStep, IterTol, IterMin, IterMax, IterCount, IterMem1, IterMem2) > ConstantTable.ce(1) Then Exit For
                        ' After ConstantTable.ce(16) passes, a light fraction above ci(168) ends
                        ' the split search: IterX is reset to ci(3) and UnitRefH to ci(9), while
                        ' PDropL keeps its last value.
                        If IterNo > ConstantTable.ce(16) Then
                            If IterX > ConstantTable.ci(168) Then
                                IterX = ConstantTable.ci(3)
                                UnitRefH = ConstantTable.ci(9)
                                Exit For
                            End If
                        End If
                        ' Past ce(42) passes isBalancedDryDropLH is set to the ce(1) value; the
                        ' loop still runs to ConstantTable.ce(10) unless Iterate accepts.
                        If IterNo > ConstantTable.ce(42) Then wPnlRes.isBalancedDryDropLH = CBool(ConstantTable.ce(1))
                    Next
                End With
                wPnlRes.UnitRefLights = UnitRefL
                wPnlRes.UnitRefHeavys = UnitRefH
                ' The GetUnitPDrop result replaces PDropDryInStd only when ValveIntStatus holds
                ' the ce(1) value or PDropDryInStd still equals ConstantTable.ci(9). Otherwise a
                ' drop already stored earlier in this method is kept, although the unit references
                ' above are written either way.
                If ValveIntStatus = CBool(ConstantTable.ce(1)) Or wPnlRes.PDropDryInStd = ConstantTable.ci(9) Then
                    wPnlRes.ParK2 = ParK2Out
                    If FC.pctHeavys = ConstantTable.ci(9) Then
                        wPnlRes.ChForVibration = ChL
                    Else
                        ' With heavies, the vibration coefficient is ChL plus the heavy
                        ' coefficient held in PitchIn, divided by ConstantTable.ci(17).
                        wPnlRes.ChForVibration = (ChL + PitchIn) / ConstantTable.ci(17)
                    End If
                    wPnlRes.PDropDryInStd = PDropL
                End If
            End If
        End If

    End Sub
    '
    REM ************************************************************
    '
    Private Function GetUnitPDrop(ByVal ValveType As Short, ByVal TrayThkIn As Double, ByVal NetRiseIn As Double, ByVal UnitThkIn As Double,
                                  ByVal VH2DVL As Double, ByVal LiqDensLbFt3 As Double, ByVal UnitsDenspSqFt As Double, ByVal ValveMatDensLbFt3 As Double,
                                  ByRef UnitRef As Double, ByRef ChK As Double, ByRef ChUsed As Double) As Double
        ' Returns one unit's drop from a K coefficient, the unit weight head and VH2DVL. UnitRef
        ' is ConstantTable.ci(4) times Sqrt((ChK - ChMin) * VH2DVL / UnitWeight). With positive
        ' ci(4) and UnitWeight, UnitRef > ci(4) is the same as ChK * VH2DVL > UnitWeight + ChMin *
        ' VH2DVL, so the larger of those two forms is returned. ChK is reset here; UnitRef and
        ' ChUsed keep the caller's values on early returns.
        ChK = ConstantTable.ci(9)
        Dim PDropUnit, ConstA, UnitWeight, ChMin, WtFactor As Double
        Dim NetRise2 As Double = NetRiseIn * NetRiseIn
        UnitWeight = ConstantTable.ci(9)
        PDropUnit = ConstantTable.ci(9)
        ' The first group lists nine type constants; subsets of that list choose ChMin, a
        ' thickness-dependent or constant ConstA, and WtFactor.
        If ValveType = ConstantTable.ce(20) Or ValveType = ConstantTable.ce(28) Or ValveType = ConstantTable.ce(32) Or ValveType = ConstantTable.ce(30) _
            Or ValveType = ConstantTable.ce(1) Or ValveType = ConstantTable.ce(9) Or ValveType = ConstantTable.ce(12) Or ValveType = ConstantTable.ce(15) _
            Or ValveType = ConstantTable.ce(29) Then
            If ValveType = ConstantTable.ce(20) Or ValveType = ConstantTable.ce(1) Or ValveType = ConstantTable.ce(28) Or ValveType = ConstantTable.ce(9) Or ValveType = ConstantTable.ce(15) Then
                ChMin = ConstantTable.ci(14)
            Else
                ChMin = ConstantTable.ci(5)
            End If
            If ValveType = ConstantTable.ce(20) Or ValveType = ConstantTable.ce(28) Or ValveType = ConstantTable.ce(15) Or ValveType = ConstantTable.ce(1) Or ValveType = ConstantTable.ce(9) Then
                ConstA = ConstantTable.ci(131) / TrayThkIn
            Else
                ConstA = ConstantTable.ci(134)
            End If
            If ValveType = ConstantTable.ce(15) Or ValveType = ConstantTable.ce(29) Then
                WtFactor = ConstantTable.ci(265)
            Else
                WtFactor = ConstantTable.ci(266)
            End If
            ' UnitWeight expresses the unit's weight as a liquid head: WtFactor times material
            ' density times unit thickness over liquid density.
            UnitWeight = WtFactor * ValveMatDensLbFt3 * UnitThkIn / LiqDensLbFt3
            ' A zero weight or rise returns ConstantTable.ci(9) before the divisions by NetRise2
            ' and UnitWeight.
            If UnitWeight = ConstantTable.ci(9) Or NetRiseIn = ConstantTable.ci(9) Then Return PDropUnit
            ChK = ConstA + ConstantTable.ci(132) / NetRise2 + ConstantTable.ci(133)
            If ChK < ChMin Then
                ' Here a K below ChMin still reaches the comparison below, with UnitRef set to
                ' ConstantTable.ci(9).
                UnitRef = ConstantTable.ci(9)
            Else
                UnitRef = ConstantTable.ci(4) * Sqrt((ChK - ChMin) * VH2DVL / UnitWeight)
            End If
            If UnitRef > ConstantTable.ci(4) Then
                PDropUnit = ChK * VH2DVL
                ChUsed = ChK
            Else
                PDropUnit = UnitWeight + ChMin * VH2DVL
                ChUsed = ChMin
            End If
        End If
        ' Type ConstantTable.ce(5) adds a density term. ConstA is UnitsDenspSqFt clamped to the
        ' ci(160)..ci(159) range, with the upper limit applied first. WtFactor is proportional to
        ' ConstA, and DensTerm is the square of ConstA * WtFactor / (ConstantTable.ci(3) -
        ' WtFactor).
        If ValveType = ConstantTable.ce(5) Then
            ChMin = ConstantTable.ci(14)
            UnitWeight = ConstantTable.ci(267) * ValveMatDensLbFt3 * UnitThkIn / LiqDensLbFt3
            ConstA = UnitsDenspSqFt
            If ConstA > ConstantTable.ci(159) Then ConstA = ConstantTable.ci(159)
            If ConstA < ConstantTable.ci(160) Then ConstA = ConstantTable.ci(160)
            WtFactor = ConstantTable.ci(161) * ConstA
            Dim DensTerm As Double = ConstA * WtFactor / (ConstantTable.ci(3) - WtFactor)
            DensTerm *= DensTerm
            If UnitWeight = ConstantTable.ci(9) Or NetRiseIn = ConstantTable.ci(9) Then Return PDropUnit
            ChK = ConstantTable.ci(162) / TrayThkIn + ConstantTable.ci(163) / NetRise2 + ConstantTable.ci(164) * DensTerm + ConstantTable.ci(165) - ConstantTable.ci(166) * WtFactor
            ' Unlike the first group, a K below ChMin returns ConstantTable.ci(9) at once and
            ' leaves UnitRef and ChUsed unchanged.
            If ChK < ChMin Then Return PDropUnit
            UnitRef = ConstantTable.ci(4) * Sqrt((ChK - ChMin) * VH2DVL / UnitWeight)
            If UnitRef > ConstantTable.ci(4) Then
                PDropUnit = ChK * VH2DVL
                ChUsed = ChK
            Else
                PDropUnit = UnitWeight + ChMin * VH2DVL
                ChUsed = ChMin
            End If
        End If
        If ValveType = ConstantTable.ce(33) Then
            ChMin = ConstantTable.ci(14)
            ' K is linear in tray thickness between the oTF.UniThkIn values at
            ' ConstantTable.ce(24) and ce(27): at the first thickness ChK is ci(75), and at the
            ' second it is ci(75) plus ci(12).
            ChK = ConstantTable.ci(75) + ConstantTable.ci(12) * (TrayThkIn - oTF.UniThkIn(ConstantTable.ce(24))) / (oTF.UniThkIn(ConstantTable.ce(27)) - oTF.UniThkIn(ConstantTable.ce(24)))
            UnitWeight = ConstantTable.ci(268) * UnitThkIn * ValveMatDensLbFt3 / LiqDensLbFt3
            If ChK < ChMin Then Return PDropUnit
            UnitRef = ConstantTable.ci(4) * Sqrt((ChK - ChMin) * VH2DVL / UnitWeight)
            If UnitRef > ConstantTable.ci(4) Then
                PDropUnit = ChK * VH2DVL
                ChUsed = ChK
            Else
                PDropUnit = UnitWeight + ChMin * VH2DVL
                ChUsed = ChMin
            End If
        End If
        Return PDropUnit
    End Function
    '
    REM ************************************************************
    '
    Private Function GetValvePDrop(ByVal Tray As wTray, ByVal FC As KGTrayObjects.Panel, ByVal VapRate As Double, ByVal PDropOpt As Short, ByVal UnitOpt As Short, ByRef ChOut As Double) As Double
        ' Returns one unit's drop, converted by ConstantTable.ci(242) over liquid density, for
        ' PDropOpt. Option 0 takes the larger of the OpenValvePDrop drop and the summed drop, with
        ' the matching coefficient in ChOut; option 1 takes the OpenValvePDrop drop and option 2
        ' the summed drop. ChOut is written only for option 0, and any other PDropOpt leaves
        ' PDropSel at its Double default of zero. LowArray and HighArray give, per CoefIndex, the
        ' rates between which two unit drops are blended.
        Dim LowArray(ConstantTable.ce(24) - 1) As Object
        LowArray(ConstantTable.ce(1)) = ConstantTable.ci(9)
        LowArray(ConstantTable.ce(9)) = ConstantTable.ci(269)
        LowArray(ConstantTable.ce(12)) = ConstantTable.ci(47)
        LowArray(ConstantTable.ce(20)) = ConstantTable.ci(270)
        LowArray(ConstantTable.ce(21)) = ConstantTable.ci(271)
        LowArray(ConstantTable.ce(5)) = ConstantTable.ci(50)
        LowArray(ConstantTable.ce(22)) = ConstantTable.ci(272)
        LowArray(ConstantTable.ce(0)) = ConstantTable.ci(271)
        LowArray(ConstantTable.ce(2)) = ConstantTable.ci(271)
        LowArray(ConstantTable.ce(4)) = ConstantTable.ci(271)
        Dim PDropOut, ChBase, NetRiseDimple, ThkFactor As Double
        Dim UnitNo, CoefIndex, UnitCount As Short
        Dim VapExp, ExpFactor, VapRateCFM, PDropSum, PDropFroth, PDropDimple, WeightTerm, VapTerm, TrayThk, HoleDia As Double
        Dim PDropFrothL, PDropFrothH, PDropSumL, PDropSumH, PDropLow, PDropHigh, LoadFrac, NetRise, UnitThk, PDropSel As Double
        Dim ChFroth, ChSum, ChFrothL, ChSumL, ChFrothH, ChSumH, ChDimple As Double
        Dim VapRateLow As Object = LowArray
        Dim HighArray(ConstantTable.ce(24) - 1) As Object
        HighArray(ConstantTable.ce(1)) = ConstantTable.ci(9)
        HighArray(ConstantTable.ce(9)) = ConstantTable.ci(273)
        HighArray(ConstantTable.ce(12)) = ConstantTable.ci(23)
        HighArray(ConstantTable.ce(20)) = ConstantTable.ci(274)
        HighArray(ConstantTable.ce(21)) = ConstantTable.ci(23)
        HighArray(ConstantTable.ce(5)) = ConstantTable.ci(275)
        HighArray(ConstantTable.ce(22)) = ConstantTable.ci(276)
        HighArray(ConstantTable.ce(0)) = ConstantTable.ci(116)
        HighArray(ConstantTable.ce(2)) = ConstantTable.ci(116)
        HighArray(ConstantTable.ce(4)) = ConstantTable.ci(116)
        Dim VapRateHigh As Object = HighArray
        VapExp = ConstantTable.ci(277)
        With Tray
            ' The vapour rate is corrected to the reference density ConstantTable.ci(202), as
            ' VapRateCFMPerValve2 is in CalculateDryPressureDrop; it drives VapTerm and LoadFrac.
            VapRateCFM = VapRate * Sqrt(.VapDensLbFt3 / ConstantTable.ci(202))
            TrayThk = .TrayThkIn
            HoleDia = .HoleDiaIn
            ' Types ConstantTable.ce(9), ce(12) and ce(18) share one parameter set. Within it,
            ' ce(12) overrides dimple rise, base drop and thickness, the spin flag switches
            ' CoefIndex and ThkFactor, and ce(18) uses a fixed hole diameter. All other types take
            ' the second set, where the spin flag switches CoefIndex only.
            If .intValveTypeNum = ConstantTable.ce(9) Or .intValveTypeNum = ConstantTable.ce(12) Or .intValveTypeNum = ConstantTable.ce(18) Then
                NetRiseDimple = ConstantTable.ci(278)
                ChBase = ConstantTable.ci(104)
                If .intValveTypeNum = ConstantTable.ce(12) Then
                    NetRiseDimple = ConstantTable.ci(279)
                    If .isDimpledValve Then
                        ChBase = ConstantTable.ci(187)
                    Else
                        ChBase = ConstantTable.ci(280)
                    End If
                    TrayThk = ConstantTable.ci(281)
                End If
                ThkFactor = ConstantTable.ci(3)
                CoefIndex = ConstantTable.ce(9)
                If .isSpinValve = CBool(ConstantTable.ce(1)) Then
                    If .intValveTypeNum = ConstantTable.ce(9) Or .intValveTypeNum = ConstantTable.ce(18) Then CoefIndex = ConstantTable.ce(12)
                    ThkFactor = ConstantTable.ci(282)
                Else
                    If .intValveTypeNum = ConstantTable.ce(12) Then
                        CoefIndex = ConstantTable.ce(4)
                        ChBase = ConstantTable.ci(283)
                    End If
                End If
                If .intValveTypeNum = ConstantTable.ce(18) Then HoleDia = ConstantTable.ci(284)
            Else
                ThkFactor = ConstantTable.ci(285)
                NetRiseDimple = ConstantTable.ci(286)
                ChBase = ConstantTable.ci(287)
                CoefIndex = ConstantTable.ce(5)
                If .isSpinValve = CBool(ConstantTable.ce(1)) Then CoefIndex = ConstantTable.ce(22)
            End If
            ' Two units are evaluated only for UnitOpt ConstantTable.ce(1) with heavies present.
            ' UnitOpt 0 uses light geometry on the first pass and heavy geometry on the second; 1
            ' or 3 and 2 or 4 fix one unit. A value outside 0 to 4 leaves NetRise and UnitThk at
            ' their previous values, which start at zero.
            If UnitOpt = ConstantTable.ce(1) And FC.pctHeavys > ConstantTable.ci(9) Then
                UnitCount = ConstantTable.ce(12)
            Else
                UnitCount = ConstantTable.ce(9)
            End If
            For UnitNo = ConstantTable.ce(9) To UnitCount
                Select Case UnitOpt
                    Case 0
                        NetRise = .LUnitNetRiseIn
                        UnitThk = .LUnitThkIn
                        If UnitNo = ConstantTable.ce(12) Then
                            NetRise = .HUnitNetRiseIn
                            UnitThk = .HUnitThkIn
                        End If
                    Case 1, 3
                        NetRise = .LUnitNetRiseIn
                        UnitThk = .LUnitThkIn
                    Case 2, 4
                        NetRise = .HUnitNetRiseIn
                        UnitThk = .HUnitThkIn
                End Select
                ' PDropFroth comes from OpenValvePDrop at the unit's net rise; the summed drop
                ' adds ChBase, the weight head WeightTerm and an exponential vapour term.
                PDropFroth = OpenValvePDrop(NetRise, TrayThk, .intValveTypeNum, .VapDensLbFt3, HoleDia, .ValveDiaIn, VapRate, CoefIndex, ChFroth)
                WeightTerm = UnitThk * .ValveMatDensLbFt3 * ThkFactor / ConstantTable.ci(242)
                ' ExpFactor is Exp of a linear function of WeightTerm, multiplied by ci(290) for
                ' type ce(12). VapTerm is ExpFactor times VapRateCFM raised to VapExp, and is
                ' dropped to ConstantTable.ci(9) once it exceeds ci(4). ChSum records ExpFactor as
                ' the coefficient for this form.
                ExpFactor = Exp(ConstantTable.ci(288) + ConstantTable.ci(289) * WeightTerm)
                If .intValveTypeNum = ConstantTable.ce(12) Then ExpFactor *= ConstantTable.ci(290)
                VapTerm = ExpFactor * VapRateCFM ^ VapExp
                ChSum = ExpFactor
                If VapTerm > ConstantTable.ci(4) Then VapTerm = ConstantTable.ci(9)
                PDropSum = ChBase + WeightTerm + VapTerm
                ' Dimpled valves cap the summed drop at the open drop evaluated at NetRiseDimple,
                ' except for UnitOpt values at or above ConstantTable.ce(20).
                If .isDimpledValve And UnitOpt < ConstantTable.ce(20) Then
                    PDropDimple = OpenValvePDrop(NetRiseDimple, TrayThk, .intValveTypeNum, .VapDensLbFt3, HoleDia, .ValveDiaIn, VapRate, CoefIndex, ChDimple)
                    If PDropSum > PDropDimple Then PDropSum = PDropDimple
                End If
                ' Results are kept per pass so the first (light) and second (heavy) pass can be
                ' combined after the loop.
                If UnitNo = ConstantTable.ce(9) Then
                    PDropFrothL = PDropFroth
                    PDropSumL = PDropSum
                    ChFrothL = ChFroth
                    ChSumL = ChSum
                Else
                    PDropFrothH = PDropFroth
                    PDropSumH = PDropSum
                    ChFrothH = ChFroth
                    ChSumH = ChSum
                End If
            Next
            ' With two units, the larger and smaller summed drops are blended by LoadFrac, the
            ' position of VapRateCFM between the CoefIndex low and high rates, clamped to
            ' ci(9)..ci(3). For bounds of 100 and 300 and a rate of 150, the raw ratio is (150 -
            ' 100) / (300 - 100) = 0.25. The weight on the larger drop rises with load, and froth
            ' drops and coefficients are summed and divided by ConstantTable.ci(17).
            If UnitCount > ConstantTable.ce(9) Then
                If PDropSumL > PDropSumH Then
                    PDropHigh = PDropSumL
                    PDropLow = PDropSumH
                Else
                    PDropHigh = PDropSumH
                    PDropLow = PDropSumL
                End If
                LoadFrac = (VapRateCFM - VapRateLow(CoefIndex)) / (VapRateHigh(CoefIndex) - VapRateLow(CoefIndex))
                If LoadFrac > ConstantTable.ci(3) Then LoadFrac = ConstantTable.ci(3)
                If LoadFrac < ConstantTable.ci(9) Then LoadFrac = ConstantTable.ci(9)
                PDropSum = PDropHigh * LoadFrac + PDropLow * (ConstantTable.ci(3) - LoadFrac)
                PDropFroth = (PDropFrothL + PDropFrothH) / ConstantTable.ci(17)
                ChFroth = (ChFrothL + ChFrothH) / ConstantTable.ci(17)
                ChSum = (ChSumL + ChSumH) / ConstantTable.ci(17)
            End If
            Select Case PDropOpt
                Case 0
                    PDropSel = PDropFroth
                    ChOut = ChFroth
                    If PDropSum > PDropFroth Then
                        PDropSel = PDropSum
                        ChOut = ChSum
                    End If
                Case 1
                    PDropSel = PDropFroth
                Case 2
                    PDropSel = PDropSum
            End Select
            PDropOut = PDropSel * ConstantTable.ci(242) / .LiqDensLbFt3
        End With
        Return PDropOut
    End Function
    '
    REM ************************************************************
    '
    Friend Sub CalculateNyePanelDrop(ByVal Tray As wTray, FC As KGTrayObjects.Panel, ByRef wPnlRes As wPnlRes)
        ' Sizes or rates the panel insert by iterating until .NyeInsPDropIn matches
        ' wPnlRes.PDropInStd. IterX is face holes per foot of insert face when CalcHoles is set,
        ' and the balance-flow value otherwise. Each pass splits vapour between insert and panel,
        ' reruns CalculateDryPressureDrop for the panel share and picks the insert height. It then
        ' adds the face and bottom orifice drops to the panel wet drop, less an insert-height
        ' term. Afterwards, hole counts are rounded, weir back pressure and velocities are
        ' reported, and FC is updated.
        Dim IterNo As Short
        Dim IterX, IterStep, IterErr, IterTol As Double
        Dim IterCount As Short = ConstantTable.ce(9)
        Dim IterMem1, IterMem2, IterMin, IterMax, BestX, PrevX, BestErr, Ratio, BtmHolesCalc, VapRateCFS As Double
        Dim CalcHoles, BtmHolesFixed As Boolean
        Dim FaceHoles, BtmHoles, InsertFaceArea, FaceHoleArea, BtmHoleArea, AreaRatio, FaceVelFtS, BtmVelFtS, FaceCoef, BtmCoef As Double
        Dim FaceHolesCalc, FsHole, rtDiaToThk, ExpCoef, ExpFactor, PDropWet, CrestHt As Double

        With wPnlRes
            .isNyePDropOK = CBool(ConstantTable.ce(9))
            ' And binds tighter than Or, so this reads isNyeFaceHolesF Or (NyeFaceHoles >
            ' ConstantTable.ci(9) And isDesignSet); a set face-hole flag takes the first branch
            ' even outside design mode.
            If FC.isNyeFaceHolesF Or FC.NyeFaceHoles > ConstantTable.ci(9) And Tray.isDesignSet Then
                CalcHoles = CBool(ConstantTable.ce(1))
                FaceHoles = FC.NyeFaceHoles
                .NyeFaceHoles = FaceHoles
                .pctNyeBalFlow = ConstantTable.ci(9)
                IterX = ConstantTable.ci(4)
                IterMax = ConstantTable.ci(309)
                IterMin = ConstantTable.ci(90)
                ' Bottom holes are taken as given when positive and either design mode or the
                ' bottom-hole flag is set. Otherwise they are ConstantTable.ci(310) times face
                ' holes times the squared face-to-bottom diameter ratio, rounded with Fix after
                ' adding ci(49) and kept at least ci(3). A face diameter half the bottom diameter
                ' gives a squared ratio of 0.25.
                If (Tray.isDesignSet Or FC.isNyeBtmHolesF) And FC.NyeBtmHoles > ConstantTable.ci(9) Then
                    BtmHoles = FC.NyeBtmHoles
                    .NyeBtmHoles = BtmHoles
                    BtmHolesFixed = CBool(ConstantTable.ce(1))
                Else
                    Ratio = FC.NyeFaceHoleDiaIn / FC.NyeBtmHoleDiaIn
                    BtmHolesCalc = ConstantTable.ci(310) * FaceHoles * Ratio * Ratio
                    BtmHoles = Fix(BtmHolesCalc + ConstantTable.ci(49))
                    If BtmHoles < ConstantTable.ci(3) Then BtmHoles = ConstantTable.ci(3)
                End If
            Else
                CalcHoles = CBool(ConstantTable.ce(9))
                FaceHoles = FC.NyeFaceHoles
                .NyeFaceHoles = FaceHoles
                BtmHoles = FC.NyeBtmHoles
                .pctNyeBalFlow = FC.pctNyeBalFlow
                ' In detailed design with the ratio flag, the balance flow is derived from
                ' NyeRatio and rtNyeInserttoAA; a resulting ConstantTable.ci(9) is replaced by
                ' ci(4).
                If Tray.isDetailDsg = CBool(ConstantTable.ce(1)) And FC.isNyeRatioF Then .pctNyeBalFlow = ConstantTable.ci(4) * (FC.NyeRatio - ConstantTable.ci(3)) / FC.rtNyeInserttoAA
                If .pctNyeBalFlow = ConstantTable.ci(9) Then .pctNyeBalFlow = ConstantTable.ci(4)
                IterX = ConstantTable.ci(311)
                IterMax = ConstantTable.ci(4)
                IterMin = ConstantTable.ci(3)
            End If
            IterStep = ConstantTable.ci(49)
            IterTol = ConstantTable.ci(6)
            For IterNo = ConstantTable.ce(1) To ConstantTable.ce(10)
                If CalcHoles = CBool(ConstantTable.ce(1)) Then
                    ' The insert's vapour ratio r comes from IterX when holes are sized, or from
                    ' the fixed balance flow otherwise. The insert takes r / (ConstantTable.ci(3)
                    ' + r) of the panel vapour and the panel keeps the rest.
                    .rtVapFlowNyeIns = FC.rtNyeInserttoAA * IterX / ConstantTable.ci(4)
                Else
                    .rtVapFlowNyeIns = FC.rtNyeInserttoAA * .pctNyeBalFlow / ConstantTable.ci(4)
                End If
                VapRateCFS = Tray.VapRateCFS * .rtVapFlow
                .NyeInsVapRateCFS = .rtVapFlowNyeIns * VapRateCFS / (ConstantTable.ci(3) + .rtVapFlowNyeIns)
                VapRateCFS -= .NyeInsVapRateCFS
                ' This call must precede reading the wet drop, because CalculateDryPressureDrop
                ' rewrites wPnlRes from the reduced vapour rate, including PDropWetInStd in its
                ' baffle and bubble-cap branches.
                CalculateDryPressureDrop(Tray, FC, wPnlRes, VapRateCFS)
                ' Without a fixed insert height, the height is stepped by threshold tests on holes
                ' per foot, or on IterX when holes are not sized. Each test overwrites the last,
                ' so the last exceeded threshold in listed order decides.
                If FC.isNyeInsertHtF Then
                    .NyeInsertHtIn = FC.NyeInsertHtIn
                Else
                    .NyeInsertHtIn = ConstantTable.ci(312)
                    If CalcHoles = CBool(ConstantTable.ce(1)) Then
                        Ratio = FaceHoles / FC.NyeInsertFaceLgtFt
                        If Ratio > ConstantTable.ci(313) Then .NyeInsertHtIn = ConstantTable.ci(314)
                        If Ratio > ConstantTable.ci(315) Then .NyeInsertHtIn = ConstantTable.ci(316)
                        If Ratio > ConstantTable.ci(317) Then .NyeInsertHtIn = ConstantTable.ci(318)
                    Else
                        If IterX > ConstantTable.ci(319) Then .NyeInsertHtIn = ConstantTable.ci(314)
                        If IterX > ConstantTable.ci(320) Then .NyeInsertHtIn = ConstantTable.ci(316)
                        If IterX > ConstantTable.ci(321) Then .NyeInsertHtIn = ConstantTable.ci(318)
                    End If
                End If
                If CalcHoles Then
                    ' Face holes follow from IterX times face length, and bottom holes are
                    ' recomputed unrounded unless fixed; rounding to whole holes happens only
                    ' after the loop.
                    FaceHoles = IterX * FC.NyeInsertFaceLgtFt
                    Ratio = FC.NyeFaceHoleDiaIn / FC.NyeBtmHoleDiaIn
                    If Not BtmHolesFixed Then BtmHoles = ConstantTable.ci(310) * FaceHoles * Ratio * Ratio
                End If
                ' Insert face area comes from height and face length scaled by
                ' ConstantTable.ci(80); hole areas are the count times a circle-area expression in
                ' the diameter, using oConv.Pi.
                InsertFaceArea = .NyeInsertHtIn * FC.NyeInsertFaceLgtFt / ConstantTable.ci(80)
                FaceHoleArea = FaceHoles * oConv.Pi * FC.NyeFaceHoleDiaIn ^ ConstantTable.ci(17) * ConstantTable.ci(88) / ConstantTable.ci(98)
                AreaRatio = FaceHoleArea / InsertFaceArea
                rtDiaToThk = FC.NyeFaceHoleDiaIn / Tray.TrayThkIn
                ' The area ratio is rescaled by ConstantTable.ci(4) before being passed as the
                ' open-area argument of OrificeCoef.
                FaceCoef = OrificeCoef(AreaRatio * ConstantTable.ci(4), rtDiaToThk, FC.isNyeFacePunchOut = CBool(ConstantTable.ce(1)))
                FaceVelFtS = .NyeInsVapRateCFS / FaceHoleArea
                ExpCoef = ConstantTable.ci(246)
                FsHole = FaceVelFtS * Sqrt(Tray.VapDensLbFt3)
                PDropWet = .PDropWetInStd
                ' The face-hole drop is damped by the same Exp form as the orifice branch of
                ' CalculateDryPressureDrop, driven here by the panel wet drop; the bottom-hole
                ' drop gets no damping.
                ExpFactor = Exp(-ExpCoef * PDropWet / (PDropWet + ConstantTable.ci(247)))
                .NyeFacePDropDryIn = ExpFactor * FaceCoef * FsHole * FsHole / Tray.LiqDensLbFt3
                BtmHoleArea = BtmHoles * oConv.Pi * FC.NyeBtmHoleDiaIn ^ ConstantTable.ci(17) * ConstantTable.ci(88) / ConstantTable.ci(98)
                BtmVelFtS = .NyeInsVapRateCFS / BtmHoleArea
                AreaRatio = BtmHoleArea / FC.NyeInsertAreaSqFt
                rtDiaToThk = FC.NyeBtmHoleDiaIn / Tray.TrayThkIn
                BtmCoef = OrificeCoef(AreaRatio * ConstantTable.ci(4), rtDiaToThk, FC.isNyeBtmPunchDown)
                FsHole = BtmVelFtS * Sqrt(Tray.VapDensLbFt3)
                .NyeBtmPDropDryIn = BtmCoef * FsHole * FsHole / Tray.LiqDensLbFt3
                ' This replaces the ChForVibration just stored by CalculateDryPressureDrop with
                ' the damped face coefficient plus the bottom coefficient, divided by
                ' ConstantTable.ci(17).
                .ChForVibration = (ExpFactor * FaceCoef + BtmCoef) / ConstantTable.ci(17)
                ' The insert drop is both hole drops plus the panel wet drop, minus
                ' ConstantTable.ci(14) times the insert height.
                .NyeInsPDropIn = .NyeBtmPDropDryIn + .NyeFacePDropDryIn + .PDropWetInStd - ConstantTable.ci(14) * .NyeInsertHtIn
                ' Once the fallback below has set IterCount to ConstantTable.ce(24), this pass has
                ' just recomputed the results at BestX, so the loop leaves before the solver moves
                ' IterX again.
                If IterCount = ConstantTable.ce(24) Then Exit For
                ' The error is zero when the insert drop over PDropInStd equals
                ' ConstantTable.ci(3).
                IterErr = ConstantTable.ci(3) - .NyeInsPDropIn / .PDropInStd
                ' PrevX keeps the guess that produced this IterErr, so BestX pairs the best error
                ' with its own guess rather than with the next guess from Iterate.
                PrevX = IterX
                If oTF.Iterate(IterX, IterErr, IterStep, IterTol, IterMin, IterMax, IterCount, IterMem1, IterMem2) > ConstantTable.ce(1) Then Exit For
                If IterNo = ConstantTable.ce(1) Or Abs(IterErr) < BestErr Then
                    BestX = PrevX
                    BestErr = Abs(IterErr)
                End If
                ' After ConstantTable.ce(30) passes, a best error still above ci(97) abandons the
                ' search, with IterX at ci(3) and isNyePDropOK at the ce(1) value. Otherwise IterX
                ' returns to BestX for one final recomputing pass. When sizing holes, values below
                ' ci(17) become ci(3) and values above ci(322) are capped there.
                If IterNo > ConstantTable.ce(30) Then
                    If BestErr > ConstantTable.ci(97) Then
                        IterX = ConstantTable.ci(3)
                        .isNyePDropOK = CBool(ConstantTable.ce(1))
                        Exit For
                    End If
                    IterX = BestX
                    IterCount = ConstantTable.ce(24)
                    If CalcHoles Then
                        If IterX < ConstantTable.ci(17) Then IterX = ConstantTable.ci(3)
                        If IterX > ConstantTable.ci(322) Then IterX = ConstantTable.ci(322)
                        IterCount = ConstantTable.ce(24)
                    End If
                End If
            Next
            ' After sizing, IterX is capped at ci(313), ci(315) or ci(317) according to
            ' comparisons with the paired thresholds ci(319), ci(320) and ci(321). The insert
            ' height is re-derived from the final IterX unless fixed, and face holes are rounded
            ' with Fix after adding ConstantTable.ci(49).
            If CalcHoles Then
                If IterX > ConstantTable.ci(313) And (Not (IterX <= ConstantTable.ci(319))) = CBool(ConstantTable.ce(1)) Then IterX = ConstantTable.ci(313)
                If IterX > ConstantTable.ci(315) And (Not (IterX <= ConstantTable.ci(320))) = CBool(ConstantTable.ce(1)) Then IterX = ConstantTable.ci(315)
                If IterX > ConstantTable.ci(317) And (Not (IterX <= ConstantTable.ci(321))) = CBool(ConstantTable.ce(1)) Then IterX = ConstantTable.ci(317)
                If FC.isNyeInsertHtF <> CBool(ConstantTable.ce(1)) Then
                    .NyeInsertHtIn = ConstantTable.ci(312)
                    If IterX > ConstantTable.ci(319) Then .NyeInsertHtIn = ConstantTable.ci(314)
                    If IterX > ConstantTable.ci(320) Then .NyeInsertHtIn = ConstantTable.ci(316)
                    If IterX > ConstantTable.ci(321) Then .NyeInsertHtIn = ConstantTable.ci(318)
                End If
                FaceHolesCalc = IterX * FC.NyeInsertFaceLgtFt
                .NyeFaceHoles = Fix(FaceHolesCalc + ConstantTable.ci(49))
                Ratio = .NyeFaceHoles / FC.NyeInsertFaceLgtFt
                ' If that rounding lifts holes per foot above a threshold that IterX itself was
                ' below, face holes are rounded again with the offset ConstantTable.ci(6) instead
                ' of ci(49).
                If IterX < ConstantTable.ci(313) And Ratio > ConstantTable.ci(313) Or IterX < ConstantTable.ci(315) And Ratio > ConstantTable.ci(315) Or IterX < ConstantTable.ci(317) And Ratio > ConstantTable.ci(317) Then .NyeFaceHoles = Fix(FaceHolesCalc + ConstantTable.ci(6))
                Ratio = FC.NyeFaceHoleDiaIn / FC.NyeBtmHoleDiaIn
                ' Unless fixed, bottom holes are rounded from the unrounded estimate
                ' FaceHolesCalc, not from the rounded face count.
                If Not BtmHolesFixed Then .NyeBtmHoles = Fix(ConstantTable.ci(310) * FaceHolesCalc * Ratio * Ratio + ConstantTable.ci(49))
            Else
                ' When holes are not being sized, the search result is the balance flow itself.
                .pctNyeBalFlow = IterX
                .NyeBtmHoles = BtmHoles
            End If
            ' The height over the inlet weir is a power law in liquid flow per foot of downcomer
            ' chord. Back pressure is the larger of insert height plus that height, or outlet
            ' crest plus weir height, less the insert height. For example, a 2 in insert with 0.5
            ' in over the inlet weir, against a 1 in crest on a 2 in weir, gives max(2.5, 3) - 2 =
            ' 1 in.
            Ratio = ConstantTable.ci(82) * (Tray.LiqRateGPM * .rtLiqFlow / FC.DcmInBtmEfChordLgtFt / ConstantTable.ci(80)) ^ ConstantTable.ci(83)
            .HtOverInlWeirIn = Ratio
            IterX = .NyeInsertHtIn + Ratio
            CrestHt = ConstantTable.ci(35) * wPnlRes.LoadInWeirWithoutBypass ^ ConstantTable.ci(83)
            If IterX < CrestHt + FC.WeirHtIn Then IterX = CrestHt + FC.WeirHtIn
            IterX -= .NyeInsertHtIn
            .NyeWeirInsBackPresIn = IterX
            ' The gap is clearance minus back pressure, and the height check compares insert
            ' height with weir height plus crest.
            .NyeInsGapOverCrestIn = FC.ClearanceIn - IterX
            If .NyeInsertHtIn > FC.WeirHtIn + CrestHt Then
                .isNyeInsertHtOK = CBool(ConstantTable.ce(1))
            Else
                .isNyeInsertHtOK = CBool(ConstantTable.ce(9))
            End If
            ' Mass rate is vapour density times volumetric rate, and each velocity-head term is
            ' velocity squared times vapour over liquid density.
            .NyeInsVapRateLbS = Tray.VapDensLbFt3 * .NyeInsVapRateCFS
            .NyeFaceVapVelFpS = FaceVelFtS
            .NyeBtmVapVelFpS = BtmVelFtS
            .NyeFaceVH2DVLFpS = FaceVelFtS * FaceVelFtS * Tray.VapDensLbFt3 / Tray.LiqDensLbFt3
            .NyeBtmVH2DVLFpS = BtmVelFtS * BtmVelFtS * Tray.VapDensLbFt3 / Tray.LiqDensLbFt3
            ' These two writes change the panel object FC itself, so later calculations on the
            ' same panel see the computed face holes per foot and insert height.
            FC.FaceUnitHolesFt = .NyeFaceHoles / FC.NyeInsertFaceLgtFt
            FC.NyeInsertHtIn = .NyeInsertHtIn
        End With
    End Sub

End Class
End Namespace
