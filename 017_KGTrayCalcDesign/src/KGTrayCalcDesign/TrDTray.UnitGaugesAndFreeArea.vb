' Computes per-unit geometry for the tray's valve units. It covers the lower and heavy unit
' thicknesses and rises in the small-dimension unit, the net free area of a single unit, and a
' hydraulic diameter built from that area. UnitNetFreeArea picks a formula by intValveTypeNum. For
' rise-driven types it blends the light and heavy unit rises by the panel's pctHeavys when
' isHeavies is set. UnitHydraulicDiameter calls UnitNetFreeArea with its hydraulic-diameter flag,
' rescales that area, and divides it by a wet perimeter chosen by the same type number;
' HydraulicDiameter then rescales the result. CompValveCoefficient separately looks up a tabulated
' coefficient for the compared valve type. Most coefficients come from ConstantTable and the unit
' factors from _unitConverter, so both must be ready before any property here is read.
Imports Bootstrap

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region " Variables "

#End Region

#Region " Properties "

#Region " Lower Unit "

    ''' <summary>
    ''' Write-only setter that stores the value in _bayCount, not in the intLUnitGa gauge read by
    ''' LUnitThkIn. A value greater than ConstantTable.to(7) also sets isLUnitF from
    ''' ConstantTable.to(1); a value at or below that leaves the flag as it was.
    ''' </summary>
    Public WriteOnly Property intLUnitGaSet() As Short
        Set(ByVal value As Short)
            If value > ConstantTable.[to](7) Then
                ' Goes through the isLUnitF setter, so this writes _hasSideDowncomer.
                isLUnitF = ConstantTable.[to](1) <> 0
            End If
            _bayCount = value
        End Set
    End Property

    ''' <summary>
    ''' Looks up the lower unit thickness from _trayFunc.UniThkIn by the gauge intLUnitGa on every
    ''' read, with no caching. UnitNetFreeArea cases 23, 1/2/13 and 24/25/44 and
    ''' UnitHydraulicDiameter case 24/25 read this inch value directly.
    ''' </summary>
    Public ReadOnly Property LUnitThkIn() As Double
        Get
            LUnitThkIn = _trayFunc.UniThkIn(intLUnitGa)
        End Get
    End Property

    ''' <summary>
    ''' Multiplies the inch value by MtoInCFac and divides by SmallDimConversionFactor, so the
    ''' result follows the converter's current factors each time it is read.
    ''' </summary>
    Public ReadOnly Property LUnitThk() As Double
        Get
            LUnitThk = LUnitThkIn * _unitConverter.MtoInCFac / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' LightUnitNetRiseIn, the unscaled source of this value, is also the height UnitNetFreeArea
    ''' uses for rise-driven types when isHeavies is False.
    ''' </summary>
    Public ReadOnly Property LUnitNetRise() As Double
        Get
            ' Uses the same scaling as LUnitThk, applied to the light unit rise.
            LUnitNetRise = LightUnitNetRiseIn * _unitConverter.MtoInCFac / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    Public ReadOnly Property HUnitNetRise() As Double
        Get
            ' Uses the same scaling as LUnitThk, applied to the heavy unit rise.
            HUnitNetRise = HeavyUnitNetRiseIn * _unitConverter.MtoInCFac / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' A plain wrapper over _hasSideDowncomer. intLUnitGaSet can also change it as a side effect.
    ''' </summary>
    Public Property isLUnitF() As Boolean
        Get
            isLUnitF = _hasSideDowncomer
        End Get
        Set(ByVal value As Boolean)
            _hasSideDowncomer = value
        End Set
    End Property

#End Region

#Region " Upper Unit "
    ''' <summary>
    ''' Same lookup as LUnitThkIn but keyed by intHUnitGa. Its inch value is weighted by pctHeavys
    ''' in the heavies branches of UnitNetFreeArea.
    ''' </summary>
    Public ReadOnly Property HUnitThkIn() As Double
        Get
            HUnitThkIn = _trayFunc.UniThkIn(intHUnitGa)
        End Get
    End Property

    ''' <summary>
    ''' Uses the same MtoInCFac and SmallDimConversionFactor scaling as LUnitThk.
    ''' </summary>
    Public ReadOnly Property HUnitThk() As Double
        Get
            HUnitThk = HUnitThkIn * _unitConverter.MtoInCFac / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' A plain wrapper over _hUnitFlag with no side effects.
    ''' </summary>
    Public Property isHUnitF() As Boolean
        Get
            isHUnitF = _hUnitFlag
        End Get
        Set(ByVal value As Boolean)
            _hUnitFlag = value
        End Set
    End Property
#End Region

#End Region

#Region " Methods "

#Region " Calculate UnitNetFreeArea "

    '* Net free area coefficient for the compared valve type
    Private ReadOnly Property CompValveCoefficient() As Double
        Get
            ' Holds the table entry picked below. Every path through the Select assigns it before
            ' the final multiply.
            Dim dblNetFreeArea As Double
            ' Subtracting ConstantTable.to(18) turns the compared valve type into an index from 0
            ' to 4. For example, a type equal to to(18) + 2 selects Case 2. Any type whose offset
            ' falls outside 0 to 4 gets ts(19).
            Select Case intCompValveTypeNum - ConstantTable.[to](18)
                Case 0
                    ' Cases are matched by exact equality in order, so a hole size code that
                    ' differs only by rounding falls to Case Else and gets ts(75).
                    Select Case _holeSizeCode
                        Case ConstantTable.ts(69)
                            dblNetFreeArea = ConstantTable.ts(70)
                        Case ConstantTable.ts(71)
                            dblNetFreeArea = ConstantTable.ts(72)
                        Case ConstantTable.ts(73)
                            dblNetFreeArea = ConstantTable.ts(74)
                        Case Else
                            dblNetFreeArea = ConstantTable.ts(75)
                    End Select
                Case 1
                    ' Cases 1 and 2 recognise six hole size codes each. The last three use the
                    ' same constants, ts(79), ts(81) and ts(25), that cases 3 and 4 compare
                    ' against LegLgtComp.
                    Select Case _holeSizeCode
                        Case ConstantTable.ts(69)
                            dblNetFreeArea = ConstantTable.ts(76)
                        Case ConstantTable.ts(71)
                            dblNetFreeArea = ConstantTable.ts(77)
                        Case ConstantTable.ts(73)
                            dblNetFreeArea = ConstantTable.ts(78)
                        Case ConstantTable.ts(79)
                            dblNetFreeArea = ConstantTable.ts(80)
                        Case ConstantTable.ts(81)
                            dblNetFreeArea = ConstantTable.ts(82)
                        Case ConstantTable.ts(25)
                            dblNetFreeArea = ConstantTable.ts(83)
                        Case Else
                            dblNetFreeArea = ConstantTable.ts(84)
                    End Select
                Case 2
                    Select Case _holeSizeCode
                        Case ConstantTable.ts(69)
                            dblNetFreeArea = ConstantTable.ts(85)
                        Case ConstantTable.ts(71)
                            dblNetFreeArea = ConstantTable.ts(86)
                        Case ConstantTable.ts(73)
                            dblNetFreeArea = ConstantTable.ts(87)
                        Case ConstantTable.ts(79)
                            dblNetFreeArea = ConstantTable.ts(88)
                        Case ConstantTable.ts(81)
                            dblNetFreeArea = ConstantTable.ts(89)
                        Case ConstantTable.ts(25)
                            dblNetFreeArea = ConstantTable.ts(90)
                        Case Else
                            dblNetFreeArea = ConstantTable.ts(91)
                    End Select
                ' Case 3 ignores _holeSizeCode. It keys first on the comparison gauge
                ' intTrayThkGaComp and then on LegLgtComp. Gauges to(23), to(28) and the Else
                ' branch test leg lengths ts(79), ts(81) and ts(25). Gauges to(16), to(29), to(30)
                ' and to(15) test ts(100), ts(102) and ts(104).
                Case 3
                    Select Case intTrayThkGaComp
                        Case ConstantTable.[to](23)
                            ' Each inner Select ends in Case Else, so an unlisted leg length still
                            ' gets the last entry of that gauge's group.
                            Select Case LegLgtComp
                                Case ConstantTable.ts(79)
                                    dblNetFreeArea = ConstantTable.ts(92)
                                Case ConstantTable.ts(81)
                                    dblNetFreeArea = ConstantTable.ts(93)
                                Case ConstantTable.ts(25)
                                    dblNetFreeArea = ConstantTable.ts(94)
                                Case Else
                                    dblNetFreeArea = ConstantTable.ts(95)
                            End Select
                        Case ConstantTable.[to](28)
                            Select Case LegLgtComp
                                Case ConstantTable.ts(79)
                                    dblNetFreeArea = ConstantTable.ts(96)
                                Case ConstantTable.ts(81)
                                    dblNetFreeArea = ConstantTable.ts(97)
                                Case ConstantTable.ts(25)
                                    dblNetFreeArea = ConstantTable.ts(98)
                                Case Else
                                    dblNetFreeArea = ConstantTable.ts(99)
                            End Select
                        ' For this group the leg lengths are tested against a second set of
                        ' values, ts(100), ts(102) and ts(104), not the ts(79), ts(81) and ts(25)
                        ' used by the first two gauges.
                        Case ConstantTable.[to](16)
                            Select Case LegLgtComp
                                Case ConstantTable.ts(100)
                                    dblNetFreeArea = ConstantTable.ts(101)
                                Case ConstantTable.ts(102)
                                    dblNetFreeArea = ConstantTable.ts(103)
                                Case ConstantTable.ts(104)
                                    dblNetFreeArea = ConstantTable.ts(105)
                                Case Else
                                    dblNetFreeArea = ConstantTable.ts(106)
                            End Select
                        Case ConstantTable.[to](29)
                            Select Case LegLgtComp
                                Case ConstantTable.ts(100)
                                    dblNetFreeArea = ConstantTable.ts(107)
                                Case ConstantTable.ts(102)
                                    dblNetFreeArea = ConstantTable.ts(108)
                                Case ConstantTable.ts(104)
                                    dblNetFreeArea = ConstantTable.ts(109)
                                Case Else
                                    dblNetFreeArea = ConstantTable.ts(110)
                            End Select
                        Case ConstantTable.[to](30)
                            Select Case LegLgtComp
                                Case ConstantTable.ts(100)
                                    dblNetFreeArea = ConstantTable.ts(111)
                                Case ConstantTable.ts(102)
                                    dblNetFreeArea = ConstantTable.ts(112)
                                Case ConstantTable.ts(104)
                                    dblNetFreeArea = ConstantTable.ts(113)
                                Case Else
                                    dblNetFreeArea = ConstantTable.ts(114)
                            End Select
                        Case ConstantTable.[to](15)
                            Select Case LegLgtComp
                                Case ConstantTable.ts(100)
                                    dblNetFreeArea = ConstantTable.ts(115)
                                Case ConstantTable.ts(102)
                                    dblNetFreeArea = ConstantTable.ts(116)
                                Case ConstantTable.ts(104)
                                    dblNetFreeArea = ConstantTable.ts(117)
                                Case Else
                                    dblNetFreeArea = ConstantTable.ts(118)
                            End Select
                        ' Any gauge not listed above lands here and uses the first leg-length set
                        ' with its own entries, ts(119) to ts(122).
                        Case Else
                            Select Case LegLgtComp
                                Case ConstantTable.ts(79)
                                    dblNetFreeArea = ConstantTable.ts(119)
                                Case ConstantTable.ts(81)
                                    dblNetFreeArea = ConstantTable.ts(120)
                                Case ConstantTable.ts(25)
                                    dblNetFreeArea = ConstantTable.ts(121)
                                Case Else
                                    dblNetFreeArea = ConstantTable.ts(122)
                            End Select
                    End Select
                ' Case 4 has the same nesting and the same gauge and leg-length keys as Case 3,
                ' but reads entries ts(123) to ts(150). A change to one layout usually has to be
                ' mirrored in the other.
                Case 4
                    Select Case intTrayThkGaComp
                        Case ConstantTable.[to](23)
                            Select Case LegLgtComp
                                Case ConstantTable.ts(79)
                                    dblNetFreeArea = ConstantTable.ts(123)
                                Case ConstantTable.ts(81)
                                    dblNetFreeArea = ConstantTable.ts(124)
                                Case ConstantTable.ts(25)
                                    dblNetFreeArea = ConstantTable.ts(125)
                                Case Else
                                    dblNetFreeArea = ConstantTable.ts(126)
                            End Select
                        Case ConstantTable.[to](28)
                            Select Case LegLgtComp
                                Case ConstantTable.ts(79)
                                    dblNetFreeArea = ConstantTable.ts(127)
                                Case ConstantTable.ts(81)
                                    dblNetFreeArea = ConstantTable.ts(128)
                                Case ConstantTable.ts(25)
                                    dblNetFreeArea = ConstantTable.ts(129)
                                Case Else
                                    dblNetFreeArea = ConstantTable.ts(130)
                            End Select
                        Case ConstantTable.[to](16)
                            Select Case LegLgtComp
                                Case ConstantTable.ts(100)
                                    dblNetFreeArea = ConstantTable.ts(131)
                                Case ConstantTable.ts(102)
                                    dblNetFreeArea = ConstantTable.ts(132)
                                Case ConstantTable.ts(104)
                                    dblNetFreeArea = ConstantTable.ts(133)
                                Case Else
                                    dblNetFreeArea = ConstantTable.ts(134)
                            End Select
                        Case ConstantTable.[to](29)
                            Select Case LegLgtComp
                                Case ConstantTable.ts(100)
                                    dblNetFreeArea = ConstantTable.ts(135)
                                Case ConstantTable.ts(102)
                                    dblNetFreeArea = ConstantTable.ts(136)
                                Case ConstantTable.ts(104)
                                    dblNetFreeArea = ConstantTable.ts(137)
                                Case Else
                                    dblNetFreeArea = ConstantTable.ts(138)
                            End Select
                        Case ConstantTable.[to](30)
                            Select Case LegLgtComp
                                Case ConstantTable.ts(100)
                                    dblNetFreeArea = ConstantTable.ts(139)
                                Case ConstantTable.ts(102)
                                    dblNetFreeArea = ConstantTable.ts(140)
                                Case ConstantTable.ts(104)
                                    dblNetFreeArea = ConstantTable.ts(141)
                                Case Else
                                    dblNetFreeArea = ConstantTable.ts(142)
                            End Select
                        Case ConstantTable.[to](15)
                            Select Case LegLgtComp
                                Case ConstantTable.ts(100)
                                    dblNetFreeArea = ConstantTable.ts(143)
                                Case ConstantTable.ts(102)
                                    dblNetFreeArea = ConstantTable.ts(144)
                                Case ConstantTable.ts(104)
                                    dblNetFreeArea = ConstantTable.ts(145)
                                Case Else
                                    dblNetFreeArea = ConstantTable.ts(146)
                            End Select
                        Case Else
                            Select Case LegLgtComp
                                Case ConstantTable.ts(79)
                                    dblNetFreeArea = ConstantTable.ts(147)
                                Case ConstantTable.ts(81)
                                    dblNetFreeArea = ConstantTable.ts(148)
                                Case ConstantTable.ts(25)
                                    dblNetFreeArea = ConstantTable.ts(149)
                                Case Else
                                    dblNetFreeArea = ConstantTable.ts(150)
                            End Select
                    End Select
                ' Reached for any offset other than 0 to 4, including negative offsets when
                ' intCompValveTypeNum is below to(18).
                Case Else
                    dblNetFreeArea = ConstantTable.ts(19)
            End Select
            ' Every branch, the fallback included, is scaled by the same ts(151), so the table
            ' holds unscaled values and only this line sets the final scale.
            Return dblNetFreeArea * ConstantTable.ts(151)
        End Get
    End Property

    '===============================================================================================
    'SUBR: UnitNetFreeArea()
    'DSCR: Calculates the tray net free area per tray superficial area.
    'DSCR: Handles both SI and Metric inputs.
    'CALS: NetRiseInches(), NetRiseM(), NetRiseStdIn()
    '===============================================================================================
    Private ReadOnly Property UnitNetFreeArea(ByVal Pnl As KGTrayObjects.Panel, Optional ByVal isCalcForHydrDia As Boolean = False) As Double
        Get
            ' Most of these locals are used only by a few cases, and each branch assigns what it
            ' reads. netArea starts at 0, which is what an unlisted valve type returns.
            Dim netArea As Double
            Dim scaledArea As Double
            Dim perimeter As Double
            Dim height As Double
            Dim diagonal As Double
            Dim lowerThk As Double
            Dim lowerGap As Double
            Dim workLength As Double
            Dim extraArea As Double
            Dim radius As Double
            Dim chord1 As Double
            Dim chord2 As Double
            Dim angle1Rad As Double
            Dim angle2Rad As Double
            Dim angle1Deg As Double
            Dim angle2Deg As Double
            Dim arcLength As Double
            Dim sideArea As Double
            Dim taperArea As Double
            Dim openArea As Double
            Dim segment1Area As Double
            Dim segment2Area As Double
            Dim limitArea As Double
            Dim circleArea As Double
            Dim tanAngle As Double
            ' Starts from ConstantTable.to(7). Cases 3/22, 15 to 18 and 5 reassign it from to(1).
            ' The rise-height block below runs whenever it ends up True.
            Dim useRiseHeight As Boolean = ConstantTable.[to](7) <> 0

            ' There is no Case Else, so a valve type not listed here leaves netArea at the Double
            ' default of 0. It then reaches UnitHydraulicDiameter and HydraulicDiameter as 0.
            Select Case intValveTypeNum
                ' Takes the whole single-hole area. The cap near the end therefore cannot lower
                ' it.
                Case 11, 31, 32, 40, 41, 43
                    netArea = SingleHoleAreaFt2
                Case 7
                    ' The net rise in inches is clamped to ts(62) / MtoInCFac, so a taller rise
                    ' adds no area.
                    workLength = NetRiseInches(Pnl)
                    If workLength > ConstantTable.ts(62) / _unitConverter.MtoInCFac Then workLength = ConstantTable.ts(62) / _unitConverter.MtoInCFac
                    ' A polynomial in the clamped rise: a linear term plus a ts(3)-power term
                    ' divided by ts(153).
                    netArea = ConstantTable.ts(152) * workLength + ConstantTable.ts(3) * Math.Pow(workLength, ConstantTable.ts(3)) / ConstantTable.ts(153)
                    netArea = netArea / ConstantTable.ts(154)
                    radius = ConstantTable.ts(155)
                    ' The area of a circle of radius ts(155), scaled by ts(21). The segment and
                    ' limit terms below all work from this circle.
                    circleArea = _unitConverter.Pi * Math.Pow(radius, ConstantTable.ts(3)) / ConstantTable.ts(21)
                    tanAngle = Math.Tan(ConstantTable.ts(156) * _unitConverter.Pi / ConstantTable.ts(157))
                    chord1 = ConstantTable.ts(158)
                    chord2 = ConstantTable.ts(159)
                    ' Math.Asin returns NaN when chord / radius lies outside [-1, 1]. The chord
                    ' constants must not exceed the radius, or every later term becomes NaN.
                    angle1Rad = ConstantTable.ts(3) * Math.Asin(chord1 / radius)
                    angle2Rad = ConstantTable.ts(3) * Math.Asin(chord2 / radius)
                    ' Scaling by ts(157) / Pi inverts the ts(157)-based angle conversion used for
                    ' tanAngle. The angles then share units with ts(160) in the arc and sector
                    ' fractions.
                    angle1Deg = angle1Rad * ConstantTable.ts(157) / _unitConverter.Pi
                    angle2Deg = angle2Rad * ConstantTable.ts(157) / _unitConverter.Pi
                    ' Arc length left on the circle after both chord cuts. It is the fraction
                    ' (ts(160) minus both angles) / ts(160) of Pi times the radius.
                    arcLength = _unitConverter.Pi * radius * (ConstantTable.ts(160) - angle1Deg - angle2Deg) / ConstantTable.ts(160)
                    ' The side opening is that arc times the rise scaled by ts(161). NetRiseM is
                    ' called again for each term that needs it.
                    sideArea = arcLength * NetRiseM(Pnl) * ConstantTable.ts(161)
                    taperArea = Math.Pow(NetRiseM(Pnl) * ConstantTable.ts(161), ConstantTable.ts(3)) / (ConstantTable.ts(3) * tanAngle)
                    openArea = sideArea + ConstantTable.ts(21) * taperArea
                    ' Segment area is the sector share of the circle minus ts(27) times the chord
                    ' times Sqrt(r² − c²). The same chord-not-above-radius rule applies here.
                    segment1Area = circleArea * angle1Deg / ConstantTable.ts(160) - ConstantTable.ts(27) * chord1 * Math.Sqrt(Math.Pow(radius, ConstantTable.ts(3)) - Math.Pow(chord1, ConstantTable.ts(3)))
                    segment2Area = circleArea * angle2Deg / ConstantTable.ts(160) - ConstantTable.ts(27) * chord2 * Math.Sqrt(Math.Pow(radius, ConstantTable.ts(3)) - Math.Pow(chord2, ConstantTable.ts(3)))
                    ' The ceiling is the circle minus both segments plus the scaled rise over the
                    ' taper tangent times the total chord length. The opening cannot exceed what
                    ' the geometry can uncover.
                    limitArea = circleArea - segment1Area - segment2Area + NetRiseM(Pnl) * ConstantTable.ts(161) / tanAngle * (chord1 + chord2)
                    ' The ceiling is applied only when the opening is larger, so small rises keep
                    ' their computed area.
                    If openArea > limitArea Then openArea = limitArea
                    ' Divides out ts(162), MtoInCFac twice and ts(154) to bring the area into the
                    ' units the other cases produce.
                    netArea = openArea / ConstantTable.ts(162) / _unitConverter.MtoInCFac / _unitConverter.MtoInCFac / ConstantTable.ts(154)
                Case 8, 36
                    ' Clamped the same way as case 7, so both types stop growing at the same rise.
                    workLength = NetRiseInches(Pnl)
                    If workLength > ConstantTable.ts(62) / _unitConverter.MtoInCFac Then workLength = ConstantTable.ts(62) / _unitConverter.MtoInCFac
                    netArea = ConstantTable.ts(163) * workLength + ConstantTable.ts(3) * Math.Pow(workLength, ConstantTable.ts(3)) / ConstantTable.ts(164)
                    ' Rescales into the M2toFt2CFac × ts(162) space where the hydraulic-diameter
                    ' polynomial and the type adjustment are defined.
                    scaledArea = netArea / ConstantTable.ts(154) * _unitConverter.M2toFt2CFac * ConstantTable.ts(162)
                    ' In hydraulic-diameter mode the area is replaced by a ts(165), ts(166),
                    ' ts(167) quadratic of itself, so the two modes can give different values for
                    ' the same panel.
                    If isCalcForHydrDia Then scaledArea = ConstantTable.ts(165) * scaledArea * scaledArea + ConstantTable.ts(166) * scaledArea - ConstantTable.ts(167)
                    ' UnitHydraulicDiameter adds a matching amount to the wet perimeter for the same type number, so
                    ' change both together.
                    If intValveTypeNum = ConstantTable.[to](20) Then scaledArea = scaledArea + ConstantTable.ts(21) * (_unitConverter.Pi * ConstantTable.ts(21) + ConstantTable.ts(168))
                    netArea = scaledArea / ConstantTable.ts(162) / _unitConverter.M2toFt2CFac
                ' Same rim-and-taper geometry as case 7, with radius ts(169), taper angle ts(170)
                ' and chords ts(171) and ts(172). There is no rise polynomial or clamp first.
                Case 9
                    radius = ConstantTable.ts(169)
                    circleArea = _unitConverter.Pi * Math.Pow(radius, ConstantTable.ts(3)) / ConstantTable.ts(21)
                    tanAngle = Math.Tan(ConstantTable.ts(170) * _unitConverter.Pi / ConstantTable.ts(157))
                    chord1 = ConstantTable.ts(171)
                    chord2 = ConstantTable.ts(172)
                    angle1Rad = ConstantTable.ts(3) * Math.Asin(chord1 / radius)
                    angle2Rad = ConstantTable.ts(3) * Math.Asin(chord2 / radius)
                    angle1Deg = angle1Rad * ConstantTable.ts(157) / _unitConverter.Pi
                    angle2Deg = angle2Rad * ConstantTable.ts(157) / _unitConverter.Pi
                    arcLength = _unitConverter.Pi * radius * (ConstantTable.ts(160) - angle1Deg - angle2Deg) / ConstantTable.ts(160)
                    sideArea = arcLength * (NetRiseM(Pnl) * ConstantTable.ts(161))
                    taperArea = Math.Pow(NetRiseM(Pnl) * ConstantTable.ts(161), ConstantTable.ts(3)) / (ConstantTable.ts(3) * tanAngle)
                    openArea = sideArea + ConstantTable.ts(21) * taperArea
                    segment1Area = circleArea * angle1Deg / ConstantTable.ts(160) - ConstantTable.ts(27) * chord1 * Math.Sqrt(Math.Pow(radius, ConstantTable.ts(3)) - Math.Pow(chord1, ConstantTable.ts(3)))
                    segment2Area = circleArea * angle2Deg / ConstantTable.ts(160) - ConstantTable.ts(27) * chord2 * Math.Sqrt(Math.Pow(radius, ConstantTable.ts(3)) - Math.Pow(chord2, ConstantTable.ts(3)))
                    limitArea = circleArea - segment1Area - segment2Area + NetRiseM(Pnl) * ConstantTable.ts(161) / tanAngle * (chord1 + chord2)
                    If openArea > limitArea Then openArea = limitArea
                    netArea = openArea / ConstantTable.ts(162) / _unitConverter.MtoInCFac / _unitConverter.MtoInCFac / ConstantTable.ts(154)
                ' These cases only choose a perimeter and turn on useRiseHeight. netArea is filled
                ' in by the rise-height block below.
                Case 3, 22
                    perimeter = ConstantTable.ts(173)
                    useRiseHeight = ConstantTable.[to](1) <> 0
                ' Four type numbers share one perimeter, ts(174). Any difference between them
                ' comes only from the rise block.
                Case 15, 16, 17, 18
                    perimeter = ConstantTable.ts(174)
                    useRiseHeight = ConstantTable.[to](1) <> 0
                ' Same pattern as above with perimeter ts(175).
                Case 5
                    perimeter = ConstantTable.ts(175)
                    useRiseHeight = ConstantTable.[to](1) <> 0
                Case 23
                    ' The opening height is ts(176) less the tray thickness. A tray thicker than
                    ' ts(176) gives a negative height and so a negative area.
                    height = ConstantTable.ts(176) - TrayThkIn
                    If isHeavies Then
                        netArea = ConstantTable.ts(3) * (ConstantTable.ts(177) - ConstantTable.ts(3) * LUnitThkIn * (ConstantTable.ts(23) - ConstantTable.ts(63) * Pnl.pctHeavys) - ConstantTable.ts(3) * HUnitThkIn * ConstantTable.ts(63) * Pnl.pctHeavys) * height
                    Else
                        ' Without heavies, only the lower unit thickness is taken off ts(177).
                        netArea = ConstantTable.ts(3) * (ConstantTable.ts(177) - ConstantTable.ts(3) * LUnitThkIn) * height
                    End If
                    netArea = netArea / ConstantTable.ts(154)
                Case 10
                    ' A circumference of Pi times ts(43), multiplied by the panel's net rise in
                    ' inches on the next line.
                    perimeter = _unitConverter.Pi * ConstantTable.ts(43)
                    netArea = perimeter * NetRiseInches(Pnl) / ConstantTable.ts(154)
                Case 1, 2, 13
                    ' Clearances left under the leg after the light (lowerGap) and heavy
                    ' (workLength) unit thickness are taken off.
                    lowerGap = LegLgtIn - LUnitThkIn
                    workLength = LegLgtIn - HUnitThkIn
                    perimeter = _unitConverter.Pi * HoleDiaIn
                    If isHeavies Then
                        ' Uses the same light/heavy weighting as case 23, applied to the two leg
                        ' clearances.
                        height = (ConstantTable.ts(23) - ConstantTable.ts(63) * Pnl.pctHeavys) * lowerGap + Pnl.pctHeavys * ConstantTable.ts(63) * workLength
                    Else
                        height = lowerGap
                    End If
                    netArea = perimeter * height / ConstantTable.ts(154)
                Case 0, 12, 14
                    perimeter = ConstantTable.ts(173)
                    ' Uses the same perimeter as cases 3 and 22, but with NetRiseStdIn directly
                    ' rather than the light/heavy unit rises.
                    netArea = perimeter * NetRiseStdIn(Pnl) / ConstantTable.ts(154)
                Case 6
                    ' A fixed area that does not depend on the panel or its rise.
                    netArea = ConstantTable.ts(178)
                Case 24, 25, 44
                    ' This diagonal is also used by UnitHydraulicDiameter for these types, so changing ts(179) moves
                    ' both area and perimeter.
                    diagonal = Math.Sqrt(ConstantTable.ts(179))
                    ' The lower unit thickness in inches, scaled by MtoInCFac and ts(161).
                    ' UnitHydraulicDiameter scales its lengths the same way for these types.
                    lowerThk = LUnitThkIn * _unitConverter.MtoInCFac * ConstantTable.ts(161)
                    ' The low-DP branch differs only in its last multiplier, ts(17) against
                    ' ts(22), and in the optional extraArea.
                    If isLowDPStyle Then
                        extraArea = ConstantTable.ts(180) + _unitConverter.Pi * ConstantTable.ts(21)
                        netArea = ConstantTable.ts(3) * (ConstantTable.ts(3) * _unitConverter.Pi * ConstantTable.ts(168) * ConstantTable.ts(168) / ConstantTable.ts(21) + ConstantTable.ts(168) * (diagonal - ConstantTable.ts(181) - ConstantTable.ts(3) * lowerThk) + ConstantTable.ts(17) * (diagonal - ConstantTable.ts(3) * lowerThk))
                        ' extraArea is added only when the 0/1 form of isCalcForHydrDia equals
                        ' ConstantTable.to(7). This ties the area to the mode used by
                        ' UnitHydraulicDiameter.
                        If If(isCalcForHydrDia, 1, 0) = ConstantTable.[to](7) Then netArea = netArea + extraArea
                        netArea = netArea / ConstantTable.ts(162)
                        ' Undoes the ts(162) and M2toFt2CFac scaling so this branch returns the
                        ' same units as the others.
                        netArea = netArea / _unitConverter.M2toFt2CFac
                    Else
                        netArea = ConstantTable.ts(3) * (ConstantTable.ts(3) * _unitConverter.Pi * ConstantTable.ts(168) * ConstantTable.ts(168) / ConstantTable.ts(21) + ConstantTable.ts(168) * (diagonal - ConstantTable.ts(181) - ConstantTable.ts(3) * lowerThk) + ConstantTable.ts(22) * (diagonal - ConstantTable.ts(3) * lowerThk))
                        netArea = netArea / ConstantTable.ts(162)
                        netArea = netArea / _unitConverter.M2toFt2CFac
                    End If
                Case 19, 20, 35
                    ' Same single-hole area as the first case group.
                    netArea = SingleHoleAreaFt2
                Case 26, 27, 28, 30, 33
                    ' The thresholds are tested in order, and the first one the tray thickness is
                    ' below decides the area. For example, a thickness below ts(182) gets ts(183)
                    ' whatever the later thresholds are.
                    If TrayThkIn < ConstantTable.ts(182) Then
                        netArea = ConstantTable.ts(183)
                    ElseIf TrayThkIn < ConstantTable.ts(184) Then
                        netArea = ConstantTable.ts(185)
                    ElseIf TrayThkIn < ConstantTable.ts(186) Then
                        netArea = ConstantTable.ts(187)
                    Else
                        netArea = ConstantTable.ts(188)
                    End If
                    ' As in most branches, the chosen value is divided by ts(154).
                    netArea = netArea / ConstantTable.ts(154)
            End Select

            '* Valves whose open area follows the unit net rise
            If useRiseHeight Then
                ' Reached only when useRiseHeight is True. Whatever netArea a case set earlier is
                ' discarded.
                If isHeavies Then
                    ' This is the same heavies weighting as case 23, blending the light and heavy unit rises. It
                    ' overrides any netArea set earlier for these cases.
                    height = (ConstantTable.ts(23) - ConstantTable.ts(63) * Pnl.pctHeavys) * LightUnitNetRiseIn + Pnl.pctHeavys * ConstantTable.ts(63) * HeavyUnitNetRiseIn
                Else
                    ' Without heavies only the light unit rise counts, so HeavyUnitNetRiseIn has
                    ' no effect here.
                    height = LightUnitNetRiseIn
                End If
                ' perimeter is 0 for any case that did not set it. If useRiseHeight kept a True
                ' initial value for such a type, netArea would become 0.
                netArea = perimeter * height / ConstantTable.ts(154)
            End If

            ' And does not short-circuit, so isVGValveType() and the other flags are always
            ' evaluated. netArea is capped at SingleHoleAreaFt2 only when all five 0/1 values equal
            ' ConstantTable.to(7).
            If (If(isVGValveType(), 1, 0) = ConstantTable.[to](7)) And (If(isKittelTray, 1, 0) = ConstantTable.[to](7)) And (If(isBaffleTray, 1, 0) = ConstantTable.[to](7)) And (If(isDualflowTray, 1, 0) = ConstantTable.[to](7)) And (If(isCalcForHydrDia, 1, 0) = ConstantTable.[to](7)) Then
                ' Only lowers netArea. A smaller area is returned unchanged.
                If netArea > SingleHoleAreaFt2 Then netArea = SingleHoleAreaFt2
            End If
            Return netArea
        End Get
    End Property

    ''' <summary>
    ''' Returns ts(21) times the unit net free area divided by a wet perimeter chosen by
    ''' intValveTypeNum. Both are in ts(161)-scaled units. A wet perimeter of 0 gives Infinity or
    ''' NaN, because Double division does not throw.
    ''' </summary>
    Private ReadOnly Property UnitHydraulicDiameter(ByVal Pnl As KGTrayObjects.Panel) As Double
        Get
            Dim perimeterPart As Double
            Dim runLength As Double
            Dim tanAngle As Double
            Dim wetPerimeter As Double
            Dim netRise As Double
            ' UnitNetFreeArea is called with the hydraulic diameter flag set from ConstantTable.to(1), so the
            ' area can differ from the plain net free area. It is converted with M2toFt2CFac and
            ' ts(162) to match the perimeter units below.
            Dim netArea As Double = UnitNetFreeArea(Pnl, ConstantTable.[to](1) <> 0) * _unitConverter.M2toFt2CFac * ConstantTable.ts(162)
            ' One net-rise value, NetRiseStdIn scaled by MtoInCFac and ts(161), is shared by the
            ' tapered cases 7, 8/36, 9, 10 and 24/25. Cases 5 and 23 call NetRiseInches instead.
            netRise = NetRiseStdIn(Pnl) * _unitConverter.MtoInCFac * ConstantTable.ts(161)
            Select Case intValveTypeNum
                ' Uses the same taper angle, ts(156), as case 7 in UnitNetFreeArea. runLength is
                ' the horizontal run of the taper at the current rise.
                Case 7
                    tanAngle = Math.Tan(ConstantTable.ts(156) * _unitConverter.Pi / ConstantTable.ts(157))
                    runLength = netRise / tanAngle
                    ' The rim terms use the same radius and chords as case 7 in UnitNetFreeArea, with each
                    ' tapered end contributing its run and slope length.
                    wetPerimeter = ConstantTable.ts(3) * (_unitConverter.Pi * ConstantTable.ts(155) - ConstantTable.ts(159) - ConstantTable.ts(158)) + ConstantTable.ts(21) * runLength + ConstantTable.ts(21) * Math.Sqrt(Math.Pow(runLength, ConstantTable.ts(3)) + Math.Pow(netRise, ConstantTable.ts(3)))
                Case 8, 36
                    ' Uses its own taper angle, ts(189), but the same radius and chords as case 7.
                    ' A change to those constants affects both types.
                    tanAngle = Math.Tan(ConstantTable.ts(189) * _unitConverter.Pi / ConstantTable.ts(157))
                    runLength = netRise / tanAngle
                    wetPerimeter = ConstantTable.ts(3) * (_unitConverter.Pi * ConstantTable.ts(155) - ConstantTable.ts(159) - ConstantTable.ts(158)) + ConstantTable.ts(21) * runLength + ConstantTable.ts(21) * Math.Sqrt(Math.Pow(runLength, ConstantTable.ts(3)) + Math.Pow(netRise, ConstantTable.ts(3)))
                    ' This matches the area added for the same type number in UnitNetFreeArea, so keep the two
                    ' in step.
                    If intValveTypeNum = ConstantTable.[to](20) Then wetPerimeter = wetPerimeter + ConstantTable.ts(21) * (_unitConverter.Pi * ConstantTable.ts(21) + ConstantTable.ts(21))
                Case 9
                    ' Uses case 9's own radius, chords and taper angle, matching case 9 in
                    ' UnitNetFreeArea.
                    tanAngle = Math.Tan(ConstantTable.ts(170) * _unitConverter.Pi / ConstantTable.ts(157))
                    runLength = netRise / tanAngle
                    wetPerimeter = ConstantTable.ts(3) * (_unitConverter.Pi * ConstantTable.ts(169) - ConstantTable.ts(172) - ConstantTable.ts(171)) + ConstantTable.ts(21) * runLength + ConstantTable.ts(21) * Math.Sqrt(Math.Pow(runLength, ConstantTable.ts(3)) + Math.Pow(netRise, ConstantTable.ts(3)))
                ' Includes types 3 and 22. Their area comes from the rise block, while their
                ' perimeter here grows with NetRiseStdIn times ts(13).
                Case 0, 3, 12, 14, 22
                    perimeterPart = ConstantTable.ts(3) * (_unitConverter.Pi * ConstantTable.ts(43) - ConstantTable.ts(39)) + ConstantTable.ts(13) * NetRiseStdIn(Pnl)
                    wetPerimeter = perimeterPart * _unitConverter.MtoInCFac * ConstantTable.ts(161)
                ' Cases 1/15/16 and 2/17/18 differ only in the diameter constant: ts(43) here and
                ' ts(44) below.
                Case 1, 15, 16
                    perimeterPart = ConstantTable.ts(3) * _unitConverter.Pi * ConstantTable.ts(43)
                    wetPerimeter = perimeterPart * _unitConverter.MtoInCFac * ConstantTable.ts(161)
                Case 2, 17, 18
                    perimeterPart = ConstantTable.ts(3) * _unitConverter.Pi * ConstantTable.ts(44)
                    wetPerimeter = perimeterPart * _unitConverter.MtoInCFac * ConstantTable.ts(161)
                Case 5
                    ' Subtracts ts(190) and ts(191) from the circumference term and adds ts(21)
                    ' times the rise in inches, before the common scaling.
                    perimeterPart = ConstantTable.ts(3) * (_unitConverter.Pi * ConstantTable.ts(39) - ConstantTable.ts(190) - ConstantTable.ts(191)) + ConstantTable.ts(21) * NetRiseInches(Pnl)
                    wetPerimeter = perimeterPart * _unitConverter.MtoInCFac * ConstantTable.ts(161)
                Case 23
                    ' A lower unit gauge below ConstantTable.to(31) selects a different base
                    ' perimeter. Both branches add NetRiseInches(Pnl) the same way.
                    If intLUnitGa < ConstantTable.[to](31) Then
                        perimeterPart = ConstantTable.ts(192) + ConstantTable.ts(21) * NetRiseInches(Pnl)
                    Else
                        perimeterPart = ConstantTable.ts(193) + ConstantTable.ts(21) * NetRiseInches(Pnl)
                    End If
                    wetPerimeter = perimeterPart * _unitConverter.MtoInCFac * ConstantTable.ts(161)
                Case 10
                    ' Uses taper angle ts(194). The run and slope lengths are both multiplied by
                    ' ts(197) rather than ts(21).
                    tanAngle = Math.Tan(ConstantTable.ts(194) * _unitConverter.Pi / ConstantTable.ts(157))
                    runLength = netRise / tanAngle
                    wetPerimeter = ConstantTable.ts(3) * (_unitConverter.Pi * ConstantTable.ts(195) - ConstantTable.ts(196)) + ConstantTable.ts(197) * (runLength + Math.Sqrt(Math.Pow(runLength, ConstantTable.ts(3)) + Math.Pow(netRise, ConstantTable.ts(3))))
                Case 13
                    ' The same form as cases 1 and 2, using diameter ts(41).
                    perimeterPart = ConstantTable.ts(3) * _unitConverter.Pi * ConstantTable.ts(41)
                    wetPerimeter = perimeterPart * _unitConverter.MtoInCFac * ConstantTable.ts(161)
                ' Type 44 shares the area branch with 24 and 25. It reaches this branch only if
                ' ConstantTable.to(13) equals it; otherwise it falls to Case Else.
                Case 24, 25, ConstantTable.[to](13)
                    perimeterPart = Math.Sqrt(ConstantTable.ts(179))
                    ' Uses the same diagonal, ts(179), and the same doubled lower unit thickness
                    ' as the area formula for these types. Changing either constant moves area and
                    ' perimeter together.
                    wetPerimeter = ConstantTable.ts(3) * (ConstantTable.ts(3) * (netRise - ConstantTable.ts(168)) + _unitConverter.Pi * ConstantTable.ts(168) + ConstantTable.ts(3) * (perimeterPart - ConstantTable.ts(3) * LUnitThkIn * _unitConverter.MtoInCFac * ConstantTable.ts(161)) - ConstantTable.ts(181))
                Case Else
                    ' A positive hole diameter gives a perimeter of HoleDiaM times ts(161).
                    ' Otherwise ts(23) is used, so this fallback branch never yields a perimeter
                    ' of 0.
                    If HoleDiaM > ConstantTable.ts(0) Then
                        wetPerimeter = HoleDiaM * ConstantTable.ts(161)
                    Else
                        wetPerimeter = ConstantTable.ts(23)
                    End If
            End Select
            ' For example, if netArea is A and wetPerimeter is P, the result is ts(21) × A / P.
            ' HydraulicDiameter then divides it by ts(161) and the small-dimension factor.
            Return ConstantTable.ts(21) * netArea / wetPerimeter
        End Get
    End Property


    '===============================================================================================
    'FUNC: HydraulicDiameter()
    'DSCR: Calculates the Hydraulic Diameter of a Tray.
    'DSCR: Function handles Both SI & Met Units.
    'CALS: UnitHydraulicDiameter()
    '===============================================================================================
    Public ReadOnly Property HydraulicDiameter(ByVal Pnl As KGTrayObjects.Panel) As Double
        Get
            ' UnitHydraulicDiameter multiplies lengths by ConstantTable.ts(161); dividing by it here and by
            ' SmallDimConversionFactor returns the current small-dimension unit.
            HydraulicDiameter = UnitHydraulicDiameter(Pnl) / ConstantTable.ts(161) / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

#End Region

#End Region

End Class
End Namespace
