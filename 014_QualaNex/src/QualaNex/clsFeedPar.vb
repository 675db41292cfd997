' Keeps one feed record per zone in an array of structures and exposes each field through
' properties indexed by zone, storing SI values and deriving display-unit values by dividing by a
' UConv factor on every read. The setters for name, description, nozzle and tower diameter, tower
' area and pipe orientation raise UpdateAndCalculate with the zone index so a listener can
' recalculate. The load and property setters only store their value. Derived results such as C
' factor, momentum, nozzle pressure drop and entrainment are computed from the stored fields
' together with velocity, density and rate helpers that take the isMin/isMax pair. isValidLoad
' guards the C factor and entrainment fraction, which return TINY in place of a result when a load
' is unusable.
Imports AlleRio
Imports VelteRio
Namespace QualaNex
Partial Public Class clsFeedPar
    ''' <summary>
    ''' Used here only for CircleAreaCalc, which turns the stored nozzle diameters into nozzle
    ''' areas.
    ''' </summary>
    Private TrayFuncs As TrayFunc
    ''' <summary>
    ''' Supplies every unit factor. A display value is the SI value divided by the factor, and the
    ''' display-unit setters multiply by it. With a factor of 2, entering 5 stores 10 in SI and
    ''' reads back as 5.
    ''' </summary>
    Private UConv As UConv
    ''' <summary>
    ''' Every property indexes this array directly with the caller's zone index, so it must be sized
    ''' before any property is used.
    ''' </summary>
    Private mLoads() As FeedRecord

    ''' <summary>
    ''' Carries the index of the zone whose input changed. It is raised synchronously after the
    ''' field is written, so a handler reads the new value.
    ''' </summary>
    Public Delegate Sub UpdateAndCalculateEventHandler(ByVal intCurID As Short)
    Public Event UpdateAndCalculate As UpdateAndCalculateEventHandler

    ''' <summary>
    ''' FeedRecord is a Structure, so mLoads(i).Field = x writes into the array element itself. Copying a
    ''' record into a local variable and changing that copy would leave mLoads untouched.
    ''' </summary>
    Private Structure FeedRecord
        Public ZoneName As String
        Public Description As String
        Public SortOrder As Short
        ''' <summary>
        ''' These change markers are set only by the name and description setters, and only when
        ''' they replace a non-empty value.
        ''' </summary>
        Public ZoneNameChanged As Boolean
        Public DescriptionChanged As Boolean
        Public SortOrderChanged As Boolean
        ''' <summary>
        ''' Load quantities are kept in SI units (kg/h, kg/m3, m3/h). Display units are applied only
        ''' on read.
        ''' </summary>
        Public VapMassRateKgHr As Double
        Public VapDensKgM3 As Double
        Public VapVolRateM3Hr As Double
        Public VapViscCp As Double
        Public LiqViscCp As Double
        Public PressureKPa As Double
        Public TemperatureC As Double
        Public LiqMassRateKgHr As Double
        Public LiqDensKgM3 As Double
        Public LiqVolRateM3Hr As Double
        Public SurfTensionDynCm2 As Double
        ''' <summary>
        ''' The percent load limits are stored exactly as given, with no unit conversion and no
        ''' event.
        ''' </summary>
        Public PctMinLoadLiq As Double
        Public PctMaxLoadLiq As Double
        Public PctMinLoadVap As Double
        Public PctMaxLoadVap As Double
        Public Ordinal As Short
        Public InletNozzleDiaM As Double
        ''' <summary>
        ''' The Idf and Flag markers are switched on when the matching display-unit setter assigns a
        ''' diameter or area. They can also be switched on their own through the is...F properties.
        ''' </summary>
        Public InletNozzleIdf As Boolean
        Public OutletNozzleDiaM As Double
        Public OutletNozzleIdf As Boolean
        Public TwrDiaM As Double
        Public TwrDiaFlag As Boolean
        Public TwrAreaM2 As Double
        Public TwrAreaFlag As Boolean
        ''' <summary>
        ''' Only isTwrAreaSet changes this field. The TwrArea setter leaves it alone.
        ''' </summary>
        Public TwrAreaSet As Boolean
        Public PipeVertical As Boolean
    End Structure

#Region " Zone Name "
    ''' <summary>
    ''' Indexes are not range-checked here. An index outside mLoads throws IndexOutOfRangeException.
    ''' </summary>
    Public Property ZoneName(ByVal intIndex As Int16) As String
        Get
            ZoneName = mLoads(intIndex).ZoneName
        End Get
        Set(ByVal Value As String)
            ' Replacing a given name marks it as changed; the first name does not.
            If Len(mLoads(intIndex).ZoneName) > 0 Then mLoads(intIndex).ZoneNameChanged = True
            mLoads(intIndex).ZoneName = Value
            ' Raised even when the new name equals the old one, so every assignment triggers a
            ' recalculation.
            RaiseEvent UpdateAndCalculate(intIndex)
        End Set
    End Property
    ''' <summary>
    ''' Reports whether a non-empty name was later overwritten. Setting the first name leaves this
    ''' False.
    ''' </summary>
    Public ReadOnly Property isZoneNameChanged(ByVal intIndex As Int16) As Boolean
        Get
            isZoneNameChanged = mLoads(intIndex).ZoneNameChanged
        End Get
    End Property
#End Region
#Region " Description "
    Public Property Description(ByVal intIndex As Int16) As String
        Get
            Description = mLoads(intIndex).Description
        End Get
        Set(ByVal Value As String)
            ' Len returns 0 for Nothing as well as for "", so setting the first description from
            ' either state is not counted as a change.
            If Len(mLoads(intIndex).Description) > 0 Then mLoads(intIndex).DescriptionChanged = True
            mLoads(intIndex).Description = Value
            RaiseEvent UpdateAndCalculate(intIndex)
        End Set
    End Property
    Public ReadOnly Property isDescriptionChanged(ByVal intIndex As Int16) As Boolean
        Get
            isDescriptionChanged = mLoads(intIndex).DescriptionChanged
        End Get
    End Property
#End Region
#Region " Sort Order "
    ''' <summary>
    ''' Read-only here. intSortIndex searches this value to map a sort position back to an array
    ''' index.
    ''' </summary>
    Public ReadOnly Property SortOrder(ByVal intIndex As Int16) As Short
        Get
            SortOrder = mLoads(intIndex).SortOrder
        End Get
    End Property
    Public ReadOnly Property isSortOrderChanged(ByVal intIndex As Int16) As Boolean
        Get
            isSortOrderChanged = mLoads(intIndex).SortOrderChanged
        End Get
    End Property
#End Region
#Region " Vapor Mass Rate "
    Public Property VapMassRateKgHr(ByVal intIndex As Int16) As Double
        Get
            VapMassRateKgHr = mLoads(intIndex).VapMassRateKgHr
        End Get
        Set(ByVal Value As Double)
            ' The load setters only store the SI value and never raise UpdateAndCalculate. Every
            ' derived property recomputes from the stored fields on each read, so nothing cached
            ' can go stale.
            mLoads(intIndex).VapMassRateKgHr = Value
        End Set
    End Property
    ''' <summary>
    ''' Mass rate in display units, for example 1000 kg/h with a factor of 2 reads as 500.
    ''' </summary>
    Public ReadOnly Property VapMassRate(ByVal intIndex As Int16) As Double
        Get
            VapMassRate = VapMassRateKgHr(intIndex) / UConv.MassRateConversionFactor
        End Get
    End Property
#End Region
#Region " Liquid Mass Rate "
    Public Property LiqMassRateKgHr(ByVal intIndex As Int16) As Double
        Get
            LiqMassRateKgHr = mLoads(intIndex).LiqMassRateKgHr
        End Get
        Set(ByVal Value As Double)
            mLoads(intIndex).LiqMassRateKgHr = Value
        End Set
    End Property
    Public ReadOnly Property LiqMassRate(ByVal intIndex As Int16) As Double
        Get
            LiqMassRate = LiqMassRateKgHr(intIndex) / UConv.MassRateConversionFactor
        End Get
    End Property
#End Region
#Region " Vapor Volume Rate "
    Public Property VapVolRateM3Hr(ByVal intIndex As Int16) As Double
        Get
            VapVolRateM3Hr = mLoads(intIndex).VapVolRateM3Hr
        End Get
        Set(ByVal Value As Double)
            mLoads(intIndex).VapVolRateM3Hr = Value
        End Set
    End Property
    ''' <summary>
    ''' Converts the hourly rate to per second for the C factor and F factor. If HR2SEC is 3600,
    ''' then 7200 m3/h gives 2 m3/s.
    ''' </summary>
    Public ReadOnly Property VapVolRateM3S(ByVal intIndex As Int16) As Double
        Get
            VapVolRateM3S = VapVolRateM3Hr(intIndex) / KGSConstants.HR2SEC
        End Get
    End Property
    Public ReadOnly Property VapVolRate(ByVal intIndex As Int16) As Double
        Get
            VapVolRate = VapVolRateM3Hr(intIndex) / UConv.VapVolRateConversionFactor
        End Get
    End Property
#End Region
#Region " Liquid Volume Rate "
    Public Property LiqVolRateM3Hr(ByVal intIndex As Int16) As Double
        Get
            LiqVolRateM3Hr = mLoads(intIndex).LiqVolRateM3Hr
        End Get
        Set(ByVal Value As Double)
            mLoads(intIndex).LiqVolRateM3Hr = Value
        End Set
    End Property
    Public ReadOnly Property LiqVolRateM3S(ByVal intIndex As Int16) As Double
        Get
            LiqVolRateM3S = LiqVolRateM3Hr(intIndex) / KGSConstants.HR2SEC
        End Get
    End Property
    Public ReadOnly Property LiqVolRate(ByVal intIndex As Int16) As Double
        Get
            LiqVolRate = LiqVolRateM3Hr(intIndex) / UConv.LiqVolRateConversionFactor
        End Get
    End Property
#End Region
#Region " Vapor Density "
    Public ReadOnly Property VapDens(ByVal intIndex As Int16) As Double
        Get
            VapDens = VapDensKgM3(intIndex) / UConv.VapDensityConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Declared Default, so indexing the object itself (obj(i)) reads or writes this vapor density.
    ''' </summary>
    Default Public Property VapDensKgM3(ByVal intIndex As Int16) As Double
        Get
            VapDensKgM3 = mLoads(intIndex).VapDensKgM3
        End Get
        Set(ByVal Value As Double)
            mLoads(intIndex).VapDensKgM3 = Value
        End Set
    End Property
#End Region
#Region " Liquid Density "
    Public ReadOnly Property LiqDens(ByVal intIndex As Int16) As Double
        Get
            LiqDens = LiqDensKgM3(intIndex) / UConv.LiqDensityConversionFactor
        End Get
    End Property
    Public Property LiqDensKgM3(ByVal intIndex As Int16) As Double
        Get
            LiqDensKgM3 = mLoads(intIndex).LiqDensKgM3
        End Get
        Set(ByVal Value As Double)
            mLoads(intIndex).LiqDensKgM3 = Value
        End Set
    End Property
#End Region
#Region " Vapor Viscosity "
    Public Property VapViscCp(ByVal intIndex As Int16) As Double
        Get
            VapViscCp = mLoads(intIndex).VapViscCp
        End Get
        Set(ByVal Value As Double)
            mLoads(intIndex).VapViscCp = Value
        End Set
    End Property
#End Region
#Region " Liquid Viscosity "
    Public Property LiqViscCp(ByVal intIndex As Int16) As Double
        Get
            LiqViscCp = mLoads(intIndex).LiqViscCp
        End Get
        Set(ByVal Value As Double)
            mLoads(intIndex).LiqViscCp = Value
        End Set
    End Property
#End Region
#Region " Pressure "
    Public Property PressureKPa(ByVal intIndex As Int16) As Double
        Get
            PressureKPa = mLoads(intIndex).PressureKPa
        End Get
        Set(ByVal Value As Double)
            mLoads(intIndex).PressureKPa = Value
        End Set
    End Property
#End Region
#Region " Temperature "
    Public Property TemperatureC(ByVal intIndex As Int16) As Double
        Get
            TemperatureC = mLoads(intIndex).TemperatureC
        End Get
        Set(ByVal Value As Double)
            mLoads(intIndex).TemperatureC = Value
        End Set
    End Property
#End Region
#Region " Surface Tension "
    Public Property SurfTensionDynCm2(ByVal intIndex As Int16) As Double
        Get
            SurfTensionDynCm2 = mLoads(intIndex).SurfTensionDynCm2
        End Get
        Set(ByVal Value As Double)
            mLoads(intIndex).SurfTensionDynCm2 = Value
        End Set
    End Property
#End Region
#Region " Inlet and Outlet Nozzle Diameter "
    ''' <summary>
    ''' Nozzle diameters use the tower-diameter factor in both directions. Writing stores SI metres,
    ''' marks the nozzle as specified, then raises the event.
    ''' </summary>
    Public Property InletNozzleDia(ByVal intIndex As Int16) As Double
        Get
            InletNozzleDia = InletNozzleDiaM(intIndex) / UConv.TwrDiaConversionFactor
        End Get
        Set(ByVal Value As Double)
            mLoads(intIndex).InletNozzleDiaM = Value * UConv.TwrDiaConversionFactor
            ' The flag is set before the event is raised, so a handler sees both the new diameter
            ' and the flag.
            mLoads(intIndex).InletNozzleIdf = True
            RaiseEvent UpdateAndCalculate(intIndex)
        End Set
    End Property
    ''' <summary>
    ''' Has no setter. The SI diameter changes only through InletNozzleDia.
    ''' </summary>
    Public ReadOnly Property InletNozzleDiaM(ByVal intIndex As Int16) As Double
        Get
            InletNozzleDiaM = mLoads(intIndex).InletNozzleDiaM
        End Get
    End Property
    ''' <summary>
    ''' Writing this flag alone does not raise UpdateAndCalculate, so no recalculation is requested.
    ''' </summary>
    Public Property isInletNozzleIDF(ByVal intIndex As Int16) As Boolean
        Get
            isInletNozzleIDF = mLoads(intIndex).InletNozzleIdf
        End Get
        Set(ByVal Value As Boolean)
            mLoads(intIndex).InletNozzleIdf = Value
        End Set
    End Property
    ''' <summary>
    ''' Works like the inlet nozzle: stores SI metres, sets OutletNozzleIdf, then raises the event.
    ''' </summary>
    Public Property OutletNozzleDia(ByVal intIndex As Int16) As Double
        Get
            OutletNozzleDia = OutletNozzleDiaM(intIndex) / UConv.TwrDiaConversionFactor
        End Get
        Set(ByVal Value As Double)
            mLoads(intIndex).OutletNozzleDiaM = Value * UConv.TwrDiaConversionFactor
            mLoads(intIndex).OutletNozzleIdf = True
            RaiseEvent UpdateAndCalculate(intIndex)
        End Set
    End Property
    Public ReadOnly Property OutletNozzleDiaM(ByVal intIndex As Int16) As Double
        Get
            OutletNozzleDiaM = mLoads(intIndex).OutletNozzleDiaM
        End Get
    End Property
    Public Property isOutletNozzleIDF(ByVal intIndex As Int16) As Boolean
        Get
            isOutletNozzleIDF = mLoads(intIndex).OutletNozzleIdf
        End Get
        Set(ByVal Value As Boolean)
            mLoads(intIndex).OutletNozzleIdf = Value
        End Set
    End Property
#End Region
#Region " Inlet and Outlet Vapor Velocity "
    ''' <summary>
    ''' isMin and isMax are passed unchanged to the SI velocity, and the result is divided by
    ''' VelocityConversionFactor for display.
    ''' </summary>
    Public ReadOnly Property InletNozzleVelocity(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            InletNozzleVelocity = InletNozzleVelocityMS(intIndex, isMin, isMax) / UConv.VelocityConversionFactor
        End Get
    End Property
    Public ReadOnly Property OutletVapVelocity(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            OutletVapVelocity = OutletVapVelocityMS(intIndex, isMin, isMax) / UConv.VelocityConversionFactor
        End Get
    End Property
#End Region
#Region " Tower Diameter "
    ''' <summary>
    ''' Reading divides TwrDiaM by the factor. Writing stores metres, sets TwrDiaFlag and raises the
    ''' event, in that order.
    ''' </summary>
    Public Property TwrDia(ByVal intIndex As Int16) As Double
        Get
            TwrDia = TwrDiaM(intIndex) / UConv.TwrDiaConversionFactor
        End Get
        Set(ByVal Value As Double)
            mLoads(intIndex).TwrDiaM = Value * UConv.TwrDiaConversionFactor
            mLoads(intIndex).TwrDiaFlag = True
            RaiseEvent UpdateAndCalculate(intIndex)
        End Set
    End Property
    Public ReadOnly Property TwrDiaM(ByVal intIndex As Int16) As Double
        Get
            TwrDiaM = mLoads(intIndex).TwrDiaM
        End Get
    End Property
    Public Property isTwrDiaF(ByVal intIndex As Int16) As Boolean
        Get
            isTwrDiaF = mLoads(intIndex).TwrDiaFlag
        End Get
        Set(ByVal Value As Boolean)
            mLoads(intIndex).TwrDiaFlag = Value
        End Set
    End Property
#End Region
#Region " Tower Area "
    ''' <summary>
    ''' Reads through TwrAreaM2. Writing stores m2, sets TwrAreaFlag and raises the event, but
    ''' leaves TwrAreaSet unchanged.
    ''' </summary>
    Public Property TwrArea(ByVal intIndex As Int16) As Double
        Get
            TwrArea = TwrAreaM2(intIndex) / UConv.AreaConversionFactor
        End Get
        Set(ByVal Value As Double)
            mLoads(intIndex).TwrAreaM2 = Value * UConv.AreaConversionFactor
            mLoads(intIndex).TwrAreaFlag = True
            RaiseEvent UpdateAndCalculate(intIndex)
        End Set
    End Property
    Public Property isTwrAreaF(ByVal intIndex As Int16) As Boolean
        Get
            isTwrAreaF = mLoads(intIndex).TwrAreaFlag
        End Get
        Set(ByVal Value As Boolean)
            mLoads(intIndex).TwrAreaFlag = Value
        End Set
    End Property
    ''' <summary>
    ''' Changes the TwrAreaSet marker without raising an event.
    ''' </summary>
    Public Property isTwrAreaSet(ByVal intIndex As Int16) As Boolean
        Get
            isTwrAreaSet = mLoads(intIndex).TwrAreaSet
        End Get
        Set(ByVal Value As Boolean)
            mLoads(intIndex).TwrAreaSet = Value
        End Set
    End Property
#End Region
#Region " Pipe Setting "
    ''' <summary>
    ''' Reading and writing the orientation use separate properties. Only the write-only setter
    ''' requests a recalculation.
    ''' </summary>
    Public ReadOnly Property isPipeVertical(ByVal intIndex As Short) As Boolean
        Get
            isPipeVertical = mLoads(intIndex).PipeVertical
        End Get
    End Property
    Public WriteOnly Property isPipeVerticalSet(ByVal intIndex As Short) As Boolean
        Set(ByVal Value As Boolean)
            mLoads(intIndex).PipeVertical = Value
            RaiseEvent UpdateAndCalculate(intIndex)
        End Set
    End Property
    ''' <summary>
    ''' Maps the orientation to the label "Vertical" or "Horizontal".
    ''' </summary>
    Public ReadOnly Property strPipeStyle(ByVal intIndex As Short) As String
        Get
            Dim strTemp As String = ""
            If mLoads(intIndex).PipeVertical Then
                strTemp = "Vertical"
            Else
                strTemp = "Horizontal"
            End If
            Return strTemp
        End Get
    End Property
#End Region
#Region " Load Validator "
    ''' <summary>
    ''' All seven tests run on every call, because And does not short-circuit. Requiring liquid
    ''' denser than vapor keeps the square root of the density difference in CFactorMS real. For
    ''' example, liquid at 800 and vapor at 5 passes, while vapor at 900 fails.
    ''' </summary>
    Public Function isValidLoad(ByVal intIndex As Int16) As Boolean
        isValidLoad = (VapMassRateKgHr(intIndex) > KGSConstants.TINY) And
                      (LiqMassRateKgHr(intIndex) > KGSConstants.TINY) And
                      (VapDensKgM3(intIndex) > KGSConstants.TINY) And
                      (LiqDensKgM3(intIndex) > KGSConstants.TINY) And
                      (SurfTensionDynCm2(intIndex) > KGSConstants.TINY) And
                      (LiqDensKgM3(intIndex) > VapDensKgM3(intIndex)) And
                      (TwrAreaM2(intIndex) > KGSConstants.TINY)
    End Function
#End Region
#Region " Nozzle Areas "
    ''' <summary>
    ''' Nozzle areas come from the stored SI diameters through CircleAreaCalc, then are divided by
    ''' AreaConversionFactor for display.
    ''' </summary>
    Public ReadOnly Property InletNozzleArea(ByVal intIndex As Int16) As Double
        Get
            InletNozzleArea = InletNozzleAreaM2(intIndex) / UConv.AreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property InletNozzleAreaM2(ByVal intIndex As Int16) As Double
        Get
            InletNozzleAreaM2 = TrayFuncs.CircleAreaCalc(InletNozzleDiaM(intIndex))
        End Get
    End Property
    Public ReadOnly Property OutletNozzleArea(ByVal intIndex As Int16) As Double
        Get
            OutletNozzleArea = OutletNozzleAreaM2(intIndex) / UConv.AreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property OutletNozzleAreaM2(ByVal intIndex As Int16) As Double
        Get
            OutletNozzleAreaM2 = TrayFuncs.CircleAreaCalc(OutletNozzleDiaM(intIndex))
        End Get
    End Property
#End Region
#Region " Nozzle Pressure Drop "
    Public ReadOnly Property InletNozzleDPMmHg(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            ' Dynamic head of the feed, average density × velocity² / 2, scaled by mmHgtokPaCFac /
            ' (GC × 100). Both factors come from the same isMin/isMax case.
            InletNozzleDPMmHg = UConv.mmHgtokPaCFac * AvgFeedDensityKgM3(intIndex, isMin, isMax) * (InletNozzleVelocityMS(intIndex, isMin, isMax)) ^ 2 / (2 * KGSConstants.GC * 100)
        End Get
    End Property
    Public ReadOnly Property InletNozzleDP(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            ' Display value of the pressure drop, divided by AbsPDropConversionFactor.
            InletNozzleDP = InletNozzleDPMmHg(intIndex, isMin, isMax) / UConv.AbsPDropConversionFactor
        End Get
    End Property
    Public ReadOnly Property OutletNozzleDPMmHg(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            ' Uses vapor density and the outlet vapor velocity, with an extra factor of 0.5. For
            ' equal density and velocity it gives half of the inlet expression.
            OutletNozzleDPMmHg = UConv.mmHgtokPaCFac * 0.5 * VapDensKgM3(intIndex) * (OutletVapVelocityMS(intIndex, isMin, isMax)) ^ 2 / (2 * KGSConstants.GC * 100)
        End Get
    End Property
    Public ReadOnly Property OutletNozzleDP(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            OutletNozzleDP = OutletNozzleDPMmHg(intIndex, isMin, isMax) / UConv.AbsPDropConversionFactor
        End Get
    End Property
#End Region
#Region " Average Feed Density "
    Public ReadOnly Property AvgFeedDensity(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            ' Average feed density is shown in vapor-density display units.
            AvgFeedDensity = AvgFeedDensityKgM3(intIndex, isMin, isMax) / UConv.VapDensityConversionFactor
        End Get
    End Property
#End Region
#Region " C Factor "
    Public ReadOnly Property CFactor(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            CFactor = CFactorMS(intIndex, isMin, isMax) / UConv.CFactorConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' C factor = superficial vapor velocity × sqrt(ρV / (ρL − ρV)), where the velocity is the
    ''' hourly rate per second × rtVapRate / tower area. For example, 2 m3/s, ratio 1, area 1 m2, ρV
    ''' 5 and ρL 805 give 2 × sqrt(5/800) ≈ 0.158 m/s.
    ''' </summary>
    Public ReadOnly Property CFactorMS(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            If isValidLoad(intIndex) Then
                CFactorMS = VapVolRateM3S(intIndex) * rtVapRate(intIndex, isMin, isMax) / TwrAreaM2(intIndex) * Math.Sqrt(VapDensKgM3(intIndex)) / Math.Sqrt(LiqDensKgM3(intIndex) - VapDensKgM3(intIndex))
            Else
                ' An invalid load yields TINY instead of dividing by a zero area or taking the
                ' root of a negative number.
                CFactorMS = KGSConstants.TINY
            End If
        End Get
    End Property
#End Region
#Region " Feed Momentum "
    Public ReadOnly Property FeedMomentumKgMS2(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            ' Feed momentum is ρ × v² using the average feed density. For example, density 10 and
            ' velocity 10 give 1000 kg/m·s².
            FeedMomentumKgMS2 = (AvgFeedDensityKgM3(intIndex, isMin, isMax)) * (InletNozzleVelocityMS(intIndex, isMin, isMax)) ^ 2
        End Get
    End Property
    Public ReadOnly Property FeedMomentum(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            FeedMomentum = FeedMomentumKgMS2(intIndex, isMin, isMax) / UConv.MomentumConversionFactor
        End Get
    End Property
#End Region
#Region " Vapor Out Momentum "
    Public ReadOnly Property VapOutMomentumKgMS2(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            ' Outlet vapor momentum, ρV × v² at the outlet vapor velocity for the chosen case.
            VapOutMomentumKgMS2 = VapDensKgM3(intIndex) * (OutletVapVelocityMS(intIndex, isMin, isMax)) ^ 2
        End Get
    End Property
    Public ReadOnly Property VapOutMomentum(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            VapOutMomentum = VapOutMomentumKgMS2(intIndex, isMin, isMax) / UConv.MomentumConversionFactor
        End Get
    End Property
#End Region
#Region " Inlet Device and Deentrainment Zone "
    Public ReadOnly Property LiqOutMomentumKgMS2(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            ' Outlet liquid momentum, ρL × v² at the outlet liquid velocity for the chosen case.
            LiqOutMomentumKgMS2 = LiqDensKgM3(intIndex) * (OutletLiqVelocityMS(intIndex, isMin, isMax)) ^ 2
        End Get
    End Property
    Public ReadOnly Property LiqOutMomentum(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            LiqOutMomentum = LiqOutMomentumKgMS2(intIndex, isMin, isMax) / UConv.MomentumConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Picks an inlet device by feed momentum. At or below 225 it gives "NULL". Above 225 up to
    ''' 1400 inclusive it gives a deflector baffle, above 1400 up to 4500 a half-pipe, and above
    ''' that a distributor. The 1000 example above selects a deflector baffle.
    ''' </summary>
    Public ReadOnly Property strInletDevice(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As String
        Get
            ' Each comparison recomputes FeedMomentumKgMS2, so one read can evaluate it up to
            ' three times.
            If (FeedMomentumKgMS2(intIndex, isMin, isMax) > 225.0#) = True Then
                If (FeedMomentumKgMS2(intIndex, isMin, isMax) > 1400.0#) = False Then
                    strInletDevice = "Deflector Baffle"
                Else
                    If (FeedMomentumKgMS2(intIndex, isMin, isMax) > 4500.0#) = False Then
                        strInletDevice = "Half-Pipe"
                    Else
                        strInletDevice = "Perferated Pipe Distributor"
                    End If
                End If
            Else
                ' Returns the literal text "NULL", not Nothing, so callers must compare strings.
                strInletDevice = "NULL"
            End If
        End Get
    End Property
#End Region
#Region " Entrainment "
    Public ReadOnly Property EntrainmentKgHr(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            ' Entrained liquid = liquid mass rate × rtLiqRate × EntrainmentFraction, all for the
            ' same isMin/isMax case.
            EntrainmentKgHr = LiqMassRateKgHr(intIndex) * rtLiqRate(intIndex, isMin, isMax) * EntrainmentFraction(intIndex, isMin, isMax)
        End Get
    End Property
    Public ReadOnly Property Entrainment(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean, Optional ByVal isFull As Boolean = False) As Double
        Get
            ' Converts the kg/h result to mass-rate display units.
            Entrainment = EntrainmentKgHr(intIndex, isMin, isMax) / UConv.MassRateConversionFactor
        End Get
    End Property
#End Region
#Region " Cumulative Feed Weight "
    Public ReadOnly Property PctInletCumWt(ByVal intDIndex As Int16) As Double
        Get
            ' Scales DFastFraction by the 1-based position. Index 0 gives one step and index 3
            ' gives four. Adding 1.0 makes the arithmetic Double.
            PctInletCumWt = DFastFraction * (intDIndex + 1.0)
        End Get
    End Property
#End Region
#Region " Entrainment Fraction "
    Public ReadOnly Property EntrainmentFraction(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            If isValidLoad(intIndex) = True Then
                ' Fraction = 1.33 × ρV^0.36111 / ρL^0.5 × v^0.866095. For example, ρV 1, ρL 100
                ' and v 1 give 1.33 × 1 / 10 = 0.133.
                EntrainmentFraction = 1.33 * (VapDensKgM3(intIndex) ^ 0.36111 / LiqDensKgM3(intIndex) ^ 0.5) * InletNozzleVelocityMS(intIndex, isMin, isMax) ^ 0.866095
                ' Capping at 1 keeps EntrainmentKgHr from exceeding the scaled liquid mass rate.
                If EntrainmentFraction > 1.0 Then
                    EntrainmentFraction = 1.0
                End If
            Else
                ' An invalid load yields TINY rather than zero, in the same way as CFactorMS.
                EntrainmentFraction = KGSConstants.TINY
            End If
        End Get
    End Property
#End Region
#Region " Sort Index "
    ''' <summary>
    ''' Returns the index of the first record whose SortOrder matches, so duplicate sort values
    ''' resolve to the lowest index. It returns -1 when nothing matches.
    ''' </summary>
    Public Function intSortIndex(ByVal intSortValue As Short) As Short
        intSortIndex = -1
        ' The scan covers ConstNTraySize slots, so mLoads must hold at least that many records or the
        ' array access throws.
        For intDIndex As Short = 0 To ConstNTraySize - 1
            If mLoads(intDIndex).SortOrder = intSortValue Then
                Return intDIndex
            End If
        Next
    End Function
#End Region
#Region " Percent Min Load Vapor "
    ''' <summary>
    ''' The percent load limits are plain stored values. Writing them neither converts units nor
    ''' raises UpdateAndCalculate.
    ''' </summary>
    Public Property pctMinLoadVap(ByVal intLIndex As Int16) As Double
        Get
            pctMinLoadVap = mLoads(intLIndex).PctMinLoadVap
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).PctMinLoadVap = Value
        End Set
    End Property
#End Region
#Region " Percent Min Load Liquid "
    Public Property pctMinLoadLiq(ByVal intLIndex As Int16) As Double
        Get
            pctMinLoadLiq = mLoads(intLIndex).PctMinLoadLiq
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).PctMinLoadLiq = Value
        End Set
    End Property
#End Region
#Region " Percent Max Load Vapor "
    Public Property pctMaxLoadVap(ByVal intLIndex As Int16) As Double
        Get
            pctMaxLoadVap = mLoads(intLIndex).PctMaxLoadVap
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).PctMaxLoadVap = Value
        End Set
    End Property
#End Region
#Region " Percent Max Load Liquid "
    Public Property pctMaxLoadLiq(ByVal intLIndex As Int16) As Double
        Get
            pctMaxLoadLiq = mLoads(intLIndex).PctMaxLoadLiq
        End Get
        Set(ByVal Value As Double)
            mLoads(intLIndex).PctMaxLoadLiq = Value
        End Set
    End Property
#End Region
#Region " F Factor Metric "
    ''' <summary>
    ''' Here the caller passes the rate ratio directly instead of the isMin/isMax pair. F = vapor
    ''' velocity × sqrt(ρV). Only area and vapor density are checked, not the full isValidLoad. For
    ''' example, 2 m3/s, ratio 1, area 1 and ρV 4 give 4.
    ''' </summary>
    Public ReadOnly Property FFactorMetric(ByVal intLIndex As Int16, ByVal rtVap As Double) As Double
        Get
            If (TwrAreaM2(intLIndex) > KGSConstants.TINY) And (VapDensKgM3(intLIndex) > KGSConstants.TINY) Then
                FFactorMetric = VapVolRateM3S(intLIndex) * rtVap / TwrAreaM2(intLIndex) * VapDensKgM3(intLIndex) ^ 0.5
            Else
                ' Failing either check returns TINY, so the division by area and the root are
                ' never reached with a non-positive value.
                FFactorMetric = KGSConstants.TINY
            End If
        End Get
    End Property
#End Region
End Class
End Namespace
