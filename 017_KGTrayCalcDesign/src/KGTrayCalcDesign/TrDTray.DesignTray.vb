' Rates one tray design zone: it checks that geometry, units and escape areas are ready, copies
' the tray geometry and the zone's scaled vapour and liquid rates into the shared _tray object,
' and works out a flood percentage for the zone. One valve type takes a separator-based branch
' that fills the zone's flood, weep, head, pressure-drop and load figures from _rateCalc at the
' actual activator angle and at two fixed angles. Every other type sets up and updates each panel
' the pass count needs, runs TrayHydrCalc over the zone's six panel records, checks escape areas,
' sums area-weighted results and computes panel loads. A second hydraulic run on EighthZone then
' supplies the downcomer backup values written back to the zone. The order matters throughout,
' because PrepareZone, SetupPanelGeometry, UpdatePanel and the hydraulic calls all read state left
' in _tray and the panel objects by earlier steps.
Option Strict Off
Option Explicit On

Imports System.Math
Imports KGTrayObjects
Imports KGTrayCalcUF47
Imports AlleRio
Imports KGTrayCalcFlood47
Imports KGTrayCalcPDrop47
Imports KGTrayCalcDcm47
Imports KGTrayCalcWeepage47

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

    ''' <summary>
    ''' Fills zone with rating results for one rate case and returns early, leaving zone partly or
    ''' wholly unchanged, whenever a readiness flag is False. The two rate factors multiply the
    ''' zone's vapour and liquid mass rates before they reach _tray, but _activatorAngleOverride can
    ''' replace them with the zone's own min or max percentages. intCalcCase 2 stops after the
    ''' zone's own hydraulics, so no EighthZone backup values are written; blnHydrOption is only
    ''' passed on to TrayHydrCalc.
    ''' </summary>
    Private Sub DesignTray(ByRef zone As TrDZone, ByVal intCalcCase As Short, ByVal blnHydrOption As Boolean, Optional ByVal sngVapRateFactor As Double = 1.0#, Optional ByVal sngLiqRateFactor As Double = 1.0#)
        'Design
        'Perform detailed rating calculations.

        If Not CBool(isGeomNeed) Then Exit Sub

        'Make sure geometry has been set up
        If Not CBool(_calculationValid) Then Exit Sub

        ' The valve type compared with to(34) is the same one that picks the separator branch
        ' further down, so for that type the units and escape area checks are skipped entirely,
        ' and that branch sets _isUnitsOK and _escAreaOkFlag to True itself.
        If Not (intValveTypeNum = [Shared].ConstantTable.[to](34)) Then

            ' The remaining checks run only while _isUnitsOK is True.
            If Not CBool(_isUnitsOK) Then Exit Sub

            ' VB's Not binds tighter than And, so validation runs only when the tray is neither a
            ' baffle tray nor a dualflow tray.
            If Not isBaffleTray And Not isDualflowTray Then

                ' _escAreaOkFlag is read straight after ValidateDesignInputs, so the validation
                ' result decides whether the design goes on.
                Call ValidateDesignInputs(True)

                If Not CBool(_escAreaOkFlag) Then
                    Exit Sub
                End If

            End If

        End If

        'Calculate dry dP and set up PDrop. object for this case
        Call CalcDryPressureDrop()

        'Setup up Flood object if necessary
        If Not CBool(_trayParamOkFlag) Then Exit Sub

        ' Zone load data must be valid before any rate is copied into _tray, otherwise later
        ' divisions would use unset rates.
        If Not CBool(zone.isLoadOK) Then Exit Sub

        Dim sngJetFld As Double
        Dim blnIsBalanceOK As Boolean
        Dim strWhyBalancesNotOK As String
        Dim sngUnitRefSum, sngLiqLoadGPMFt2, sngMaxNyeInsertArea, sngCFactorFtS, sngLiqLoadGPM, sngXLiq, sngYVap, sngLoadDist, sngXLimit, sngYLimit, sngLimitDist As Double
        ' The factors start from the optional arguments, which default to 1.0, so the zone rates
        ' pass through unchanged unless a caller scales them.
        Dim sngVapFactor As Double = sngVapRateFactor
        Dim sngLiqFactor As Double = sngLiqRateFactor

        ' Under the override the zone's percentages replace the arguments; for example
        ' PctMaxVapRate 110 gives a vapour factor of 1.1. If both isMinRate and isMaxRate are True
        ' the max values win because they are assigned last.
        If _activatorAngleOverride Then
            If isMinRate Then
                sngVapFactor = zone.PctMinVapRate / 100
                sngLiqFactor = zone.PctMinLiqRate / 100
            End If
            If isMaxRate Then
                sngVapFactor = zone.PctMaxVapRate / 100
                sngLiqFactor = zone.PctMaxLiqRate / 100
            End If
        End If

        Dim sngAnnularAreaM2 As Double

        ' Copies the current tray geometry and option flags into _tray, which every later
        ' hydraulic call reads, so these assignments must all finish before PrepareZone and the
        ' rate calculations.
        With _tray
            .EnvelopeWdtIn = EnvelopeWdtIn
            .HoleDiaIn = HoleDiaIn
            .intPasses = intPasses
            .intValveTypeNum = intValveTypeNum
            .isDimpledValve = isDimpledValve
            .isObdeFen = _activatorAngleOverride
            If isMaxFrac Or isSFTraysWithMFOr3T Then
                .isPlates = True
            Else
                .isPlates = False
            End If
            .isBubblePromoters = intBubblePromotersType <> 0
            .isSpinValve = isSpinValve
            .isVapTunnelinOC = isVapTunnel
            .isVapTunnelinOS = isVapTunnel
            .LUnitNetRiseIn = LightUnitNetRiseIn
            .HUnitNetRiseIn = HeavyUnitNetRiseIn
            .LUnitThkIn = LUnitThkIn
            .HUnitThkIn = HUnitThkIn
            .ManholeDiaIn = ManholeDiaIn
            .RingWdtIn = RingWdtIn
            ' With the override both spacings take the zone's spacing, so above and below are
            ' always equal in that mode.
            If _activatorAngleOverride Then
                SpacingAboveM = zone.SpacingM
                SpacingBelowM = zone.SpacingM
            End If
            .SpacingAboveIn = SpacingAboveIn
            .SpacingBelowIn = SpacingBelowIn
            ' UpdateSpacing runs only after both spacing values have been copied into _tray.
            Call UpdateSpacing()
            .TrayThkIn = TrayThkIn
            .TwrDiaFt = TowerDiameterFt
            .TwrDiaM = TowerDiameterM
            .ValveDiaIn = ValveDiameterIn
            ' Only a fixed valve design that is also anti-spin has its material density scaled by
            ' the table factor; every other valve passes the density through unchanged.
            If IsFixedValveDesign And isAntiSpinValve Then
                .ValveMatDensLbFt3 = ValveMatDensLbFt3 * [Shared].ConstantTable.ts(367)
            Else
                .ValveMatDensLbFt3 = ValveMatDensLbFt3
            End If
            .NetRiseIn = PanelNetRiseIn(FirstPanel)
            .NetRiseStdIn = NetRiseStdIn(FirstPanel)
            .VG9NetRiseIn = VG9NetRiseM / _unitConverter.MtoInCFac
            .VG19NetRiseIn = VG19NetRiseM / _unitConverter.MtoInCFac
            .Lambda = Lambda
            .isNewRDResult = isNewRDResult
            .isNyeTrays = _isHoleFlag
            ' intSFType is 0 for anything that is not a super frac tray, 3 under the override, and
            ' otherwise whatever CenterDowncomer holds.
            If isSuperFracTrays Then
                If _activatorAngleOverride Then
                    .intSFType = 3
                Else
                    .intSFType = CenterDowncomer.intSFType
                End If
            Else
                .intSFType = 0
            End If
            .isBubbleCapTrays = isBubbleCapTray
            .isBaffleTray = isBaffleTray
            .isDiscAndDonutTray = isDiscAndDonutTray
            .isProValve = isProValveTray
            .isNewSieveModel = _isCfSet
            .isSFMethod = _isCnFlag
            .isSquarePitch = _isCbSet
            .isLowDPStyle = isLowDPStyle
            .isDetailDsg = _detailDesignFlag
            .isDesignSet = isDesignSet
            ' A zone counts as the design zone only when its id matches the selected one and
            ' detailed design plus the selected zone and rate flags are all True.
            .isDesignZone = (intZoneID = intSelectedDesignZone) And isDetailDesign And isSelectedZoneAndRate
            .NotchWeirAngleDeg = NotchWeirAngle
            .NotchWeirHeightIn = NotchWeirHeightM / _unitConverter.MtoInCFac
            .isTitanMat = isTitanMat
            .NoOfSeparators = NoOfSeparators
            .ActivatorAngle = ActivatorAngle
            .DCClearanceM = DCClearanceM
            .isNewBalMethod = _isClSet
            .SkirtClearanceIn = SkirtClearanceIn
            .RiserInnerAreaIn2 = RiserInnerArea(FirstPanel, False) * [Shared].ConstantTable.ts(154)
            ' Circular areas come from pi times diameter squared over four; a 4 in riser outside
            ' diameter gives about 12.57 in2.
            .RiserOuterAreaIn2 = _unitConverter.Pi * RiserODIn ^ 2 / 4
            .CapInnerAreaIn2 = _unitConverter.Pi * CapIDIn ^ 2 / 4
            .CapOuterAreaIn2 = _unitConverter.Pi * CapODIn ^ 2 / 4
            .CapIDIn = CapIDIn
            .RiserODIn = RiserODIn
            .RiserIDIn = RiserIDIn
            .NoOfSlots = NoOfSlots
            .SlotWdtTopIn = SlotWdtTopIn
            .SlotWdtBtmIn = SlotWdtBtmIn
            .SlotHtIn = SlotHtIn
            .CapHtIn = CapHtIn
            .RiserHtIn = RiserHtIn
            .CapThkIn = CapThkIn
            .ShroudRingHtIn = ShroudRingHtIn
            .isRoundA = Not isNotRoundA
            .isRoundR = isRoundR
            ' A weir value of zero or below leaves isSBWeir False; only a positive value sets it.
            If RlvWeirSBM > 0 Then
                .isSBWeir = True
            Else
                .isSBWeir = False
            End If
            ' Stores the bottom net downcomer area as a fraction of tower area for each pass
            ' layout. For example, case 4 with a 0.5 m2 downcomer bottom and a 10 m2 tower gives 2
            ' * 0.5 / 10 = 0.1. Any _trayType without a Case, such as 5, leaves the previous value
            ' in _tray.
            Select Case _trayType
                Case 1
                    .PctBtmDCArea = CenterDowncomer.BtmNetAreaM2 / TwrAreaM2
                Case 2
                    If isKittelTray Or isDiscAndDonutTray Then
                        .PctBtmDCArea = CenterDowncomer.BtmNetAreaM2 / TwrAreaM2
                    Else
                        .PctBtmDCArea = CenterDowncomer2.BtmNetAreaM2 / TwrAreaM2
                    End If
                Case 3
                    .PctBtmDCArea = (CenterDowncomer.BtmNetAreaM2 + Downcomer.BtmNetAreaM2) / TwrAreaM2
                Case 4
                    .PctBtmDCArea = 2 * Downcomer.BtmNetAreaM2 / TwrAreaM2
                Case 6
                    .PctBtmDCArea = 2 * (CenterDowncomer.BtmNetAreaM2 + Downcomer.BtmNetAreaM2) / TwrAreaM2
            End Select
        End With

        ' PrepareZone must run after the geometry is in _tray and before the zone's physical
        ' properties and rates are copied below.
        Call PrepareZone(zone)

        With zone
            ' The zone's pass count is set from the tray type code, and the hydraulic calls below
            ' rely on that value.
            .intPasses = _trayType
            _tray.isConstLiq = .isConstLiq
            _tray.SystemFactor = .SystemFactor
            _tray.LiqDensLbFt3 = .LiqDensLbFt3
            _tray.LiqDensKgM3 = .LiqDensKgM3
            ' Both units carry the same factor: 1000 kg/hr with a factor of 0.5 stores 500 kg/hr,
            ' and the lb/hr value is that figure divided by the KgHrtoLbHrCFac factor.
            _tray.LiqRateLbHr = .LiqRateKgHr * sngLiqFactor / _unitConverter.KgHrtoLbHrCFac
            _tray.LiqRateKgHr = .LiqRateKgHr * sngLiqFactor
            _tray.SurfTen = .SurfTen
            _tray.LiqVisc = .LiqVisc
            _tray.VapDensLbFt3 = .VapDensLbFt3
            _tray.VapDensKgM3 = .VapDensKgM3
            _tray.VapRateLbHr = .VapRateKgHr * sngVapFactor / _unitConverter.KgHrtoLbHrCFac
            _tray.VapRateKgHr = .VapRateKgHr * sngVapFactor
            _tray.VapVisc = .VapVisc
        End With

        ' The vapour C factor is the volumetric vapour rate times the square root of the density
        ' factor, per square foot of tower area; the liquid load is the gallons per minute per
        ' square foot.
        sngCFactorFtS = _tray.VapRateCFS * Sqrt(_tray.VapDensFact) / TwrAreaFt2
        sngLiqLoadGPM = _tray.LiqRateGPM / TwrAreaFt2
        ' Both coordinates are divided by the system factor, so a factor below 1 pushes the load
        ' point further out and raises the flood percentage.
        sngXLiq = sngLiqLoadGPM / zone.SystemFactor
        ' The vapour coordinate is scaled by the square root of a table constant over the tray
        ' spacing above, so a larger spacing lowers it.
        sngYVap = sngCFactorFtS * Sqrt([Shared].ConstantTable.ts(180) / SpacingAboveIn) / zone.SystemFactor
        sngLoadDist = Sqrt(sngYVap * sngYVap + sngXLiq * sngXLiq)
        ' The limit point is chosen on the same ray from the origin as the load point, since its y
        ' value uses the same vapour to liquid ratio, which makes the flood percentage equal to
        ' 100 * sngXLiq / sngXLimit. For example, a load point at (3, 4) is 5 from the origin; if
        ' the limit point on that ray is (6, 8), at distance 10, the zone shows 50 percent. A zero
        ' liquid coordinate makes the ratio divide by zero.
        sngXLimit = [Shared].ConstantTable.ts(368) / (sngYVap / sngXLiq + [Shared].ConstantTable.ts(369))
        sngYLimit = sngYVap / sngXLiq * sngXLimit
        sngLimitDist = Sqrt(sngXLimit * sngXLimit + sngYLimit * sngYLimit)
        zone.PctTNFFlood = 100 * sngLoadDist / sngLimitDist

        ' The separator branch: most results are computed per separator, using the liquid rate per
        ' separator and the C factor through one separator's area, at the actual activator angle
        ' and again at the two fixed table angles ts(254) and ts(170).
        If intValveTypeNum = [Shared].ConstantTable.[to](34) Then
            With zone
                .FFactorFtS = _tray.VapRateCFS / TwrAreaFt2 * Sqrt(.VapDensLbFt3)
                .CFactorFtS = _tray.VapRateCFS * Sqrt(_tray.VapDensFact) / TwrAreaFt2
                .CFactorSepFtS = _tray.VapRateCFS / _tray.NoOfSeparators * Sqrt(_tray.VapDensFact) / _rateCalc.SeparatorAreaFt2([Shared].ConstantTable.ts(370))
                ' Each flood percentage is divided by the zone system factor, the same derating
                ' used for PctTNFFlood above.
                .PctFloodUFDRC = _rateCalc.PctEntrainmentFloodDRC(ActivatorAngle, SpacingAboveIn, .CFactorSepFtS, _tray.LiqRateSepGPM) / .SystemFactor
                .PctFloodUFDRC15 = _rateCalc.PctEntrainmentFloodDRC([Shared].ConstantTable.ts(254), SpacingAboveIn, .CFactorSepFtS, _tray.LiqRateSepGPM) / .SystemFactor
                .PctFloodUFDRC35 = _rateCalc.PctEntrainmentFloodDRC([Shared].ConstantTable.ts(170), SpacingAboveIn, .CFactorSepFtS, _tray.LiqRateSepGPM) / .SystemFactor
                .PctDCFloodUF = _rateCalc.PctDCFloodUF(_tray.LiqRateSepGPM) / .SystemFactor
                ' PctEntrainmentFloodVNIFT takes its angle from _tray instead of an argument, so
                ' _tray.ActivatorAngle is set to each fixed angle in turn just before the call and
                ' then put back to the design angle.
                .PctFloodUFVNIFT = _rateCalc.PctEntrainmentFloodVNIFT(_tray, SpacingAboveM) / .SystemFactor
                _tray.ActivatorAngle = [Shared].ConstantTable.ts(254)
                .PctFloodUFVNIFT15 = _rateCalc.PctEntrainmentFloodVNIFT(_tray, SpacingAboveM) / .SystemFactor
                _tray.ActivatorAngle = [Shared].ConstantTable.ts(170)
                .PctFloodUFVNIFT35 = _rateCalc.PctEntrainmentFloodVNIFT(_tray, SpacingAboveM) / .SystemFactor
                _tray.ActivatorAngle = ActivatorAngle
                .PctFloodUFVNIFTMod = _rateCalc.PctEntrainmentFloodVNIFTMod(ActivatorAngle, SpacingAboveIn, .CFactorSepFtS, _tray.LiqRateSepGPM) / .SystemFactor
                .PctFloodUFVNIFTMod15 = _rateCalc.PctEntrainmentFloodVNIFTMod([Shared].ConstantTable.ts(254), SpacingAboveIn, .CFactorSepFtS, _tray.LiqRateSepGPM) / .SystemFactor
                .PctFloodUFVNIFTMod35 = _rateCalc.PctEntrainmentFloodVNIFTMod([Shared].ConstantTable.ts(170), SpacingAboveIn, .CFactorSepFtS, _tray.LiqRateSepGPM) / .SystemFactor
                .PctFloodUF2 = _rateCalc.PctEntrainmentFloodUF2(ActivatorAngle, SpacingAboveIn, .CFactorSepFtS, _tray.LiqRateSepGPM) / .SystemFactor
                .PctFloodUF215 = _rateCalc.PctEntrainmentFloodUF2([Shared].ConstantTable.ts(254), SpacingAboveIn, .CFactorSepFtS, _tray.LiqRateSepGPM) / .SystemFactor
                .PctFloodUF235 = _rateCalc.PctEntrainmentFloodUF2([Shared].ConstantTable.ts(170), SpacingAboveIn, .CFactorSepFtS, _tray.LiqRateSepGPM) / .SystemFactor
                .PctFloodLowLiquid = _rateCalc.PctEntrainmentFloodLowLiquid(.CFactorSepFtS, _tray.LiqRateSepGPM) / .SystemFactor
                .PctWeepLowLiquid = _rateCalc.PctWeepLowLiquid(.CFactorSepFtS, _tray.LiqRateSepGPM)
                .PctWeepUF = _rateCalc.PctWeep(ActivatorAngle, .CFactorSepFtS, _tray.LiqRateSepGPM)
                ' Each Cs weep value is the C factor at which the weep percentage would reach 100
                ' if it scaled in proportion; a C factor of 0.2 ft/s at 50 percent weep gives 0.4
                ' ft/s.
                .CsWeepUFFtS = 100 * .CFactorSepFtS / .PctWeepUF
                .PctWeepUF15 = _rateCalc.PctWeep([Shared].ConstantTable.ts(254), .CFactorSepFtS, _tray.LiqRateSepGPM)
                .CsWeepUF15FtS = 100 * .CFactorSepFtS / .PctWeepUF15
                .PctWeepUF35 = _rateCalc.PctWeep([Shared].ConstantTable.ts(170), .CFactorSepFtS, _tray.LiqRateSepGPM)
                .CsWeepUF35FtS = 100 * .CFactorSepFtS / .PctWeepUF35
                ' The velocity under the downcomer divides the liquid per separator by the
                ' clearance times 4 times a table constant.
                .VuDCUFMS = _tray.LiqRateSepM3S / (_tray.DCClearanceM * 4 * [Shared].ConstantTable.ts(371))
                .DCInletVelocityMS = _tray.LiqRateSepM3S / _rateCalc.DcmAreaM2([Shared].ConstantTable.ts(263))
                .Zone1LiqHeadIn = _rateCalc.LiqHeadZone1In([Shared].ConstantTable.ts(263), _tray.LiqRateSepGPM)
                .Zone2LiqHeadIn = _rateCalc.LiqHeadZone2In([Shared].ConstantTable.ts(263), _tray.LiqRateSepGPM)
                .Zone3LiqHeadIn = _rateCalc.LiqHeadZone3In([Shared].ConstantTable.ts(263), _tray.LiqRateSepGPM)
                .PDropUFM = _rateCalc.UFPressureDropCalcmmHg(CShort([Shared].ConstantTable.[to](5)), _tray)
                .ClearLiqHtM = _rateCalc.UFClearLiqHtM(_tray)
                .PctTurnDownUF = _rateCalc.PctTurnDownUFCalc(_tray)
                ' Liquid in m3/s is turned into m3/hr by the factor 3600 and spread over the tower
                ' area in m2.
                .LiqLoadUFMHr = _tray.LiqRateM3S * 3600 / TwrAreaM2
                .LiqLoadLouverUFM3Hr = _tray.LiqRateM3S * 3600 / (NoOfSeparators * _rateCalc.intRowsOfSlots(_tray.SpacingAboveIn * _unitConverter.MtoInCFac) * [Shared].ConstantTable.ts(373))
                ' The annular area is the difference between two DcmAreaM2 results; the F factor
                ' is the vapour velocity through that area summed over all separators, times the
                ' square root of vapour density.
                sngAnnularAreaM2 = _rateCalc.DcmAreaM2([Shared].ConstantTable.ts(67)) - _rateCalc.DcmAreaM2([Shared].ConstantTable.ts(374))
                .AnnularFFactorMS = _tray.VapRateM3S / (sngAnnularAreaM2 * NoOfSeparators) * Sqrt(.VapDensKgM3)
                .VapLoadCFS = _tray.VapRateCFS * Sqrt(_tray.VapDensFact)
                .VapLoadCylUFM3Hr = .VapLoadM3H / NoOfSeparators
                .LiqLoadCylUF = _tray.LiqRateSepM3S * 3600
                ' These calls again read the angle from _tray; after the last one,
                ' _tray.ActivatorAngle stays at ts(170) when the branch ends and is not restored
                ' here.
                _tray.ActivatorAngle = [Shared].ConstantTable.ts(254)
                .ClearLiqHtM15 = _rateCalc.UFClearLiqHtM(_tray)
                .PctTurnDownUF15 = _rateCalc.PctTurnDownUFCalc(_tray)
                .PDrop15UFM = _rateCalc.UFPressureDropCalcmmHg(CShort([Shared].ConstantTable.[to](5)), _tray)
                _tray.ActivatorAngle = [Shared].ConstantTable.ts(170)
                .ClearLiqHtM35 = _rateCalc.UFClearLiqHtM(_tray)
                .PctTurnDownUF35 = _rateCalc.PctTurnDownUFCalc(_tray)
                .PDrop35UFM = _rateCalc.UFPressureDropCalcmmHg(CShort([Shared].ConstantTable.[to](5)), _tray)
                ' Setting these flags to True lets later calls for this valve type pass the
                ' readiness checks at the top of the method.
                .isHydraulicsOK = True
                _isUnitsOK = True
                _escAreaOkFlag = True
            End With
        Else
            ' The non-separator branch: panel geometry is set up for each panel the tray type
            ' needs, and each panel's under-downcomer escape area is taken from the downcomer that
            ' feeds it.
            Call SetupPanelGeometry(FirstPanel)
            With zone
                .PanelA.AreaUDSqFt = CenterDowncomer.EscAreaSqFt
                ' The blocks run in order and later ones overwrite earlier ones, so for _trayType
                ' 6 all six panel areas come from the last block; for example PanelA ends with
                ' FourthDowncomer's value, not CenterDowncomer's.
                If _trayType > 1 Then
                    Call SetupPanelGeometry(SecondPanel)
                End If
                ' On a two-pass tray the Kittel and disc and donut layouts keep PanelA on
                ' CenterDowncomer, while the others swap the two center downcomers between PanelA
                ' and PanelB.
                If _trayType = 2 Then
                    If isKittelTray Or isDiscAndDonutTray Then
                        .PanelB.AreaUDSqFt = CenterDowncomer2.EscAreaSqFt
                    Else
                        .PanelA.AreaUDSqFt = CenterDowncomer2.EscAreaSqFt
                        .PanelB.AreaUDSqFt = CenterDowncomer.EscAreaSqFt
                    End If
                End If
                If _trayType > 2 Then
                    .PanelA.AreaUDSqFt = SecondaryDowncomer.EscAreaSqFt
                    .PanelB.AreaUDSqFt = Downcomer.EscAreaSqFt
                    .PanelC.AreaUDSqFt = CenterDowncomer.EscAreaSqFt
                    Call SetupPanelGeometry(ThirdPanel)
                End If
                If _trayType > 3 Then
                    .PanelD.AreaUDSqFt = CenterDowncomer2.EscAreaSqFt
                    Call SetupPanelGeometry(FourthPanel)
                End If
                If _trayType > 4 Then
                    .PanelA.AreaUDSqFt = FourthDowncomer.EscAreaSqFt
                    .PanelB.AreaUDSqFt = LeftDowncomer.EscAreaSqFt
                    .PanelC.AreaUDSqFt = CenterDowncomer2.EscAreaSqFt
                    .PanelD.AreaUDSqFt = CenterDowncomer.EscAreaSqFt
                    .PanelE.AreaUDSqFt = SecondaryDowncomer.EscAreaSqFt
                    .PanelF.AreaUDSqFt = Downcomer.EscAreaSqFt
                    Call SetupPanelGeometry(FifthPanel)
                    Call SetupPanelGeometry(SixthPanel)
                End If
                ' UpdatePanel runs only after every needed panel geometry and escape area has been
                ' set, and in panel order.
                Call UpdatePanel(FirstPanel)
                If _trayType > 1 Then
                    Call UpdatePanel(SecondPanel)
                End If
                If _trayType > 2 Then
                    Call UpdatePanel(ThirdPanel)
                End If
                If _trayType > 3 Then
                    Call UpdatePanel(FourthPanel)
                End If
                If _trayType > 4 Then
                    Call UpdatePanel(FifthPanel)
                    Call UpdatePanel(SixthPanel)
                End If
                ' On a four-pass tray the third panel's effective insert area is capped at the
                ' fourth panel's, scaled by the ratio of first to second gross active area. For
                ' example, 2 ft2 with areas of 40 and 50 gives a cap of 1.6, so a third panel
                ' value of 1.8 drops to 1.6.
                If _trayType = 4 Then
                    sngMaxNyeInsertArea = FourthPanel.EffNyeInsertAreaSqFt * FirstPanel.GrossActiveAreaSqFt / SecondPanel.GrossActiveAreaSqFt
                    If ThirdPanel.EffNyeInsertAreaSqFt > sngMaxNyeInsertArea Then ThirdPanel.EffNyeInsertAreaSqFt = sngMaxNyeInsertArea
                End If
                ' The reason text is cleared before the hydraulic calculation; it and
                ' blnIsBalanceOK are read back after TrayHydrCalc and copied into the zone, where
                ' a failed balance becomes a distribution warning rather than an error.
                strWhyBalancesNotOK = ""
                Call TrayHydrCalc(_tray, .PanelA, .PanelB, .PanelC, .PanelD, .PanelE, .PanelF, blnIsBalanceOK, strWhyBalancesNotOK, blnHydrOption)
                .isDistributionWarning = Not blnIsBalanceOK
                .strWhyBalancesNotOK = strWhyBalancesNotOK
                .isHydraulicsOK = True
                .isDistributionError = _tray.isDistributionError
                If isKittelTray Or isDiscAndDonutTray Then
                    sngJetFld = EighthZone.PanelA.pctJetFldFinal
                Else
                    sngJetFld = EighthZone.pctJetFldFinal
                End If
                ' With _isHoleFlag set, the insert height, clearance, escape area and bottom chord
                ' length found by the hydraulics are written back into the downcomer inlet objects
                ' and panels, so later geometry steps see the rated values.
                If _isHoleFlag Then
                    DcmIn(FirstPanel, False).NyeInsertHtIn = .PanelA.NyeInsertHtIn
                    DcmIn(FirstPanel, True).ClearanceIn = .PanelA.ClearanceIn
                    FirstPanel.ClearanceIn = .PanelA.ClearanceIn
                    DcmIn(FirstPanel, True).EscAreaSqFt = .PanelA.AreaUDSqFt
                    DcmIn(FirstPanel, True).BtmEfChordLgtFt = FirstPanel.DcmInBtmEfChordLgtFt
                    If _trayType > 1 Then
                        DcmIn(SecondPanel, False).NyeInsertHtIn = .PanelB.NyeInsertHtIn
                        DcmIn(SecondPanel, False).ClearanceIn = .PanelB.ClearanceIn
                        SecondPanel.ClearanceIn = .PanelB.ClearanceIn
                        DcmIn(SecondPanel, False).EscAreaSqFt = .PanelB.AreaUDSqFt
                        DcmIn(SecondPanel, False).BtmEfChordLgtFt = SecondPanel.DcmInBtmEfChordLgtFt
                    End If
                    If _trayType > 2 Then
                        DcmIn(ThirdPanel, False).NyeInsertHtIn = .PanelC.NyeInsertHtIn
                        DcmIn(ThirdPanel, False).ClearanceIn = .PanelC.ClearanceIn
                        ThirdPanel.ClearanceIn = .PanelC.ClearanceIn
                        DcmIn(ThirdPanel, False).EscAreaSqFt = .PanelC.AreaUDSqFt
                        DcmIn(ThirdPanel, False).BtmEfChordLgtFt = ThirdPanel.DcmInBtmEfChordLgtFt
                    End If
                    If _trayType > 3 Then
                        DcmIn(FourthPanel, False).NyeInsertHtIn = .PanelD.NyeInsertHtIn
                        DcmIn(FourthPanel, False).ClearanceIn = .PanelD.ClearanceIn
                        FourthPanel.ClearanceIn = .PanelD.ClearanceIn
                        DcmIn(FourthPanel, False).EscAreaSqFt = .PanelD.AreaUDSqFt
                        DcmIn(FourthPanel, False).BtmEfChordLgtFt = FourthPanel.DcmInBtmEfChordLgtFt
                    End If
                End If
                ' An escape area is OK only when the bottom net area of the downcomer strictly
                ' exceeds the under-downcomer area it serves, so equal areas fail.
                ' CenterDowncomer2 is compared at half its bottom area, and where two panels share
                ' one downcomer both get the same flag, compared with their sum in case 6.
                Select Case _trayType
                    Case 1
                        If CenterDowncomer.BtmNetAreaSqFt > .PanelA.AreaUDSqFt Then
                            .PanelA.isEscAreaOK = True
                        Else
                            .PanelA.isEscAreaOK = False
                        End If
                    Case 2
                        If CenterDowncomer.BtmNetAreaSqFt > .PanelB.AreaUDSqFt Then
                            .PanelB.isEscAreaOK = True
                        Else
                            .PanelB.isEscAreaOK = False
                        End If
                        If CenterDowncomer2.BtmNetAreaSqFt / 2 > .PanelA.AreaUDSqFt Then
                            .PanelA.isEscAreaOK = True
                        Else
                            .PanelA.isEscAreaOK = False
                        End If
                    Case 3, 4
                        If CenterDowncomer.BtmNetAreaSqFt > .PanelC.AreaUDSqFt Then
                            .PanelC.isEscAreaOK = True
                        Else
                            .PanelC.isEscAreaOK = False
                        End If
                        If Downcomer.BtmNetAreaSqFt > .PanelB.AreaUDSqFt And SecondaryDowncomer.BtmNetAreaSqFt > .PanelA.AreaUDSqFt Then
                            .PanelA.isEscAreaOK = True
                            .PanelB.isEscAreaOK = True
                        Else
                            .PanelA.isEscAreaOK = False
                            .PanelB.isEscAreaOK = False
                        End If
                        If _trayType = 4 Then
                            If CenterDowncomer2.BtmNetAreaSqFt / 2 > .PanelD.AreaUDSqFt Then
                                .PanelD.isEscAreaOK = True
                            Else
                                .PanelD.isEscAreaOK = False
                            End If
                        End If
                    Case 6
                        If CenterDowncomer.BtmNetAreaSqFt > .PanelD.AreaUDSqFt Then
                            .PanelD.isEscAreaOK = True
                        Else
                            .PanelD.isEscAreaOK = False
                        End If
                        If LeftDowncomer.BtmNetAreaSqFt > .PanelA.AreaUDSqFt + .PanelB.AreaUDSqFt Then
                            .PanelA.isEscAreaOK = True
                            .PanelB.isEscAreaOK = True
                        Else
                            .PanelA.isEscAreaOK = False
                            .PanelB.isEscAreaOK = False
                        End If
                        If Downcomer.BtmNetAreaSqFt > .PanelE.AreaUDSqFt + .PanelF.AreaUDSqFt Then
                            .PanelE.isEscAreaOK = True
                            .PanelF.isEscAreaOK = True
                        Else
                            .PanelE.isEscAreaOK = False
                            .PanelF.isEscAreaOK = False
                        End If
                        If CenterDowncomer2.BtmNetAreaSqFt / 2 > .PanelC.AreaUDSqFt Then
                            .PanelC.isEscAreaOK = True
                        Else
                            .PanelC.isEscAreaOK = False
                        End If
                End Select
                ' ApplyZoneResults runs once before SystemLimit is chosen and again after it is
                ' set.
                Call ApplyZoneResults(zone)
                .VapLoadCFS = _tray.VapRateCFS * Sqrt(_tray.VapDensFact)
                ' Vapour per valve is ft3/s times 60 divided by Units; the air basis value then
                ' scales it by the square root of vapour density over a table reference density.
                .VapLoadCFMPerValve = _tray.VapRateCFS * 60 / Units
                .VapLoadCFMPerValveAirBasis = .VapLoadCFMPerValve * Sqrt(.VapDensLbFt3 / [Shared].ConstantTable.ts(375))
                .SystemLimitTR136 = _trayFunc.PctSystemLimitFRITR136(.LiqDensLbFt3, .VapDensLbFt3, .SurfTen, _tray.VapRateCFS, _tray.LiqRateCFS, TwrAreaFt2)
                .SystemLimitTR125 = _trayFunc.PctSystemLimitFRITR125(.LiqDensLbFt3, .VapDensLbFt3, .SurfTen, _tray.VapRateCFS, _tray.LiqRateCFS, TwrAreaFt2)
                ' TR136 is used when _isCfSet or the override is on; otherwise TR125 is used. Both
                ' limits are kept in the zone either way.
                If _isCfSet Or _activatorAngleOverride Then
                    .SystemLimit = .SystemLimitTR136
                Else
                    .SystemLimit = .SystemLimitTR125
                End If
                Call ApplyZoneResults(zone)
                If isBaffleTray Then Call ComputeBaffleTrayHydraulics(zone)
                ' Zone totals weight each panel's value by its rtActiveArea and include only the
                ' panels the tray type uses, so on a one-pass tray only PanelA counts.
                sngUnitRefSum = .PanelA.UnitRefLights * FirstPanel.rtActiveArea
                If _trayType > 1 Then sngUnitRefSum += .PanelB.UnitRefLights * SecondPanel.rtActiveArea
                If _trayType > 2 Then sngUnitRefSum += .PanelC.UnitRefLights * ThirdPanel.rtActiveArea
                If _trayType > 3 Then sngUnitRefSum += .PanelD.UnitRefLights * FourthPanel.rtActiveArea
                If _trayType > 4 Then
                    sngUnitRefSum += .PanelE.UnitRefLights * FifthPanel.rtActiveArea
                    sngUnitRefSum += .PanelF.UnitRefLights * SixthPanel.rtActiveArea
                End If
                .UnitRefLights = sngUnitRefSum
                sngUnitRefSum = .PanelA.UnitRefHeavys * FirstPanel.rtActiveArea
                If _trayType > 1 Then sngUnitRefSum += .PanelB.UnitRefHeavys * SecondPanel.rtActiveArea
                If _trayType > 2 Then sngUnitRefSum += .PanelC.UnitRefHeavys * ThirdPanel.rtActiveArea
                If _trayType > 3 Then sngUnitRefSum += .PanelD.UnitRefHeavys * FourthPanel.rtActiveArea
                If _trayType > 4 Then
                    sngUnitRefSum += .PanelE.UnitRefHeavys * FifthPanel.rtActiveArea
                    sngUnitRefSum += .PanelF.UnitRefHeavys * SixthPanel.rtActiveArea
                End If
                .UnitRefHeavys = sngUnitRefSum
                ' The projected weir load is set only when the projected length is positive,
                ' scaling the weir load by outlet over projected length; a load of 10 with lengths
                ' of 6 and 4 gives 15.
                Call CalcPanelLoads(.PanelA, FirstPanel)
                If FirstPanel.WeirPrjLgtFt > 0 Then .LoadInPrjWeir1 = .PanelA.LoadInWeirWithoutBypass * (FirstPanel.WeirLgtOutletFt / FirstPanel.WeirPrjLgtFt)
                ' The maximum bottom chord load starts from PanelA and is raised as each further
                ' panel's loads are calculated below.
                .MaxLoadInBtmChord = .PanelA.LoadInBtmChord
                ' Each Case calls FHSafeDesignFtS once or twice and copies the result to the
                ' panels that share it, so all panels of one pass layout end up with the same
                ' spacing-based value.
                Select Case _trayType
                    Case 1
                        .PanelA.FHSafeDesignFtS = _tray.FHSafeDesignFtS(SpacingAboveIn)
                    Case 2
                        .PanelA.FHSafeDesignFtS = _tray.FHSafeDesignFtS(SpacingAboveIn)
                        .PanelB.FHSafeDesignFtS = _tray.FHSafeDesignFtS(SpacingAboveIn)
                    Case 3
                        .PanelA.FHSafeDesignFtS = _tray.FHSafeDesignFtS(SpacingAboveIn)
                        .PanelB.FHSafeDesignFtS = .PanelA.FHSafeDesignFtS
                        .PanelC.FHSafeDesignFtS = .PanelA.FHSafeDesignFtS
                    Case 4
                        .PanelA.FHSafeDesignFtS = _tray.FHSafeDesignFtS(SpacingAboveIn)
                        .PanelB.FHSafeDesignFtS = .PanelA.FHSafeDesignFtS
                        .PanelC.FHSafeDesignFtS = _tray.FHSafeDesignFtS(SpacingAboveIn)
                        .PanelD.FHSafeDesignFtS = .PanelC.FHSafeDesignFtS
                    Case 6
                        .PanelA.FHSafeDesignFtS = _tray.FHSafeDesignFtS(SpacingAboveIn)
                        .PanelB.FHSafeDesignFtS = .PanelA.FHSafeDesignFtS
                        .PanelC.FHSafeDesignFtS = .PanelA.FHSafeDesignFtS
                        .PanelD.FHSafeDesignFtS = _tray.FHSafeDesignFtS(SpacingAboveIn)
                        .PanelE.FHSafeDesignFtS = .PanelD.FHSafeDesignFtS
                        .PanelF.FHSafeDesignFtS = .PanelD.FHSafeDesignFtS
                End Select
                If _trayType > 1 Then
                    Call CalcPanelLoads(.PanelB, SecondPanel)
                    If .PanelB.LoadInBtmChord > .MaxLoadInBtmChord Then .MaxLoadInBtmChord = .PanelB.LoadInBtmChord
                End If
                If _trayType > 2 Then
                    Call CalcPanelLoads(.PanelC, ThirdPanel)
                    If .PanelC.LoadInBtmChord > .MaxLoadInBtmChord Then .MaxLoadInBtmChord = .PanelC.LoadInBtmChord
                End If
                If _trayType > 3 Then
                    Call CalcPanelLoads(.PanelD, FourthPanel)
                    If .PanelD.LoadInBtmChord > .MaxLoadInBtmChord Then .MaxLoadInBtmChord = .PanelD.LoadInBtmChord
                End If
                If _trayType > 4 Then
                    Call CalcPanelLoads(.PanelE, FifthPanel)
                    Call CalcPanelLoads(.PanelF, SixthPanel)
                    If .PanelE.LoadInBtmChord > .MaxLoadInBtmChord Then .MaxLoadInBtmChord = .PanelE.LoadInBtmChord
                    If .PanelF.LoadInBtmChord > .MaxLoadInBtmChord Then .MaxLoadInBtmChord = .PanelF.LoadInBtmChord
                End If
                ' VB's And binds tighter than Or, so construction is liquid tight when the liquid
                ' load per active area is below the first limit, or the tower is below one
                ' diameter and the load below a second limit, or below another diameter and a
                ' third limit.
                .isLiquidTightConstruction = False
                sngLiqLoadGPMFt2 = _tray.LiqRateGPM / ActiveAreaSqFt
                If sngLiqLoadGPMFt2 < [Shared].ConstantTable.ts(376) Or TwrDiaIn < [Shared].ConstantTable.ts(16) And sngLiqLoadGPMFt2 < [Shared].ConstantTable.ts(23) Or TwrDiaIn < [Shared].ConstantTable.ts(377) And sngLiqLoadGPMFt2 < [Shared].ConstantTable.ts(25) Then .isLiquidTightConstruction = True
            End With

            ' Calc case 2, baffle and dualflow trays and the override all stop here, so none of
            ' them gets the 85 backup values below.
            If intCalcCase = 2 Or isBaffleTray Or isDualflowTray Or _activatorAngleOverride Then Exit Sub

            ' When intRatesType is 0, EighthZone is loaded with this zone's properties and
            ' unscaled rates, prepared, and then given this zone's flow ratios and escape areas so
            ' that TrayHydrCalc85 splits the flow the same way. For other rate types EighthZone's
            ' existing panel results are copied as they stand.
            With EighthZone
                If intRatesType = 0 Then
                    .intPasses = _trayType
                    .isConstLiq = zone.isConstLiq
                    .LiqDensKgM3 = zone.LiqDensKgM3
                    .LiqRateKgHr = zone.LiqRateKgHr
                    .LiqVisc = zone.LiqVisc
                    .SurfTen = zone.SurfTen
                    .SystemFactor = zone.SystemFactor
                    .VapDensKgM3 = zone.VapDensKgM3
                    .VapRateKgHr = zone.VapRateKgHr
                    .VapVisc = zone.VapVisc
                    Call PrepareZone(EighthZone)
                    .PanelA.rtLiqFlow = zone.PanelA.rtLiqFlow
                    .PanelB.rtLiqFlow = zone.PanelB.rtLiqFlow
                    .PanelC.rtLiqFlow = zone.PanelC.rtLiqFlow
                    .PanelD.rtLiqFlow = zone.PanelD.rtLiqFlow
                    .PanelE.rtLiqFlow = zone.PanelE.rtLiqFlow
                    .PanelF.rtLiqFlow = zone.PanelF.rtLiqFlow
                    .PanelA.rtVapFlow = zone.PanelA.rtVapFlow
                    .PanelB.rtVapFlow = zone.PanelB.rtVapFlow
                    .PanelC.rtVapFlow = zone.PanelC.rtVapFlow
                    .PanelD.rtVapFlow = zone.PanelD.rtVapFlow
                    .PanelE.rtVapFlow = zone.PanelE.rtVapFlow
                    .PanelF.rtVapFlow = zone.PanelF.rtVapFlow
                    .PanelA.rtVapFlowNyeIns = zone.PanelA.rtVapFlowNyeIns
                    .PanelB.rtVapFlowNyeIns = zone.PanelB.rtVapFlowNyeIns
                    .PanelC.rtVapFlowNyeIns = zone.PanelC.rtVapFlowNyeIns
                    .PanelD.rtVapFlowNyeIns = zone.PanelD.rtVapFlowNyeIns
                    .PanelE.rtVapFlowNyeIns = zone.PanelE.rtVapFlowNyeIns
                    .PanelF.rtVapFlowNyeIns = zone.PanelF.rtVapFlowNyeIns
                    .PanelA.rtDcmLiqFlow = zone.PanelA.rtDcmLiqFlow
                    .PanelB.rtDcmLiqFlow = zone.PanelB.rtDcmLiqFlow
                    .PanelC.rtDcmLiqFlow = zone.PanelC.rtDcmLiqFlow
                    .PanelD.rtDcmLiqFlow = zone.PanelD.rtDcmLiqFlow
                    .PanelE.rtDcmLiqFlow = zone.PanelE.rtDcmLiqFlow
                    .PanelF.rtDcmLiqFlow = zone.PanelF.rtDcmLiqFlow
                    .PanelA.rtDcmVapFlow = zone.PanelA.rtDcmVapFlow
                    .PanelB.rtDcmVapFlow = zone.PanelB.rtDcmVapFlow
                    .PanelC.rtDcmVapFlow = zone.PanelC.rtDcmVapFlow
                    .PanelD.rtDcmVapFlow = zone.PanelD.rtDcmVapFlow
                    .PanelE.rtDcmVapFlow = zone.PanelE.rtDcmVapFlow
                    .PanelF.rtDcmVapFlow = zone.PanelF.rtDcmVapFlow
                    .PanelA.AreaUDSqFt = zone.PanelA.AreaUDSqFt
                    .PanelB.AreaUDSqFt = zone.PanelB.AreaUDSqFt
                    .PanelC.AreaUDSqFt = zone.PanelC.AreaUDSqFt
                    .PanelD.AreaUDSqFt = zone.PanelD.AreaUDSqFt
                    .PanelE.AreaUDSqFt = zone.PanelE.AreaUDSqFt
                    .PanelF.AreaUDSqFt = zone.PanelF.AreaUDSqFt
                    ' In detailed design each ratio is a table constant plus the zone's insert
                    ' vapour ratio; otherwise the zone's own ratio is copied. Only panels A to D
                    ' are set.
                    If _detailDesignFlag Then
                        .PanelA.NyeRatio = [Shared].ConstantTable.ts(23) + zone.PanelA.rtVapFlowNyeIns
                        .PanelB.NyeRatio = [Shared].ConstantTable.ts(23) + zone.PanelB.rtVapFlowNyeIns
                        .PanelC.NyeRatio = [Shared].ConstantTable.ts(23) + zone.PanelC.rtVapFlowNyeIns
                        .PanelD.NyeRatio = [Shared].ConstantTable.ts(23) + zone.PanelD.rtVapFlowNyeIns
                    Else
                        .PanelA.NyeRatio = zone.PanelA.NyeRatio
                        .PanelB.NyeRatio = zone.PanelB.NyeRatio
                        .PanelC.NyeRatio = zone.PanelC.NyeRatio
                        .PanelD.NyeRatio = zone.PanelD.NyeRatio
                    End If
                    ' isDesignSet is set before TrayHydrCalc85 and is still True in _tray when the
                    ' method returns.
                    _tray.isDesignSet = True
                    Call TrayHydrCalc85(_tray, FirstPanel, SecondPanel, ThirdPanel, FourthPanel, FifthPanel, SixthPanel, .PanelA, .PanelB, .PanelC, .PanelD, .PanelE, .PanelF)
                End If
                ' The switch uses intPasses rather than _trayType. Downcomers that serve two
                ' panels get the mean of the two backups; for example 10 in and 12 in give 11 in.
                Select Case intPasses
                    Case 1
                        zone.DcmSide.Backup85In = .PanelA.BackupInFinal
                        zone.DcmSide.Backup85TR101In = .PanelA.BackupInTR101
                        zone.DcmSide.Backup85TR123In = .PanelA.BackupInTR123
                    Case 2
                        zone.DcmSide.Backup85In = .PanelB.BackupInFinal
                        zone.DcmSide.Backup85TR101In = .PanelB.BackupInTR101
                        zone.DcmSide.Backup85TR123In = .PanelB.BackupInTR123
                        zone.DcmCenter.Backup85In = .PanelA.BackupInFinal
                        zone.DcmCenter.Backup85TR101In = .PanelA.BackupInTR101
                        zone.DcmCenter.Backup85TR123In = .PanelA.BackupInTR123
                    Case 3, 4
                        zone.DcmSide.Backup85In = .PanelC.BackupInFinal
                        zone.DcmSide.Backup85TR101In = .PanelC.BackupInTR101
                        zone.DcmSide.Backup85TR123In = .PanelC.BackupInTR123
                        zone.DcmOffCenter.Backup85In = (.PanelA.BackupInFinal + .PanelB.BackupInFinal) / 2
                        zone.DcmOffCenter.Backup85TR101In = (.PanelA.BackupInTR101 + .PanelB.BackupInTR101) / 2
                        zone.DcmOffCenter.Backup85TR123In = (.PanelA.BackupInTR123 + .PanelB.BackupInTR123) / 2
                        If intPasses = 4 Then
                            zone.DcmCenter.Backup85In = .PanelD.BackupInFinal
                            zone.DcmCenter.Backup85TR101In = .PanelD.BackupInTR101
                            zone.DcmCenter.Backup85TR123In = .PanelD.BackupInTR123
                        End If
                    Case 6
                        zone.DcmSide.Backup85In = .PanelD.BackupInFinal
                        zone.DcmSide.Backup85TR101In = .PanelD.BackupInTR101
                        zone.DcmSide.Backup85TR123In = .PanelD.BackupInTR123
                        zone.DcmOffSide.Backup85In = (.PanelA.BackupInFinal + .PanelB.BackupInFinal) / 2
                        zone.DcmOffSide.Backup85TR101In = (.PanelA.BackupInTR101 + .PanelB.BackupInTR101) / 2
                        zone.DcmOffSide.Backup85TR123In = (.PanelA.BackupInTR123 + .PanelB.BackupInTR123) / 2
                        zone.DcmOffCenter.Backup85In = (.PanelE.BackupInFinal + .PanelF.BackupInFinal) / 2
                        zone.DcmOffCenter.Backup85TR101In = (.PanelE.BackupInTR101 + .PanelF.BackupInTR101) / 2
                        zone.DcmOffCenter.Backup85TR123In = (.PanelE.BackupInTR123 + .PanelF.BackupInTR123) / 2
                        zone.DcmCenter.Backup85In = .PanelC.BackupInFinal
                        zone.DcmCenter.Backup85TR101In = .PanelC.BackupInTR101
                        zone.DcmCenter.Backup85TR123In = .PanelC.BackupInTR123
                End Select
            End With
        End If

    End Sub
End Class
End Namespace
