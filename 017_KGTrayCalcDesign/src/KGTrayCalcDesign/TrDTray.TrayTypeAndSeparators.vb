' Maps a tray-type code onto the flags and valve-type number that the rest of TrDTray reads. It
' also turns the current intValveTypeNum and intTrayTypeN pair into a list index, and exposes
' separator, downcomer-clearance, activator-angle and underflow pressure-drop values. Setting
' SetTrayType stores _intValveTypeValue and clears the hole, drawn and super-frac flags. It then
' does one of two things: when _activatorAngleOverride is set, it pushes the super-frac flag onto
' the four downcomer objects and stops; otherwise it picks intValveTypeNum, using
' intValveTypeIndex(True) to detect a number that has no index for the current tray type. Most
' output getters divide a stored internal value by a _unitConverter factor, so the fields stay in
' internal units and only returned values are converted.
Option Strict On

Imports KGTrayObjects
Imports Bootstrap

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region " Private Variables "

#End Region

#Region " Properties - Input "

    ''' <summary>
    ''' The Case Else fallback reads intValveTypeNum and intTrayTypeN as they are at the moment of
    ''' the set, so its result depends on what was assigned before this property.
    ''' </summary>
    WriteOnly Property SetTrayType() As Short
        Set(ByVal Value As Short)
            _intValveTypeValue = Value
            ' Clearing these first means flags from a previous tray type never survive a new
            ' assignment; only the branches below turn them back on.
            _isHoleFlag = False
            _isDrawnFd = False
            isSuperFracTrays = False

            ' On the override path only the super-frac flags, _isDrawnFd and possibly _trayRowCode
            ' change. intValveTypeNum is left as it was, and _isHoleFlag and isSuperFracTrays stay
            ' False even when _superFracFlag becomes True.
            If _activatorAngleOverride Then
                If _intValveTypeValue = ConstantTable.[to](3) Then
                    _superFracFlag = True
                    CenterDowncomer.intSFType = CShort(ConstantTable.[to](3))
                Else
                    _superFracFlag = False
                    ' Only CenterDowncomer gets intSFType; the other three downcomer objects
                    ' receive just the isSFrTrays flag below.
                    CenterDowncomer.intSFType = 0
                End If
                ' All four downcomer objects get the same flag, so they agree on the super-frac
                ' state.
                CenterDowncomer.isSFrTrays = _superFracFlag
                CenterDowncomer2.isSFrTrays = _superFracFlag
                Downcomer.isSFrTrays = _superFracFlag
                SecondaryDowncomer.isSFrTrays = _superFracFlag

                If _intValveTypeValue = ConstantTable.[to](17) Then
                    _isDrawnFd = True
                Else
                    _isDrawnFd = False
                End If

                ' _trayRowCode is written only for this one code; for any other value it keeps
                ' whatever it held before.
                If _intValveTypeValue = ConstantTable.[to](4) Then
                    _trayRowCode = CShort(ConstantTable.[to](34))
                End If
                ' Exit Property skips both Select Case blocks below, so no default valve number is
                ' chosen on this path.
                Exit Property
            End If

            ' This first Select only sets category flags; the second Select runs independently
            ' afterwards, so one value can be handled by both.
            Select Case _intValveTypeValue
                Case ConstantTable.[to](3)
                    isSuperFracTrays = True
                    ' An already chosen valve number is kept; only a zero number receives the
                    ' default.
                    If intValveTypeNum = 0 Then
                        intValveTypeNum = CShort(ConstantTable.[to](8))
                    End If
                ' These codes are offsets from ConstantTable.[to](3): offsets 4 and 5 set the hole
                ' flag, offset 6 sets the drawn flag.
                Case CShort(ConstantTable.[to](3) + 4), CShort(ConstantTable.[to](3) + 5)
                    _isHoleFlag = True
                Case CShort(ConstantTable.[to](3) + 6)
                    _isDrawnFd = True
            End Select

            ' Matched codes overwrite intValveTypeNum unconditionally; for example, setting 2
            ' always makes it ConstantTable.[to](15), whatever it was before.
            Select Case _intValveTypeValue
                Case 1, ConstantTable.[to](20)
                    intValveTypeNum = CShort(ConstantTable.[to](10))
                Case 2
                    intValveTypeNum = CShort(ConstantTable.[to](15))
                Case 4
                    intValveTypeNum = CShort(ConstantTable.[to](34))
                Case ConstantTable.[to](10)
                    intValveTypeNum = CShort(ConstantTable.[to](35))
                Case ConstantTable.[to](16)
                    intValveTypeNum = CShort(ConstantTable.[to](6))
                Case Else
                    ' The test form of intValveTypeIndex returns -1 only when the current number
                    ' has no entry for the current tray type. Only then is the number replaced by
                    ' the one at index 0, so a valid existing choice survives. For example, a
                    ' number of 3 matches only when intTrayTypeN is ConstantTable.[to](8); for any
                    ' other tray type it is reset.
                    If intValveTypeIndex(True) < 0 Then
                        intValveTypeNum = GetValveTypeNumFromIndex(0)
                    End If
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Looks up the position of intValveTypeNum within the choices for intTrayTypeN, so the same
    ''' number can map to different indexes per tray type. For example, number 0 gives 0 for tray
    ''' type 0 but 1 for ConstantTable.[to](17), and number 1 gives the reverse.
    ''' </summary>
    Public ReadOnly Property intValveTypeIndex(Optional ByVal isTest As Boolean = False) As Short
        Get
            ' Assigning to the property name sets the return value. This default is kept unless a
            ' nested case below matches: normal callers get 0 for an unknown pair, while isTest
            ' callers get -1 and can detect it.
            If isTest Then
                intValveTypeIndex = CShort(-1)
            Else
                intValveTypeIndex = CShort(0)
            End If

            ' The outer case is the valve number and the inner case is the tray type; a valve
            ' number whose inner Select has no match for intTrayTypeN leaves the default from
            ' above.
            Select Case intValveTypeNum
                Case 0
                    Select Case intTrayTypeN
                        Case 0
                            intValveTypeIndex = CShort(0)
                        Case ConstantTable.[to](17)
                            intValveTypeIndex = CShort(1)
                    End Select
                Case 1
                    Select Case intTrayTypeN
                        Case 0
                            intValveTypeIndex = CShort(1)
                        Case ConstantTable.[to](17)
                            intValveTypeIndex = CShort(0)
                    End Select
                ' Number 13 has an index only for tray type 0.
                Case 13
                    Select Case intTrayTypeN
                        Case 0
                            intValveTypeIndex = CShort(ConstantTable.[to](6))
                    End Select
                Case 9
                    Select Case intTrayTypeN
                        Case 0
                            intValveTypeIndex = CShort(ConstantTable.[to](2))
                        Case ConstantTable.[to](3)
                            intValveTypeIndex = CShort(1)
                        Case ConstantTable.[to](8)
                            intValveTypeIndex = CShort(ConstantTable.[to](2))
                    End Select
                Case 2
                    Select Case intTrayTypeN
                        Case 0
                            intValveTypeIndex = CShort(ConstantTable.[to](8))
                        Case ConstantTable.[to](8)
                            intValveTypeIndex = CShort(ConstantTable.[to](4))
                    End Select
                Case 7
                    Select Case intTrayTypeN
                        Case 0
                            intValveTypeIndex = CShort(ConstantTable.[to](3))
                        Case ConstantTable.[to](3)
                            intValveTypeIndex = CShort(0)
                        Case ConstantTable.[to](8)
                            intValveTypeIndex = CShort(ConstantTable.[to](3))
                    End Select
                Case 8
                    Select Case intTrayTypeN
                        Case 0
                            intValveTypeIndex = CShort(ConstantTable.[to](20))
                        Case ConstantTable.[to](3)
                            intValveTypeIndex = CShort(ConstantTable.[to](4))
                        Case ConstantTable.[to](8)
                            intValveTypeIndex = CShort(ConstantTable.[to](5))
                    End Select
                Case 36
                    Select Case intTrayTypeN
                        Case 0
                            intValveTypeIndex = CShort(ConstantTable.[to](17))
                        Case ConstantTable.[to](3)
                            intValveTypeIndex = CShort(ConstantTable.[to](5))
                        Case ConstantTable.[to](8)
                            intValveTypeIndex = CShort(ConstantTable.[to](6))
                    End Select
                Case 5
                    Select Case intTrayTypeN
                        Case 0
                            intValveTypeIndex = CShort(ConstantTable.[to](12))
                        Case ConstantTable.[to](3)
                            intValveTypeIndex = CShort(ConstantTable.[to](6))
                        Case ConstantTable.[to](8)
                            intValveTypeIndex = CShort(ConstantTable.[to](8))
                    End Select
                Case 23
                    Select Case intTrayTypeN
                        Case 0
                            intValveTypeIndex = CShort(ConstantTable.[to](10))
                        Case ConstantTable.[to](3)
                            intValveTypeIndex = CShort(ConstantTable.[to](8))
                        Case ConstantTable.[to](8)
                            intValveTypeIndex = CShort(ConstantTable.[to](20))
                    End Select
                Case 44
                    Select Case intTrayTypeN
                        Case 0
                            intValveTypeIndex = CShort(ConstantTable.[to](4))
                        Case ConstantTable.[to](3)
                            intValveTypeIndex = CShort(ConstantTable.[to](2))
                    End Select
                Case 24
                    Select Case intTrayTypeN
                        Case 0
                            intValveTypeIndex = CShort(ConstantTable.[to](5))
                        Case ConstantTable.[to](3)
                            intValveTypeIndex = CShort(ConstantTable.[to](3))
                    End Select
                Case 15
                    Select Case intTrayTypeN
                        Case 0
                            intValveTypeIndex = CShort(ConstantTable.[to](28))
                        Case ConstantTable.[to](8)
                            intValveTypeIndex = CShort(ConstantTable.[to](17))
                    End Select
                Case 17
                    Select Case intTrayTypeN
                        Case 0
                            intValveTypeIndex = CShort(ConstantTable.[to](11))
                        Case ConstantTable.[to](8)
                            intValveTypeIndex = CShort(ConstantTable.[to](12))
                    End Select
                Case 10
                    Select Case intTrayTypeN
                        Case 0
                            intValveTypeIndex = CShort(ConstantTable.[to](23))
                        Case ConstantTable.[to](8)
                            intValveTypeIndex = CShort(ConstantTable.[to](10))
                    End Select
                ' Numbers 12 and 6 likewise have an index only for tray type 0.
                Case 12
                    Select Case intTrayTypeN
                        Case 0
                            intValveTypeIndex = CShort(ConstantTable.[to](21))
                    End Select
                Case 22
                    Select Case intTrayTypeN
                        Case 0
                            intValveTypeIndex = CShort(ConstantTable.[to](27))
                        Case ConstantTable.[to](8)
                            intValveTypeIndex = CShort(ConstantTable.[to](28))
                    End Select
                Case 6
                    Select Case intTrayTypeN
                        Case 0
                            intValveTypeIndex = CShort(ConstantTable.[to](31))
                    End Select
                ' Numbers 3, 16 and 18 are indexed only under tray type ConstantTable.[to](8).
                Case 3
                    Select Case intTrayTypeN
                        Case ConstantTable.[to](8)
                            intValveTypeIndex = CShort(0)
                    End Select
                Case 16
                    Select Case intTrayTypeN
                        Case ConstantTable.[to](8)
                            intValveTypeIndex = CShort(1)
                    End Select
                Case 18
                    Select Case intTrayTypeN
                        Case ConstantTable.[to](8)
                            intValveTypeIndex = CShort(ConstantTable.[to](4))
                    End Select
                ' Numbers 35, 20 and 19 are indexed only under tray type ConstantTable.[to](2).
                Case 35
                    Select Case intTrayTypeN
                        Case ConstantTable.[to](2)
                            intValveTypeIndex = CShort(0)
                    End Select
                Case 20
                    Select Case intTrayTypeN
                        Case ConstantTable.[to](2)
                            intValveTypeIndex = CShort(1)
                    End Select
                Case 19
                    Select Case intTrayTypeN
                        Case ConstantTable.[to](2)
                            intValveTypeIndex = CShort(ConstantTable.[to](2))
                    End Select
                ' Numbers 30, 28, 32, 31, 27 and 26 are indexed only under tray type
                ' ConstantTable.[to](5), at consecutive positions starting at 0.
                Case 30
                    Select Case intTrayTypeN
                        Case ConstantTable.[to](5)
                            intValveTypeIndex = CShort(0)
                    End Select
                Case 28
                    Select Case intTrayTypeN
                        Case ConstantTable.[to](5)
                            intValveTypeIndex = CShort(1)
                    End Select
                Case 32
                    Select Case intTrayTypeN
                        Case ConstantTable.[to](5)
                            intValveTypeIndex = CShort(ConstantTable.[to](2))
                    End Select
                Case 31
                    Select Case intTrayTypeN
                        Case ConstantTable.[to](5)
                            intValveTypeIndex = CShort(ConstantTable.[to](3))
                    End Select
                Case 27
                    Select Case intTrayTypeN
                        Case ConstantTable.[to](5)
                            intValveTypeIndex = CShort(ConstantTable.[to](4))
                    End Select
                Case 26
                    Select Case intTrayTypeN
                        Case ConstantTable.[to](5)
                            intValveTypeIndex = CShort(ConstantTable.[to](5))
                    End Select
                ' Numbers 40 and 41 are indexed only under tray type ConstantTable.[to](12).
                Case 40
                    Select Case intTrayTypeN
                        Case ConstantTable.[to](12)
                            intValveTypeIndex = CShort(0)
                    End Select
                Case 41
                    Select Case intTrayTypeN
                        Case ConstantTable.[to](12)
                            intValveTypeIndex = CShort(1)
                    End Select
            End Select
        End Get
    End Property

#End Region

#Region " Properties - Output "

    ''' <summary>
    ''' Read side of _pushValveTypeValue; the write side is the separate intPushValveTypeSet, and
    ''' neither checks the value.
    ''' </summary>
    ReadOnly Property intPushValveType() As Short
        Get
            Return _pushValveTypeValue
        End Get
    End Property

    WriteOnly Property intPushValveTypeSet() As Short
        Set(value As Short)
            _pushValveTypeValue = value
        End Set
    End Property


    ''' <summary>
    ''' Returns a fixed table value converted to display units, independent of any tray state.
    ''' </summary>
    ReadOnly Property SeparatorDiam() As Double
        Get
            Return ConstantTable.ts(67) / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Pi times the squared separator dimension ts(67) times ts(27), all in internal units, then
    ''' converted with AreaConversionFactor rather than by squaring SeparatorDiam.
    ''' </summary>
    ReadOnly Property SeparatorArea() As Double
        Get
            Return _unitConverter.Pi * ConstantTable.ts(67) * ConstantTable.ts(67) * ConstantTable.ts(27) / _unitConverter.AreaConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Precedence is override first, then a user input clamped into the range ts(254) to ts(170),
    ''' then the default ts(262). An input below ts(254) is raised to it, one above ts(170) is
    ''' lowered to it, and one in between is returned unchanged.
    ''' </summary>
    ReadOnly Property ActivatorAngle() As Double
        Get
            Dim ang As Double

            If _activatorAngleOverride Then
                ang = ConstantTable.ts(189)
            ElseIf isActivatorAngleF Then
                If _activatorAngleInput < ConstantTable.ts(254) Then
                    ang = ConstantTable.ts(254)
                ElseIf _activatorAngleInput > ConstantTable.ts(170) Then
                    ang = ConstantTable.ts(170)
                Else
                    ang = _activatorAngleInput
                End If
            Else
                ang = ConstantTable.ts(262)
            End If

            ActivatorAngle = ang
        End Get
    End Property

    ''' <summary>
    ''' ActivatorAngle reads this flag to decide whether _activatorAngleInput is used at all.
    ''' </summary>
    ReadOnly Property isActivatorAngleF() As Boolean
        Get
            Return _activatorAngleFlag
        End Get
    End Property

    ''' <summary>
    ''' Same clearance as DCClearanceM, divided into display height units.
    ''' </summary>
    ReadOnly Property DCClearance() As Double
        Get
            Return DCClearanceM / _unitConverter.HeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Internal-unit clearance: the user input when one was set, otherwise _dcClearanceMax raised
    ''' to at least ts(25) times MtoInCFac.
    ''' </summary>
    Property DCClearanceM() As Double
        Get
            Dim h As Double

            If _dcClearanceFlag Then
                h = _dcClearanceInput
            Else
                h = _dcClearanceMax
                ' Floor on the computed clearance; it is not applied to a user-entered value.
                If h < ConstantTable.ts(25) * _unitConverter.MtoInCFac Then
                    h = ConstantTable.ts(25) * _unitConverter.MtoInCFac
                End If
            End If

            DCClearanceM = h
        End Get
        Set(ByVal value As Double)
            ' The input is always stored, but the flag is set only when the value is positive, so
            ' assigning 0 or a negative value switches back to the computed clearance.
            _dcClearanceInput = value
            _dcClearanceFlag = value > 0
        End Set
    End Property

    ReadOnly Property isDCClearanceF() As Boolean
        Get
            Return _dcClearanceFlag
        End Get
    End Property

    ''' <summary>
    ''' Delegates to _rateCalc using TwrDiaIn; the result is returned as a Double, not a whole
    ''' count.
    ''' </summary>
    ReadOnly Property MaxNoOfSeparators() As Double
        Get
            Return _rateCalc.NoOfSeparatorsCalcNew(TwrDiaIn)
        End Get
    End Property

    ''' <summary>
    ''' Area for one separator from _rateCalc.DcmAreaM2 at ts(263), multiplied by NoOfSeparators and
    ''' converted; with zero separators the result is 0.
    ''' </summary>
    ReadOnly Property UFDcmArea() As Double
        Get
            Return _rateCalc.DcmAreaM2(ConstantTable.ts(263)) * NoOfSeparators / _unitConverter.AreaConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Stores the underflow pressure drop in mmHg; UFPDrop reads and writes the same field in
    ''' display units.
    ''' </summary>
    Public WriteOnly Property UFPDropmmHg() As Double
        Set(ByVal value As Double)
            _ufPressureDropMmHg = value
        End Set
    End Property

    ''' <summary>
    ''' The getter and setter use inverse factors, so a value set and read back with the same
    ''' LiqDensKgM3 returns unchanged. Reading with a different density scales it by the ratio of
    ''' the two PDropmmHgCfac results.
    ''' </summary>
    Public Property UFPDrop(ByVal LiqDensKgM3 As Double) As Double
        Get
            UFPDrop = _ufPressureDropMmHg * _unitConverter.PDropmmHgCfac(LiqDensKgM3) / _unitConverter.TrayPDropConversionFactor
        End Get
        Set(ByVal Value As Double)
            _ufPressureDropMmHg = Value * _unitConverter.TrayPDropConversionFactor / _unitConverter.PDropmmHgCfac(LiqDensKgM3)
        End Set
    End Property

    ''' <summary>
    ''' Returned exactly as stored, with no height conversion, unlike the separator heights below.
    ''' </summary>
    Public Property UFFrothHtLimit() As Double
        Get
            Return _ibValue
        End Get
        Set(ByVal value As Double)
            _ibValue = value
        End Set
    End Property

    ''' <summary>
    ''' Delegates to SetMetricDefaultUnits; there is no getter.
    ''' </summary>
    Public WriteOnly Property isMetricDefaultUnit() As Boolean
        Set(ByVal value As Boolean)
            SetMetricDefaultUnits(value)
        End Set
    End Property

    ''' <summary>
    ''' Read side of _isClSet; it is written only through isNewBalMethodset.
    ''' </summary>
    ReadOnly Property isNewBalMethod() As Boolean
        Get
            Return _isClSet
        End Get
    End Property

    WriteOnly Property isNewBalMethodset() As Boolean
        Set(ByVal value As Boolean)
            _isClSet = value
        End Set
    End Property

#End Region

#Region " Properties - Not IO "

    ''' <summary>
    ''' Converts the raw _dcClearanceMax, before the floor that DCClearanceM applies when no input
    ''' is set.
    ''' </summary>
    ReadOnly Property DCClMax() As Double
        Get
            Return _dcClearanceMax / _unitConverter.HeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Properties ending in M return the stored internal value; their partners without M divide it
    ''' by HeightConversionFactor.
    ''' </summary>
    ReadOnly Property SeparatorSlotHtM() As Double
        Get
            Return _separatorSlotHeight
        End Get
    End Property

    ReadOnly Property SeparatorSlotHt() As Double
        Get
            Return _separatorSlotHeight / _unitConverter.HeightConversionFactor
        End Get
    End Property

    ReadOnly Property SeparatorHtM() As Double
        Get
            Return _separatorHeight
        End Get
    End Property

    ReadOnly Property SeparatorHt() As Double
        Get
            Return _separatorHeight / _unitConverter.HeightConversionFactor
        End Get
    End Property

    ReadOnly Property HtToBtmLouver() As Double
        Get
            Return HtToBtmLouverM / _unitConverter.HeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Starts from the separator height and subtracts ts(264), ts(266), WeirHtUFM and one ts(265)
    ''' for each row of slots beyond ts(23). Each added row therefore lowers the result by ts(265);
    ''' the value stays in internal units until HtToBtmLouver converts it.
    ''' </summary>
    ReadOnly Property HtToBtmLouverM() As Double
        Get
            Return _separatorHeight - ConstantTable.ts(264) - (_rowsOfSlots - ConstantTable.ts(23)) * ConstantTable.ts(265) - ConstantTable.ts(266) - WeirHtUFM
        End Get
    End Property

    ''' <summary>
    ''' Only a converted form of _deflectorHeight is exposed here.
    ''' </summary>
    ReadOnly Property DeflectorHt() As Double
        Get
            Return _deflectorHeight / _unitConverter.HeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Raw row count; it also sets how many ts(265) steps HtToBtmLouverM subtracts.
    ''' </summary>
    ReadOnly Property intRowsOfSlots() As Short
        Get
            Return _rowsOfSlots
        End Get
    End Property

#End Region


End Class
End Namespace
