' Lays out one tray panel by deciding which input drives its design (unit count, open area,
' percent open area, unit density or pitch), then deriving the other quantities from it and
' writing them to the panel through its Set… properties. Driver flags come from tray-level
' overrides and panel-level flags. When none is set, type-specific defaults pick one. Units are
' then resolved in order: open area or percent open area first, then density, then pitch. Density,
' pitch, open area, percent open area, KTD area and hole area are then recomputed from the final
' count so they agree with it. Problems are reported through strDesignMsg or _errorMessage, with
' _isUnitsOK set to False.
Option Strict Off
Option Explicit On

Imports System.Math
Imports KGDefinitions.KGConst
Imports KGDefinitions.KGMathConst
Imports KGDefinitions.Enums
Imports KGTrayObjects.Downcomer
Imports KGTrayObjects.Panel

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

    ''' <summary>
    ''' pn is changed in place throughout. Index only matters on the fixed-valve early exit, where
    ''' only the call with Index 1 raises DesignUpdate. panelOnly stops tray-level flags from
    ''' driving this panel, but panel-level flags still count. It also enables the fallback driver
    ''' choice, keeps tray-level fixed-valve flags from being cleared, and forces pitch to be
    ''' recomputed.
    ''' </summary>
    Private Sub ApplyDesignToPanel(ByVal Index As Short, ByRef pn As KGTrayObjects.Panel, Optional ByVal panelOnly As Boolean = False)

        ' These values are handed to _trayFunc.Iterate on every pass of the push-valve loop, so
        ' they carry the solver state from one pass to the next.
        Dim prevGuess, prevError As Double
        Dim centerDist As Double   'Hole or valve center to center distance
        Dim rowPitch As Double     'Row pitch
        ' Each flag records whether that quantity has already been fixed for this panel. Later
        ' blocks test them in a fixed priority to choose how Units is obtained.
        Dim pitchSet, unitsSet, openAreaSet, pctOpenAreaSet, unitsDensSet As Boolean
        ' Set wherever density is written directly, so the gross-area density fallback near the
        ' end does not replace it.
        Dim unitsDensDone As Boolean = False

        ' Units start flagged whenever the tray-level units override is flagged. Only the type-3
        ' branch below clears this again.
        unitsSet = _unitsOverride.IsFlagged
        openAreaSet = False
        pctOpenAreaSet = False
        unitsDensSet = False
        pitchSet = False

        ' When the calculation is not valid, the routine returns before pn is touched, so the
        ' panel keeps its previous values.
        If _calculationValid = False Then Exit Sub

        Dim grossArea, netArea, pushOpenArea, workVal, pushFrac, bPromArea As Double
        Dim weirLgt As Double 'Weir length of downcomer
        Dim chordIn, bPromInit, bPromHoleArea, valveCount, capUnits, capPitch As Double

        With pn
            If _activatorAngleOverride Then
                ' Type-3 trays under the activator-angle override are driven by maximum percent
                ' open area. unitsSet is cleared so the open-area path, not the override count,
                ' sets Units.
                If isSFrType3Trays Then
                    pctOpenAreaSet = True
                    .SetpctOpenArea = VavPctOA.MaxOpen
                    ' Net rise is taken from CapSizeDim.ZoneLoad, converted by dividing by
                    ' MtoInCFac.
                    .NetRiseIn = CapSizeDim.ZoneLoad / _unitConverter.MtoInCFac
                    unitsSet = False
                Else
                    If intValveTypeNum = VavTypX1 Or intValveTypeNum = VavTypVG1 Then
                        'can only change the net rise
                        .NetRiseIn = ValveNetRiseIn(pn)
                    End If
                    If ispctOpenAreaF Then
                        pctOpenAreaSet = True
                        .SetpctOpenArea = pctOpenArea
                    End If
                    If _unitsOverride.IsFlagged = True Then
                        unitsSet = True
                        ' The tray-level unit count is scaled by rtActiveArea. With ZoneLoad 200
                        ' and rtActiveArea 0.25, the panel gets 50 units.
                        .SetUnits = _unitsOverride.ZoneLoad * .rtActiveArea
                    End If
                    If _panelSettingX.IsFlagged = True Then
                        unitsDensSet = True
                        .SetUnitsDens = _panelSettingX.ZoneLoad
                        unitsDensDone = True
                    End If
                End If
            Else

                ' isProvalve is True only for HG2 valves or Flexipro trays and is reset to False
                ' for all other types, so a stale value from an earlier call cannot remain.
                If intValveTypeNum = VavTypHG2 Or isFlexiproTray Then
                    .isProvalve = True
                Else
                    .isProvalve = False
                End If
                ' Fixed valves cannot be laid out without a net rise. Without it, the routine
                ' exits with isProvalve already updated but no other panel values changed.
                If isFixedValves() Then
                    If isNetRiseF Then
                        .NetRiseIn = ValveNetRiseIn(pn)
                    Else
                        strDesignMsg = coded_dsgn_inputs  '"Please enter desired valve height."
                        _isUnitsOK = False
                        If Index = 1 Then RaiseEvent DesignUpdate()
                        Exit Sub
                    End If
                End If
                ' Clearing both flags also keeps the combined base-and-row pitch test further down
                ' from making pitch the driver on sieve trays.
                If isSieveTray Then
                    .isBasePitchF = False  'dont want a message to pop up when pitch is less than pitch min
                    .isRowPitchF = False
                End If

                If isBubbleCapTray = False Then
                    If isCompetitorDesign Then
                        ' Competitor designs always drive by percent open area. Example:
                        ' OpenAreaM2 2, rtActiveArea 0.5 and GrossActiveAreaM2 5 give 100·2·0.5/5
                        ' = 20%.
                        .SetpctOpenArea = 100 * OpenAreaM2 * .rtActiveArea / .GrossActiveAreaM2
                        openAreaSet = False
                        pctOpenAreaSet = True
                    Else
                        ' Open area is taken as the driver if either the tray or the panel flag is
                        ' set, scaled to this panel by rtActiveArea.
                        If isOpenAreaF Or .isOpenAreaF Then
                            openAreaSet = True
                            .SetOpenAreaM2 = OpenAreaM2 * .rtActiveArea
                        End If
                        ' VB evaluates And before Or, so this reads (panelOnly = False And
                        ' ispctOpenAreaF) Or .ispctOpenAreaF. A panel-level flag applies even when
                        ' panelOnly is True. The same grouping holds for the units, density and
                        ' pitch tests below.
                        If panelOnly = False And ispctOpenAreaF Or .ispctOpenAreaF Then
                            pctOpenAreaSet = True
                            .SetpctOpenArea = CapSizeDim.ZoneLoad

                        End If
                    End If
                End If
                If panelOnly = False And isUnitsF Or .isUnitsF Then
                    unitsSet = True
                    .SetUnits = _unitsOverride.ZoneLoad * .rtActiveArea
                End If

                If panelOnly = False And isUnitsDensF Or .isUnitsDensF Then
                    unitsDensSet = True
                    .SetUnitsDens = _panelSettingX.ZoneLoad
                    unitsDensDone = True
                End If
                ' Pitch drives when it is flagged on the tray (outside panelOnly), flagged on the
                ' panel, or when both base and row pitch are flagged on the panel. If the panel
                ' pitch flag itself is off, global pitch comes from the base pitch, or else from
                ' _netRiseSetting.ZoneLoad.
                If panelOnly = False And isPitchF Or .isPitchF _
                                       Or (.isBasePitchF And .isRowPitchF) Then
                    pitchSet = True
                    If .isPitchF = False Then
                        If .isBasePitchF = True Then
                            .SetGlobalPitch = .BasePitchM
                        Else
                            .SetGlobalPitch = _netRiseSetting.ZoneLoad
                        End If
                    End If
                End If
                ' Row pitch override is applied regardless of which quantity drives the panel.
                If _rowPitchOverride.IsFlagged = True Then
                    .SetRowPitch = _rowPitchOverride.ZoneLoad
                End If
                If isBubbleCapTray And isPitchF Then
                    .BasePitchIn = PitchIn
                End If
                ' Fallback when nothing was chosen: with panelOnly, type-3/4 trays keep their
                ' current percent open area and other trays keep their current Units. Without
                ' panelOnly the flags stay False and the type defaults further down choose.
                If unitsSet = False And openAreaSet = False And pctOpenAreaSet = False And pitchSet = False Then
                    If panelOnly Then
                        If isSFrType3or4Trays Then
                            pctOpenAreaSet = True
                        Else
                            unitsSet = True
                        End If
                    End If
                End If

            End If

            'Get the hole diameter to later comapare to the distance from the wall
            If isMiniValve() = True Then
                ' centerDist is the spacing used for first-row push valves and mini-valve pitch.
                ' Only the X1 table entry is divided by MtoInCFac. Non-mini, non-sieve types use
                ' McValve8.
                Select Case intValveTypeNum
                    Case VavTypJ1
                        centerDist = StrValveType(5).dia
                    Case VavTypX1
                        centerDist = StrValveType(8).dia / _unitConverter.MtoInCFac
                    Case Else
                        centerDist = StrValveType(11).dia
                End Select
            ElseIf isSieveTray = True Then
                centerDist = HoleDiaIn * 12 / 100
            Else
                centerDist = McValve8
            End If
            ' Every later area ratio in this routine divides by grossArea, so it must be non-zero
            ' before any layout is attempted.
            grossArea = .GrossActiveAreaSqFt * _unitConverter.M2toFt2CFac
            ' A zero gross area would divide by zero in the percentages below, so no layout is
            ' done. The message is set and _isUnitsOK is set to False.
            If grossArea = 0 Then
                _errorMessage = ErrNoPanelGrossActiveArea
                _isUnitsOK = False
            Else
                ' netArea equals gross area except on SF trays, where promoter area is subtracted.
                ' Densities derived from units use netArea.
                netArea = grossArea
                .BPromOpenAreaFt2 = 0
                .isNoPush = True
                ' On SF trays the weir length comes from the inlet downcomer: top chord for
                ' full-arc segments, otherwise the bottom chord of DcmIn(pn, True).
                If isSFrType3or4Trays Or DcmSide.isSFTrays3T Or DcmSide.isSFTraysWithMF Or isSFrType1Trays Then
                    If DcmIn(pn, False).intType = DcmSegLarcFull Then
                        weirLgt = DcmIn(pn, False).TopChordLgtM
                    Else
                        weirLgt = DcmIn(pn, True).BtmChordLgtM
                    End If
                    .intBubblePromotersType = intBubblePromotersType
                    If intBubblePromotersType = BPromNone Then
                        .SetBubbleProm = 0
                    Else

                        ' Promoter count is the weir length scaled and divided by a per-type
                        ' spacing, truncated with Fix. Example: weirLgt 2 gives 2·3.2808/3.06 =
                        ' 2.14, so 2 promoters.
                        If .intBubblePromType = 5 Then
                            .SetBubbleProm = Fix(weirLgt * 3.2808 / 9.5733)
                        Else
                            .SetBubbleProm = Fix(weirLgt * 3.2808 / 3.06)
                        End If
                    End If
                    bPromInit = 0
                    If .intBubblePromType = 5 Then
                        bPromHoleArea = 2.25 / 12
                    Else
                        bPromHoleArea = 3 / 12
                    End If
                    ' Promoter open area is count × holes per promoter × per-hole area. Type 5
                    ' uses the smaller per-hole area.
                    .BPromOpenAreaFt2 = .BubbleProm * .BPromHoles * bPromHoleArea

                    ' No first-row push valves are placed when promoters exist or for the listed
                    ' valve and tray types. Otherwise the count is the usable chord divided by
                    ' centerDist, truncated. Example: usable 55.5 with centerDist 3 gives
                    ' Fix(18.5) = 18.
                    If .BubbleProm > 0 Or DcmSide.isSFTrays3T Or intValveTypeNum = VavTypA1 Or isFlexiproTray Or intValveTypeNum = VavTypHG2 Then
                        .PushValves1stRow = 0
                    Else
                        If DcmIn(pn, False).intType = DcmSegLarcFull Then
                            chordIn = (CenterDowncomer.BtmEfChordLgtFt * 12)
                        Else
                            chordIn = weirLgt / _unitConverter.MtoInCFac
                        End If

                        ' With a positive wall distance, one ring width plus the support ledge is
                        ' deducted. Otherwise three ring widths are deducted.
                        If _hasWallDistance And WallDistanceM > 0 Then
                            .PushValves1stRow = Fix((chordIn - RingWdtIn - SupportLedgeWidthIn) / centerDist)
                        Else
                            .PushValves1stRow = Fix((chordIn - 3 * RingWdtIn) / centerDist)
                        End If

                    End If
                    ' Blocked promoter area is count × promoter length × a per-type width factor,
                    ' divided by 16 and 144. This area is separate from the promoter open area
                    ' above.
                    If .intBubblePromType = 5 Then
                        bPromArea = .BubbleProm * .BPromLgtIn * 2.25 * 3 / 16 / 144
                    Else
                        bPromArea = .BubbleProm * .BPromLgtIn * 2.6875 * 3 / 16 / 144
                    End If
                    .ActiveAreaBPromSqFt = bPromArea
                    netArea = grossArea - bPromArea * _unitConverter.M2toFt2CFac
                Else
                    .ActiveAreaBPromSqFt = 0
                End If
                ' A1 valves always suppress push valves on SF trays. HG2 and Flexipro suppress
                ' them only outside detail design. Non-SF trays keep the True set earlier.
                If isSFrType3or4Trays Or isSFTraysWithMFOr3T Or isSFrType1Trays Then
                    If intValveTypeNum = VavTypA1 Or (isDetailDesign = False And (intValveTypeNum = VavTypHG2 Or isFlexiproTray)) Then
                        .isNoPush = True
                    Else
                        .isNoPush = False
                    End If
                End If
                ' On MF or 3T trays the under-plate push count and percent are kept consistent. A
                ' flagged count fixes the percent. Otherwise the percent (12 by default) fixes the
                ' count. Example: 12% of a 10 ft² plate with 0.05 ft² per valve gives Fix(24) = 24
                ' valves.
                If isSFTraysWithMFOr3T Then
                    If intValveTypeNum = VavTypHG2 Or isFlexiproTray Then
                        .SetPushValvesUnderPlate = 0
                    Else
                        If .isPushValvesUnderPlateF Then
                            .SetPctOpenAreaUnderPlate = 100 * .PushValvesUnderPlate * ComputeTrayValue(intValveTypeNum, True) / (.PlateAreaM2 / _unitConverter.M2toFt2CFac)
                        Else
                            If .isPctOpenAreaUnderPlateF = False Then
                                .SetPctOpenAreaUnderPlate = 12
                            End If
                            .SetPushValvesUnderPlate = Fix(.PctOpenAreaUnderPlate * 0.01 * .PlateAreaM2 / _unitConverter.M2toFt2CFac / ComputeTrayValue(intValveTypeNum, True))
                        End If
                        ' Under-plate open area is always rebuilt from the final count, so it
                        ' matches the truncated value.
                        .OpenAreaUnderPlateM2 = .PushValvesUnderPlate * ComputeTrayValue(intValveTypeNum, True) * _unitConverter.M2toFt2CFac
                    End If
                End If


                ' Baffle trays take under-plate open area from units × hole area, from a flagged
                ' panel percent, or from the tray percent hole area. The percent is then
                ' recomputed from that area, and the tray Units is split across passes.
                If isBaffleTray Then
                    If .isUnitsF = True Then
                        .OpenAreaUnderPlateM2 = .Units * ValveHoleArea * _unitConverter.M2toFt2CFac
                    Else
                        If .isPctOpenAreaUnderPlateF = True Then
                            .OpenAreaUnderPlateM2 = .GrossActiveAreaM2 * .PctOpenAreaUnderPlate / 100
                        Else
                            If isPctHoleAreaF Then
                                .SetPctOpenAreaUnderPlate = PctHoleArea
                                .OpenAreaUnderPlateM2 = .GrossActiveAreaM2 * .PctOpenAreaUnderPlate / 100
                            Else
                                .OpenAreaUnderPlateM2 = .Units * ValveHoleArea * _unitConverter.M2toFt2CFac
                            End If
                        End If
                    End If
                    .SetPctOpenAreaUnderPlate = 100 * .OpenAreaUnderPlateM2 / .GrossActiveAreaM2
                    ' Two-pass panels get a third of the tray units except on disc-and-donut
                    ' trays. Three- and four-pass panels share by gross-area ratio. Example: three
                    ' passes, Units 300, panel 40 of 120 ft² gives 100.
                    Select Case intPasses
                        Case VavOnePass
                            .SetUnits = Units
                        Case VavTwoPass
                            If isDiscAndDonutTray Then
                                .SetUnits = Units
                            Else
                                .SetUnits = Units / 3
                            End If
                        Case VavThreePass
                            .SetUnits = Units * .GrossActiveAreaSqFt / ActiveAreaSqFt
                        Case VavFourPass
                            .SetUnits = Units * 3 * .GrossActiveAreaSqFt / ActiveAreaSqFt
                    End Select
                End If
                ' Plate height always follows the inlet downcomer.
                .PlateHtM = DcmIn(pn, False).PlateHtM
                ' Bubble caps start from minimum pitch and row pitch. When rows per path is
                ' flagged, row pitch spreads the flow path over the rows. Example: a 3 ft path, 4
                ' rows and CapODIn 3 give (36 − 1.083 − 3)/3 ≈ 10.64.
                If isBubbleCapTray Then
                    centerDist = PitchMinIn
                    rowPitch = RowPitchMinIn
                    If isPitchF = False Then
                        .SetGlobalPitch = PitchMinIn * _unitConverter.MtoInCFac
                        .BasePitchIn = centerDist
                    End If

                    If .isNoOfRowsPerPathF Then
                        If .NoOfRowsPerPath < 3 Then
                            rowPitch = .FlowPathLgtFt * 12 / 3
                        Else
                            rowPitch = (.FlowPathLgtFt * 12 - 13 / 12 - CapODIn) / (.NoOfRowsPerPath - 1)
                        End If
                    End If
                    If _rowPitchOverride.IsFlagged = False Then
                        .SetRowPitch = rowPitch * _unitConverter.MtoInCFac
                    End If
                    ' Bubble caps with no units or density driver are always pitch-driven.
                    If unitsSet = False And unitsDensSet = False Then
                        pitchSet = True
                    End If
                Else
                    ' Type defaults when no units, pitch or density driver exists. Under the
                    ' activator-angle override with isMaxFrac, 12% open area is used. Otherwise
                    ' the listed valve types get McValve8 pitch, and the branches below add
                    ' type-specific percent or pitch choices.
                    If unitsSet = False And pitchSet = False And unitsDensSet = False Then
                        If _activatorAngleOverride And isMaxFrac Then
                            If pctOpenAreaSet = False Then
                                .SetpctOpenArea = 12
                                pctOpenAreaSet = True
                            End If
                        Else
                            If intValveTypeNum = VavTypG4 Or intValveTypeNum = VavTypHG3 _
                                    Or intValveTypeNum = VavTypQ1 Or intValveTypeNum = VavTypVG4 _
                                    Or intValveTypeNum = VavTypJ4 Or intValveTypeNum = VavTypF2 _
                                    Or intValveTypeNum = VavTypG14 Then  'G4Hi valve

                                .SetGlobalPitch = McValve8 * _unitConverter.MtoInCFac
                                pitchSet = True
                            End If

                            If _activatorAngleOverride Then
                                If intValveTypeNum = 0 Or intValveTypeNum = VavTypT1 _
                                        Or intValveTypeNum = VavTypHG2 Or intValveTypeNum = VavTypG24 Or intValveTypeNum = VavTypVG4 _
                                        Or intValveTypeNum = VavTypTS Then

                                    .SetGlobalPitch = McValve8 * _unitConverter.MtoInCFac
                                    pitchSet = True
                                End If

                                If isMiniValve() = True Then
                                    If pctOpenAreaSet = False Then
                                        .SetpctOpenArea = VavPctOA.MaxOpen
                                        pctOpenAreaSet = True
                                    End If
                                End If

                                If intValveTypeNum = VavTypT2 Then
                                    If pctOpenAreaSet = False Then
                                        .SetpctOpenArea = VavPctOA.MaxOpen
                                        pctOpenAreaSet = True
                                    End If
                                End If

                                ' Sieve trays use _maxVelocity as their percent open area when
                                ' neither open-area driver is set.
                                If isSieveTray = True Then
                                    If openAreaSet = False And pctOpenAreaSet = False Then
                                        .SetpctOpenArea = _maxVelocity
                                        pctOpenAreaSet = True
                                    End If
                                End If
                            Else
                                If isMiniValve() = True Then
                                    .SetGlobalPitch = centerDist * _unitConverter.MtoInCFac
                                    pitchSet = True
                                End If

                                ' S2 valves get a percent open area from vapor load, clamped to
                                ' 22–30. When either density is not positive, 22.5 is used. The
                                ' value is written only when isDesignSet is False, but
                                ' pctOpenAreaSet is raised either way.
                                If intValveTypeNum = VavTypS2 Then
                                    If openAreaSet = False And pctOpenAreaSet = False Then
                                        If isDesignSet = False Then
                                            If EighthZone.LiqDensKgM3 > 0 And EighthZone.VapDensKgM3 > 0 Then
                                                ' workVal is VapRateCFS / √(Cs·ρL/ρV), then
                                                ' expressed as percent of ActiveAreaSqFt. Example: a
                                                ' raw 35 is clamped to 30 and a raw 18 to 22.
                                                workVal = EighthZone.VapRateCFS / Sqrt(Cs * EighthZone.LiqDensKgM3 / EighthZone.VapDensKgM3)
                                                workVal = 100 * workVal / ActiveAreaSqFt
                                                If workVal > 30 Then
                                                    workVal = 30
                                                End If
                                                If workVal < 22 Then
                                                    workVal = 22
                                                End If
                                            Else
                                                workVal = 22.5
                                            End If
                                            .SetpctOpenArea = workVal
                                            ' The tray-level percent always follows the left
                                            ' panel. Other panels can only lower it below
                                            ' CapSizeDim.ZoneLoad.
                                            If .intType = PanelSegLeft Then
                                                Me.SetpctOpenArea = workVal
                                            Else
                                                If workVal < CapSizeDim.ZoneLoad Then
                                                    Me.SetpctOpenArea = workVal
                                                End If
                                            End If
                                        End If
                                        pctOpenAreaSet = True
                                    End If
                                End If
                            End If

                        End If

                        ' A density override supplies unit density from the default velocity or
                        ' from InterpolateTableValue, divided by M2toFt2CFac.
                        If HasDensityOverride = True Then
                            If UseDefaultVelocity = True Then
                                .SetUnitsDens = DefaultValveVelocity / _unitConverter.M2toFt2CFac
                            Else
                                .SetUnitsDens = InterpolateTableValue() / _unitConverter.M2toFt2CFac
                            End If
                            unitsDensSet = True
                        End If
                    End If
                End If

                ' For fixed valves a units driver wins outright. Open-area flags are cleared on
                ' the panel and, outside panelOnly, on the tray settings too, so later calls do
                ' not switch back to open area.
                If unitsSet Then
                    If isFixedValves() Then
                        .isOpenAreaF = False
                        .ispctOpenAreaF = False
                        If panelOnly = False Then
                            _fixedValveSetting.IsFlagged = False
                            CapSizeDim.IsFlagged = False
                        End If
                        openAreaSet = False
                        pctOpenAreaSet = False
                    End If
                End If
                'This is the valve tray open area calculation
                If pctOpenAreaSet = True Or openAreaSet = True Then
                    If pctOpenAreaSet = True Then
                        ' Center panels on three-, four- and six-pass trays copy the open area
                        ' already held by FirstPanel, SecondPanel or ThirdPanel unless their own
                        ' percent is flagged.
                        Select Case intPasses
                            Case VavOnePass, VavTwoPass
                                .SetOpenAreaM2 = grossArea * .pctOpenArea / 100
                            Case VavThreePass
                                If .intType = PanelSegCenter And .ispctOpenAreaF = False Then
                                    .SetOpenAreaM2 = FirstPanel.OpenAreaM2
                                Else
                                    .SetOpenAreaM2 = grossArea * .pctOpenArea / 100
                                End If

                            Case VavFourPass
                                Select Case .intType
                                    Case PanelSegCenter
                                        If .ispctOpenAreaF = True Then
                                            .SetOpenAreaM2 = grossArea * .pctOpenArea / 100
                                        Else
                                            .SetOpenAreaM2 = FirstPanel.OpenAreaM2
                                        End If
                                    Case PanelSegCenterOTA
                                        If .ispctOpenAreaF = True Then
                                            .SetOpenAreaM2 = grossArea * .pctOpenArea / 100
                                        Else
                                            .SetOpenAreaM2 = SecondPanel.OpenAreaM2
                                        End If

                                    Case Else

                                        .SetOpenAreaM2 = grossArea * .pctOpenArea / 100
                                End Select
                            Case VavSixPass
                                Select Case .intType
                                    Case PanelSegCenter
                                        If .ispctOpenAreaF = True Then
                                            .SetOpenAreaM2 = grossArea * .pctOpenArea / 100
                                        Else
                                            .SetOpenAreaM2 = FirstPanel.OpenAreaM2
                                        End If

                                    Case PanelSegCenterOTA
                                        If .ispctOpenAreaF = True Then
                                            .SetOpenAreaM2 = grossArea * .pctOpenArea / 100
                                        Else
                                            .SetOpenAreaM2 = SecondPanel.OpenAreaM2
                                        End If

                                    Case PanelSegOTA
                                        If .ispctOpenAreaF = True Then
                                            .SetOpenAreaM2 = grossArea * .pctOpenArea / 100
                                        Else
                                            .SetOpenAreaM2 = ThirdPanel.OpenAreaM2
                                        End If

                                    Case Else
                                        .SetOpenAreaM2 = grossArea * .pctOpenArea / 100
                                End Select
                        End Select
                    Else
                        .SetpctOpenArea = 100 * .OpenAreaM2 / grossArea 'isOpenAreaF
                    End If
                    ' Once open area has set the count for fixed valves, the panel's units,
                    ' density and pitch flags are cleared so they cannot compete on later calls.
                    If isFixedValves() = True Then
                        .isUnitsF = False
                        .isUnitsDensF = False
                        .isPitchF = False
                    End If
                    If isSFrType3or4Trays Or isSFTraysWithMFOr3T Or isSFrType1Trays Then
                        If intValveTypeNum = VavTypA1 Or (isDetailDesign = False And (intValveTypeNum = VavTypHG2 Or isFlexiproTray)) Then
                            .isNoPush = True
                            .isPushValvesF = True
                        End If
                        ' workVal is the open area left for valves after promoter open area is
                        ' removed.
                        workVal = .OpenAreaSqFt - .BPromOpenAreaFt2
                        If .ispctPushF And isSFrType3or4Trays Then
                            pushFrac = .pctPushOverall * 0.01
                            ' With push fraction f, standard area a and push area b, this solves
                            ' N·a + P·b = workVal with P = f·(N+P). Units is then P/f = N+P.
                            ' Example: f 0.2, workVal 10, a 0.1, b 0.05 gives N ≈ 88.9 and Units ≈
                            ' 111.1. With f = 0, Units = N.
                            valveCount = workVal * (pushFrac - 1) / (ValveOpenAreaFt2(pn, False) * (pushFrac - 1) - pushFrac * ComputeTrayValue(intValveTypeNum, False))
                            If pushFrac > 0 Then
                                .SetUnits = (workVal - valveCount * ValveOpenAreaFt2(pn, False)) / (pushFrac * ComputeTrayValue(intValveTypeNum, False))
                            Else
                                .SetUnits = valveCount
                            End If
                        Else
                            If DcmSide.isSFTraysWithMF Then
                                pushOpenArea = .PushValvesUnderPlate * ComputeTrayValue(intValveTypeNum, True)
                                valveCount = (workVal - pushOpenArea) / ValveOpenAreaFt2(pn, False)
                                ' Fix(x + 0.5) rounds the standard-valve count half up, for
                                ' example 10.6 becomes 11. The fixed push valves are then added.
                                .SetUnits = Fix(valveCount + 6 / 12) + .PushValvesUnderPlate
                            Else
                                If .isPushValvesF = True Then
                                    pushOpenArea = .PushValvesOverall * ComputeTrayValue(intValveTypeNum, False)
                                    valveCount = (workVal - pushOpenArea) / ValveOpenAreaFt2(pn, False)
                                    .SetUnits = Fix(valveCount + 6 / 12) + .PushValvesOverall
                                Else
                                    ' The push count is solved iteratively. pushCalc is the gap
                                    ' between the guessed push count and pushFrac of the total.
                                    ' _trayFunc.Iterate adjusts pushGuess, and the loop stops when
                                    ' it returns a positive value or after 18 passes, keeping the
                                    ' last values.
                                    pushFrac = .DefaultPctPushOnPanel * 0.01
                                    Dim nonPushFrac As Double = 1 - pushFrac
                                    Dim iter As Short
                                    Dim pushGuess, iterStep, pushCalc, iterTarget As Double
                                    Dim iterFlag As Short = 1
                                    iterStep = 1
                                    iterTarget = 3.5 * 16 / 144
                                    pushGuess = workVal / ValveOpenAreaFt2(pn, False) * pushFrac
                                    Dim iterMin As Double = 0
                                    Dim iterTol As Double = 0.075

                                    For iter = 1 To 18
                                        pushOpenArea = (pushGuess + .PushValves1stRow + .PushValvesUnderPlate) * ComputeTrayValue(intValveTypeNum, False)
                                        valveCount = (workVal - pushOpenArea) / ValveOpenAreaFt2(pn, False)
                                        pushCalc = pushGuess - (valveCount + pushGuess) * pushFrac
                                        If _trayFunc.Iterate(pushGuess, pushCalc, iterStep, iterTarget, iterMin, iterTol, iterFlag, prevGuess, prevError) > 0 Then Exit For
                                    Next
                                    ' The total also includes the first-row and under-plate push
                                    ' valves, which are excluded from the iterated count.
                                    .SetUnits = valveCount + pushGuess + .PushValves1stRow + .PushValvesUnderPlate
                                End If
                            End If
                        End If
                    Else
                        If .OpenAreaSqFt > 0 And isBaffleTray = False Then
                            ' Counts round up unless the fractional part is at most 0.25.
                            ' Area/per-valve ratio 100.2 gives 100 and 100.3 gives 101. Baffle
                            ' trays and zero open area get 0.
                            .SetUnits = 1 + Fix(.OpenAreaSqFt / ValveOpenAreaFt2(pn, False) - 0.25)
                        Else
                            .SetUnits = 0
                        End If
                    End If

                    unitsSet = True
                End If
                If unitsSet = False Then
                    If unitsDensSet Then
                        ' The +0.01 keeps a product that lands just below a whole number from
                        ' being truncated one unit short by Fix.
                        .SetUnits = Fix(.UnitsDenspSqFt / _unitConverter.M2toFt2CFac * netArea + 0.01)
                        unitsSet = True
                    End If
                End If
                ' A flagged rows-per-path setting always re-derives row pitch before any
                ' pitch-based count.
                If .isNoOfRowsPerPathF Then
                    .RowPitchIn = RowPitchInFor(pn)
                End If
                If unitsSet = False Then
                    ' Pitch-driven counts come from UnitsBCFor for bubble caps. Otherwise they
                    ' come from the row or base-pitch routines, with under-plate push valves added
                    ' on MF or 3T trays.
                    If pitchSet Then
                        If isBubbleCapTray Then
                            .SetUnits = UnitsBCFor(pn, True)
                        Else
                            If isSuperFracTrays = True Then
                                If isDetailDesign And (.isBasePitchF Or .isRowPitchF Or .isNoOfRowsPerPathF) Then
                                    valveCount = ComputeActiveRowCount(1, .RowPitchIn, .BasePitchIn, pn)
                                Else
                                    valveCount = ComputeBasePitch(1, .PitchIn, pn)
                                End If
                                If isSFTraysWithMFOr3T = True Then
                                    .SetUnits = valveCount + .PushValvesUnderPlate
                                Else
                                    .SetUnits = valveCount
                                End If
                            Else
                                .SetUnits = ComputeBasePitch(1, .PitchIn, pn)
                            End If
                        End If
                    End If
                End If
                ' Density is always recomputed from the final Units over netArea and marked done.
                ' This also replaces any density set as a driver earlier.
                .SetUnitsDens = .Units / netArea
                unitsDensDone = True
                ' Units-driven bubble caps solve pitch back from the count before NumPitchPotnID
                ' runs.
                If isBubbleCapTray Then
                    If unitsSet = True Then
                        SolvePanelPitch(.Units, pn)
                    End If
                    NumPitchPotnID(pn)
                End If

                ' Pitch is recomputed from the final count unless tray pitch is flagged and not
                ' panelOnly. If under-plate push valves exceed Units, they and their open area are
                ' zeroed and the full count is used.
                If isPitchF = False Or panelOnly Then
                    If isBubbleCapTray = False Then
                        If isSFTraysWithMFOr3T Then
                            capUnits = .Units - .PushValvesUnderPlate
                            If capUnits < 0 Then
                                .SetPushValvesUnderPlate = 0
                                .OpenAreaUnderPlateM2 = 0
                                capUnits = .Units
                            End If
                        Else
                            capUnits = .Units
                        End If
                        ' With isNewUnitCount, row pitch is solved unless the base pitch is
                        ' flagged, and global pitch follows the base pitch. Otherwise
                        ' McBubbleCapPitc sets the pitch unless the base pitch is flagged.
                        If isNewUnitCount = True Then
                            If .isBasePitchF = False Or (.isBasePitchF = False And .isNoOfRowsPerPathF = False) Then
                                SolveRowPitch(centerDist, .Units, pn)
                            End If
                            .SetGlobalPitch = .BasePitchM
                        Else
                            capPitch = McBubbleCapPitc(capUnits, pn) * _unitConverter.MtoInCFac
                            If .isBasePitchF = True Then
                                .SetGlobalPitch = .BasePitchM
                            Else
                                .SetGlobalPitch = capPitch
                            End If
                        End If
                    End If
                End If

                If unitsDensDone = False Then
                    .SetUnitsDens = .Units / grossArea
                End If

                ' Open area is rebuilt from the final counts, so it reflects rounding. Example:
                ' 100 units with 20 push valves, standard 0.1, push 0.05 and no promoters give 8 +
                ' 1 = 9 ft² before conversion.
                valveCount = .Units - .PushValvesOverall

                .PushValvesOpenAreaFt2 = .PushValvesOverall * ComputeTrayValue(intValveTypeNum, False)

                .SetOpenAreaM2 = (valveCount * ValveOpenAreaFt2(pn, False) + .PushValvesOpenAreaFt2 + .BPromOpenAreaFt2) * _unitConverter.M2toFt2CFac

                .SetpctOpenArea = 100 * .OpenAreaSqFt / .GrossActiveAreaSqFt

                ' Baffle trays replace the valve-based open area with the downcomer opening,
                ' divided by three for the listed downcomer types and capped at the curtain area.
                ' Percentages use open plus gross area as the base. The uncorrected value is
                ' stored before the cap.
                If isBaffleTray = True Then
                    .SetOpenAreaM2 = DcmIn(pn, False).OpeningAreaM2
                    If DcmIn(pn, False).intType = DcmSegBaffleD And isDiscAndDonutTray = False Then
                        .SetOpenAreaM2 = DcmIn(pn, False).OpeningAreaM2 / 3
                    End If
                    If DcmIn(pn, False).intType = DcmSegBaffleL Or DcmIn(pn, False).intType = DcmSegBaffleT Then
                        .SetOpenAreaM2 = DcmIn(pn, False).OpeningAreaM2 / 3
                    End If
                    .PctOpenAreaUncorrected = 100 * .OpenAreaM2 / (.OpenAreaM2 + .GrossActiveAreaM2)
                    If .OpenAreaM2 > DcmIn(pn, False).CurtainAreaM2 Then
                        .SetOpenAreaM2 = DcmIn(pn, False).CurtainAreaM2
                    End If
                    .SetpctOpenArea = 100 * .OpenAreaM2 / (.OpenAreaM2 + .GrossActiveAreaM2)
                End If


                ' KTD open area is per-unit area × Units, and its percent uses the panel's gross
                ' area in square feet.
                .KTDOpenAreaFt2 = KTDUnitOpAreaFt2(pn) * .Units
                .KTDPctOpenArea = 100 * .KTDOpenAreaFt2 / .GrossActiveAreaSqFt
                If ispctCoverageF Then
                    .SetpctCoverage = _coverageOverride.ZoneLoad
                End If
                ' Hole area counts push valves at PushValveHoleArea and other units at
                ' ValveHoleArea. Which push count applies depends on the tray family, and some
                ' families count every unit as standard.
                If isSFrType3or4Trays Or isSFrType1Trays Then
                    .HoleAreaSqFt = .BPromOpenAreaFt2 + (.Units - .PushValvesOverall) * ValveHoleArea + .PushValvesOverall * PushValveHoleArea
                Else
                    If (DcmSide.isSFTraysWithMF Or DcmSide.isSFTrays3T) And (intValveTypeNum = VavTypHG2) = False And isFlexiproTray = False Then

                        .HoleAreaSqFt = (.Units - .PushValvesUnderPlate) * ValveHoleArea + .PushValvesUnderPlate * PushValveHoleArea
                    Else
                        .HoleAreaSqFt = .Units * ValveHoleArea
                    End If
                End If

                ' A panel with no valves is reported through _errorMessage only, and
                ' _isUnitsOK is set to False. Baffle trays are exempt because they carry no
                ' valves.
                If pn.Units = 0 And isBaffleTray = False Then
                    ' Competitor designs report NumValveToBig. Other designs report a fixed text
                    ' message.
                    If isCompetitorDesign Then
                        _errorMessage = NumValveToBig
                    Else
                        _errorMessage = "Panel cannot accommodate valves"
                    End If
                    _isUnitsOK = False
                End If
            End If
        End With

    End Sub

End Class
End Namespace
