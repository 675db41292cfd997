' Keeps up to 30 feed pipe design records in _pipeRecords. Slot 0 is the working design, and saved
' designs sit in slots 1 up to the count held in _pendingIndex. SaveDesign picks the slot to save
' into and hands off to CopyDesign. CopyDesign copies one record into another field by field,
' reading mostly through the class's accessor properties, and copies a flagged value only when its
' set flag is on. The note and revision properties read and write per-design string arrays and
' trim on write. AddMDDSNoteLine pushes a note onto the front of a ten-line list, and the
' constructor sizes the arrays and resets the count before InitFeedPipeDesign runs with "Basic
' Design".
Option Strict Off
Option Explicit On


Namespace QualaNex
Partial Public Class FeedPipe

    Private _unitConverter As VelteRio.UConv

    Private _trayFunctions As AlleRio.TrayFunc

    ''' <summary>
    ''' Sized by New to 50 elements, indexes 0 to 49.
    ''' </summary>
    Private _valueBuffer() As Double

    ''' <summary>
    ''' Declared here; no code in this file raises it.
    ''' </summary>
    Public Event UpdateValues As UpdateValuesEventHandler

    ''' <summary>
    ''' Default indexer, so fp(i) reads or writes the label of design slot i; there is no range
    ''' check, so an index outside the bounds of _pipeRecords raises the array's out-of-range error.
    ''' </summary>
    Default Public Property strDesignName(ByVal intDIndex As Short) As String
        Get
            strDesignName = _pipeRecords(intDIndex).BranchLabel
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).BranchLabel = Value
        End Set
    End Property

    ''' <summary>
    ''' Count of saved designs, stored in _pendingIndex. New sets it to -1 before InitFeedPipeDesign
    ''' runs, and SaveDesign treats slots 1 through this value as saved designs.
    ''' </summary>
    Public Property intTotalDesigns() As Short
        Get
            intTotalDesigns = _pendingIndex
        End Get
        Set(ByVal Value As Short)
            _pendingIndex = Value
        End Set
    End Property

    ''' <summary>
    ''' Saves the working design in slot 0 either into a new slot or over the saved slot labelled
    ''' strOldDesignName. Either way the actual copying is done by CopyDesign with slot 0 as the
    ''' source.
    ''' </summary>
    Public Sub SaveDesign(ByVal strOldDesignName As String, ByVal strNewDesignName As String)

        Dim intCounter As Short
        '
        '  Add the name into the list if necessary
        '
        If _pipeRecords(0).BranchLabel = "Basic Design" Then
            ' UBound is 29 for the 30 slots New creates; e.g. with intTotalDesigns at 29 the test
            ' 29 >= 29 stops the save before any slot is touched.
            If intTotalDesigns >= UBound(_pipeRecords) Then
                MsgBox("PipeCalc can save 30 designs only.  Rename the design you wish to save to one of the 30.")
                Exit Sub
            End If
            ' InitFeedPipeDesign runs before the copy, and intTotalDesigns is read again
            ' afterwards as the target slot for CopyDesign.
            InitFeedPipeDesign(strNewDesignName)
            _pipeRecords(0).BranchLabel = strNewDesignName  'assumes only one design will be worked with at a time.
            ' CopyDesign returns without copying when this count is 0 or negative, because 0 would
            ' be slot 0 itself.
            CopyDesign(0, intTotalDesigns)
        Else
            ' Only the first matching slot is overwritten. If no slot matches, or the count is
            ' below 1, nothing is saved, and strNewDesignName is not used on this path.
            For intCounter = 1 To intTotalDesigns
                If _pipeRecords(intCounter).BranchLabel = strOldDesignName Then
                    '
                    '  The name already exists, just copy the data to the new name
                    '
                    CopyDesign(0, intCounter)
                    Exit For
                End If
            Next intCounter
        End If
    End Sub

    ''' <summary>
    ''' Overwrites record intTo with record intFrom, field by field. Both indexes must be
    ''' non-negative and different, or nothing happens; there is no upper-bound check. A value
    ''' guarded by a set flag is copied only when the source flag is on, so with the flag off the
    ''' target keeps its old value.
    ''' </summary>
    Public Sub CopyDesign(ByVal intFrom As Short, ByVal intTo As Short)
        ' used for saving a configuration
        If intFrom < 0 Or intTo < 0 Or intFrom = intTo Then Exit Sub

        With _pipeRecords(intTo)
            ' The label comes from the source, so a slot saved by SaveDesign ends up with the
            ' working design's label.
            .BranchLabel = Me.strDesignName(intFrom)

            .TroughName = _pipeRecords(intFrom).TroughName

            .ZoneGap = NozzleNominalDiaIn(intFrom)
            .ZoneGapSet = isNozzleNominalDiaF(intFrom)
            .GapNorthSet = _pipeRecords(intFrom).GapNorthSet
            ' ZoneWidth is written only when the source's GapNorthSet is on; with it off, the
            ' target's old ZoneWidth stays.
            If .GapNorthSet Then .ZoneWidth = NozzleDiaM(intFrom)

            .GapNorth = TwrDiaM(intFrom)

            .ZoneDepthSet = _pipeRecords(intFrom).ZoneDepthSet
            If .ZoneDepthSet Then .ZoneDepth = NozzleProjM(intFrom)

            .ZoneLabel = strNozzleSchedule(intFrom)
            .ZoneLabelSet = isNozzleScheduleF(intFrom)

            ' TroughNote is set before the two type checks below, because both test the target's
            ' freshly copied value.
            .TroughNote = strFeedPipeType(intFrom, False)

            ' Header fields are copied only for the "Header" and "TBLH" types. For other types,
            ' the unset size and cleared flags mark them as unset, while LevelOffset and LevelLabel
            ' keep their old values.
            If .TroughNote = "Header" Or .TroughNote = "TBLH" Then
                .LevelHeight = HeaderNominalDiaIn(intFrom)
                .LevelHeightSet = isHeaderNominalDiaF(intFrom)
                .LevelOffsetSet = _pipeRecords(intFrom).LevelOffsetSet
                If .LevelOffsetSet Then .LevelOffset = HeaderDiaM(intFrom)
                .LevelLabel = strHeaderSchedule(intFrom)
                .LevelLabelSet = isHeaderScheduleF(intFrom)
            Else
                ' The unset header size is App.ConstantLookup.agy(492), the same value used for
                ' the unset sump size below.
                .LevelHeight = App.ConstantLookup.agy(492)
                .LevelHeightSet = False
                .LevelOffsetSet = False
                .LevelLabelSet = False
            End If

            ' Sump fields are carried only for "TBLH", which also carries the header fields above;
            ' e.g. a "Header" source copies header fields but resets the sump fields.
            If .TroughNote = "TBLH" Then
                .SumpDepth = TPipeNominalDiaIn(intFrom)
                .SumpDepthSet = isTPipeNominalDiaF(intFrom)
                .SumpWidthSet = _pipeRecords(intFrom).SumpWidthSet
                If .SumpWidthSet Then .SumpWidth = TPipeDiaM(intFrom)
                .SumpLabel = strTPipeSchedule(intFrom)
                .SumpLabelSet = isTPipeScheduleF(intFrom)
            Else
                .SumpDepth = App.ConstantLookup.agy(492)
                .SumpDepthSet = False
                .SumpWidthSet = False
                .SumpLabelSet = False
            End If

            .TroughRadiusSet = _pipeRecords(intFrom).TroughRadiusSet
            If .TroughRadiusSet Then .TroughRadius = ElbowDistanceOffCLM(intFrom)
            .TroughLengthSet = _pipeRecords(intFrom).TroughLengthSet
            If .TroughLengthSet Then .TroughLength = TPipeLateralDistanceOffCLM(intFrom)
            .TroughBottomSet = _pipeRecords(intFrom).TroughBottomSet
            If .TroughBottomSet Then .TroughBottom = NozzleCLToPipeBtmM(intFrom)
            .TroughTopSet = _pipeRecords(intFrom).TroughTopSet
            If .TroughTopSet Then .TroughTop = DistShellToPipeEndM(intFrom)

            .PipeOffset = SlotWidthM(intFrom)
            .PipeRadius = SlotLengthM(intFrom)
            .PipeDepthSet = _pipeRecords(intFrom).PipeDepthSet
            If .PipeDepthSet Then .PipeSpan = SlotCornerRadiusM(intFrom)
            .PipeLift = HoleSlotLowerAngleDegTransformed(intFrom)
            .PipeDrop = HoleSlotUpperAngleDegTransformed(intFrom)

            .PipeShift = DrainHoleDiaM(intFrom)
            .PipeSkew = VentHoleDiaM(intFrom)

            .PipeDepth = UpliftRequirementKgM2(intFrom)
            .PipeTilt = ExtraLengthForTrimM(intFrom)

            .TroughFlag = _pipeRecords(intFrom).TroughFlag

            ' WrapTotalHoleAreaM2 is written only when the source's total hole area flag is on;
            ' the flag itself is not copied in this method.
            If isTotalHoleAreaF(intFrom) Then WrapTotalHoleAreaM2(intTo, 0) = WrapTotalHoleAreaM2(intFrom, 0)

            .WallWidth = HoleElevationAboveTrayM(intFrom)

            .PipeTwist = VapDensInTowerKgM3(intFrom)

            .WallCount = intNumOfRows(intFrom)
            .WallRows = intNumOfDrainHoles(intFrom)
            .WallColumns = intNumOfVentHoles(intFrom)

            .SegmentCount = intPipeQuantity(intFrom)

            .WallThicknessSet = isMaxPressureDropF(intFrom)
            .WallThickness = MaxPressureDropMmHg(intFrom)

            .WallSpacingSet = isPurchasedFittings(intFrom)
            .WallEnabled = isElbowRadiusShort(intFrom)
            .WallVisible = isElbowOffCenter(intFrom)
            .WallChecked = isStraightPipeOffCenter(intFrom)
            .WallLocked = isElbowInsideCL(intFrom)
            .WallPrimed = isLateralOffCL(intFrom)
            .WallSealed = isTPipeOffPositionNear(intFrom)
            .WallCapped = isTroughConstructionNotes(intFrom)
            .WallLinked = isTroughHWByOthers(intFrom)
            .WallMirrored = isSlots(intFrom)
            .PipeEnabled = isDirectionAngled(intFrom)
            .PipeVisible = isHydrInfo(intFrom)
            .PipeLocked = isUpliftResistance(intFrom)
            .VentCoverSet = isVentCover(intFrom)
            .PipeChecked = isDrainHole(intFrom)
            .PipePrimed = isVentHole(intFrom)

            .PipeTwistSet = isMountExternal(intFrom)

            .SpacerTag = strTwrStatus(intFrom)
            .ElbowTag = strMechanicalSpecification(intFrom)
            .TeeTag = strNozzleHWBy(intFrom)
            .SpacerFlag = isGasketSpecified(intFrom)
            .ClampFlag = isNozzleDimSpecified(intFrom)

            .ValveTag = strTransitionMethodToHeader(intFrom)
            .FittingTag = strTransitionMethodToTPipe(intFrom)

            .ReducerTag = strGasketSupplier(intFrom)

            .ThreadTag = strPipeConnection(intFrom)
            .ConstructionTag = strPipeConstruction(intFrom)

            .HeaderLabel = strFlashDevice(intFrom)

            .PatternTag = strFloorPattern(intFrom)

            .HeaderGrade = _pipeRecords(intFrom).HeaderGrade
            .HeaderFinish = _pipeRecords(intFrom).HeaderFinish
            .HeaderMaterial = _pipeRecords(intFrom).HeaderMaterial
            .HeaderSpec = _pipeRecords(intFrom).HeaderSpec
            .HeaderRating = _pipeRecords(intFrom).HeaderRating

            .HeaderCode = strTroughMaterialThk(intFrom)

            .SleeveTag = strPipeAbove(intFrom)
            .LinerTag = strDrawingUnits(intFrom)
            .ShimTag = strMDDSUnits(intFrom)
            .SealTag = strMDDSBy(intFrom)

            .CapTag = strAttSupplier(intFrom)
            .PlugTag = strNozzleProjSupplier(intFrom)
            .UnionTag = strPartNumber(intFrom)

            .BushingTag = strWorkOrder(intFrom)
            .NippleTag = strSalesLineNumber(intFrom)
            .SwageTag = strTowerNumber(intFrom)
            .FlangeTag = strTPipeLocation(intFrom)
            .CouplingTag = strGasketMaterial(intFrom)
            .GasketTag = strFlangeDescription(intFrom)
            .BoltTag = strFlangeFinish(intFrom)
            .NutTag = strDrainHoleLocation(intFrom)
            .WasherTag = strVentHoleLocation(intFrom)

            .SupportTag = _pipeRecords(intFrom).SupportTag
            .HangerTag = _pipeRecords(intFrom).HangerTag
            .ClampTag = _pipeRecords(intFrom).ClampTag

            .SegmentLength = ManwayDiaM(intFrom)
            .SegmentWidth = CorrAllowanceM(intFrom)
            .HeaderSpan = ElevationAboveM(intFrom)

            .HeaderPressure = TroughMaterialThkM(intFrom)
            .HeaderTemp = TroughTAMaterialThkM(intFrom)
            .HeaderFlow = TroughCorrAllowanceM(intFrom)
            .HeaderVelocity = TroughTACorrAllowanceM(intFrom)
            .HeaderWeight = NozzleOffsetM(intFrom)

            .HeaderRadius = TemperatureC(intFrom)

            .HeaderScale = _pipeRecords(intFrom).HeaderScale
            .PeakHeight = _pipeRecords(intFrom).PeakHeight
            .HeaderActive = _pipeRecords(intFrom).HeaderActive

            .ValveScale = AttThicknessM(intFrom)

            .ValveReady = isLateralBlocked(intFrom)
            .HeaderReady = _pipeRecords(intFrom).HeaderReady

            ' Copies the three per-segment entries, indexes 0 to 2. For flagged values, each flag
            ' is copied first and its value only when the source flag is set.
            For intX As Short = 0 To 2

                .LiftIndices(intX) = _pipeRecords(intFrom).LiftIndices(intX)
                .RollIndices(intX) = _pipeRecords(intFrom).RollIndices(intX)

                .SegmentPrimed(intX) = _pipeRecords(intFrom).SegmentPrimed(intX)
                .DropValues(intX) = _pipeRecords(intFrom).DropValues(intX)
                .SkewValues(intX) = _pipeRecords(intFrom).SkewValues(intX)
                .SpanOffsets(intX) = _pipeRecords(intFrom).SpanOffsets(intX)
                .YawValues(intX) = _pipeRecords(intFrom).YawValues(intX)
                .SpanLengths(intX) = _pipeRecords(intFrom).SpanLengths(intX)
                .SpanWidths(intX) = _pipeRecords(intFrom).SpanWidths(intX)
                .SpanRadii(intX) = _pipeRecords(intFrom).SpanRadii(intX)
                .SpanHeights(intX) = _pipeRecords(intFrom).SpanHeights(intX)
                .LiftValues(intX) = _pipeRecords(intFrom).LiftValues(intX)

                .ShiftValues(intX) = _pipeRecords(intFrom).ShiftValues(intX)
                .TiltValues(intX) = _pipeRecords(intFrom).TiltValues(intX)
                .TwistValues(intX) = _pipeRecords(intFrom).TwistValues(intX)
                .RollValues(intX) = _pipeRecords(intFrom).RollValues(intX)

                .HeaderNames(intX) = _pipeRecords(intFrom).HeaderNames(intX)

                isHPipeLateralOffsetFromNozzleCLF(intTo, intX) = isHPipeLateralOffsetFromNozzleCLF(intFrom, intX)
                If isHPipeLateralOffsetFromNozzleCLF(intFrom, intX) Then HPipeLateralOffsetFromNozzleCLM(intTo, intX) = HPipeLateralOffsetFromNozzleCLM(intFrom, intX)
                isPipeWallthkF(intTo, intX) = isPipeWallthkF(intFrom, intX)
                If isPipeWallthkF(intFrom, intX) Then PipeWallThkM(intTo, intX) = PipeWallThkM(intFrom, intX)
                isOrificeThkF(intTo, intX) = isOrificeThkF(intFrom, intX)
                If isOrificeThkF(intFrom, intX) Then OrificeThkM(intTo, intX) = OrificeThkM(intFrom, intX)
                DPAfterMmHg(intTo, intX) = DPAfterMmHg(intFrom, intX)
                isFittingDownstreamSet(intTo, intX) = isFittingDownstream(intFrom, intX)
                isNumOfHolesOrSlotsF(intTo, intX) = isNumOfHolesOrSlotsF(intFrom, intX)
                .SegmentIds(intX) = _pipeRecords(intFrom).SegmentIds(intX)

                isHoleDiaF(intTo, intX) = isHoleDiaF(intFrom, intX)
                If isHoleDiaF(intFrom, intX) Then .PitchValues(intX) = HoleDiaM(intFrom, intX)

                isDischargedCoefficientF(intTo, intX) = isDischargedCoefficientF(intFrom, intX)
                If isDischargedCoefficientF(intFrom, intX) Then DischargedCoefficient(intTo, intX) = DischargedCoefficient(intFrom, intX)
                isOrificeDiaF(intTo, intX) = isOrificeDiaF(intFrom, intX)
                If isOrificeDiaF(intFrom, intX) Then OrificeDiaM(intTo, intX) = OrificeDiaM(intFrom, intX)
                isDowntubesSet(intTo, intX) = isDowntubesThere(intFrom, intX)
                LateralNominalDiaInSet(intTo, intX) = LateralNominalDiaIn(intFrom, intX)
                isLateralNominalDiaF(intTo, intX) = isLateralNominalDiaF(intFrom, intX)
                isLateralDiaF(intTo, intX) = _pipeRecords(intFrom).DropSetFlags(intX)
                .DropOffsets(intX) = _pipeRecords(intFrom).DropOffsets(intX)
                strLateralSchedule(intTo, intX) = strLateralSchedule(intFrom, intX)
                isLateralScheduleF(intTo, intX) = isLateralScheduleF(intFrom, intX)
                DowntubesNominalDiaInSet(intTo, intX) = DowntubesNominalDiaIn(intFrom, intX)
                isDowntubesNominalDiaF(intTo, intX) = isDowntubesNominalDiaF(intFrom, intX)
                isDowntubesDiaF(intTo, intX) = _pipeRecords(intFrom).PeakActive(intX)
                .PeakWidths(intX) = _pipeRecords(intFrom).PeakWidths(intX)
                strDowntubesSchedule(intTo, intX) = strDowntubesSchedule(intFrom, intX)
                isDowntubesScheduleF(intTo, intX) = isDowntubesScheduleF(intFrom, intX)

                strTransitionMethodToLateral(intTo, intX) = strTransitionMethodToLateral(intFrom, intX)
                strLateralLocationSet(intTo, intX) = _pipeRecords(intFrom).PeakNotes(intX)
                isLateralLocationAfter(intTo, intX) = isLateralLocationAfter(intFrom, intX)

                isLateralLengthF(intTo, intX) = isLateralLengthF(intFrom, intX)
                If .LateralLengthFixed(intX) Then LateralLengthM(intTo, intX) = LateralLengthM(intFrom, intX)
                isSplashBaffleSet(intTo, intX) = isSplashBaffle(intFrom, intX)
                strDowntubeConnection(intTo, intX) = strDowntubeConnection(intFrom, intX)
                strSaddling(intTo, intX) = strSaddling(intFrom, intX)
                isThreaded(intTo, intX) = isThreaded(intFrom, intX)
                isFlashTrough(intTo, intX) = isFlashTrough(intFrom, intX)
                PipeToBaffleClearanceM(intTo, intX) = PipeToBaffleClearanceM(intFrom, intX)
                DowntubeLengthM(intTo, intX) = DowntubeLengthM(intFrom, intX)

            Next intX

            ' All ten note lines of each kind are read through the getters and written straight
            ' into the target arrays, so the setters' trimming does not run during the copy.
            For intX As Short = 0 To 9
                '  Load the note_text from the original to the copy design
                .FittingNames(intX) = DesignNoteLine(intFrom, intX)
                .FittingNotes(intX) = MDDSNoteLine(intFrom, intX)
            Next intX

            ' Revision rows 0 to 22 are copied whole: number, date, by and description for each
            ' row.
            For intX As Short = 0 To 22
                .FlangeNames(intX) = MDDSRevisionNumber(intFrom, intX)
                .FlangeNotes(intX) = MDDSRevisionDate(intFrom, intX)
                .GasketNames(intX) = MDDSRevisionBy(intFrom, intX)
                .GasketNotes(intX) = MDDSRevisionDescription(intFrom, intX)
            Next intX

        End With
    End Sub

    ''' <summary>
    ''' Ten note lines per design, indexes 0 to 9 as CopyDesign uses them; the setter trims, so "
    ''' text " is stored as "text".
    ''' </summary>
    Public Property DesignNoteLine(ByVal intDIndex As Short, ByVal intIndex As Short) As String
        Get
            DesignNoteLine = _pipeRecords(intDIndex).FittingNames(intIndex)
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).FittingNames(intIndex) = Trim(Value)
        End Set
    End Property

    ''' <summary>
    ''' Same layout as DesignNoteLine but over FittingNotes; AddMDDSNoteLine reads and shifts
    ''' through this property.
    ''' </summary>
    Public Property MDDSNoteLine(ByVal intDIndex As Short, ByVal intIndex As Short) As String
        Get
            MDDSNoteLine = _pipeRecords(intDIndex).FittingNotes(intIndex)
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).FittingNotes(intIndex) = Trim(Value)
        End Set
    End Property

    ''' <summary>
    ''' Inserts strNote at slot 0 of the ten MDDS note lines and moves the filled lines before the
    ''' first empty slot down by one. With all ten slots filled, the For loop ends with intCounter
    ''' at 10 and the note is dropped. An empty slot after a gap is never reached, since the search
    ''' stops at the first empty one.
    ''' </summary>
    Public Sub AddMDDSNoteLine(ByVal intDIndex As Short, ByVal strNote As String)

        Dim intCounter, intTemp As Short

        '  Check if the note is already there
        If MDDSNoteLine(intDIndex, 0) = strNote Then
            Exit Sub
        End If
        '  Find an empty slot
        '
        For intCounter = 0 To 9
            ' A slot that was never assigned holds Nothing, which VB string comparison treats as
            ' equal to "", so it counts as empty too.
            If MDDSNoteLine(intDIndex, intCounter) = "" Then
                If intCounter = 0 Then
                    MDDSNoteLine(intDIndex, intCounter) = strNote
                    Exit Sub
                Else
                    '  Empty slot found after the filled ones
                    Exit For
                End If
            End If  '  If note (block) is empty
        Next intCounter
        '
        If intCounter > 9 Then Exit Sub
        '
        '  Every note before the first empty slot is bumped back one slot,
        '  starting at the slot before the empty one down to the first slot
        For intTemp = intCounter - 1 To 0 Step -1
            ' Working from the highest filled slot downward moves each note before its slot is
            ' overwritten; e.g. with A and B in slots 0 and 1 and slot 2 empty, B goes to 2, then
            ' A to 1, and the new note then takes slot 0.
            MDDSNoteLine(intDIndex, intTemp + 1) = MDDSNoteLine(intDIndex, intTemp)
        Next intTemp

        MDDSNoteLine(intDIndex, 0) = strNote
    End Sub

    ''' <summary>
    ''' Revision number for row intIndex of a design, rows 0 to 22 as CopyDesign uses them; the
    ''' setter trims.
    ''' </summary>
    Public Property MDDSRevisionNumber(ByVal intDIndex As Short, ByVal intIndex As Short) As String
        Get
            MDDSRevisionNumber = _pipeRecords(intDIndex).FlangeNames(intIndex)
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).FlangeNames(intIndex) = Trim(Value)
        End Set
    End Property

    ''' <summary>
    ''' Revision date for the same row layout, over FlangeNotes; the setter trims.
    ''' </summary>
    Public Property MDDSRevisionDate(ByVal intDIndex As Short, ByVal intIndex As Short) As String
        Get
            MDDSRevisionDate = _pipeRecords(intDIndex).FlangeNotes(intIndex)
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).FlangeNotes(intIndex) = Trim(Value)
        End Set
    End Property

    ''' <summary>
    ''' Reviser name for the same row layout, over GasketNames; the setter trims.
    ''' </summary>
    Public Property MDDSRevisionBy(ByVal intDIndex As Short, ByVal intIndex As Short) As String
        Get
            MDDSRevisionBy = _pipeRecords(intDIndex).GasketNames(intIndex)
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).GasketNames(intIndex) = Trim(Value)
        End Set
    End Property

    ''' <summary>
    ''' Builds the two helper objects, sizes the arrays and sets up slot 0 through
    ''' InitFeedPipeDesign.
    ''' </summary>
    Public Sub New()
        _unitConverter = New VelteRio.UConv
        _trayFunctions = New AlleRio.TrayFunc

        ' Thirty design slots, 0 to 29, give the UBound of 29 that SaveDesign checks its count
        ' against.
        ReDim _valueBuffer(49)
        ReDim _pipeRecords(29)
        ' The count is reset before InitFeedPipeDesign runs, so that call sees -1.
        _pendingIndex = -1
        ' "Basic Design" is the same label SaveDesign compares slot 0 against to decide whether a
        ' new slot is needed.
        InitFeedPipeDesign("Basic Design")
    End Sub

End Class
End Namespace
