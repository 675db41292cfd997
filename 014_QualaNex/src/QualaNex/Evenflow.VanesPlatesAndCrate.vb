Option Strict Off
Option Explicit On

Namespace QualaNex
Partial Public Class Evenflow

    ''' <summary>
    ''' Makes the converter and geometry functions, and the material, cost and crate tables, which
    ''' are indexed up to agu(9) like the crate bands.
    ''' </summary>
    Public Sub New()
        objUConv = New VelteRio.UConv
        objTrayFunc = New AlleRio.TrayFunc
        Dim intLast As Short = CShort(App.ConstantLookup.agu(9))
        ReDim mstrMaterial(intLast)
        ReDim mdblMaterialCostEuroKg(intLast)
        ReDim mdblBoltSetM16CostEuro(intLast)
        ReDim mdblBoltSetM12CostEuro(intLast)
        ReDim mdblMaterialDensityKgM3(intLast)
        ReDim mdblAssemblyHoursLimits(intLast)
        ReDim mdblPackingHoursLimits(intLast)
        ReDim mdblSpareLimits(intLast)
        ReDim mdblBoxInsideLengthLimitM(intLast)
        ReDim mdblBoxInsideWidthLimitM(intLast)
        ReDim mdblBoxInsideHeightLimitM(intLast)
        ReDim mdblBoxOutsideLengthLimitM(intLast)
        ReDim mdblBoxOutsideWidthLimitM(intLast)
        ReDim mdblBoxOutsideHeightLimitM(intLast)
        ReDim mdblBoxWeightLimitKg(intLast)
        ReDim mdblPackagingCostLimitEuro(intLast)
        ReDim mdblLimitsM(intLast)
        ReDim mstrCommentLine(App.ConstantLookup.agu(38) - 1)
    End Sub

#Region " Vane length and L:D ratio "
    Public ReadOnly Property PitchChordRatio() As Double
        Get
            Return mdblPitchChordRatio
        End Get
    End Property

    ''' <summary> The L:D ratio the automatic YEV length gives for the nozzle. </summary>
    Public ReadOnly Property LDRatioWithAutoCalc() As Double
        Get
            If InletNozzleDiaMm > 0 Then Return mdblAutoCalcYEVLengthMm / InletNozzleDiaMm
            Return 0
        End Get
    End Property

    ''' <summary> The L:D ratio in force, entered or default. </summary>
    Public ReadOnly Property LDRatioWithManualCalc() As Double
        Get
            Return LDRatio
        End Get
    End Property

    ''' <summary> The length the vanes take: the automatic length, cut to the L:D ratio's length. </summary>
    Public ReadOnly Property ActualDistanceYEVBladesMm() As Double
        Get
            Return Math.Min(mdblAutoCalcYEVLengthMm, MaxYEVLengthFromLDRatioMm)
        End Get
    End Property

    Public ReadOnly Property intNumOfVaneLaddersPerSide() As Short
        Get
            Return mintNumOfVaneLaddersStacked
        End Get
    End Property
#End Region

#Region " Plates "
    ''' <summary> One L plate fewer when the L plates run into the end plate. </summary>
    Public ReadOnly Property intFinalNumOfLPlates() As Short
        Get
            If mdblLengthCoveredByLPlatesMm > mdblTotalStraightLengthMm - mdblEndPlateWidthMm And mintNumOfLPlates > 0 Then Return CShort(mintNumOfLPlates - 1)
            Return mintNumOfLPlates
        End Get
    End Property

    ''' <summary> One M plate fewer when the M plates, after the final L plates, run into the end plate. </summary>
    Public ReadOnly Property intFinalNumOfMPlates() As Short
        Get
            If mdblLengthCoveredByMPlatesMm + mdblFinalLengthCoveredByLPlatesMm > mdblTotalStraightLengthMm - mdblEndPlateWidthMm And mintNumOfMPlates > 0 Then Return CShort(mintNumOfMPlates - 1)
            Return mintNumOfMPlates
        End Get
    End Property

    ''' <summary> The K plates that still pass the manway beside the end plate. </summary>
    Public ReadOnly Property intMaxNumOfKPlateStill() As Short
        Get
            Return intEndPlatesWithKPlatesToFitManway
        End Get
    End Property

    ''' <summary> End plate width after loose M blades, else loose L blades, else the K plates. </summary>
    Private ReadOnly Property EndPlatesWidthAfterLMorKPlatesMm() As Double
        Get
            If mintFinalNumOfMBlades > 0 Then Return MEndPlatesWidthMm
            If mintFinalNumOfLBlades > 0 Then Return LEndPlatesWidthMm
            Return KEndPlatesWidthMm
        End Get
    End Property
#End Region

#Region " Beams, weights and parts "
    ''' <summary> Developed area of the beams (width and two flanges) along the YEV length. </summary>
    Public ReadOnly Property AreaOfBeamsM2() As Double
        Get
            Return intNumOfBeams * (mdblBeamWidthMm + 2 * BeamHeightMm) * mdblYEVCalcLengthMm / App.ConstantLookup.agy(1049)
        End Get
    End Property

    ''' <summary> Front support beam (height and width legs) across the inlet end. </summary>
    Public ReadOnly Property WeightOfFrontSupportBeamKg() As Double
        Get
            Return (FrontSupportBeamHeightMm + FrontSupportBeamWidthMm) * mdblWidthInletEndMm / App.ConstantLookup.agy(1049) * FrontSupportBeamThicknessMm * MaterialDensityKgM3(intMaterialIndex) / App.ConstantLookup.agy(627)
        End Get
    End Property

    Public ReadOnly Property WeightOfLadderPlusVanesKg() As Double
        Get
            Return TotalWeightOfLadderPlatesKg + TotalWeightOfVanesKg
        End Get
    End Property

    ''' <summary> M16 sets join each beam to each stacked ladder; M12 sets hold the ladder plates. </summary>
    Public ReadOnly Property intNumOfM16Assemblies() As Short
        Get
            Return CShort(intNumOfBeams * intNumOfVaneLaddersStackedVertically)
        End Get
    End Property

    Public ReadOnly Property intNumOfM12Assemblies() As Short
        Get
            Return CShort(intNumOfLadderPlates)
        End Get
    End Property

    ''' <summary> Parts to pickle and passivate: vanes, ladder plates and beams. </summary>
    Public ReadOnly Property intNumOfPPItems() As Short
        Get
            Return CShort(intTotalNumOfVanes + intNumOfLadderPlates + intNumOfBeams)
        End Get
    End Property
#End Region

#Region " Crate "
    ''' <summary> The crate band BoxInsideLengthM picks: the first whose limit exceeds the minimum crate length. </summary>
    Private ReadOnly Property intCrateBand() As Short
        Get
            For intIndex As Short = CShort(App.ConstantLookup.agu(3)) To CShort(App.ConstantLookup.agu(9))
                If MinCrateLengthM < LimitsM(intIndex) Then Return CShort(intIndex - App.ConstantLookup.agu(3))
            Next
            Return CShort(App.ConstantLookup.agu(9))
        End Get
    End Property

    Private ReadOnly Property BoxInsideWidthM() As Double
        Get
            Return mdblBoxInsideWidthLimitM(intCrateBand)
        End Get
    End Property

    Private ReadOnly Property BoxInsideHeightM() As Double
        Get
            Return mdblBoxInsideHeightLimitM(intCrateBand)
        End Get
    End Property

    Private ReadOnly Property BoxOutsideWidthM() As Double
        Get
            Return mdblBoxOutsideWidthLimitM(intCrateBand)
        End Get
    End Property

    Private ReadOnly Property BoxOutsideHeightM() As Double
        Get
            Return mdblBoxOutsideHeightLimitM(intCrateBand)
        End Get
    End Property

    Private ReadOnly Property BoxWeightKg() As Double
        Get
            Return mdblBoxWeightLimitKg(intCrateBand)
        End Get
    End Property

    Public ReadOnly Property PackagingCostEuro() As Double
        Get
            Return mdblPackagingCostLimitEuro(intCrateBand)
        End Get
    End Property
#End Region

End Class
End Namespace
