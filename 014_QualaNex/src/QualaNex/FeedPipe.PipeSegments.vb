Option Strict Off
Option Explicit On

Imports System.Math
Imports PelleTor
Imports VelteRio
Namespace QualaNex

Partial Public Class FeedPipe

    Public Delegate Sub UpdateValuesEventHandler()

    ''' <summary>
    ''' Most scalar values here are paired with a Boolean named with Set. The array fields default
    ''' to Nothing until AllocateBuffers is called.
    ''' </summary>
    Private Structure PipeRecord
        Public BranchLabel As String
        Public ZoneGap As Double
        Public ZoneGapSet As Boolean
        Public ZoneWidth As Double
        Public GapNorth As Double
        Public GapNorthSet As Boolean
        Public ZoneDepth As Double
        Public ZoneDepthSet As Boolean
        Public ZoneLabel As String
        Public ZoneLabelSet As Boolean
        Public LevelHeight As Double
        Public LevelHeightSet As Boolean
        Public LevelOffset As Double
        Public LevelOffsetSet As Boolean
        Public LevelLabel As String
        Public LevelLabelSet As Boolean
        Public SumpDepth As Double
        Public SumpDepthSet As Boolean
        Public SumpWidth As Double
        Public SumpWidthSet As Boolean
        Public SumpLabel As String
        Public SumpLabelSet As Boolean
        Public TroughRadius As Double
        Public TroughRadiusSet As Boolean
        Public TroughLength As Double
        Public TroughLengthSet As Boolean
        Public TroughBottom As Double
        Public TroughBottomSet As Boolean
        Public TroughTop As Double
        Public TroughTopSet As Boolean
        Public TroughName As String
        Public TroughNote As String
        Public TroughFlag As Boolean
        Public WallHeight As Double
        Public WallWidth As Double
        Public WallCount As Short
        Public WallRows As Short
        Public WallColumns As Short
        Public WallThickness As Double
        Public WallThicknessSet As Boolean
        Public WallSpacing As Double
        Public WallSpacingSet As Boolean
        Public WallEnabled As Boolean
        Public WallVisible As Boolean
        Public WallLocked As Boolean
        Public WallChecked As Boolean
        Public WallPrimed As Boolean
        Public WallSealed As Boolean
        Public WallCapped As Boolean
        Public WallLinked As Boolean
        Public WallMirrored As Boolean
        Public PipeOffset As Double
        Public PipeRadius As Double
        Public PipeSpan As Double
        Public PipeDepth As Double
        Public PipeDepthSet As Boolean
        Public PipeEnabled As Boolean
        Public PipeVisible As Boolean
        Public PipeLocked As Boolean
        Public PipeChecked As Boolean
        Public PipePrimed As Boolean
        Public PipeLift As Double
        Public PipeDrop As Double
        Public PipeShift As Double
        Public PipeSkew As Double
        Public PipeTilt As Double
        Public PipeTiltSet As Boolean
        Public PipeTwist As Double
        Public PipeTwistSet As Boolean
        Public ValveTag As String
        Public FittingTag As String
        Public FlangeTag As String
        Public GasketTag As String
        Public BoltTag As String
        Public NutTag As String
        Public WasherTag As String
        Public SupportTag As String
        Public HangerTag As String
        Public ClampTag As String
        Public SpacerTag As String
        Public SpacerFlag As Boolean
        Public ClampFlag As Boolean
        Public ElbowTag As String
        Public TeeTag As String
        Public ReducerTag As String
        Public CapTag As String
        Public PlugTag As String
        Public CouplingTag As String
        Public UnionTag As String
        Public BushingTag As String
        Public NippleTag As String
        Public SwageTag As String
        Public ThreadTag As String
        Public CollarTag As String
        Public SleeveTag As String
        Public LinerTag As String
        Public ShimTag As String
        Public SealTag As String
        Public SegmentCount As Short
        Public SegmentLength As Double
        Public SegmentWidth As Double
        Public HeaderRadius As Double
        Public HeaderSpan As Double
        Public HeaderLabel As String
        Public HeaderType As String
        Public HeaderCode As String
        Public HeaderGrade As String
        Public HeaderFinish As String
        Public HeaderMaterial As String
        Public HeaderSpec As String
        Public HeaderRating As String
        Public HeaderPressure As Double
        Public HeaderTemp As Double
        Public HeaderFlow As Double
        Public HeaderVelocity As Double
        Public HeaderWeight As Double
        ''' <summary>
        ''' Like every array field that follows it, this stays Nothing until AllocateBuffers runs on
        ''' this same structure value.
        ''' </summary>
        Public HeaderNames() As String
        Public HeaderScale As Double
        Public HeaderActive As Boolean
        Public HeaderReady As Boolean
        Public SegmentLengths() As Double
        Public SegmentLengthFlags() As Boolean
        Public SegmentWidths() As Double
        Public HPipeLateralOffsetFixed() As Boolean
        Public SegmentDepths() As Double
        Public SegmentActive() As Boolean
        Public SegmentVisible() As Boolean
        Public SegmentIds() As Short
        Public SegmentLocked() As Boolean
        Public SegmentChecked() As Boolean
        Public SegmentPrimed() As Boolean
        Public SpanOffsets() As Double
        Public SpanRadii() As Double
        Public SpanLengths() As Double
        Public SpanWidths() As Double
        Public SpanHeights() As Double
        Public LiftValues() As Double
        Public DropValues() As Double
        Public LiftIndices() As Short
        Public ShiftValues() As Double
        Public SkewValues() As Double
        Public TiltValues() As Double
        Public TwistValues() As Double
        Public RollValues() As Double
        Public RollIndices() As Short
        Public YawValues() As Double
        Public PitchValues() As Double
        Public RollAngles() As Double
        Public YawAngles() As Double
        Public PitchAngles() As Double
        Public TiltFlags() As Boolean
        Public TiltAngles() As Double
        Public TiltOffsets() As Double
        Public TiltRadii() As Double
        Public TwistFlags() As Boolean
        Public TwistOffsets() As Double
        Public TwistRadii() As Double
        Public ShiftOffsets() As Double
        Public ShiftRadii() As Double
        Public SkewOffsets() As Double
        Public SkewRadii() As Double
        Public LiftOffsets() As Double
        Public LiftFlags() As Boolean
        Public LiftRadii() As Double
        Public DropFlags() As Boolean
        Public DropOffsets() As Double
        Public DropSetFlags() As Boolean
        Public DropLabels() As String
        Public DropLabelFlags() As Boolean
        Public PeakHeight As Double
        Public PeakWidth As Double
        Public PeakDepth As Double
        Public PeakSpan As Double
        Public PeakHeights() As Double
        Public PeakFlags() As Boolean
        Public PeakWidths() As Double
        Public PeakActive() As Boolean
        Public PeakLabels() As String
        Public PeakVisible() As Boolean
        Public PeakNames() As String
        Public PeakNotes() As String
        Public PeakLocked() As Boolean
        Public PeakOffsets() As Double
        Public LateralLengthFixed() As Boolean
        Public PeakPrimed() As Boolean
        Public ValveLabels() As String
        Public ValveNotes() As String
        Public ValveFlags() As Boolean
        Public ValveReady As Boolean
        Public ValveSizes() As Double
        Public ValveScale As Double
        Public ValveOffsets() As Double
        Public FittingNames() As String
        Public FittingNotes() As String
        Public FlangeNames() As String
        Public FlangeNotes() As String
        Public GasketNames() As String
        Public GasketNotes() As String
        Public GasketFlags() As Boolean
        Public SegmentFlags() As Boolean
        Public SegmentOffsets() As Double
        Public SegmentRadii() As Double
        Public VentCoverSet As Boolean
        Public PipeFlipped As Boolean
        Public ConstructionTag As String
        Public PatternTag As String
        Public ThreadNote As String
        Public HeaderNote As String

        ''' <summary>
        ''' Each ReDim discards any existing contents because Preserve is not used, so calling this
        ''' again resets every array. As a structure method it only affects the variable it is
        ''' called on, so a copy taken earlier keeps its old arrays.
        ''' </summary>
        Public Sub AllocateBuffers()
            ' The fitting arrays hold as many elements as the value returned by agu(38). The
            ' flange and gasket name and note arrays are sized the same way from agu(31).
            ReDim FittingNames(App.ConstantLookup.agu(38) - 1)
            ReDim FittingNotes(App.ConstantLookup.agu(38) - 1)
            ReDim FlangeNames(App.ConstantLookup.agu(31) - 1)
            ReDim FlangeNotes(App.ConstantLookup.agu(31) - 1)
            ReDim GasketNames(App.ConstantLookup.agu(31) - 1)
            ReDim GasketNotes(App.ConstantLookup.agu(31) - 1)
            ' ReDim with an upper bound of 5 gives six elements, indexes 0 through 5. The same
            ' bound is used for the fixed-size arrays that follow.
            ReDim HeaderNames(5)
            ReDim SegmentLengthFlags(5)
            ReDim SegmentWidths(5)
            ReDim HPipeLateralOffsetFixed(5)
            ReDim SegmentDepths(5)
            ReDim TwistOffsets(5)
            ReDim SegmentLengths(5)
            ReDim SegmentActive(5)
            ReDim SegmentVisible(5)
            ReDim SegmentIds(5)
            ReDim SegmentLocked(5)
            ReDim SegmentChecked(5)
            ReDim PitchValues(5)
            ReDim TwistRadii(5)
            ReDim ShiftRadii(5)
            ReDim ShiftOffsets(5)
            ReDim SkewOffsets(5)
            ReDim SkewRadii(5)
            ReDim LiftOffsets(5)
            ReDim RollAngles(5)
            ReDim YawAngles(5)
            ReDim PitchAngles(5)
            ReDim TiltFlags(5)
            ReDim TiltAngles(5)
            ReDim TiltOffsets(5)
            ReDim TiltRadii(5)
            ReDim TwistFlags(5)
            ReDim LiftFlags(5)
            ReDim LiftRadii(5)
            ReDim DropFlags(5)
            ReDim DropOffsets(5)
            ReDim DropSetFlags(5)
            ReDim DropLabels(5)
            ReDim DropLabelFlags(5)
            ReDim PeakHeights(5)
            ReDim PeakFlags(5)
            ReDim PeakWidths(5)
            ReDim PeakActive(5)
            ReDim PeakLabels(5)
            ReDim PeakVisible(5)
            ReDim PeakNames(5)
            ReDim PeakNotes(5)
            ReDim PeakLocked(5)
            ReDim PeakOffsets(5)
            ReDim LateralLengthFixed(5)
            ReDim PeakPrimed(5)
            ReDim ValveLabels(5)
            ReDim ValveNotes(5)
            ReDim ValveFlags(5)
            ReDim ValveSizes(5)
            ReDim ValveOffsets(5)
            ReDim GasketFlags(5)
            ReDim SegmentPrimed(5)
            ReDim SpanOffsets(5)
            ReDim SpanRadii(5)
            ReDim SpanLengths(5)
            ReDim SpanWidths(5)
            ReDim SpanHeights(5)
            ReDim LiftValues(5)
            ReDim DropValues(5)
            ReDim LiftIndices(5)
            ReDim ShiftValues(5)
            ReDim SkewValues(5)
            ReDim TiltValues(5)
            ReDim TwistValues(5)
            ReDim RollValues(5)
            ReDim RollIndices(5)
            ReDim YawValues(5)
            ReDim SegmentFlags(5)
            ReDim SegmentOffsets(5)
            ReDim SegmentRadii(5)
        End Sub
    End Structure


#Region " Property Declarations"


    'Properties for calculated parameters here

    Public ReadOnly Property PipeSegmentLgt1M(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            ' Starts at zero, so any feed pipe type not matched by the Select Case below also
            ' returns a zero length.
            Dim Segment As Double

            ' Equal first and second ODs mean there is no diameter change on this segment, so the
            ' length is zero and the type-specific work is skipped.
            If LinkedPipeOD1In(intDIndex, intSIndex) = LinkedPipeOD2In(intDIndex, intSIndex) Then
                Segment = 0
                GoTo ExitProc
            End If

            Select Case strFeedPipeType(intDIndex, False)
                Case cFPT_NOZZLE
                    ' The nozzle case uses the nozzle projection. A nozzle-to-lateral reducer adds
                    ' one flange thickness plus the reducer's fitting length on top of it.
                    Segment = NozzleProjIn(intDIndex)
                    If isNozzleToLateralReducer(intDIndex) = True Then
                        Segment = Segment + cFlangeThkIn
                        Segment = Segment + NozzleToLateralReducerLgtIn(intDIndex)
                    End If
                Case cFPT_PIPEBRANCHFROMHEADER
                    Dim blnHeaderAndLateralDiaEqual As Boolean
                    Dim Flange2FlangeLgt As Double
                    Dim HalfPipeFittingLgt As Double
                    Dim FlangeWidth2FlangeLgt As Double

                    ' The standard tee branch dimension for the header's closest nominal diameter
                    ' is the base. When header and lateral diameters are equal, this single value
                    ' is the whole result and it is not doubled.
                    Segment = StdTeeBranchDimensionIn(HeaderClosestNominalDiaIn(intDIndex))
                    blnHeaderAndLateralDiaEqual = isHeaderAndLateralDiaEqual(intDIndex)

                    If blnHeaderAndLateralDiaEqual = False Then
                        ' The flange-to-flange build-up below runs only when there is no
                        ' header-to-lateral reducer and the diameter change sits at the combined
                        ' tee location. Both conditions are evaluated because the operator is And,
                        ' not AndAlso.
                        If isHeaderToLateralReducer(intDIndex) = False _
                           And strLocationOfHeaderToLateralDia(intDIndex) = cTeeTypeDBCombined Then

                            'Find half the size of the flange-to-flange distance by
                            'calculating the pipe fitting lgt upto half the pipe OD
                            'then add the flange thk to the fitting lgt
                            HalfPipeFittingLgt = 0.5 * PipeODIn(HeaderClosestNominalDiaIn(intDIndex))
                            ' Purchased fittings lengthen the half-OD run by the nominal diameter
                            ' times cBWFrac.
                            If isPurchasedFittings(intDIndex) = True Then
                                HalfPipeFittingLgt = HalfPipeFittingLgt + HeaderClosestNominalDiaIn(intDIndex) * cBWFrac
                            End If
                            Flange2FlangeLgt = HalfPipeFittingLgt
                            ' Adds a fixed 2 plus the flange thickness for this nominal diameter,
                            ' then removes the tee branch dimension. What is left is the length
                            ' that reaches past the tee's own branch dimension.
                            Flange2FlangeLgt = Flange2FlangeLgt + 2 + FlangeThkIn(HeaderClosestNominalDiaIn(intDIndex))
                            Flange2FlangeLgt = Flange2FlangeLgt - StdTeeBranchDimensionIn(HeaderClosestNominalDiaIn(intDIndex))
                            FlangeWidth2FlangeLgt = 0

                            ' For purchased fittings, and only when the length so far is positive,
                            ' a floor is set: flange thickness plus wrench clearance, but never
                            ' less than cFlangeThkIn.
                            If isPurchasedFittings(intDIndex) = True Then
                                If Flange2FlangeLgt > 0 Then
                                    FlangeWidth2FlangeLgt = FlangeThkIn(HeaderClosestNominalDiaIn(intDIndex)) + cWrenchClearanceIn
                                    If FlangeWidth2FlangeLgt < cFlangeThkIn Then
                                        FlangeWidth2FlangeLgt = cFlangeThkIn
                                    End If
                                End If
                            End If
                            ' Applies that floor. With no floor set it is 0, so a negative length
                            ' can survive this step.
                            If Flange2FlangeLgt < FlangeWidth2FlangeLgt Then
                                Flange2FlangeLgt = FlangeWidth2FlangeLgt
                            End If

                            ' A second floor applies whether or not the fittings are purchased:
                            ' half the pipe OD plus cFlangeThkIn, less the tee branch dimension.
                            FlangeWidth2FlangeLgt = 0.5 * PipeODIn(HeaderClosestNominalDiaIn(intDIndex)) + cFlangeThkIn - StdTeeBranchDimensionIn(HeaderClosestNominalDiaIn(intDIndex))
                            If Flange2FlangeLgt < FlangeWidth2FlangeLgt Then
                                Flange2FlangeLgt = FlangeWidth2FlangeLgt
                            End If
                        End If

                        ' HeaderToLateralReducerLgtIn returns 0 when there is no reducer. If the
                        ' block above was skipped, the local is still at its default 0, so only
                        ' the reducer length is added here.
                        Flange2FlangeLgt = Flange2FlangeLgt + HeaderToLateralReducerLgtIn(intDIndex)
                        ' Doubled to cover the flange-to-flange run on both sides of the tee. For
                        ' example, a tee dimension of 5.625 with a flange-to-flange length of
                        ' 0.6875 and a reducer of 4 gives 2 * (5.625 + 4.6875) = 20.625 inches.
                        Segment = 2 * (Segment + Flange2FlangeLgt)
                    End If
                Case cFPT_PIPEBRANCHFROMTEEPIPE
                    Dim blnTPipeAndLateralDiaEqual As Boolean
                    Dim Flange2FlangeLgt As Double
                    Dim HalfPipeFittingLgt As Double
                    Dim FlangeWidth2FlangeLgt As Double

                    'Use standard nominal diameters to calculate branch distance
                    Segment = StdTeeBranchDimensionIn(TPipeClosestNominalDiaIn(intDIndex))
                    blnTPipeAndLateralDiaEqual = isTPipeAndLateralDiaEqual(intDIndex, intSIndex)

                    If blnTPipeAndLateralDiaEqual = False Then
                        ' Same gating as the header case, evaluated per split index: no
                        ' tee-pipe-to-lateral reducer and a combined tee location.
                        If isTPipeToLateralReducer(intDIndex, intSIndex) = False _
                            And strLocationOfTPipeToLateralDia(intDIndex, intSIndex) = cTeeTypeDBCombined Then

                            'Find half the size of the flange-to-flange distance by
                            'calculating the pipe fitting lgt upto half the pipe OD
                            'then add the flange thk to the fitting lgt
                            HalfPipeFittingLgt = 0.5 * PipeODIn(TPipeClosestNominalDiaIn(intDIndex))
                            If isPurchasedFittings(intDIndex) = True Then
                                ' Purchased fittings add the tee pipe nominal diameter times
                                ' cBWFrac, matching the header branch.
                                HalfPipeFittingLgt = HalfPipeFittingLgt + TPipeClosestNominalDiaIn(intDIndex) * cBWFrac
                            End If
                            Flange2FlangeLgt = HalfPipeFittingLgt
                            ' As in the header case, adds 2 plus flange thickness and then
                            ' subtracts the tee branch dimension.
                            Flange2FlangeLgt = Flange2FlangeLgt + 2 + FlangeThkIn(TPipeClosestNominalDiaIn(intDIndex))
                            Flange2FlangeLgt = Flange2FlangeLgt - StdTeeBranchDimensionIn(TPipeClosestNominalDiaIn(intDIndex))
                            FlangeWidth2FlangeLgt = 0

                            ' The same purchased-fitting floor as above: flange thickness plus
                            ' wrench clearance, raised to cFlangeThkIn if smaller.
                            If isPurchasedFittings(intDIndex) = True Then
                                If Flange2FlangeLgt > 0 Then
                                    FlangeWidth2FlangeLgt = FlangeThkIn(TPipeClosestNominalDiaIn(intDIndex)) + cWrenchClearanceIn
                                    If FlangeWidth2FlangeLgt < cFlangeThkIn Then
                                        FlangeWidth2FlangeLgt = cFlangeThkIn
                                    End If
                                End If
                            End If
                            If Flange2FlangeLgt < FlangeWidth2FlangeLgt Then
                                Flange2FlangeLgt = FlangeWidth2FlangeLgt
                            End If

                            ' The second floor, half the tee pipe OD plus cFlangeThkIn beyond the
                            ' tee dimension, applies in every sub-case here.
                            FlangeWidth2FlangeLgt = 0.5 * PipeODIn(TPipeClosestNominalDiaIn(intDIndex)) + cFlangeThkIn - StdTeeBranchDimensionIn(TPipeClosestNominalDiaIn(intDIndex))
                            If Flange2FlangeLgt < FlangeWidth2FlangeLgt Then
                                Flange2FlangeLgt = FlangeWidth2FlangeLgt
                            End If
                        End If

                        ' TPipeToLateralReducerLgtIn is 0 without a reducer, so the result then
                        ' depends only on the tee dimension and any flange-to-flange length.
                        Flange2FlangeLgt = Flange2FlangeLgt + TPipeToLateralReducerLgtIn(intDIndex, intSIndex)
                        Segment = 2 * (Segment + Flange2FlangeLgt)
                    End If

            End Select
' The equal-OD shortcut jumps here with Segment at 0, so the conversion below still runs and
' yields 0.
ExitProc:
            ' Segment is built in inches. Multiplying by MtoInCFac converts it the same way
            ' MaxTopFlangeWidthM turns its inch result back into meters.
            Return Segment * _unitConverter.MtoInCFac

        End Get
    End Property

    Public ReadOnly Property PipeToTroughWallClearance(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            ' Takes the inch clearance, applies the same MtoInCFac multiplication, then divides by
            ' LengthConversionFactor.
            PipeToTroughWallClearance = PipeToTroughWallClearanceIn(intDIndex, intSIndex) * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property TopOfAngledSectionElevationM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            ' The trough height less the vertical wall height, which is where the sloped part of
            ' the trough begins.
            TopOfAngledSectionElevationM = TroughHeightM(intDIndex, intSIndex) - TroughWallHeightM(intDIndex, intSIndex)
        End Get
    End Property

    Public ReadOnly Property BendAngleFromHorizRad(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            ' Arctangent of the vertical rise over the horizontal run of one sloped side. The rise
            ' is trough height less wall height, clearance and sump depth; the run is half the
            ' difference between top and bottom widths. For example, a rise of 1.0 over a run of
            ' (3 - 1) / 2 = 1.0 gives Atan(1) ≈ 0.785 rad. Equal widths divide by zero, which in
            ' Double arithmetic gives an infinity, so Atan returns ±π/2.
            BendAngleFromHorizRad = (Atan((TroughHeightM(intDIndex, intSIndex) _
                  - TroughWallHeightM(intDIndex, intSIndex) _
                  - FalseDCVerticalClearanceM(intDIndex, intSIndex) _
                  - TroughSumpDepthM(intDIndex, intSIndex)) _
                  / (0.5 * (TroughWidthM(intDIndex, intSIndex) _
                  - TroughBtmWidthM(intDIndex, intSIndex)))))
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Computes how far a circle can extend from the trough centreline to its wall, using
    ''' Pythagoras on the circle's radius and its height above the trough top, and returns the
    ''' leftover half-width in meters.
    ''' </summary>
    Public Function MaxTopFlangeWidthM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Dim MaxTopWidth As Double
        Dim SquaredValue As Double
        Dim MPVertLgtAbvTrgh As Double
        Dim blnMPVertLgtAbvTrghNeg As Boolean
        Dim blnMaxTopWidthNeg As Boolean

        ' A nonzero flange-relevance result selects the flange OD limit; otherwise the bare pipe
        ' OD limit is used.
        If isFlangeInfoRelevant(intDIndex) <> 0 Then
            SquaredValue = MaxFlangeODLimitIn(intDIndex, intSIndex)
        Else
            SquaredValue = MaxPipeODLimitIn(intDIndex, intSIndex)
        End If

        ' Converts the OD to a radius, adds 0.5 inch, and squares it. An OD of 10 gives (5 + 0.5)²
        ' = 30.25.
        SquaredValue = Pow(SquaredValue / 2 + 0.5, 2)

        ' Dividing the meter difference by MtoInCFac gives the height above the trough top in
        ' inches.
        MPVertLgtAbvTrgh = (ElevationAboveTroughM(intDIndex, intSIndex) - TroughHeightM(intDIndex, intSIndex)) / _unitConverter.MtoInCFac
        blnMPVertLgtAbvTrghNeg = MPVertLgtAbvTrgh < 0
        ' A point below the trough top is treated as zero height, so the circle's full radius
        ' counts against the width.
        If blnMPVertLgtAbvTrghNeg Then
            MPVertLgtAbvTrgh = 0
        Else
            MPVertLgtAbvTrgh = Pow(MPVertLgtAbvTrgh, 2)
        End If

        ' Half the trough width in inches, minus the circle's half-chord at that height, sqrt(r² -
        ' h²). The Max keeps the root defined when h exceeds r. For example, r² = 30.25, h = 3 and
        ' a 24-inch trough give 12 - sqrt(21.25) ≈ 7.39 inches.
        MaxTopWidth = TroughWidthM(intDIndex, intSIndex) / _unitConverter.MtoInCFac / 2 - Sqrt(Max(SquaredValue - MPVertLgtAbvTrgh, 0))

        blnMaxTopWidthNeg = MaxTopWidth < 0
        ' A circle wider than the trough's half-width gives no usable width, so the result is held
        ' at zero instead of going negative.
        If blnMaxTopWidthNeg Then
            MaxTopWidth = 0
        End If

        ' Converts the inch width back to meters with the same factor used elsewhere in this
        ' class.
        MaxTopFlangeWidthM = MaxTopWidth * _unitConverter.MtoInCFac
    End Function

End Class
End Namespace
