' Recomputes a multi-panel tray design after one tray-level control is edited, settling conflicts
' between tray-wide and per-panel fixed values before rerunning the panel calculations. When the
' previous calculation is invalid, TrayGeomCalc rebuilds everything. Otherwise each panel is
' adjusted, units are redistributed by _trayType, and the fixed flags that must give way are
' cleared. UpdatePanelValues (flexipro trays) and ApplyDesignToPanel then run panel by panel, each
' followed by a check of the shared _isUnitsOK field. A fully successful run ends with density
' overrides, pitch and net-rise follow-ups and ProcessDesignUpdate.
Imports KGTrayObjects
Imports Bootstrap

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region " Design Calculations "

#Region " Assign Data to System "
    ''' <summary>
    ''' ctrlNum names the edited control and decides which side of a conflict wins: 1 goes with
    ''' units flags, 2 with density, 3 with open area, 4 with percent open area, 5 with pitch, 6
    ''' with coverage and 8 with row pitch. When it matches, the panel flags of that kind are
    ''' cleared so the tray value applies; in several branches a different ctrlNum clears the
    ''' tray-level flag instead. ctrlSetIndex is passed to every panel pass and decides whether
    ''' DesignUpdate is raised. isUnits changes how units are split for four- and six-panel trays
    ''' and locks panel flags after their passes.
    ''' </summary>
    Private Sub ApplyTrayChange(ByVal ctrlNum As Short, ByVal ctrlSetIndex As Short, Optional ByVal isDefault As Boolean = False, Optional ByVal isUnits As Boolean = False)
        ' Both guards return before anything is reset: with no geometry needed, or while UF
        ' calculations are unfinished, the tray keeps its current values and no event is raised.
        If isGeomNeed = False Then Exit Sub
        If _ufCalcsComplete = False Then Exit Sub                               'UF Calcs in Progress
        ' _isUnitsOK starts true for this run and is read after every panel pass below, so those
        ' passes are what turn it false when a panel design fails.
        _isUnitsOK = True
        If isGeomNeed = False Then Exit Sub
        ' The pitch warning flag is cleared and ResetZones is called before either calculation
        ' path runs.
        _hasPitchWarning = False
        ResetZones()
        ' RiseInTrayPanelA collects the largest panel net rise for the fixed-valve step near the
        ' end. The five saved flags hold the tray-level override flags during that step so they
        ' can be written back after it.
        Dim RiseInTrayPanelA As Double
        Dim savedUnitsFlag As Boolean
        Dim savedPanelFlag As Boolean
        Dim savedNetRiseFlag As Boolean
        Dim savedFixedValveFlag As Boolean
        Dim savedCapSizeFlag As Boolean
        Dim UnitsFPPreEach As Double
        ' These six locals hold each panel's ispctOpenAreaF from before a flexipro tray forces the
        ' flag on. They are written back on the success path and on the error exits raised for
        ' ctrlSetIndex 1.
        Dim ispctOpenAreaFBeforeFixedVFATLH As Boolean = False
        Dim ispctOpenAreaFBeforeFixedVFATLV As Boolean = False
        Dim ispctOpenAreaFBeforeFixedVFATUH As Boolean = False
        Dim ispctOpenAreaFBeforeFixedVFATUV As Boolean = False
        Dim ispctOpenAreaFBeforeFixedVFATDH As Boolean = False
        Dim ispctOpenAreaFBeforeFixedVFADRH As Boolean = False
        ' With an invalid previous calculation the whole geometry is rebuilt by TrayGeomCalc, and
        ' everything in the Else branch is skipped for this call, including the panel passes and
        ' DesignUpdate.
        If _calculationValid = False Then
            TrayGeomCalc(ctrlSetIndex, False, False)
        Else
            'Subsequent Panels Set
            pnlAdjust(FirstPanel)
            ' Panel count follows _trayType: values above 1, 2 and 3 add the second, third and
            ' fourth panels, and any value above 4 adds the fifth and sixth together. The later
            ' passes use the same pattern.
            If _trayType > 1 Then
                pnlAdjust(SecondPanel)
            End If
            If _trayType > 2 Then
                pnlAdjust(ThirdPanel)
            End If
            If _trayType > 3 Then
                pnlAdjust(FourthPanel)
            End If
            If _trayType > 4 Then
                pnlAdjust(FifthPanel)
                pnlAdjust(SixthPanel)
            End If
            ' _compUnitCodeF is cleared on every adjustment run. It can be set again only by the
            ' pitch check that runs after all passes succeed, and that check then reruns the
            ' design of the first four panels.
            _compUnitCodeF = False
            ' Flexipro trays first settle their own FPF flags for units, density, pitch, open area
            ' and coverage. The fixed-units block and the blocks after it still run for these
            ' trays afterwards.
            If isFlexiproTray Then                                                  'FPF Tray
                If isUnitsFPF Then                                                  'FPF Units
                    ' Units are split across panels according to _trayType, and values with no
                    ' Case here, such as 5, leave panel units untouched. A panel with fixed units
                    ' keeps them and the other panels take what is left of the tray value. When
                    ' every relevant panel is fixed, nothing is left to distribute, so the
                    ' tray-level units flag is cleared instead.
                    Select Case _trayType
                    Case 1
                        ' With one panel, tray and panel values conflict directly: editing control
                        ' 1 unfixes the panel, and any other edit unflags the tray value. The
                        ' panel is then assigned UnitsFP in full.
                        If FirstPanel.isUnitsFPF Then                               'i is also FPF Units
                            If ctrlNum = 1 Then
                                FirstPanel.isUnitsFPF = False
                            Else                                                    'Other Side
                                _unitsSet.IsFlagged = False
                            End If                                                  'Other Side
                        End If                                                      'i is also FPF Units
                        FirstPanel.SetUnitsFP = UnitsFP
                    Case 2
                        ' On side-stream trays without the activator angle override, the
                        ' tray-level FPF units flag is dropped so each panel keeps its own units.
                        If IsSideStreamFPF() And _activatorAngleOverride = False Then   'Side Stream
                            _unitsSet.IsFlagged = False
                        Else
                            ' If the first panel is fixed and the second is not, the second gets
                            ' the rest of ZoneLoad: ZoneLoad 40 with the first fixed at 15 gives
                            ' the second 25. Otherwise UnitsFP is halved with the odd unit going
                            ' to the second panel: 25 gives Fix(13.0) = 13 and 12, while 24 gives
                            ' Fix(12.5) = 12 and 12.
                            If FirstPanel.isUnitsFPF And _activatorAngleOverride = False Then    'i is also FPF Units
                                If SecondPanel.isUnitsFPF Then                      'j is also FPF Units
                                    _unitsSet.IsFlagged = False
                                Else
                                    SecondPanel.SetUnitsFP = _unitsSet.ZoneLoad - FirstPanel.UnitsFP
                                End If                                              'j is also FPF Units
                            Else
                                SecondPanel.SetUnitsFP = Fix(UnitsFP * 0.5 + 0.5)
                                FirstPanel.SetUnitsFP = UnitsFP - SecondPanel.UnitsFP
                            End If                                                  'i is also FPF Units
                        End If                                                      'Side Stream
                    Case 3
                        If IsSideStreamFPF() And _activatorAngleOverride = False Then   'Side Stream
                            _unitsSet.IsFlagged = False
                        Else
                            ' With three panels and the first fixed, a fixed second leaves the
                            ' third with the remainder. An unfixed second instead gets what is
                            ' left after the third takes its rounded active-area share. With the
                            ' first unfixed, the second and third take rounded shares of UnitsFP
                            ' and the first absorbs the rounding remainder.
                            If FirstPanel.isUnitsFPF And _activatorAngleOverride = False Then    'i is also FPF Units
                                If SecondPanel.isUnitsFPF Then                      'j is also FPF Units
                                    If ThirdPanel.isUnitsFPF Then                   'k is also FPF Units
                                        _unitsSet.IsFlagged = False
                                    Else
                                        ' Example: ZoneLoad 90 with the first fixed at 30 and the
                                        ' second at 25 leaves the third 35.
                                        ThirdPanel.SetUnitsFP = _unitsSet.ZoneLoad - FirstPanel.UnitsFP - SecondPanel.UnitsFP
                                    End If                                          'k is also FPF Units
                                Else
                                    ' Example: ZoneLoad 100, first fixed at 40 and third
                                    ' rtActiveArea 0.3 give the third Fix(30.5) = 30 and the
                                    ' second 100 - 40 - 30 = 30.
                                    ThirdPanel.SetUnitsFP = Fix(_unitsSet.ZoneLoad * ThirdPanel.rtActiveArea + 0.5)
                                    SecondPanel.SetUnitsFP = _unitsSet.ZoneLoad - FirstPanel.UnitsFP - ThirdPanel.UnitsFP
                                End If                                              'j is also FPF Units
                            Else
                                SecondPanel.SetUnitsFP = Fix(UnitsFP * SecondPanel.rtActiveArea + 0.5)
                                ThirdPanel.SetUnitsFP = Fix(UnitsFP * ThirdPanel.rtActiveArea + 0.5)
                                FirstPanel.SetUnitsFP = UnitsFP - SecondPanel.UnitsFP - ThirdPanel.UnitsFP
                            End If                                                  'i is also FPF Units
                        End If                                                      'Side Stream
                    Case 4
                        If IsSideStreamFPF() And _activatorAngleOverride = False Then   'Side Stream
                            _unitsSet.IsFlagged = False
                        Else
                            ' Four-panel trays work in pairs whose values count twice, so 2*first
                            ' + 2*second equals the tray value. Example: UnitsFP 100 with a
                            ' second-panel rtActiveArea of 0.2 gives the second Fix(20.5) = 20 and
                            ' the first (100 - 40) / 2 = 30.
                            If FirstPanel.isUnitsFPF And _activatorAngleOverride = False Then    'i is also FPF Units
                                If SecondPanel.isUnitsFPF Then                      'j is also FPF Units
                                    _unitsSet.IsFlagged = False
                                Else
                                    SecondPanel.SetUnitsFP = (_unitsSet.ZoneLoad - 2 * FirstPanel.UnitsFP) / 2
                                End If                                              'j is also FPF Units
                            Else
                                SecondPanel.SetUnitsFP = Fix(UnitsFP * SecondPanel.rtActiveArea + 0.5)
                                FirstPanel.SetUnitsFP = (UnitsFP - 2 * SecondPanel.UnitsFP) / 2
                            End If                                                  'i is also FPF Units
                            ' The third and fourth panels form a second pair under the same
                            ' doubling rule. A fixed third leaves the fourth (ZoneLoad - 2*third)
                            ' / 2, and when both are fixed the tray flag is released.
                            If ThirdPanel.isUnitsFPF And _activatorAngleOverride = False Then    'k is also FPF Units
                                If FourthPanel.isUnitsFPF Then                      'l is also FPF Units
                                    _unitsSet.IsFlagged = False
                                Else
                                    FourthPanel.SetUnitsFP = (_unitsSet.ZoneLoad - 2 * ThirdPanel.UnitsFP) / 2
                                End If                                              'l is also FPF Units
                            Else
                                ' With isUnits the second pair splits half of UnitsFP in the first
                                ' pair's ratio. UnitsFP 100 with first 30 and second 20 gives a
                                ' half of 50, a third of 50*30/50 = 30 and a fourth of 20.
                                ' FirstPanel.UnitsFP + SecondPanel.UnitsFP must be nonzero for
                                ' this division.
                                If isUnits Then
                                    UnitsFPPreEach = UnitsFP / 2
                                    ThirdPanel.SetUnitsFP = UnitsFPPreEach * FirstPanel.UnitsFP / (FirstPanel.UnitsFP + SecondPanel.UnitsFP)
                                    FourthPanel.SetUnitsFP = UnitsFPPreEach - ThirdPanel.UnitsFP
                                Else
                                    FourthPanel.SetUnitsFP = Fix(UnitsFP * FourthPanel.rtActiveArea + 0.5)
                                    ThirdPanel.SetUnitsFP = (UnitsFP - 2 * FourthPanel.UnitsFP) / 2
                                End If
                            End If                                                  'k is also FPF Units
                        End If                                                      'Side Stream
                    ' Six-panel trays group the first three and the last three panels, and each
                    ' triple is sized so that twice its three values equals the tray value. This
                    ' case has no activator-angle exception, unlike types 2 to 4. A fixed first
                    ' panel with an unfixed second leaves the first triple as it is.
                    Case 6
                        If IsSideStreamFPF() Then                                   'Side Stream
                            _unitsSet.IsFlagged = False
                        Else
                            If FirstPanel.isUnitsFPF Then                           'i is also FPF Units
                                If SecondPanel.isUnitsFPF Then                      'j is also FPF Units
                                    If ThirdPanel.isUnitsFPF Then                   'k is also FPF Units
                                        _unitsSet.IsFlagged = False
                                    Else
                                        ThirdPanel.SetUnitsFP = (_unitsSet.ZoneLoad - 2 * FirstPanel.UnitsFP - 2 * SecondPanel.UnitsFP) / 2
                                    End If                                          'k is also FPF Units
                                End If                                              'j is also FPF Units
                            Else
                                ' Example: UnitsFP 120 with rtActiveArea 0.2 and 0.15 gives the
                                ' second Fix(24.5) = 24, the third Fix(18.5) = 18 and the first
                                ' (120 - 48 - 36) / 2 = 18.
                                SecondPanel.SetUnitsFP = Fix(UnitsFP * SecondPanel.rtActiveArea + 0.5)
                                ThirdPanel.SetUnitsFP = Fix(UnitsFP * ThirdPanel.rtActiveArea + 0.5)
                                FirstPanel.SetUnitsFP = (UnitsFP - 2 * SecondPanel.UnitsFP - 2 * ThirdPanel.UnitsFP) / 2
                            End If                                                  'i is also FPF Units
                            If FourthPanel.isUnitsFPF Then                          'l is also FPF Units
                                If FifthPanel.isUnitsFPF Then                       'm is also FPF Units
                                    If SixthPanel.isUnitsFPF Then                   'n is also FPF Units
                                        _unitsSet.IsFlagged = False
                                    Else
                                        SixthPanel.SetUnitsFP = (_unitsSet.ZoneLoad - 2 * FourthPanel.UnitsFP - 2 * FifthPanel.UnitsFP) / 2
                                    End If                                          'n is also FPF Units
                                End If                                              'm is also FPF Units
                            Else                                                    'Not Fixed FPF Units
                                ' The isUnits split mirrors the first triple: half of UnitsFP is
                                ' shared out in proportion to the first, second and third panels,
                                ' and the sixth takes the remainder. The first triple's sum must
                                ' be nonzero.
                                If isUnits Then
                                    UnitsFPPreEach = UnitsFP / 2
                                    FourthPanel.SetUnitsFP = UnitsFPPreEach * FirstPanel.UnitsFP / (FirstPanel.UnitsFP + SecondPanel.UnitsFP + ThirdPanel.UnitsFP)
                                    FifthPanel.SetUnitsFP = UnitsFPPreEach * SecondPanel.UnitsFP / (FirstPanel.UnitsFP + SecondPanel.UnitsFP + ThirdPanel.UnitsFP)
                                    SixthPanel.SetUnitsFP = UnitsFPPreEach - FourthPanel.UnitsFP - FifthPanel.UnitsFP
                                Else
                                    FourthPanel.SetUnitsFP = Fix(UnitsFP * FourthPanel.rtActiveArea + 0.5)
                                    FifthPanel.SetUnitsFP = Fix(UnitsFP * FifthPanel.rtActiveArea + 0.5)
                                    SixthPanel.SetUnitsFP = (UnitsFP - 2 * FourthPanel.UnitsFP - 2 * FifthPanel.UnitsFP) / 2
                                End If
                            End If                                                  'l is also FPF Units
                        End If                                                      'Side Stream
                    End Select
                End If                                                              'FPF Units
                ' Density and pitch follow one rule. When the edited control is that quantity (2
                ' or 5), every panel's fixed flag of that kind is cleared so the tray value
                ' applies. On side-stream trays the tray-level flag, _densitySet or _pitchSet, is
                ' cleared so the panel values stand.
                If isUnitsDensFPF Then                                              'FPF Units Density
                    If ctrlNum = 2 Then
                        FirstPanel.isUnitsDensFPF = False
                        SecondPanel.isUnitsDensFPF = False
                        ThirdPanel.isUnitsDensFPF = False
                        FourthPanel.isUnitsDensFPF = False
                        FifthPanel.isUnitsDensFPF = False
                        SixthPanel.isUnitsDensFPF = False
                    End If
                    If IsSideStreamFPF() Then _densitySet.IsFlagged = False
                End If                                                              'FPF Units Density
                If isPitchFPF Then                                                  'FPF Pitch
                    If ctrlNum = 5 Then
                        FirstPanel.isPitchFPF = False
                        SecondPanel.isPitchFPF = False
                        ThirdPanel.isPitchFPF = False
                        FourthPanel.isPitchFPF = False
                        FifthPanel.isPitchFPF = False
                        SixthPanel.isPitchFPF = False
                    End If
                    If IsSideStreamFPF() Then _pitchSet.IsFlagged = False
                End If                                                              'FPF Pitch
                ' Fixed open area is settled only for non-competitor designs whose first panel has
                ' fixed open area or fixed percent open area. With one panel, control 3 unfixes
                ' the panel and any other control unflags _fixedValveSetting. With more panels,
                ' only a side-stream tray unflags it.
                If isOpenAreaF Then                                                 'Fixed Open Area
                    If isCompetitorDesign = False Then
                        If FirstPanel.isOpenAreaF Or FirstPanel.ispctOpenAreaF Then
                            If _trayType = 1 Then
                                If ctrlNum = 3 Then
                                    FirstPanel.isOpenAreaF = False
                                Else
                                    _fixedValveSetting.IsFlagged = False
                                End If
                            Else
                                If IsSideStreamFPF() Then _fixedValveSetting.IsFlagged = False
                            End If
                        End If
                    End If
                End If                                                              'Fixed Open Area
                ' When control 4 was edited, all six panels drop fixed percent open area. On a
                ' side-stream tray the tray side gives way through CapSizeDim's flag, which this
                ' method pairs with percent open area.
                If ispctOpenAreaF Then                                              'Fixed pct Open Area
                    If ctrlNum = 4 Then
                        FirstPanel.ispctOpenAreaF = False
                        SecondPanel.ispctOpenAreaF = False
                        ThirdPanel.ispctOpenAreaF = False
                        FourthPanel.ispctOpenAreaF = False
                        FifthPanel.ispctOpenAreaF = False
                        SixthPanel.ispctOpenAreaF = False
                    End If
                    If IsSideStreamFPF() Then CapSizeDim.IsFlagged = False
                End If                                                              'Fixed pct Open Area
                ' Editing control 6 copies _coverageOverride.ZoneLoad into the first four panels'
                ' coverage. For other edits, a fixed panel coverage that differs from the tray
                ' value wins, and the tray-level coverage override is unflagged.
                If ispctCoverageF Then                                              'Fixed pct Coverage
                    If ctrlNum = 6 Then
                        FirstPanel.SetpctCoverage = _coverageOverride.ZoneLoad
                        SecondPanel.SetpctCoverage = _coverageOverride.ZoneLoad
                        ThirdPanel.SetpctCoverage = _coverageOverride.ZoneLoad
                        FourthPanel.SetpctCoverage = _coverageOverride.ZoneLoad
                    Else
                        If FirstPanel.ispctCoverageF Then
                            If _trayType = 1 Then
                                ' The comparison is exact equality, so any difference between the
                                ' stored values releases the tray override.
                                If (_coverageOverride.ZoneLoad = FirstPanel.pctCoverage) = False Then _coverageOverride.IsFlagged = False
                            Else
                                If SecondPanel.ispctCoverageF Then
                                    If _trayType > 1 Then
                                        If (_coverageOverride.ZoneLoad = SecondPanel.pctCoverage) = False Then _coverageOverride.IsFlagged = False
                                    Else
                                        If ThirdPanel.ispctCoverageF Then
                                            If _trayType > 2 Then
                                                If (_coverageOverride.ZoneLoad = ThirdPanel.pctCoverage) = False Then _coverageOverride.IsFlagged = False
                                            Else
                                                If FourthPanel.ispctCoverageF Then
                                                    If _trayType > 3 Then
                                                        If (_coverageOverride.ZoneLoad = FourthPanel.pctCoverage) = False Then _coverageOverride.IsFlagged = False
                                                    Else
                                                        If (_coverageOverride.ZoneLoad = FifthPanel.pctCoverage) = False Or (_coverageOverride.ZoneLoad = FifthPanel.pctCoverage) = False Then _coverageOverride.IsFlagged = False
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If                                                              'Fixed pct Coverage
                ' The flexipro path ends at the first pass that leaves a design error, raising
                ' DesignUpdate only for ctrlSetIndex 1.
                UpdatePanelValues(ctrlSetIndex, FirstPanel, False)
                ' Each UpdatePanelValues pass is checked at once, so a failure on the first panel
                ' keeps the second from being recalculated. These exits come before the
                ' percent-open-area flags are saved, so nothing needs restoring here.
                If _isUnitsOK = False Then
                    If ctrlSetIndex = 1 Then
                        RaiseEvent DesignUpdate()
                    End If
                    Exit Sub
                End If
                If _trayType > 1 Then
                    'Subsequent Panels Set
                    UpdatePanelValues(ctrlSetIndex, SecondPanel, False)
                    If _isUnitsOK = False Then
                        If ctrlSetIndex = 1 Then
                            RaiseEvent DesignUpdate()
                        End If
                        Exit Sub
                    End If
                End If
                If _trayType = 3 Then
                    UpdatePanelValues(ctrlSetIndex, ThirdPanel, False)
                    If _isUnitsOK = False Then
                        If ctrlSetIndex = 1 Then
                            RaiseEvent DesignUpdate()
                        End If
                        Exit Sub
                    End If
                End If
                ' With four panels the third and fourth passes run back to back and _isUnitsOK is
                ' read only after both, so the fourth still runs when the third fails.
                If _trayType = 4 Then
                    UpdatePanelValues(ctrlSetIndex, ThirdPanel, False)
                    UpdatePanelValues(ctrlSetIndex, FourthPanel, False)
                End If
                If _isUnitsOK = False Then
                    If ctrlSetIndex = 1 Then
                        RaiseEvent DesignUpdate()
                    End If
                    Exit Sub
                End If
                ' Trays with more than four panels rerun the third through sixth panels together
                ' and check the result once afterwards.
                If _trayType > 4 Then
                    UpdatePanelValues(ctrlSetIndex, ThirdPanel, False)
                    UpdatePanelValues(ctrlSetIndex, FourthPanel, False)
                    UpdatePanelValues(ctrlSetIndex, FifthPanel, False)
                    UpdatePanelValues(ctrlSetIndex, SixthPanel, False)
                End If
                If _isUnitsOK = False Then
                    If ctrlSetIndex = 1 Then
                        RaiseEvent DesignUpdate()
                    End If
                    Exit Sub
                End If
                ' When percent open area is not fixed at tray level, each panel's flag is saved
                ' and every panel is forced to fixed percent open area. Panel units flags and the
                ' tray-level units, panel setting, net rise, fixed valve and cap size flags are
                ' then cleared before ApplyDesignToPanel runs. Only the per-panel percent flags
                ' are put back from the saved locals; the cleared flags are not.
                If ispctOpenAreaF = False Then
                    'Set this then turn it back after the FPF calcs
                    ispctOpenAreaFBeforeFixedVFATLH = FirstPanel.ispctOpenAreaF
                    ispctOpenAreaFBeforeFixedVFATLV = SecondPanel.ispctOpenAreaF
                    ispctOpenAreaFBeforeFixedVFATUH = ThirdPanel.ispctOpenAreaF
                    ispctOpenAreaFBeforeFixedVFATUV = FourthPanel.ispctOpenAreaF
                    ispctOpenAreaFBeforeFixedVFATDH = FifthPanel.ispctOpenAreaF
                    ispctOpenAreaFBeforeFixedVFADRH = SixthPanel.ispctOpenAreaF
                    FirstPanel.ispctOpenAreaF = True
                    SecondPanel.ispctOpenAreaF = True
                    ThirdPanel.ispctOpenAreaF = True
                    FourthPanel.ispctOpenAreaF = True
                    FifthPanel.ispctOpenAreaF = True
                    SixthPanel.ispctOpenAreaF = True
                    'Prepare for FPF calcs
                    FirstPanel.isUnitsF = False
                    SecondPanel.isUnitsF = False
                    ThirdPanel.isUnitsF = False
                    FourthPanel.isUnitsF = False
                    FifthPanel.isUnitsF = False
                    SixthPanel.isUnitsF = False
                    _unitsOverride.IsFlagged = False
                    _panelSettingX.IsFlagged = False
                    _netRiseSetting.IsFlagged = False
                    _fixedValveSetting.IsFlagged = False
                    CapSizeDim.IsFlagged = False
                End If
            End If                                                                  'FPF Tray

            ' Non-flexipro fixed units follow the same distribution rules as the FPF block above.
            ' They use Units, SetUnits and _unitsOverride, and test IsSideStream instead of
            ' IsSideStreamFPF.
            If isUnitsF Then                                                        'Fixed Units
                Select Case _trayType
                Case 1
                    If FirstPanel.isUnitsF Then                                     'i is also Fixed Units
                        If ctrlNum = 1 Then
                            FirstPanel.isUnitsF = False
                        Else                                                        'Other Side
                            _unitsOverride.IsFlagged = False
                        End If                                                      'Other Side
                    End If                                                          'i is also Fixed Units
                    FirstPanel.SetUnits = Units
                Case 2
                    ' Kittel and disc-and-donut two-panel trays do not split units: both panels
                    ' receive the whole _unitsOverride.ZoneLoad. Both panels' fixed percent open
                    ' area, pitch, open area and density flags are cleared. Control 1 unfixes both
                    ' panels' units; otherwise the tray override is unflagged only when both
                    ' panels are fixed.
                    If isKittelTray Or isDiscAndDonutTray Then
                        If ctrlNum = 1 Then
                            FirstPanel.isUnitsF = False
                            SecondPanel.isUnitsF = False
                        Else                                                        'Other Side
                            If FirstPanel.isUnitsF And SecondPanel.isUnitsF Then _unitsOverride.IsFlagged = False
                        End If                                                      'Other Side
                        FirstPanel.ispctOpenAreaF = False
                        SecondPanel.ispctOpenAreaF = False
                        FirstPanel.isPitchF = False
                        SecondPanel.isPitchF = False
                        FirstPanel.isOpenAreaF = False
                        SecondPanel.isOpenAreaF = False
                        FirstPanel.isUnitsDensF = False
                        SecondPanel.isUnitsDensF = False
                        SecondPanel.SetUnits = _unitsOverride.ZoneLoad
                        FirstPanel.SetUnits = _unitsOverride.ZoneLoad
                    Else
                        If IsSideStream() And _activatorAngleOverride = False Then  'Side Stream
                            _unitsOverride.IsFlagged = False
                        Else
                            If FirstPanel.isUnitsF And _activatorAngleOverride = False Then  'i is also Fixed Units
                                If SecondPanel.isUnitsF Then                        'j is also Fixed Units
                                    _unitsOverride.IsFlagged = False
                                Else
                                    SecondPanel.SetUnits = _unitsOverride.ZoneLoad - FirstPanel.Units
                                End If                                              'j is also Fixed Units
                            Else
                                ' Rounding half up puts the odd unit on the second panel: Units 7
                                ' gives the second Fix(4.0) = 4 and the first 3.
                                SecondPanel.SetUnits = Fix(Units * 0.5 + 0.5)
                                FirstPanel.SetUnits = Units - SecondPanel.Units
                            End If                                                  'i is also Fixed Units
                        End If                                                      'Side Stream
                    End If
                Case 3
                    If IsSideStream() And _activatorAngleOverride = False Then      'Side Stream
                        _unitsOverride.IsFlagged = False
                    Else
                        If FirstPanel.isUnitsF And _activatorAngleOverride = False Then  'i is also Fixed Units
                            If SecondPanel.isUnitsF Then                            'j is also Fixed Units
                                If ThirdPanel.isUnitsF Then                         'k is also Fixed Units
                                    _unitsOverride.IsFlagged = False
                                Else
                                    ThirdPanel.SetUnits = _unitsOverride.ZoneLoad - FirstPanel.Units - SecondPanel.Units
                                End If                                              'k is also Fixed Units
                            Else
                                ' Example: ZoneLoad 90, first fixed at 30 and third rtActiveArea
                                ' 0.25 give the third Fix(23.0) = 23 and the second 90 - 30 - 23 =
                                ' 37.
                                ThirdPanel.SetUnits = Fix(_unitsOverride.ZoneLoad * ThirdPanel.rtActiveArea + 0.5)
                                SecondPanel.SetUnits = _unitsOverride.ZoneLoad - FirstPanel.Units - ThirdPanel.Units
                            End If                                                  'j is also Fixed Units
                        Else
                            SecondPanel.SetUnits = Fix(Units * SecondPanel.rtActiveArea + 0.5)
                            ThirdPanel.SetUnits = Fix(Units * ThirdPanel.rtActiveArea + 0.5)
                            FirstPanel.SetUnits = Units - SecondPanel.Units - ThirdPanel.Units
                        End If                                                      'i is also Fixed Units
                    End If                                                          'Side Stream
                Case 4
                    If IsSideStream() And _activatorAngleOverride = False Then      'Side Stream
                        _unitsOverride.IsFlagged = False
                    Else
                        If FirstPanel.isUnitsF And _activatorAngleOverride = False Then  'i is also Fixed Units
                            If SecondPanel.isUnitsF Then                            'j is also Fixed Units
                                _unitsOverride.IsFlagged = False
                            Else
                                ' Pairs are sized so that twice the pair equals the tray value:
                                ' ZoneLoad 80 with the first fixed at 25 gives the second (80 -
                                ' 50) / 2 = 15.
                                SecondPanel.SetUnits = (_unitsOverride.ZoneLoad - 2 * FirstPanel.Units) / 2
                            End If                                                  'j is also Fixed Units
                        Else
                            SecondPanel.SetUnits = Fix(Units * SecondPanel.rtActiveArea + 0.5)
                            FirstPanel.SetUnits = (Units - 2 * SecondPanel.Units) / 2
                        End If                                                      'i is also Fixed Units
                        If ThirdPanel.isUnitsF And _activatorAngleOverride = False Then  'k is also Fixed Units
                            If FourthPanel.isUnitsF Then                            'l is also Fixed Units
                                _unitsOverride.IsFlagged = False
                            Else
                                FourthPanel.SetUnits = (_unitsOverride.ZoneLoad - 2 * ThirdPanel.Units) / 2
                            End If                                                  'l is also Fixed Units
                        Else
                            ' Units 60 with first 18 and second 12 gives a half of 30, a third of
                            ' 30*18/30 = 18 and a fourth of 12, so the second pair copies the
                            ' first pair's split.
                            If isUnits Then
                                UnitsFPPreEach = Units / 2
                                ThirdPanel.SetUnits = UnitsFPPreEach * FirstPanel.Units / (FirstPanel.Units + SecondPanel.Units)
                                FourthPanel.SetUnits = UnitsFPPreEach - ThirdPanel.Units
                            Else
                                FourthPanel.SetUnits = Fix(Units * FourthPanel.rtActiveArea + 0.5)
                                ThirdPanel.SetUnits = (Units - 2 * FourthPanel.Units) / 2
                            End If
                        End If                                                      'k is also Fixed Units
                    End If                                                          'Side Stream
                ' As in the FPF block, six-panel trays skip the activator angle check and treat
                ' the first and last three panels as triples doubled to the tray total.
                Case 6
                    If IsSideStream() Then                                          'Side Stream
                        _unitsOverride.IsFlagged = False
                    Else
                        If FirstPanel.isUnitsF Then                                 'i is also Fixed Units
                            If SecondPanel.isUnitsF Then                            'j is also Fixed Units
                                If ThirdPanel.isUnitsF Then                         'k is also Fixed Units
                                    _unitsOverride.IsFlagged = False
                                Else
                                    ' Example: ZoneLoad 100 with the first fixed at 20 and the
                                    ' second at 15 gives the third (100 - 40 - 30) / 2 = 15.
                                    ThirdPanel.SetUnits = (_unitsOverride.ZoneLoad - 2 * FirstPanel.Units - 2 * SecondPanel.Units) / 2
                                End If                                              'k is also Fixed Units
                            End If                                                  'j is also Fixed Units
                        Else
                            SecondPanel.SetUnits = Fix(Units * SecondPanel.rtActiveArea + 0.5)
                            ThirdPanel.SetUnits = Fix(Units * ThirdPanel.rtActiveArea + 0.5)
                            FirstPanel.SetUnits = (Units - 2 * SecondPanel.Units - 2 * ThirdPanel.Units) / 2
                        End If                                                      'i is also Fixed Units
                        If FourthPanel.isUnitsF Then                                'l is also Fixed Units
                            If FifthPanel.isUnitsF Then                             'm is also Fixed Units
                                If SixthPanel.isUnitsF Then                         'n is also Fixed Units
                                    _unitsOverride.IsFlagged = False
                                Else
                                    SixthPanel.SetUnits = (_unitsOverride.ZoneLoad - 2 * FourthPanel.Units - 2 * FifthPanel.Units) / 2
                                End If                                              'n is also Fixed Units
                            End If                                                  'm is also Fixed Units
                        Else
                            If isUnits Then
                                UnitsFPPreEach = Units / 2
                                FourthPanel.SetUnits = UnitsFPPreEach * FirstPanel.Units / (FirstPanel.Units + SecondPanel.Units + ThirdPanel.Units)
                                FifthPanel.SetUnits = UnitsFPPreEach * SecondPanel.Units / (FirstPanel.Units + SecondPanel.Units + ThirdPanel.Units)
                                SixthPanel.SetUnits = UnitsFPPreEach - FourthPanel.Units - FifthPanel.Units
                            Else
                                FourthPanel.SetUnits = Fix(Units * FourthPanel.rtActiveArea + 0.5)
                                FifthPanel.SetUnits = Fix(Units * FifthPanel.rtActiveArea + 0.5)
                                SixthPanel.SetUnits = (Units - 2 * FourthPanel.Units - 2 * FifthPanel.Units) / 2
                            End If
                        End If                                                      'l is also Fixed Units
                    End If                                                          'Side Stream
                End Select
            End If                                                                  'Fixed Units

            ' Control 2 unfixes density on all six panels, and control 5 below does the same for
            ' pitch. On side-stream trays, density releases _panelSettingX and pitch releases
            ' _netRiseSetting, the tray-level flags this method pairs with them.
            If isUnitsDensF Then                                                    'Fixed Units Density
                If ctrlNum = 2 Then
                    FirstPanel.isUnitsDensF = False
                    SecondPanel.isUnitsDensF = False
                    ThirdPanel.isUnitsDensF = False
                    FourthPanel.isUnitsDensF = False
                    FifthPanel.isUnitsDensF = False
                    SixthPanel.isUnitsDensF = False
                End If
                If IsSideStream() Then _panelSettingX.IsFlagged = False
            End If

            If isPitchF Then                                                        'Fixed Pitch
                If ctrlNum = 5 Then
                    FirstPanel.isPitchF = False
                    SecondPanel.isPitchF = False
                    ThirdPanel.isPitchF = False
                    FourthPanel.isPitchF = False
                    FifthPanel.isPitchF = False
                    SixthPanel.isPitchF = False
                End If
                If IsSideStream() Then _netRiseSetting.IsFlagged = False
            End If

            ' Bubble cap trays settle base pitch and row pitch, so the open-area,
            ' percent-open-area and coverage settling in the Else branch does not run for them.
            ' Editing control 5 copies PitchIn into the first four panels' base pitch and unfixes
            ' it.
            If isBubbleCapTray Then
                If isPitchF Then
                    If ctrlNum = 5 Then                                             'Fixed Pitch
                        FirstPanel.isBasePitchF = False
                        FirstPanel.BasePitchIn = PitchIn
                        SecondPanel.isBasePitchF = False
                        SecondPanel.BasePitchIn = PitchIn
                        ThirdPanel.isBasePitchF = False
                        ThirdPanel.BasePitchIn = PitchIn
                        FourthPanel.isBasePitchF = False
                        FourthPanel.BasePitchIn = PitchIn
                    End If
                End If
                ' Editing control 8 pushes RowPitchIn into the first four panels and unfixes their
                ' row pitch and rows-per-path flags. Otherwise the nested checks walk the panels
                ' in order and unflag _rowPitchOverride once every panel up to the tray's count
                ' has one of those fixed. An unfixed panel stops the walk and keeps the override.
                ' Example: _trayType 2 with both panels fixed unflags it; with only the first
                ' fixed it stays.
                If _rowPitchOverride.IsFlagged Then                                 'Fixed Row Pitch
                    If ctrlNum = 8 Then
                        FirstPanel.isRowPitchF = False
                        SecondPanel.isRowPitchF = False
                        ThirdPanel.isRowPitchF = False
                        FourthPanel.isRowPitchF = False
                        FirstPanel.RowPitchIn = RowPitchIn
                        SecondPanel.RowPitchIn = RowPitchIn
                        ThirdPanel.RowPitchIn = RowPitchIn
                        FourthPanel.RowPitchIn = RowPitchIn
                        FirstPanel.isNoOfRowsPerPathF = False
                        SecondPanel.isNoOfRowsPerPathF = False
                        ThirdPanel.isNoOfRowsPerPathF = False
                        FourthPanel.isNoOfRowsPerPathF = False
                    Else
                        If FirstPanel.isRowPitchF Or FirstPanel.isNoOfRowsPerPathF Then
                            If _trayType = 1 Then
                                _rowPitchOverride.IsFlagged = False
                            Else
                                If SecondPanel.isRowPitchF Or SecondPanel.isNoOfRowsPerPathF Then
                                    If _trayType = 2 Then
                                        _rowPitchOverride.IsFlagged = False
                                    Else
                                        If ThirdPanel.isRowPitchF Or ThirdPanel.isNoOfRowsPerPathF Then
                                            If _trayType = 3 Then
                                                _rowPitchOverride.IsFlagged = False
                                            Else
                                                If FourthPanel.isRowPitchF Or FourthPanel.isNoOfRowsPerPathF Then
                                                    If _trayType = 4 Then
                                                        _rowPitchOverride.IsFlagged = False
                                                    Else
                                                        If FifthPanel.isRowPitchF Or FifthPanel.isNoOfRowsPerPathF Or FifthPanel.isRowPitchF Or FifthPanel.isNoOfRowsPerPathF Then
                                                            _rowPitchOverride.IsFlagged = False
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Else
                ' These are the same open-area, percent-open-area and coverage rules as the
                ' flexipro block, but the side-stream tests use IsSideStream.
                If isOpenAreaF Then                                                 'Fixed Open Area
                    If isCompetitorDesign = False Then
                        If FirstPanel.isOpenAreaF Or FirstPanel.ispctOpenAreaF Then
                            If _trayType = 1 Then
                                If ctrlNum = 3 Then
                                    FirstPanel.isOpenAreaF = False
                                Else
                                    _fixedValveSetting.IsFlagged = False
                                End If
                            Else
                                If IsSideStream() Then _fixedValveSetting.IsFlagged = False
                            End If
                        End If
                    End If
                End If
                If ispctOpenAreaF Then                                              'Fixed pct Open Area
                    If ctrlNum = 4 Then
                        FirstPanel.ispctOpenAreaF = False
                        SecondPanel.ispctOpenAreaF = False
                        ThirdPanel.ispctOpenAreaF = False
                        FourthPanel.ispctOpenAreaF = False
                        FifthPanel.ispctOpenAreaF = False
                        SixthPanel.ispctOpenAreaF = False
                    End If
                    If IsSideStream() Then CapSizeDim.IsFlagged = False
                End If                                                              'Fixed pct Open Area
                If ispctCoverageF Then                                              'Fixed pct Coverage
                    If ctrlNum = 6 Then
                        FirstPanel.SetpctCoverage = _coverageOverride.ZoneLoad
                        SecondPanel.SetpctCoverage = _coverageOverride.ZoneLoad
                        ThirdPanel.SetpctCoverage = _coverageOverride.ZoneLoad
                        FourthPanel.SetpctCoverage = _coverageOverride.ZoneLoad
                    Else
                        If FirstPanel.ispctCoverageF Then
                            If _trayType = 1 Then
                                If (_coverageOverride.ZoneLoad = FirstPanel.pctCoverage) = False Then _coverageOverride.IsFlagged = False
                            Else
                                If SecondPanel.ispctCoverageF Then
                                    If _trayType > 1 Then
                                        If (_coverageOverride.ZoneLoad = SecondPanel.pctCoverage) = False Then _coverageOverride.IsFlagged = False
                                    Else
                                        If ThirdPanel.ispctCoverageF Then
                                            If _trayType > 2 Then
                                                If (_coverageOverride.ZoneLoad = ThirdPanel.pctCoverage) = False Then _coverageOverride.IsFlagged = False
                                            Else
                                                If FourthPanel.ispctCoverageF Then
                                                    If _trayType > 3 Then
                                                        If (_coverageOverride.ZoneLoad = FourthPanel.pctCoverage) = False Then _coverageOverride.IsFlagged = False
                                                    Else
                                                        If (_coverageOverride.ZoneLoad = FifthPanel.pctCoverage) = False Or (_coverageOverride.ZoneLoad = FifthPanel.pctCoverage) = False Then _coverageOverride.IsFlagged = False
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If                                                              'Fixed pct Coverage
            End If

            ' This follows the same early-exit pattern as the flexipro path: passes run panel by
            ' panel and the method ends at the first pass that leaves a design error.
            ApplyDesignToPanel(ctrlSetIndex, FirstPanel, False)
            ' On a failure with ctrlSetIndex 1, a flexipro tray that had its percent open area
            ' forced gets its saved panel flags back before DesignUpdate is raised. This first
            ' check needs no Exit Sub because the rest of the method sits in its Else branch.
            If _isUnitsOK = False Then
                If ctrlSetIndex = 1 Then
                    If isFlexiproTray And ispctOpenAreaF = False Then
                        FirstPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATLH
                        SecondPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATLV
                        ThirdPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATUH
                        FourthPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATUV
                        FifthPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATDH
                        SixthPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFADRH
                    End If
                    RaiseEvent DesignUpdate()
                End If
            Else
                ' Each later stage repeats the same failure handling: restore the forced flags on
                ' flexipro trays, raise DesignUpdate for ctrlSetIndex 1, and stop.
                If _trayType > 1 Then
                    ApplyDesignToPanel(ctrlSetIndex, SecondPanel, False)
                    If _isUnitsOK = False Then
                        If ctrlSetIndex = 1 Then
                            If isFlexiproTray And ispctOpenAreaF = False Then
                                FirstPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATLH
                                SecondPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATLV
                                ThirdPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATUH
                                FourthPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATUV
                                FifthPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATDH
                                SixthPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFADRH
                            End If
                            RaiseEvent DesignUpdate()
                        End If
                        Exit Sub
                    End If
                End If
                If _trayType = 3 Then
                    ApplyDesignToPanel(ctrlSetIndex, ThirdPanel, False)
                    If _isUnitsOK = False Then
                        If ctrlSetIndex = 1 Then
                            If isFlexiproTray And ispctOpenAreaF = False Then
                                FirstPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATLH
                                SecondPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATLV
                                ThirdPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATUH
                                FourthPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATUV
                                FifthPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATDH
                                SixthPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFADRH
                            End If
                            RaiseEvent DesignUpdate()
                        End If
                        Exit Sub
                    End If
                End If
                ' After the third and fourth passes, an isUnits run locks the result. Trays
                ' flagged by isSFrType3or4Trays with tray-level fixed percent open area get all
                ' four panels fixed to percent open area and CapSizeDim unflagged. Other trays get
                ' all four panels fixed to units, with the cap size and fixed valve flags
                ' unflagged. This happens before _isUnitsOK is read, so it applies even when one
                ' of these passes failed.
                If _trayType = 4 Then
                    ApplyDesignToPanel(ctrlSetIndex, ThirdPanel, False)
                    ApplyDesignToPanel(ctrlSetIndex, FourthPanel, False)
                    If isUnits Then
                        If isSFrType3or4Trays Then
                            If ispctOpenAreaF Then
                                CapSizeDim.IsFlagged = False
                                FirstPanel.ispctOpenAreaF = True
                                SecondPanel.ispctOpenAreaF = True
                                ThirdPanel.ispctOpenAreaF = True
                                FourthPanel.ispctOpenAreaF = True
                            End If
                        Else
                            CapSizeDim.IsFlagged = False
                            _fixedValveSetting.IsFlagged = False
                            FirstPanel.isUnitsF = True
                            SecondPanel.isUnitsF = True
                            ThirdPanel.isUnitsF = True
                            FourthPanel.isUnitsF = True
                        End If
                    End If
                End If
                If _isUnitsOK = False Then
                    If ctrlSetIndex = 1 Then
                        If isFlexiproTray And ispctOpenAreaF = False Then
                            FirstPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATLH
                            SecondPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATLV
                            ThirdPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATUH
                            FourthPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATUV
                            FifthPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATDH
                            SixthPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFADRH
                        End If
                        RaiseEvent DesignUpdate()
                    End If
                Else
                    ' Trays with more than four panels run the third to sixth passes only after
                    ' the earlier check has passed, then apply the same isUnits locking to all six
                    ' panels.
                    If _trayType > 4 Then
                        ApplyDesignToPanel(ctrlSetIndex, ThirdPanel, False)
                        ApplyDesignToPanel(ctrlSetIndex, FourthPanel, False)
                        ApplyDesignToPanel(ctrlSetIndex, FifthPanel, False)
                        ApplyDesignToPanel(ctrlSetIndex, SixthPanel, False)
                        If isUnits Then
                            If isSFrType3or4Trays Then
                                If ispctOpenAreaF Then
                                    CapSizeDim.IsFlagged = False
                                    FirstPanel.ispctOpenAreaF = True
                                    SecondPanel.ispctOpenAreaF = True
                                    ThirdPanel.ispctOpenAreaF = True
                                    FourthPanel.ispctOpenAreaF = True
                                    FifthPanel.ispctOpenAreaF = True
                                    SixthPanel.ispctOpenAreaF = True
                                End If
                            Else
                                CapSizeDim.IsFlagged = False
                                _fixedValveSetting.IsFlagged = False
                                FirstPanel.isUnitsF = True
                                SecondPanel.isUnitsF = True
                                ThirdPanel.isUnitsF = True
                                FourthPanel.isUnitsF = True
                                FifthPanel.isUnitsF = True
                                SixthPanel.isUnitsF = True
                            End If
                        End If
                    End If
                    If _isUnitsOK = False Then
                        If ctrlSetIndex = 1 Then
                            If isFlexiproTray And ispctOpenAreaF = False Then
                                FirstPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATLH
                                SecondPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATLV
                                ThirdPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATUH
                                FourthPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATUV
                                FifthPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATDH
                                SixthPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFADRH
                            End If
                            RaiseEvent DesignUpdate()
                        End If
                    Else
                        ' The density check flag starts true and is cleared only by the threshold
                        ' comparison below. When a density override exists, it is applied to each
                        ' panel the tray type includes.
                        _unitsDensOkFlag = True
                        If HasDensityOverride Then
                            ApplyDensityOverride(FirstPanel)
                            If _trayType > 1 Then ApplyDensityOverride(SecondPanel)
                            If _trayType > 2 Then ApplyDensityOverride(ThirdPanel)
                            If _trayType > 3 Then ApplyDensityOverride(FourthPanel)
                            If _trayType > 4 Then
                                ApplyDensityOverride(FifthPanel)
                                ApplyDensityOverride(SixthPanel)
                            End If
                        End If
                        If intValveTypeNum = 15 Or intValveTypeNum = 16 And intNominalCapSizeIndex = 2 Then
                            If FirstPanel.UnitsDenspSqFt > ConstantTable.ts(287) Then _unitsDensOkFlag = False
                        End If
                        ' With the activator angle override and isMaxFrac, any of the first four
                        ' included panels whose PitchIn is below ConstantTable.ts(288) sets
                        ' _compUnitCodeF. Those same four panels are then designed again, while
                        ' the fifth and sixth take no part in this check or rerun.
                        If _activatorAngleOverride And isMaxFrac Then
                            If FirstPanel.PitchIn < ConstantTable.ts(288) Then _compUnitCodeF = True
                            If _trayType > 1 And SecondPanel.PitchIn < ConstantTable.ts(288) Then _compUnitCodeF = True
                            If _trayType > 2 And ThirdPanel.PitchIn < ConstantTable.ts(288) Then _compUnitCodeF = True
                            If _trayType > 3 And FourthPanel.PitchIn < ConstantTable.ts(288) Then _compUnitCodeF = True
                            If _compUnitCodeF Then
                                ApplyDesignToPanel(ctrlSetIndex, FirstPanel, False)
                                If _trayType > 1 Then
                                    ApplyDesignToPanel(ctrlSetIndex, SecondPanel, False)
                                End If
                                If _trayType > 2 Then
                                    ApplyDesignToPanel(ctrlSetIndex, ThirdPanel, False)
                                End If
                                If _trayType > 3 Then
                                    ApplyDesignToPanel(ctrlSetIndex, FourthPanel, False)
                                End If
                            End If
                        End If
                        ' For fixed valves without fixed net rise, _netRiseStdSetting first takes
                        ' the first panel's net rise scaled by _unitConverter.MtoInCFac, and a
                        ' single-panel tray stops there. With more panels the largest NetRiseIn
                        ' becomes the standard, and each panel below it is redesigned with
                        ' _netRiseStdSetting flagged. Example: A at 1.8 and B at 2.1 give a
                        ' standard of 2.1, so only A is redesigned.
                        If isFixedValves() And isNetRiseF = False Then
                            RiseInTrayPanelA = PanelA.NetRiseIn
                            _netRiseStdSetting.ZoneLoad = RiseInTrayPanelA * _unitConverter.MtoInCFac
                            If _trayType > 1 Then
                                If PanelB.NetRiseIn > RiseInTrayPanelA Then RiseInTrayPanelA = PanelB.NetRiseIn
                                If _trayType > 2 Then
                                    If PanelC.NetRiseIn > RiseInTrayPanelA Then RiseInTrayPanelA = PanelC.NetRiseIn
                                    If _trayType > 3 Then
                                        If PanelD.NetRiseIn > RiseInTrayPanelA Then RiseInTrayPanelA = PanelD.NetRiseIn
                                        If _trayType > 4 Then
                                            If PanelE.NetRiseIn > RiseInTrayPanelA Then RiseInTrayPanelA = PanelE.NetRiseIn
                                            If PanelF.NetRiseIn > RiseInTrayPanelA Then RiseInTrayPanelA = PanelF.NetRiseIn
                                        End If
                                    End If
                                End If
                                ' The five tray-level flags are saved before the reruns and
                                ' written back after them, with _netRiseStdSetting unflagged, so
                                ' the standard rise is flagged only during these reruns.
                                savedUnitsFlag = _unitsOverride.IsFlagged
                                savedPanelFlag = _panelSettingX.IsFlagged
                                savedNetRiseFlag = _netRiseSetting.IsFlagged
                                savedFixedValveFlag = _fixedValveSetting.IsFlagged
                                savedCapSizeFlag = CapSizeDim.IsFlagged
                                _netRiseStdSetting.IsFlagged = True
                                _netRiseStdSetting.ZoneLoad = RiseInTrayPanelA * _unitConverter.MtoInCFac
                                If PanelA.NetRiseIn < RiseInTrayPanelA Then
                                    ApplyDesignToPanel(ctrlSetIndex, PanelA, False)
                                End If
                                ' PanelB needs no tray-type test here because this whole block
                                ' already requires more than one panel.
                                If PanelB.NetRiseIn < RiseInTrayPanelA Then
                                    ApplyDesignToPanel(ctrlSetIndex, PanelB, False)
                                End If
                                If _trayType > 2 Then
                                    If PanelC.NetRiseIn < RiseInTrayPanelA Then
                                        ApplyDesignToPanel(ctrlSetIndex, PanelC, False)
                                    End If
                                    If _trayType > 3 Then
                                        If PanelD.NetRiseIn < RiseInTrayPanelA Then
                                            ApplyDesignToPanel(ctrlSetIndex, PanelD, False)
                                        End If
                                        If _trayType > 4 Then
                                            If PanelE.NetRiseIn < RiseInTrayPanelA Then
                                                ApplyDesignToPanel(ctrlSetIndex, PanelE, False)
                                            End If
                                            If PanelF.NetRiseIn < RiseInTrayPanelA Then
                                                ApplyDesignToPanel(ctrlSetIndex, PanelF, False)
                                            End If
                                        End If
                                    End If
                                End If
                                _netRiseStdSetting.IsFlagged = False
                                _unitsOverride.IsFlagged = savedUnitsFlag
                                _panelSettingX.IsFlagged = savedPanelFlag
                                _netRiseSetting.IsFlagged = savedNetRiseFlag
                                _fixedValveSetting.IsFlagged = savedFixedValveFlag
                                CapSizeDim.IsFlagged = savedCapSizeFlag
                            End If
                        End If
                        ' ProcessDesignUpdate runs only after every earlier pass has left no design
                        ' error.
                        ProcessDesignUpdate(ctrlSetIndex, False)
                        ' On full success, the forced percent open area flags of a flexipro tray
                        ' are restored only after ProcessDesignUpdate, so that step still sees
                        ' them forced.
                        If isFlexiproTray And ispctOpenAreaF = False Then
                            FirstPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATLH
                            SecondPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATLV
                            ThirdPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATUH
                            FourthPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATUV
                            FifthPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFATDH
                            SixthPanel.ispctOpenAreaF = ispctOpenAreaFBeforeFixedVFADRH
                        End If
                    End If
                End If
            End If
        End If
    End Sub
#End Region

#End Region

End Class
End Namespace
