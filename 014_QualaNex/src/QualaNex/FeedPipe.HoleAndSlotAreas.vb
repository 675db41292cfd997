Namespace QualaNex
Partial Public Class FeedPipe

#Region " Public Properties "
    ''' <summary> Gets the area occupied by all of the holes lying inside the wrap area.</summary>
    ''' <value>User Units</value>
    Public ReadOnly Property WrapTotalHoleArea(ByVal intDIndex As Int16, ByVal intSplitIndex As Int16) As Double
        Get
            ' User-unit areas divide by AreaSmallConversionFactor directly rather than squaring a
            ' length factor.
            Return WrapTotalHoleAreaM2(intDIndex, intSplitIndex) / _unitConverter.AreaSmallConversionFactor
        End Get
    End Property
    ''' <summary> Gets the area occupied by all of the holes lying inside the wrap area.</summary>
    ''' <value>[in^2]</value>
    Public ReadOnly Property WrapTotalHoleAreaIn2(ByVal intDIndex As Int16, ByVal intSplitIndex As Int16) As Double
        Get
            ' Squaring the length factor converts m2 to in2.
            Return WrapTotalHoleAreaM2(intDIndex, intSplitIndex) / (_unitConverter.MtoInCFac ^ 2)
        End Get
    End Property

    ''' <summary> Gets the area of an individual hole inside the wrap area.</summary>
    ''' <value>[in^2]</value>
    Public ReadOnly Property WrapHoleAreaIn2(ByVal intDIndex As Int16, ByVal intSplitIndex As Int16) As Double
        Get
            If isSlots(intDIndex) Then
                ' Slots share the total area evenly. The division is floating point, so a count of
                ' 0 gives Infinity or NaN rather than an exception.
                Return WrapTotalHoleAreaIn2(intDIndex, intSplitIndex) / intNumOfHolesOrSlots(intDIndex, intSplitIndex)
            Else
                ' This is the ellipse area pi/4 * d1 * d2 from the hole and wrap-hole diameters.
                ' It becomes the circle area when both are equal, for example 1 in and 1 in giving
                ' about 0.785 in2.
                Return _unitConverter.Pi / 4 * HoleDiaIn(intDIndex, intSplitIndex) * WrapHoleDiaIn(intDIndex, intSplitIndex)
            End If
        End Get
    End Property

    ''' <summary> Gets the area of an individual hole or slot inside or outside the wrap area. Horizontal only.</summary>
    ''' <value>[in^2]</value>
    ''' <remarks>Ref IPS-E-PR-370 C° 5.2.3. #3.b. </remarks>
    Public ReadOnly Property FinalHoleAreaIn2(ByVal intDIndex As Int16, ByVal intSplitIndex As Int16) As Double
        Get
            ' And evaluates both operands. The refined single-slot area is used only when the pipe
            ' has slots and the flag is AllHolesOrSlots. Every other case falls back to the wrap
            ' hole area.
            If isSlots(intDIndex) And isTotalHoleAreaF(intDIndex) = enumIsAllHolesOrSlots.AllHolesOrSlots Then
                Return RefinedSlotAreaM2(intDIndex) / (_unitConverter.MtoInCFac ^ 2)
            Else
                Return WrapHoleAreaIn2(intDIndex, intSplitIndex)
            End If
        End Get
    End Property

    ''' <summary> Gets the nominal area of a slot,
    ''' without taking into account radiuses.</summary>
    ''' <value>[in2]</value>
    Public ReadOnly Property NominalSlotAreaIn2(ByVal intDIndex As Int16) As Double
        Get
            Return SlotWidthIn(intDIndex) * SlotLengthIn(intDIndex)
        End Get
    End Property

    ''' <summary> Gets the nominal area of a slot,
    ''' without taking into account radiuses.</summary>
    ''' <value>[m2]</value>
    Public ReadOnly Property NominalSlotAreaM2(ByVal intDIndex As Int16) As Double
        Get
            Return SlotWidthM(intDIndex) * SlotLengthM(intDIndex)
        End Get
    End Property
    ''' <summary> Gets the refined area of a slot, taking into account that the
    ''' corners are radiuses.</summary>
    ''' <value>[m2]</value>
    Public ReadOnly Property RefinedSlotAreaM2(ByVal intDIndex As Int16) As Double
        Get
            Return NominalSlotAreaM2(intDIndex) - LostSlotAreaM2(intDIndex)
        End Get
    End Property

    ''' <summary> Gets the nominal area of a slot,
    ''' without taking into account radiuses.</summary>
    ''' <value>User Units</value>
    Public ReadOnly Property NominalSlotArea(ByVal intDIndex As Int16) As Double
        Get
            Return NominalSlotAreaM2(intDIndex) / _unitConverter.AreaSmallConversionFactor
        End Get
    End Property

    ''' <summary> Gets how much area of a slot is lost because of the corner rounds.</summary>
    ''' <value>User Units</value>
    Public ReadOnly Property LostSlotArea(ByVal intDIndex As Int16) As Double
        Get
            Return LostSlotAreaM2(intDIndex) / _unitConverter.AreaSmallConversionFactor
        End Get
    End Property

    ''' <summary> Gets the refined area of a slot, taking into account that the
    ''' corners are radiuses.</summary>
    ''' <value>User Units</value>
    Public ReadOnly Property RefinedSlotArea(ByVal intDIndex As Int16) As Double
        Get
            Return RefinedSlotAreaM2(intDIndex) / _unitConverter.AreaSmallConversionFactor
        End Get
    End Property

    ''' <summary> Gets the nominal periphery of a slot, taking into account the
    ''' slot sizes.</summary>
    ''' <value>[m]</value>
    Public ReadOnly Property NominalSlotPeripheryM(ByVal intDIndex As Int16) As Double
        Get
            Return 2 * (SlotWidthM(intDIndex) + SlotLengthM(intDIndex))
        End Get
    End Property

    ''' <summary> Gets the periphery lost because of the corner radiuses. </summary>
    ''' <value>[m]</value>
    Public ReadOnly Property LostSlotPeripheryM(ByVal intDIndex As Int16) As Double
        Get
            ' Each rounded corner replaces 2r of straight edge with a quarter arc of length
            ' pi*r/2. Over four corners that removes 2r(4 - pi). For r = 0.005 m the loss is about
            ' 0.0086 m.
            Return 2 * SlotCornerRadiusM(intDIndex) * (4 - _unitConverter.Pi)
        End Get
    End Property

    ''' <summary> Gets the refined periphery of a slot, taking into account the corner radiuses.</summary>
    ''' <value>[m]</value>
    Public ReadOnly Property RefinedSlotPeripheryM(ByVal intDIndex As Int16) As Double
        Get
            Return NominalSlotPeripheryM(intDIndex) - LostSlotPeripheryM(intDIndex)
        End Get
    End Property

    ''' <summary> Gets the nominal periphery of a slot, taking into account the
    ''' slot sizes.</summary>
    ''' <value>User Units</value>
    Public ReadOnly Property NominalSlotPeriphery(ByVal intDIndex As Int16) As Double
        Get
            Return NominalSlotPeripheryM(intDIndex) / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    ''' <summary> Gets the periphery lost because of the corner radiuses.</summary>
    ''' <value>User Units</value>
    Public ReadOnly Property LostSlotPeriphery(ByVal intDIndex As Int16) As Double
        Get
            Return LostSlotPeripheryM(intDIndex) / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    ''' <summary> Gets the refined periphery of a slot, taking into account the corner radiuses.</summary>
    ''' <value>User Units</value>
    Public ReadOnly Property RefinedSlotPeriphery(ByVal intDIndex As Int16) As Double
        Get
            Return RefinedSlotPeripheryM(intDIndex) / _unitConverter.SmallDimConversionFactor
        End Get
    End Property
    ''' <summary> Gets the Slot Hydr Dia in m.</summary>
    ''' <value>[m]</value>
    Public ReadOnly Property SlotHydrDiaM(ByVal intDIndex As Int16) As Double
        Get
            ' The flag is tested as a Boolean here, so any nonzero enum value takes this branch.
            ' Only split 0 supplies the area and count. With a count of 0 nothing is returned, so
            ' the property yields 0.
            If isTotalHoleAreaF(intDIndex) Then
                If intNumOfHolesOrSlots(intDIndex, 0) > 0 Then
                    Return _trayFunctions.CircleDiaCalc(WrapTotalHoleAreaM2(intDIndex, 0) / intNumOfHolesOrSlots(intDIndex, 0))
                End If
            Else
                ' This is the hydraulic diameter 4A/P. With nominal values for a 0.01 m by 0.05 m
                ' slot, A = 0.0005 m2 and P = 0.12 m, giving about 0.0167 m.
                Return 4 * RefinedSlotAreaM2(intDIndex) / RefinedSlotPeripheryM(intDIndex)
            End If
        End Get
    End Property
    ''' <summary> Gets the Slot Hydr Dia in In.</summary>
    ''' <value>[In]</value>
    Public ReadOnly Property SlotHydrDiaIn(ByVal intDIndex As Int16) As Double
        Get
            Return SlotHydrDiaM(intDIndex) / _unitConverter.MtoInCFac
        End Get
    End Property
    ''' <summary> Gets the Slot Hydr Dia in User's units.</summary>
    ''' <value>User's Units</value>
    Public ReadOnly Property SlotHydrDia(ByVal intDIndex As Int16) As Double
        Get
            Return SlotHydrDiaM(intDIndex) / _unitConverter.SmallDimConversionFactor
        End Get
    End Property
    ''' <summary> Gets the Max Rec Dia in User Units</summary>
    ''' <value>User Units</value>
    ''' <remarks>q) Pag. 8, point 13, PIP - Short version.</remarks>
    Public ReadOnly Property MaxRecDia(ByVal intDIndex As Int16, ByVal intSplitIndex As Int16) As Double
        Get
            ' MaxRecDiaIn is in inches. Multiplying by MtoInCFac turns it back into metres,
            ' because elsewhere inches = metres / MtoInCFac. Dividing by SmallDimConversionFactor
            ' then gives user units.
            Return MaxRecDiaIn(intDIndex, intSplitIndex) * _unitConverter.MtoInCFac / _unitConverter.SmallDimConversionFactor
        End Get
    End Property
    ''' <summary> Gets or Sets the Hole Elevation above Tray in m</summary>
    ''' <value>[m]</value>
    Public Property HoleElevationAboveTrayM(ByVal intDIndex As Int16) As Double
        Get
            Return _pipeRecords(intDIndex).WallWidth
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).WallWidth = Value
        End Set
    End Property
    ''' <summary> Gets the Hole Elevation above Tray in In</summary>
    ''' <value>[In]</value>
    Public ReadOnly Property HoleElevationAboveTrayIn(ByVal intDIndex As Int16) As Double
        Get
            Return HoleElevationAboveTrayM(intDIndex) / _unitConverter.MtoInCFac
        End Get
    End Property
    ''' <summary> Gets the Hole Elevation above Tray</summary>
    ''' <value>User Units</value>
    Public ReadOnly Property HoleElevationAboveTray(ByVal intDIndex As Int16) As Double
        Get
            ' Elevation uses HeightConversionFactor, not SmallDimConversionFactor, so its user
            ' unit can differ from the hole and slot dimensions.
            Return HoleElevationAboveTrayM(intDIndex) / _unitConverter.HeightConversionFactor
        End Get
    End Property
    ''' <summary> Gets the value Of Max Pressure Drop in User Int Pdrop Units</summary>
    ''' <value>[User Units]</value>
    Public ReadOnly Property MaxPressureDrop(ByVal intDIndex As Int16) As Double
        Get
            Return MaxPressureDropMmHg(intDIndex) / _unitConverter.IntPDropConversionFactor
        End Get
    End Property
    ''' <summary> For internal use only!</summary>
    ''' <value>Boolean</value>
    Public Property isMaxPressureDropF(ByVal intDIndex As Int16) As Boolean
        Get
            Return _pipeRecords(intDIndex).WallThicknessSet
        End Get
        Set(ByVal Value As Boolean)
            _pipeRecords(intDIndex).WallThicknessSet = Value
        End Set
    End Property
    ''' <summary> Gets the Max Pressure Drop in mm HG</summary>
    ''' <value>[mmHg]</value>
    Public ReadOnly Property MaxPressureDropMmHg(ByVal intDIndex As Int16) As Double
        Get
            ' The limit is held in mmHg. The user-unit and Psia properties divide this stored
            ' value by their own factors.
            Return _pipeRecords(intDIndex).WallThickness
        End Get
    End Property
    ''' <summary> Gets the max Pressure drop in Psia</summary>
    ''' <value>[Psia]</value>
    Public ReadOnly Property MaxPressureDropGivenPsia(ByVal intDIndex As Int16) As Double
        Get
            Return MaxPressureDropMmHg(intDIndex) / _unitConverter.mmHgtoPsiaCFac
        End Get
    End Property
    ''' <summary> Used to Set CalcMaxPressureDropPsia from Test Suite.</summary>
    ''' <value>[Psia]</value>
    Public WriteOnly Property CalcMaxPressureDropPsia(ByVal intDIndex As Int16) As Double
        Set(ByVal value As Double)
            ' This only writes WallSpacing. No property here reads it back.
            _pipeRecords(intDIndex).WallSpacing = value
        End Set
    End Property
    ''' <summary> Sets the Int Num Of Rows Set In Set Box in clsWrapper/NotWrapper.
    ''' </summary>
    Public Property intNumOfRowsSet(ByVal intDIndex As Int16) As Int16
        Get
            ' intNumOfRowsSet and intNumOfRows share WallCount, so a value set here is exactly
            ' what the read-only property returns.
            Return _pipeRecords(intDIndex).WallCount
        End Get
        Set(ByVal Value As Int16)
            _pipeRecords(intDIndex).WallCount = Value
        End Set
    End Property
    ''' <summary> Gets the Int Num Of Rows set in Get Box</summary>
    Public ReadOnly Property intNumOfRows(ByVal intDIndex As Int16) As Int16
        Get
            Return _pipeRecords(intDIndex).WallCount
        End Get
    End Property

    ''' <summary> Gets or Sets the number of drain holes at bottom of wrapper.</summary>
    Public Property intNumOfDrainHoles(ByVal intDIndex As Int16) As Int16
        Get
            ' Not-wrapper pipes always report 3 drain holes and ignore the stored count. The
            ' setter still writes WallRows, so that value shows again once the type is no longer
            ' STR_NOT_WRAPPER.
            If strFeedPipeType(intDIndex, False) = STR_NOT_WRAPPER Then
                Return 3
            Else
                Return _pipeRecords(intDIndex).WallRows
            End If
        End Get
        Set(ByVal Value As Int16)
            _pipeRecords(intDIndex).WallRows = Value
        End Set
    End Property
    ''' <summary> This is a Get Box only in frmFeedPipe.
    ''' It's typical Value Is 2.</summary>
    Public Property intNumOfVentHoles(ByVal intDIndex As Int16) As Int16
        Get
            Return _pipeRecords(intDIndex).WallColumns
        End Get
        Set(ByVal Value As Int16)
            _pipeRecords(intDIndex).WallColumns = Value
        End Set
    End Property
    ''' <summary> Sets the number of trough holes per trough in a wrapper.</summary>
    Public WriteOnly Property intNumOfTroughHolesSet(ByVal intDIndex As Int16, ByVal intSIndex As Int16) As Int16
        Set(ByVal Value As Int16)
            ' Trough holes go to LiftIndices and hood holes to RollIndices. intSIndex must be
            ' within the bounds of the matching array.
            _pipeRecords(intDIndex).LiftIndices(intSIndex) = Value
        End Set
    End Property
    ''' <summary> gets the number of holes in the wrapper hood, per trough.</summary>
    Public ReadOnly Property intNumOfHoodHoles(ByVal intDIndex As Int16, ByVal intSIndex As Int16) As Int16
        Get
            Return _pipeRecords(intDIndex).RollIndices(intSIndex)
        End Get
    End Property
    ''' <summary> sets the number of holes in the wrapper hood, per trough.</summary>
    Public WriteOnly Property intNumOfHoodHolesSet(ByVal intDIndex As Int16, ByVal intSIndex As Int16) As Int16
        Set(ByVal Value As Int16)
            _pipeRecords(intDIndex).RollIndices(intSIndex) = Value
        End Set
    End Property
    Public Property intPipeQuantity(ByVal intDIndex As Int16) As Int16
        Get
            Return _pipeRecords(intDIndex).SegmentCount
        End Get
        Set(ByVal Value As Int16)
            _pipeRecords(intDIndex).SegmentCount = Value
        End Set
    End Property
    ''' <summary> Contains the Wrapper basic Split Descriptions.</summary>
    ''' <value>String</value>
    Public Property strSplitDescription(ByVal intDIndex As Int16, ByVal intSplitIndex As Int16) As String
        Get
            Return _pipeRecords(intDIndex).HeaderNames(intSplitIndex)
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).HeaderNames(intSplitIndex) = Value
        End Set
    End Property
    ''' <summary> Contains the Target Pct of the total Flow
    ''' that goes to the Inlet Pipe/Wrapper Section A</summary>
    ''' <value>[fraction]</value>
    ''' <remarks>Ref IPS-E-PR-370 C° 5.2.3. #3.a. </remarks>
    Public Property TargetPctFlowToSectionA(ByVal intDIndex As Int16) As Double
        Get
            ' A stored share of 1/2 or more is returned as is. Anything below 1/2, including an
            ' unset 0, reads back as 1, so all flow goes to section A. For
            ' example, stored 0.6 gives A = 0.6 and B = 0.4, while stored 0.4 gives A = 1 and B =
            ' 0.
            If _pipeRecords(intDIndex).HeaderScale >= 1 / 2 Then
                Return _pipeRecords(intDIndex).HeaderScale
            Else
                Return 1
            End If
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).HeaderScale = Value
        End Set
    End Property
    ''' <summary> Gets the Target Pct of the total Flow that goes to the
    ''' Inlet Pipe/Wrapper Section A or B, depending on what split Section
    ''' is passed in.</summary>
    ''' <value>[fraction]</value>
    ''' <remarks>Ref IPS-E-PR-370 C° 5.2.3. #3.a. </remarks>
    Public ReadOnly Property TargetPctFlowToSection(ByVal intDIndex As Int16, ByVal intSplitIndex As Int16) As Double
        Get
            ' Only split index 3 selects section A. Every other index, including 0, returns the
            ' section B share.
            If intSplitIndex = 3 Then
                Return TargetPctFlowToSectionA(intDIndex)
            Else
                Return TargetPctFlowToSectionB(intDIndex)
            End If
        End Get
    End Property
    ''' <summary> Gets the Target Pct of the total Flow that goes to the
    ''' Inlet Pipe/Wrapper Section B</summary>
    ''' <value>[fraction]</value>
    ''' <remarks>Ref IPS-E-PR-370 C° 5.2.3. #3.a. </remarks>
    Public ReadOnly Property TargetPctFlowToSectionB(ByVal intDIndex As Int16) As Double
        Get
            ' B is the complement of A, so the two shares always add up to 1.
            Return 1 - TargetPctFlowToSectionA(intDIndex)
        End Get
    End Property
    ''' <summary> Sets the Pct Flow To Section A in SETBox</summary>
    ''' <value>[fraction]</value>
    Public WriteOnly Property PctFlowToSectionASet(ByVal intDIndex As Int16) As Double
        Set(ByVal value As Double)
            ' Values outside 1/2 to 1 inclusive are dropped silently and the previous share is
            ' kept. The plain TargetPctFlowToSectionA setter stores any value unchecked.
            If value >= 1 / 2 And value <= 1 Then
                _pipeRecords(intDIndex).HeaderScale = value
            End If
        End Set
    End Property

    ''' <summary> Sets the Actual Pct Flow To Section A.</summary>
    ''' <value>[Actual %]</value>
    Public WriteOnly Property ActualPctFlowToSectionA(ByVal IntDIndex As Int16) As Double
        Set(ByVal value As Double)
            ' This writes PeakHeight, which is separate from the PeakSpan value behind
            ' ActualPctFlowToSectionADesign. Setting one leaves the other unchanged.
            _pipeRecords(IntDIndex).PeakHeight = value
        End Set
    End Property
    ''' <summary> Gets the ActualPctFlowToSectionADesign.</summary>
    ''' <value>[Actual %]</value>
    Public Property ActualPctFlowToSectionADesign(ByVal intDIndex As Int16) As Double
        Get
            Return _pipeRecords(intDIndex).PeakSpan
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).PeakSpan = Value
        End Set
    End Property
#End Region


End Class
End Namespace
