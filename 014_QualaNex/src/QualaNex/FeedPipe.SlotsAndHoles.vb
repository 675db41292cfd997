' Gives each FeedPipe record, chosen by intDIndex in _pipeRecords, its slot, hole, trough, hood,
' uplift and trim values in metres, with unit variants that divide by a _unitConverter factor.
' Most setters write one record field directly. Several getters return that field only under
' conditions and otherwise derive or substitute a value, so a set value can read back differently.
' Slot width is derived from the wrap hole area, which in turn reads the record's WallHeight, slot
' area or hole diameters depending on TroughFlag, the split index and isSlots.
Option Strict Off
Option Explicit On

Imports AlleRio
Imports App

Namespace QualaNex
Partial Public Class FeedPipe

    '******************Private Properties****************

#Region "Slot Width/Length/Corner Radius Properties"

    ''' <summary>
    ''' Width is derived only when all four tests hold; VB's And evaluates every operand, so every
    ''' record field is read even when an earlier test fails. The result is (wrap area of split
    ''' agu(2) minus LostSlotAreaM2) divided by that split's hole/slot count and then by PipeRadius.
    ''' For example, (0.06 - 0.01) / 10 / 0.05 = 0.1. With TroughFlag set and split agu(2),
    ''' WrapTotalHoleAreaM2 returns stored WallHeight, so this does not call back into slot width.
    ''' </summary>
    Property SlotWidthM(ByVal intDIndex As Short) As Double
        Get
            If _pipeRecords(intDIndex).TroughFlag And _pipeRecords(intDIndex).PipeOffset = ConstantLookup.agy(492) And _pipeRecords(intDIndex).PipeRadius > ConstantLookup.agy(492) And _pipeRecords(intDIndex).SegmentIds(ConstantLookup.agu(2)) > ConstantLookup.agy(492) Then
                SlotWidthM = (WrapTotalHoleAreaM2(intDIndex, CShort(ConstantLookup.agu(2))) - LostSlotAreaM2(intDIndex)) / intNumOfHolesOrSlots(intDIndex, CShort(ConstantLookup.agu(2))) / _pipeRecords(intDIndex).PipeRadius
            Else
                SlotWidthM = _pipeRecords(intDIndex).PipeOffset
            End If
        End Get
        Set(ByVal Value As Double)
            ' Stores PipeOffset unconditionally. Once it differs from agy(492), the getter's
            ' derivation is skipped and this stored value is returned.
            _pipeRecords(intDIndex).PipeOffset = Value
        End Set
    End Property

    ''' <summary>
    ''' Unit variants here and below only divide the metre value by SmallDimConversionFactor or
    ''' MtoInCFac, so any derivation rules come from the M property.
    ''' </summary>
    ReadOnly Property SlotWidth(ByVal intDIndex As Short) As Double
        Get
            SlotWidth = SlotWidthM(intDIndex) / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    ReadOnly Property SlotWidthIn(ByVal intDIndex As Short) As Double
        Get
            SlotWidthIn = SlotWidthM(intDIndex) / _unitConverter.MtoInCFac
        End Get
    End Property

    ReadOnly Property SlotLength(ByVal intDIndex As Short) As Double
        Get
            SlotLength = SlotLengthM(intDIndex) / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    ReadOnly Property SlotLengthIn(ByVal intDIndex As Short) As Double
        Get
            SlotLengthIn = SlotLengthM(intDIndex) / _unitConverter.MtoInCFac
        End Get
    End Property

    Property SlotCornerRadiusM(ByVal intDIndex As Short) As Double
        Get
            ' The inline If yields 1 when PipeSpan is not at most RadiusSizeMaxM and 0 otherwise,
            ' and that number is compared with agu(2). When the flag is set and the test matches,
            ' stored PipeSpan is returned. When the flag is set but the test fails, the maximum is
            ' returned instead. When the flag is clear, the default radius is used regardless of
            ' PipeSpan.
            If isSlotCornerRadiusF(intDIndex) And (If(Not (_pipeRecords(intDIndex).PipeSpan <= RadiusSizeMaxM(intDIndex)), 1, 0) = ConstantLookup.agu(2)) Then
                SlotCornerRadiusM = _pipeRecords(intDIndex).PipeSpan
            ElseIf isSlotCornerRadiusF(intDIndex) Then
                SlotCornerRadiusM = RadiusSizeMaxM(intDIndex)
            Else
                SlotCornerRadiusM = RadiusSizeDefaultM(intDIndex)
            End If
        End Get
        Set(ByVal Value As Double)
            ' Writes PipeSpan without checking the maximum; the limit is applied only when
            ' reading.
            _pipeRecords(intDIndex).PipeSpan = Value
        End Set
    End Property

    ReadOnly Property SlotCornerRadius(ByVal intDIndex As Short) As Double
        Get
            SlotCornerRadius = SlotCornerRadiusM(intDIndex) / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    ReadOnly Property SlotCornerRadiusIn(ByVal intDIndex As Short) As Double
        Get
            SlotCornerRadiusIn = SlotCornerRadiusM(intDIndex) / _unitConverter.MtoInCFac
        End Get
    End Property

    ''' <summary>
    ''' The corner-radius switch is the record's PipeDepthSet field, so whether a set radius takes
    ''' effect depends on that field.
    ''' </summary>
    ReadOnly Property isSlotCornerRadiusF(ByVal intDIndex As Short) As Boolean
        Get
            isSlotCornerRadiusF = _pipeRecords(intDIndex).PipeDepthSet
        End Get
    End Property

#End Region

    Property HoleSlotLowerAngleDegTransformed(ByVal intDIndex As Short) As Double
        Get
            HoleSlotLowerAngleDegTransformed = _pipeRecords(intDIndex).PipeLift
        End Get
        Set(ByVal Value As Double)
            ' Values not greater than agy(492) are silently ignored, leaving the previous PipeLift
            ' in place.
            If Value > ConstantLookup.agy(492) Then
                _pipeRecords(intDIndex).PipeLift = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Read-only; PipeDrop is not written anywhere in this class part.
    ''' </summary>
    ReadOnly Property HoleSlotUpperAngleDegTransformed(ByVal intDIndex As Short) As Double
        Get
            HoleSlotUpperAngleDegTransformed = _pipeRecords(intDIndex).PipeDrop
        End Get
    End Property

    Property DrainHoleDiaM(ByVal intDIndex As Short) As Double
        Get
            ' Plain pass-through to PipeShift; no fallback or conversion is applied.
            DrainHoleDiaM = _pipeRecords(intDIndex).PipeShift
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).PipeShift = Value
        End Set
    End Property

    Property VentHoleDiaM(ByVal intDIndex As Short) As Double
        Get
            ' Plain pass-through to PipeSkew.
            VentHoleDiaM = _pipeRecords(intDIndex).PipeSkew
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).PipeSkew = Value
        End Set
    End Property

    ReadOnly Property TroughHoleDia(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            TroughHoleDia = TroughHoleDiaM(intDIndex, intSIndex) / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    Property TroughHoleDiaM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            ' A stored split value above agy(492) wins. For split agu(4) only, the value stored at
            ' agu(3) is used next. Any other case returns the constant agy(1907).
            If _pipeRecords(intDIndex).DropValues(intSIndex) > ConstantLookup.agy(492) Then
                TroughHoleDiaM = _pipeRecords(intDIndex).DropValues(intSIndex)
            ElseIf intSIndex = ConstantLookup.agu(4) And _pipeRecords(intDIndex).DropValues(ConstantLookup.agu(3)) > ConstantLookup.agy(492) Then
                TroughHoleDiaM = _pipeRecords(intDIndex).DropValues(ConstantLookup.agu(3))
            Else
                TroughHoleDiaM = ConstantLookup.agy(1907)
            End If
        End Get
        Set(ByVal Value As Double)
            ' Writes the raw value, so storing one not above agy(492) makes the getter fall back
            ' as described.
            _pipeRecords(intDIndex).DropValues(intSIndex) = Value
        End Set
    End Property

    ReadOnly Property HoodHoleDia(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            HoodHoleDia = HoodHoleDiaM(intDIndex, intSIndex) / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    Property HoodHoleDiaM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            Return _pipeRecords(intDIndex).SkewValues(intSIndex)
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).SkewValues(intSIndex) = Value
        End Set
    End Property

    ReadOnly Property HoodHolesAreaM2(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            ' Total hood area is the hood-hole count for the split times CircleAreaCalc of the
            ' stored hood diameter.
            HoodHolesAreaM2 = intNumOfHoodHoles(intDIndex, intSIndex) * _trayFunctions.CircleAreaCalc(HoodHoleDiaM(intDIndex, intSIndex))
        End Get
    End Property

    '*******************************************************************************************************************************************************************
    '*  UpliftRequirement
    '*
    '*  Description:     uplift
    '*
    '*******************************************************************************************************************************************************************

    ReadOnly Property UpliftRequirement(ByVal intDIndex As Short) As Double
        Get
            ' Divides by WeightPerAreaConversionFactor, so it inherits the lock rule of
            ' UpliftRequirementKgM2.
            UpliftRequirement = UpliftRequirementKgM2(intDIndex) / _unitConverter.WeightPerAreaConversionFactor
        End Get
    End Property

    '*******************************************************************************************************************************************************************
    '*  UpliftRequirementKgM2
    '*
    '*  Description:     uplift
    '*
    '*******************************************************************************************************************************************************************

    Property UpliftRequirementKgM2(ByVal intDIndex As Short) As Double
        Get
            ' The stored PipeDepth is visible only while PipeLocked is set; otherwise agy(492) is
            ' returned.
            If _pipeRecords(intDIndex).PipeLocked Then
                UpliftRequirementKgM2 = _pipeRecords(intDIndex).PipeDepth
            Else
                UpliftRequirementKgM2 = ConstantLookup.agy(492)
            End If
        End Get
        Set(ByVal Value As Double)
            ' Writes PipeDepth whether or not PipeLocked is set, so the value stays hidden until
            ' the lock is on.
            _pipeRecords(intDIndex).PipeDepth = Value
        End Set
    End Property

    Property ExtraLengthForTrimM(ByVal intDIndex As Short) As Double
        Get
            ExtraLengthForTrimM = _pipeRecords(intDIndex).PipeTilt
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).PipeTilt = Value
        End Set
    End Property

    ReadOnly Property NominalHoleAreaM2(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' Count times CircleAreaCalc of HoleDiaM for the same split, without the wrap factors
            ' used by WrapTotalHoleAreaM2.
            NominalHoleAreaM2 = intNumOfHolesOrSlots(intDIndex, intSplitIndex) * _trayFunctions.CircleAreaCalc(HoleDiaM(intDIndex, intSplitIndex))
        End Get
    End Property

    ReadOnly Property NominalHoleArea(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' Divides by AreaSmallConversionFactor, not by a dimension factor.
            NominalHoleArea = NominalHoleAreaM2(intDIndex, intSplitIndex) / _unitConverter.AreaSmallConversionFactor
        End Get
    End Property

    '******************************************************************************************************************************
    '*  WrapTotalHoleArea
    '*
    '*  Description:     Area in downcomer wrap
    '*
    '*****************************************************************************************************************************

    Property WrapTotalHoleAreaM2(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' Branch order matters. At split agu(2) with TroughFlag set, stored WallHeight is
            ' returned before isSlots is checked. Slot records then use count times
            ' RefinedSlotAreaM2. Trough records on other splits divide WallHeight by agy(69). All
            ' remaining records use count times Pi times agy(602) times WrapHoleDiaM times
            ' HoleDiaM.
            If intSplitIndex = ConstantLookup.agu(2) And _pipeRecords(intDIndex).TroughFlag Then
                WrapTotalHoleAreaM2 = _pipeRecords(intDIndex).WallHeight
            ElseIf isSlots(intDIndex) Then
                WrapTotalHoleAreaM2 = intNumOfHolesOrSlots(intDIndex, intSplitIndex) * RefinedSlotAreaM2(intDIndex)
            ElseIf _pipeRecords(intDIndex).TroughFlag Then
                WrapTotalHoleAreaM2 = _pipeRecords(intDIndex).WallHeight / ConstantLookup.agy(69)
            Else
                WrapTotalHoleAreaM2 = intNumOfHolesOrSlots(intDIndex, intSplitIndex) * _unitConverter.Pi * ConstantLookup.agy(602) * WrapHoleDiaM(intDIndex, intSplitIndex) * HoleDiaM(intDIndex, intSplitIndex)
            End If
        End Get
        Set(ByVal Value As Double)
            ' WallHeight feeds both trough branches of the getter, so one stored value serves
            ' every split.
            _pipeRecords(intDIndex).WallHeight = Value
        End Set
    End Property

    '******************************************************************************************************************************
    '*  MaxWrapTotalHoleArea
    '*
    '*  Description:     Area in downcomer wrap
    '*
    '*****************************************************************************************************************************

    ReadOnly Property MaxWrapTotalHoleAreaM2(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' Uses LateralDiaM squared in place of WrapHoleDiaM times HoleDiaM, scaled by
            ' Math.Asin of agy(222). It has no trough or slot branches.
            MaxWrapTotalHoleAreaM2 = intNumOfHolesOrSlots(intDIndex, intSplitIndex) * _unitConverter.Pi * ConstantLookup.agy(602) * LateralDiaM(intDIndex, intSplitIndex) * System.Math.Asin(ConstantLookup.agy(222)) * LateralDiaM(intDIndex, intSplitIndex)
        End Get
    End Property

    ReadOnly Property isTotalHoleAreaF(ByVal intDIndex As Short) As Boolean
        Get
            ' Same TroughFlag that selects the stored-WallHeight branches in WrapTotalHoleAreaM2
            ' and the derived branch of SlotWidthM.
            isTotalHoleAreaF = _pipeRecords(intDIndex).TroughFlag
        End Get
    End Property
End Class
End Namespace
