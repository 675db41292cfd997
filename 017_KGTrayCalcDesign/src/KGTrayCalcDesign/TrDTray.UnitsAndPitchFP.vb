' Stores and converts the unit count, unit density and pitch settings of a tray, and estimates how
' many units fit on one panel. The setters write a value into a settings object's ZoneLoad and set
' its IsFlagged. They also clear flags on competing settings, so the last value entered takes
' precedence. The getters turn stored values into inch, metre or display units through
' _unitConverter factors. CalcRowLayout reads panel and tower geometry, writes the row count or
' row pitch back to the panel, and returns the unit total for that panel.
Imports Bootstrap

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

    ''' <summary>
    ''' A positive value is kept as the requested unit count. A zero or negative value clears the
    ''' count and the override, and resets both units flags on all six panels.
    ''' </summary>
    Public WriteOnly Property UnitsFPSet() As Double
        Set(ByVal value As Double)
            If value > 0 Then
                _unitsSet.ZoneLoad = value
                _unitsSet.IsFlagged = True
                ' And binds tighter than Or, so this is true when valves are not fixed, or when
                ' they are fixed and isNetRiseF is set.
                If isFixedValves() = False Or isFixedValves() And isNetRiseF Then
                    _fixedValveSetting.IsFlagged = False
                    CapSizeDim.IsFlagged = False
                End If
                _densitySet.IsFlagged = False
                ' The pitch setting keeps its flag on bubble cap and dualflow trays.
                If isBubbleCapTray = False And isDualflowTray = False Then
                    _pitchSet.IsFlagged = False
                End If
            Else
                _unitsOverride.IsFlagged = False
                FirstPanel.isUnitsF = False
                SecondPanel.isUnitsF = False
                ThirdPanel.isUnitsF = False
                FourthPanel.isUnitsF = False
                FifthPanel.isUnitsF = False
                SixthPanel.isUnitsF = False
                _unitsSet.IsFlagged = False
                FirstPanel.isUnitsFPF = False
                SecondPanel.isUnitsFPF = False
                ThirdPanel.isUnitsFPF = False
                FourthPanel.isUnitsFPF = False
                FifthPanel.isUnitsFPF = False
                SixthPanel.isUnitsFPF = False
            End If
        End Set
    End Property

    Public ReadOnly Property UnitsDensFP() As Double
        Get
            ' Density per square foot is divided by M2toFt2CFac and then by the display density
            ' factor.
            Return UnitsDensFPpSqFt / _unitConverter.M2toFt2CFac / _unitConverter.UnitDensityConversionFactor
        End Get
    End Property

    Public ReadOnly Property UnitsDensFPPM2() As Double
        Get
            Return UnitsDensFPpSqFt / _unitConverter.M2toFt2CFac
        End Get
    End Property

    Private ReadOnly Property ActiveArea1Ratio2() As Double
        Get
            Dim ratio As Double
            ' The ratio stays 0 when the area is not positive, so there is no division by zero.
            If ActiveArea1SqFt(False) > 0 Then
                ratio = UnitsFPTray1(False) / ActiveArea1SqFt(True)
            End If
            Return ratio
        End Get
    End Property

    Private ReadOnly Property ActiveArea2Ratio2() As Double
        Get
            Dim ratio As Double
            If ActiveArea2SqFt(False) > 0 Then
                ratio = UnitsFPTray2(False) / ActiveArea2SqFt(True)
            End If
            Return ratio
        End Get
    End Property

    Public ReadOnly Property isUnitsDensFPF() As Boolean
        Get
            Dim isSet As Boolean
            ' Only a flexipro tray reports the density as set; any other tray type returns False.
            If isFlexiproTray Then
                isSet = _densitySet.IsFlagged
            Else
                isSet = False
            End If
            Return isSet
        End Get
    End Property

    Public ReadOnly Property PitchFP() As Double
        Get
            Return PitchFPIn * _unitConverter.MtoInCFac / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The setter multiplies by MtoInCFac and the getter divides by it, so the getter returns the
    ''' value that was set; for example, setting 3 reads back 3.
    ''' </summary>
    Public Property PitchFPIn() As Double
        Get
            Return _pitchSet.ZoneLoad / _unitConverter.MtoInCFac
        End Get
        Set(ByVal value As Double)
            ' A non-positive value only clears the flag and leaves the old ZoneLoad stored. A
            ' positive value on a non-dualflow tray also clears the fixed-valve, cap size, units
            ' override and panel flags.
            If value > 0 Then
                _pitchSet.ZoneLoad = value * _unitConverter.MtoInCFac
                _pitchSet.IsFlagged = True
                If isDualflowTray = False Then
                    If isFixedValves() = False Or isFixedValves() And isNetRiseF Then
                        _fixedValveSetting.IsFlagged = False
                        CapSizeDim.IsFlagged = False
                    End If
                    _unitsOverride.IsFlagged = False
                    _panelSettingX.IsFlagged = False
                End If
            Else
                _pitchSet.IsFlagged = False
            End If
        End Set
    End Property

    Public ReadOnly Property PitchFPM() As Double
        Get
            Return PitchFPIn * _unitConverter.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property PitchStepFPM() As Double
        Get
            Return PitchStepFPIn * _unitConverter.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property PitchStepFPIn() As Double
        Get
            Dim stepIn As Double
            ' Valve type to(10) and mini valves step by a ts(51) share of half the pitch; every
            ' other type steps by the row pitch.
            If intValveTypeNum = ConstantTable.to(10) Or isMiniValve() Then
                stepIn = ConstantTable.ts(51) * PitchFPIn / 2
            Else
                stepIn = RowPitchFPIn
            End If
            Return stepIn
        End Get
    End Property

    Public ReadOnly Property BasePitchFPM() As Double
        Get
            Return BasePitchFPIn * _unitConverter.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property BasePitchFP() As Double
        Get
            Return BasePitchFPM / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    Public ReadOnly Property RowPitchFP() As Double
        Get
            Return RowPitchFPM / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    Public ReadOnly Property RowPitchFPM() As Double
        Get
            Return RowPitchFPIn * _unitConverter.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property isRowPitchFPF() As Boolean
        Get
            Return _valveSlotH.IsFlagged
        End Get
    End Property

    Private ReadOnly Property CircleArea() As Double
        Get
            ' The area comes from CircleAreaCalc applied to the ts(472) dimension, divided by
            ' MtoFtCFac.
            Return _trayFunc.CircleAreaCalc(ConstantTable.ts(472) / _unitConverter.MtoFtCFac)
        End Get
    End Property

    ''' <summary>
    ''' Walks the rows across the panel's flow path. At each row position it measures the tower
    ''' chord with SgmLgtCalc, takes off offsets and section gaps, and counts the units that fit.
    ''' When countMode is 0 the count is a fractional estimate; a positive countMode steps units one
    ''' pitch at a time.
    ''' </summary>
    Private Function CalcRowLayout(ByVal countMode As Short, ByVal minRowPitch As Double, ByVal valvePitch As Double, ByRef trayPanel As KGTrayObjects.Panel) As Double
        Dim pathLgt, usableLgt, chordLgt, rowCount, rowPos, totalCount As Double
        Dim rowIdx As Short
        Dim rowValves As Double
        Dim valveIdx As Short
        Dim isFirstRow As Boolean
        Dim valvePos, edgeAllowance, sectionGap, ringOffset, ledgeOffset, sections, rowPitch As Double
        Dim valveDia As Double = ConstantTable.ts(472) / _unitConverter.MtoInCFac

        With trayPanel
            ' Flow path length is converted from feet to inches.
            pathLgt = .FlowPathLgtFt * 12
            If (isSFrType3or4Trays Or CenterDowncomer.isSFTrays3T Or isSFrType1Trays) And .BubbleProm > 0 Then
                ' BubbleProm / BubbleProm is 1 here, so this subtracts BPromLgtIn when BubbleProm
                ' is positive.
                pathLgt -= .BPromLgtIn * .BubbleProm / .BubbleProm
            End If

            edgeAllowance = ConstantTable.ts(303)
            ' The edge allowance and the gap between sections depend on valve type, on dualflow
            ' trays, on square pitch, and on tray thickness.
            If intValveTypeNum = ConstantTable.to(10) Or isMiniValve() Or isDualflowTray Then
                If intValveTypeNum = ConstantTable.to(10) Or isDualflowTray Then
                    sectionGap = ConstantTable.ts(307) + valveDia * ConstantTable.ts(27) - minRowPitch
                Else
                    sectionGap = ConstantTable.ts(306) - minRowPitch
                    If sectionGap < valveDia Then sectionGap = valveDia
                    If intValveTypeNum = ConstantTable.to(17) Then
                        edgeAllowance = ConstantTable.ts(303)
                    Else
                        edgeAllowance = ConstantTable.ts(57) - valveDia
                    End If
                End If
            Else
                If isSquarePitch Then
                    sectionGap = ConstantTable.ts(308) - valvePitch
                    edgeAllowance = ConstantTable.ts(57) - valveDia
                Else
                    If TrayThkIn < ConstantTable.ts(309) Then
                        sectionGap = ConstantTable.ts(47)
                    Else
                        sectionGap = ConstantTable.ts(310)
                    End If
                End If
            End If

            ' The outer row offset is widened in two ways: once by the ring width and once by the
            ' support ledge width, each less a ts(25) share of the valve diameter.
            ringOffset = OuterRowOffsetIn()
            ledgeOffset = ringOffset
            ringOffset = ringOffset + RingWdtIn - valveDia * ConstantTable.ts(25)
            ledgeOffset = ledgeOffset + SupportLedgeWidthIn - valveDia * ConstantTable.ts(25)

            usableLgt = pathLgt - edgeAllowance - valveDia
            ' For example, a usable length of 40 and a minimum pitch of 6 give 6.67 before the
            ' ts(312) offset and the floor.
            rowCount = Math.Floor(usableLgt / minRowPitch + ConstantTable.ts(312))
            ' A fixed row count on the panel wins, and the panel's row pitch is recalculated from
            ' it. Otherwise the computed count is stored on the panel.
            If .isNoOfRowsPerPathFPF Then
                rowCount = .NoOfRowsPerPathFP
                .RowPitchFPIn = usableLgt / rowCount
            Else
                .SetNoOfRowsPerPathFP = rowCount
            End If
            rowPitch = usableLgt / rowCount

            rowPos = .EtoWDistM / _unitConverter.MtoInCFac
            ' Rows are centred on the path. For example, with pathLgt 48, 6 rows and pitch 7, the
            ' first row sits (48 - 35) / 2 = 6.5 past the starting distance.
            rowPos += (pathLgt - (rowCount - 1) * rowPitch) / 2

            ' In estimate mode the total starts at half the row count.
            If countMode = 0 Then
                totalCount = rowCount / 2
            Else
                totalCount = 0
            End If

            ' With a wall distance, the full chord less the ring and ledge offsets is used and
            ' units are counted singly. Otherwise half the chord is used and units are counted in
            ' pairs.
            If _hasWallDistance And WallDistanceM > 0 Then
                For rowIdx = 1 To CShort(rowCount)
                    chordLgt = _trayFunc.SgmLgtCalc(TwrDiaIn, rowPos, WallDistanceActM / _unitConverter.MtoInCFac) - ringOffset - ledgeOffset
                    sections = chordLgt / ManholeDiaIn - ConstantTable.ts(25)
                    If countMode > 0 Then
                        sections = Fix(chordLgt / ManholeDiaIn + ConstantTable.ts(19))
                        ' One section is added when the count exceeds the even number at or below
                        ' it by more than ts(275).
                        If sections > 2 * Fix(sections / 2) + ConstantTable.ts(275) Then sections += 1
                    End If
                    ' There is at least one section, and paths shorter than the manhole diameter
                    ' always get two.
                    If sections < 1 Then sections = 1
                    If pathLgt < ManholeDiaIn Then sections = 2
                    ' Half a section gap is removed from the chord for each section.
                    chordLgt -= sectionGap * sections / 2

                    If countMode > 0 Then
                        ' The first unit sits half a diameter in. Further units are added while
                        ' the next position stays within the chord plus ts(276), for at most
                        ' to(45) steps.
                        rowValves = 1
                        valvePos = valveDia / 2
                        isFirstRow = False
                        For valveIdx = 1 To ConstantTable.to(45)
                            valvePos += valvePitch
                            If valvePos > chordLgt + ConstantTable.ts(276) Then
                                Exit For
                            End If
                            rowValves += 1
                        Next
                    Else
                        rowValves = chordLgt / valvePitch
                    End If
                    totalCount += rowValves
                    rowPos += rowPitch
                Next
            Else
                ' On non-square pitch, isFirstRow alternates rows. One row starts with a single
                ' unit; the next is offset by half a pitch and starts with two units when they
                ' fit.
                isFirstRow = True
                For rowIdx = 1 To CShort(rowCount)
                    chordLgt = _trayFunc.SgmLgtCalc(TwrDiaIn, rowPos, WallDistanceActM / _unitConverter.MtoInCFac) / 2 - ringOffset
                    sections = chordLgt * 2 / ManholeDiaIn - ConstantTable.ts(25)
                    If countMode > 0 Then
                        sections = Fix(chordLgt * 2 / ManholeDiaIn + ConstantTable.ts(19))
                        If sections > 2 * Fix(sections / 2) + ConstantTable.ts(275) Then sections += 1
                    End If
                    ' The half-chord layout needs at least two sections.
                    If sections < 2 Then sections = 2
                    If pathLgt < ManholeDiaIn Then sections = 2
                    chordLgt -= sectionGap * sections / 2

                    If countMode > 0 Then
                        If isSquarePitch Then
                            rowValves = 1
                            valvePos = valveDia / 2
                        Else
                            If isFirstRow Then
                                rowValves = 1
                                valvePos = valveDia / 2
                                isFirstRow = False
                            Else
                                rowValves = 0
                                valvePos = (valvePitch + valveDia) / 2
                                If valvePos <= chordLgt Then rowValves = 2
                                isFirstRow = True
                            End If
                        End If
                        For valveIdx = 1 To ConstantTable.to(45)
                            valvePos += valvePitch
                            If valvePos > chordLgt + ConstantTable.ts(276) Then
                                Exit For
                            End If
                            ' Each step adds a unit to each mirrored half.
                            rowValves += 2
                        Next
                    Else
                        ' The estimate mode counts both halves as 2 * chord / pitch.
                        rowValves = 2 * chordLgt / valvePitch
                    End If
                    totalCount += rowValves
                    rowPos += rowPitch
                Next
            End If

            CalcRowLayout = totalCount
        End With
    End Function

    Public WriteOnly Property isMiniPromotersNeeded() As Boolean
        Set(ByVal value As Boolean)
            ' The value is only stored in _isHzSet.
            _isHzSet = value
        End Set
    End Property

End Class
End Namespace
