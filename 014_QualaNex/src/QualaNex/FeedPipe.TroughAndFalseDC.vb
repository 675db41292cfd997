' Exposes per-record values kept in the _pipeRecords entries of FeedPipe, mostly as pairs of
' properties. Each name ending in M reads or writes the stored value. Its unsuffixed partner
' divides that value by a factor from _unitConverter, so the result depends on the converter's
' current state. The getters for sump depth and the wet-cap value return a fallback constant
' unless strFlashDevice at that index matches a specific table string, though their setters always
' store. MinBaffleClearanceM and FinalTroughMaterialThkM derive values rather than just reading
' storage.
Imports System.Math
Imports App
Imports PelleTor
Imports VelteRio

Namespace QualaNex
Partial Public Class FeedPipe

    ''' <summary>
    ''' intDIndex picks the record and intSIndex picks the slot in its LiftValues.
    ''' </summary>
    Public Property TroughSumpDepthM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            ' On a mismatch the stored value is hidden and the fallback is returned. A value set
            ' while the device differs reappears once strFlashDevice matches table string 26407.
            If strFlashDevice(intDIndex) = StringTable.GetString(26407) Then
                Return _pipeRecords(intDIndex).LiftValues(intSIndex)
            Else
                Return ConstantLookup.GetDouble(492)
            End If
        End Get
        Set(ByVal value As Double)
            ' The setter does not check the device, so writes always land in LiftValues.
            _pipeRecords(intDIndex).LiftValues(intSIndex) = value
        End Set
    End Property

    ''' <summary>
    ''' This property and the next two pass straight through to the ShiftValues, TiltValues and
    ''' TwistValues slots with no device check.
    ''' </summary>
    Public Property FalseDCVerticalClearanceM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            Return _pipeRecords(intDIndex).ShiftValues(intSIndex)
        End Get
        Set(ByVal value As Double)
            _pipeRecords(intDIndex).ShiftValues(intSIndex) = value
        End Set
    End Property

    Public Property FalseDCDryDPMLiq(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            Return _pipeRecords(intDIndex).TiltValues(intSIndex)
        End Get
        Set(ByVal value As Double)
            _pipeRecords(intDIndex).TiltValues(intSIndex) = value
        End Set
    End Property

    Public Property FalseDCWetDPMLiq(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            Return _pipeRecords(intDIndex).TwistValues(intSIndex)
        End Get
        Set(ByVal value As Double)
            _pipeRecords(intDIndex).TwistValues(intSIndex) = value
        End Set
    End Property

    ''' <summary>
    ''' This getter is gated by a different table string (30964) than TroughSumpDepthM, so at most
    ''' one of the two can return its stored value for a given device string.
    ''' </summary>
    Public Property FalseDCWCM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            If strFlashDevice(intDIndex) = StringTable.GetString(30964) Then
                Return _pipeRecords(intDIndex).RollValues(intSIndex)
            Else
                Return ConstantLookup.GetDouble(492)
            End If
        End Get
        Set(ByVal value As Double)
            _pipeRecords(intDIndex).RollValues(intSIndex) = value
        End Set
    End Property

    ''' <summary>
    ''' This is the display form of PipeToBaffleClearanceM, scaled by the height factor.
    ''' </summary>
    Public ReadOnly Property PipeToBaffleClearance(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            Return PipeToBaffleClearanceM(intDIndex, intSplitIndex) / _unitConverter.HeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The minimum clearance is derived from a downtube diameter divided by constant 156 and
    ''' floored at constant 1649.
    ''' </summary>
    Public Function MinBaffleClearanceM(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Dim DTube As Double
        ' The split index equal to GetInt32(3) has its own rule. For RO designs it reads that same
        ' split; otherwise it substitutes the diameter of the split at GetInt32(2).
        If intSplitIndex = ConstantLookup.GetInt32(3) Then
            If isRODesign(intDIndex) Then
                DTube = DowntubesDiaM(intDIndex, CShort(ConstantLookup.GetInt32(3))) / ConstantLookup.GetDouble(156)
            Else
                DTube = DowntubesDiaM(intDIndex, CShort(ConstantLookup.GetInt32(2))) / ConstantLookup.GetDouble(156)
            End If
        Else
            ' Any other split uses its own downtube diameter.
            DTube = DowntubesDiaM(intDIndex, intSplitIndex) / ConstantLookup.GetDouble(156)
        End If
        ' The comparison is strict, so a quotient equal to the floor is returned as DTube. For
        ' example, a quotient below constant 1649 yields 1649 itself, while anything at or above
        ' it passes through unchanged.
        If DTube < ConstantLookup.GetDouble(1649) Then
            Return ConstantLookup.GetDouble(1649)
        Else
            Return DTube
        End If
    End Function

    ''' <summary>
    ''' The nozzle offset is kept in the record's HeaderWeight field. NozzleOffset converts it with
    ''' the length factor rather than the height factor.
    ''' </summary>
    Public Property NozzleOffsetM(ByVal intDIndex As Short) As Double
        Get
            Return _pipeRecords(intDIndex).HeaderWeight
        End Get
        Set(ByVal value As Double)
            _pipeRecords(intDIndex).HeaderWeight = value
        End Set
    End Property

    ''' <summary>
    ''' Thickness-like values such as corrosion allowance and attachment thickness use
    ''' SmallDimConversionFactor instead of the height factor.
    ''' </summary>
    Public ReadOnly Property CorrAllowance(ByVal intDIndex As Short) As Double
        Get
            Return CorrAllowanceM(intDIndex) / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    Public ReadOnly Property AttThickness(ByVal intDIndex As Short) As Double
        Get
            Return AttThicknessM(intDIndex) / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The value lives in ValveOffsets and is shown through the length factor rather than the
    ''' height factor.
    ''' </summary>
    Public Property DowntubeLengthM(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            Return _pipeRecords(intDIndex).ValveOffsets(intSplitIndex)
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).ValveOffsets(intSplitIndex) = Value
        End Set
    End Property

    Public ReadOnly Property DowntubeLength(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            Return DowntubeLengthM(intDIndex, intSplitIndex) / _unitConverter.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property ElevationAbove(ByVal intDIndex As Short) As Double
        Get
            Return ElevationAboveM(intDIndex) / _unitConverter.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property TroughHeight(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            Return TroughHeightM(intDIndex, intSIndex) / _unitConverter.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property TroughToHoodClearance(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            Return TroughToHoodClearanceM(intDIndex, intSIndex) / _unitConverter.HeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' An explicit thickness wins when it is above constant 492. Otherwise the thickness is looked
    ''' up from the string in strTroughMaterialThk.
    ''' </summary>
    Public ReadOnly Property FinalTroughMaterialThkM(ByVal intDIndex As Short) As Double
        Get
            ' The early return skips the final multiplication by constant 626, so explicit and
            ' looked-up thicknesses are scaled differently.
            If TroughMaterialThkM(intDIndex) > ConstantLookup.GetDouble(492) Then
                Return TroughMaterialThkM(intDIndex)
            End If
            Dim TMatl As Double
            Dim strMatl As String
            strMatl = strTroughMaterialThk(intDIndex)
            Select Case strMatl
                Case StringTable.GetString(30959)
                    ' The first six cases scale a constant by _unitConverter.MtoInCFac and
                    ' constant 627. Their result therefore changes with the converter's setting.
                    TMatl = ConstantLookup.GetDouble(672) * _unitConverter.MtoInCFac * ConstantLookup.GetDouble(627)
                Case StringTable.GetString(30937)
                    TMatl = ConstantLookup.GetDouble(1949) * _unitConverter.MtoInCFac * ConstantLookup.GetDouble(627)
                Case StringTable.GetString(30923)
                    TMatl = ConstantLookup.GetDouble(1950) * _unitConverter.MtoInCFac * ConstantLookup.GetDouble(627)
                Case StringTable.GetString(30901)
                    TMatl = ConstantLookup.GetDouble(1951) * _unitConverter.MtoInCFac * ConstantLookup.GetDouble(627)
                Case StringTable.GetString(30887)
                    TMatl = ConstantLookup.GetDouble(1952) * _unitConverter.MtoInCFac * ConstantLookup.GetDouble(627)
                Case StringTable.GetString(30864)
                    TMatl = ConstantLookup.GetDouble(602) * _unitConverter.MtoInCFac * ConstantLookup.GetDouble(627)
                Case StringTable.GetString(30856)
                    ' The remaining named cases use a constant directly, with no converter
                    ' involvement.
                    TMatl = ConstantLookup.GetDouble(417)
                Case StringTable.GetString(30843)
                    TMatl = ConstantLookup.GetDouble(69)
                Case StringTable.GetString(30820)
                    TMatl = ConstantLookup.GetDouble(24)
                Case StringTable.GetString(30807)
                    TMatl = ConstantLookup.GetDouble(21)
                Case StringTable.GetString(30784)
                    TMatl = ConstantLookup.GetDouble(67)
                Case StringTable.GetString(30770)
                    TMatl = ConstantLookup.GetDouble(226)
                Case StringTable.GetString(30749)
                    TMatl = ConstantLookup.GetDouble(623)
                Case Else
                    ' An unrecognised material string falls back to constant 492, which is then
                    ' still multiplied by constant 626 below.
                    TMatl = ConstantLookup.GetDouble(492)
            End Select
            ' Only the lookup path reaches this multiplier.
            Return TMatl * ConstantLookup.GetDouble(626)
        End Get
    End Property

    ''' <summary>
    ''' This goes through FinalTroughMaterialThkM, so the displayed thickness reflects the lookup
    ''' whenever no explicit value exceeds constant 492.
    ''' </summary>
    Public ReadOnly Property TroughMaterialThk(ByVal intDIndex As Short) As Double
        Get
            Return FinalTroughMaterialThkM(intDIndex) / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    Public ReadOnly Property TroughWallHeight(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            Return TroughWallHeightM(intDIndex, intSIndex) / _unitConverter.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property ElevationAboveTrough(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            Return ElevationAboveTroughM(intDIndex, intSIndex) / _unitConverter.HeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Widths here are converted with the height factor, the same as the vertical trough
    ''' dimensions.
    ''' </summary>
    Public ReadOnly Property TroughWidth(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            Return TroughWidthM(intDIndex, intSIndex) / _unitConverter.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property TroughBtmWidth(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            Return TroughBtmWidthM(intDIndex, intSIndex) / _unitConverter.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property TroughTAMaterialThk(ByVal intDIndex As Short) As Double
        Get
            Return TroughTAMaterialThkM(intDIndex) / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    Public ReadOnly Property TroughCorrAllowance(ByVal intDIndex As Short) As Double
        Get
            Return TroughCorrAllowanceM(intDIndex) / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    Public ReadOnly Property TroughTACorrAllowance(ByVal intDIndex As Short) As Double
        Get
            Return TroughTACorrAllowanceM(intDIndex) / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The sump-depth display inherits the device gate of TroughSumpDepthM, so it shows the
    ''' converted fallback when the device does not match.
    ''' </summary>
    Public ReadOnly Property TroughSumpDepth(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            Return TroughSumpDepthM(intDIndex, intSIndex) / _unitConverter.HeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The clearance and wet-cap values are converted with the height factor.
    ''' </summary>
    Public ReadOnly Property FalseDCVerticalClearance(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            Return FalseDCVerticalClearanceM(intDIndex, intSIndex) / _unitConverter.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property FalseDCWC(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            Return FalseDCWCM(intDIndex, intSIndex) / _unitConverter.HeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The dry and wet pressure-drop values use TrayPDropConversionFactor rather than a length
    ''' factor.
    ''' </summary>
    Public ReadOnly Property FalseDCDryDP(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            Return FalseDCDryDPMLiq(intDIndex, intSIndex) / _unitConverter.TrayPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property FalseDCWetDP(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            Return FalseDCWetDPMLiq(intDIndex, intSIndex) / _unitConverter.TrayPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property NozzleOffset(ByVal intDIndex As Short) As Double
        Get
            Return NozzleOffsetM(intDIndex) / _unitConverter.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The Celsius temperature is stored in the record's HeaderRadius field.
    ''' </summary>
    Public Property TemperatureC(ByVal intDIndex As Short) As Double
        Get
            Return _pipeRecords(intDIndex).HeaderRadius
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).HeaderRadius = Value
        End Set
    End Property

    ''' <summary>
    ''' The Fahrenheit value is computed on each read and never stored, so it always follows
    ''' TemperatureC.
    ''' </summary>
    Public ReadOnly Property TemperatureF(ByVal intDIndex As Short) As Double
        Get
            ' Fahrenheit is Celsius times 1.8 plus 32. For example, 100 gives 32 + 180 = 212, and
            ' -40 gives -40.
            Return 32 + (TemperatureC(intDIndex) * 1.8)
        End Get
    End Property

End Class

End Namespace
