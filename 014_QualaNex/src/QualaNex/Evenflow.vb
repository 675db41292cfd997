' Holds the inputs and results of one vane-ladder design inside a vessel inlet: vessel, nozzle and
' manway sizes, vane and ladder geometry, cover-plate split, weights, fabrication hours, crate
' sizing and costs. Inputs are stored in base units (the M, Mm, Kg and Euro fields), and each
' unsuffixed public property divides a stored value by an objUConv factor to give display units.
' CalcEvenflow is the single calculation pass: it reads the inputs and writes every mdbl…Mm and
' mint… result field in a fixed order, each step using fields written before it. Many getters read
' those fields directly, so inputs must be set before CalcEvenflow runs, and results must be read
' after it. Other getters, such as VaneLengthExitM, FinalVaneHeightMm and the weight and cost
' properties, compute on each read by combining inputs with the fields CalcEvenflow last wrote.
Imports App

Namespace QualaNex
Partial Public Class Evenflow
#Region "Properties and Methods"
    ''' <summary>
    ''' Supplies the conversion factors and Pi used by nearly every display property and by
    ''' CalcEvenflow. It must refer to an object before any of those members is read, or the first
    ''' access throws NullReferenceException.
    ''' </summary>
    Private objUConv As VelteRio.UConv
    ''' <summary>
    ''' Provides CircleAreaCalc and CircleDiaCalc, which convert between diameter and area for the
    ''' inlet nozzle area in CalcEvenflow and for TheoreticalDiamOfInletNozzleMm.
    ''' </summary>
    Private objTrayFunc As AlleRio.TrayFunc
    Public Event UpdateAndCalculate()

    ''' <summary>
    ''' Design switches, written through the …Set write-only properties. The horizontal-vessel flag
    ''' picks defaults and formulas in LDRatio, VaneRadiusM and CalcEvenflow; the capture-cap flag
    ''' changes heights, ladder counts and hours; the pickling flag zeroes the pickling cost.
    ''' </summary>
    Private mblnVesselHorizontal, mblnCaptureCapApplied, mblnBottomCoverBeams, mblnNotPicklingAndPassivatingRequired As Boolean
    ''' <summary>
    ''' Geometry inputs kept in the base unit marked by the M suffix. Each matching …Mm getter
    ''' multiplies by ConstantLookup.agy(627), and each display getter divides by an objUConv
    ''' factor.
    ''' </summary>
    Private mdblVesselDiaM, mdblInletNozzleDiaM, mdblInletNozzleProtrusionM, mdblManwayDiaM, mdblOffsetFromWallM, mdblLDRatio As Double
    ''' <summary>
    ''' When True, LDRatio returns mdblLDRatio unchanged; when False, LDRatio picks a default based
    ''' on vessel orientation.
    ''' </summary>
    Private mblnLDRatioF As Boolean
    Private mdblPitchChordRatio, mdblVaneRadiusM, mdblVaneLengthEntranceM, mdblVaneChordAngleDeg, mdblVaneNozzleCenterlineAngleDeg, mdblVaneThicknessM, mdblBeamThicknessM As Double
    Private mdblBeamHeightM, mdblCPThicknessType1M, mdblCPThicknessType2M, mdblCPThicknessType3M, mdblCPThicknessType4M, mdblPlateLtoMLengthM As Double
    ''' <summary>
    ''' mdblExtensionAfterLastVaneMm is stored in Mm, unlike the M inputs beside it, and it is read
    ''' only through ExtensionAfterLastVaneMm, which applies a default.
    ''' </summary>
    Private mdblPlateLWidthM, mdblPlateMtoKLengthM, mdblPlateMWidthM, mdblFlangeHeightFrontM, mdblFlangeHeightFrontEndM, mdblFlangeHeightMPlateM, mdblFlangeHeightKPlateM, mdblFlangeHeightLPlateM, mdblExtensionAfterLastVaneMm, mdblNozzleToInletClearanceM As Double
    ''' <summary>
    ''' Hour counts and per-hour rates in euro. They feed the engineering cost and the
    ''' fabrication-hour properties.
    ''' </summary>
    Private mdblNumOfExpectedHours, mdblDefaultNumOfProgrammingHours, mdblEngineeringHourCostEuro, mdblShopHourCostEuro, mdblCoverPlateCostHours, mdblVanesCostHours, mdblCaptureCapCostHours, mdblBeamsCostHours, mdblLadderPlatesCostHours As Double
    Private mintNumOfBeams As Short
    Private mdblPoundToEuro, mdblUSDToEuro As Double
    Private mstrZoneName As String
    Private mstrDescription As String
    Private mstrKGDSUnits As String
    ''' <summary>
    ''' Material names. The density, material-cost and bolt-price arrays are indexed by the same
    ''' material index, and mintMaterialIndex selects the entry that the weight and bolting
    ''' calculations use.
    ''' </summary>
    Private mstrMaterial() As String
    Private mintMaterialIndex As Short
    Private mdblPicklingCostEuro, mdblTransportCostEuro As Double
    ''' <summary>
    ''' Per-material tables, indexed directly by the caller's index with no range check. An index
    ''' outside an array's bounds throws IndexOutOfRangeException.
    ''' </summary>
    Private mdblMaterialCostEuroKg(), mdblBoltSetM16CostEuro(), mdblBoltSetM12CostEuro(), mdblMaterialDensityKgM3() As Double
    Private mstrCommentLine() As String
    ''' <summary>
    ''' Banded lookup tables. The hours limits are indexed by the band AssemblyHoursCalc and
    ''' PackingHoursCalc pick; the box tables are indexed by the length band found against
    ''' mdblLimitsM.
    ''' </summary>
    Private mdblAssemblyHoursLimits(), mdblPackingHoursLimits(), mdblSpareLimits(), mdblBoxInsideLengthLimitM(), mdblBoxInsideWidthLimitM(), mdblBoxInsideHeightLimitM(), mdblBoxOutsideLengthLimitM(), mdblBoxOutsideWidthLimitM(), mdblBoxOutsideHeightLimitM(), mdblBoxWeightLimitKg(), mdblPackagingCostLimitEuro(), mdblLimitsM() As Double
    ''' <summary>
    ''' Results written by CalcEvenflow in Mm. They keep their last values until the next call, and
    ''' they hold the .NET default of 0 before the first call.
    ''' </summary>
    Private mdblActualVanePitchMm, mdblInletToVesselMm, mdblCenterDistanceFirstVaneMm, mdblVaneLadderThicknessMm, mdblLengthOfVaneLaddersMm, mdblAutoCalcYEVLengthMm, mdblLadderXOffsetMm, mdblVaneSpreadMm, mdblEquidistantSpacingZMm As Double
    Private mdblDepthOfVaneMm, mdblXPosFirstVaneMm, mdblXPosLastVaneMm, mdblBackOfLastVaneMm, mdblDistToVesselWallLDMm, mdblDistToVesselWallMm, mdblLadderAngleRad, mdblLadderWidthMm, mdblMaxVaneHeightMm, mdblHeightOfVanesMm, mdblVaneHeightMm, mdblTotalHtCoveredByLaddersMm, mdblCaptureCapNozzleHtMm As Double
    Private mdblCutOutChordMm, mdblCaptureCapAreaMm2, mdblInletNozzleAreaMm2, mdblVanesAreaMm2, mdblVanePitchZMm, mdblCaptureCapHeightMm As Double
    Private mintNumOfVaneLaddersStacked As Short
    ''' <summary>
    ''' Intermediate chord geometry and the vane-count estimate. CalcEvenflow recomputes them on
    ''' every run before anything reads them.
    ''' </summary>
    Private mdblChordX, mdblChordY, mdblChordLength, mdblEstimatedVanePitchMm, mdblEstimatedNumOfVanes As Double
    Private mintNumOfVanesPerLadder As Short
    Private mdblVaneOverlapMm, mdblWidthInletEndMm, mdblWidthFarEndMm, mdblYEVCalcLengthMm, mdblMaxBeamsWidthMm, mdblBeamWidthMm, mdblSegmentLengthMm, mdblFrontCPWidthMm, mdblEntranceWidthMm, mdblTotalStraightLengthMm As Double
    Private mintNumOfVanes As Short
    Private mdblFrontCPMaxWidthMm, mdblFrontCPRestWidthMm, mdblLengthEndPlate1BladeMm, mdblLengthEndPlate2BladesMm As Double
    Private mintEndPlatesToFitManway As Short
    Private mdblEndPlateWidthMm, mdblPlateLMaxWidthMm As Double
    Private mintNumOfBladesLType, mintMaxNumOfBladesLType As Short
    Private mdblPlateLActualWidthMm, mdblPlateLPointL1Mm, mdblPlateLValidationLengthMm As Double
    Private mintNumOfLPlates As Short
    Private mdblLengthCoveredByLPlatesMm, mdblFinalLengthCoveredByLPlatesMm As Double
    Private mintFinalNumOfLBlades, mintNumOfBladesMorKType As Short
    Private mdblPlateMMaxWidthMm As Double
    Private mintMaxNumOfBladesMType As Short
    Private mdblPlateMActualWidthMm, mdblPlateMPointL1Mm, mdblPlateMValidationLengthMm As Double
    Private mintNumOfMPlates As Short
    Private mdblLengthCoveredByMPlatesMm, mdblFinalLengthCoveredByMPlatesMm As Double
    Private mintFinalNumOfMBlades As Short
    Private mdblPlateKMaxWidthMm As Double
    Private mintMaxNumOfBladesKType As Short
    Private mdblPlateKActualWidthMm As Double
    ''' <summary>
    ''' Blade counts for the K-plate and end-plate stage, written in the last steps of CalcEvenflow
    ''' and read by the KEndPlates properties.
    ''' </summary>
    Private mintRemainingNumOfBlades, mintBladesRequiredToCoverKPlates, mintNumOfBladesToFitManway, mintNumOfBladesCoverByEndPlate As Short

    ''' <summary>
    ''' Removes leading and trailing spaces (VB Trim) before storing. The index must lie within the
    ''' bounds of mstrCommentLine.
    ''' </summary>
    Public Sub SetCommentLine(ByVal intIndex As Short, ByVal strTxt As String)
        mstrCommentLine(intIndex) = Trim(strTxt)
    End Sub
    Public Function CommentLine(ByVal intIndex As Short) As String
        CommentLine = mstrCommentLine(intIndex)
    End Function
    ''' <summary>
    ''' Read by LDRatio, VaneRadiusM and several branches of CalcEvenflow, so changing it changes
    ''' defaults as well as formulas.
    ''' </summary>
    Public ReadOnly Property isVesselHorizontal() As Boolean
        Get
            isVesselHorizontal = mblnVesselHorizontal
        End Get
    End Property
    Public WriteOnly Property isVesselHorizontalSet() As Boolean
        Set(ByVal Value As Boolean)
            mblnVesselHorizontal = Value
        End Set
    End Property
    Public ReadOnly Property isCaptureCapApplied() As Boolean
        Get
            isCaptureCapApplied = mblnCaptureCapApplied
        End Get
    End Property
    Public WriteOnly Property isCaptureCapAppliedSet() As Boolean
        Set(ByVal Value As Boolean)
            mblnCaptureCapApplied = Value
        End Set
    End Property
    Public WriteOnly Property isBottomCoverBeamsSet() As Boolean
        Set(ByVal Value As Boolean)
            mblnBottomCoverBeams = Value
        End Set
    End Property
    Public ReadOnly Property isNotPicklingAndPassivatingRequired() As Boolean
        Get
            isNotPicklingAndPassivatingRequired = mblnNotPicklingAndPassivatingRequired
        End Get
    End Property
    Public WriteOnly Property isNotPicklingAndPassivatingRequiredSet() As Boolean
        Set(ByVal Value As Boolean)
            mblnNotPicklingAndPassivatingRequired = Value
        End Set
    End Property
    ''' <summary>
    ''' Reads the array through intMaterialIndex, so the result follows whatever index was last set
    ''' with intMaterialIndexSet.
    ''' </summary>
    Public ReadOnly Property strCurrentMaterial() As String
        Get
            strCurrentMaterial = mstrMaterial(intMaterialIndex)
        End Get
    End Property
    ''' <summary>
    ''' Marked Default, so code can read or write a material name with instance(index) without
    ''' naming the property.
    ''' </summary>
    Default Public Property strMaterial(ByVal intIndex As Short) As String
        Get
            strMaterial = mstrMaterial(intIndex)
        End Get
        Set(ByVal Value As String)
            mstrMaterial(intIndex) = Value
        End Set
    End Property
    Public ReadOnly Property intMaterialIndex() As Short
        Get
            intMaterialIndex = mintMaterialIndex
        End Get
    End Property
    Public WriteOnly Property intMaterialIndexSet() As Short
        Set(ByVal Value As Short)
            mintMaterialIndex = Value
        End Set
    End Property
#Region "Dimensions"
    ''' <summary>
    ''' In CalcEvenflow, the inlet-end width is divided by this count only when it exceeds
    ''' ConstantLookup.agu(2); otherwise the beam width falls back to agy(492).
    ''' </summary>
    Public ReadOnly Property intNumOfBeams() As Short
        Get
            intNumOfBeams = mintNumOfBeams
        End Get
    End Property
    Public WriteOnly Property intNumOfBeamsSet() As Short
        Set(ByVal Value As Short)
            mintNumOfBeams = Value
        End Set
    End Property
    ' Vessel Dimensions
    Public ReadOnly Property VesselDia() As Double
        Get
            ' Display value: the stored base-unit diameter divided by TwrDiaConversionFactor.
            ' Diameters use this factor, most lengths use LengthConversionFactor, and thicknesses
            ' use SmallDimConversionFactor.
            VesselDia = VesselDiaM / objUConv.TwrDiaConversionFactor
        End Get
    End Property
    Public ReadOnly Property VesselDiaMm() As Double
        Get
            ' Every M-to-Mm step in the class multiplies by ConstantLookup.agy(627), and every
            ' Mm-to-M step divides by it. VesselDiaMm feeds most of the steps in CalcEvenflow.
            VesselDiaMm = VesselDiaM * ConstantLookup.agy(627)
        End Get
    End Property
    Public Property VesselDiaM() As Double
        Get
            VesselDiaM = mdblVesselDiaM
        End Get
        Set(ByVal Value As Double)
            mdblVesselDiaM = Value
        End Set
    End Property
    Public ReadOnly Property InletNozzleDia() As Double
        Get
            InletNozzleDia = InletNozzleDiaM / objUConv.TwrDiaConversionFactor
        End Get
    End Property
    Private ReadOnly Property InletNozzleDiaMm() As Double
        Get
            InletNozzleDiaMm = InletNozzleDiaM * ConstantLookup.agy(627)
        End Get
    End Property
    Public Property InletNozzleDiaM() As Double
        Get
            InletNozzleDiaM = mdblInletNozzleDiaM
        End Get
        Set(ByVal Value As Double)
            mdblInletNozzleDiaM = Value
        End Set
    End Property
    Public ReadOnly Property InletNozzleProtrusion() As Double
        Get
            InletNozzleProtrusion = InletNozzleProtrusionM / objUConv.TwrDiaConversionFactor
        End Get
    End Property
    Private ReadOnly Property InletNozzleProtrusionMm() As Double
        Get
            InletNozzleProtrusionMm = InletNozzleProtrusionM * ConstantLookup.agy(627)
        End Get
    End Property
    Public Property InletNozzleProtrusionM() As Double
        Get
            InletNozzleProtrusionM = mdblInletNozzleProtrusionM
        End Get
        Set(ByVal Value As Double)
            mdblInletNozzleProtrusionM = Value
        End Set
    End Property
    Public ReadOnly Property ManwayDia() As Double
        Get
            ManwayDia = ManwayDiaM / objUConv.TwrDiaConversionFactor
        End Get
    End Property
    Private ReadOnly Property ManwayDiaMm() As Double
        Get
            ManwayDiaMm = ManwayDiaM * ConstantLookup.agy(627)
        End Get
    End Property
    Public Property ManwayDiaM() As Double
        Get
            ManwayDiaM = mdblManwayDiaM
        End Get
        Set(ByVal Value As Double)
            mdblManwayDiaM = Value
        End Set
    End Property
    Public ReadOnly Property OffsetFromWall() As Double
        Get
            OffsetFromWall = OffsetFromWallM / objUConv.TwrDiaConversionFactor
        End Get
    End Property
    Public Property OffsetFromWallM() As Double
        Get
            OffsetFromWallM = mdblOffsetFromWallM
        End Get
        Set(ByVal Value As Double)
            mdblOffsetFromWallM = Value
        End Set
    End Property
    Private ReadOnly Property OffsetFromWallMm() As Double
        Get
            OffsetFromWallMm = OffsetFromWallM * ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property FrontCoverRadius() As Double
        Get
            ' Converts the Mm radius back to the base unit with agy(627), then to display units
            ' with LengthConversionFactor rather than the diameter factor.
            FrontCoverRadius = FrontCoverRadiusMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property FrontCoverRadiusMm() As Double
        Get
            ' Vessel diameter divided by ConstantLookup.agy(69), less the wall offset.
            ' CalcEvenflow uses it as the radius of the front segment. No lower clamp is applied,
            ' so an offset larger than the first term gives a negative radius.
            FrontCoverRadiusMm = VesselDiaMm / ConstantLookup.agy(69) - OffsetFromWallMm
        End Get
    End Property
    ' L:D Ratio
    Public ReadOnly Property LDRatio() As Double
        Get
            ' With the flag off, a horizontal vessel gets the fixed ConstantLookup.agy(21) and a
            ' vertical vessel gets LDRatioWithAutoCalc; with the flag on, the stored mdblLDRatio
            ' is returned whatever the orientation.
            Select Case mblnLDRatioF
                Case False
                    If isVesselHorizontal = True Then
                        Return ConstantLookup.agy(21)
                    Else
                        Return LDRatioWithAutoCalc
                    End If
                Case Else
                    Return mdblLDRatio
            End Select
        End Get
    End Property
    Public Property isLDRatioF() As Boolean
        Get
            isLDRatioF = mblnLDRatioF
        End Get
        Set(ByVal Value As Boolean)
            mblnLDRatioF = Value
        End Set
    End Property
    ' Vanes
    Public WriteOnly Property PitchChordRatioSet() As Double
        Set(ByVal Value As Double)
            mdblPitchChordRatio = Value
        End Set
    End Property
    Public ReadOnly Property VaneRadius() As Double
        Get
            VaneRadius = VaneRadiusM / objUConv.TwrDiaConversionFactor
        End Get
    End Property
    Public ReadOnly Property VaneRadiusMm() As Double
        Get
            VaneRadiusMm = VaneRadiusM * ConstantLookup.agy(627)
        End Get
    End Property
    Public Property VaneRadiusM() As Double
        Get
            ' Only a stored value exactly equal to ConstantLookup.agy(492) counts as unset, and it
            ' is replaced by agy(639) for horizontal vessels or agy(100) for vertical ones. Any
            ' other stored value, including a negative one, is returned as it is.
            Select Case mdblVaneRadiusM
                Case ConstantLookup.agy(492)
                    If isVesselHorizontal = True Then
                        Return ConstantLookup.agy(639)
                    Else
                        Return ConstantLookup.agy(100)
                    End If
                Case Else
                    Return mdblVaneRadiusM
            End Select
        End Get
        Set(ByVal Value As Double)
            mdblVaneRadiusM = Value
        End Set
    End Property
    Public ReadOnly Property VaneLengthEntrance() As Double
        Get
            VaneLengthEntrance = VaneLengthEntranceM / objUConv.TwrDiaConversionFactor
        End Get
    End Property
    Public ReadOnly Property VaneLengthEntranceMm() As Double
        Get
            VaneLengthEntranceMm = VaneLengthEntranceM * ConstantLookup.agy(627)
        End Get
    End Property
    Public Property VaneLengthEntranceM() As Double
        Get
            Return mdblVaneLengthEntranceM
        End Get
        Set(ByVal Value As Double)
            mdblVaneLengthEntranceM = Value
        End Set
    End Property
    Private ReadOnly Property VaneLengthExitM() As Double
        Get
            ' Not stored. It is recomputed from VaneRadiusM times agy(619) on every read, so it
            ' follows the orientation-based radius default too.
            VaneLengthExitM = VaneRadiusM * ConstantLookup.agy(619)
        End Get
    End Property
    Public ReadOnly Property VaneLengthExitMm() As Double
        Get
            VaneLengthExitMm = VaneLengthExitM * ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property VaneLengthExit() As Double
        Get
            ' Uses LengthConversionFactor, while VaneRadius uses TwrDiaConversionFactor, so the
            ' two display values can be in different units.
            VaneLengthExit = VaneLengthExitM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property VaneChordAngleDeg() As Double
        Get
            ' Any value not above ConstantLookup.agy(492), negative ones included, falls back to
            ' agy(1521). This differs from VaneRadiusM, which replaces only an exact match.
            Select Case mdblVaneChordAngleDeg
                Case Is > ConstantLookup.agy(492)
                    Return mdblVaneChordAngleDeg
                Case Else
                    Return ConstantLookup.agy(1521)
            End Select
        End Get
    End Property
    Public ReadOnly Property VaneChordAngleRad() As Double
        Get
            ' Scales the degree value by objUConv.Pi / agy(1442) into the radian form that
            ' Math.Cos and Math.Sin expect in CalcEvenflow. LadderNozzleCenterlineAngleDeg applies
            ' the inverse scaling.
            VaneChordAngleRad = VaneChordAngleDeg * objUConv.Pi / ConstantLookup.agy(1442)
        End Get
    End Property
    Public WriteOnly Property VaneChordAngleDegSet() As Double
        Set(ByVal Value As Double)
            mdblVaneChordAngleDeg = Value
        End Set
    End Property
    Public ReadOnly Property VaneNozzleCenterlineAngleDeg() As Double
        Get
            VaneNozzleCenterlineAngleDeg = mdblVaneNozzleCenterlineAngleDeg
        End Get
    End Property
    Public WriteOnly Property VaneNozzleCenterlineAngleDegSet() As Double
        Set(ByVal Value As Double)
            mdblVaneNozzleCenterlineAngleDeg = Value
        End Set
    End Property
    Public ReadOnly Property VaneThickness() As Double
        Get
            ' Thicknesses use SmallDimConversionFactor, so they can show in a finer unit than
            ' lengths.
            VaneThickness = VaneThicknessM / objUConv.SmallDimConversionFactor
        End Get
    End Property
    Public Property VaneThicknessM() As Double
        Get
            Return mdblVaneThicknessM
        End Get
        Set(ByVal Value As Double)
            mdblVaneThicknessM = Value
        End Set
    End Property
    Public ReadOnly Property VaneThicknessMm() As Double
        Get
            VaneThicknessMm = VaneThicknessM * ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property BeamThickness() As Double
        Get
            BeamThickness = BeamThicknessM / objUConv.SmallDimConversionFactor
        End Get
    End Property
    Public Property BeamThicknessM() As Double
        Get
            Return mdblBeamThicknessM
        End Get
        Set(ByVal Value As Double)
            mdblBeamThicknessM = Value
        End Set
    End Property
    Public ReadOnly Property BeamThicknessMm() As Double
        Get
            BeamThicknessMm = BeamThicknessM * ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property BeamHeight() As Double
        Get
            BeamHeight = BeamHeightM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public Property BeamHeightM() As Double
        Get
            BeamHeightM = mdblBeamHeightM
        End Get
        Set(ByVal Value As Double)
            mdblBeamHeightM = Value
        End Set
    End Property
    Private ReadOnly Property BeamHeightMm() As Double
        Get
            BeamHeightMm = BeamHeightM * ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property CPThicknessType1() As Double
        Get
            CPThicknessType1 = CPThicknessType1M / objUConv.SmallDimConversionFactor
        End Get
    End Property
    Public Property CPThicknessType1M() As Double
        Get
            CPThicknessType1M = mdblCPThicknessType1M
        End Get
        Set(ByVal Value As Double)
            mdblCPThicknessType1M = Value
        End Set
    End Property
    Public ReadOnly Property CPThicknessType2() As Double
        Get
            CPThicknessType2 = CPThicknessType2M / objUConv.SmallDimConversionFactor
        End Get
    End Property
    Public Property CPThicknessType2M() As Double
        Get
            CPThicknessType2M = mdblCPThicknessType2M
        End Get
        Set(ByVal Value As Double)
            mdblCPThicknessType2M = Value
        End Set
    End Property
    Public ReadOnly Property CPThicknessType3() As Double
        Get
            CPThicknessType3 = CPThicknessType3M / objUConv.SmallDimConversionFactor
        End Get
    End Property
    Public Property CPThicknessType3M() As Double
        Get
            CPThicknessType3M = mdblCPThicknessType3M
        End Get
        Set(ByVal Value As Double)
            mdblCPThicknessType3M = Value
        End Set
    End Property
    Public ReadOnly Property CPThicknessType4() As Double
        Get
            CPThicknessType4 = CPThicknessType4M / objUConv.SmallDimConversionFactor
        End Get
    End Property
    Public Property CPThicknessType4M() As Double
        Get
            CPThicknessType4M = mdblCPThicknessType4M
        End Get
        Set(ByVal Value As Double)
            mdblCPThicknessType4M = Value
        End Set
    End Property
    Public ReadOnly Property VaneLadderThickness() As Double
        Get
            VaneLadderThickness = VaneLadderThicknessM / objUConv.SmallDimConversionFactor
        End Get
    End Property
    Public ReadOnly Property VaneLadderThicknessM() As Double
        Get
            ' Derived from the Mm field CalcEvenflow chooses, which is agy(359) or agy(21). It has
            ' no setter, so ladder thickness can only change by recalculating.
            VaneLadderThicknessM = mdblVaneLadderThicknessMm / ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property ManwayClearance() As Double
        Get
            ManwayClearance = ManwayClearanceMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Private ReadOnly Property ManwayClearanceMm() As Double
        Get
            ' A fixed allowance of ConstantLookup.agy(561). The same constant is added to the
            ' nozzle diameter for the active height and for the stacked-ladder count, so changing
            ' it moves all three.
            ManwayClearanceMm = ConstantLookup.agy(561)
        End Get
    End Property
    Public ReadOnly Property DepthOfVane() As Double
        Get
            DepthOfVane = mdblDepthOfVaneMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property ExtensionAfterLastVane() As Double
        Get
            ExtensionAfterLastVane = ExtensionAfterLastVaneMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Private ReadOnly Property ExtensionAfterLastVaneMm() As Double
        Get
            ' A stored value that is zero or negative selects the default agy(622). This value
            ' feeds the vertical auto length, the wall distance and both YEV length formulas.
            Select Case mdblExtensionAfterLastVaneMm
                Case Is > ConstantLookup.agy(492)
                    Return mdblExtensionAfterLastVaneMm
                Case Else
                    Return ConstantLookup.agy(622)
            End Select
        End Get
    End Property
    Public WriteOnly Property ExtensionAfterLastVaneMmSet() As Double
        Set(ByVal Value As Double)
            mdblExtensionAfterLastVaneMm = Value
        End Set
    End Property
    Public ReadOnly Property NozzleToInletClearance() As Double
        Get
            NozzleToInletClearance = NozzleToInletClearanceM / objUConv.LengthConversionFactor
        End Get
    End Property
    Private ReadOnly Property NozzleToInletClearanceMm() As Double
        Get
            NozzleToInletClearanceMm = NozzleToInletClearanceM * ConstantLookup.agy(627)
        End Get
    End Property
    Public Property NozzleToInletClearanceM() As Double
        Get
            Return mdblNozzleToInletClearanceM
        End Get
        Set(ByVal Value As Double)
            mdblNozzleToInletClearanceM = Value
        End Set
    End Property
    Public ReadOnly Property InletToVessel() As Double
        Get
            InletToVessel = mdblInletToVesselMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property MinRequiredDistToVesselWall() As Double
        Get
            MinRequiredDistToVesselWall = MinRequiredDistToVesselWallMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Private ReadOnly Property MinRequiredDistToVesselWallMm() As Double
        Get
            ' Vessel diameter divided by agy(1434). CalcEvenflow subtracts it when sizing the
            ' automatic length for vertical vessels.
            MinRequiredDistToVesselWallMm = VesselDiaMm / ConstantLookup.agy(1434)
        End Get
    End Property
    Public ReadOnly Property DistToVesselWallWithLDRatioApplied() As Double
        Get
            DistToVesselWallWithLDRatioApplied = mdblDistToVesselWallLDMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property MaxYEVLengthFromLDRatio() As Double
        Get
            MaxYEVLengthFromLDRatio = MaxYEVLengthFromLDRatioMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Private ReadOnly Property MaxYEVLengthFromLDRatioMm() As Double
        Get
            ' Uses LDRatioWithManualCalc rather than the LDRatio property, so it ignores the
            ' isLDRatioF choice.
            MaxYEVLengthFromLDRatioMm = LDRatioWithManualCalc * InletNozzleDiaMm
        End Get
    End Property
    Public ReadOnly Property AutoCalcYEVLength() As Double
        Get
            AutoCalcYEVLength = mdblAutoCalcYEVLengthMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property ActualDistanceYEVBlades() As Double
        Get
            ActualDistanceYEVBlades = ActualDistanceYEVBladesMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property XPositionOfFirstVaneM() As Double
        Get
            XPositionOfFirstVaneM = mdblXPosFirstVaneMm / ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property XPositionOfLastVaneM() As Double
        Get
            XPositionOfLastVaneM = mdblXPosLastVaneMm / ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property XPositionOfFirstVane() As Double
        Get
            XPositionOfFirstVane = XPositionOfFirstVaneM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property XPositionOfLastVane() As Double
        Get
            XPositionOfLastVane = XPositionOfLastVaneM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property BackOfLastVane() As Double
        Get
            BackOfLastVane = mdblBackOfLastVaneMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property ClearanceFirstVaneToNozzleWall() As Double
        Get
            ClearanceFirstVaneToNozzleWall = ClearanceFirstVaneToNozzleWallMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Private ReadOnly Property ClearanceFirstVaneToNozzleWallMm() As Double
        Get
            ' Fixed at agy(21). The same clearance widens DistFirstVaneFromSymmetryPlaneMm and the
            ' ladder-angle numerator in CalcEvenflow.
            ClearanceFirstVaneToNozzleWallMm = ConstantLookup.agy(21)
        End Get
    End Property
    ' Ladders
    Public ReadOnly Property LadderWidthM() As Double
        Get
            LadderWidthM = mdblLadderWidthMm / ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property LadderWidth() As Double
        Get
            LadderWidth = LadderWidthM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property MaxVaneHeight() As Double
        Get
            MaxVaneHeight = mdblMaxVaneHeightMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property ManwayIDInternal() As Double
        Get
            ManwayIDInternal = (ManwayDiaMm - ManwayClearanceMm) / ConstantLookup.agy(627) / objUConv.TwrDiaConversionFactor
        End Get
    End Property
    Public ReadOnly Property VaneHeightM() As Double
        Get
            VaneHeightM = mdblVaneHeightMm / ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property VaneHeight() As Double
        Get
            VaneHeight = VaneHeightM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property CenterDistanceFirstVane() As Double
        Get
            CenterDistanceFirstVane = mdblCenterDistanceFirstVaneMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property CenterDistanceFirstVaneMm() As Double
        Get
            CenterDistanceFirstVaneMm = mdblCenterDistanceFirstVaneMm
        End Get
    End Property
    Public ReadOnly Property DistFirstVaneFromSymmetryPlane() As Double
        Get
            DistFirstVaneFromSymmetryPlane = DistFirstVaneFromSymmetryPlaneMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property DistFirstVaneFromSymmetryPlaneMm() As Double
        Get
            ' Nozzle diameter divided by agy(69), plus the vane clearance. This offset sets the
            ' first vane's Z position, the equidistant Z spacing, the Z pitch and the ladder
            ' angle.
            DistFirstVaneFromSymmetryPlaneMm = InletNozzleDiaMm / ConstantLookup.agy(69) + ClearanceFirstVaneToNozzleWallMm
        End Get
    End Property
    Public ReadOnly Property ZPosOfTheFirstVaneM() As Double
        Get
            ' Adds agy(1504) and truncates toward zero with Fix before scaling back, matching
            ' intZPosOfTheFirstVaneMm. For example, a sum of 212.8 becomes 212.
            ZPosOfTheFirstVaneM = Fix(DistFirstVaneFromSymmetryPlaneMm + ConstantLookup.agy(1504)) / ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property intZPosOfTheFirstVaneMm() As Short
        Get
            ' The same truncated value as ZPosOfTheFirstVaneM, held as a Short. A sum above 32767
            ' makes CShort throw OverflowException. CalcEvenflow uses this whole-number value for
            ' the inlet-end width.
            intZPosOfTheFirstVaneMm = CShort(Fix(DistFirstVaneFromSymmetryPlaneMm + ConstantLookup.agy(1504)))
        End Get
    End Property
    Public ReadOnly Property ZPosOfTheFirstVane() As Double
        Get
            ZPosOfTheFirstVane = intZPosOfTheFirstVaneMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property CalcEquidistantSpacingZDirection() As Double
        Get
            CalcEquidistantSpacingZDirection = mdblEquidistantSpacingZMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property CalcEquidistantSpacingZDirectionMm() As Double
        Get
            CalcEquidistantSpacingZDirectionMm = mdblEquidistantSpacingZMm
        End Get
    End Property
    Public ReadOnly Property EstimatedVanePitch() As Double
        Get
            EstimatedVanePitch = mdblEstimatedVanePitchMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property ActualVanePitch() As Double
        Get
            ActualVanePitch = mdblActualVanePitchMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property ActualVanePitchZPosition() As Double
        Get
            ActualVanePitchZPosition = mdblVanePitchZMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property LadderNozzleCenterlineAngleDeg() As Double
        Get
            ' Turns the ladder angle CalcEvenflow stored back into degrees by multiplying by
            ' agy(1442) / Pi, the inverse of the scaling in VaneChordAngleRad.
            LadderNozzleCenterlineAngleDeg = mdblLadderAngleRad * ConstantLookup.agy(1442) / objUConv.Pi
        End Get
    End Property
    Public ReadOnly Property LengthOfVaneLaddersM() As Double
        Get
            LengthOfVaneLaddersM = mdblLengthOfVaneLaddersMm / ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property LengthOfVaneLadders() As Double
        Get
            LengthOfVaneLadders = LengthOfVaneLaddersM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property intNumOfLadders() As Short
        Get
            ' Subtracts agu(3) from intNumOfVaneLaddersPerSide, the same adjustment CalcEvenflow
            ' applies for the height covered by ladders.
            intNumOfLadders = intNumOfVaneLaddersPerSide - ConstantLookup.agu(3)
        End Get
    End Property
    Public ReadOnly Property TotalHtOfEvenflowActiveArea() As Double
        Get
            TotalHtOfEvenflowActiveArea = TotalHtOfEvenflowActiveAreaMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Private ReadOnly Property TotalHtOfEvenflowActiveAreaMm() As Double
        Get
            ' Nozzle diameter plus the agy(561) allowance. CalcEvenflow subtracts the
            ' ladder-covered height from this to get the capture-cap height.
            TotalHtOfEvenflowActiveAreaMm = InletNozzleDiaMm + ConstantLookup.agy(561)
        End Get
    End Property
    Public ReadOnly Property TotalHtCoveredByLadders() As Double
        Get
            TotalHtCoveredByLadders = mdblTotalHtCoveredByLaddersMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property HeightOfVanes() As Double
        Get
            HeightOfVanes = mdblHeightOfVanesMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property FinalVaneHeight() As Double
        Get
            FinalVaneHeight = FinalVaneHeightMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Private ReadOnly Property FinalVaneHeightMm() As Double
        Get
            ' Without a capture cap, the vane height is the even split of the active height
            ' (mdblVaneHeightMm). With one, it is the maximum ladder height less the plate
            ' thicknesses (mdblHeightOfVanesMm). The vane area and the crate volume both use this
            ' choice.
            Select Case isCaptureCapApplied
                Case False
                    Return mdblVaneHeightMm
                Case Else
                    Return mdblHeightOfVanesMm
            End Select
        End Get
    End Property
    Public ReadOnly Property TotalHeightOfCaptureCap() As Double
        Get
            TotalHeightOfCaptureCap = mdblCaptureCapHeightMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property TotalHeightOfInletNozzleCoveredByCaptureCap() As Double
        Get
            TotalHeightOfInletNozzleCoveredByCaptureCap = mdblCaptureCapNozzleHtMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property ChordLengthOfCutOutPiece() As Double
        Get
            ChordLengthOfCutOutPiece = mdblCutOutChordMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property AreaOfInletNozzle() As Double
        Get
            ' Areas are stored as Mm squared, divided by agy(1049) to reach base area, then by
            ' AreaConversionFactor.
            AreaOfInletNozzle = mdblInletNozzleAreaMm2 / ConstantLookup.agy(1049) / objUConv.AreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property AreaCoveredByCaptureCap() As Double
        Get
            AreaCoveredByCaptureCap = mdblCaptureCapAreaMm2 / ConstantLookup.agy(1049) / objUConv.AreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property AreaCoveredByVanes() As Double
        Get
            AreaCoveredByVanes = mdblVanesAreaMm2 / ConstantLookup.agy(1049) / objUConv.AreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property TheoreticalDiamOfInletNozzle() As Double
        Get
            TheoreticalDiamOfInletNozzle = TheoreticalDiamOfInletNozzleMm / ConstantLookup.agy(627) / objUConv.TwrDiaConversionFactor
        End Get
    End Property
    Private ReadOnly Property TheoreticalDiamOfInletNozzleMm() As Double
        Get
            ' The diameter of a circle whose area equals the nozzle area left for vanes after the
            ' capture cap is taken off, worked out by CircleDiaCalc.
            TheoreticalDiamOfInletNozzleMm = objTrayFunc.CircleDiaCalc(mdblVanesAreaMm2)
        End Get
    End Property
    Public ReadOnly Property VaneOverlap() As Double
        Get
            VaneOverlap = mdblVaneOverlapMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property DistToVesselWall() As Double
        Get
            DistToVesselWall = mdblDistToVesselWallMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property intNumOfVaneLaddersStackedVertically() As Short
        Get
            ' Without a capture cap, the count CalcEvenflow derived from the maximum vane height
            ' is used; with one, intNumOfLadders is used. Total vanes, ladder plates, crate volume
            ' and the assembly and packing hours all depend on this choice.
            Select Case isCaptureCapApplied
                Case False
                    Return mintNumOfVaneLaddersStacked
                Case Else
                    Return intNumOfLadders
            End Select
        End Get
    End Property
    Public ReadOnly Property WidthOfYEVInletEndM() As Double
        Get
            WidthOfYEVInletEndM = mdblWidthInletEndMm / ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property WidthOfYEVFarEndM() As Double
        Get
            WidthOfYEVFarEndM = mdblWidthFarEndMm / ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property WidthOfYEVInletEnd() As Double
        Get
            WidthOfYEVInletEnd = WidthOfYEVInletEndM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property WidthOfYEVFarEnd() As Double
        Get
            WidthOfYEVFarEnd = WidthOfYEVFarEndM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property YEVCalcLength() As Double
        Get
            YEVCalcLength = mdblYEVCalcLengthMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property MaxBeamsWidth() As Double
        Get
            MaxBeamsWidth = mdblMaxBeamsWidthMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property BeamWidth() As Double
        Get
            BeamWidth = mdblBeamWidthMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    ' Weight
    Public ReadOnly Property CenterBeamsWeight() As Double
        Get
            CenterBeamsWeight = CenterBeamsWeightKg / objUConv.WeightConversionFactor
        End Get
    End Property
    Private ReadOnly Property CenterBeamsWeightKg() As Double
        Get
            ' Int rounds the section sum down before the thickness is applied; for example, a
            ' width of 120.7 plus two heights of 40 gives 200.7, which becomes 200. The length
            ' runs from the first to the last vane, plus the vane radius and agy(645). The product
            ' is divided by agy(1650) and multiplied by agy(1651).
            CenterBeamsWeightKg = Int(mdblBeamWidthMm + BeamHeightMm + BeamHeightMm) * BeamThicknessMm * (mdblXPosLastVaneMm - mdblXPosFirstVaneMm + VaneRadiusMm + ConstantLookup.agy(645)) / ConstantLookup.agy(1650) * ConstantLookup.agy(1651)
        End Get
    End Property
    Public WriteOnly Property MaterialDensity(ByVal intIndex As Short) As Double
        Set(ByVal Value As Double)
            ' When the current F-factor unit ID equals agu(2), the entered value is multiplied by
            ' KgM3toLbFt3CFac before storing; any other unit stores the value unchanged. Read it
            ' back through MaterialDensityKgM3.
            Select Case objUConv.intCurrentFFactorUnitID
                Case ConstantLookup.agu(2)
                    MaterialDensityKgM3(intIndex) = Value * objUConv.KgM3toLbFt3CFac
                Case Else
                    MaterialDensityKgM3(intIndex) = Value
            End Select
        End Set
    End Property
    Public Property MaterialDensityKgM3(ByVal intIndex As Short) As Double
        Get
            MaterialDensityKgM3 = mdblMaterialDensityKgM3(intIndex)
        End Get
        Set(ByVal Value As Double)
            mdblMaterialDensityKgM3(intIndex) = Value
        End Set
    End Property
    Public ReadOnly Property intTotalNumOfVanes() As Short
        Get
            ' Stacked ladders times agu(4) times vanes per ladder. The fabrication hours and the
            ' vane area use this total.
            intTotalNumOfVanes = intNumOfVaneLaddersStackedVertically * ConstantLookup.agu(4) * mintNumOfVanesPerLadder
        End Get
    End Property
    Public ReadOnly Property LengthOfVaneNose() As Double
        Get
            LengthOfVaneNose = LengthOfVaneNoseMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Private ReadOnly Property LengthOfVaneNoseMm() As Double
        Get
            LengthOfVaneNoseMm = ConstantLookup.agy(1446)
        End Get
    End Property
    Public ReadOnly Property TotalAreaOfVanes() As Double
        Get
            TotalAreaOfVanes = TotalAreaOfVanesM2 / objUConv.AreaConversionFactor
        End Get
    End Property
    Private ReadOnly Property TotalAreaOfVanesM2() As Double
        Get
            ' Developed vane length: entrance plus nose plus (exit + agy(1446)) plus an arc term
            ' of agy(1652) × radius × chord angle / agy(1653). This length is multiplied by the
            ' final vane height, scaled by agy(1049) and multiplied by the total vane count. The
            ' nose length and ScrapRatePct also return agy(1446), so that one constant changes all
            ' three.
            TotalAreaOfVanesM2 = (VaneLengthEntranceMm + LengthOfVaneNoseMm + (VaneLengthExitMm + ConstantLookup.agy(1446)) + ConstantLookup.agy(1652) * VaneRadiusMm * VaneChordAngleDeg / ConstantLookup.agy(1653)) * FinalVaneHeightMm / ConstantLookup.agy(1049) * intTotalNumOfVanes
        End Get
    End Property
    Public ReadOnly Property TotalWeightOfVanes() As Double
        Get
            TotalWeightOfVanes = TotalWeightOfVanesKg / objUConv.WeightConversionFactor
        End Get
    End Property
    Private ReadOnly Property TotalWeightOfVanesKg() As Double
        Get
            ' Area times vane thickness in Mm times the selected material's density, divided by
            ' agy(627) to line the Mm thickness up with the base area.
            TotalWeightOfVanesKg = TotalAreaOfVanesM2 * VaneThicknessMm * MaterialDensityKgM3(intMaterialIndex) / ConstantLookup.agy(627)
        End Get
    End Property
    ''' <summary>
    ''' Declared as Double despite its prefix. It is agu(6) plates for each stacked ladder and feeds
    ''' both the plate area and the plate hours.
    ''' </summary>
    Public ReadOnly Property intNumOfLadderPlates() As Double
        Get
            intNumOfLadderPlates = ConstantLookup.agu(6) * intNumOfVaneLaddersStackedVertically
        End Get
    End Property
    Public ReadOnly Property TotalAreaOfLadderPlates() As Double
        Get
            TotalAreaOfLadderPlates = TotalAreaOfLadderPlatesM2 / objUConv.AreaConversionFactor
        End Get
    End Property
    Private ReadOnly Property TotalAreaOfLadderPlatesM2() As Double
        Get
            TotalAreaOfLadderPlatesM2 = mdblLadderWidthMm * mdblLengthOfVaneLaddersMm * intNumOfLadderPlates / ConstantLookup.agy(1049)
        End Get
    End Property
    Public ReadOnly Property TotalWeightOfLadderPlates() As Double
        Get
            TotalWeightOfLadderPlates = TotalWeightOfLadderPlatesKg / objUConv.WeightConversionFactor
        End Get
    End Property
    Private ReadOnly Property TotalWeightOfLadderPlatesKg() As Double
        Get
            ' Uses the ladder thickness CalcEvenflow chose from the ladder length and the diagonal
            ' pitch, so the weight changes when that choice flips.
            TotalWeightOfLadderPlatesKg = TotalAreaOfLadderPlatesM2 * mdblVaneLadderThicknessMm * MaterialDensityKgM3(intMaterialIndex) / ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property FrontSupportBeamHeight() As Double
        Get
            FrontSupportBeamHeight = FrontSupportBeamHeightMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Private ReadOnly Property FrontSupportBeamHeightMm() As Double
        Get
            ' Front support beam height and width both return agy(1441), so the section is square
            ' for any design.
            FrontSupportBeamHeightMm = ConstantLookup.agy(1441)
        End Get
    End Property
    Public ReadOnly Property FrontSupportBeamWidth() As Double
        Get
            FrontSupportBeamWidth = FrontSupportBeamWidthMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Private ReadOnly Property FrontSupportBeamWidthMm() As Double
        Get
            FrontSupportBeamWidthMm = ConstantLookup.agy(1441)
        End Get
    End Property
    Public ReadOnly Property FrontSupportBeamThickness() As Double
        Get
            FrontSupportBeamThickness = FrontSupportBeamThicknessMm / ConstantLookup.agy(627) / objUConv.SmallDimConversionFactor
        End Get
    End Property
    Private ReadOnly Property FrontSupportBeamThicknessMm() As Double
        Get
            FrontSupportBeamThicknessMm = ConstantLookup.agy(359)
        End Get
    End Property
    Public ReadOnly Property WeightOfFrontSupportBeam() As Double
        Get
            WeightOfFrontSupportBeam = WeightOfFrontSupportBeamKg / objUConv.WeightConversionFactor
        End Get
    End Property
    Public ReadOnly Property AreaOfBeams() As Double
        Get
            AreaOfBeams = AreaOfBeamsM2 / objUConv.AreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property WeightOfBeams() As Double
        Get
            WeightOfBeams = WeightOfBeamsKg / objUConv.WeightConversionFactor
        End Get
    End Property
    Private ReadOnly Property WeightOfBeamsKg() As Double
        Get
            WeightOfBeamsKg = AreaOfBeamsM2 * BeamThicknessMm * MaterialDensityKgM3(intMaterialIndex) / ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property ScrapRatePct() As Double
        Get
            ' Returns the same agy(1446) constant as the vane nose length and the exit extension
            ' in the vane area.
            ScrapRatePct = ConstantLookup.agy(1446)
        End Get
    End Property
    ' Cost
    ' PP Cost
    Public ReadOnly Property PicklingCost() As Double
        Get
            PicklingCost = PicklingCostEuro / objUConv.CurrencyConversionFactor
        End Get
    End Property
    Public Property PicklingCostEuro() As Double
        Get
            PicklingCostEuro = mdblPicklingCostEuro
        End Get
        Set(ByVal Value As Double)
            mdblPicklingCostEuro = Value
        End Set
    End Property
    Public ReadOnly Property TransportCost() As Double
        Get
            TransportCost = TransportCostEuro / objUConv.CurrencyConversionFactor
        End Get
    End Property
    Public Property TransportCostEuro() As Double
        Get
            TransportCostEuro = mdblTransportCostEuro
        End Get
        Set(ByVal Value As Double)
            mdblTransportCostEuro = Value
        End Set
    End Property
    ' Material Cost
    Public ReadOnly Property MaterialCostPerMass(ByVal intIndex As Short) As Double
        Get
            ' Uses CurrencyPerMassConversionFactor because the value is a price per mass rather
            ' than a plain currency amount.
            MaterialCostPerMass = MaterialCostEuroKg(intIndex) / objUConv.CurrencyPerMassConversionFactor
        End Get
    End Property
    Public Property MaterialCostEuroKg(ByVal intIndex As Short) As Double
        Get
            MaterialCostEuroKg = mdblMaterialCostEuroKg(intIndex)
        End Get
        Set(ByVal Value As Double)
            mdblMaterialCostEuroKg(intIndex) = Value
        End Set
    End Property
    ' Bolt Costs
    Public ReadOnly Property BoltSetM16Cost(ByVal intIndex As Short) As Double
        Get
            BoltSetM16Cost = BoltSetM16CostEuro(intIndex) / objUConv.CurrencyConversionFactor
        End Get
    End Property
    Public Property BoltSetM16CostEuro(ByVal intIndex As Short) As Double
        Get
            BoltSetM16CostEuro = mdblBoltSetM16CostEuro(intIndex)
        End Get
        Set(ByVal Value As Double)
            mdblBoltSetM16CostEuro(intIndex) = Value
        End Set
    End Property
    Public ReadOnly Property BoltSetM12Cost(ByVal intIndex As Short) As Double
        Get
            BoltSetM12Cost = BoltSetM12CostEuro(intIndex) / objUConv.CurrencyConversionFactor
        End Get
    End Property
    Public Property BoltSetM12CostEuro(ByVal intIndex As Short) As Double
        Get
            BoltSetM12CostEuro = mdblBoltSetM12CostEuro(intIndex)
        End Get
        Set(ByVal Value As Double)
            mdblBoltSetM12CostEuro(intIndex) = Value
        End Set
    End Property
    Public ReadOnly Property WeightOfBolting() As Double
        Get
            WeightOfBolting = WeightOfBoltingKg / objUConv.WeightConversionFactor
        End Get
    End Property
    Private ReadOnly Property WeightOfBoltingKg() As Double
        Get
            ' Each assembly count is multiplied by its own fixed per-set weight, agy(1654) for M16
            ' and agy(1655) for M12.
            WeightOfBoltingKg = intNumOfM16Assemblies * ConstantLookup.agy(1654) + intNumOfM12Assemblies * ConstantLookup.agy(1655)
        End Get
    End Property
    Public ReadOnly Property TotalCostOfBolting() As Double
        Get
            TotalCostOfBolting = TotalCostOfBoltingEuro / objUConv.CurrencyConversionFactor
        End Get
    End Property
    Private ReadOnly Property TotalCostOfBoltingEuro() As Double
        Get
            ' Bolt prices come from the selected material's entries, so changing
            ' intMaterialIndexSet changes the bolting cost.
            TotalCostOfBoltingEuro = intNumOfM16Assemblies * BoltSetM16CostEuro(intMaterialIndex) + intNumOfM12Assemblies * BoltSetM12CostEuro(intMaterialIndex)
        End Get
    End Property
    Public ReadOnly Property TotalPPCost() As Double
        Get
            TotalPPCost = TotalPPCostEuro / objUConv.CurrencyConversionFactor
        End Get
    End Property
    Public ReadOnly Property TotalPPCostEuro() As Double
        Get
            ' When pickling is needed (flag False), the cost is the item count times the per-item
            ' price plus one transport charge; for example, 4 × 50 + 120 = 320. Otherwise agy(492)
            ' is returned.
            Select Case isNotPicklingAndPassivatingRequired
                Case False
                    Return intNumOfPPItems * PicklingCostEuro + TransportCostEuro
                Case Else
                    Return ConstantLookup.agy(492)
            End Select
        End Get
    End Property
    Public ReadOnly Property CratesVolume() As Double
        Get
            CratesVolume = CratesVolumeM3 / objUConv.VolumeConversionFactor
        End Get
    End Property
    Public ReadOnly Property CratesVolumeM3() As Double
        Get
            ' Sums two volumes and divides by agy(1650). The first is the ladder block: vane
            ' height × ladder length × ladder width × stacked count × agy(69). The second is
            ' agy(216) × ladder length × (inlet width + far width) / agy(69).
            CratesVolumeM3 = (FinalVaneHeightMm * mdblLengthOfVaneLaddersMm * mdblLadderWidthMm * intNumOfVaneLaddersStackedVertically * ConstantLookup.agy(69) + ConstantLookup.agy(216) * mdblLengthOfVaneLaddersMm * (mdblWidthInletEndMm + mdblWidthFarEndMm) / ConstantLookup.agy(69)) / ConstantLookup.agy(1650)
        End Get
    End Property
    Public ReadOnly Property MinCrateLength() As Double
        Get
            MinCrateLength = MinCrateLengthMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Private ReadOnly Property MinCrateLengthM() As Double
        Get
            MinCrateLengthM = MinCrateLengthMm / ConstantLookup.agy(627)
        End Get
    End Property
    Private ReadOnly Property MinCrateLengthMm() As Double
        Get
            ' Ladder length plus the agy(560) allowance. BoxInsideLengthM and BoxOutsideLengthM
            ' pick their box band from this length.
            MinCrateLengthMm = mdblLengthOfVaneLaddersMm + ConstantLookup.agy(560)
        End Get
    End Property
    Public ReadOnly Property CrateInsideVolume() As Double
        Get
            CrateInsideVolume = CrateInsideVolumeM3 / objUConv.VolumeConversionFactor
        End Get
    End Property
    Private ReadOnly Property CrateInsideVolumeM3() As Double
        Get
            ' Multiplies the selected band's inside dimensions. The result therefore changes with
            ' MinCrateLengthM through the band search.
            CrateInsideVolumeM3 = BoxInsideLengthM * BoxInsideWidthM * BoxInsideHeightM
        End Get
    End Property
    Public ReadOnly Property CrateInsideVolumeLimit(ByVal intIndex As Short) As Double
        Get
            CrateInsideVolumeLimit = CrateInsideVolumeLimitM3(intIndex) / objUConv.VolumeConversionFactor
        End Get
    End Property
    Private ReadOnly Property CrateInsideVolumeLimitM3(ByVal intIndex As Short) As Double
        Get
            ' The volume of the band's inside limit box. PackagingCostPerVolume divides by it, so
            ' a band with a zero dimension makes that Double result infinite or NaN.
            CrateInsideVolumeLimitM3 = BoxInsideLengthLimitM(intIndex) * BoxInsideWidthLimitM(intIndex) * BoxInsideHeightLimitM(intIndex)
        End Get
    End Property
    Public ReadOnly Property CrateOutsideVolume() As Double
        Get
            CrateOutsideVolume = CrateOutsideVolumeM3 / objUConv.VolumeConversionFactor
        End Get
    End Property
    Private ReadOnly Property CrateOutsideVolumeM3() As Double
        Get
            CrateOutsideVolumeM3 = BoxOutsideLengthM * BoxOutsideWidthM * BoxOutsideHeightM
        End Get
    End Property
    Public ReadOnly Property CrateOutsideVolumeLimit(ByVal intIndex As Short) As Double
        Get
            CrateOutsideVolumeLimit = CrateOutsideVolumeLimitM3(intIndex) / objUConv.VolumeConversionFactor
        End Get
    End Property
    Private ReadOnly Property CrateOutsideVolumeLimitM3(ByVal intIndex As Short) As Double
        Get
            CrateOutsideVolumeLimitM3 = BoxOutsideLengthLimitM(intIndex) * BoxOutsideWidthLimitM(intIndex) * BoxOutsideHeightLimitM(intIndex)
        End Get
    End Property
    Public ReadOnly Property CrateWeight() As Double
        Get
            CrateWeight = CrateWeightKg / objUConv.WeightConversionFactor
        End Get
    End Property
    Public ReadOnly Property CrateWeightKg() As Double
        Get
            ' A direct alias of BoxWeightKg, kept as a public Kg value beside the display-unit
            ' CrateWeight.
            CrateWeightKg = BoxWeightKg
        End Get
    End Property
    Public ReadOnly Property NumOfExpectedHours() As Double
        Get
            NumOfExpectedHours = mdblNumOfExpectedHours
        End Get
    End Property
    Public WriteOnly Property NumOfExpectedHoursSet() As Double
        Set(ByVal Value As Double)
            mdblNumOfExpectedHours = Value
        End Set
    End Property
    Public ReadOnly Property NumOfProgrammingHours() As Double
        Get
            ' A capture cap adds agy(222) to the default programming hours, which raises
            ' EngineeringCostEuro.
            Select Case isCaptureCapApplied
                Case False
                    Return mdblDefaultNumOfProgrammingHours
                Case Else
                    Return mdblDefaultNumOfProgrammingHours + ConstantLookup.agy(222)
            End Select
        End Get
    End Property
    Public ReadOnly Property DefaultNumOfProgrammingHours() As Double
        Get
            DefaultNumOfProgrammingHours = mdblDefaultNumOfProgrammingHours
        End Get
    End Property
    Public WriteOnly Property DefaultNumOfProgrammingHoursSet() As Double
        Set(ByVal Value As Double)
            mdblDefaultNumOfProgrammingHours = Value
        End Set
    End Property
    Public ReadOnly Property EngineeringHourCost() As Double
        Get
            EngineeringHourCost = mdblEngineeringHourCostEuro / objUConv.CurrencyConversionFactor
        End Get
    End Property
    Public Property EngineeringHourCostEuro() As Double
        Get
            EngineeringHourCostEuro = mdblEngineeringHourCostEuro
        End Get
        Set(ByVal Value As Double)
            mdblEngineeringHourCostEuro = Value
        End Set
    End Property
    Public ReadOnly Property ShopHourCost() As Double
        Get
            ShopHourCost = mdblShopHourCostEuro / objUConv.CurrencyConversionFactor
        End Get
    End Property
    Public Property ShopHourCostEuro() As Double
        Get
            ShopHourCostEuro = mdblShopHourCostEuro
        End Get
        Set(ByVal Value As Double)
            mdblShopHourCostEuro = Value
        End Set
    End Property
    Public ReadOnly Property EngineeringCost() As Double
        Get
            EngineeringCost = EngineeringCostEuro / objUConv.CurrencyConversionFactor
        End Get
    End Property
    Public ReadOnly Property EngineeringCostEuro() As Double
        Get
            ' The rate multiplies the expected hours plus the programming hours, so the
            ' capture-cap flag also changes this cost.
            EngineeringCostEuro = EngineeringHourCostEuro * (NumOfExpectedHours + NumOfProgrammingHours)
        End Get
    End Property
    Public ReadOnly Property CoverPlateCostHours() As Double
        Get
            CoverPlateCostHours = mdblCoverPlateCostHours
        End Get
    End Property
    Public WriteOnly Property CoverPlateCostHoursSet() As Double
        Set(ByVal Value As Double)
            mdblCoverPlateCostHours = Value
        End Set
    End Property
#Region "Fabrication Man Hours: Vanes Cover Plate Selection"
    Public ReadOnly Property VanesCostHours() As Double
        Get
            VanesCostHours = mdblVanesCostHours
        End Get
    End Property
    Public WriteOnly Property VanesCostHoursSet() As Double
        Set(ByVal Value As Double)
            mdblVanesCostHours = Value
        End Set
    End Property
    Public ReadOnly Property FabVanesHours() As Double
        Get
            ' The per-vane hour figure times the total vane count, which itself depends on the
            ' stacked-ladder choice.
            FabVanesHours = VanesCostHours * intTotalNumOfVanes
        End Get
    End Property
    Public ReadOnly Property LadderPlatesCostHours() As Double
        Get
            LadderPlatesCostHours = mdblLadderPlatesCostHours
        End Get
    End Property
    Public WriteOnly Property LadderPlatesCostHoursSet() As Double
        Set(ByVal Value As Double)
            mdblLadderPlatesCostHours = Value
        End Set
    End Property
    Public ReadOnly Property FabLadderPlatesHours() As Double
        Get
            FabLadderPlatesHours = LadderPlatesCostHours * intNumOfLadderPlates
        End Get
    End Property
    Public ReadOnly Property BeamsCostHours() As Double
        Get
            BeamsCostHours = mdblBeamsCostHours
        End Get
    End Property
    Public WriteOnly Property BeamsCostHoursSet() As Double
        Set(ByVal Value As Double)
            mdblBeamsCostHours = Value
        End Set
    End Property
    Public ReadOnly Property CaptureCapCostHours() As Double
        Get
            CaptureCapCostHours = mdblCaptureCapCostHours
        End Get
    End Property
    Public WriteOnly Property CaptureCapCostHoursSet() As Double
        Set(ByVal Value As Double)
            mdblCaptureCapCostHours = Value
        End Set
    End Property
    Public ReadOnly Property FabCaptureCapHours() As Double
        Get
            ' Returns the capture-cap hours only when the cap is applied, and agy(492) otherwise.
            Select Case isCaptureCapApplied
                Case True
                    Return CaptureCapCostHours
                Case Else
                    Return ConstantLookup.agy(492)
            End Select
        End Get
    End Property
#End Region
#Region "Fabrication Man Hours: Assembly per Length"
    Public ReadOnly Property FabAssemblyHours() As Double
        Get
            ' Converts the YEV length to the base unit with agy(627), multiplies it by the
            ' stacked-ladder count and looks the total up in the assembly-hour bands.
            FabAssemblyHours = AssemblyHoursCalc(mdblYEVCalcLengthMm / ConstantLookup.agy(627) * intNumOfVaneLaddersStackedVertically)
        End Get
    End Property
    Public ReadOnly Property AssemblyHoursCalc(ByVal TotalLgtM As Double) As Double
        Get
            ' Tests the bounds agy(156), agy(623), agy(1050) and agy(622) in order and returns the
            ' hours element agu(2) to agu(5) for the first bound the length does not exceed. A
            ' length equal to a bound falls in that bound's band, and anything above the last
            ' bound uses agu(6).
            Select Case (TotalLgtM <= ConstantLookup.agy(156))
                Case True
                    Return mdblAssemblyHoursLimits(ConstantLookup.agu(2))
                Case Else
                    Select Case (TotalLgtM <= ConstantLookup.agy(623))
                        Case True
                            Return mdblAssemblyHoursLimits(ConstantLookup.agu(3))
                        Case Else
                            Select Case (TotalLgtM <= ConstantLookup.agy(1050))
                                Case True
                                    Return mdblAssemblyHoursLimits(ConstantLookup.agu(4))
                                Case Else
                                    Select Case (TotalLgtM <= ConstantLookup.agy(622))
                                        Case True
                                            Return mdblAssemblyHoursLimits(ConstantLookup.agu(5))
                                        Case Else
                                            Return mdblAssemblyHoursLimits(ConstantLookup.agu(6))
                                    End Select
                            End Select
                    End Select
            End Select
        End Get
    End Property
    Public ReadOnly Property AssemblyHoursLimits(ByVal intIndex As Short) As Double
        Get
            AssemblyHoursLimits = mdblAssemblyHoursLimits(intIndex)
        End Get
    End Property
    Public WriteOnly Property AssemblyHoursLimitsSet(ByVal intIndex As Short) As Double
        Set(ByVal Value As Double)
            mdblAssemblyHoursLimits(intIndex) = Value
        End Set
    End Property
    Public ReadOnly Property FabPackingHours() As Double
        Get
            ' Uses the same total length as FabAssemblyHours, so both figures come from the same
            ' band.
            FabPackingHours = PackingHoursCalc(mdblYEVCalcLengthMm / ConstantLookup.agy(627) * intNumOfVaneLaddersStackedVertically)
        End Get
    End Property
    Public ReadOnly Property PackingHoursCalc(ByVal TotalLgtM As Double) As Double
        Get
            ' The same thresholds and index mapping as AssemblyHoursCalc, so the packing and
            ' assembly bands stay aligned; changing one requires the same change in the other.
            Select Case (TotalLgtM <= ConstantLookup.agy(156))
                Case True
                    Return mdblPackingHoursLimits(ConstantLookup.agu(2))
                Case Else
                    Select Case (TotalLgtM <= ConstantLookup.agy(623))
                        Case True
                            Return mdblPackingHoursLimits(ConstantLookup.agu(3))
                        Case Else
                            Select Case (TotalLgtM <= ConstantLookup.agy(1050))
                                Case True
                                    Return mdblPackingHoursLimits(ConstantLookup.agu(4))
                                Case Else
                                    Select Case (TotalLgtM <= ConstantLookup.agy(622))
                                        Case True
                                            Return mdblPackingHoursLimits(ConstantLookup.agu(5))
                                        Case Else
                                            Return mdblPackingHoursLimits(ConstantLookup.agu(6))
                                    End Select
                            End Select
                    End Select
            End Select
        End Get
    End Property
    Public ReadOnly Property PackingHoursLimits(ByVal intIndex As Short) As Double
        Get
            PackingHoursLimits = mdblPackingHoursLimits(intIndex)
        End Get
    End Property
    Public WriteOnly Property PackingHoursLimitsSet(ByVal intIndex As Short) As Double
        Set(ByVal Value As Double)
            mdblPackingHoursLimits(intIndex) = Value
        End Set
    End Property
#End Region
#End Region
#Region "Packaging"
    Public ReadOnly Property Limits(ByVal intIndex As Short) As Double
        Get
            ' Length band bounds in the base unit. The box-length searches compare MinCrateLengthM
            ' against them.
            Limits = mdblLimitsM(intIndex) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public Property LimitsM(ByVal intIndex As Short) As Double
        Get
            LimitsM = mdblLimitsM(intIndex)
        End Get
        Set(ByVal Value As Double)
            mdblLimitsM(intIndex) = Value
        End Set
    End Property
    Public ReadOnly Property PackagingCostLimit(ByVal intIndex As Short) As Double
        Get
            PackagingCostLimit = PackagingCostLimitEuro(intIndex) / objUConv.CurrencyConversionFactor
        End Get
    End Property
    Public Property PackagingCostLimitEuro(ByVal intIndex As Short) As Double
        Get
            PackagingCostLimitEuro = mdblPackagingCostLimitEuro(intIndex)
        End Get
        Set(ByVal Value As Double)
            mdblPackagingCostLimitEuro(intIndex) = Value
        End Set
    End Property
    Public ReadOnly Property PackagingCost() As Double
        Get
            PackagingCost = PackagingCostEuro / objUConv.CurrencyConversionFactor
        End Get
    End Property
    Public ReadOnly Property PackagingCostPerVolume(ByVal intIndex As Short) As Double
        Get
            ' The band's cost limit divided by that band's inside volume, then scaled by
            ' CurrencyPerVolumeConversionFactor.
            PackagingCostPerVolume = PackagingCostLimitEuro(intIndex) / CrateInsideVolumeLimitM3(intIndex) / objUConv.CurrencyPerVolumeConversionFactor
        End Get
    End Property
    Public ReadOnly Property BoxInsideLengthLimit(ByVal intIndex As Short) As Double
        Get
            BoxInsideLengthLimit = BoxInsideLengthLimitM(intIndex) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public Property BoxInsideLengthLimitM(ByVal intIndex As Short) As Double
        Get
            BoxInsideLengthLimitM = mdblBoxInsideLengthLimitM(intIndex)
        End Get
        Set(ByVal Value As Double)
            mdblBoxInsideLengthLimitM(intIndex) = Value
        End Set
    End Property
    Public ReadOnly Property BoxInsideLength() As Double
        Get
            BoxInsideLength = BoxInsideLengthM / objUConv.LengthConversionFactor
        End Get
    End Property
    Private ReadOnly Property BoxInsideLengthM() As Double
        Get
            ' Walks the band indices from agu(3) to agu(9) and stops at the first limit strictly
            ' above MinCrateLengthM. It then returns the box length at that index minus agu(3), so
            ' the box table is offset from the limits table. A length equal to a limit moves on to
            ' the next band, and if no limit is larger, the entry at agu(9) is returned.
            For intIndex As Short = ConstantLookup.agu(3) To ConstantLookup.agu(9)
                If MinCrateLengthM < LimitsM(intIndex) Then
                    Return mdblBoxInsideLengthLimitM(intIndex - ConstantLookup.agu(3))
                End If
            Next
            Return mdblBoxInsideLengthLimitM(ConstantLookup.agu(9))
        End Get
    End Property
    Public ReadOnly Property BoxInsideWidthLimit(ByVal intIndex As Short) As Double
        Get
            BoxInsideWidthLimit = BoxInsideWidthLimitM(intIndex) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public Property BoxInsideWidthLimitM(ByVal intIndex As Short) As Double
        Get
            BoxInsideWidthLimitM = mdblBoxInsideWidthLimitM(intIndex)
        End Get
        Set(ByVal Value As Double)
            mdblBoxInsideWidthLimitM(intIndex) = Value
        End Set
    End Property
    Public ReadOnly Property BoxInsideWidth() As Double
        Get
            BoxInsideWidth = BoxInsideWidthM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property BoxInsideHeightLimit(ByVal intIndex As Short) As Double
        Get
            BoxInsideHeightLimit = BoxInsideHeightLimitM(intIndex) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public Property BoxInsideHeightLimitM(ByVal intIndex As Short) As Double
        Get
            BoxInsideHeightLimitM = mdblBoxInsideHeightLimitM(intIndex)
        End Get
        Set(ByVal Value As Double)
            mdblBoxInsideHeightLimitM(intIndex) = Value
        End Set
    End Property
    Public ReadOnly Property BoxInsideHeight() As Double
        Get
            BoxInsideHeight = BoxInsideHeightM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property BoxOutsideLengthLimit(ByVal intIndex As Short) As Double
        Get
            BoxOutsideLengthLimit = BoxOutsideLengthLimitM(intIndex) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public Property BoxOutsideLengthLimitM(ByVal intIndex As Short) As Double
        Get
            BoxOutsideLengthLimitM = mdblBoxOutsideLengthLimitM(intIndex)
        End Get
        Set(ByVal Value As Double)
            mdblBoxOutsideLengthLimitM(intIndex) = Value
        End Set
    End Property
    Public ReadOnly Property BoxOutsideLength() As Double
        Get
            BoxOutsideLength = BoxOutsideLengthM / objUConv.LengthConversionFactor
        End Get
    End Property
    Private ReadOnly Property BoxOutsideLengthM() As Double
        Get
            ' The same band search as BoxInsideLengthM, so the inside and outside lengths always
            ' come from the same band.
            For intIndex As Short = ConstantLookup.agu(3) To ConstantLookup.agu(9)
                If MinCrateLengthM < LimitsM(intIndex) Then
                    Return mdblBoxOutsideLengthLimitM(intIndex - ConstantLookup.agu(3))
                End If
            Next
            Return mdblBoxOutsideLengthLimitM(ConstantLookup.agu(9))
        End Get
    End Property
    Public ReadOnly Property BoxOutsideWidthLimit(ByVal intIndex As Short) As Double
        Get
            BoxOutsideWidthLimit = BoxOutsideWidthLimitM(intIndex) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public Property BoxOutsideWidthLimitM(ByVal intIndex As Short) As Double
        Get
            BoxOutsideWidthLimitM = mdblBoxOutsideWidthLimitM(intIndex)
        End Get
        Set(ByVal Value As Double)
            mdblBoxOutsideWidthLimitM(intIndex) = Value
        End Set
    End Property
    Public ReadOnly Property BoxOutsideWidth() As Double
        Get
            BoxOutsideWidth = BoxOutsideWidthM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property BoxOutsideHeightLimit(ByVal intIndex As Short) As Double
        Get
            BoxOutsideHeightLimit = BoxOutsideHeightLimitM(intIndex) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public Property BoxOutsideHeightLimitM(ByVal intIndex As Short) As Double
        Get
            BoxOutsideHeightLimitM = mdblBoxOutsideHeightLimitM(intIndex)
        End Get
        Set(ByVal Value As Double)
            mdblBoxOutsideHeightLimitM(intIndex) = Value
        End Set
    End Property
    Public ReadOnly Property BoxOutsideHeight() As Double
        Get
            BoxOutsideHeight = BoxOutsideHeightM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property BoxWeightLimit(ByVal intIndex As Short) As Double
        Get
            BoxWeightLimit = BoxWeightLimitKg(intIndex) / objUConv.WeightConversionFactor
        End Get
    End Property
    Public Property BoxWeightLimitKg(ByVal intIndex As Short) As Double
        Get
            BoxWeightLimitKg = mdblBoxWeightLimitKg(intIndex)
        End Get
        Set(ByVal Value As Double)
            mdblBoxWeightLimitKg(intIndex) = Value
        End Set
    End Property
    Public ReadOnly Property BoxWeight() As Double
        Get
            BoxWeight = BoxWeightKg / objUConv.WeightConversionFactor
        End Get
    End Property
    Public ReadOnly Property WeightOfLadderPlusVanes() As Double
        Get
            WeightOfLadderPlusVanes = WeightOfLadderPlusVanesKg / objUConv.WeightConversionFactor
        End Get
    End Property
    Public ReadOnly Property CrateDiagonalLength(ByVal intIndex As Short) As Double
        Get
            CrateDiagonalLength = CrateDiagonalLengthM(intIndex) / objUConv.LengthConversionFactor
        End Get
    End Property
    Private ReadOnly Property CrateDiagonalLengthM(ByVal intIndex As Short) As Double
        Get
            ' The diagonal across the band's inside length and width, built from their agy(69)
            ' powers under Math.Sqrt.
            CrateDiagonalLengthM = Math.Sqrt(BoxInsideLengthLimitM(intIndex) ^ ConstantLookup.agy(69) + BoxInsideWidthLimitM(intIndex) ^ ConstantLookup.agy(69))
        End Get
    End Property
#End Region
#Region "Calculation Currency"
    Public Property PoundToEuro() As Double
        Get
            PoundToEuro = mdblPoundToEuro
        End Get
        Set(ByVal Value As Double)
            mdblPoundToEuro = Value
        End Set
    End Property
    Public Property USDToEuro() As Double
        Get
            USDToEuro = mdblUSDToEuro
        End Get
        Set(ByVal Value As Double)
            mdblUSDToEuro = Value
        End Set
    End Property
    Public Property ZoneName() As String
        Get
            ZoneName = mstrZoneName
        End Get
        Set(ByVal Value As String)
            mstrZoneName = Value
        End Set
    End Property
    Public Property Description() As String
        Get
            Description = mstrDescription
        End Get
        Set(ByVal Value As String)
            mstrDescription = Value
        End Set
    End Property
    Public Property strKGDSUnits() As String
        Get
            strKGDSUnits = mstrKGDSUnits
        End Get
        Set(ByVal Value As String)
            mstrKGDSUnits = Value
        End Set
    End Property
#End Region
#Region "Plate Lengths"
    Public ReadOnly Property PlateLtoMLength() As Double
        Get
            PlateLtoMLength = PlateLtoMLengthM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public Property PlateLtoMLengthM() As Double
        Get
            Return mdblPlateLtoMLengthM
        End Get
        Set(ByVal Value As Double)
            mdblPlateLtoMLengthM = Value
        End Set
    End Property
    Public ReadOnly Property PlatePlusLadderLtoMLength() As Double
        Get
            PlatePlusLadderLtoMLength = PlatePlusLadderLtoMLengthM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property PlatePlusLadderMtoKLength() As Double
        Get
            PlatePlusLadderMtoKLength = PlatePlusLadderMtoKLengthM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property PlateLWidth() As Double
        Get
            PlateLWidth = PlateLWidthM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public Property PlateLWidthM() As Double
        Get
            ' A stored width that is not positive falls back to agy(236). CalcEvenflow uses this
            ' width to count the blades on each L plate.
            Select Case mdblPlateLWidthM
                Case Is > ConstantLookup.agy(492)
                    Return mdblPlateLWidthM
                Case Else
                    Return ConstantLookup.agy(236)
            End Select
        End Get
        Set(ByVal Value As Double)
            mdblPlateLWidthM = Value
        End Set
    End Property
    Public ReadOnly Property PlateMtoKLength() As Double
        Get
            PlateMtoKLength = PlateMtoKLengthM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public Property PlateMtoKLengthM() As Double
        Get
            ' A stored length that is not positive falls back to agy(51). It feeds
            ' PlatePlusLadderMtoKLengthM and so the M-plate point L1.
            Select Case mdblPlateMtoKLengthM
                Case Is > ConstantLookup.agy(492)
                    Return mdblPlateMtoKLengthM
                Case Else
                    Return ConstantLookup.agy(51)
            End Select
        End Get
        Set(ByVal Value As Double)
            mdblPlateMtoKLengthM = Value
        End Set
    End Property
    Public ReadOnly Property PlateMWidth() As Double
        Get
            PlateMWidth = PlateMWidthM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public Property PlateMWidthM() As Double
        Get
            ' Unlike the L width, this getter has no fallback. The stored value goes straight into
            ' the blade count shared by the M and K plates.
            Return mdblPlateMWidthM
        End Get
        Set(ByVal Value As Double)
            mdblPlateMWidthM = Value
        End Set
    End Property
    Public ReadOnly Property FlangeHeightFront() As Double
        Get
            FlangeHeightFront = FlangeHeightFrontM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public Property FlangeHeightFrontM() As Double
        Get
            ' A value that is not positive falls back to agy(639), the same constant used as the
            ' horizontal vane-radius default.
            Select Case mdblFlangeHeightFrontM
                Case Is > ConstantLookup.agy(492)
                    Return mdblFlangeHeightFrontM
                Case Else
                    Return ConstantLookup.agy(639)
            End Select
        End Get
        Set(ByVal Value As Double)
            mdblFlangeHeightFrontM = Value
        End Set
    End Property
    Public ReadOnly Property FlangeHeightFrontMm() As Double
        Get
            FlangeHeightFrontMm = FlangeHeightFrontM * ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property FlangeHeightFrontEnd() As Double
        Get
            FlangeHeightFrontEnd = FlangeHeightFrontEndM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public Property FlangeHeightFrontEndM() As Double
        Get
            Return mdblFlangeHeightFrontEndM
        End Get
        Set(ByVal Value As Double)
            mdblFlangeHeightFrontEndM = Value
        End Set
    End Property
    Public ReadOnly Property FlangeHeightFrontEndMm() As Double
        Get
            FlangeHeightFrontEndMm = FlangeHeightFrontEndM * ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property FlangeHeightMPlate() As Double
        Get
            FlangeHeightMPlate = FlangeHeightMPlateM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public Property FlangeHeightMPlateM() As Double
        Get
            Return mdblFlangeHeightMPlateM
        End Get
        Set(ByVal Value As Double)
            mdblFlangeHeightMPlateM = Value
        End Set
    End Property
    Public ReadOnly Property FlangeHeightMPlateMm() As Double
        Get
            FlangeHeightMPlateMm = FlangeHeightMPlateM * ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property FlangeHeightLPlate() As Double
        Get
            FlangeHeightLPlate = FlangeHeightLPlateM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public Property FlangeHeightLPlateM() As Double
        Get
            Return mdblFlangeHeightLPlateM
        End Get
        Set(ByVal Value As Double)
            mdblFlangeHeightLPlateM = Value
        End Set
    End Property
    Public ReadOnly Property FlangeHeightLPlateMm() As Double
        Get
            FlangeHeightLPlateMm = FlangeHeightLPlateM * ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property FlangeHeightKPlate() As Double
        Get
            FlangeHeightKPlate = FlangeHeightKPlateM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public Property FlangeHeightKPlateM() As Double
        Get
            Return mdblFlangeHeightKPlateM
        End Get
        Set(ByVal Value As Double)
            mdblFlangeHeightKPlateM = Value
        End Set
    End Property
    Public ReadOnly Property FlangeHeightKPlateMm() As Double
        Get
            FlangeHeightKPlateMm = FlangeHeightKPlateM * ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property SegmentLength() As Double
        Get
            SegmentLength = mdblSegmentLengthMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property FrontCPWidth() As Double
        Get
            FrontCPWidth = FrontCPWidthM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property FrontCPWidthM() As Double
        Get
            FrontCPWidthM = mdblFrontCPWidthMm / ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property EntranceWidth() As Double
        Get
            EntranceWidth = mdblEntranceWidthMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property TotalStraightLength() As Double
        Get
            TotalStraightLength = mdblTotalStraightLengthMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property FrontCPMaxWidth() As Double
        Get
            FrontCPMaxWidth = mdblFrontCPMaxWidthMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property FrontCPRestWidth() As Double
        Get
            FrontCPRestWidth = mdblFrontCPRestWidthMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property LengthEndPlateWith1Blade() As Double
        Get
            LengthEndPlateWith1Blade = mdblLengthEndPlate1BladeMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property LengthEndPlateWith2Blades() As Double
        Get
            LengthEndPlateWith2Blades = mdblLengthEndPlate2BladesMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property EndPlateWith() As Double
        Get
            EndPlateWith = mdblEndPlateWidthMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property PlateLMaxWidth() As Double
        Get
            PlateLMaxWidth = mdblPlateLMaxWidthMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property PlateLActualWidth() As Double
        Get
            PlateLActualWidth = PlateLActualWidthM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property PlateLActualWidthM() As Double
        Get
            PlateLActualWidthM = mdblPlateLActualWidthMm / ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property PlateLPointL1() As Double
        Get
            PlateLPointL1 = mdblPlateLPointL1Mm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property PlateLValidationLength() As Double
        Get
            PlateLValidationLength = mdblPlateLValidationLengthMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property LengthCoveredByLPlates() As Double
        Get
            LengthCoveredByLPlates = mdblLengthCoveredByLPlatesMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property FinalLengthCoveredByLPlates() As Double
        Get
            FinalLengthCoveredByLPlates = mdblFinalLengthCoveredByLPlatesMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property PlateMMaxWidth() As Double
        Get
            PlateMMaxWidth = mdblPlateMMaxWidthMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property PlateMActualWidth() As Double
        Get
            PlateMActualWidth = PlateMActualWidthM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property PlateMActualWidthM() As Double
        Get
            PlateMActualWidthM = mdblPlateMActualWidthMm / ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property PlateMPointL1() As Double
        Get
            PlateMPointL1 = mdblPlateMPointL1Mm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property PlateMValidationLength() As Double
        Get
            PlateMValidationLength = mdblPlateMValidationLengthMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property LengthCoveredByMPlates() As Double
        Get
            LengthCoveredByMPlates = mdblLengthCoveredByMPlatesMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property FinalLengthCoveredByMPlates() As Double
        Get
            FinalLengthCoveredByMPlates = mdblFinalLengthCoveredByMPlatesMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property PlateKMaxWidth() As Double
        Get
            PlateKMaxWidth = mdblPlateKMaxWidthMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property PlateKActualWidth() As Double
        Get
            PlateKActualWidth = PlateKActualWidthM / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property PlateKActualWidthM() As Double
        Get
            PlateKActualWidthM = mdblPlateKActualWidthMm / ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property MinWidthEndPlate() As Double
        Get
            MinWidthEndPlate = MinWidthEndPlateMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property LengthEndPlateWith1K() As Double
        Get
            LengthEndPlateWith1K = LengthEndPlateWith1KMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property LengthEndPlateWith2K() As Double
        Get
            LengthEndPlateWith2K = LengthEndPlateWith2KMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property LengthEndPlateWith3K() As Double
        Get
            LengthEndPlateWith3K = LengthEndPlateWith3KMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property LengthRemainingToBeCoveredAfterLandMPlates() As Double
        Get
            LengthRemainingToBeCoveredAfterLandMPlates = LengthRemainingAfterLandMPlatesMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property KEndPlatesWidth() As Double
        Get
            KEndPlatesWidth = KEndPlatesWidthMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property MEndPlatesWidth() As Double
        Get
            MEndPlatesWidth = MEndPlatesWidthMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property LEndPlatesWidth() As Double
        Get
            LEndPlatesWidth = LEndPlatesWidthMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property EndPlatesWidthAfterLMorKPlates() As Double
        Get
            EndPlatesWidthAfterLMorKPlates = EndPlatesWidthAfterLMorKPlatesMm / ConstantLookup.agy(627) / objUConv.LengthConversionFactor
        End Get
    End Property

#End Region
#Region "Additional Report Variable"
    Public ReadOnly Property ActualVanePitchMm() As Double
        Get
            ActualVanePitchMm = mdblActualVanePitchMm
        End Get
    End Property
    Public ReadOnly Property intNumOfVaneLaddersStacked() As Short
        Get
            intNumOfVaneLaddersStacked = mintNumOfVaneLaddersStacked
        End Get
    End Property
    Public ReadOnly Property intNumOfVanesPerLadder() As Short
        Get
            intNumOfVanesPerLadder = mintNumOfVanesPerLadder
        End Get
    End Property
    Public ReadOnly Property EstimatedNumOfVanes() As Double
        Get
            EstimatedNumOfVanes = mdblEstimatedNumOfVanes
        End Get
    End Property
    Public ReadOnly Property VaneOverlapMm() As Double
        Get
            VaneOverlapMm = mdblVaneOverlapMm
        End Get
    End Property
    Public ReadOnly Property YEVCalcLengthMm() As Double
        Get
            YEVCalcLengthMm = mdblYEVCalcLengthMm
        End Get
    End Property
    Public ReadOnly Property PlatePlusLadderLtoMLengthM() As Double
        Get
            ' The plate length plus agy(69) ladder widths, with the ladder width converted from
            ' Mm. CalcEvenflow compares this length with the interpolated width to find point L1.
            PlatePlusLadderLtoMLengthM = PlateLtoMLengthM + ConstantLookup.agy(69) * mdblLadderWidthMm / ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property PlatePlusLadderMtoKLengthM() As Double
        Get
            PlatePlusLadderMtoKLengthM = PlateMtoKLengthM + ConstantLookup.agy(69) * mdblLadderWidthMm / ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property intNumOfVanes() As Short
        Get
            intNumOfVanes = mintNumOfVanes
        End Get
    End Property
    Public ReadOnly Property intEndPlatesToFitManway() As Short
        Get
            intEndPlatesToFitManway = mintEndPlatesToFitManway
        End Get
    End Property
    Public ReadOnly Property intNumOfBladesLType() As Short
        Get
            intNumOfBladesLType = mintNumOfBladesLType
        End Get
    End Property
    Public ReadOnly Property intMaxNumOfBladesLType() As Short
        Get
            intMaxNumOfBladesLType = mintMaxNumOfBladesLType
        End Get
    End Property
    Public ReadOnly Property intNumOfLPlates() As Short
        Get
            intNumOfLPlates = mintNumOfLPlates
        End Get
    End Property
    ''' <summary>
    ''' Returns the Short field as a Double for reporting.
    ''' </summary>
    Public ReadOnly Property intFinalNumOfLBlades() As Double
        Get
            intFinalNumOfLBlades = mintFinalNumOfLBlades
        End Get
    End Property
    Public ReadOnly Property intMaxNumOfBladesMType() As Short
        Get
            intMaxNumOfBladesMType = mintMaxNumOfBladesMType
        End Get
    End Property
    Public ReadOnly Property intNumOfMPlates() As Short
        Get
            intNumOfMPlates = mintNumOfMPlates
        End Get
    End Property
    Public ReadOnly Property intNumOfBladesMorKType() As Short
        Get
            intNumOfBladesMorKType = mintNumOfBladesMorKType
        End Get
    End Property
    ''' <summary>
    ''' Private Double view of the final M blade count, used only by MEndPlatesWidthMm.
    ''' </summary>
    Private ReadOnly Property FinalNumOfMBlades() As Double
        Get
            FinalNumOfMBlades = mintFinalNumOfMBlades
        End Get
    End Property
    Public ReadOnly Property intMaxNumOfBladesKType() As Short
        Get
            intMaxNumOfBladesKType = mintMaxNumOfBladesKType
        End Get
    End Property
    Public ReadOnly Property intRemainingNumOfBlades() As Double
        Get
            intRemainingNumOfBlades = mintRemainingNumOfBlades
        End Get
    End Property
    Public ReadOnly Property intBladesRequiredToCoverKPlates() As Double
        Get
            intBladesRequiredToCoverKPlates = mintBladesRequiredToCoverKPlates
        End Get
    End Property
    Public ReadOnly Property intNumOfBladesToFitManway() As Double
        Get
            intNumOfBladesToFitManway = mintNumOfBladesToFitManway
        End Get
    End Property
    Public ReadOnly Property intNumOfBladesCoverByEndPlate() As Double
        Get
            intNumOfBladesCoverByEndPlate = mintNumOfBladesCoverByEndPlate
        End Get
    End Property
#End Region
#End Region
#Region "Calculations"
    ''' <summary>
    ''' Runs the whole design in one pass. It computes chord and pitch, vane count and positions,
    ''' ladder angle and width, stacked heights and capture cap, outline widths and lengths, and
    ''' then the split of the straight length into end plates and L, M and K plates. The steps must
    ''' stay in this order because each reads fields set above it. No input is validated, and a zero
    ''' pitch or zero plate width propagates into the divisions below.
    ''' </summary>
    Public Sub CalcEvenflow()
        ' Splits the vane arc into X and Y chord components from the radius and the chord angle in
        ' radians.
        mdblChordX = (ConstantLookup.agy(222) - Math.Cos(VaneChordAngleRad)) * VaneRadiusMm
        mdblChordY = Math.Sin(VaneChordAngleRad) * VaneRadiusMm
        mdblChordLength = Math.Sqrt(mdblChordX ^ ConstantLookup.agy(69) + mdblChordY ^ ConstantLookup.agy(69))
        ' Scales the chord by the pitch-to-chord ratio; for example, a ratio of 0.8 on a 100 chord
        ' gives an estimated pitch of 80.
        mdblEstimatedVanePitchMm = PitchChordRatio * mdblChordLength

        ' The setback formula takes a square root of the difference of the diameters' agy(69)
        ' powers, so it runs only when the vessel is wider than the nozzle; otherwise Math.Sqrt
        ' would return NaN. A nozzle protrusion larger than the setback replaces it.
        If VesselDiaMm > InletNozzleDiaMm Then
            mdblInletToVesselMm = (VesselDiaMm - Math.Sqrt(VesselDiaMm ^ ConstantLookup.agy(69) - InletNozzleDiaMm ^ ConstantLookup.agy(69))) / ConstantLookup.agy(69)
            If InletNozzleProtrusionMm > mdblInletToVesselMm Then mdblInletToVesselMm = InletNozzleProtrusionMm
        Else
            mdblInletToVesselMm = ConstantLookup.agy(492)
        End If

        ' A horizontal vessel scales the nozzle diameter by agy(21). A vertical one subtracts the
        ' wall allowance, setback, nozzle clearance and end extension from the vessel diameter.
        If isVesselHorizontal = True Then
            mdblAutoCalcYEVLengthMm = InletNozzleDiaMm * ConstantLookup.agy(21)
        Else
            mdblAutoCalcYEVLengthMm = VesselDiaMm - MinRequiredDistToVesselWallMm - mdblInletToVesselMm - NozzleToInletClearanceMm - ExtensionAfterLastVaneMm
        End If

        ' Divides only by a positive estimated pitch. Otherwise the estimate falls back and vanes
        ' per ladder become agu(2).
        If mdblEstimatedVanePitchMm > ConstantLookup.agy(492) Then
            mdblEstimatedNumOfVanes = ActualDistanceYEVBladesMm / mdblEstimatedVanePitchMm
            ' Adds agy(1656), formats the value with the StringTable.agu(21366) pattern and parses
            ' it back with Val. The parsed number is stored as the Short vane count.
            mintNumOfVanesPerLadder = Val(Format(mdblEstimatedNumOfVanes + ConstantLookup.agy(1656), StringTable.agu(21366)))
        Else
            mdblEstimatedNumOfVanes = ConstantLookup.agy(492)
            mintNumOfVanesPerLadder = ConstantLookup.agu(2)
        End If

        ' Spreads the distance left after one vane's radius, entrance length and thickness over
        ' the gaps between vanes. The guard avoids dividing when there is no more than one gap to
        ' share.
        If mintNumOfVanesPerLadder > ConstantLookup.agu(3) Then
            mdblActualVanePitchMm = (ActualDistanceYEVBladesMm - VaneRadiusMm - VaneLengthEntranceMm - VaneThicknessMm) / (mintNumOfVanesPerLadder - ConstantLookup.agy(222))
        Else
            mdblActualVanePitchMm = ConstantLookup.agy(492)
        End If

        ' A horizontal vessel centres the first vane on the blade distance divided by agy(69). A
        ' vertical one measures from the vessel's half-width less the setback and the nozzle
        ' clearance.
        If isVesselHorizontal = True Then
            mdblCenterDistanceFirstVaneMm = ActualDistanceYEVBladesMm / ConstantLookup.agy(69)
        Else
            mdblCenterDistanceFirstVaneMm = VesselDiaMm / ConstantLookup.agy(69) - mdblInletToVesselMm - NozzleToInletClearanceMm
        End If

        mdblDepthOfVaneMm = VaneThicknessMm + VaneRadiusMm + VaneLengthEntranceMm
        ' Reads ActualVanePitchMm, which returns the pitch just stored above.
        mdblVaneSpreadMm = (mintNumOfVanesPerLadder - ConstantLookup.agu(3)) * ActualVanePitchMm
        ' A positive offset means the vane spread reaches past the first-vane centre distance;
        ' only that case gets a ladder angle below.
        mdblLadderXOffsetMm = -mdblCenterDistanceFirstVaneMm + mdblVaneSpreadMm
        ' Because the offset already subtracts the centre distance, the two cancel. The ladder
        ' length is therefore the clearance plus the spread, entrance, radius and agy(21).
        mdblLengthOfVaneLaddersMm = NozzleToInletClearanceMm + mdblCenterDistanceFirstVaneMm + mdblLadderXOffsetMm + VaneLengthEntranceMm + VaneRadiusMm + ConstantLookup.agy(21)
        If mintNumOfVanesPerLadder > ConstantLookup.agu(3) Then
            mdblEquidistantSpacingZMm = DistFirstVaneFromSymmetryPlaneMm / (mintNumOfVanesPerLadder - ConstantLookup.agy(222))
        Else
            mdblEquidistantSpacingZMm = ConstantLookup.agy(492)
        End If

        ' A ladder longer than agy(1657), or a combined X/Z pitch of agy(560) or less, gets the
        ' agy(359) thickness; any other gets agy(21). VB's Or evaluates both sides, which here has
        ' no side effect.
        If mdblLengthOfVaneLaddersMm > ConstantLookup.agy(1657) Or Math.Sqrt(mdblActualVanePitchMm ^ ConstantLookup.agy(69) + mdblEquidistantSpacingZMm ^ ConstantLookup.agy(69)) <= ConstantLookup.agy(560) Then
            mdblVaneLadderThicknessMm = ConstantLookup.agy(359)
        Else
            mdblVaneLadderThicknessMm = ConstantLookup.agy(21)
        End If

        ' The first vane sits after the nozzle clearance and the wall setback. The last vane adds
        ' the gaps times the pitch, and the back face adds the vane depth.
        mdblXPosFirstVaneMm = NozzleToInletClearanceMm + mdblInletToVesselMm
        mdblXPosLastVaneMm = mdblXPosFirstVaneMm + ((mintNumOfVanesPerLadder - ConstantLookup.agy(222)) * mdblActualVanePitchMm)
        mdblBackOfLastVaneMm = mdblXPosLastVaneMm + mdblDepthOfVaneMm
        ' The wall distance is always computed for the L:D report. The plain distance reports
        ' agy(492) for horizontal vessels.
        mdblDistToVesselWallLDMm = VesselDiaMm - mdblBackOfLastVaneMm - ExtensionAfterLastVaneMm
        If isVesselHorizontal = True Then
            mdblDistToVesselWallMm = ConstantLookup.agy(492)
        Else
            mdblDistToVesselWallMm = mdblDistToVesselWallLDMm
        End If

        ' The angle is the arctangent of the first vane's Z offset over the spread, and it is set
        ' only when the ladder offset is positive; otherwise it falls back.
        If mdblLadderXOffsetMm > ConstantLookup.agy(492) Then
            mdblLadderAngleRad = Math.Atan((InletNozzleDiaMm / ConstantLookup.agy(69) + ClearanceFirstVaneToNozzleWallMm) / mdblVaneSpreadMm)
        Else
            mdblLadderAngleRad = ConstantLookup.agy(492)
        End If
        ' The angle agy(359), scaled by the same Pi / agy(1442) factor as VaneChordAngleRad, plus
        ' the ladder angle. It gives the exit limb's direction for the width projection.
        Dim dblAlf As Double = ConstantLookup.agy(359) * objUConv.Pi / ConstantLookup.agy(1442) + mdblLadderAngleRad
        ' Projects the entrance, curved part and exit limb across the ladder with sines and
        ' cosines of both angles and adds agy(1050). The total is then rounded through agy(1656)
        ' and the same Format/Val pattern used for the vane count.
        mdblLadderWidthMm = Val(Format(ConstantLookup.agy(1050) + VaneLengthEntranceMm * Math.Sin(mdblLadderAngleRad) + (VaneRadiusMm + ConstantLookup.agy(21)) * Math.Cos(mdblLadderAngleRad) + (VaneRadiusMm + ConstantLookup.agy(21)) * Math.Sin(dblAlf) + VaneLengthExitMm * Math.Cos(dblAlf) + ConstantLookup.agy(1656), StringTable.agu(21366)))

        ' The largest height whose rectangle with the ladder width still fits within the manway
        ' opening less clearance, as the diagonal. A ladder wider than that opening makes
        ' Math.Sqrt return NaN.
        mdblMaxVaneHeightMm = Val(Format(Math.Sqrt((ManwayDiaMm - ManwayClearanceMm) ^ ConstantLookup.agy(69) - mdblLadderWidthMm ^ ConstantLookup.agy(69)) + ConstantLookup.agy(1656), StringTable.agu(21366)))
        ' Takes agy(69) ladder-plate thicknesses off the maximum height, giving the vane height
        ' used when a capture cap is applied.
        mdblHeightOfVanesMm = mdblMaxVaneHeightMm - ConstantLookup.agy(69) * mdblVaneLadderThicknessMm
        If mdblMaxVaneHeightMm > ConstantLookup.agy(492) Then
            ' Fix truncates the active height over the maximum height before agy(222) is added.
            ' For example, 830 / 300 = 2.77 truncates to 2.
            mintNumOfVaneLaddersStacked = Fix((InletNozzleDiaMm + ConstantLookup.agy(561)) / mdblMaxVaneHeightMm) + ConstantLookup.agy(222)
        Else
            mintNumOfVaneLaddersStacked = ConstantLookup.agu(3)
        End If

        ' Removes the plate thicknesses between the stacked ladders from the active height and
        ' shares the rest evenly among them.
        mdblVaneHeightMm = (InletNozzleDiaMm + ConstantLookup.agy(561) - ((mintNumOfVaneLaddersStacked * ConstantLookup.agu(4)) - ConstantLookup.agu(4)) * mdblVaneLadderThicknessMm) / mintNumOfVaneLaddersStacked
        ' Uses the same per-side count minus agu(3) as intNumOfLadders, times the maximum height.
        mdblTotalHtCoveredByLaddersMm = (intNumOfVaneLaddersPerSide - ConstantLookup.agu(3)) * mdblMaxVaneHeightMm
        ' The capture cap covers whatever nozzle height (plus agy(622)) the ladders leave
        ' uncovered; when ladders cover it all, the height falls back.
        If InletNozzleDiaMm + ConstantLookup.agy(622) > mdblTotalHtCoveredByLaddersMm Then
            mdblCaptureCapNozzleHtMm = InletNozzleDiaMm + ConstantLookup.agy(622) - mdblTotalHtCoveredByLaddersMm
        Else
            mdblCaptureCapNozzleHtMm = ConstantLookup.agy(492)
        End If

        ' dbl is a scratch value reused below for different quantities. Here it is the product
        ' under the chord root, and it becomes non-positive when the cap height reaches the nozzle
        ' diameter.
        Dim dbl As Double = ConstantLookup.agy(1050) * mdblCaptureCapNozzleHtMm * (InletNozzleDiaMm / ConstantLookup.agy(69) - mdblCaptureCapNozzleHtMm / ConstantLookup.agy(69))
        If dbl > ConstantLookup.agy(492) Then
            mdblCutOutChordMm = Math.Sqrt(dbl)
        Else
            mdblCutOutChordMm = ConstantLookup.agy(492)
        End If

        If mdblCutOutChordMm > ConstantLookup.agy(492) Then
            ' The cap area comes from the cap height and the chord. The guard stops a division by
            ' a zero chord.
            mdblCaptureCapAreaMm2 = mdblCaptureCapNozzleHtMm / (ConstantLookup.agy(623) * mdblCutOutChordMm) * (ConstantLookup.agy(21) * mdblCaptureCapNozzleHtMm ^ ConstantLookup.agy(69) + ConstantLookup.agy(156) * mdblCutOutChordMm ^ ConstantLookup.agy(69))
        Else
            mdblCaptureCapAreaMm2 = ConstantLookup.agy(492)
        End If

        ' Not clamped, so it goes negative when the ladders cover more than the active height.
        mdblCaptureCapHeightMm = TotalHtOfEvenflowActiveAreaMm - mdblTotalHtCoveredByLaddersMm
        mdblInletNozzleAreaMm2 = objTrayFunc.CircleAreaCalc(InletNozzleDiaMm)
        ' The vane area is whatever nozzle area the capture cap leaves.
        ' TheoreticalDiamOfInletNozzleMm turns it back into a diameter.
        mdblVanesAreaMm2 = mdblInletNozzleAreaMm2 - mdblCaptureCapAreaMm2

        ' The same formula and guard as mdblEquidistantSpacingZMm, so both fields always hold the
        ' same value.
        If mintNumOfVanesPerLadder > ConstantLookup.agu(3) Then
            mdblVanePitchZMm = DistFirstVaneFromSymmetryPlaneMm / (mintNumOfVanesPerLadder - ConstantLookup.agy(222))
        Else
            mdblVanePitchZMm = ConstantLookup.agy(492)
        End If

        ' A positive result means consecutive vanes overlap along X by that much; a negative one
        ' is the gap between them.
        mdblVaneOverlapMm = mdblDepthOfVaneMm - mdblActualVanePitchMm
        ' dbl now holds the cosine of the ladder angle. The guard prevents dividing the ladder
        ' width by a non-positive cosine.
        dbl = Math.Cos(mdblLadderAngleRad)
        If dbl > ConstantLookup.agy(492) Then
            ' Twice the truncated first-vane Z position plus twice the ladder width (less
            ' agy(1050)) stretched by the cosine, both doubled through agy(69).
            mdblWidthInletEndMm = ConstantLookup.agy(69) * intZPosOfTheFirstVaneMm + ConstantLookup.agy(69) * ((mdblLadderWidthMm - ConstantLookup.agy(1050)) / dbl)
        Else
            mdblWidthInletEndMm = ConstantLookup.agy(492)
        End If

        mdblWidthFarEndMm = ConstantLookup.agy(69) * mdblLadderWidthMm - (ConstantLookup.agy(1334) + ConstantLookup.agy(69) * Math.Tan(mdblLadderAngleRad) * (mdblDepthOfVaneMm + VaneThicknessMm + ConstantLookup.agy(622)))
        ' Only a vertical vessel whose protrusion is exactly agy(492) measures from the back of
        ' the last vane; every other case sums the vane span, clearance, depth and extension. VB's
        ' And evaluates both tests.
        If isVesselHorizontal = False And InletNozzleProtrusionMm = ConstantLookup.agy(492) Then
            mdblYEVCalcLengthMm = mdblBackOfLastVaneMm + ExtensionAfterLastVaneMm - ConstantLookup.agy(1446)
        Else
            mdblYEVCalcLengthMm = mdblXPosLastVaneMm - mdblXPosFirstVaneMm + NozzleToInletClearanceMm + mdblDepthOfVaneMm + ExtensionAfterLastVaneMm
        End If

        ' Fix truncates the agy(216) power of the difference between the opening's and the beam
        ' height's agy(69) powers. A beam taller than the opening makes this NaN.
        mdblMaxBeamsWidthMm = Fix(((ManwayDiaMm - ManwayClearanceMm) ^ ConstantLookup.agy(69) - BeamHeightMm ^ ConstantLookup.agy(69)) ^ ConstantLookup.agy(216))

        If intNumOfBeams > ConstantLookup.agu(2) Then
            mdblBeamWidthMm = mdblWidthInletEndMm / intNumOfBeams
        Else
            mdblBeamWidthMm = ConstantLookup.agy(492)
        End If

        ' The ratio is tested against agy(222) before Math.Acos, whose result is NaN for arguments
        ' above 1; above the bound, agy(626) is used instead.
        If mdblWidthInletEndMm / (ConstantLookup.agy(69) * FrontCoverRadiusMm) > ConstantLookup.agy(222) Then
            dbl = ConstantLookup.agy(626)
        Else
            dbl = Math.Acos(mdblWidthInletEndMm / (ConstantLookup.agy(69) * FrontCoverRadiusMm))
        End If

        ' The front segment depth is the radius times (agy(222) minus the sine of the angle just
        ' found).
        mdblSegmentLengthMm = FrontCoverRadiusMm * (ConstantLookup.agy(222) - Math.Sin(dbl))
        ' The front cover plate spans from the wall offset to the first vane's entrance plus
        ' radius.
        mdblFrontCPWidthMm = mdblXPosFirstVaneMm + VaneLengthEntranceMm + VaneRadiusMm - OffsetFromWallMm
        ' Interpolates the outline width linearly from the inlet-end width toward the far-end
        ' width at the front plate's edge, measured from the segment along the YEV length past the
        ' segment.
        mdblEntranceWidthMm = mdblWidthInletEndMm - (((mdblWidthInletEndMm - mdblWidthFarEndMm) * (mdblFrontCPWidthMm - mdblSegmentLengthMm)) / (mdblYEVCalcLengthMm - mdblSegmentLengthMm))
        ' The straight length is what the blade plates must cover after the front cover plate.
        mdblTotalStraightLengthMm = mdblYEVCalcLengthMm - mdblFrontCPWidthMm
        ' Whole vanes that fit: 2950 / 83 = 35.54 floors to 35. A zero pitch makes the quotient
        ' infinite, and the conversion to Short throws OverflowException.
        mintNumOfVanes = Math.Floor(mdblTotalStraightLengthMm / mdblActualVanePitchMm)
        ' Uses the full manway diameter with the front-end flange height. The maximum vane height,
        ' by contrast, subtracts ManwayClearanceMm.
        mdblFrontCPMaxWidthMm = Math.Sqrt(ManwayDiaMm * ManwayDiaMm - FlangeHeightFrontEndMm * FlangeHeightFrontEndMm)
        ' The leftover length after whole pitches, always less than one pitch; for example, 2950 −
        ' 35 × 83 = 45.
        mdblFrontCPRestWidthMm = mdblTotalStraightLengthMm - (mintNumOfVanes * mdblActualVanePitchMm)
        ' Widths at the positions one and two pitches in from the far end, interpolated from the
        ' entrance width toward the far-end width.
        mdblLengthEndPlate1BladeMm = mdblEntranceWidthMm + (((mdblTotalStraightLengthMm - mdblFrontCPRestWidthMm - mdblActualVanePitchMm) * (mdblWidthFarEndMm - mdblEntranceWidthMm)) / mdblTotalStraightLengthMm)
        mdblLengthEndPlate2BladesMm = mdblEntranceWidthMm + (((mdblTotalStraightLengthMm - mdblFrontCPRestWidthMm - (mdblActualVanePitchMm * ConstantLookup.agy(69))) * (mdblWidthFarEndMm - mdblEntranceWidthMm)) / mdblTotalStraightLengthMm)
        ' An end plate is sized with one blade if both its width and its length would exceed the
        ' manway limit, with two blades under the same test, and with agu(4) otherwise. For
        ' example, rest 45 plus pitch 83 gives 128, which exceeds a 120 limit.
        If (mdblFrontCPRestWidthMm + mdblActualVanePitchMm) > mdblFrontCPMaxWidthMm And mdblLengthEndPlate1BladeMm > mdblFrontCPMaxWidthMm Then
            mintEndPlatesToFitManway = ConstantLookup.agu(2)
        ElseIf (mdblFrontCPRestWidthMm + (mdblActualVanePitchMm * ConstantLookup.agy(69))) > mdblFrontCPMaxWidthMm And (mdblLengthEndPlate2BladesMm) > mdblFrontCPMaxWidthMm Then
            mintEndPlatesToFitManway = ConstantLookup.agu(3)
        Else
            mintEndPlatesToFitManway = ConstantLookup.agu(4)
        End If

        ' The end plate's blades times the pitch plus the leftover; a count of 2 with pitch 83 and
        ' rest 45 gives 211.
        mdblEndPlateWidthMm = (mintEndPlatesToFitManway * mdblActualVanePitchMm) + mdblFrontCPRestWidthMm
        mdblPlateLMaxWidthMm = Math.Sqrt(ManwayDiaMm * ManwayDiaMm - FlangeHeightLPlateMm * FlangeHeightLPlateMm)
        ' Blades that fit the requested L plate width, floored, before the manway cap is applied
        ' below.
        mintNumOfBladesLType = Math.Floor(ConstantLookup.agy(627) * PlateLWidthM / mdblActualVanePitchMm)
        mintMaxNumOfBladesLType = mintNumOfBladesLType
        ' Caps the count at the blades that fit the manway limit; for example, a request for 6
        ' with 400 / 83 = 4.81 is capped to 4.
        If mintNumOfBladesLType > Math.Floor(mdblPlateLMaxWidthMm / mdblActualVanePitchMm) Then mintMaxNumOfBladesLType = Math.Floor(mdblPlateLMaxWidthMm / mdblActualVanePitchMm)
        ' The usable L plate width is the capped count times the pitch, so 4 × 83 = 332.
        mdblPlateLActualWidthMm = mintMaxNumOfBladesLType * mdblActualVanePitchMm
        ' Finds where along the straight length the interpolated width equals the
        ' plate-plus-ladder length. With the entrance wider than the far end, the point is
        ' negative when the entrance is already narrower than that length.
        mdblPlateLPointL1Mm = mdblTotalStraightLengthMm * (mdblEntranceWidthMm - (PlatePlusLadderLtoMLengthM * ConstantLookup.agy(627))) / (mdblEntranceWidthMm - mdblWidthFarEndMm)
        ' Clamps L1 to the range from agy(492) to the straight length less the end plate, so L
        ' plates never claim the end plate's length.
        If mdblPlateLPointL1Mm < ConstantLookup.agy(492) Then
            mdblPlateLValidationLengthMm = ConstantLookup.agy(492)
        Else
            If mdblPlateLPointL1Mm > mdblTotalStraightLengthMm - mdblEndPlateWidthMm Then
                mdblPlateLValidationLengthMm = mdblTotalStraightLengthMm - mdblEndPlateWidthMm
            Else
                mdblPlateLValidationLengthMm = mdblPlateLPointL1Mm
            End If
        End If

        ' Rounds up so the plates reach past L1; for example, 950 / 332 = 2.86 becomes 3 plates.
        mintNumOfLPlates = Math.Ceiling(mdblPlateLValidationLengthMm / mdblPlateLActualWidthMm)
        ' Three 332 plates cover 996, which can overshoot the available length; the test below
        ' handles that case.
        mdblLengthCoveredByLPlatesMm = mintNumOfLPlates * mdblPlateLActualWidthMm
        ' Uses intFinalNumOfLPlates, which may differ from the ceiling count just found.
        mdblFinalLengthCoveredByLPlatesMm = intFinalNumOfLPlates * mdblPlateLActualWidthMm
        ' When the rounded-up plates overshoot, the leftover after the end plate and the final L
        ' coverage is expressed in pitches. The Double quotient is rounded to the nearest whole
        ' number when stored in the Short; for example, (2950 − 211 − 664) / 83 = 25.
        If mdblLengthCoveredByLPlatesMm > mdblTotalStraightLengthMm - mdblEndPlateWidthMm Then
            mintFinalNumOfLBlades = (mdblTotalStraightLengthMm - mdblEndPlateWidthMm - mdblFinalLengthCoveredByLPlatesMm) / mdblActualVanePitchMm
        Else
            mintFinalNumOfLBlades = ConstantLookup.agu(2)
        End If

        ' One blade count is computed for the M width and shared by the M and K plates before each
        ' is capped by its own manway limit.
        mintNumOfBladesMorKType = Math.Floor(ConstantLookup.agy(627) * PlateMWidthM / mdblActualVanePitchMm)
        mdblPlateMMaxWidthMm = Math.Sqrt(ManwayDiaMm * ManwayDiaMm - FlangeHeightMPlateMm * FlangeHeightMPlateMm)
        mintMaxNumOfBladesMType = mintNumOfBladesMorKType
        ' The same cap as for L plates, using the M flange height.
        If mintNumOfBladesMorKType > Math.Floor(mdblPlateMMaxWidthMm / mdblActualVanePitchMm) Then mintMaxNumOfBladesMType = Math.Floor(mdblPlateMMaxWidthMm / mdblActualVanePitchMm)
        mdblPlateMActualWidthMm = mintMaxNumOfBladesMType * mdblActualVanePitchMm
        ' Uses the M-to-K plate-plus-ladder length in the same interpolation as L1.
        mdblPlateMPointL1Mm = mdblTotalStraightLengthMm * (mdblEntranceWidthMm - (PlatePlusLadderMtoKLengthM * ConstantLookup.agy(627))) / (mdblEntranceWidthMm - mdblWidthFarEndMm)
        If mdblPlateMPointL1Mm < ConstantLookup.agy(492) Then
            mdblPlateMValidationLengthMm = ConstantLookup.agy(492)
        Else
            ' The upper clamp also subtracts the final L coverage, so the M plates start where the
            ' L plates end.
            If mdblPlateMPointL1Mm > mdblTotalStraightLengthMm - mdblEndPlateWidthMm - mdblFinalLengthCoveredByLPlatesMm Then
                mdblPlateMValidationLengthMm = mdblTotalStraightLengthMm - mdblEndPlateWidthMm - mdblFinalLengthCoveredByLPlatesMm
            Else
                mdblPlateMValidationLengthMm = mdblPlateMPointL1Mm
            End If
        End If

        ' Rounds up in the same way as the L plate count.
        mintNumOfMPlates = Math.Ceiling(mdblPlateMValidationLengthMm / mdblPlateMActualWidthMm)
        mdblLengthCoveredByMPlatesMm = mintNumOfMPlates * mdblPlateMActualWidthMm
        mdblFinalLengthCoveredByMPlatesMm = intFinalNumOfMPlates * mdblPlateMActualWidthMm
        ' The overshoot test counts the L coverage as well, matching the clamp above.
        If mdblLengthCoveredByMPlatesMm + mdblFinalLengthCoveredByLPlatesMm > mdblTotalStraightLengthMm - mdblEndPlateWidthMm Then
            mintFinalNumOfMBlades = (mdblTotalStraightLengthMm - mdblEndPlateWidthMm - mdblFinalLengthCoveredByMPlatesMm - mdblFinalLengthCoveredByLPlatesMm) / mdblActualVanePitchMm
        Else
            mintFinalNumOfMBlades = ConstantLookup.agu(2)
        End If

        ' K plates start from the shared M/K count and are capped by their own flange-height
        ' limit.
        mdblPlateKMaxWidthMm = Math.Sqrt(ManwayDiaMm * ManwayDiaMm - FlangeHeightKPlateMm * FlangeHeightKPlateMm)
        mintMaxNumOfBladesKType = mintNumOfBladesMorKType
        If mintNumOfBladesMorKType > Math.Floor(mdblPlateKMaxWidthMm / mdblActualVanePitchMm) Then mintMaxNumOfBladesKType = Math.Floor(mdblPlateKMaxWidthMm / mdblActualVanePitchMm)
        mdblPlateKActualWidthMm = mintMaxNumOfBladesKType * mdblActualVanePitchMm

        ' Counts the blades left after the L plates, the M plates and the end-plate blades, using
        ' the capped per-plate counts. Example: 40 − 2 × 3 − 2 × 4 − 2 = 24.
        mintRemainingNumOfBlades = mintNumOfVanes - mintNumOfLPlates * mintMaxNumOfBladesLType - mintNumOfMPlates * mintMaxNumOfBladesMType - mintEndPlatesToFitManway
        ' The blades left over after whole K plates, found as the remainder minus the floor
        ' multiple; for example, 24 with 5 per plate gives 24 − 20 = 4.
        mintBladesRequiredToCoverKPlates = mintRemainingNumOfBlades - (Math.Floor(mintRemainingNumOfBlades / (mintMaxNumOfBladesKType)) * mintMaxNumOfBladesKType)
        ' Whole pitches that fit between the leftover and the front manway limit; for example,
        ' (560 − 45) / 83 = 6.2 floors to 6.
        mintNumOfBladesToFitManway = Math.Floor((mdblFrontCPMaxWidthMm - mdblFrontCPRestWidthMm) / mdblActualVanePitchMm)
        ' The end plate takes the K leftover plus its own blades when that sum is strictly below
        ' the manway count, and the manway count otherwise. For example, 4 + 2 = 6 is not below 6,
        ' so it takes 6.
        If mintBladesRequiredToCoverKPlates + mintEndPlatesToFitManway < mintNumOfBladesToFitManway Then
            mintNumOfBladesCoverByEndPlate = mintBladesRequiredToCoverKPlates + mintEndPlatesToFitManway
        Else
            mintNumOfBladesCoverByEndPlate = mintNumOfBladesToFitManway
        End If
    End Sub
#End Region
#Region "Remainder"
    Public ReadOnly Property intRemainingBladesToBeCovered() As Double
        Get
            ' Blades the end plate could not take. It is zero when the strict-less branch applied;
            ' for example, a limit of 4 against 6 leaves 2.
            intRemainingBladesToBeCovered = mintBladesRequiredToCoverKPlates + mintEndPlatesToFitManway - mintNumOfBladesCoverByEndPlate
        End Get
    End Property
#End Region
#Region "KEndPlates"
    Private ReadOnly Property MinWidthEndPlateMm() As Double
        Get
            ' The leftover length plus the end plate's blades times the pitch; for example, 45 + 5
            ' × 83 = 460.
            MinWidthEndPlateMm = mdblFrontCPRestWidthMm + mintNumOfBladesCoverByEndPlate * mdblActualVanePitchMm
        End Get
    End Property
    Private ReadOnly Property LengthEndPlateWith1KMm() As Double
        Get
            ' Interpolates from the far-end width toward the entrance width at a distance of the
            ' end plate plus one K plate along the straight length. For example, 400 + 815 × 300 /
            ' 3000 = 481.5.
            LengthEndPlateWith1KMm = mdblWidthFarEndMm + (MinWidthEndPlateMm + mdblPlateKActualWidthMm) * (mdblEntranceWidthMm - mdblWidthFarEndMm) / mdblTotalStraightLengthMm
        End Get
    End Property
    Private ReadOnly Property LengthEndPlateWith2KMm() As Double
        Get
            LengthEndPlateWith2KMm = mdblWidthFarEndMm + (MinWidthEndPlateMm + (ConstantLookup.agy(69) * mdblPlateKActualWidthMm)) * (mdblEntranceWidthMm - mdblWidthFarEndMm) / mdblTotalStraightLengthMm
        End Get
    End Property
    Private ReadOnly Property LengthEndPlateWith3KMm() As Double
        Get
            LengthEndPlateWith3KMm = mdblWidthFarEndMm + (MinWidthEndPlateMm + (ConstantLookup.agy(21) * mdblPlateKActualWidthMm)) * (mdblEntranceWidthMm - mdblWidthFarEndMm) / mdblTotalStraightLengthMm
        End Get
    End Property
    Public ReadOnly Property intEndPlatesWithKPlatesToFitManway() As Short
        Get
            ' Tries one, two and three K plates in turn and returns agu(2), agu(3) or agu(4) for
            ' the first that exceeds the manway limit in both width and interpolated length, or
            ' agu(5) if none does. The first test starts from MinWidthEndPlateMm; the later two
            ' start from the leftover width alone.
            If MinWidthEndPlateMm + mdblPlateKActualWidthMm > mdblFrontCPMaxWidthMm And LengthEndPlateWith1KMm > mdblFrontCPMaxWidthMm Then
                Return ConstantLookup.agu(2)
            ElseIf mdblFrontCPRestWidthMm + mdblPlateKActualWidthMm * ConstantLookup.agy(69) > mdblFrontCPMaxWidthMm And LengthEndPlateWith2KMm > mdblFrontCPMaxWidthMm Then
                Return ConstantLookup.agu(3)
            ElseIf mdblFrontCPRestWidthMm + mdblPlateKActualWidthMm * ConstantLookup.agy(21) > mdblFrontCPMaxWidthMm And LengthEndPlateWith3KMm > mdblFrontCPMaxWidthMm Then
                Return ConstantLookup.agu(4)
            Else
                Return ConstantLookup.agu(5)
            End If
        End Get
    End Property
    Private ReadOnly Property LengthRemainingAfterLandMPlatesMm() As Double
        Get
            ' The straight length left after the final L and M coverage. It ignores the end plate
            ' width.
            LengthRemainingAfterLandMPlatesMm = mdblTotalStraightLengthMm - mdblFinalLengthCoveredByLPlatesMm - mdblFinalLengthCoveredByMPlatesMm
        End Get
    End Property
    Private ReadOnly Property KEndPlatesWidthMm() As Double
        Get
            ' The end plate's minimum width plus intMaxNumOfKPlateStill K plate widths.
            KEndPlatesWidthMm = MinWidthEndPlateMm + intMaxNumOfKPlateStill * mdblPlateKActualWidthMm
        End Get
    End Property
    Private ReadOnly Property MEndPlatesWidthMm() As Double
        Get
            ' The end plate width plus the final M blades times the pitch.
            MEndPlatesWidthMm = mdblEndPlateWidthMm + FinalNumOfMBlades * mdblActualVanePitchMm
        End Get
    End Property
    Private ReadOnly Property LEndPlatesWidthMm() As Double
        Get
            LEndPlatesWidthMm = mdblEndPlateWidthMm + intFinalNumOfLBlades * mdblActualVanePitchMm
        End Get
    End Property
    Public ReadOnly Property intNumOfVanesToBeCoveredByKPlates() As Double
        Get
            ' Starts from the vane count and subtracts the blades on the final L plates, the final
            ' M plates, the end plate, the K leftover and the K plates already counted.
            intNumOfVanesToBeCoveredByKPlates = mintNumOfVanes - mintMaxNumOfBladesLType * intFinalNumOfLPlates - mintMaxNumOfBladesMType * intFinalNumOfMPlates - mintEndPlatesToFitManway - mintBladesRequiredToCoverKPlates - intMaxNumOfKPlateStill * mintMaxNumOfBladesKType
        End Get
    End Property
    Public ReadOnly Property intFinalNumOfKPlates() As Double
        Get
            ' A plain Double division with no rounding, so 24 / 6 gives 4 and 25 / 6 gives about
            ' 4.17.
            intFinalNumOfKPlates = intNumOfVanesToBeCoveredByKPlates / mintMaxNumOfBladesKType
        End Get
    End Property
#End Region
End Class
End Namespace
