' Keeps an array of pipe design records and exposes the diameter fields of each one as indexed
' properties. Each record is selected by intDIndex. DeleteDesign resets one record to default
' values, which also resets the "F" flags the diameter getters consult. Each nominal-diameter
' getter returns its own stored value only when its flag is set. Otherwise it falls back along a
' chain: T-pipe to header, header to nozzle, and laterals to the T-pipe, header or nozzle value
' depending on split and feed pipe type. The downtube getter can also copy a flag while it reads.
Imports App

Namespace QualaNex
Partial Public Class FeedPipe

    ''' <summary>
    ''' One record per design, indexed by intDIndex in every member here; an index outside the
    ''' array's bounds raises IndexOutOfRangeException before any fallback logic runs.
    ''' </summary>
    Private _pipeRecords() As PipeRecord
    Private _pendingIndex As Short

#Region "  MDDS Entry Properties  "

    ''' <summary>
    ''' Reads and writes the GasketNotes entry intIndex of design intDIndex; only the setter trims,
    ''' so values stored by other code come back untrimmed.
    ''' </summary>
    Public Property MDDSRevisionDescription(ByVal intDIndex As Short, ByVal intIndex As Short) As String
        Get
            Return _pipeRecords(intDIndex).GasketNotes(intIndex)
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).GasketNotes(intIndex) = Trim(Value)
        End Set
    End Property

    ''' <summary>
    ''' Resets one design record field by field to values drawn from ConstantLookup and StringTable,
    ''' leaving its slot in _pipeRecords allocated. Diameter values and their "Set"/flag booleans
    ''' are reset together, so afterwards the getters below follow whatever fallback path those
    ''' defaults select.
    ''' </summary>
    Public Sub DeleteDesign(ByVal intDIndex As Short)

        Dim intIndex As Short

        With _pipeRecords(intDIndex)
            .BranchLabel = StringTable.agu(28643)
            .ZoneGap = ConstantLookup.agy(492)
            ' Booleans are built by comparing a lookup number with zero, so each flag's default
            ' depends only on the value ConstantLookup.agu returns for that argument.
            .ZoneGapSet = ConstantLookup.agu(2) <> 0
            .GapNorthSet = ConstantLookup.agu(2) <> 0
            .ZoneDepthSet = ConstantLookup.agu(2) <> 0
            .ZoneLabel = ""
            .ZoneLabelSet = ConstantLookup.agu(2) <> 0
            .LevelHeight = ConstantLookup.agy(492)
            .LevelHeightSet = ConstantLookup.agu(2) <> 0
            .LevelOffsetSet = ConstantLookup.agu(2) <> 0
            .LevelLabel = ""
            .LevelLabelSet = ConstantLookup.agu(2) <> 0
            .SumpDepth = ConstantLookup.agy(492)
            .SumpDepthSet = ConstantLookup.agu(2) <> 0
            .SumpWidthSet = ConstantLookup.agu(2) <> 0
            .SumpLabel = ""
            .SumpLabelSet = ConstantLookup.agu(2) <> 0
            .TroughRadiusSet = ConstantLookup.agu(2) <> 0
            .TroughLengthSet = ConstantLookup.agu(2) <> 0
            .TroughBottomSet = ConstantLookup.agu(2) <> 0
            .TroughTopSet = ConstantLookup.agu(2) <> 0
            .TroughNote = ""
            .PipeOffset = ConstantLookup.agy(492)
            .PipeRadius = ConstantLookup.agy(492)
            .PipeDepthSet = ConstantLookup.agu(2) <> 0
            .TroughFlag = ConstantLookup.agu(2) <> 0
            .WallWidth = ConstantLookup.agy(492)
            .PipeLift = ConstantLookup.agy(492)
            .PipeDrop = ConstantLookup.agy(492)
            ' CShort throws OverflowException if the looked-up value falls outside the Short
            ' range.
            .WallCount = CShort(ConstantLookup.agu(3))
            .WallRows = CShort(ConstantLookup.agu(2))
            .WallColumns = CShort(ConstantLookup.agu(2))
            .SegmentCount = CShort(ConstantLookup.agu(3))
            .WallThickness = ConstantLookup.agy(492)
            .WallThicknessSet = ConstantLookup.agu(2) <> 0
            .WallSpacingSet = ConstantLookup.agu(2) <> 0
            .WallEnabled = ConstantLookup.agu(2) <> 0
            .WallVisible = ConstantLookup.agu(2) <> 0
            .WallChecked = ConstantLookup.agu(2) <> 0
            .WallLocked = ConstantLookup.agu(2) <> 0
            .PipeEnabled = ConstantLookup.agu(2) <> 0
            .PipeVisible = ConstantLookup.agu(2) <> 0
            .PipeLocked = ConstantLookup.agu(2) <> 0
            .PipeChecked = ConstantLookup.agu(2) <> 0
            .PipePrimed = ConstantLookup.agu(2) <> 0
            ' Unlike the neighbouring flags, this one is derived from agu(3) rather than agu(2),
            ' so its default can differ from theirs.
            .PipeFlipped = ConstantLookup.agu(3) <> 0
            .WallPrimed = ConstantLookup.agu(2) <> 0
            .WallSealed = ConstantLookup.agu(2) <> 0
            .WallCapped = ConstantLookup.agu(2) <> 0
            .WallLinked = ConstantLookup.agu(2) <> 0
            .WallMirrored = ConstantLookup.agu(2) <> 0
            .PipeTwistSet = ConstantLookup.agu(2) <> 0
            .SpacerTag = ""
            .ElbowTag = ""
            .SpacerFlag = ConstantLookup.agu(2) <> 0
            .ClampFlag = ConstantLookup.agu(2) <> 0
            .TeeTag = ""
            .ValveTag = ""
            .FittingTag = ""
            .ReducerTag = ""
            .ThreadTag = StringTable.agu(28639)
            .ThreadNote = ""
            .HeaderLabel = ""
            .HeaderNote = ""
            .HeaderGrade = ""
            .HeaderFinish = ""
            .HeaderMaterial = ""
            .HeaderSpec = ""
            .HeaderRating = ""
            .HeaderCode = ""
            .SleeveTag = ""
            .CapTag = ""
            .PlugTag = ""
            .LinerTag = ""
            .ShimTag = ""
            .SealTag = ""
            .FlangeTag = ""
            .UnionTag = ""
            .BushingTag = ""
            .NippleTag = ""
            .GasketTag = ""
            .BoltTag = ""
            .NutTag = ""
            .WasherTag = ""
            .SupportTag = ""
            .HangerTag = ""
            .ClampTag = ""
            .SwageTag = ""
            .CouplingTag = ""
            .SegmentLength = ConstantLookup.agy(492)
            .SegmentWidth = ConstantLookup.agy(492)
            .HeaderSpan = ConstantLookup.agy(492)
            .HeaderPressure = ConstantLookup.agy(492)
            .HeaderTemp = ConstantLookup.agy(492)
            .HeaderFlow = ConstantLookup.agy(492)
            .HeaderVelocity = ConstantLookup.agy(492)
            .HeaderWeight = ConstantLookup.agy(492)
            ' HeaderRadius is the only numeric field here reset from agy(1658) instead of
            ' agy(492).
            .HeaderRadius = ConstantLookup.agy(1658)
            .HeaderScale = ConstantLookup.agy(492)
            .PeakHeight = ConstantLookup.agy(492)
            .HeaderActive = ConstantLookup.agu(2) <> 0
            .ValveScale = ConstantLookup.agy(492)
            .PipeTilt = ConstantLookup.agy(492)
            .PipeSkew = ConstantLookup.agy(492)
            .PipeDepth = ConstantLookup.agy(492)
            .ValveReady = ConstantLookup.agu(2) <> 0
            .HeaderReady = ConstantLookup.agu(2) <> 0

            ' Both loop bounds and the step come from lookups; every per-segment array below must
            ' have an upper bound at least as large as the end value, or the loop stops with
            ' IndexOutOfRangeException part way through the reset.
            For intIndex = CShort(ConstantLookup.agu(2)) To CShort(ConstantLookup.agu(4)) Step CShort(ConstantLookup.agu(3))
                .SegmentPrimed(intIndex) = ConstantLookup.agu(2) <> 0
                .SpanOffsets(intIndex) = ConstantLookup.agy(492)
                .YawValues(intIndex) = ConstantLookup.agy(492)
                .SpanLengths(intIndex) = ConstantLookup.agy(492)
                .SpanWidths(intIndex) = ConstantLookup.agy(492)
                .SpanRadii(intIndex) = ConstantLookup.agy(492)
                .SpanHeights(intIndex) = ConstantLookup.agy(492)
                .LiftValues(intIndex) = ConstantLookup.agy(492)
                .ShiftValues(intIndex) = ConstantLookup.agy(492)
                .TiltValues(intIndex) = ConstantLookup.agy(492)
                .TwistValues(intIndex) = ConstantLookup.agy(492)
                .RollValues(intIndex) = ConstantLookup.agy(492)
                .DropValues(intIndex) = ConstantLookup.agy(492)
                .SkewValues(intIndex) = ConstantLookup.agy(492)
                .LiftIndices(intIndex) = CShort(ConstantLookup.agu(2))
                .RollIndices(intIndex) = CShort(ConstantLookup.agu(2))

                ' These arrays share the loop above, so they are assumed to be sized alike; the
                ' downtube and lateral getters read PeakHeights, PeakFlags, LiftRadii and
                ' DropFlags with the same split indices.
                .HeaderNames(intIndex) = ""
                .SegmentFlags(intIndex) = ConstantLookup.agu(2) <> 0
                .HPipeLateralOffsetFixed(intIndex) = ConstantLookup.agu(2) <> 0
                .SegmentOffsets(intIndex) = ConstantLookup.agy(492)
                .SegmentActive(intIndex) = ConstantLookup.agu(2) <> 0
                .SegmentRadii(intIndex) = ConstantLookup.agy(492)
                .SegmentVisible(intIndex) = ConstantLookup.agu(2) <> 0
                .TwistOffsets(intIndex) = ConstantLookup.agy(492)
                .SegmentLengths(intIndex) = ConstantLookup.agy(492)
                .SegmentLocked(intIndex) = ConstantLookup.agu(2) <> 0
                .SegmentIds(intIndex) = CShort(ConstantLookup.agu(2))
                .SegmentChecked(intIndex) = ConstantLookup.agu(2) <> 0
                .PitchValues(intIndex) = ConstantLookup.agy(492)
                .TwistRadii(intIndex) = ConstantLookup.agy(492)
                .ShiftRadii(intIndex) = ConstantLookup.agy(492)
                .ShiftOffsets(intIndex) = ConstantLookup.agy(492)
                .SkewOffsets(intIndex) = ConstantLookup.agy(492)
                .SkewRadii(intIndex) = ConstantLookup.agy(492)
                .LiftOffsets(intIndex) = ConstantLookup.agy(492)
                .RollAngles(intIndex) = ConstantLookup.agy(492)
                .YawAngles(intIndex) = ConstantLookup.agy(492)
                .PitchAngles(intIndex) = ConstantLookup.agy(492)
                .TiltFlags(intIndex) = ConstantLookup.agu(2) <> 0
                .TwistFlags(intIndex) = ConstantLookup.agu(2) <> 0
                .TiltAngles(intIndex) = ConstantLookup.agy(492)
                .TiltOffsets(intIndex) = ConstantLookup.agy(492)
                .TiltRadii(intIndex) = ConstantLookup.agy(492)
                .LiftFlags(intIndex) = ConstantLookup.agu(2) <> 0
                .LiftRadii(intIndex) = ConstantLookup.agy(492)
                .DropFlags(intIndex) = ConstantLookup.agu(2) <> 0
                .DropSetFlags(intIndex) = ConstantLookup.agu(2) <> 0
                .DropLabels(intIndex) = ""
                .DropLabelFlags(intIndex) = ConstantLookup.agu(2) <> 0
                .PeakHeights(intIndex) = ConstantLookup.agy(492)

                .PeakFlags(intIndex) = ConstantLookup.agu(2) <> 0
                .PeakActive(intIndex) = ConstantLookup.agu(2) <> 0
                ' PeakLabels is the only per-segment string given a StringTable default instead of
                ' an empty string.
                .PeakLabels(intIndex) = StringTable.agu(28628)
                .PeakVisible(intIndex) = ConstantLookup.agu(2) <> 0
                .PeakNames(intIndex) = ""
                .PeakNotes(intIndex) = ""
                .PeakLocked(intIndex) = ConstantLookup.agu(2) <> 0
                .LateralLengthFixed(intIndex) = ConstantLookup.agu(2) <> 0
                .PeakPrimed(intIndex) = ConstantLookup.agu(2) <> 0
                .ValveLabels(intIndex) = ""
                .ValveNotes(intIndex) = ""
                .ValveFlags(intIndex) = ConstantLookup.agu(2) <> 0
                .GasketFlags(intIndex) = ConstantLookup.agu(2) <> 0
                .ValveSizes(intIndex) = ConstantLookup.agy(492)
                .ValveOffsets(intIndex) = ConstantLookup.agy(492)
            Next intIndex

            ' Fitting names and notes use their own upper bound, agu(11), so these arrays can be
            ' longer or shorter than the per-segment ones.
            For intIndex = CShort(ConstantLookup.agu(2)) To CShort(ConstantLookup.agu(11)) Step CShort(ConstantLookup.agu(3))
                .FittingNames(intIndex) = ""
                .FittingNotes(intIndex) = ""
            Next intIndex

            ' Flange names use a third bound, agu(24), reset separately for the same reason.
            For intIndex = CShort(ConstantLookup.agu(2)) To CShort(ConstantLookup.agu(24)) Step CShort(ConstantLookup.agu(3))
                .FlangeNames(intIndex) = ""
            Next intIndex

        End With

    End Sub

#End Region

#Region "  Nozzle Dia  "

    ''' <summary>
    ''' Stored nozzle diameter, returned with no fallback; the header, T-pipe and lateral getters
    ''' end up here when nothing earlier in their chain applies.
    ''' </summary>
    Public ReadOnly Property NozzleNominalDiaIn(ByVal intDIndex As Short) As Double
        Get
            Return _pipeRecords(intDIndex).ZoneGap
        End Get
    End Property
    ''' <summary>
    ''' Whether the nozzle diameter is marked as set; it shares the ZoneGapSet field that
    ''' DeleteDesign resets.
    ''' </summary>
    Public Property isNozzleNominalDiaF(ByVal intDIndex As Short) As Boolean
        Get
            Return _pipeRecords(intDIndex).ZoneGapSet
        End Get
        Set(ByVal Value As Boolean)
            _pipeRecords(intDIndex).ZoneGapSet = Value
        End Set
    End Property

#End Region

#Region " Header Nominal Dia "

    ''' <summary>
    ''' Returns the stored header diameter when its flag is set. Otherwise it returns the agy(492)
    ''' value if isNozzleDiaF is true, and the nozzle diameter if not. Example: header flag unset,
    ''' isNozzleDiaF false, ZoneGap 4.0, giving 4.0.
    ''' </summary>
    Public ReadOnly Property HeaderNominalDiaIn(ByVal intDIndex As Short) As Double

        Get

            If isHeaderNominalDiaF(intDIndex) Then
                Return _pipeRecords(intDIndex).LevelHeight
            Else

                ' isNozzleDiaF is a different member from isNozzleNominalDiaF above, and the two
                ' are not interchangeable here.
                If isNozzleDiaF(intDIndex) Then
                    Return ConstantLookup.agy(492)
                Else
                    Return NozzleNominalDiaIn(intDIndex)
                End If

            End If

        End Get

    End Property

    Public Property isHeaderNominalDiaF(ByVal intDIndex As Short) As Boolean
        Get
            Return _pipeRecords(intDIndex).LevelHeightSet
        End Get
        Set(ByVal Value As Boolean)
            _pipeRecords(intDIndex).LevelHeightSet = Value
        End Set
    End Property

#End Region

#Region "  Tpipe nominal dia  "

    ''' <summary>
    ''' Same pattern one level further down: stored SumpDepth when flagged, else the agy(492) value
    ''' when isHeaderDiaF is true, else HeaderNominalDiaIn. A T-pipe with no flags set can therefore
    ''' return the nozzle value through two fallbacks.
    ''' </summary>
    Public ReadOnly Property TPipeNominalDiaIn(ByVal intDIndex As Short) As Double

        Get

            If isTPipeNominalDiaF(intDIndex) Then
                Return _pipeRecords(intDIndex).SumpDepth
            Else

                If isHeaderDiaF(intDIndex) Then
                    Return ConstantLookup.agy(492)
                Else
                    Return HeaderNominalDiaIn(intDIndex)
                End If

            End If

        End Get

    End Property

    Public Property isTPipeNominalDiaF(ByVal intDIndex As Short) As Boolean
        Get
            Return _pipeRecords(intDIndex).SumpDepthSet
        End Get
        Set(ByVal Value As Boolean)
            _pipeRecords(intDIndex).SumpDepthSet = Value
        End Set
    End Property

#End Region

#Region "  Lateral Nominal Dia  "

    ''' <summary>
    ''' Per-split lateral diameter. A flagged split returns its own LiftRadii entry. The split whose
    ''' index equals agu(2) falls back by feed pipe type. Every other split first reuses that
    ''' split's flagged value, then the T-pipe chain.
    ''' </summary>
    Public ReadOnly Property LateralNominalDiaIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double

        Get

            If isLateralNominalDiaF(intDIndex, intSplitIndex) Then
                Return _pipeRecords(intDIndex).LiftRadii(intSplitIndex)
            Else

                ' Only the base split consults the feed pipe type; the other splits never reach
                ' the Select Case.
                If intSplitIndex = ConstantLookup.agu(2) Then

                    Select Case strFeedPipeType(intDIndex, ConstantLookup.agu(2) <> 0)

                        ' This type case falls back to the T-pipe chain, which can itself fall
                        ' through to header and nozzle.
                        Case StringTable.agu(28625)

                            If isTPipeDiaF(intDIndex) Then
                                Return ConstantLookup.agy(492)
                            Else
                                Return TPipeNominalDiaIn(intDIndex)
                            End If

                        ' This type case skips the T-pipe and goes straight to the header chain.
                        Case StringTable.agu(28616)

                            If isHeaderDiaF(intDIndex) Then
                                Return ConstantLookup.agy(492)
                            Else
                                Return HeaderNominalDiaIn(intDIndex)
                            End If

                        Case Else

                            ' Or does not short-circuit, so both isMountExternal and isNozzleDiaF
                            ' are evaluated before the agy(492) value or the nozzle diameter is
                            ' chosen.
                            If isMountExternal(intDIndex) Or isNozzleDiaF(intDIndex) Then
                                Return ConstantLookup.agy(492)
                            Else
                                Return NozzleNominalDiaIn(intDIndex)
                            End If

                    End Select

                Else

                    ' A non-base split inherits the base split's stored diameter only if the base
                    ' split's own flag is set, regardless of the feed pipe type.
                    If isLateralNominalDiaF(intDIndex, CShort(ConstantLookup.agu(2))) Then
                        Return _pipeRecords(intDIndex).LiftRadii(ConstantLookup.agu(2))
                    Else

                        If isTPipeDiaF(intDIndex) Then
                            Return ConstantLookup.agy(492)
                        Else
                            Return TPipeNominalDiaIn(intDIndex)
                        End If

                    End If

                End If

            End If

        End Get

    End Property
    ''' <summary>
    ''' Lateral "set" flags are stored in DropFlags, one per split, indexed like LiftRadii.
    ''' </summary>
    Public Property isLateralNominalDiaF(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            Return _pipeRecords(intDIndex).DropFlags(intSplitIndex)
        End Get
        Set(ByVal Value As Boolean)
            _pipeRecords(intDIndex).DropFlags(intSplitIndex) = Value
        End Set
    End Property

#End Region

#Region "  Downtube Nominal dia  "

    ''' <summary>
    ''' Downtube diameter per split. It returns the agy(492) value when no downtube exists at that
    ''' split. Otherwise it returns the split's own PeakHeights entry when flagged, or a value
    ''' borrowed from another split. This getter can also write a flag.
    ''' </summary>
    Public ReadOnly Property DowntubesNominalDiaIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double

        Get

            If isDowntubesThere(intDIndex, intSplitIndex) Then

                If isDowntubesNominalDiaF(intDIndex, intSplitIndex) Then
                    DowntubesNominalDiaIn = _pipeRecords(intDIndex).PeakHeights(intSplitIndex)
                Else

                    If intSplitIndex = ConstantLookup.agu(2) Then
                        ' The base split takes a value from splits agu(3) and agu(4) only when
                        ' both hold the same height. Example: 2.0 and 2.0 gives 2.0, while 2.0 and
                        ' 3.0 gives the agy(492) value.
                        If _pipeRecords(intDIndex).PeakHeights(ConstantLookup.agu(3)) = _pipeRecords(intDIndex).PeakHeights(ConstantLookup.agu(4)) Then
                            DowntubesNominalDiaIn = _pipeRecords(intDIndex).PeakHeights(ConstantLookup.agu(3))
                        Else
                            DowntubesNominalDiaIn = ConstantLookup.agy(492)
                        End If
                    Else

                        ' A non-base split first borrows the base split's height when it exceeds
                        ' the agy(492) value.
                        If _pipeRecords(intDIndex).PeakHeights(ConstantLookup.agu(2)) > ConstantLookup.agy(492) Then
                            DowntubesNominalDiaIn = _pipeRecords(intDIndex).PeakHeights(ConstantLookup.agu(2))
                            ' Reading the property copies the flag of the split whose height was
                            ' borrowed onto this split. As a result, a later read can take the
                            ' flagged branch and return PeakHeights(intSplitIndex) directly.
                            isDowntubesNominalDiaF(intDIndex, intSplitIndex) = isDowntubesNominalDiaF(intDIndex, CShort(ConstantLookup.agu(2)))
                        Else
                            ' The second choice is the split at index agu(5) minus intSplitIndex,
                            ' used and flagged the same way when its height exceeds the threshold.
                            If _pipeRecords(intDIndex).PeakHeights(ConstantLookup.agu(5) - intSplitIndex) > ConstantLookup.agy(492) Then
                                DowntubesNominalDiaIn = _pipeRecords(intDIndex).PeakHeights(ConstantLookup.agu(5) - intSplitIndex)
                                isDowntubesNominalDiaF(intDIndex, intSplitIndex) = isDowntubesNominalDiaF(intDIndex, CShort(ConstantLookup.agu(5) - intSplitIndex))
                            End If
                        End If

                    End If

                End If

            Else
                DowntubesNominalDiaIn = ConstantLookup.agy(492)
            End If

        End Get

    End Property

    ''' <summary>
    ''' Downtube "set" flags live in PeakFlags; the downtube getter above reads them and also writes
    ''' them.
    ''' </summary>
    Public Property isDowntubesNominalDiaF(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            Return _pipeRecords(intDIndex).PeakFlags(intSplitIndex)
        End Get
        Set(ByVal Value As Boolean)
            _pipeRecords(intDIndex).PeakFlags(intSplitIndex) = Value
        End Set
    End Property

#End Region


End Class
End Namespace
