Imports System.Math
Imports QualaNex.VelteRio
Imports QualaNex.AlleRio
Imports QualaNex.QuanoTro

Namespace QualaNex
Partial Public Class clsCoalStage
    Private mUConv As VelteRio.UConv
    Private mStageType As Short    'Stages' type
    Private mDeviceID As Short    'MeteringSilo's device ID
    Private mThicknessM As Double   'Sheet thickness
    Private mNoOfElements As Double   'Number of elements
    Private mIsSheetVertical As Boolean  'Sheet orientation xx (xxx is vert, is horiz.)
    Private mIsPlasticMaterial As Boolean  'Plastic (o/w metal) plates are used
    Private mPlateOrientationAngleDeg As Double   'Inclination (LSEP only)
    Private mOutsideDiaM As Double   'Dia (Element-holding canisters)
    Private mLengthM As Double   'Length (Element-holding canisters)
    Private mPlateSpacingM As Double   'Metal plate spacingㅡIn case of parallel-plate metal plate
    Private mEfficiency() As Double

    Public Sub New()
        ' ReDim gives upper bound Nom_BagFilter, so Efficiency accepts indexes 0 through
        ' Nom_BagFilter.
        ReDim mEfficiency(Nom_BagFilter)
        ' Every unit-converting property goes through mUConv, so it must exist before any of them is
        ' used.
        mUConv = New VelteRio.UConv()
    End Sub

    Public Property intStageType() As Short
        Get
            Return Me.mStageType
        End Get
        Set(ByVal Value As Short)
            Me.mStageType = Value
        End Set
    End Property

    Public Property intDeviceID() As Short
        Get
            Return Me.mDeviceID
        End Get
        Set(ByVal Value As Short)
            Me.mDeviceID = Value
        End Set
    End Property
    'Determines how the element-holding canisters are arranged
    Public Property NoOfElements() As Double
        Get
            ' Only the two parallel stage types use the stored count, and only when it exceeds
            ' Filter_MounMthds. Every other case reports 1 element, whatever the setter received.
            If Me.intStageType = GrnCrFilt_Paral Or Me.intStageType = LmnSepBulk_Paral Then
                If Me.mNoOfElements > Filter_MounMthds Then
                    Return mNoOfElements
                Else
                    Return 1
                End If
            Else
                Return 1  'Calculation is based on 1-sheet OF plate-filter element filter
            End If
        End Get
        Set(ByVal Value As Double)
            ' The raw value is kept as given, so the getter can return 1 even after a larger count
            ' is set here.
            Me.mNoOfElements = Value
        End Set
    End Property
    'Determines orientation of approach flow
    Public Property isSheetVertical() As Boolean
        Get
            Return Me.mIsSheetVertical
        End Get
        Set(ByVal Value As Boolean)
            Me.mIsSheetVertical = Value
        End Set
    End Property
    'Determines if plela stage is going to be used
    Public Property isPlasticMaterial() As Boolean
        Get
            Return Me.mIsPlasticMaterial
        End Get
        Set(ByVal Value As Boolean)
            Me.mIsPlasticMaterial = Value
        End Set
    End Property
    'Total thickness in m of sheets arranged in an applicable stage
    Public Property ThicknessM() As Double
        Get
            Return Me.mThicknessM
        End Get
        Set(ByVal Value As Double)
            Me.mThicknessM = Value
        End Set
    End Property
    'total thickness of the sheets in ft
    Public ReadOnly Property TotalThicknessFt() As Double
        Get
            Dim c As Double
            c = Me.NoOfElements * ThicknessM
            Return c / mUConv.MtoFtCFac
        End Get
    End Property
    'total thickness in inch
    Public Property TotalThickness() As Double
        Get
            Dim c As Double
            ' The per-sheet value is scaled by NoOfElements, so the result depends on the stage
            ' type and the count rule above.
            c = Me.NoOfElements * ThicknessM
            Return c / mUConv.SmallDimConversionFactor
        End Get
        Set(ByVal Value As Double)
            Me.ThicknessM = Value * mUConv.SmallDimConversionFactor
        End Set
    End Property
    'Specifies inclination of the thin same sheets (LSEP only)
    Public WriteOnly Property PlateOrientationAngleDeg() As Double
        Set(ByVal Value As Double)
            Me.mPlateOrientationAngleDeg = Value
        End Set
    End Property
    'outside dia of the canisters filled with discmists in m; called-up by the main flow-sheet
    Public Property OutsideDiaM() As Double
        Get
            Return mOutsideDiaM
        End Get
        Set(ByVal Value As Double)
            mOutsideDiaM = Value
        End Set
    End Property
    Public Property OutsideDia() As Double
        Get
            ' mOutsideDiaM is always held in m. The getter divides and the setter multiplies by the same
            ' factor, so a value written here reads back unchanged.
            Return mOutsideDiaM / mUConv.TwrDiaConversionFactor
        End Get
        Set(ByVal Value As Double)
            mOutsideDiaM = Value * mUConv.TwrDiaConversionFactor
        End Set
    End Property
    'length of the canister filled with discmists in m; called-up by the main flow-sheet
    'Orientation is assumed to be always vertical
    Public Property LengthM() As Double
        Get
            Return mLengthM
        End Get
        Set(ByVal Value As Double)
            mLengthM = Value
        End Set
    End Property
    Public Property Length() As Double
        Get
            Return mLengthM / mUConv.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            mLengthM = Value * mUConv.LengthConversionFactor
        End Set
    End Property
    'spacing of the parallel cartridge-filter plates; if pdate material is plastic
    Public Property PlateSpacingM() As Double
        Get
            Return mPlateSpacingM
        End Get
        Set(ByVal Value As Double)
            mPlateSpacingM = Value
        End Set
    End Property
    Public Property PlateSpacing() As Double
        Get
            Return mPlateSpacingM / mUConv.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            mPlateSpacingM = Value * mUConv.LengthConversionFactor
        End Set
    End Property
    Public ReadOnly Property PlateSpacingIn() As Double
        Get
            Return Me.PlateSpacingM / mUConv.MtoInCFac
        End Get
    End Property
    'wire dia of a certain size wire mesh in ft
    Public ReadOnly Property WireDiaFt() As Double
        Get
            ' intDeviceID selects the MeshTable row, so it must be set to a valid device before
            ' this is read.
            Return MeshTable(intDeviceID, TD_WireDia) * mUConv.MtoInCFac / mUConv.MtoFtCFac
        End Get
    End Property
    'bulk density of the discmists
    Public ReadOnly Property BulkDensityLbFt3() As Double
        Get
            Return LmnBulkDens   'lb/ft3
        End Get
    End Property
    'absolute-phase desnity of the element . reported in lb/ft3
    Public ReadOnly Property AbsDensityLbFt3() As Double
        Get
            Return LmnAbsDens   'lb/ft3
        End Get
    End Property
    'fiber dia in ft
    Public ReadOnly Property FiberDiaFt() As Double
        Get
            Return DefaultFiberDiaMic / mUConv.MtokFtCFac / mUConv.MtoFtCFac  ' micrometer=ft
        End Get
    End Property
    'bedthickness of a filter element in m
    Public ReadOnly Property BedThickness() As Double
        Get
            ' MtoFtCFac turns feet back into metres, then the metres go into the display unit the
            ' same way TotalThickness does.
            Return Me.BedThicknessFt * mUConv.MtoFtCFac / mUConv.SmallDimConversionFactor
        End Get
    End Property
    Public ReadOnly Property BedThicknessFt() As Double
        Get
            Return DefaultBedThickIn * mUConv.MtoInCFac / mUConv.MtoFtCFac
        End Get
    End Property
    'Removal efficiency in %
    Public Property Efficiency(ByVal intIndex As Short) As Double
        Get
            ' An index outside 0..Nom_BagFilter throws IndexOutOfRangeException.
            Return Me.mEfficiency(intIndex)
        End Get
        Set(ByVal Value As Double)
            Me.mEfficiency(intIndex) = Value
        End Set
    End Property
    'Permeability constaNt
    Private ReadOnly Property PermConst() As Double
        Get
            ' Double division does not throw, so a zero surface area or sphericity gives Infinity
            ' or NaN here rather than an error.
            Return Kx * (1 - VoidFraction) / (GrainSphericity * Me.SurfAreaFt2)
        End Get
    End Property
    'pressure drop  in the filter element     Use Sklavounos' modification of Richardson' equation

    Public ReadOnly Property PressureDrop(ByVal VelocityFtS As Double, _
                                    ByVal DensityLbFt3 As Double, _
                                    ByVal ViscCp As Double) As Double
        Get
            ' The drop is computed in inches of water, then converted to the display pressure
            ' unit.
            Return Me.PressureDropInH2O(VelocityFtS, DensityLbFt3, ViscCp) * _
                   mUConv.mmHgtoInWCFac / mUConv.AbsPDropConversionFactor
        End Get
    End Property
End Class
End Namespace
