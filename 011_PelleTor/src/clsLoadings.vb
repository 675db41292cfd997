Option Strict Off
Option Explicit On
Imports AlleRio
Imports VelteRio

Namespace Global.KGLoadings
''' <summary>
''' The loads of one case's five zones (index 0 to 4), read by the loadings hub, the area
''' calculator and the separator calculators. Values are stored in SI (kg/hr, kg/m3, cP, dyn/cm,
''' m, m2, degrees C); the members named for another unit convert through UConv, whose XtoYCFac
''' is the number of X units in one Y unit (value in Y = value in X / XtoYCFac). The text
''' argument of the property members names the calling module ("PACK", "TRAY", ...); the
''' loads are the same for every module, so it does not change the value.
''' </summary>
Public Class clsLoadings
    ''' <summary>
    ''' Holds the conversion factors for the unit-named members. Records stay in SI, so the foot,
    ''' pound and gallon read-outs are worked out on each call and never stored.
    ''' </summary>
    Private mUConv As UConv
    ''' <summary>
    ''' Used only by the TwrDiaM setter, to turn a diameter into the area of that circle.
    ''' </summary>
    Private mTrayFunc As TrayFunc
    ''' <summary>
    ''' Upper bound 4 gives five records, so every member's intLIndex must be 0 to 4; any other
    ''' index throws IndexOutOfRangeException. Elements are structures written in place through the
    ''' array, so no record is shared between zones.
    ''' </summary>
    Private mLoads(4) As LoadRecord

    Public Delegate Sub UpdateAndCalculateEventHandler(ByVal intLIndex As Short)
    Public Event UpdateAndCalculate As UpdateAndCalculateEventHandler

    ''' <summary>
    ''' Each Boolean ending in F marks its like-named value as given by the user. PctEntrainedLiq
    ''' and EntrainedLiqLoadGpmFt2 are read back only while their flag is set and are derived
    ''' otherwise. Until a field is set, strings are Nothing, numbers 0 and flags False.
    ''' </summary>
    Private Structure LoadRecord
        Public ZoneName, Description, TrayBedNo, DesignName, OptionName As String
        Public VapMassRateKgHr, VapDensKgM3, VapViscCp, VapTemperatureC, PressurePsia As Double
        Public LiqMassRateKgHr, LiqDensKgM3, LiqViscCp, SurfTensionDynCm As Double
        Public PctMinLoadVap, PctMaxLoadVap, PctMinLoadLiq, PctMaxLoadLiq As Double
        Public AreaType, AreaElements, PackingID As Short
        Public TwrDiaM, TwrAreaM2, WidthM, HeightM, PadAngleDeg, TraySpacingM As Double
        Public TwrDiaF, TwrAreaF, WidthF, HeightF, PadAngleF, TraySpacingF As Boolean
        Public SystemFactor, PctJetFloodDes, PctSystemLimitFlood, PctFlood401ConstLV As Double
        Public EntrainedLiqLoadGpmFt2, PctEntrainedLiq As Double
        Public EntrainedLiqLoadF, PctEntrainedLiqF, DemisterOverLimit As Boolean
    End Structure

    ''' <summary>
    ''' Every zone starts as a circle (area type 1) with no loads and a system factor of 1.
    ''' </summary>
    Public Sub New()
        ' Both helpers are created before any property can be read. Every unit-named member and
        ' the diameter setter depend on them.
        mUConv = New UConv
        mTrayFunc = New TrayFunc
        ' Runs over the same 0 to 4 range as mLoads, so each zone gets the two defaults that
        ' differ from the structure's zero values.
        For i As Short = 0 To 4
            mLoads(i).AreaType = 1
            mLoads(i).SystemFactor = 1
        Next
    End Sub

#Region " Names "
    ''' <summary>
    ''' The name members store whatever they are given, with no check. A zone that was never named
    ''' reads back Nothing.
    ''' </summary>
    Public Property ZoneName(ByVal intLIndex As Short) As String
        Get
            Return mLoads(intLIndex).ZoneName
        End Get
        Set(ByVal Value As String)
            mLoads(intLIndex).ZoneName = Value
        End Set
    End Property
    Public Property Description(ByVal intLIndex As Short) As String
        Get
            Return mLoads(intLIndex).Description
        End Get
        Set(ByVal Value As String)
            mLoads(intLIndex).Description = Value
        End Set
    End Property
    Public Property TrayBedNo(ByVal intLIndex As Short) As String
        Get
            Return mLoads(intLIndex).TrayBedNo
        End Get
        Set(ByVal Value As String)
            mLoads(intLIndex).TrayBedNo = Value
        End Set
    End Property
    Public Property strDesignName(ByVal intLIndex As Short) As String
        Get
            Return mLoads(intLIndex).DesignName
        End Get
        Set(ByVal Value As String)
            mLoads(intLIndex).DesignName = Value
        End Set
    End Property
    Public Property strOptionName(ByVal intLIndex As Short) As String
        Get
            Return mLoads(intLIndex).OptionName
        End Get
        Set(ByVal Value As String)
            mLoads(intLIndex).OptionName = Value
        End Set
    End Property
#End Region

#Region " Vapor "
    Public Property VapMassRateKgHr(ByVal intLIndex As Short, Optional ByVal strModule As String = "") As Double
        Get
            Return mLoads(intLIndex).VapMassRateKgHr
        End Get
        Set(ByVal Value As Double)
            ' Accepts any value, zero and negative included. isValidLoad is where a rate of zero
            ' or less keeps a load from being calculated.
            mLoads(intLIndex).VapMassRateKgHr = Value
        End Set
    End Property
    Public Property VapDensKgM3(ByVal intLIndex As Short, Optional ByVal strModule As String = "") As Double
        Get
            Return mLoads(intLIndex).VapDensKgM3
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).VapDensKgM3 = Value
        End Set
    End Property
    Public ReadOnly Property VapDensLbFt3(ByVal intLIndex As Short, Optional ByVal strModule As String = "") As Double
        Get
            ' Divides by the number of kg/m3 in one lb/ft3, about 16.02. For example, 16.02 kg/m3
            ' reads as 1 lb/ft3.
            Return mLoads(intLIndex).VapDensKgM3 / mUConv.KgM3toLbFt3CFac
        End Get
    End Property
    ''' <summary>
    ''' Mass rate over density, in ft3/s; 0 while no density is given.
    ''' </summary>
    Public ReadOnly Property VapVolRateFt3S(ByVal intLIndex As Short, Optional ByVal strModule As String = "") As Double
        Get
            If mLoads(intLIndex).VapDensKgM3 <= 0 Then Return 0
            ' Only the density is guarded, because a zero rate already gives 0. For example, 36000
            ' kg/hr over 10 kg/m3 is 3600 m3/h, and dividing by about 101.94 m3/h per ft3/s gives
            ' about 35.3 ft3/s.
            Return mLoads(intLIndex).VapMassRateKgHr / mLoads(intLIndex).VapDensKgM3 / mUConv.M3HtoFt3SCFac
        End Get
    End Property
    Public Property VapVisc(ByVal intLIndex As Short, Optional ByVal strModule As String = "") As Double
        Get
            Return mLoads(intLIndex).VapViscCp
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).VapViscCp = Value
        End Set
    End Property
    Public ReadOnly Property VapTemperatureF(ByVal intLIndex As Short) As Double
        Get
            ' Read-only conversion from the stored Celsius value. For example, 100 C gives 100 ×
            ' 1.8 + 32 = 212 F.
            Return mLoads(intLIndex).VapTemperatureC * 1.8 + 32
        End Get
    End Property
    ''' <summary>
    ''' Unlike the other physical fields, this one is kept in the unit its name gives, and no member
    ''' here converts it.
    ''' </summary>
    Public Property PressurePsia(ByVal intLIndex As Short) As Double
        Get
            Return mLoads(intLIndex).PressurePsia
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).PressurePsia = Value
        End Set
    End Property
    ''' <summary>
    ''' rhoV / (rhoL - rhoV), whose root turns a superficial velocity into a C-factor; 0 unless the
    ''' liquid is denser than the vapour.
    ''' </summary>
    Public ReadOnly Property VapDensFactor(ByVal intLIndex As Short, Optional ByVal strModule As String = "") As Double
        Get
            ' The guard covers equal densities, which would divide by zero, and a lighter liquid,
            ' which would give a negative factor whose root fails in CFactorFtS. For example, rhoV
            ' 10 and rhoL 510 give 10 / 500 = 0.02, whose root is about 0.141.
            If mLoads(intLIndex).LiqDensKgM3 <= mLoads(intLIndex).VapDensKgM3 Then Return 0
            Return mLoads(intLIndex).VapDensKgM3 / (mLoads(intLIndex).LiqDensKgM3 - mLoads(intLIndex).VapDensKgM3)
        End Get
    End Property
#End Region

#Region " Liquid "
    Public Property LiqMassRateKgHr(ByVal intLIndex As Short, Optional ByVal strModule As String = "") As Double
        Get
            Return mLoads(intLIndex).LiqMassRateKgHr
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).LiqMassRateKgHr = Value
        End Set
    End Property
    ''' <summary>
    ''' LiqDensKgM3 is used both for the liquid volume and in VapDensFactor. Changing it moves the
    ''' GPM figures and the C-factor together.
    ''' </summary>
    Public Property LiqDensKgM3(ByVal intLIndex As Short, Optional ByVal strModule As String = "") As Double
        Get
            Return mLoads(intLIndex).LiqDensKgM3
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).LiqDensKgM3 = Value
        End Set
    End Property
    Public ReadOnly Property LiqDensLbFt3(ByVal intLIndex As Short, Optional ByVal strModule As String = "") As Double
        Get
            Return mLoads(intLIndex).LiqDensKgM3 / mUConv.KgM3toLbFt3CFac
        End Get
    End Property
    Public ReadOnly Property LiqVolRateGPM(ByVal intLIndex As Short, Optional ByVal strModule As String = "") As Double
        Get
            If mLoads(intLIndex).LiqDensKgM3 <= 0 Then Return 0
            ' For example, 45425 kg/hr over 1000 kg/m3 is 45.425 m3/hr. Dividing by about 0.2271
            ' m3/hr per US gallon per minute gives 200 GPM.
            Return mLoads(intLIndex).LiqMassRateKgHr / mLoads(intLIndex).LiqDensKgM3 / mUConv.M3HrtoGPMCFac
        End Get
    End Property
    Public Property LiqVisc(ByVal intLIndex As Short, Optional ByVal strModule As String = "") As Double
        Get
            Return mLoads(intLIndex).LiqViscCp
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).LiqViscCp = Value
        End Set
    End Property
    Public Property SurfTension(ByVal intLIndex As Short, Optional ByVal strModule As String = "") As Double
        Get
            Return mLoads(intLIndex).SurfTensionDynCm
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).SurfTensionDynCm = Value
        End Set
    End Property
#End Region

#Region " Turndown and Rates "
    ''' <summary>
    ''' The four turndown values are kept as percentages, for example 60 for sixty percent.
    ''' rtVapRate and rtLiqRate divide them by 100.
    ''' </summary>
    Public Property pctMinLoadVap(ByVal intLIndex As Short) As Double
        Get
            Return mLoads(intLIndex).PctMinLoadVap
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).PctMinLoadVap = Value
        End Set
    End Property
    Public Property pctMaxLoadVap(ByVal intLIndex As Short) As Double
        Get
            Return mLoads(intLIndex).PctMaxLoadVap
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).PctMaxLoadVap = Value
        End Set
    End Property
    Public Property pctMinLoadLiq(ByVal intLIndex As Short) As Double
        Get
            Return mLoads(intLIndex).PctMinLoadLiq
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).PctMinLoadLiq = Value
        End Set
    End Property
    Public Property pctMaxLoadLiq(ByVal intLIndex As Short) As Double
        Get
            Return mLoads(intLIndex).PctMaxLoadLiq
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).PctMaxLoadLiq = Value
        End Set
    End Property
    ''' <summary>
    ''' The factor on the design vapour rate: the min or max percentage over 100, or 1 at design.
    ''' </summary>
    Public ReadOnly Property rtVapRate(ByVal intLIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            ' isMin is tested first, so if both flags are True the minimum wins. For example,
            ' PctMinLoadVap 60 gives 0.6. A turndown never set gives 0, not 1.
            If isMin Then Return mLoads(intLIndex).PctMinLoadVap / 100
            If isMax Then Return mLoads(intLIndex).PctMaxLoadVap / 100
            Return 1
        End Get
    End Property
    ''' <summary>
    ''' Same order and scaling as rtVapRate, applied to the liquid percentages.
    ''' </summary>
    Public ReadOnly Property rtLiqRate(ByVal intLIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            If isMin Then Return mLoads(intLIndex).PctMinLoadLiq / 100
            If isMax Then Return mLoads(intLIndex).PctMaxLoadLiq / 100
            Return 1
        End Get
    End Property
#End Region

#Region " Tower Area and Shape "
    ''' <summary>
    ''' Nothing in this class reads the area type. The TwrDiaM setter computes a circle area
    ''' whatever code is stored here.
    ''' </summary>
    Public Property intAreaType(ByVal intLIndex As Short) As Short
        Get
            Return mLoads(intLIndex).AreaType
        End Get
        Set(ByVal Value As Short)
            mLoads(intLIndex).AreaType = Value
        End Set
    End Property
    Public Property intAreaElements(ByVal intLIndex As Short) As Short
        Get
            Return mLoads(intLIndex).AreaElements
        End Get
        Set(ByVal Value As Short)
            mLoads(intLIndex).AreaElements = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting a diameter also sets the area of that circle; SetTwrDiaM stores a diameter
    ''' derived from an area without touching the area.
    ''' </summary>
    Public Property TwrDiaM(ByVal intLIndex As Short, Optional ByVal strModule As String = "") As Double
        Get
            Return mLoads(intLIndex).TwrDiaM
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).TwrDiaM = Value
            ' The stored area is replaced on every diameter write. A caller that sets the area and
            ' then the diameter loses that area, so the area must be written last. The isTwrDiaF
            ' and isTwrAreaF flags are not changed here.
            mLoads(intLIndex).TwrAreaM2 = mTrayFunc.CircleAreaCalc(Value)
        End Set
    End Property
    ''' <summary>
    ''' Has no getter; the value is read back through TwrDiaM. Use it when the area is already right
    ''' and only the matching diameter has to be recorded.
    ''' </summary>
    Public WriteOnly Property SetTwrDiaM(ByVal intLIndex As Short) As Double
        Set(ByVal Value As Double)
            mLoads(intLIndex).TwrDiaM = Value
        End Set
    End Property
    ''' <summary>
    ''' intElement is 0 at every caller: the whole area of the zone.
    ''' </summary>
    Public Property TwrAreaM2(ByVal intLIndex As Short, Optional ByVal intElement As Short = 0, Optional ByVal strModule As String = "") As Double
        Get
            Return mLoads(intLIndex).TwrAreaM2
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).TwrAreaM2 = Value
        End Set
    End Property
    Public Property TwrAreaFt2(ByVal intLIndex As Short, Optional ByVal intElement As Short = 0, Optional ByVal strModule As String = "") As Double
        Get
            ' The getter divides and the setter multiplies by the number of m2 in one ft2 (about
            ' 0.0929), so the two are inverses. For example, 10 m2 reads as about 107.6 ft2.
            ' Writing ft2 leaves TwrDiaM unchanged.
            Return mLoads(intLIndex).TwrAreaM2 / mUConv.M2toFt2CFac
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).TwrAreaM2 = Value * mUConv.M2toFt2CFac
        End Set
    End Property
    ''' <summary>
    ''' The size flags are set only through their own properties. Writing a diameter, area or width
    ''' does not mark it as given.
    ''' </summary>
    Public Property isTwrDiaF(ByVal intLIndex As Short) As Boolean
        Get
            Return mLoads(intLIndex).TwrDiaF
        End Get
        Set(ByVal Value As Boolean)
            mLoads(intLIndex).TwrDiaF = Value
        End Set
    End Property
    Public Property isTwrAreaF(ByVal intLIndex As Short) As Boolean
        Get
            Return mLoads(intLIndex).TwrAreaF
        End Get
        Set(ByVal Value As Boolean)
            mLoads(intLIndex).TwrAreaF = Value
        End Set
    End Property
    Public Property WidthM(ByVal intLIndex As Short) As Double
        Get
            Return mLoads(intLIndex).WidthM
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).WidthM = Value
        End Set
    End Property
    Public Property isWidthF(ByVal intLIndex As Short) As Boolean
        Get
            Return mLoads(intLIndex).WidthF
        End Get
        Set(ByVal Value As Boolean)
            mLoads(intLIndex).WidthF = Value
        End Set
    End Property
    Public Property HeightM(ByVal intLIndex As Short) As Double
        Get
            Return mLoads(intLIndex).HeightM
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).HeightM = Value
        End Set
    End Property
    Public Property isHeightF(ByVal intLIndex As Short) As Boolean
        Get
            Return mLoads(intLIndex).HeightF
        End Get
        Set(ByVal Value As Boolean)
            mLoads(intLIndex).HeightF = Value
        End Set
    End Property
    Public Property PadAngleDeg(ByVal intLIndex As Short) As Double
        Get
            Return mLoads(intLIndex).PadAngleDeg
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).PadAngleDeg = Value
        End Set
    End Property
    Public Property isPadAngleF(ByVal intLIndex As Short) As Boolean
        Get
            Return mLoads(intLIndex).PadAngleF
        End Get
        Set(ByVal Value As Boolean)
            mLoads(intLIndex).PadAngleF = Value
        End Set
    End Property
    ''' <summary>
    ''' The zone's size is fixed by the user (area, diameter or width), so calculators report
    ''' against it instead of sizing it; clsChev clears these three flags before it sizes.
    ''' </summary>
    Public ReadOnly Property isAreaSet(ByVal intLIndex As Short) As Boolean
        Get
            ' Height and pad angle flags do not count here, so a zone with only those fixed is
            ' still sized.
            Return mLoads(intLIndex).TwrAreaF Or mLoads(intLIndex).TwrDiaF Or mLoads(intLIndex).WidthF
        End Get
    End Property
#End Region

#Region " Loads per Area "
    ''' <summary>
    ''' Vapour ft3/s times rtVap over the zone area in ft2, times the root of VapDensFactor.
    ''' </summary>
    Public ReadOnly Property CFactorFtS(ByVal intLIndex As Short, ByVal rtVap As Double, Optional ByVal intElement As Short = 0, Optional ByVal strModule As String = "") As Double
        Get
            ' The area guard returns 0 instead of dividing by zero for a zone with no size. For
            ' example, 35.3 ft3/s at rtVap 1 over 50 ft2 is about 0.706 ft/s, and times the root
            ' of 0.02 gives about 0.0998 ft/s.
            If TwrAreaFt2(intLIndex) <= 0 Then Return 0
            Return VapVolRateFt3S(intLIndex) * rtVap / TwrAreaFt2(intLIndex) * Math.Sqrt(VapDensFactor(intLIndex))
        End Get
    End Property
    Public ReadOnly Property FFactorEng(ByVal intLIndex As Short, ByVal rtVap As Double, Optional ByVal intElement As Short = 0, Optional ByVal strModule As String = "") As Double
        Get
            If TwrAreaFt2(intLIndex) <= 0 Then Return 0
            ' Uses the root of the vapour density in lb/ft3 instead of the density factor. For
            ' example, 10 kg/m3 is about 0.624 lb/ft3, root about 0.79, so 0.706 ft/s gives an
            ' F-factor of about 0.558.
            Return VapVolRateFt3S(intLIndex) * rtVap / TwrAreaFt2(intLIndex) * Math.Sqrt(VapDensLbFt3(intLIndex))
        End Get
    End Property
    Public ReadOnly Property LiquidLoadGPMFt2(ByVal intLIndex As Short, ByVal rtLiq As Double, Optional ByVal intElement As Short = 0, Optional ByVal strModule As String = "") As Double
        Get
            If TwrAreaFt2(intLIndex) <= 0 Then Return 0
            ' For example, 200 GPM at rtLiq 1 over 50 ft2 gives 4 gpm/ft2. At a 60 percent minimum
            ' it gives 2.4.
            Return LiqVolRateGPM(intLIndex) * rtLiq / TwrAreaFt2(intLIndex)
        End Get
    End Property
    ''' <summary>
    ''' The share of the liquid carried in the gas: the percentage the user set, else all of it.
    ''' </summary>
    Public Property PctLiquidEntrainedInGas(ByVal intLIndex As Short, ByVal rtVap As Double, ByVal rtLiq As Double) As Double
        Get
            ' A percentage stored while the flag is clear is kept but not returned, so the getter
            ' gives 100 until isPctEntrainedLiqLoadF is set.
            If mLoads(intLIndex).PctEntrainedLiqF Then Return mLoads(intLIndex).PctEntrainedLiq
            Return 100
        End Get
        Set(ByVal Value As Double)
            ' Stores the value without setting its flag. Callers must also set
            ' isPctEntrainedLiqLoadF for it to take effect.
            mLoads(intLIndex).PctEntrainedLiq = Value
        End Set
    End Property
    Public Property isPctEntrainedLiqLoadF(ByVal intLIndex As Short) As Boolean
        Get
            Return mLoads(intLIndex).PctEntrainedLiqF
        End Get
        Set(ByVal Value As Boolean)
            mLoads(intLIndex).PctEntrainedLiqF = Value
        End Set
    End Property
    ''' <summary>
    ''' The entrained liquid load the user set, else the liquid load times the entrained share.
    ''' </summary>
    Public Property EntrainedLiquidLoadGpmFt2(ByVal intLIndex As Short, ByVal rtVap As Double, ByVal rtLiq As Double) As Double
        Get
            If mLoads(intLIndex).EntrainedLiqLoadF Then Return mLoads(intLIndex).EntrainedLiqLoadGpmFt2
            ' For example, a liquid load of 4 gpm/ft2 with no entrained share set gives 4 × 100 /
            ' 100 = 4. With 25 percent set and flagged it gives 1.0. A zone with no area gives 0
            ' through LiquidLoadGPMFt2.
            Return LiquidLoadGPMFt2(intLIndex, rtLiq) * PctLiquidEntrainedInGas(intLIndex, rtVap, rtLiq) / 100
        End Get
        Set(ByVal Value As Double)
            ' As with the entrained share, the stored load is returned only once
            ' isEntrainedLiquidLoadF is set as well.
            mLoads(intLIndex).EntrainedLiqLoadGpmFt2 = Value
        End Set
    End Property
    Public Property isEntrainedLiquidLoadF(ByVal intLIndex As Short) As Boolean
        Get
            Return mLoads(intLIndex).EntrainedLiqLoadF
        End Get
        Set(ByVal Value As Boolean)
            mLoads(intLIndex).EntrainedLiqLoadF = Value
        End Set
    End Property
    ''' <summary>
    ''' The velocity head of the vapour in the plate holes (open area = dblAreaM2 times
    ''' dblPctOpenArea / 100), in inches of water; 0 without an open area or a vapour density.
    ''' </summary>
    Public Function PlateDPInW(ByVal dblPctOpenArea As Double, ByVal intLIndex As Short, ByVal rtVap As Double, ByVal dblAreaM2 As Double) As Double
        Dim dblHoleVelocityMS As Double
        ' Each of the three guards removes a divisor that would otherwise be zero, so the function
        ' returns 0 rather than infinity or NaN.
        If dblPctOpenArea <= 0 Or dblAreaM2 <= 0 Or mLoads(intLIndex).VapDensKgM3 <= 0 Then Return 0
        ' Dividing by 3600 turns m3/hr into m3/s, so the velocity is in m/s. For example, 36000
        ' kg/hr at rtVap 1 and 10 kg/m3 is 1 m3/s. Through 2 m2 at 10 percent open (0.2 m2) that
        ' is 5 m/s, giving 0.5 × 10 × 25 = 125 Pa, then 0.125 kPa, about 0.94 mmHg and about 0.50
        ' inches of water.
        dblHoleVelocityMS = mLoads(intLIndex).VapMassRateKgHr * rtVap / mLoads(intLIndex).VapDensKgM3 / 3600 / (dblAreaM2 * dblPctOpenArea / 100)
        ' Pa to kPa, to mmHg, to inches of water.
        Return 0.5 * mLoads(intLIndex).VapDensKgM3 * dblHoleVelocityMS ^ 2 / 1000 * mUConv.mmHgtokPaCFac / mUConv.mmHgtoInWCFac
    End Function
    Public Property isDemisterOverLimitx(ByVal intLIndex As Short) As Boolean
        Get
            Return mLoads(intLIndex).DemisterOverLimit
        End Get
        Set(ByVal Value As Boolean)
            mLoads(intLIndex).DemisterOverLimit = Value
        End Set
    End Property
#End Region

#Region " Tray and Packing Design "
    Public Property TraySpacingM(ByVal intLIndex As Short) As Double
        Get
            Return mLoads(intLIndex).TraySpacingM
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).TraySpacingM = Value
        End Set
    End Property
    Public Property isTraySpacingF(ByVal intLIndex As Short) As Boolean
        Get
            Return mLoads(intLIndex).TraySpacingF
        End Get
        Set(ByVal Value As Boolean)
            mLoads(intLIndex).TraySpacingF = Value
        End Set
    End Property
    ''' <summary>
    ''' Zero until set. This class holds the packing code but does not look it up.
    ''' </summary>
    Public Property intPackingID(ByVal intLIndex As Short) As Short
        Get
            Return mLoads(intLIndex).PackingID
        End Get
        Set(ByVal Value As Short)
            mLoads(intLIndex).PackingID = Value
        End Set
    End Property
    Public Property SystemFactor(ByVal intLIndex As Short) As Double
        Get
            Return mLoads(intLIndex).SystemFactor
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).SystemFactor = Value
        End Set
    End Property
    ''' <summary>
    ''' The flood percentages are stored as given, with no range check, for the calculators that
    ''' read them.
    ''' </summary>
    Public Property PctJetFloodDes(ByVal intLIndex As Short) As Double
        Get
            Return mLoads(intLIndex).PctJetFloodDes
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).PctJetFloodDes = Value
        End Set
    End Property
    Public Property PctSystemLimitFlood(ByVal intLIndex As Short) As Double
        Get
            Return mLoads(intLIndex).PctSystemLimitFlood
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).PctSystemLimitFlood = Value
        End Set
    End Property
    Public Property PctFlood401ConstLV(ByVal intLIndex As Short) As Double
        Get
            Return mLoads(intLIndex).PctFlood401ConstLV
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).PctFlood401ConstLV = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' A load can be calculated when both phases flow, both densities and the surface tension are
    ''' given, and the liquid is denser than the vapour.
    ''' </summary>
    Public Function isValidLoad(ByVal intLIndex As Short, Optional ByVal strModule As String = "") As Boolean
        ' With works on the array element itself, so the checks read the stored record directly.
        ' And evaluates every test, which is harmless here because each is a plain comparison.
        With mLoads(intLIndex)
            ' Requiring the liquid to be denser than the vapour also keeps VapDensFactor above 0.
            ' Viscosities and tower area are not checked, so a valid load can still give 0 for the
            ' per-area loads. For example, rhoV 10 with rhoL 8 fails.
            Return .VapMassRateKgHr > 0 And .LiqMassRateKgHr > 0 And .VapDensKgM3 > 0 And _
                   .SurfTensionDynCm > 0 And .LiqDensKgM3 > .VapDensKgM3
        End With
    End Function

End Class
End Namespace
