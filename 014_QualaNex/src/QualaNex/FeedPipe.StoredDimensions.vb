Option Strict Off
Option Explicit On

Namespace QualaNex
Partial Public Class FeedPipe

#Region " Designs "
    ''' <summary>
    ''' Opens the next design slot: it gets its buffers and blank values and takes strName.
    ''' intTotalDesigns then points at it, so SaveDesign copies the working design there.
    ''' </summary>
    Private Sub InitFeedPipeDesign(ByVal strName As String)
        ' The counter is advanced before it is used, so each call fills the slot after the last
        ' opened one. Buffers are allocated before DeleteDesign blanks the slot, and the name is
        ' written last, so it survives whatever DeleteDesign resets.
        _pendingIndex = _pendingIndex + 1
        _pipeRecords(_pendingIndex).AllocateBuffers()
        DeleteDesign(_pendingIndex)
        _pipeRecords(_pendingIndex).BranchLabel = strName
    End Sub
#End Region

#Region " Stored dimensions (m) "
    ''' <summary> An entered diameter (isHeaderDiaF) or the inner diameter of the schedule and nominal size. </summary>
    Public Property HeaderDiaM(ByVal intDIndex As Short) As Double
        Get
            ' An entered diameter is kept in metres in LevelOffset and returned as is. The
            ' fallback looks up an inner diameter in inches and multiplies by MtoInCFac, the same
            ' factor HeaderDiaIn divides by. strHeaderSchedule only returns its marker when
            ' isHeaderDiaF is set, and that case returns above, so the lookup only sees "", an
            ' entered label or "+Unknown+".
            If isHeaderDiaF(intDIndex) Then Return _pipeRecords(intDIndex).LevelOffset
            Return DefaultPipeInnerDiaIn(strHeaderSchedule(intDIndex), HeaderNominalDiaIn(intDIndex)) * _unitConverter.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            ' The setter writes LevelOffset without touching isHeaderDiaF, so a stored value only
            ' shows once that flag is set.
            _pipeRecords(intDIndex).LevelOffset = Value
        End Set
    End Property

    Public Property TPipeDiaM(ByVal intDIndex As Short) As Double
        Get
            ' This follows the same pattern with SumpWidth. The fallback schedule may be the
            ' header's, so with no T-pipe label the header schedule and the T-pipe's own nominal
            ' size decide the inner diameter.
            If isTPipeDiaF(intDIndex) Then Return _pipeRecords(intDIndex).SumpWidth
            Return DefaultPipeInnerDiaIn(strTPipeSchedule(intDIndex), TPipeNominalDiaIn(intDIndex)) * _unitConverter.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            ' Only SumpWidth changes here; isTPipeDiaF decides whether the getter uses it.
            _pipeRecords(intDIndex).SumpWidth = Value
        End Set
    End Property

    ''' <summary> An entered label, else the header's schedule; blank without a nominal size. </summary>
    Public ReadOnly Property strTPipeSchedule(ByVal intDIndex As Short) As String
        Get
            ' A zero nominal size hides even an entered label. Without a label the header schedule
            ' is inherited, including the header's marker string when the header diameter was
            ' entered.
            If TPipeNominalDiaIn(intDIndex) = 0.0# Then Return ""
            If isTPipeScheduleF(intDIndex) Then Return _pipeRecords(intDIndex).SumpLabel
            Return strHeaderSchedule(intDIndex)
        End Get
    End Property

    Public Property DowntubesDiaM(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' An entered width is used per split from PeakWidths. Otherwise the schedule comes
            ' from strDowntubesSchedule. For example, split 2 with no label of its own takes split
            ' 0's label, but it is paired with split 2's own nominal size.
            If isDowntubesDiaF(intDIndex, intSplitIndex) Then Return _pipeRecords(intDIndex).PeakWidths(intSplitIndex)
            Return DefaultPipeInnerDiaIn(strDowntubesSchedule(intDIndex, intSplitIndex), DowntubesNominalDiaIn(intDIndex, intSplitIndex)) * _unitConverter.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            ' This writes the raw width; isDowntubesDiaF is a separate flag.
            _pipeRecords(intDIndex).PeakWidths(intSplitIndex) = Value
        End Set
    End Property

    Public Property NozzleProjM(ByVal intDIndex As Short) As Double
        Get
            ' The projection has no computed default. isNozzleProjF (ZoneDepthSet) is not
            ' consulted, so this returns ZoneDepth whether or not it was entered.
            Return _pipeRecords(intDIndex).ZoneDepth
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).ZoneDepth = Value
        End Set
    End Property

    Public Property ElbowDistanceOffCLM(ByVal intDIndex As Short) As Double
        Get
            ' This is a plain stored distance in TroughRadius, in metres, with no flag or
            ' fallback.
            Return _pipeRecords(intDIndex).TroughRadius
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).TroughRadius = Value
        End Set
    End Property

    Public Property TPipeLateralDistanceOffCLM(ByVal intDIndex As Short) As Double
        Get
            ' This is a plain stored distance in TroughLength, in metres.
            Return _pipeRecords(intDIndex).TroughLength
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).TroughLength = Value
        End Set
    End Property

    Public Property NozzleCLToPipeBtmM(ByVal intDIndex As Short) As Double
        Get
            ' This returns the raw TroughBottom value regardless of isNozzleCLToPipeBtmF.
            ' FinalNozzleCLToPipeBtmM is the property that applies the flag.
            Return _pipeRecords(intDIndex).TroughBottom
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).TroughBottom = Value
        End Set
    End Property

    ''' <summary> The entered distance, else the least the fittings allow. </summary>
    Public ReadOnly Property FinalNozzleCLToPipeBtmM(ByVal intDIndex As Short) As Double
        Get
            ' The minimum comes in inches and is turned into metres with MtoInCFac. For example, 6
            ' in at 0.0254 m per inch gives 0.1524 m.
            If isNozzleCLToPipeBtmF(intDIndex) Then Return NozzleCLToPipeBtmM(intDIndex)
            Return MinDistNozzleToPipeBtmIn(intDIndex) * _unitConverter.MtoInCFac
        End Get
    End Property

    Public Property DistShellToPipeEndM(ByVal intDIndex As Short) As Double
        Get
            ' TroughTop is also read by isAlwaysLateralBlocked, where zero or less means the pipe
            ' reaches the shell.
            Return _pipeRecords(intDIndex).TroughTop
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).TroughTop = Value
        End Set
    End Property

    Public Property SlotLengthM(ByVal intDIndex As Short) As Double
        Get
            ' The slot length lives in PipeRadius, the same field SlotWidthM divides by when it
            ' derives a width and that RadiusSizeMaxM halves. Changing it moves both.
            Return _pipeRecords(intDIndex).PipeRadius
        End Get
        Set(ByVal Value As Double)
            ' Writing the length can turn on the derived-width branch of SlotWidthM, which needs
            ' PipeRadius above agy(492).
            _pipeRecords(intDIndex).PipeRadius = Value
        End Set
    End Property

    Public Property HPipeLateralOffsetFromNozzleCLM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            ' Per-split offset, indexed into SegmentOffsets by intSIndex.
            Return _pipeRecords(intDIndex).SegmentOffsets(intSIndex)
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).SegmentOffsets(intSIndex) = Value
        End Set
    End Property

    Public Property PipeWallThkM(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' Wall thickness per split in SegmentRadii. isPipeWallthkF, not this value, is what
            ' strLateralSchedule checks.
            Return _pipeRecords(intDIndex).SegmentRadii(intSplitIndex)
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).SegmentRadii(intSplitIndex) = Value
        End Set
    End Property

    Public Property OrificeThkM(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' Orifice thickness per split, stored in TwistOffsets.
            Return _pipeRecords(intDIndex).TwistOffsets(intSplitIndex)
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).TwistOffsets(intSplitIndex) = Value
        End Set
    End Property

    Public Property LateralLengthM(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' Lateral length per split, stored in PeakOffsets.
            Return _pipeRecords(intDIndex).PeakOffsets(intSplitIndex)
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).PeakOffsets(intSplitIndex) = Value
        End Set
    End Property

    Public Property PipeToBaffleClearanceM(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' Baffle clearance per split, stored in ValveSizes.
            Return _pipeRecords(intDIndex).ValveSizes(intSplitIndex)
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).ValveSizes(intSplitIndex) = Value
        End Set
    End Property

    ''' <summary> The pipe at a restriction is the lateral of that split. </summary>
    Public ReadOnly Property PipeIDAtRestrictionM(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' No separate restriction size is kept, so any change to LateralDiaM changes this too.
            Return LateralDiaM(intDIndex, intSplitIndex)
        End Get
    End Property
#End Region

#Region " Setters and flags kept under other names "
    Public WriteOnly Property LateralNominalDiaInSet(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Set(ByVal Value As Double)
            ' This is write-only and goes straight into LiftRadii for the split, with no flag
            ' change.
            _pipeRecords(intDIndex).LiftRadii(intSplitIndex) = Value
        End Set
    End Property

    Public WriteOnly Property DowntubesNominalDiaInSet(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Set(ByVal Value As Double)
            ' This is write-only into PeakHeights for the split.
            _pipeRecords(intDIndex).PeakHeights(intSplitIndex) = Value
        End Set
    End Property

    Public WriteOnly Property isDowntubesSet(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Set(ByVal Value As Boolean)
            ' This is write-only into LiftFlags for the split.
            _pipeRecords(intDIndex).LiftFlags(intSplitIndex) = Value
        End Set
    End Property

    Public ReadOnly Property isSlots(ByVal intDIndex As Short) As Boolean
        Get
            ' WallMirrored is the slot-versus-hole switch that WrapTotalHoleAreaM2 branches on
            ' after its trough check.
            Return _pipeRecords(intDIndex).WallMirrored
        End Get
    End Property

    Public ReadOnly Property isSplashBaffle(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            ' This is read-only per split from PeakPrimed.
            Return _pipeRecords(intDIndex).PeakPrimed(intSplitIndex)
        End Get
    End Property

    Public ReadOnly Property strLateralLocation(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As String
        Get
            ' strLocationOfLateralDia reads only the first five characters of this note.
            Return _pipeRecords(intDIndex).PeakNotes(intSplitIndex)
        End Get
    End Property

    ''' <summary> A pipe that runs up to the shell has its lateral end closed by the shell. </summary>
    Public ReadOnly Property isAlwaysLateralBlocked(ByVal intDIndex As Short) As Boolean
        Get
            ' VB's And evaluates both sides. The result is True only when the distance was entered
            ' and is zero or negative. For example, an entered 0 m gives True, while an unentered
            ' distance gives False whatever is stored.
            Return isDistShellToPipeEndF(intDIndex) And DistShellToPipeEndM(intDIndex) <= 0
        End Get
    End Property

    ''' <summary> A threaded lateral has no flanges. </summary>
    Public ReadOnly Property isFlangeInfoRelevant(ByVal intDIndex As Short) As Boolean
        Get
            ' Only split 0's threading is checked, and the answer is applied to the whole design.
            Return Not isThreaded(intDIndex, 0)
        End Get
    End Property

    ''' <summary> 45 degree bends for an angled direction, else 90 degree bends. </summary>
    Public ReadOnly Property LateralAngle(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' The split index is ignored, so every split of a design gets the same angle.
            If isDirectionAngled(intDIndex) Then Return 45
            Return 90
        End Get
    End Property
#End Region

#Region " Closest nominal sizes "
    Public ReadOnly Property NozzleClosestNominalDiaIn(ByVal intDIndex As Short) As Double
        Get
            ' Or evaluates both sides. With an entered diameter, or no stored nominal size, the
            ' actual inch diameter is snapped. For example, 4.026 in becomes 4.
            If isNozzleDiaF(intDIndex) Or NozzleNominalDiaIn(intDIndex) = 0.0# Then Return ClosestNominalDiaIn(NozzleDiaIn(intDIndex))
            Return NozzleNominalDiaIn(intDIndex)
        End Get
    End Property

    Public ReadOnly Property HeaderClosestNominalDiaIn(ByVal intDIndex As Short) As Double
        Get
            ' This is the same rule for the header, snapping HeaderDiaIn when the diameter was
            ' entered or the nominal size is zero.
            If isHeaderDiaF(intDIndex) Or HeaderNominalDiaIn(intDIndex) = 0.0# Then Return ClosestNominalDiaIn(HeaderDiaIn(intDIndex))
            Return HeaderNominalDiaIn(intDIndex)
        End Get
    End Property

    Public ReadOnly Property LateralClosestNominalDiaIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' This is the same rule per lateral split.
            If isLateralDiaF(intDIndex, intSplitIndex) Or LateralNominalDiaIn(intDIndex, intSplitIndex) = 0.0# Then Return ClosestNominalDiaIn(LateralDiaIn(intDIndex, intSplitIndex))
            Return LateralNominalDiaIn(intDIndex, intSplitIndex)
        End Get
    End Property

    ''' <summary> The standard nominal pipe size nearest to a diameter in inches. </summary>
    Public Function ClosestNominalDiaIn(ByVal dblDiaIn As Double) As Double
        ' The sizes are ascending from 0.5 to 36 in. Inputs below 0.5, including zero, give 0.5,
        ' and inputs above 36 give 36.
        Dim dblSizes() As Double = {0.5, 0.75, 1, 1.25, 1.5, 2, 2.5, 3, 3.5, 4, 5, 6, 8, 10, 12, 14, 16, 18, 20, 22, 24, 26, 28, 30, 32, 36}
        Dim dblBest As Double = dblSizes(0)
        For Each dblSize As Double In dblSizes
            ' The strict < keeps the earlier, smaller size on a tie. For example, 2.25 in is 0.25
            ' from both 2 and 2.5, so 2 is returned.
            If Math.Abs(dblSize - dblDiaIn) < Math.Abs(dblBest - dblDiaIn) Then dblBest = dblSize
        Next
        Return dblBest
    End Function
#End Region

#Region " Pipe catalogue (inches) "
    ''' <summary> Outside diameter of a nominal size (from 14 in on it equals the nominal size). </summary>
    Public Function PipeODIn(ByVal dblNominalDiaIn As Double) As Double
        ' Select Case needs an exact Double match. Any size not listed, such as 14 or an off-table
        ' 2.25, falls through and comes back unchanged.
        Select Case dblNominalDiaIn
            Case 0.5 : Return 0.84
            Case 0.75 : Return 1.05
            Case 1 : Return 1.315
            Case 1.25 : Return 1.66
            Case 1.5 : Return 1.9
            Case 2 : Return 2.375
            Case 2.5 : Return 2.875
            Case 3 : Return 3.5
            Case 3.5 : Return 4.0
            Case 4 : Return 4.5
            Case 5 : Return 5.563
            Case 6 : Return 6.625
            Case 8 : Return 8.625
            Case 10 : Return 10.75
            Case 12 : Return 12.75
        End Select
        Return dblNominalDiaIn
    End Function

    ''' <summary> Thickness of a class 150 flange; larger sizes take the 24 in value. </summary>
    Public Function FlangeThkIn(ByVal dblNominalDiaIn As Double) As Double
        ' Both arrays must stay the same length and in matching order, because CatalogValue pairs
        ' them by position.
        Dim dblSizes() As Double = {0.5, 0.75, 1, 1.25, 1.5, 2, 2.5, 3, 3.5, 4, 5, 6, 8, 10, 12, 14, 16, 18, 20, 24}
        Dim dblThk() As Double = {0.44, 0.5, 0.56, 0.62, 0.69, 0.75, 0.88, 0.94, 0.94, 0.94, 0.94, 1.0, 1.12, 1.19, 1.25, 1.38, 1.44, 1.56, 1.69, 1.88}
        ' The size is rounded up to the next table entry. For example, 2.25 in reads the 2.5 in
        ' row and gives 0.88. Anything above 24 gives 1.88.
        Return CatalogValue(dblSizes, dblThk, dblNominalDiaIn)
    End Function

    ''' <summary> Centre-to-end dimension of a straight butt-weld tee. </summary>
    Public Function StdTeeBranchDimensionIn(ByVal dblNominalDiaIn As Double) As Double
        Dim dblSizes() As Double = {0.5, 0.75, 1, 1.25, 1.5, 2, 2.5, 3, 3.5, 4, 5, 6, 8, 10, 12, 14, 16, 18, 20, 24}
        Dim dblDim() As Double = {1.0, 1.125, 1.5, 1.875, 2.25, 2.5, 3.0, 3.375, 3.75, 4.125, 4.875, 5.625, 7.0, 8.5, 10.0, 11.0, 12.0, 13.5, 15.0, 17.0}
        ' This also rounds up. For example, 7 in reads the 8 in row and gives 7.0.
        Return CatalogValue(dblSizes, dblDim, dblNominalDiaIn)
    End Function

    ''' <summary> End-to-end length of a concentric reducer whose large end is dblDiaIn. </summary>
    Public Function FittingLengthIn(ByVal dblDiaIn As Double) As Double
        Dim dblSizes() As Double = {0.75, 1, 1.25, 1.5, 2, 2.5, 3, 3.5, 4, 5, 6, 8, 10, 12, 14, 16, 18, 20, 24}
        Dim dblLgt() As Double = {1.5, 2, 2, 2.5, 3, 3.5, 3.5, 4, 4, 5, 5.5, 6, 7, 8, 13, 14, 15, 20, 20}
        ' The diameter is first snapped to the nearest nominal size and then rounded up in this
        ' table. A 0.5 in size has no row of its own, so it takes the 0.75 row and gives 1.5.
        Return CatalogValue(dblSizes, dblLgt, ClosestNominalDiaIn(dblDiaIn))
    End Function

    ''' <summary> The table value of the first size at or above dblSize, else the last one. </summary>
    Private Function CatalogValue(ByVal dblSizes() As Double, ByVal dblValues() As Double, ByVal dblSize As Double) As Double
        ' This is a linear scan that relies on dblSizes being ascending. The loop runs over
        ' dblSizes, so dblValues must be at least as long.
        For i As Integer = 0 To UBound(dblSizes)
            If dblSize <= dblSizes(i) Then Return dblValues(i)
        Next
        ' Sizes above the last entry take the last value rather than failing.
        Return dblValues(UBound(dblValues))
    End Function

    ''' <summary> Bend radius at the first lateral: one (short) or one and a half (long) nominal diameters. </summary>
    Public ReadOnly Property ElbowRadiusIn(ByVal intDIndex As Short) As Double
        Get
            ' A short radius is one nominal diameter and a long radius is 1.5. For example, a 6 in
            ' lateral gives 6 or 9 in. Only split 0 is used.
            If isElbowRadiusShort(intDIndex) Then Return LateralClosestNominalDiaIn(intDIndex, 0)
            Return 1.5 * LateralClosestNominalDiaIn(intDIndex, 0)
        End Get
    End Property

    Public ReadOnly Property LateralPipeODIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' Because PipeODIn passes unlisted sizes through, laterals of 14 in and up report
            ' their nominal size as the outside diameter.
            Return PipeODIn(LateralClosestNominalDiaIn(intDIndex, intSplitIndex))
        End Get
    End Property

    ''' <summary> Outside diameter of the pipe the lateral branches from. </summary>
    Public ReadOnly Property LinkedPipeOD1In(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            ' False is passed as the second index and, with Option Strict Off, becomes 0. Types
            ' other than the two branch types fall back to the nozzle's outside diameter.
            Select Case strFeedPipeType(intDIndex, False)
                Case cFPT_PIPEBRANCHFROMHEADER
                    Return PipeODIn(HeaderClosestNominalDiaIn(intDIndex))
                Case cFPT_PIPEBRANCHFROMTEEPIPE
                    Return TPipeODIn(intDIndex)
                Case Else
                    Return PipeODIn(NozzleClosestNominalDiaIn(intDIndex))
            End Select
        End Get
    End Property

    Public ReadOnly Property MaxPipeODLimitIn(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            ' The pipe limit is simply the lateral's own outside diameter for that split.
            Return LateralPipeODIn(intDIndex, intSIndex)
        End Get
    End Property

    Public ReadOnly Property MaxFlangeODLimitIn(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            ' The flange limit is simply the lateral's flange outside diameter.
            Return LateralFlangeODIn(intDIndex, intSIndex)
        End Get
    End Property

    ''' <summary> Room on each side between the lateral and the trough walls. </summary>
    Public ReadOnly Property PipeToTroughWallClearanceIn(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            ' The trough width is converted from metres to inches, the outside diameter is
            ' subtracted, and the rest is halved. For example, 0.2032 m gives 8 in, and 8 - 6.625
            ' = 1.375, so 0.6875 in per side. A pipe wider than the trough gives a negative
            ' result.
            Return (TroughWidthM(intDIndex, intSIndex) / _unitConverter.MtoInCFac - LateralPipeODIn(intDIndex, intSIndex)) / 2
        End Get
    End Property

    ''' <summary> The hole diameter at which the holes of a split together match the lateral's area. </summary>
    Public ReadOnly Property MaxRecDiaIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' Equal total area means n * d^2 = D^2, so d = D / sqrt(n). For example, a 4 in
            ' lateral with 16 holes gives 1 in. A zero count skips the division and returns the
            ' lateral diameter.
            If intNumOfHolesOrSlots(intDIndex, intSplitIndex) > 0 Then Return LateralDiaIn(intDIndex, intSplitIndex) / Math.Sqrt(intNumOfHolesOrSlots(intDIndex, intSplitIndex))
            Return LateralDiaIn(intDIndex, intSplitIndex)
        End Get
    End Property
#End Region

#Region " Slot corners "
    ''' <summary> Area four corner radii take from a rectangular slot. </summary>
    Public ReadOnly Property LostSlotAreaM2(ByVal intDIndex As Short) As Double
        Get
            ' Each corner loses a square r^2 minus a quarter circle Pi*r^2/4, and four corners
            ' give (4 - Pi) * r^2. For example, r = 0.005 m gives about 2.146e-5 m2. SlotWidthM
            ' subtracts this area.
            Return (4 - _unitConverter.Pi) * SlotCornerRadiusM(intDIndex) ^ 2
        End Get
    End Property

    ''' <summary> A corner radius cannot exceed half the stored width or length of the slot. </summary>
    Public ReadOnly Property RadiusSizeMaxM(ByVal intDIndex As Short) As Double
        Get
            ' The raw PipeOffset is read rather than SlotWidthM. SlotWidthM reaches this property
            ' through LostSlotAreaM2 and SlotCornerRadiusM, so calling it here would loop. For
            ' example, 0.02 m and 0.05 m give 0.01 m.
            Return Math.Min(_pipeRecords(intDIndex).PipeOffset, SlotLengthM(intDIndex)) / 2
        End Get
    End Property

    ''' <summary> Without an entered radius the corners are square. </summary>
    Public ReadOnly Property RadiusSizeDefaultM(ByVal intDIndex As Short) As Double
        Get
            ' A zero radius makes LostSlotAreaM2 zero, so derived slot widths use the full area.
            Return 0
        End Get
    End Property
#End Region

#Region " Diameter changes "
    Public ReadOnly Property isNozzleAndHeaderDiaEqual(ByVal intDIndex As Short) As Boolean
        Get
            ' This is an exact Double comparison in metres. Diameters that reach the same value by
            ' different unit paths may still differ slightly and count as a change.
            Return NozzleDiaM(intDIndex) = HeaderDiaM(intDIndex)
        End Get
    End Property

    Public ReadOnly Property isNozzleAndLateralDiaEqual(ByVal intDIndex As Short) As Boolean
        Get
            Return NozzleDiaM(intDIndex) = LateralDiaM(intDIndex, 0)
        End Get
    End Property

    Public ReadOnly Property isHeaderAndTPipeDiaEqual(ByVal intDIndex As Short) As Boolean
        Get
            Return HeaderDiaM(intDIndex) = TPipeDiaM(intDIndex)
        End Get
    End Property

    Public ReadOnly Property isHeaderAndLateralDiaEqual(ByVal intDIndex As Short) As Boolean
        Get
            ' HEADER is used as the split index into the lateral arrays.
            Return HeaderDiaM(intDIndex) = LateralDiaM(intDIndex, HEADER)
        End Get
    End Property

    Public ReadOnly Property isTPipeAndLateralDiaEqual(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            Return TPipeDiaM(intDIndex) = LateralDiaM(intDIndex, intSplitIndex)
        End Get
    End Property

    ''' <summary> A diameter change takes a reducer where a standard reducer exists for the two sizes. </summary>
    Public ReadOnly Property isNozzleToLateralReducer(ByVal intDIndex As Short) As Boolean
        Get
            ' And is not short-circuiting, so isReducerAvailable runs even when the diameters
            ' match. A reducer is reported only when the diameters differ and the nominal pair has
            ' one.
            Return Not isNozzleAndLateralDiaEqual(intDIndex) And isReducerAvailable(NozzleClosestNominalDiaIn(intDIndex), LateralClosestNominalDiaIn(intDIndex, 0))
        End Get
    End Property

    Public ReadOnly Property isNozzleToHeaderReducer(ByVal intDIndex As Short) As Boolean
        Get
            Return Not isNozzleAndHeaderDiaEqual(intDIndex) And isReducerAvailable(NozzleClosestNominalDiaIn(intDIndex), HeaderClosestNominalDiaIn(intDIndex))
        End Get
    End Property

    Public ReadOnly Property isHeaderToTPipeReducer(ByVal intDIndex As Short) As Boolean
        Get
            Return Not isHeaderAndTPipeDiaEqual(intDIndex) And isReducerAvailable(HeaderClosestNominalDiaIn(intDIndex), TPipeClosestNominalDiaIn(intDIndex))
        End Get
    End Property

    Public ReadOnly Property isHeaderToLateralReducer(ByVal intDIndex As Short) As Boolean
        Get
            Return Not isHeaderAndLateralDiaEqual(intDIndex) And isReducerAvailable(HeaderClosestNominalDiaIn(intDIndex), LateralClosestNominalDiaIn(intDIndex, HEADER))
        End Get
    End Property

    Public ReadOnly Property isTPipeToLateralReducer(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            Return Not isTPipeAndLateralDiaEqual(intDIndex, intSplitIndex) And isReducerAvailable(TPipeClosestNominalDiaIn(intDIndex), LateralClosestNominalDiaIn(intDIndex, intSplitIndex))
        End Get
    End Property

    ''' <summary> Where the header-to-lateral change is made, read as strLocationOfHeaderToTPipeDia reads it. </summary>
    Public ReadOnly Property strLocationOfHeaderToLateralDia(ByVal intDIndex As Short) As String
        Get
            ' This shares strLocationOfLateralDia with the T-pipe case, using the HEADER split.
            Return strLocationOfLateralDia(intDIndex, HEADER)
        End Get
    End Property

    Public ReadOnly Property strLocationOfTPipeToLateralDia(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As String
        Get
            Return strLocationOfLateralDia(intDIndex, intSplitIndex)
        End Get
    End Property

    Private Function strLocationOfLateralDia(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As String
        ' Left returns the whole string when it is shorter than the count. The "Directly"
        ' transition wins over any "Below" location because it is checked first.
        If Left(strTransitionMethodToLateral(intDIndex, intSplitIndex), 8) = "Directly" Then Return "Header"
        If Left(strLateralLocation(intDIndex, intSplitIndex), 5) = "Below" Then Return "Below"
        Return "Pipe"
    End Function

    ''' <summary> Included angle of the nozzle-to-lateral reducer, 180 for an abrupt step. </summary>
    Public ReadOnly Property NozzleToLateralEnlargementAngle(ByVal intDIndex As Short) As Double
        Get
            ' The angle is twice the arctangent of half the inner-diameter difference over the
            ' reducer length, converted to degrees. For example, a 2 in difference over 4 in gives
            ' 2 * atan(0.25), about 28.1 degrees.
            If isNozzleToLateralReducer(intDIndex) Then
                Return 2 * Math.Atan(0.5 * ReducerInnerDiaDiffIn(NozzleClosestNominalDiaIn(intDIndex), LateralClosestNominalDiaIn(intDIndex, 0), _
                    strNozzleSchedule(intDIndex), strLateralSchedule(intDIndex, 0)) / NozzleToLateralReducerLgtIn(intDIndex)) * 180 / _unitConverter.Pi
            End If
            ' Without a reducer the change is treated as an abrupt step, so the angle is 180.
            Return 180
        End Get
    End Property

    Public ReadOnly Property NozzleToHeaderEnlargementAngle(ByVal intDIndex As Short) As Double
        Get
            ' This is the same formula for the nozzle-to-header change, using the header's
            ' schedule and reducer length.
            If isNozzleToHeaderReducer(intDIndex) Then
                Return 2 * Math.Atan(0.5 * ReducerInnerDiaDiffIn(NozzleClosestNominalDiaIn(intDIndex), HeaderClosestNominalDiaIn(intDIndex), _
                    strNozzleSchedule(intDIndex), strHeaderSchedule(intDIndex)) / NozzleToHeaderReducerLgtIn(intDIndex)) * 180 / _unitConverter.Pi
            End If
            Return 180
        End Get
    End Property
#End Region

End Class
End Namespace
