' Sizes downcomer clearances and weir lengths for a tray whose layout is chosen by _trayType, then
' reruns the tray calculation. EstimateClearance and EstimateClearanceObdeFen work out one
' clearance from the liquid load on each outlet weir through ClearanceCalc. They write the largest
' result to every downcomer the layout uses. EstimateWeirs works only on types 3, 4 and 6: it
' clears weir and chord settings and rebuilds the geometry with TrayGeomCalc(0). It then sets the
' top weir lengths in proportion to each panel's open area or unit count and runs TrayGeomCalc(1).
' Last, it shortens the effective bottom chords to match escape areas and clamps each one to a
' floor before the optional Recalculate.
Imports KGTrayCalcDcm47
Imports KGTrayCalcPDrop47
Imports KGTrayCalcUF47
Imports KGTrayCalcFlood47
Imports KGTrayCalcWeepage47
Imports KGTrayObjects47
Imports KGDefinitions47
Imports KGUnitConversion47

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

    'Save HydrCalcNeed, Panel Lgth, # Central Dcm , Tower Type

#Region "Base Tray Specific Info, Method"
    ''' <summary>
    ''' Finds one clearance that satisfies every outlet weir of the current tray type, using
    ''' LiqRateGPM shared out between the panels, and then recalculates the tray with it.
    ''' </summary>
    Public Sub EstimateClearance(ByVal LiqRateGPM As Double, ByVal isOverride As Boolean)
        Dim ClearanceMax2, ClearanceMax, ClearanceTemp, WeirFlowRateGPM, ClearanceZeroWeir As Double
        ' The later tests override the earlier ones, so spacing decides the zero-weir height: 17
        ' in gives 0.015, 19 in gives 0.01, 22 in gives 0.0067, and 24 in or more keeps 0.02.
        ClearanceZeroWeir = 0.02 'set min weir ht for zero weir calc to 0.02M
        If SpacingAboveIn < 24 Then ClearanceZeroWeir = 0.0067
        If SpacingAboveIn < 20 Then ClearanceZeroWeir = 0.01
        If SpacingAboveIn < 18 Then ClearanceZeroWeir = 0.015

        ' The height is scaled by _unitConverter.MtoInCFac before it is passed to SetZeroWeirHtM;
        ' the ObdeFen variant below stores the unscaled figure.
        ClearanceZeroWeir = _unitConverter.MtoInCFac * ClearanceZeroWeir

        ' The override resets the weir-height and clearance flags on the centre downcomer, on
        ' CenterDowncomer2 when isCenterDcm() holds, and on the side pair for types above 2; type
        ' 6 resets its extra pair inside its own case whether or not isOverride is set.
        If isOverride Then
            CenterDowncomer.isWeirHtF = False
            CenterDowncomer.isClearanceF = False
            If isCenterDcm() Then
                CenterDowncomer2.isWeirHtF = False
                CenterDowncomer2.isClearanceF = False
            End If
            If _trayType > 2 Then
                Downcomer.isWeirHtF = False
                Downcomer.isClearanceF = False
                SecondaryDowncomer.isWeirHtF = False
                SecondaryDowncomer.isClearanceF = False
            End If
        End If

        ' The first centre downcomer gets the zero-weir height for every tray type; each case
        ' below adds the other downcomers it uses.
        CenterDowncomer.SetZeroWeirHtM = ClearanceZeroWeir

        ' In each case every weir is checked with its own share of liquid, and ClearanceMax keeps
        ' the largest demand. All downcomers of the layout then get that same clearance, so none
        ' is sized below the worst weir.
        Select Case _trayType
            Case 1
                'check to leave 1.5 In. clearance
                ClearanceMax = ClearanceCalc(CenterDowncomer.WeirHtIn, LiqRateGPM, CenterDowncomer.TopWeirLgtFt)

            Case 2
                CenterDowncomer2.SetZeroWeirHtM = ClearanceZeroWeir

                ' The two centre weirs each take half the liquid, so 400 GPM is checked as 200 GPM
                ' on each weir.
                WeirFlowRateGPM = LiqRateGPM * 0.5                    'changed to 0.5 from 0.7 for Dual Pass with bubble facilitators

                ClearanceMax = ClearanceCalc(CenterDowncomer.WeirHtIn, WeirFlowRateGPM, CenterDowncomer.TopWeirLgtFt)
                ClearanceMax2 = ClearanceCalc(CenterDowncomer2.WeirHtIn, WeirFlowRateGPM, CenterDowncomer2.TopWeirLgtFt)
                ' Only the larger of the two demands is kept, so both downcomers share one
                ' clearance.
                If ClearanceMax < ClearanceMax2 Then ClearanceMax = ClearanceMax2
                CenterDowncomer2.SetClearance = ClearanceMax * _unitConverter.MtoInCFac

            Case 3
                Downcomer.SetZeroWeirHtM = ClearanceZeroWeir
                SecondaryDowncomer.SetZeroWeirHtM = ClearanceZeroWeir

                ' Each panel's weir gets the fraction of the liquid given by that panel's
                ' rtActiveArea. With 1000 GPM and a ratio of 0.3, the weir is checked at 300 GPM.
                WeirFlowRateGPM = LiqRateGPM * FirstPanel.rtActiveArea
                ClearanceMax = ClearanceCalc(CenterDowncomer.WeirHtIn, WeirFlowRateGPM, CenterDowncomer.TopWeirLgtFt)

                WeirFlowRateGPM = LiqRateGPM * ThirdPanel.rtActiveArea
                ' The third panel is checked with Downcomer's weir height over
                ' SecondaryDowncomer's top weir length.
                ClearanceMax2 = ClearanceCalc(Downcomer.WeirHtIn, WeirFlowRateGPM, SecondaryDowncomer.TopWeirLgtFt)

                If ClearanceMax < ClearanceMax2 Then ClearanceMax = ClearanceMax2

                WeirFlowRateGPM = LiqRateGPM * SecondPanel.rtActiveArea
                ClearanceTemp = ClearanceCalc(Downcomer.WeirHtIn, WeirFlowRateGPM, Downcomer.TopWeirLgtFt)

                If ClearanceMax < ClearanceTemp Then ClearanceMax = ClearanceTemp

                ' Side and secondary downcomers get the result here; the centre downcomer is set
                ' after the Select.
                Downcomer.SetClearance = ClearanceMax * _unitConverter.MtoInCFac
                SecondaryDowncomer.SetClearance = ClearanceMax * _unitConverter.MtoInCFac
            Case 4
                CenterDowncomer2.SetZeroWeirHtM = ClearanceZeroWeir

                Downcomer.SetZeroWeirHtM = ClearanceZeroWeir
                SecondaryDowncomer.SetZeroWeirHtM = ClearanceZeroWeir

                WeirFlowRateGPM = LiqRateGPM * FirstPanel.rtActiveArea
                ClearanceMax = ClearanceCalc(CenterDowncomer.WeirHtIn, WeirFlowRateGPM, CenterDowncomer.TopWeirLgtFt)

                WeirFlowRateGPM = LiqRateGPM * SecondPanel.rtActiveArea
                ClearanceTemp = ClearanceCalc(CenterDowncomer2.WeirHtIn, WeirFlowRateGPM, CenterDowncomer2.TopWeirLgtFt)

                If ClearanceMax < ClearanceTemp Then ClearanceMax = ClearanceTemp

                WeirFlowRateGPM = LiqRateGPM * ThirdPanel.rtActiveArea
                ClearanceTemp = ClearanceCalc(Downcomer.WeirHtIn, WeirFlowRateGPM, SecondaryDowncomer.TopWeirLgtFt)

                If ClearanceMax < ClearanceTemp Then ClearanceMax = ClearanceTemp

                WeirFlowRateGPM = LiqRateGPM * FourthPanel.rtActiveArea
                ClearanceTemp = ClearanceCalc(Downcomer.WeirHtIn, WeirFlowRateGPM, Downcomer.TopWeirLgtFt)

                If ClearanceMax < ClearanceTemp Then ClearanceMax = ClearanceTemp

                CenterDowncomer2.SetClearance = ClearanceMax * _unitConverter.MtoInCFac
                Downcomer.SetClearance = ClearanceMax * _unitConverter.MtoInCFac
                SecondaryDowncomer.SetClearance = ClearanceMax * _unitConverter.MtoInCFac

            Case 6
                ' Type 6 always resets the flags on its left and fourth downcomers, even when
                ' isOverride is False.
                LeftDowncomer.isWeirHtF = False
                LeftDowncomer.isClearanceF = False
                FourthDowncomer.isWeirHtF = False
                FourthDowncomer.isClearanceF = False

                CenterDowncomer2.SetZeroWeirHtM = ClearanceZeroWeir
                LeftDowncomer.SetZeroWeirHtM = ClearanceZeroWeir
                FourthDowncomer.SetZeroWeirHtM = ClearanceZeroWeir
                Downcomer.SetZeroWeirHtM = ClearanceZeroWeir
                SecondaryDowncomer.SetZeroWeirHtM = ClearanceZeroWeir

                WeirFlowRateGPM = LiqRateGPM * FirstPanel.rtActiveArea
                ClearanceMax = ClearanceCalc(CenterDowncomer.WeirHtIn, WeirFlowRateGPM, CenterDowncomer.TopWeirLgtFt)

                WeirFlowRateGPM = LiqRateGPM * SixthPanel.rtActiveArea
                ClearanceTemp = ClearanceCalc(CenterDowncomer2.WeirHtIn, WeirFlowRateGPM, CenterDowncomer2.TopWeirLgtFt)

                If ClearanceMax < ClearanceTemp Then ClearanceMax = ClearanceTemp

                WeirFlowRateGPM = LiqRateGPM * ThirdPanel.rtActiveArea
                ClearanceTemp = ClearanceCalc(Downcomer.WeirHtIn, WeirFlowRateGPM, SecondaryDowncomer.TopWeirLgtFt)

                If ClearanceMax < ClearanceTemp Then ClearanceMax = ClearanceTemp

                WeirFlowRateGPM = LiqRateGPM * SecondPanel.rtActiveArea
                ClearanceTemp = ClearanceCalc(Downcomer.WeirHtIn, WeirFlowRateGPM, Downcomer.TopWeirLgtFt)

                If ClearanceMax < ClearanceTemp Then ClearanceMax = ClearanceTemp

                ' These values hold only the maximum of the first four weirs. They are written
                ' again after the fourth- and fifth-panel checks, and the later values are the
                ' ones that stay.
                CenterDowncomer2.SetClearance = ClearanceMax * _unitConverter.MtoInCFac
                Downcomer.SetClearance = ClearanceMax * _unitConverter.MtoInCFac
                SecondaryDowncomer.SetClearance = ClearanceMax * _unitConverter.MtoInCFac

                WeirFlowRateGPM = LiqRateGPM * FourthPanel.rtActiveArea
                ClearanceTemp = ClearanceCalc(LeftDowncomer.WeirHtIn, WeirFlowRateGPM, FourthDowncomer.TopWeirLgtFt)

                If ClearanceMax < ClearanceTemp Then ClearanceMax = ClearanceTemp

                WeirFlowRateGPM = LiqRateGPM * FifthPanel.rtActiveArea
                ClearanceTemp = ClearanceCalc(LeftDowncomer.WeirHtIn, WeirFlowRateGPM, LeftDowncomer.TopWeirLgtFt)

                If ClearanceMax < ClearanceTemp Then ClearanceMax = ClearanceTemp

                CenterDowncomer2.SetClearance = ClearanceMax * _unitConverter.MtoInCFac
                Downcomer.SetClearance = ClearanceMax * _unitConverter.MtoInCFac
                SecondaryDowncomer.SetClearance = ClearanceMax * _unitConverter.MtoInCFac
                LeftDowncomer.SetClearance = ClearanceMax * _unitConverter.MtoInCFac
                FourthDowncomer.SetClearance = ClearanceMax * _unitConverter.MtoInCFac
        End Select

        ' An unlisted tray type, such as 5, never sets ClearanceMax, so the centre downcomer
        ' receives zero here.
        CenterDowncomer.SetClearance = ClearanceMax * _unitConverter.MtoInCFac
        ' The tray is recomputed with the new clearances and zero-weir heights.
        Recalculate(1, False, False)

    End Sub

    ''' <summary>
    ''' This is the same estimate as EstimateClearance, with three differences. Spacing comes from
    ''' SpacingIn, zero-weir heights (in metres) and the clearances are written straight to WeirHtM
    ''' and ClearanceM, so the standard values of the geometry that follows keep them, and only
    ''' types 1 to 4 are handled; any other type leaves ClearanceMax at 0.
    ''' </summary>
    Public Sub EstimateClearanceObdeFen(ByVal LiqRateGPM As Double, ByVal SpacingIn As Double, ByVal isOverride As Boolean)
        Dim ClearanceMax2, ClearanceMax, ClearanceTemp, WeirFlowRateGPM As Double
        Dim ClearanceZeroWeirBoxed As Double
        ' The spacing comes from the SpacingIn argument rather than SpacingAboveIn, and the same
        ' cascade applies: 19 in gives 0.01.
        ClearanceZeroWeirBoxed = 0.02 'set min weir ht for zero weir calc to 0.02M
        If SpacingIn < 24 Then ClearanceZeroWeirBoxed = 0.0067
        If SpacingIn < 20 Then ClearanceZeroWeirBoxed = 0.01
        If SpacingIn < 18 Then ClearanceZeroWeirBoxed = 0.015

        CenterDowncomer.WeirHtM = ClearanceZeroWeirBoxed

        Select Case _trayType
            Case 1
                'check to leave 1.5 In. clearance
                ClearanceMax = ClearanceCalc(CenterDowncomer.WeirHtIn, LiqRateGPM, CenterDowncomer.TopWeirLgtFt)

            Case 2
                CenterDowncomer2.WeirHtM = ClearanceZeroWeirBoxed

                ' 0.5 is exact in Single, so CSng gives the same half split as in
                ' EstimateClearance.
                WeirFlowRateGPM = LiqRateGPM * CSng(0.5)                    'changed to 0.5 from 0.7 for Dual Pass with bubble facilitators
                ClearanceMax = ClearanceCalc(CenterDowncomer.WeirHtIn, WeirFlowRateGPM, CenterDowncomer.TopWeirLgtFt)

                ClearanceMax2 = ClearanceCalc(CenterDowncomer2.WeirHtIn, WeirFlowRateGPM, CenterDowncomer2.TopWeirLgtFt)
                If ClearanceMax < ClearanceMax2 Then ClearanceMax = ClearanceMax2

                ' The clearance is still multiplied by MtoInCFac, while the weir heights above are
                ' stored unscaled.
                CenterDowncomer2.ClearanceM = ClearanceMax * _unitConverter.MtoInCFac

            Case 3
                Downcomer.WeirHtM = ClearanceZeroWeirBoxed
                SecondaryDowncomer.WeirHtM = ClearanceZeroWeirBoxed

                WeirFlowRateGPM = LiqRateGPM * FirstPanel.rtActiveArea
                ClearanceMax = ClearanceCalc(CenterDowncomer.WeirHtIn, WeirFlowRateGPM, CenterDowncomer.TopWeirLgtFt)     'weir reqt

                WeirFlowRateGPM = LiqRateGPM * ThirdPanel.rtActiveArea
                ClearanceMax2 = ClearanceCalc(Downcomer.WeirHtIn, WeirFlowRateGPM, SecondaryDowncomer.TopWeirLgtFt)    'Seal bar
                If ClearanceMax < ClearanceMax2 Then ClearanceMax = ClearanceMax2

                WeirFlowRateGPM = LiqRateGPM * SecondPanel.rtActiveArea
                ClearanceTemp = ClearanceCalc(Downcomer.WeirHtIn, WeirFlowRateGPM, Downcomer.TopWeirLgtFt)
                If ClearanceMax < ClearanceTemp Then ClearanceMax = ClearanceTemp

                Downcomer.ClearanceM = ClearanceMax * _unitConverter.MtoInCFac
                SecondaryDowncomer.ClearanceM = ClearanceMax * _unitConverter.MtoInCFac

            Case 4
                CenterDowncomer2.WeirHtM = ClearanceZeroWeirBoxed
                Downcomer.WeirHtM = ClearanceZeroWeirBoxed
                SecondaryDowncomer.WeirHtM = ClearanceZeroWeirBoxed

                WeirFlowRateGPM = LiqRateGPM * FirstPanel.rtActiveArea
                ClearanceMax = ClearanceCalc(CenterDowncomer.WeirHtIn, WeirFlowRateGPM, CenterDowncomer.TopWeirLgtFt)

                WeirFlowRateGPM = LiqRateGPM * SecondPanel.rtActiveArea
                ClearanceTemp = ClearanceCalc(CenterDowncomer2.WeirHtIn, WeirFlowRateGPM, CenterDowncomer2.TopWeirLgtFt)
                If ClearanceMax < ClearanceTemp Then ClearanceMax = ClearanceTemp

                WeirFlowRateGPM = LiqRateGPM * ThirdPanel.rtActiveArea
                ClearanceTemp = ClearanceCalc(Downcomer.WeirHtIn, WeirFlowRateGPM, SecondaryDowncomer.TopWeirLgtFt)

                If ClearanceMax < ClearanceTemp Then ClearanceMax = ClearanceTemp

                WeirFlowRateGPM = LiqRateGPM * FourthPanel.rtActiveArea
                ClearanceTemp = ClearanceCalc(Downcomer.WeirHtIn, WeirFlowRateGPM, Downcomer.TopWeirLgtFt)
                If ClearanceMax < ClearanceTemp Then ClearanceMax = ClearanceTemp

                CenterDowncomer2.ClearanceM = ClearanceMax * _unitConverter.MtoInCFac
                Downcomer.ClearanceM = ClearanceMax * _unitConverter.MtoInCFac
                SecondaryDowncomer.ClearanceM = ClearanceMax * _unitConverter.MtoInCFac
        End Select

        ' The centre downcomer gets the result for every type; any type not listed leaves it at
        ' zero.
        CenterDowncomer.ClearanceM = ClearanceMax * _unitConverter.MtoInCFac
        ' The same recalculation as EstimateClearance, run with the directly stored values.
        Recalculate(1, False, False)

    End Sub

    ''' <summary>
    ''' Rebuilds the top weir lengths and the effective bottom chord lengths of multi-downcomer
    ''' trays so each weir carries load in proportion to its panel. The hydraulics run again only
    ''' when isHydrCalcNeed is set.
    ''' </summary>
    Public Sub EstimateWeirs(Optional ByVal isHydrCalcNeed As Boolean = True, _
            Optional ByVal isMessage As Boolean = False, Optional ByVal isUnitsSet As Boolean = False)

        ' Types 1 and 2 have no side downcomers to balance, so the method leaves them unchanged.
        If _trayType < 3 Then Exit Sub

        ' Blocking percentages, set weir lengths, metric weir lengths and effective bottom chords
        ' are zeroed on all six downcomers. TrayGeomCalc then starts from full-chord geometry
        ' instead of earlier results.
        CenterDowncomer.PctBlTopWeirSet = CSng(0.0)
        CenterDowncomer2.PctBlTopWeirSet = CSng(0.0)
        Downcomer.PctBlTopWeirSet = CSng(0.0)
        SecondaryDowncomer.PctBlTopWeirSet = CSng(0.0)
        LeftDowncomer.PctBlTopWeirSet = CSng(0.0)
        FourthDowncomer.PctBlTopWeirSet = CSng(0.0)
        CenterDowncomer.PctBlBtmChordSet = CSng(0.0)
        CenterDowncomer2.PctBlBtmChordSet = CSng(0.0)
        Downcomer.PctBlBtmChordSet = CSng(0.0)
        SecondaryDowncomer.PctBlBtmChordSet = CSng(0.0)
        LeftDowncomer.PctBlBtmChordSet = CSng(0.0)
        FourthDowncomer.PctBlBtmChordSet = CSng(0.0)
        CenterDowncomer.SetTopWeirLgt = CSng(0.0)
        CenterDowncomer2.SetTopWeirLgt = CSng(0.0)
        Downcomer.SetTopWeirLgt = CSng(0.0)
        SecondaryDowncomer.SetTopWeirLgt = CSng(0.0)
        LeftDowncomer.SetTopWeirLgt = CSng(0.0)
        FourthDowncomer.SetTopWeirLgt = CSng(0.0)
        CenterDowncomer.TopWeirLgtM = CSng(0.0)
        CenterDowncomer2.TopWeirLgtM = CSng(0.0)
        Downcomer.TopWeirLgtM = CSng(0.0)
        SecondaryDowncomer.TopWeirLgtM = CSng(0.0)
        LeftDowncomer.TopWeirLgtM = CSng(0.0)
        FourthDowncomer.TopWeirLgtM = CSng(0.0)
        CenterDowncomer.BtmEfChordLgtM = CSng(0.0)
        CenterDowncomer2.BtmEfChordLgtM = CSng(0.0)
        Downcomer.BtmEfChordLgtM = CSng(0.0)
        SecondaryDowncomer.BtmEfChordLgtM = CSng(0.0)
        LeftDowncomer.BtmEfChordLgtM = CSng(0.0)
        FourthDowncomer.BtmEfChordLgtM = CSng(0.0)

        ' The flags ask for geometry only; the hydraulic pass waits until the lengths are final.
        _calculationNeeded = False
        _geomNeed = True

        ' Pass 0 fills TopWeirLgt, TopChordLgt and the panel areas that the ratios below read.
        TrayGeomCalc(0, True, isUnitsSet)

        Dim dOAPanel1, dOAPanel2, dOAPanel3, dOAPanel4, dOAPanel5, dOAPanel6 As Double
        ' For these flagged tray kinds each panel is weighted by its open area; otherwise its unit
        ' count is used.
        If isSFrType3or4Trays Or isSFTraysWithMFOr3T Then
            dOAPanel1 = FirstPanel.OpenAreaSqFt 'Gross Active Area for Type 3,4
            dOAPanel2 = SecondPanel.OpenAreaSqFt
            dOAPanel3 = ThirdPanel.OpenAreaSqFt
            dOAPanel4 = FourthPanel.OpenAreaSqFt
            dOAPanel5 = FifthPanel.OpenAreaSqFt
            dOAPanel6 = SixthPanel.OpenAreaSqFt
        Else
            dOAPanel1 = FirstPanel.Units
            dOAPanel2 = SecondPanel.Units
            dOAPanel3 = ThirdPanel.Units
            dOAPanel4 = FourthPanel.Units
            dOAPanel5 = FifthPanel.Units
            dOAPanel6 = SixthPanel.Units
        End If

        Dim WPn As Double
        Dim isUpstrWPn, isBoxCrv As Boolean
        Dim dOAP11, dOAP22 As Double

        Select Case _trayType
            Case 3
                ' If any panel weight is zero, all weights switch to gross active area so the
                ' ratios below do not divide by zero.
                If dOAPanel1 = 0 Or dOAPanel2 = 0 Or dOAPanel3 = 0 Then
                    dOAPanel1 = FirstPanel.GrossActiveArea
                    dOAPanel2 = SecondPanel.GrossActiveArea
                    dOAPanel3 = ThirdPanel.GrossActiveArea
                End If

                With Downcomer
                    ' WPn ends as the largest weight per unit of weir length, and dividing each
                    ' weight by it leaves that weir unchanged and shortens the others. Weights 10,
                    ' 12 and 10 over weirs 5, 4 and 5 give ratios 2, 3 and 2, so WPn is 3 and the
                    ' weirs become 3.33, 4 and 3.33.
                    WPn = dOAPanel1 / CenterDowncomer.TopWeirLgt
                    If WPn < (dOAPanel2 / .TopWeirLgt) Then WPn = dOAPanel2 / .TopWeirLgt
                    If WPn < (dOAPanel3 / SecondaryDowncomer.TopWeirLgt) Then WPn = dOAPanel3 / SecondaryDowncomer.TopWeirLgt
                    CenterDowncomer.TopWeirLgt = dOAPanel1 / WPn
                    .TopWeirLgt = dOAPanel2 / WPn
                    SecondaryDowncomer.TopWeirLgt = dOAPanel3 / WPn
                End With

            Case 4
                If dOAPanel1 = 0 Or dOAPanel2 = 0 Or dOAPanel3 = 0 Or dOAPanel4 = 0 Then
                    dOAPanel1 = FirstPanel.GrossActiveArea
                    dOAPanel2 = SecondPanel.GrossActiveArea
                    dOAPanel3 = ThirdPanel.GrossActiveArea
                    dOAPanel4 = FourthPanel.GrossActiveArea
                End If
                isBoxCrv = isDowncomerBoxCircular()

                If isUnitsF Then
                    isUpstrWPn = True
                Else
                    isUpstrWPn = False
                End If
                ' dOAP11 is the ratio of panel 1 weight to panel 2 weight.
                dOAP11 = dOAPanel1 / dOAPanel2
                With CenterDowncomer2
                    ' CenterDowncomer2's weir is made proportional to its panel. With weights 10
                    ' and 12 and a centre weir of 5, it becomes 6. Downcomer is scaled from
                    ' SecondaryDowncomer the same way.
                    .TopWeirLgt = CenterDowncomer.TopWeirLgt / dOAP11
                    If .TopWeirLgt > .TopChordLgt Then
                        .TopWeirLgt = CSng(0.0)
                        CenterDowncomer.TopWeirLgt = .TopWeirLgt * dOAP11
                    End If
                End With
                With Downcomer
                    .TopWeirLgt = SecondaryDowncomer.TopWeirLgt / dOAP11
                    If .TopWeirLgt > .TopChordLgt Then
                        .TopWeirLgt = CSng(0.0)
                        SecondaryDowncomer.TopWeirLgt = .TopWeirLgt * dOAP11
                    End If
                End With


            Case 6
                If dOAPanel1 = 0 Or dOAPanel2 = 0 Or dOAPanel3 = 0 Or dOAPanel4 = 0 Or _
                    dOAPanel5 = 0 Or dOAPanel6 = 0 Then
                    dOAPanel1 = FirstPanel.GrossActiveArea
                    dOAPanel2 = SecondPanel.GrossActiveArea
                    dOAPanel3 = ThirdPanel.GrossActiveArea
                    dOAPanel4 = FourthPanel.GrossActiveArea
                    dOAPanel5 = FifthPanel.GrossActiveArea
                    dOAPanel6 = SixthPanel.GrossActiveArea
                End If
                isBoxCrv = isDowncomerBoxCircular()

                If isUnitsF Then
                    isUpstrWPn = True
                Else
                    isUpstrWPn = False
                End If
                ' In type 6, SecondaryDowncomer and Downcomer are scaled from the centre weir by
                ' the panel 1 to 2 and panel 1 to 3 ratios. LeftDowncomer is scaled from
                ' FourthDowncomer by the panel 1 to 2 ratio.
                dOAP11 = dOAPanel1 / dOAPanel2
                With SecondaryDowncomer
                    .TopWeirLgt = CenterDowncomer.TopWeirLgt / dOAP11
                    If .TopWeirLgt > .TopChordLgt Then
                        .TopWeirLgt = CSng(0.0)
                        CenterDowncomer.TopWeirLgt = .TopWeirLgt * dOAP11
                    End If
                End With
                With Downcomer
                    .TopWeirLgt = CenterDowncomer.TopWeirLgt / (dOAPanel1 / dOAPanel3)
                    If .TopWeirLgt > .TopChordLgt Then
                        .TopWeirLgt = CSng(0.0)
                        CenterDowncomer.TopWeirLgt = .TopWeirLgt * (dOAPanel1 / dOAPanel3)
                    End If
                End With
                With LeftDowncomer
                    .TopWeirLgt = FourthDowncomer.TopWeirLgt / dOAP11
                    If .TopWeirLgt > .TopChordLgt Then
                        .TopWeirLgt = CSng(0.0)
                        FourthDowncomer.TopWeirLgt = .TopWeirLgt * dOAP11
                    End If
                End With
                With CenterDowncomer2
                    ' CenterDowncomer2 follows LeftDowncomer by the panel 2 to 3 ratio.
                    dOAP22 = dOAPanel2 / dOAPanel3
                    .TopWeirLgt = LeftDowncomer.TopWeirLgt / dOAP22
                    If .TopWeirLgt > .TopChordLgt Then
                        ' rTemp is how far the length overshoots the top chord. The left and
                        ' fourth weirs are divided by it, so 1.2 times the chord shortens both by
                        ' that factor.
                        Dim rTemp As Double
                        rTemp = .TopWeirLgt / .TopChordLgt
                        .TopWeirLgt = CSng(0.0)
                        LeftDowncomer.TopWeirLgt = LeftDowncomer.TopWeirLgt / rTemp
                        FourthDowncomer.TopWeirLgt = FourthDowncomer.TopWeirLgt / rTemp
                    End If
                End With

        End Select

        ' The second geometry pass applies the new weir lengths before the escape areas are read.
        _geomNeed = True
        _calculationNeeded = False
        TrayGeomCalc(1, True, isUnitsSet)

        Dim dAPdarea2, dAPnOveride, dAPnOveride2 As Double
        Dim dAPareaP, dAPunits As Double

        ' Type 6 balances two pairs, left with fourth and Downcomer with SecondaryDowncomer; the
        ' other types balance only the second pair.
        If _trayType = 6 Then
            'First pass
            With LeftDowncomer
                If CenterDowncomer.isSFTraysWithMF Then 'if NonUsableArea = actual Escape Area for the MF trays
                    ' For MF trays the balance uses the ratio of the two FWClearanceM values
                    ' instead of escape areas.
                    dAPdarea2 = FourthDowncomer.FWClearanceM / .FWClearanceM

                    ' Above 1.5 this downcomer's chord is divided by the ratio; otherwise the
                    ' partner's chord is multiplied by it.
                    If dAPdarea2 > 1.5 Then
                        If .isNoBoxx Then
                            dAPnOveride = .BtmChordLgtIn
                        Else
                            dAPnOveride = .BoxLgtM / _unitConverter.MtoInCFac
                        End If
                        dAPnOveride2 = dAPnOveride / dAPdarea2
                        ' The shorter chord is applied only when it cuts more than 0.75 off the
                        ' chord. A 30 in chord with a ratio of 2 gives 15, so it is applied. A
                        ' ratio of 1.2 gives 36, so nothing changes.
                        If dAPnOveride2 < dAPnOveride - 0.75 Then .BtmEfChordLgt = dAPnOveride2 * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor 'move
                    Else
                        If .isNoBoxx Then
                            dAPnOveride = FourthDowncomer.BtmChordLgtIn
                        Else
                            dAPnOveride = FourthDowncomer.BoxLgtM / _unitConverter.MtoInCFac
                        End If
                        dAPnOveride2 = dAPnOveride * dAPdarea2
                        If dAPnOveride2 < dAPnOveride - 0.75 Then FourthDowncomer.BtmEfChordLgt = dAPnOveride2 * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor 'move
                    End If
                Else
                    ' Without a positive escape area on this downcomer, no ratio is formed and
                    ' both chords stay as they are.
                    If .EscAreaSqFt > 0 Then
                        dAPdarea2 = FourthDowncomer.EscAreaSqFt / .EscAreaSqFt
                        ' The downcomer whose escape area is too large for its panel ratio is cut
                        ' back. Its target area is the partner's area scaled by the panel ratio.
                        If dAPdarea2 > dOAP11 Then
                            dAPareaP = .EscAreaSqFt * dOAP11
                            If .isNoBoxx Then
                                ' The chord length comes from No_Shape times the target area,
                                ' divided by the reference clearance for a downcomer with no box,
                                ' or by NetSlotLength for one with a box.
                                dAPnOveride = (No_Shape * dAPareaP) / FourthDowncomer.RefClearanceIn
                            Else
                                dAPnOveride = (No_Shape * dAPareaP) / (NetSlotLength(FirstPanel.intBubblePromotersType = 0, FourthDowncomer.InlWeirHtIn, FourthDowncomer.ClearanceIn))    'adjust weir clearance
                            End If
                            ' Chord lengths are converted with MtoInCFac over
                            ' LengthConversionFactor before being stored in BtmEfChordLgt.
                            FourthDowncomer.BtmEfChordLgt = dAPnOveride * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor
                        Else
                            dAPareaP = FourthDowncomer.EscAreaSqFt / dOAP11
                            If .isNoBoxx Then
                                dAPnOveride = (No_Shape * dAPareaP) / .RefClearanceIn
                            Else
                                'Added 2010-09-20 
                                dAPnOveride = (No_Shape * dAPareaP) / _
                                        (NetSlotLength(SecondPanel.intBubblePromotersType = 0, .InlWeirHtIn, .ClearanceIn)) _
                                            - 0.01 * .BtmWdtIn
                            End If
                            ' The box branch also subtracts 0.01 of the bottom width from the
                            ' length.
                            .BtmEfChordLgt = dAPnOveride * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor
                        End If
                    End If
                End If
            End With

            'Second pass
            With Downcomer
                ' The second pass repeats the first for Downcomer and SecondaryDowncomer, using
                ' the same 1.5 ratio split and the same 0.75 margin.
                If CenterDowncomer.isSFTraysWithMF Then 'if NonUsableArea = actual Escape Area for the MF trays
                    dAPdarea2 = SecondaryDowncomer.FWClearanceM / .FWClearanceM
                    If dAPdarea2 > 1.5 Then
                        If .isNoBoxx Then
                            dAPnOveride = .BtmChordLgtIn
                        Else
                            dAPnOveride = .BoxLgtM / _unitConverter.MtoInCFac
                        End If
                        dAPnOveride2 = dAPnOveride / dAPdarea2
                        If dAPnOveride2 < dAPnOveride - 0.75 Then .BtmEfChordLgt = dAPnOveride2 * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor 'move
                    Else
                        If .isNoBoxx Then
                            dAPnOveride = SecondaryDowncomer.BtmChordLgtIn
                        Else : dAPnOveride = SecondaryDowncomer.BoxLgtM / _unitConverter.MtoInCFac
                        End If
                        dAPnOveride2 = dAPnOveride * dAPdarea2
                        If dAPnOveride2 < dAPnOveride - 0.75 Then SecondaryDowncomer.BtmEfChordLgt = dAPnOveride2 * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor 'move
                    End If
                Else
                    ' Here the panel ratio is panel 2 over panel 3, while the first pass used
                    ' dOAP11.
                    dAPunits = dOAPanel2 / dOAPanel3
                    If .EscAreaSqFt > 0 Then
                        dAPdarea2 = SecondaryDowncomer.EscAreaSqFt / .EscAreaSqFt

                        If dAPdarea2 > dAPunits Then
                            dAPareaP = .EscAreaSqFt * dAPunits
                            If .isNoBoxx Then
                                dAPnOveride = (No_Shape * dAPareaP) / SecondaryDowncomer.RefClearanceIn
                            Else
                                dAPnOveride = (No_Shape * dAPareaP) / (NetSlotLength(FifthPanel.intBubblePromotersType = 0, SecondaryDowncomer.InlWeirHtIn, SecondaryDowncomer.ClearanceIn))    'adjust weir clearance
                            End If
                            SecondaryDowncomer.BtmEfChordLgt = dAPnOveride * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor
                        Else
                            dAPareaP = SecondaryDowncomer.EscAreaSqFt / dAPunits
                            If .isNoBoxx Then
                                dAPnOveride = (No_Shape * dAPareaP) / .RefClearanceIn
                            Else
                                dAPnOveride = (No_Shape * dAPareaP) / (NetSlotLength(SixthPanel.intBubblePromotersType = 0, .InlWeirHtIn, .ClearanceIn)) _
                                         - 0.01 * .BtmWdtIn
                            End If

                            .BtmEfChordLgt = dAPnOveride * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor
                        End If
                    End If
                End If
            End With

        Else
            ' Types 3 and 4 use the same MF rule, applied directly to the bottom chord lengths.
            If CenterDowncomer.isSFTraysWithMF Then 'if NonUsableArea = actual Escape Area for the MF trays
                dAPdarea2 = SecondaryDowncomer.FWClearanceM / Downcomer.FWClearanceM
                If dAPdarea2 > 1.5 Then
                    dAPnOveride = Downcomer.BtmChordLgtIn / dAPdarea2
                    If dAPnOveride < Downcomer.BtmChordLgtIn - 0.75 Then Downcomer.BtmEfChordLgt = dAPnOveride * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor 'move
                Else
                    dAPnOveride = SecondaryDowncomer.BtmChordLgtIn * dAPdarea2
                    If dAPnOveride < SecondaryDowncomer.BtmChordLgtIn - 0.75 Then SecondaryDowncomer.BtmEfChordLgt = dAPnOveride * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor 'move
                End If
            Else
                ' dAPdarea2 becomes the larger of the two panel-weight-to-escape-area ratios. If
                ' SecondaryDowncomer has no escape area, it defaults to 1.5.
                If SecondaryDowncomer.EscAreaSqFt > 0 Then
                    dAPdarea2 = dOAPanel1 / SecondaryDowncomer.EscAreaSqFt
                    If dAPdarea2 < dOAPanel2 / Downcomer.EscAreaSqFt Then dAPdarea2 = dOAPanel2 / Downcomer.EscAreaSqFt
                Else
                    dAPdarea2 = 1.5
                End If

                ' Each panel's weight divided by that common ratio gives its target escape area.
                ' No_Shape times the area over RefClearanceIn gives the chord length.
                dAPareaP = dOAPanel1 / dAPdarea2
                dAPnOveride = (No_Shape * dAPareaP) / SecondaryDowncomer.RefClearanceIn
                ' SecondaryDowncomer is shortened whenever the new length is below its chord.
                ' Downcomer needs a margin of more than 0.75.
                If dAPnOveride < SecondaryDowncomer.BtmChordLgtIn Then SecondaryDowncomer.BtmEfChordLgt = dAPnOveride * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor


                dAPareaP = dOAPanel2 / dAPdarea2
                dAPnOveride = (No_Shape * dAPareaP) / Downcomer.RefClearanceIn
                If dAPnOveride < Downcomer.BtmChordLgtIn - 0.75 Then Downcomer.BtmEfChordLgt = dAPnOveride * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor
            End If
        End If

        ' No effective bottom chord may fall below BtmChordLgt × BndryLgtVal / ActvAreaPrctVal;
        ' any shorter value is raised to that floor.
        With SecondaryDowncomer
            If .BtmEfChordLgt < .BtmChordLgt * BndryLgtVal / ActvAreaPrctVal Then
                .BtmEfChordLgt = 0
                .BtmEfChordLgt = .BtmChordLgt * BndryLgtVal / ActvAreaPrctVal
            End If
        End With
        With Downcomer
            If .BtmEfChordLgt < .BtmChordLgt * BndryLgtVal / ActvAreaPrctVal Then
                .BtmEfChordLgt = 0
                .BtmEfChordLgt = .BtmChordLgt * BndryLgtVal / ActvAreaPrctVal
            End If
        End With

        ' Type 6 applies the same floor to its left and fourth downcomers.
        If _trayType = 6 Then
            With FourthDowncomer
                If .BtmEfChordLgt < .BtmChordLgt * BndryLgtVal / ActvAreaPrctVal Then
                    .BtmEfChordLgt = 0
                    .BtmEfChordLgt = .BtmChordLgt * BndryLgtVal / ActvAreaPrctVal
                End If
            End With
            With LeftDowncomer
                If .BtmEfChordLgt < .BtmChordLgt * BndryLgtVal / ActvAreaPrctVal Then
                    .BtmEfChordLgt = 0
                    .BtmEfChordLgt = .BtmChordLgt * BndryLgtVal / ActvAreaPrctVal
                End If
            End With
        End If

        ' Hydraulics are recomputed only on request, with the unit setting passed through, so a
        ' caller can run the estimate on geometry alone.
        If isHydrCalcNeed Then
            _calculationNeeded = isHydrCalcNeed
            Recalculate(1, Convert.ToBoolean(0), isUnitsSet)
        End If

    End Sub
#End Region
End Class
End Namespace
