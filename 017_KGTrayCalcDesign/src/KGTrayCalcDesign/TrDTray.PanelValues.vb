' Derives a tray panel's valve count, valve density, pitch and open area from whichever of those
' is marked fixed, and exposes unit labels and guide-vane switches. UpdatePanelValues picks one
' driving quantity by the precedence of fixed flags, turns it into a unit count, then rebuilds
' density, pitch, open area and percent open area from that count so the four agree. When a new
' count must be met, AdjustPitchFP searches base and row pitch in coarse then fine steps through
' CalcRowLayout. Both methods read and write the Panel passed ByRef and shared state such as
' _unitConverter, _errorMessage, _isUnitsOK and _hasPitchWarning.
Imports Bootstrap

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region "Class Level Variable Declarations"

    'Informational
#End Region

#Region "Public Properties"
    Public Property strDrawingUnits() As String
        Get
            Return _drawingUnits
        End Get
        Set(ByVal value As String)
            _drawingUnits = value
        End Set
    End Property

    ''' <summary>
    ''' An empty stored label means none was set, so the getter falls back to one of two resource
    ''' strings chosen by whether the converter's F-factor unit ID is 0; any set value is returned
    ''' as is.
    ''' </summary>
    Public Property strMDDSUnits() As String
        Get
            If _mddsUnits = "" Then
                If _unitConverter.intCurrentFFactorUnitID = 0 Then
                    Return ResourceLoader.LookupString(10517)
                Else
                    Return ResourceLoader.LookupString(10524)
                End If
            Else
                Return _mddsUnits
            End If
        End Get
        Set(ByVal value As String)
            _mddsUnits = value
        End Set
    End Property

    Public Property isGuideVanes() As Boolean
        Get
            Return _guideVanesOn
        End Get
        Set(ByVal value As Boolean)
            _guideVanesOn = value
        End Set
    End Property

    Public Property isGuideVanesF() As Boolean
        Get
            Return _guideVanesFixed
        End Get
        Set(ByVal value As Boolean)
            _guideVanesFixed = value
        End Set
    End Property
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Swaps the panel's heavy-percent default to suit the unit setting in intLUnitGa. A pctHeavys
    ''' equal to the other setting's default, or to the first constant, is written as this setting's
    ''' default through pctHeavysSet. Any other value is left alone. Both sides of each Or are
    ''' always evaluated.
    ''' </summary>
    Public Sub UpdateHeavyPct(ByRef panel As KGTrayObjects.Panel)
        If intLUnitGa = ConstantTable.IntValue(21) Then
            If panel.pctHeavys = ConstantTable.DoubleValue(0) Or panel.pctHeavys = ConstantTable.DoubleValue(6) Then
                panel.pctHeavysSet = ConstantTable.DoubleValue(467)
            End If
        Else
            If panel.pctHeavys = ConstantTable.DoubleValue(0) Or panel.pctHeavys = ConstantTable.DoubleValue(467) Then
                panel.pctHeavysSet = ConstantTable.DoubleValue(6)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Brings one panel's count, density, pitch and open area into line. Fixed flags on the tray or
    ''' panel decide which value drives; with isRecalc set, the tray-wide flags are ignored and only
    ''' the panel's own flags count.
    ''' </summary>
    Private Sub UpdatePanelValues(ByVal panelNo As Short, ByRef panel As KGTrayObjects.Panel, Optional ByVal isRecalc As Boolean = False)
        Dim iterWork1, iterWork2 As Double
        Dim startPitch As Double
        Dim isPitchDone, isUnitsDone, isOpenAreaDone, isPctOpenDone, isDensDone As Boolean
        Dim isDensFixed As Boolean = False
        ' A units value already flagged in _unitsSet counts as the driver from the start, which
        ' keeps the open-area and density routes below from replacing it.
        isUnitsDone = _unitsSet.IsFlagged
        isOpenAreaDone = False
        isPctOpenDone = False
        isDensDone = False
        isPitchDone = False
        ' When the calculation is not valid, the method returns before touching the panel.
        If _calculationValid = False Then Exit Sub
        Dim grossArea, activeArea, pushArea, valveOpenArea, pushFraction, units, unitsNoPush, pitch As Double
        With panel
            If isOpenAreaF Or .isOpenAreaF Then
                isOpenAreaDone = True
                .SetOpenAreaM2 = OpenAreaM2 * .rtActiveArea
            End If
            ' And binds tighter than Or, so this reads (not recalc And tray flag) Or panel flag: a
            ' panel's own fixed percent applies even during a recalc. The three tests below follow
            ' the same grouping.
            If isRecalc = False And ispctOpenAreaF Or .ispctOpenAreaF Then
                isPctOpenDone = True
                .SetpctOpenArea = CapSizeDim.ZoneLoad
            End If
            If isRecalc = False And isUnitsF Or .isUnitsFPF Then
                isUnitsDone = True
                .SetUnitsFP = _unitsSet.ZoneLoad * .rtActiveArea
            End If
            If isRecalc = False And isUnitsDensFPF Or .isUnitsDensFPF Then
                isDensDone = True
                .SetUnitsDensFP = _densitySet.ZoneLoad
                isDensFixed = True
            End If
            ' Grouped as (not recalc And tray flag) Or panel pitch fixed Or (base fixed And row
            ' fixed). Only when the panel's single pitch is not fixed is its global pitch
            ' replaced, by the fixed base pitch or else the tray-wide pitch.
            If isRecalc = False And isPitchFPF Or .isPitchFPF Or .isBasePitchFPF And .isRowPitchFPF Then
                isPitchDone = True
                If .isPitchFPF = False Then
                    If .isBasePitchFPF Then
                        .SetGlobalPitchFP = .BasePitchFPM
                    Else
                        .SetGlobalPitchFP = _pitchSet.ZoneLoad
                    End If
                End If
            End If
            ' When nothing is fixed and this is a recalc, the panel's current values drive:
            ' percent open area for SFrType3or4 trays, the unit count otherwise. Without a recalc,
            ' nothing is marked done and the count stays as the panel holds it.
            If isUnitsDone = False And isOpenAreaDone = False And isPctOpenDone = False And isPitchDone = False Then
                If isRecalc Then
                    If isSFrType3or4Trays Then
                        isPctOpenDone = True
                    Else
                        isUnitsDone = True
                    End If
                End If
            End If

            ' Starting pitch for AdjustPitchFP when the count has to be met by a new layout.
            startPitch = ConstantTable.DoubleValue(468)
            grossArea = .GrossActiveAreaSqFt * _unitConverter.M2toFt2CFac
            ' Every division by grossArea and activeArea below lies inside the Else. A gross area
            ' equal to this constant sets the error text, marks the units not OK and leaves the
            ' panel untouched.
            If grossArea = ConstantTable.DoubleValue(0) Then
                _errorMessage = ResourceLoader.LookupString(10532)
                _isUnitsOK = False
            Else
                activeArea = grossArea
                ' Backward-promotion open area, the no-push flag and that area are reset, and
                ' under-plate push valves are cleared for SFTraysWithMFOr3T, so the open-area sums
                ' further down start from these reset values.
                .BPromOpenAreaFt2 = ConstantTable.DoubleValue(0)
                .isNoPush = True
                .ActiveAreaBPromSqFt = ConstantTable.DoubleValue(0)
                If isSFTraysWithMFOr3T Then .SetPushValvesUnderPlate = ConstantTable.DoubleValue(0)
                .PlateHtM = DcmIn(panel, False).PlateHtM
                If isPctOpenDone Or isOpenAreaDone Then
                    If isPctOpenDone Then
                        ' With one or two passes every panel takes its open area from its own
                        ' percent. With three, four or six passes, panels of certain types that do
                        ' not fix their own percent copy the open area of the first, second or
                        ' third panel, so the result depends on those panels being updated first.
                        ' Other pass counts leave open area as it was.
                        Select Case intPasses
                            Case 1, 2
                                .SetOpenAreaM2 = grossArea * .pctOpenArea / ConstantTable.DoubleValue(14)
                            Case 3
                                If .intType = ConstantTable.IntValue(3) And .ispctOpenAreaF = False Then
                                    .SetOpenAreaM2 = FirstPanel.OpenAreaM2
                                Else
                                    .SetOpenAreaM2 = grossArea * .pctOpenArea / ConstantTable.DoubleValue(14)
                                End If
                            Case 4
                                Select Case .intType
                                    Case ConstantTable.IntValue(3)
                                        If .ispctOpenAreaF Then
                                            .SetOpenAreaM2 = grossArea * .pctOpenArea / ConstantTable.DoubleValue(14)
                                        Else
                                            .SetOpenAreaM2 = FirstPanel.OpenAreaM2
                                        End If
                                    Case ConstantTable.IntValue(4)
                                        If .ispctOpenAreaF Then
                                            .SetOpenAreaM2 = grossArea * .pctOpenArea / ConstantTable.DoubleValue(14)
                                        Else
                                            .SetOpenAreaM2 = SecondPanel.OpenAreaM2
                                        End If
                                    Case Else
                                        .SetOpenAreaM2 = grossArea * .pctOpenArea / ConstantTable.DoubleValue(14)
                                End Select
                            Case 6
                                Select Case .intType
                                    Case ConstantTable.IntValue(4)
                                        If .ispctOpenAreaF Then
                                            .SetOpenAreaM2 = grossArea * .pctOpenArea / ConstantTable.DoubleValue(14)
                                        Else
                                            .SetOpenAreaM2 = FirstPanel.OpenAreaM2
                                        End If
                                    Case ConstantTable.IntValue(4) + 1
                                        If .ispctOpenAreaF Then
                                            .SetOpenAreaM2 = grossArea * .pctOpenArea / ConstantTable.DoubleValue(14)
                                        Else
                                            .SetOpenAreaM2 = SecondPanel.OpenAreaM2
                                        End If
                                    Case ConstantTable.IntValue(4) + 2
                                        If .ispctOpenAreaF Then
                                            .SetOpenAreaM2 = grossArea * .pctOpenArea / ConstantTable.DoubleValue(14)
                                        Else
                                            .SetOpenAreaM2 = ThirdPanel.OpenAreaM2
                                        End If
                                    Case Else
                                        .SetOpenAreaM2 = grossArea * .pctOpenArea / ConstantTable.DoubleValue(14)
                                End Select
                        End Select
                    Else
                        ' Open area was fixed, so the percent is derived from it instead.
                        .SetpctOpenArea = ConstantTable.DoubleValue(14) * .OpenAreaM2 / grossArea
                    End If
                    ' Super-frac tray types split the open area between round units of CircleArea
                    ' each and push valves of the area from ComputeTrayValue; other trays take a
                    ' plain count from open area further down.
                    If isSFrType3or4Trays Or isSFTraysWithMFOr3T Or isSFrType1Trays Then
                        valveOpenArea = .OpenAreaSqFt - .BPromOpenAreaFt2
                        If .ispctPushF And isSFrType3or4Trays Then
                            pushFraction = .pctPushOverall * ConstantTable.DoubleValue(63)
                            ' With a fixed overall push percent, the count is solved directly. The
                            ' first expression gives the non-push units, the open area left after
                            ' them is divided by one push valve's area times the push fraction to
                            ' get the total, and a fraction not above the constant takes the first
                            ' estimate directly.
                            units = valveOpenArea * (pushFraction - ConstantTable.DoubleValue(23)) / (CircleArea * (pushFraction - ConstantTable.DoubleValue(23)) - pushFraction * ComputeTrayValue(intValveTypeNum, False))
                            If pushFraction > ConstantTable.DoubleValue(0) Then
                                .SetUnitsFP = (valveOpenArea - units * CircleArea) / (pushFraction * ComputeTrayValue(intValveTypeNum, False))
                            Else
                                .SetUnitsFP = units
                            End If
                        Else
                            If DcmSide.isSFTraysWithMF Then
                                pushArea = .PushValvesUnderPlate * ComputeTrayValue(intValveTypeNum, True)
                                units = (valveOpenArea - pushArea) / CircleArea
                                ' Fix drops the fractional part after the constant offset is
                                ' added, then the under-plate push valves are added back so the
                                ' stored count includes them.
                                .SetUnitsFP = Fix(units + ConstantTable.DoubleValue(276)) + .PushValvesUnderPlate
                            Else
                                If .isPushValvesF Then
                                    pushArea = .PushValvesOverall * ComputeTrayValue(intValveTypeNum, False)
                                    units = (valveOpenArea - pushArea) / CircleArea
                                    .SetUnitsFP = Fix(units + ConstantTable.DoubleValue(276)) + .PushValvesOverall
                                Else
                                    ' No push count is fixed, so the push share is found by
                                    ' iteration: each pass sets aside the trial push, first-row
                                    ' and under-plate valve area, fills the rest with units, and
                                    ' measures how far the trial push count is from pushFraction
                                    ' of all free units.
                                    pushFraction = .DefaultPctPushOnPanel * ConstantTable.DoubleValue(63)
                                    Dim iter As Short
                                    Dim pushUnits, stepSize, residual, tolerance As Double
                                    Dim iterFlag As Short = 1
                                    stepSize = ConstantTable.DoubleValue(23)
                                    tolerance = ConstantTable.DoubleValue(229)
                                    pushUnits = valveOpenArea / CircleArea * pushFraction
                                    Dim minValue As Double = ConstantTable.DoubleValue(0)
                                    Dim maxValue As Double = ConstantTable.DoubleValue(301)
                                    For iter = 1 To ConstantTable.IntValue(18)
                                        pushArea = (pushUnits + .PushValves1stRow + .PushValvesUnderPlate) * ComputeTrayValue(intValveTypeNum, False)
                                        units = (valveOpenArea - pushArea) / CircleArea
                                        ' Residual is zero when pushUnits equals pushFraction
                                        ' times (units + pushUnits), the balance the iteration
                                        ' seeks.
                                        residual = pushUnits - (units + pushUnits) * pushFraction
                                        ' A positive return from Iterate ends the loop early;
                                        ' otherwise it runs out at the constant pass limit. Units
                                        ' and pushUnits from the last pass form the total either
                                        ' way.
                                        If _trayFunc.Iterate(pushUnits, residual, stepSize, tolerance, minValue, maxValue, iterFlag, iterWork1, iterWork2) > 0 Then
                                            Exit For
                                        End If
                                    Next
                                    .SetUnitsFP = units + pushUnits + .PushValves1stRow + .PushValvesUnderPlate
                                End If
                            End If
                        End If
                    Else
                        ' A count follows from open area over CircleArea with constant offsets and
                        ' truncation; baffle trays and open areas not above the constant get the
                        ' constant count instead.
                        If .OpenAreaSqFt > ConstantTable.DoubleValue(0) And isBaffleTray = False Then
                            .SetUnitsFP = ConstantTable.DoubleValue(23) + Fix(.OpenAreaSqFt / CircleArea - ConstantTable.DoubleValue(25))
                        Else
                            .SetUnitsFP = ConstantTable.DoubleValue(0)
                        End If
                    End If
                    ' Whatever route ran, the count now stands, so the density and pitch routes
                    ' below are skipped.
                    isUnitsDone = True
                End If
                If isUnitsDone = False Then
                    If isDensDone Then
                        ' A fixed density gives the count: density per square foot, converted,
                        ' times the active area, plus a constant, truncated by Fix.
                        .SetUnitsFP = Fix(.UnitsDensFPpSqFt / _unitConverter.M2toFt2CFac * activeArea + ConstantTable.DoubleValue(63))
                        isUnitsDone = True
                    End If
                End If
                ' With rows per path fixed, row pitch is the scaled flow-path length, less two
                ' constant allowances, split over that row count. Double division by a zero row
                ' count gives infinity or NaN, not an error.
                If .isNoOfRowsPerPathFPF Then .RowPitchFPIn = (.FlowPathLgtFt * ConstantTable.DoubleValue(197) - ConstantTable.DoubleValue(469) - ConstantTable.DoubleValue(470)) / .NoOfRowsPerPathFP
                If isUnitsDone = False Then
                    If isPitchDone Then
                        If isSuperFracTrays Then
                            ' In detail design with any row-related pitch fixed, the count comes
                            ' from the row and base pitch pair; otherwise from the single panel
                            ' pitch.
                            If isDetailDesign And (.isBasePitchFPF Or .isRowPitchFPF Or .isNoOfRowsPerPathFPF) Then
                                units = ComputeActiveRowCount(1, .RowPitchFPIn, .BasePitchFPIn, panel)
                            Else
                                units = ComputeBasePitch(1, .PitchFPIn, panel)
                            End If
                            ' These trays add the under-plate push valves to the layout count.
                            If isSFTraysWithMFOr3T Then
                                .SetUnits = units + .PushValvesUnderPlate
                            Else
                                .SetUnits = units
                            End If
                        Else
                            .SetUnitsFP = ComputeBasePitch(1, .PitchFPIn, panel)
                        End If
                    End If
                End If
                ' Density per active area is refreshed from whatever count the steps above settled
                ' on.
                .SetUnitsDensFP = .UnitsFP / activeArea
                ' Pitch is rederived from the final count unless the tray-wide pitch is fixed
                ' outside a recalc.
                If isPitchFPF = False Or isRecalc Then
                    If isSFTraysWithMFOr3T Then
                        unitsNoPush = .UnitsFP - .PushValvesUnderPlate
                        ' More under-plate push valves than units is not kept: they are cleared
                        ' with their open area and the full count is used.
                        If unitsNoPush < ConstantTable.DoubleValue(0) Then
                            .SetPushValvesUnderPlate = ConstantTable.DoubleValue(0)
                            .OpenAreaUnderPlateM2 = ConstantTable.DoubleValue(0)
                            unitsNoPush = .UnitsFP
                        End If
                    Else
                        unitsNoPush = .UnitsFP
                    End If
                    If isNewUnitCount Then
                        ' The test reduces to a base pitch that is not fixed, so the search runs
                        ' whenever the base pitch is free; the global pitch then takes the base
                        ' pitch either way.
                        If .isBasePitchFPF = False Or .isBasePitchFPF = False And .isNoOfRowsPerPathFPF = False Then AdjustPitchFP(startPitch, .UnitsFP, panel)
                        .SetGlobalPitchFP = .BasePitchFPM
                    Else
                        ' Otherwise the pitch comes from the count without push valves, converted
                        ' from metres to inches; a fixed base pitch still wins.
                        pitch = ComputeUnitPitch(unitsNoPush, panel) * _unitConverter.MtoInCFac
                        If .isBasePitchFPF Then
                            .SetGlobalPitchFP = .BasePitchFPM
                        Else
                            .SetGlobalPitchFP = pitch
                        End If
                    End If
                End If
                ' The density was already rederived from the count above, as ApplyDesignToPanel
                ' does; only a panel's own fixed density is kept, as SetUnitsDensFP skips it.
                If isDensFixed = False Then .SetUnitsDensFP = .UnitsFP / grossArea
                ' Open area is rebuilt from the final count: non-push units at CircleArea each,
                ' plus push-valve and backward-promotion areas, converted. Open area and percent
                ' therefore always match the count, whichever route produced it.
                units = .UnitsFP - .PushValvesOverall
                .PushValvesOpenAreaFt2 = .PushValvesOverall * ComputeTrayValue(intValveTypeNum, False)
                .SetOpenAreaM2 = (units * CircleArea + .PushValvesOpenAreaFt2 + .BPromOpenAreaFt2) * _unitConverter.M2toFt2CFac
                .SetpctOpenArea = ConstantTable.DoubleValue(14) * .OpenAreaSqFt / .GrossActiveAreaSqFt
            End If
        End With
    End Sub

    ''' <summary>
    ''' Looks for base and row pitch whose CalcRowLayout count does not exceed targetUnits, moving
    ''' whichever pitch is not fixed. If a fixed pitch already gives fewer units at the start, it
    ''' gives up early. A coarse upward search is followed by a fine downward one, and the original
    ''' fixed flags are restored at the end.
    ''' </summary>
    Private Sub AdjustPitchFP(ByVal startPitch As Double, ByVal targetUnits As Double, ByRef panel As KGTrayObjects.Panel)
        Dim trial As Short
        Dim units, basePitch, rowPitch, newUnits As Double
        Dim wasBaseFixed As Boolean = panel.isBasePitchFPF
        ' A fixed number of rows per path also counts as a fixed row pitch here.
        Dim wasRowFixed As Boolean = panel.isRowPitchFPF Or panel.isNoOfRowsPerPathFPF
        Dim isFirstTrial As Boolean = True
        If wasRowFixed Then
            rowPitch = panel.RowPitchFPIn
            ' Unless the tray-wide pitch is fixed, the test layout starts from startPitch as the
            ' base pitch; the flag is lowered before the write and raised after, as in every write
            ' below.
            If isPitchFPF = False Then
                panel.isBasePitchFPF = False
                panel.BasePitchFPIn = startPitch
            End If
            panel.isBasePitchFPF = True
            units = CalcRowLayout(1, panel.RowPitchFPIn, panel.BasePitchFPIn, panel)
            ' Pitch only grows in the coarse search, so a count already below target ends the
            ' search with the fixed row pitch and the base pitch set above, and only the base flag
            ' is restored.
            If units < targetUnits Then
                panel.isBasePitchFPF = wasBaseFixed
                Exit Sub
            End If
        End If
        basePitch = startPitch
        If wasBaseFixed Then
            basePitch = panel.BasePitchFPIn
            panel.isRowPitchFPF = False
            ' With the base pitch fixed, a row pitch in constant proportion to startPitch is tried
            ' first.
            panel.RowPitchFPIn = startPitch * ConstantTable.DoubleValue(302)
            panel.isRowPitchFPF = True
            units = CalcRowLayout(1, panel.RowPitchFPIn, panel.BasePitchFPIn, panel)
            If units < targetUnits Then
                panel.isRowPitchFPF = wasRowFixed And panel.isNoOfRowsPerPathFPF = False
                Exit Sub
            End If
        End If
        ' A free row pitch starts from a constant.
        If wasRowFixed = False Then rowPitch = ConstantTable.DoubleValue(471)
        With panel
            For trial = 1 To ConstantTable.IntValue(46)
                ' Which pitch moves: a fixed row pitch moves the base; a fixed base pitch, or
                ' valve type IntValue(17), moves the row; otherwise the base moves and the row is
                ' a constant for valve type 0, type IntValue(33) or fixed-valve designs, or else a
                ' constant multiple of the base.
                If wasRowFixed Then
                    If trial > 1 Then basePitch += ConstantTable.DoubleValue(313)
                Else
                    If wasBaseFixed Or intValveTypeNum = ConstantTable.IntValue(17) Then
                        If trial > 1 Then rowPitch += ConstantTable.DoubleValue(313)
                    Else
                        If trial > 1 Then basePitch += ConstantTable.DoubleValue(313)
                        If intValveTypeNum = 0 Or intValveTypeNum = ConstantTable.IntValue(33) Or IsFixedValveDesign Then
                            rowPitch = ConstantTable.DoubleValue(7)
                        Else
                            rowPitch = ConstantTable.DoubleValue(302) * basePitch
                        End If
                    End If
                End If
                .isBasePitchFPF = False
                .BasePitchFPIn = basePitch
                .isBasePitchFPF = True
                .isRowPitchFPF = False
                .RowPitchFPIn = rowPitch
                .isRowPitchFPF = True
                units = CalcRowLayout(1, .RowPitchFPIn, .BasePitchFPIn, panel)
                ' The first trial whose count is at or under target stops the search; isFirstTrial
                ' stays true only when that happens on trial one.
                If units <= targetUnits Then
                    Exit For
                End If
                isFirstTrial = False
            Next
            ' Fine stage: when the count fell short, the same pitch shrinks by a smaller step
            ' until a further step would take the count above target.
            If units < targetUnits Then
                For trial = 1 To ConstantTable.IntValue(46)
                    If wasRowFixed Or .isNoOfRowsPerPathFPF Then
                        basePitch -= ConstantTable.DoubleValue(63)
                    Else
                        If wasBaseFixed Or intValveTypeNum = ConstantTable.IntValue(17) Then
                            rowPitch -= ConstantTable.DoubleValue(63)
                        Else
                            basePitch -= ConstantTable.DoubleValue(63)
                            rowPitch = ConstantTable.DoubleValue(302) * basePitch
                        End If
                    End If
                    .isBasePitchFPF = False
                    .BasePitchFPIn = basePitch
                    .isBasePitchFPF = True
                    .isRowPitchFPF = False
                    .RowPitchFPIn = rowPitch
                    .isRowPitchFPF = True
                    newUnits = CalcRowLayout(1, .RowPitchFPIn, .BasePitchFPIn, panel)
                    ' An exit here leaves units holding the last count not above target and
                    ' newUnits holding the count that overshot it.
                    If newUnits > targetUnits Then
                        Exit For
                    End If
                    units = newUnits
                Next
                ' The fine search overshot, so the pitch goes back one fine step and the layout is
                ' recomputed to land on the last count not above target.
                If newUnits > units Then
                    If wasRowFixed Then
                        basePitch += ConstantTable.DoubleValue(63)
                    Else
                        If wasBaseFixed Or intValveTypeNum = ConstantTable.IntValue(17) Then
                            rowPitch += ConstantTable.DoubleValue(63)
                        Else
                            basePitch += ConstantTable.DoubleValue(63)
                            rowPitch = ConstantTable.DoubleValue(302) * basePitch
                        End If
                    End If
                    .isBasePitchFPF = False
                    .BasePitchFPIn = basePitch
                    .isBasePitchFPF = True
                    .isRowPitchFPF = False
                    .RowPitchFPIn = rowPitch
                    .isRowPitchFPF = True
                    units = CalcRowLayout(1, .RowPitchFPIn, .BasePitchFPIn, panel)
                End If
            End If
            .isBasePitchFPF = wasBaseFixed
            ' Comparison binds before And: the row flag is restored only when rows per path are
            ' not fixed.
            .isRowPitchFPF = wasRowFixed And .isNoOfRowsPerPathFPF = False
            If isFirstTrial Then
                ' Grouped as (short by more than one margin And base pitch under start plus one
                ' allowance) Or (short by more than another margin And base pitch under start plus
                ' another allowance); the warning is set only when the coarse search stopped on
                ' its first trial.
                If units < targetUnits - ConstantTable.DoubleValue(22) And basePitch < startPitch + ConstantTable.DoubleValue(315) Or units < targetUnits - ConstantTable.DoubleValue(222) And basePitch < startPitch + ConstantTable.DoubleValue(275) Then _hasPitchWarning = True
            End If
        End With
    End Sub
#End Region
End Class

End Namespace
