' Turns a pair of numeric unit codes into one multiplicative conversion factor and exposes the
' per-unit factors it is built from. ConvertValue does a two-level lookup: the outer Select picks
' a factor table from unitType, and the inner Select picks one entry from subType. Most entries
' are ConstantLookup.cy values. The rest come from instance fields such as _mPerFt, _mPerIn,
' _kgHrPerLbHr and _mmHgPerInWater, or from the properties at the end of the class. The area and
' volume properties are recomputed from _mPerFt on every read, so changing that field changes
' every branch that uses them.
Imports AlleRio
Imports App.Binding

Namespace VelteRio
Partial Public Class UConv
    Private _selectedUnit As Short

    Private _changeUnitsHandler As ChangeUnitsEventHandler

    ''' <summary>
    ''' Retrieves the correction factors for unit conversion based upon the desired type or unit.
    ''' </summary>
    ''' <param name="unitType">The unit type used for conversions.</param>
    ''' <param name="subType">The subtype or unit type for specific conversions.</param>
    ''' <param name="density">The default liquid density. Used in conversion utilizing mass and volume.</param>
    ''' <returns>The conversion factor for the given unit type and subtype.</returns>
    Private Function ConvertValue(ByVal unitType As Short, ByVal subType As Short, Optional ByVal density As Double = 62.4) As Double
        ' This preset is the fallback for every unmatched code. Two outer cases get no fallback.
        ' Case 59 has a Case Else that catches every subtype. Case 51 divides its result by cy(85)
        ' after the inner Select, so an unmatched subtype there returns cy(0) / cy(85) instead.
        Dim cFactor As Double = ConstantLookup.cy(0)

        ' The labels below are compared with unitType minus ConstantLookup.cu(36), not with
        ' unitType itself. For example, if cu(36) were 10, a unitType of 24 would select Case 14.
        ' The outer labels are all distinct, so moving these cases around does not change which
        ' one matches.
        Select Case unitType - ConstantLookup.cu(36)
            ' Subtypes 0 to 11 are defined here. Subtypes 1 and 3 read the instance fields _mPerFt
            ' and _mPerIn, so they follow any change to those fields. The other subtypes are fixed
            ' cy entries, and subtype 12 or higher returns the cy(0) fallback.
            Case 14
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case 1
                        cFactor = _mPerFt
                    Case 2
                        cFactor = ConstantLookup.cy(1)
                    Case 3
                        cFactor = _mPerIn
                    Case 4
                        cFactor = ConstantLookup.cy(2)
                    Case 5
                        cFactor = ConstantLookup.cy(3)
                    Case 6
                        cFactor = ConstantLookup.cy(4)
                    Case 7
                        cFactor = ConstantLookup.cy(5)
                    Case 8
                        cFactor = ConstantLookup.cy(6)
                    Case 9
                        cFactor = ConstantLookup.cy(7)
                    Case 10
                        cFactor = ConstantLookup.cy(8)
                    Case 11
                        cFactor = ConstantLookup.cy(9)
                End Select
            ' Subtypes 0 to 20 are defined here. Subtype 1 reads _kgHrPerLbHr, the same field that
            ' KgHrtoLbHrCFac returns and that unit-type cases 26 and 62 use. Subtype 4 reuses
            ' cy(7), which also appears in several other tables.
            Case 1
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case 1
                        cFactor = _kgHrPerLbHr
                    Case 2
                        cFactor = ConstantLookup.cy(10)
                    Case 3
                        cFactor = ConstantLookup.cy(11)
                    Case 4
                        cFactor = ConstantLookup.cy(7)
                    Case 5
                        cFactor = ConstantLookup.cy(12)
                    Case 6
                        cFactor = ConstantLookup.cy(13)
                    Case 7
                        cFactor = ConstantLookup.cy(14)
                    Case 8
                        cFactor = ConstantLookup.cy(15)
                    Case 9
                        cFactor = ConstantLookup.cy(16)
                    Case 10
                        cFactor = ConstantLookup.cy(17)
                    Case 11
                        cFactor = ConstantLookup.cy(18)
                    Case 12
                        cFactor = ConstantLookup.cy(19)
                    Case 13
                        cFactor = ConstantLookup.cy(20)
                    Case 14
                        cFactor = ConstantLookup.cy(21)
                    Case 15
                        cFactor = ConstantLookup.cy(22)
                    Case 16
                        cFactor = ConstantLookup.cy(23)
                    Case 17
                        cFactor = ConstantLookup.cy(24)
                    Case 18
                        cFactor = ConstantLookup.cy(25)
                    Case 19
                        cFactor = ConstantLookup.cy(26)
                    Case 20
                        cFactor = ConstantLookup.cy(27)
                End Select
            ' Two offsets share this one table. Subtypes 0 and 3 both return cy(0), and subtypes 8
            ' and 12 both return cy(1), so each of those pairs gives the same factor. Subtype 1
            ' reads _kgM3PerLbFt3, the field behind KgM3toLbFt3CFac and case 59.
            Case 0, 2
                Select Case subType
                    Case 0, 3
                        cFactor = ConstantLookup.cy(0)
                    Case 1
                        cFactor = _kgM3PerLbFt3
                    Case 2
                        cFactor = ConstantLookup.cy(7)
                    Case 4
                        cFactor = ConstantLookup.cy(28)
                    Case 5
                        cFactor = ConstantLookup.cy(29)
                    Case 6
                        cFactor = ConstantLookup.cy(30)
                    Case 7
                        cFactor = ConstantLookup.cy(31)
                    Case 8
                        cFactor = ConstantLookup.cy(1)
                    Case 9
                        cFactor = ConstantLookup.cy(32)
                    Case 10
                        cFactor = ConstantLookup.cy(33)
                    Case 11
                        cFactor = ConstantLookup.cy(34)
                    Case 12
                        cFactor = ConstantLookup.cy(1)
                End Select
            ' In this table subtype 2, not subtype 0, returns cy(0), and subtype 0 returns cy(13).
            ' Subtypes 1 and 6 share _m3HrPerFt3S. Subtype 4 uses M3toFt3CFac, so it changes with
            ' the cube of _mPerFt.
            Case 3
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(13)
                    Case 1, 6
                        cFactor = _m3HrPerFt3S
                    Case 2
                        cFactor = ConstantLookup.cy(0)
                    Case 3
                        cFactor = ConstantLookup.cy(35)
                    Case 4
                        cFactor = M3toFt3CFac
                    Case 5
                        cFactor = ConstantLookup.cy(14)
                End Select
            ' Subtypes 0, 1, 2 and 6 match case 3. Subtype 3 differs: here it returns M3toFt3CFac,
            ' the value that case 3 gives for subtype 4, instead of cy(35). Subtypes 4 and 5 have
            ' no label here and return the cy(0) fallback.
            Case 31
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(13)
                    Case 1, 6
                        cFactor = _m3HrPerFt3S
                    Case 2
                        cFactor = ConstantLookup.cy(0)
                    Case 3
                        cFactor = M3toFt3CFac
                End Select
            ' Subtypes 0 to 25 are defined here. Subtype 1 reads _m3HrPerGpm, the field returned
            ' by M3HrtoGPMCFac, and subtype 7 uses the cubed length factor. Several subtypes reuse
            ' cy entries that other tables also use, such as cy(7), cy(10), cy(13) and cy(14).
            Case 6
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case 1
                        cFactor = _m3HrPerGpm
                    Case 2
                        cFactor = ConstantLookup.cy(36)
                    Case 3
                        cFactor = ConstantLookup.cy(14)
                    Case 4
                        cFactor = ConstantLookup.cy(37)
                    Case 5
                        cFactor = ConstantLookup.cy(38)
                    Case 6
                        cFactor = ConstantLookup.cy(39)
                    Case 7
                        cFactor = M3toFt3CFac
                    Case 8
                        cFactor = ConstantLookup.cy(10)
                    Case 9
                        cFactor = ConstantLookup.cy(7)
                    Case 10
                        cFactor = ConstantLookup.cy(40)
                    Case 11
                        cFactor = ConstantLookup.cy(13)
                    Case 12
                        cFactor = ConstantLookup.cy(41)
                    Case 13
                        cFactor = ConstantLookup.cy(42)
                    Case 14
                        cFactor = ConstantLookup.cy(43)
                    Case 15
                        cFactor = ConstantLookup.cy(44)
                    Case 16
                        cFactor = ConstantLookup.cy(45)
                    Case 17
                        cFactor = ConstantLookup.cy(46)
                    Case 18
                        cFactor = ConstantLookup.cy(47)
                    Case 19
                        cFactor = ConstantLookup.cy(48)
                    Case 20
                        cFactor = ConstantLookup.cy(49)
                    Case 21
                        cFactor = ConstantLookup.cy(50)
                    Case 22
                        cFactor = ConstantLookup.cy(51)
                    Case 23
                        cFactor = ConstantLookup.cy(52)
                    Case 24
                        cFactor = ConstantLookup.cy(53)
                    Case 25
                        cFactor = ConstantLookup.cy(54)
                End Select
            ' Subtype 1 squares _mPerFt through M2toFt2CFac. With _mPerFt = 3, it returns 9.
            ' Subtypes 2 and 5 reuse cy(4) and cy(5), the same entries that case 14 uses for its
            ' subtypes 6 and 7.
            Case 12
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case 1
                        cFactor = M2toFt2CFac
                    Case 2
                        cFactor = ConstantLookup.cy(4)
                    Case 3
                        cFactor = ConstantLookup.cy(55)
                    Case 4
                        cFactor = ConstantLookup.cy(56)
                    Case 5
                        cFactor = ConstantLookup.cy(5)
                    Case 6
                        cFactor = ConstantLookup.cy(28)
                    Case 7
                        cFactor = ConstantLookup.cy(57)
                    Case 8
                        cFactor = ConstantLookup.cy(58)
                    Case 9
                        cFactor = ConstantLookup.cy(59)
                    Case 10
                        cFactor = ConstantLookup.cy(60)
                End Select
            Case 60
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case 1
                        ' This is the reciprocal of the squared length factor. With
                        ' _mPerFt = 2, M2toFt2CFac is 4 and this branch gives cy(0) /
                        ' 4.
                        cFactor = ConstantLookup.cy(0) / M2toFt2CFac
                    Case 2
                        cFactor = ConstantLookup.cy(28)
                    Case 3
                        cFactor = ConstantLookup.cy(61)
                End Select
            ' Here subtype 2 returns cy(0), while subtype 0 returns cy(62). Subtype 7 or higher
            ' falls back to cy(0), the same value as subtype 2.
            Case 22
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(62)
                    Case 1
                        cFactor = ConstantLookup.cy(63)
                    Case 2
                        cFactor = ConstantLookup.cy(0)
                    Case 3
                        cFactor = ConstantLookup.cy(64)
                    Case 4
                        cFactor = ConstantLookup.cy(65)
                    Case 5
                        cFactor = ConstantLookup.cy(66)
                    Case 6
                        cFactor = ConstantLookup.cy(67)
                End Select
            ' Subtypes 1 and 3 both depend on _mPerFt. Subtype 1 matches case 14 subtype 1
            ' exactly.
            Case 16
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case 1
                        cFactor = _mPerFt
                    Case 2
                        cFactor = ConstantLookup.cy(68)
                    Case 3
                        ' The length factor is divided by cy(14). With _mPerFt = 6 and
                        ' cy(14) = 3, the factor is 2.
                        cFactor = _mPerFt / ConstantLookup.cy(14)
                End Select
            Case 61
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    ' This label is an expression evaluated at run time, which VB allows. Case
                    ' clauses are tested in order and the first match wins, so if cu(66) equalled
                    ' 0, the Case 0 branch above would take it. Every subtype other than 0 and
                    ' cu(66) returns the cy(0) fallback. Cases 18, 7, 64, 8, 69, 19, 56, 26, 62
                    ' and 68 use the same two-label pattern.
                    Case ConstantLookup.cu(66)
                        cFactor = M2toFt2CFac
                End Select
            Case 59
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(7)
                    ' Every subtype other than 0, including negative or out-of-range values,
                    ' returns _kgM3PerLbFt3 here. No subtype reaches the cy(0) default.
                    Case Else
                        cFactor = _kgM3PerLbFt3
                End Select
            Case 18
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case ConstantLookup.cu(66)
                        cFactor = ConstantLookup.cy(69)
                End Select
            Case 7
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case ConstantLookup.cu(66)
                        ' This divides the flow factor by the square of the length factor. With
                        ' _m3HrPerGpm = 6 and _mPerFt = 2, the result is 6 / 4 =
                        ' 1.5.
                        cFactor = _m3HrPerGpm / M2toFt2CFac
                End Select
            Case 64
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case ConstantLookup.cu(66)
                        ' This is the reciprocal of the cubed length factor. With
                        ' _mPerFt = 2 the divisor is 8.
                        cFactor = ConstantLookup.cy(0) / M3toFt3CFac
                End Select
            Case 8
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case ConstantLookup.cu(66)
                        cFactor = ConstantLookup.cy(70)
                End Select
            Case 69
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case ConstantLookup.cu(66)
                        cFactor = ConstantLookup.cy(71)
                End Select
            Case 21
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case 1
                        cFactor = ConstantLookup.cy(72)
                    Case 2
                        ' This is the reciprocal of the length factor. It becomes Infinity when
                        ' _mPerFt is 0.
                        cFactor = ConstantLookup.cy(0) / _mPerFt
                    Case 3
                        cFactor = ConstantLookup.cy(73)
                    Case 4
                        cFactor = ConstantLookup.cy(74)
                End Select
            ' Subtype 0 returns cy(1) here, not cy(0). The cu(66) subtype returns MtoInCFac, which
            ' is _mPerIn, the same value that case 14 gives for subtype 3.
            Case 19
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(1)
                    Case ConstantLookup.cu(66)
                        cFactor = MtoInCFac
                End Select
            ' Subtypes come in adjacent pairs that share one factor, covering subtypes 0 to 21.
            ' For example, subtypes 4 and 5 both return cy(76). The first pair breaks the pattern:
            ' 0 pairs with 2 and 1 pairs with 3, and only 1 and 3 return cy(0). Subtype 22 or
            ' higher also returns cy(0), the same as 1 and 3.
            Case 10
                Select Case subType
                    Case 0, 2
                        cFactor = ConstantLookup.cy(75)
                    Case 1, 3
                        cFactor = ConstantLookup.cy(0)
                    Case 4, 5
                        cFactor = ConstantLookup.cy(76)
                    Case 6, 7
                        cFactor = ConstantLookup.cy(77)
                    Case 8, 9
                        cFactor = ConstantLookup.cy(78)
                    Case 10, 11
                        cFactor = ConstantLookup.cy(79)
                    Case 12, 13
                        cFactor = ConstantLookup.cy(80)
                    Case 14, 15
                        cFactor = ConstantLookup.cy(81)
                    Case 16, 17
                        cFactor = ConstantLookup.cy(82)
                    Case 18, 19
                        cFactor = ConstantLookup.cy(83)
                    Case 20, 21
                        cFactor = ConstantLookup.cy(84)
                End Select
            Case 51
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case 1
                        cFactor = ConstantLookup.cy(1)
                    Case 2
                        cFactor = ConstantLookup.cy(85)
                    Case 3
                        cFactor = ConstantLookup.cy(86)
                    Case 4
                        cFactor = ConstantLookup.cy(6)
                    Case 5
                        cFactor = ConstantLookup.cy(87)
                    Case 6
                        cFactor = ConstantLookup.cy(88)
                    Case 7
                        cFactor = ConstantLookup.cy(4)
                    Case 8
                        cFactor = ConstantLookup.cy(89)
                    Case 9
                        cFactor = ConstantLookup.cy(90)
                    Case 10
                        cFactor = ConstantLookup.cy(91)
                End Select
                ' This division applies after the inner Select, whatever subtype matched. For
                ' example, if cy(85) were 4 and cy(86) were 12, subtype 3 would return 3. Subtype
                ' 2 divides cy(85) by itself, giving 1 when cy(85) is finite and nonzero. An
                ' unmatched subtype gives cy(0) / cy(85).
                cFactor /= ConstantLookup.cy(85)
            ' Subtypes 1, 3 and 4 derive from the _mmHgPer fields, and subtype 3 divides
            ' _mmHgPerInWater by cy(93). With _mmHgPerInWater = 10 and cy(93) = 2, subtype 3
            ' returns 5.
            Case 20
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case 1
                        cFactor = _mmHgPerInWater
                    Case 2
                        cFactor = ConstantLookup.cy(92)
                    Case 3
                        cFactor = _mmHgPerInWater / ConstantLookup.cy(93)
                    Case 4
                        cFactor = _mmHgPerPsi
                    Case 5
                        cFactor = _mmHgPerKPa
                End Select
            ' This table holds the same six factors as case 20, but subtypes 3 and 4 are swapped.
            ' Here subtype 3 returns _mmHgPerPsi and subtype 4 returns _mmHgPerInWater / cy(93).
            ' Code that shares subtype numbers between these two unit types gets different factors
            ' for 3 and 4.
            Case 28
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case 1
                        cFactor = _mmHgPerInWater
                    Case 2
                        cFactor = ConstantLookup.cy(92)
                    Case 3
                        cFactor = _mmHgPerPsi
                    Case 4
                        cFactor = _mmHgPerInWater / ConstantLookup.cy(93)
                    Case 5
                        cFactor = _mmHgPerKPa
                End Select
            ' Subtypes 1 and 3 express the area and volume-based factors per unit of length by
            ' dividing by MtoFtCFac, which returns _mPerFt.
            Case 30
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case 1
                        cFactor = _mmHgPerPsi / MtoFtCFac
                    Case 2
                        cFactor = _mmHgPerKPa
                    Case 3
                        cFactor = _mmHgPerInWater / MtoFtCFac
                    ' This is the same expression as case 20 subtype 3 and case 28 subtype 4.
                    Case 4
                        cFactor = _mmHgPerInWater / ConstantLookup.cy(93)
                End Select
            Case 68
                Select Case subType
                    Case 0
                        ' Both subtypes grow linearly with density and are divided by cy(95).
                        ' Subtype 0 also multiplies by cy(94), so it is always cy(94) times the
                        ' cu(66) result for the same density. The expression evaluates left to
                        ' right, as (cy(94) * density) / cy(95). With the default density 62.4 and
                        ' cy(95) = 2, the cu(66) subtype returns 31.2.
                        cFactor = ConstantLookup.cy(94) * density / ConstantLookup.cy(95)
                    Case ConstantLookup.cu(66)
                        cFactor = density / ConstantLookup.cy(95)
                End Select
            ' Subtypes 3 and 4 repeat subtypes 1 and 2 multiplied by density /
            ' _referenceDensity. If density equals _referenceDensity, they return the same
            ' values as subtypes 1 and 2.
            Case 29
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case 1
                        cFactor = _mmHgPerInWater / ConstantLookup.cy(93)
                    Case 2
                        cFactor = _mmHgPerInWater
                    Case 3
                        ' The expression evaluates left to right: (_mmHgPerInWater / cy(93))
                        ' times the density ratio. For example, 10 / 2 * (4 / 2) = 10.
                        cFactor = _mmHgPerInWater / ConstantLookup.cy(93) * (density / _referenceDensity)
                    Case 4
                        cFactor = _mmHgPerInWater * (density / _referenceDensity)
                End Select
            ' Subtypes 1 and 8 both return cy(96), so they give the same factor.
            Case 23
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case 1
                        cFactor = ConstantLookup.cy(96)
                    Case 2
                        cFactor = ConstantLookup.cy(97)
                    Case 3
                        cFactor = ConstantLookup.cy(7)
                    Case 4
                        cFactor = ConstantLookup.cy(28)
                    Case 5
                        cFactor = ConstantLookup.cy(98)
                    Case 6
                        cFactor = ConstantLookup.cy(1)
                    Case 7
                        cFactor = ConstantLookup.cy(4)
                    Case 8
                        cFactor = ConstantLookup.cy(96)
                    Case 9
                        cFactor = ConstantLookup.cy(99)
                End Select
            ' Subtypes 0 to 35 are defined here. Most map to cy(100) through cy(131) in order, but
            ' subtypes 2, 6 and 9 reuse cy(97), cy(4) and cy(1). Every index is written out
            ' explicitly, so adding a subtype does not shift the others.
            Case 54
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case 1
                        cFactor = ConstantLookup.cy(100)
                    Case 2
                        cFactor = ConstantLookup.cy(97)
                    Case 3
                        cFactor = ConstantLookup.cy(101)
                    Case 4
                        cFactor = ConstantLookup.cy(102)
                    Case 5
                        cFactor = ConstantLookup.cy(103)
                    Case 6
                        cFactor = ConstantLookup.cy(4)
                    Case 7
                        cFactor = ConstantLookup.cy(104)
                    Case 8
                        cFactor = ConstantLookup.cy(105)
                    Case 9
                        cFactor = ConstantLookup.cy(1)
                    Case 10
                        cFactor = ConstantLookup.cy(106)
                    Case 11
                        cFactor = ConstantLookup.cy(107)
                    Case 12
                        cFactor = ConstantLookup.cy(108)
                    Case 13
                        cFactor = ConstantLookup.cy(109)
                    Case 14
                        cFactor = ConstantLookup.cy(110)
                    Case 15
                        cFactor = ConstantLookup.cy(111)
                    Case 16
                        cFactor = ConstantLookup.cy(112)
                    Case 17
                        cFactor = ConstantLookup.cy(113)
                    Case 18
                        cFactor = ConstantLookup.cy(114)
                    Case 19
                        cFactor = ConstantLookup.cy(115)
                    Case 20
                        cFactor = ConstantLookup.cy(116)
                    Case 21
                        cFactor = ConstantLookup.cy(117)
                    Case 22
                        cFactor = ConstantLookup.cy(118)
                    Case 23
                        cFactor = ConstantLookup.cy(119)
                    Case 24
                        cFactor = ConstantLookup.cy(120)
                    Case 25
                        cFactor = ConstantLookup.cy(121)
                    Case 26
                        cFactor = ConstantLookup.cy(122)
                    Case 27
                        cFactor = ConstantLookup.cy(123)
                    Case 28
                        cFactor = ConstantLookup.cy(124)
                    Case 29
                        cFactor = ConstantLookup.cy(125)
                    Case 30
                        cFactor = ConstantLookup.cy(126)
                    Case 31
                        cFactor = ConstantLookup.cy(127)
                    Case 32
                        cFactor = ConstantLookup.cy(128)
                    Case 33
                        cFactor = ConstantLookup.cy(129)
                    Case 34
                        cFactor = ConstantLookup.cy(130)
                    Case 35
                        cFactor = ConstantLookup.cy(131)
                End Select
            ' This table holds plain cy lookups for subtypes 0 to 10, and subtype 2 shares cy(35)
            ' with case 3 subtype 3. Subtype 11 or higher returns the cy(0) fallback.
            Case 4
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case 1
                        cFactor = ConstantLookup.cy(132)
                    Case 2
                        cFactor = ConstantLookup.cy(35)
                    Case 3
                        cFactor = ConstantLookup.cy(13)
                    Case 4
                        cFactor = ConstantLookup.cy(133)
                    Case 5
                        cFactor = ConstantLookup.cy(134)
                    Case 6
                        cFactor = ConstantLookup.cy(135)
                    Case 7
                        cFactor = ConstantLookup.cy(136)
                    Case 8
                        cFactor = ConstantLookup.cy(137)
                    Case 9
                        cFactor = ConstantLookup.cy(138)
                    Case 10
                        cFactor = ConstantLookup.cy(139)
                End Select
            ' Subtypes 1 and 7 both return cy(140), so they give the same factor.
            Case 50
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case 1
                        cFactor = ConstantLookup.cy(140)
                    Case 2
                        cFactor = ConstantLookup.cy(13)
                    Case 3
                        cFactor = ConstantLookup.cy(14)
                    Case 4
                        cFactor = ConstantLookup.cy(10)
                    Case 5
                        cFactor = ConstantLookup.cy(22)
                    Case 6
                        cFactor = ConstantLookup.cy(23)
                    Case 7
                        cFactor = ConstantLookup.cy(140)
                    Case 8
                        cFactor = ConstantLookup.cy(141)
                End Select
            Case 25
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case 1
                        cFactor = ConstantLookup.cy(7)
                    Case 2
                        cFactor = ConstantLookup.cy(142)
                    Case 3
                        cFactor = ConstantLookup.cy(143)
                    Case 4
                        cFactor = ConstantLookup.cy(144)
                    Case 5
                        cFactor = ConstantLookup.cy(145)
                    Case 6
                        cFactor = ConstantLookup.cy(146)
                    Case 7
                        cFactor = ConstantLookup.cy(147)
                    Case 8
                        cFactor = ConstantLookup.cy(148)
                    Case 9
                        cFactor = ConstantLookup.cy(149)
                    Case 10
                        cFactor = ConstantLookup.cy(150)
                End Select
            Case 24
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case 1
                        cFactor = ConstantLookup.cy(7)
                    Case 2
                        cFactor = ConstantLookup.cy(151)
                    Case 3
                        cFactor = ConstantLookup.cy(152)
                End Select
            ' In this table subtype 3 returns cy(0), while subtype 0 returns cy(153). Subtypes 2
            ' and 4 both return cy(101).
            Case 52
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(153)
                    Case 1
                        cFactor = ConstantLookup.cy(154)
                    Case 2
                        cFactor = ConstantLookup.cy(101)
                    Case 3
                        cFactor = ConstantLookup.cy(0)
                    Case 4
                        cFactor = ConstantLookup.cy(101)
                    Case 5
                        cFactor = ConstantLookup.cy(13)
                    Case 6
                        cFactor = ConstantLookup.cy(155)
                    Case 7
                        cFactor = ConstantLookup.cy(156)
                End Select
            Case 56
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case ConstantLookup.cu(66)
                        cFactor = ConstantLookup.cy(157)
                End Select
            Case 9
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case 1
                        cFactor = ConstantLookup.cy(158)
                    Case 2
                        cFactor = ConstantLookup.cy(159)
                    Case 3
                        cFactor = ConstantLookup.cy(160)
                End Select
            ' Subtype 2 returns cy(0) here. Subtypes 0 and 1 return cy(13) and cy(14), the same
            ' entries that case 3 uses for its subtypes 0 and 5.
            Case 53
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(13)
                    Case 1
                        cFactor = ConstantLookup.cy(14)
                    Case 2
                        cFactor = ConstantLookup.cy(0)
                    Case 3
                        cFactor = ConstantLookup.cy(161)
                    Case 4
                        cFactor = ConstantLookup.cy(162)
                    Case 5
                        cFactor = ConstantLookup.cy(163)
                    Case 6
                        cFactor = ConstantLookup.cy(164)
                End Select
            ' The cu(66) subtype returns the same value as KgHrtoLbHrCFac and case 1 subtype 1.
            Case 26
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case ConstantLookup.cu(66)
                        cFactor = _kgHrPerLbHr
                End Select
            Case 62
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case ConstantLookup.cu(66)
                        ' This is a plain Double division, so a zero _mPerFt gives Infinity, or
                        ' NaN when _kgHrPerLbHr is also 0, rather than an exception. With
                        ' _kgHrPerLbHr = 6 and _mPerFt = 2, the factor is 3.
                        cFactor = _kgHrPerLbHr / _mPerFt
                End Select
            ' Subtypes 1 and 2 take PoundToEuro and USDToEuro as they read at call time. Cases 66
            ' and 67 reuse the same two values as their subtypes 1 and 2.
            Case 27
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case 1
                        cFactor = PoundToEuro
                    Case 2
                        cFactor = USDToEuro
                End Select
            Case 65
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case 1
                        cFactor = M3toFt3CFac
                    Case 2
                        cFactor = ConstantLookup.cy(4)
                    Case 3
                        ' The VB ^ operator computes in Double. With _mPerIn = 2 and cy(165) = 3,
                        ' this subtype returns 8. Subtype 1 is the cube of _mPerFt, so the two
                        ' subtypes raise different length fields to a power.
                        cFactor = MtoInCFac ^ ConstantLookup.cy(165)
                End Select
            ' Subtypes 3 to 5 repeat the currency factors of subtypes 0 to 2, each divided by
            ' KgHrtoLbHrCFac, giving a cost per mass unit. A zero _kgHrPerLbHr turns all
            ' three into Infinity.
            Case 66
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case 1
                        cFactor = PoundToEuro
                    Case 2
                        cFactor = USDToEuro
                    Case 3
                        cFactor = ConstantLookup.cy(0) / KgHrtoLbHrCFac
                    Case 4
                        cFactor = PoundToEuro / KgHrtoLbHrCFac
                    Case 5
                        cFactor = USDToEuro / KgHrtoLbHrCFac
                End Select
            ' This follows the same pattern as case 66, but divides by M3toFt3CFac for a cost per
            ' volume unit. With _mPerFt = 2, each currency factor is divided by 8.
            Case 67
                Select Case subType
                    Case 0
                        cFactor = ConstantLookup.cy(0)
                    Case 1
                        cFactor = PoundToEuro
                    Case 2
                        cFactor = USDToEuro
                    Case 3
                        cFactor = ConstantLookup.cy(0) / M3toFt3CFac
                    Case 4
                        cFactor = PoundToEuro / M3toFt3CFac
                    Case 5
                        cFactor = USDToEuro / M3toFt3CFac
                End Select
        End Select

        Return cFactor

    End Function

    ''' <summary>
    ''' Correction factor used in the automatic conversion of Meters to Feet.
    ''' </summary>
    Public ReadOnly Property MtoFtCFac() As Double
        Get
            ' ConvertValue reads _mPerFt directly in cases 14, 16, 21 and 62, and goes through
            ' this property only in case 30. Both ways see the same value.
            Return _mPerFt
        End Get
    End Property

    ''' <summary>
    ''' Correction Factor used in the automatic conversion of Meters to inches.
    ''' </summary>
    Public ReadOnly Property MtoInCFac() As Double
        Get
            ' Case 14 subtype 3 reads the field directly, while cases 19 and 65 read this
            ' property.
            Return _mPerIn
        End Get
    End Property

    ''' <summary>
    ''' Correction Factor used in the automatic conversion of SquareMeters to square feet.
    ''' </summary>
    Public ReadOnly Property M2toFt2CFac() As Double
        Get
            ' This is recomputed on every read instead of being cached, so it always matches the
            ' current _mPerFt. With _mPerFt = 3, it returns 9. ConvertValue uses it in cases 12,
            ' 60, 61 and 7.
            Return _mPerFt * _mPerFt
        End Get
    End Property

    ''' <summary>
    ''' Correction Factor used in the automatic conversion of cubic meters to cubic feet.
    ''' </summary>
    Public ReadOnly Property M3toFt3CFac() As Double
        Get
            ' This is also recomputed on every read. With _mPerFt = 3, it returns 27. ConvertValue
            ' uses it in cases 3, 31, 6, 64, 65 and 67, so any change to _mPerFt shifts all of
            ' those factors together.
            Return _mPerFt * _mPerFt * _mPerFt
        End Get
    End Property

    ''' <summary>
    ''' Correction factor used in the automatic conversion of Kilogram Per Hour to Pound Per Hour using double variable.
    ''' </summary>
    Public ReadOnly Property KgHrtoLbHrCFac() As Double
        Get
            ' ConvertValue reads the same field directly in cases 1 and 26, and divides it by
            ' _mPerFt in case 62.
            Return _kgHrPerLbHr
        End Get
    End Property

    ''' <summary>
    ''' Correction factor used in the automatic conversion of Cubical Meter Per Hour to Gallon Per Minute using double variables.
    ''' </summary>
    Public ReadOnly Property M3HrtoGPMCFac() As Double
        Get
            ' ConvertValue reads this field directly in case 6 subtype 1, and divides it by the
            ' squared length factor in case 7.
            Return _m3HrPerGpm
        End Get
    End Property

    ''' <summary>
    ''' Correction factor used in the automatic conversion of KgM3 to Lb per ft3 using double variables.
    ''' </summary>
    Public ReadOnly Property KgM3toLbFt3CFac() As Double
        Get
            ' ConvertValue reads this field directly for subtype 1 of the shared 0 and 2 table,
            ' and for every nonzero subtype of case 59.
            Return _kgM3PerLbFt3
        End Get
    End Property

    ''' <summary>
    ''' Correction factor used in the automatic conversion of Cubic Meters Per Hour to Cubic Feet Per Second using double variables.
    ''' </summary>
    Public ReadOnly Property M3HtoFt3SCFac() As Double
        Get
            ' ConvertValue reads this field directly for subtypes 1 and 6 of both cases 3 and 31.
            Return _m3HrPerFt3S
        End Get
    End Property

    ''' <summary>
    ''' Correction factor used in the automatic conversion of Cubic Meters Per Hour to Cubic feet per minute using double variables.
    ''' </summary>
    Public ReadOnly Property M3HrtoCFMCFac() As Double
        Get
            Return _m3HrPerCfm
        End Get
    End Property

    ''' <summary>
    ''' Pi value.
    ''' </summary>
    Public ReadOnly Property Pi() As Double
        Get
            Return _pi
        End Get
    End Property

    ''' <summary>
    ''' Micrometres per metre: a micrometre value divided by it comes out in metres.
    ''' </summary>
    Public ReadOnly Property MtokFtCFac() As Double
        Get
            ' This is a fixed literal and does not depend on any field. A value of 2,500,000
            ' divided by it gives 2.5.
            Return 1000000.0
        End Get
    End Property

End Class
End Namespace
