Option Strict Off
Option Explicit On

Imports VelteRio
Imports AlleRio
Imports KGLoadings
Imports System.Math
Imports App

Namespace QualaNex
Partial Public Class clsChev

    ''' <summary>
    ''' Seeds of CalcAreaForMaxCapacity's area search (ft2): it starts at XDP0limit, steps XWet
    ''' first, stays within XVap(0) to XVap(MaxNVap) and stops within XVL(0) percent of flood.
    ''' </summary>
    Private Const XDP0limit As Double = 10
    Private Const XWet As Double = 1
    Private ReadOnly XVL() As Double = {0.01}
    Private ReadOnly XVap() As Double = {0.01, 10000}
    Private Const MaxNVap As Short = 1

    ''' <summary>
    ''' Coalescer and mesh-mounted stages are offered, so their Set flags keep what they are given.
    ''' </summary>
    Private Const DesignMPCoalescer As Boolean = True
    Private Const DesignMPMeshMounted As Boolean = True

    ''' <summary>
    ''' Results for five loadings, and design slot 0 (the working design) under the default name.
    ''' </summary>
    Public Sub New()
        mDPCalc = New clsChDPCalc
        mUConv = New UConv
        mTrayFunc = New TrayFunc
        ReDim mCapacities(4)
        mTotalDesigns = -1
        InitChevDesign(DefDesignName)
    End Sub

#Region " Designs "
    ''' <summary>
    ''' The new-design name, design limit and folder-full message are those of MeshPad.SaveDesign.
    ''' </summary>
    Private ReadOnly Property DefDesignName() As String
        Get
            Return StringTable.agu(20636)
        End Get
    End Property

    Private ReadOnly Property intMaxDesign() As Short
        Get
            Return ConstantLookup.agu(45)
        End Get
    End Property

    Private ReadOnly Property strDesignFolderFull() As String
        Get
            Return StringTable.agu(20632)
        End Get
    End Property

    ''' <summary>
    ''' Adds a design slot after the last one (intTotalDesigns then points at it) with the default
    ''' device and limits, 11 curve velocities and 3 note lines.
    ''' </summary>
    Public Sub InitChevDesign(strDesignName As String)
        mTotalDesigns += 1
        ReDim Preserve mDesigns(mTotalDesigns)
        With mDesigns(mTotalDesigns)
            .DesignName = strDesignName
            .DeviceID = DeviceName.ChevDemisterK
            .MaxAllowableDPMmHg = DefaultMaxAllowableDPMmHg
            .MaxAllowableLiqLoadM3hM2 = DefaultMaxAllowableLiqLoadM3hM2
            .GVelocMS = New Double(10) {}
            .DesignNoteLines = New String(2) {}
        End With
    End Sub

    ''' <summary>
    ''' Copies design intFrom into slot intTo, with arrays of its own.
    ''' </summary>
    Public Sub CopyDesign(intFrom As Short, intTo As Short)
        mDesigns(intTo) = mDesigns(intFrom)
        mDesigns(intTo).GVelocMS = CType(mDesigns(intFrom).GVelocMS.Clone, Double())
        mDesigns(intTo).DesignNoteLines = CType(mDesigns(intFrom).DesignNoteLines.Clone, String())
    End Sub

    ''' <summary>
    ''' The design's chevron; the code is a provision, as in isMeshThicknessF.
    ''' </summary>
    Public ReadOnly Property intDeviceID(intDIndex As Short, Optional intCode As Short = 0) As Short
        Get
            Return mDesigns(intDIndex).DeviceID
        End Get
    End Property

    ''' <summary>
    ''' Mesh thicknesses of a mesh-plus-vane design: the default pad (lanriLin) for every code,
    ''' loading and base or alternative pad; no stored value stands for them.
    ''' </summary>
    Public ReadOnly Property MeshThicknessM(intDIndex As Short, intLIndex As Short, Optional intCode As Short = 0) As Double
        Get
            Return lanriLin.DefaultMeshThicknessIn * mUConv.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property MeshThicknessBaseMx(intDIndex As Short) As Double
        Get
            Return MeshThicknessM(intDIndex, 0)
        End Get
    End Property

    Public ReadOnly Property MeshThicknessAltMx(intDIndex As Short) As Double
        Get
            Return MeshThicknessM(intDIndex, 0)
        End Get
    End Property

    ''' <summary>
    ''' Blade spacing, in: 1 for every device and stage (no table stands in the files).
    ''' </summary>
    Public Function BladeSpacingIn(intDeviceID As Short, Optional intStage As Short = 1) As Double
        Return 1
    End Function

    ''' <summary>
    ''' m3/h per m2 in one gpm/ft2, from the fixed SI factors (not the current units).
    ''' </summary>
    Private ReadOnly Property VLM3hPerM2toGpmPerFt2CFac() As Double
        Get
            Return mUConv.M3HrtoGPMCFac / mUConv.M2toFt2CFac
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Results of design intDIndex for loading intLIndex at the loading's present area: FSCRIT's
    ''' percent of flood, F-factors, C-factors and pressure drop, the velocities and the liquid
    ''' load's share of its limit. Slot 0 of EffPar takes the chevron (style, device, washing
    ''' option, velocity) for clsEffCalc's efficiency. The liquid load is LiqRateGPM over the area
    ''' when isLiqRate, else the loading's entrained load. mPadCalc, dblX and dblY (0 at both
    ''' callers) are not used.
    ''' </summary>
    Public Sub CalculateChevResults(ByRef mLoading As clsLoadings, ByRef mPadCalc As MeshPad,
                                    intDIndex As Short, intLIndex As Short, isMin As Boolean, isMax As Boolean,
                                    ByRef EffPar As EfficParam, intCode As Short, isLiqRate As Boolean,
                                    dblX As Double, dblY As Double, LiqRateGPM As Double)
        Dim AreaFt2, GasFt3S, LiqLoad, VapDens, PctFlood, FS, CvFt, CvMaxFt, FSCrit, DPInW As Double
        Dim strModule As String = StringTable.agu(17093)
        With mLoading
            AreaFt2 = .TwrAreaFt2(intLIndex, 0, strModule)
            GasFt3S = .VapVolRateFt3S(intLIndex, strModule) * .rtVapRate(intLIndex, isMin, isMax)
            VapDens = .VapDensLbFt3(intLIndex, strModule)
            If isLiqRate Then
                LiqLoad = LiqRateGPM / AreaFt2
            Else
                LiqLoad = .EntrainedLiquidLoadGpmFt2(intLIndex, .rtVapRate(intLIndex, isMin, isMax), .rtLiqRate(intLIndex, isMin, isMax))
            End If
            mDPCalc.FSCRIT(AreaFt2, PctFlood, LiqLoad, GasFt3S, FS, CvFt, CvMaxFt, .LiqDensLbFt3(intLIndex, strModule), VapDens,
                           .SurfTension(intLIndex, strModule), intDeviceID(intDIndex, intCode), mDesigns(intDIndex).WashingOption,
                           FSCrit, DPInW, isSigmaModel(intDIndex))
        End With
        CapacitySet(intLIndex) = PctFlood
        FsEng(intLIndex) = FS
        FsCrEng(intLIndex) = FSCrit
        CvFtS(intLIndex) = CvFt
        CvMaxFtS(intLIndex) = CvMaxFt
        DPChevinW(intLIndex) = DPInW
        VelocityFtS(intLIndex) = GasFt3S / AreaFt2
        VelocityCrFtS(intLIndex) = FSCrit / Sqrt(VapDens)
        PctLiqLoadCapacity(intLIndex) = 100 * LiqLoad / MaxAllowableLiqLoadGpmFt2x(intDIndex)

        EffPar.intBasicStyle(0) = CShort(ConstantLookup.GetInt(35))
        EffPar.intDeviceID(0) = intDeviceID(intDIndex, intCode)
        EffPar.intWashOption(0) = mDesigns(intDIndex).WashingOption
        EffPar.GasVelocityFtS(0) = VelocityFtS(intLIndex)
    End Sub

End Class
End Namespace
