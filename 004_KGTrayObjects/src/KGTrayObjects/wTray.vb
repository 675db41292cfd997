' Holds the inputs for one tray calculation as plain stored values: tower and tray geometry, valve
' and bubble-cap dimensions, method flags, and liquid and vapor loads and properties. It also
' derives a few quantities from those values whenever they are read. The derived properties
' (volumetric liquid rates, density differences, cap outside diameter, per-separator rates and the
' design hydraulic limit) are recomputed from the current fields on every read, so callers must
' set the inputs before reading them. Imperial and metric copies of the same quantity are separate
' fields, and no setter converts or updates the other, so code must set every unit it will later
' read.
Option Strict Off
Option Explicit On
Imports AlleRio
Imports VelteRio
Namespace KGTrayObjects
Partial Public Class wTray
    Private m_intPasses As Short
    Private m_isConstLiq As Boolean
    Private m_isVapTunnelinOC As Boolean
    Private m_isVapTunnelinOS As Boolean
    Private m_isNyeTrays As Boolean
    Private m_isBubbleCapTrays As Boolean
    Private m_isNewSieveModel As Boolean
    Private m_isDetailDsg As Boolean
    Private m_isDesignSet As Boolean
    Private m_isDesignZone As Boolean
    Private m_isNyeRatioF As Boolean
    ''' <summary>
    ''' Drives the curve interpolation in FHSafeDesignFtS; its default of 0 selects the lowest
    ''' curve.
    ''' </summary>
    Private m_SystemFactor As Double
    Private m_isSpinValve As Boolean
    Private m_isDimpledValve As Boolean
    Private m_isLowDPStyle As Boolean
    Private m_isPlates As Boolean
    Private m_isBubblePromoters As Boolean
    ''' <summary>
    ''' Tower diameter is kept once in feet and once in metres as independent fields, and nothing in
    ''' the class keeps the two consistent.
    ''' </summary>
    Private m_TwrDiaFt As Double
    Private m_TwrDiaM As Double
    Private m_SpacingAboveIn As Double
    Private m_SpacingBelowIn As Double
    Private m_TrayThkIn As Double
    Private m_HoleDiaIn As Double
    Private m_RiserIDIn As Double
    Private m_ValveDiaIn As Double
    Private m_NetRiseIn As Double
    Private m_NetRiseStdIn As Double
    Private m_RingWdtIn As Double
    Private m_ManholeDiaIn As Double
    Private m_EnvelopeWdtIn As Double
    Private m_LUnitThkIn As Double
    Private m_LUnitNetRiseIn As Double
    Private m_HUnitThkIn As Double
    Private m_HUnitNetRiseIn As Double
    Private m_ValveMatDensLbFt3 As Double
    ''' <summary>
    ''' Numeric valve type compared against the ValveType enumeration. isKittelTray treats a
    ''' contiguous numeric range of it as one family, so the numeric order of that enumeration
    ''' matters.
    ''' </summary>
    Private m_intValveTypeNum As Short
    ''' <summary>
    ''' Numeric code compared against SFrType members in isSFrType3or4Trays.
    ''' </summary>
    Private m_intSFType As Short
    ''' <summary>
    ''' Rates and densities follow the same two-unit pattern. LiqRateCFS and LiqRateGPM use only the
    ''' pound-based fields, while LiqRateM3S uses only the kilogram-based ones.
    ''' </summary>
    Private m_LiqRateLbHr As Double
    Private m_VapRateLbHr As Double
    Private m_LiqRateKgHr As Double
    Private m_VapRateKgHr As Double
    Private m_LiqDensLbFt3 As Double
    Private m_VapDensLbFt3 As Double
    Private m_LiqDensKgM3 As Double
    Private m_VapDensKgM3 As Double
    Private m_SurfTen As Double
    ''' <summary>
    ''' A stored 0 means no viscosity was supplied, and the LiqVisc getter then reports a default
    ''' instead.
    ''' </summary>
    Private m_LiqVisc As Double
    Private m_VapVisc As Double
    Private m_isTitanMat As Boolean
    Private m_isSBWeir As Boolean
    Private m_DCClearanceM As Double
    ''' <summary>
    ''' Divisor for the per-separator rates. It is a Double that starts at 0, so it must be set to a
    ''' positive count before those properties are read.
    ''' </summary>
    Private m_NoOfSeparators As Double
    Private m_ActivatorAngle As Double
    Private m_PctBtmDCArea As Double
    Private m_SkirtClearanceIn As Double
    Private m_RiserInnerAreaIn2 As Double
    Private m_RiserOuterAreaIn2 As Double
    Private m_CapInnerAreaIn2 As Double
    Private m_CapOuterAreaIn2 As Double
    Private m_RiserODIn As Double
    ''' <summary>
    ''' Cap inside diameter, together with the cap wall thickness further down, gives CapODIn.
    ''' </summary>
    Private m_CapIDIn As Double
    Private m_NoOfSlots As Double
    Private m_SlotWdtTopIn As Double
    Private m_SlotWdtBtmIn As Double
    Private m_SlotHtIn As Double
    Private m_CapHtIn As Double
    Private m_CapThkIn As Double
    Private m_RiserHtIn As Double
    Private m_ShroudRingHtIn As Double
    Private m_Lambda As Double
    Private m_VG9NetRiseIn As Double
    Private m_VG19NetRiseIn As Double
    Private m_NotchWeirHeightIn As Double
    Private m_NotchWeirAngleDeg As Double
    Private m_isNewRDResult As Boolean
    Private m_isRoundR As Boolean
    Private m_isRoundA As Boolean
    Private m_isSFMethod As Boolean
    Private m_isSquarePitch As Boolean
    Private m_isDistributionError As Boolean
    Private m_isNewBalMethod As Boolean
    Private m_isObdeFen As Boolean
    Public Property intPasses() As Short
        Get
            intPasses = m_intPasses
        End Get
        Set(ByVal Value As Short)
            m_intPasses = Value
        End Set
    End Property
    ''' <summary>
    ''' Tray spacings are stored in inches and are separate from the SpacingIn argument taken by the
    ''' Fh curves; callers pass whichever spacing they need.
    ''' </summary>
    Public Property SpacingAboveIn() As Double
        Get
            SpacingAboveIn = m_SpacingAboveIn
        End Get
        Set(ByVal Value As Double)
            m_SpacingAboveIn = Value
        End Set
    End Property
    Public Property SpacingBelowIn() As Double
        Get
            SpacingBelowIn = m_SpacingBelowIn
        End Get
        Set(ByVal Value As Double)
            m_SpacingBelowIn = Value
        End Set
    End Property
    Public Property TrayThkIn() As Double
        Get
            TrayThkIn = m_TrayThkIn
        End Get
        Set(ByVal Value As Double)
            m_TrayThkIn = Value
        End Set
    End Property
    Public Property HoleDiaIn() As Double
        Get
            HoleDiaIn = m_HoleDiaIn
        End Get
        Set(ByVal Value As Double)
            m_HoleDiaIn = Value
        End Set
    End Property
    Public Property RiserIDIn() As Double
        Get
            RiserIDIn = m_RiserIDIn
        End Get
        Set(ByVal Value As Double)
            m_RiserIDIn = Value
        End Set
    End Property
    Public Property ValveDiaIn() As Double
        Get
            ValveDiaIn = m_ValveDiaIn
        End Get
        Set(ByVal Value As Double)
            m_ValveDiaIn = Value
        End Set
    End Property
    ''' <summary>
    ''' NetRiseIn and NetRiseStdIn are independent stored values, and neither is derived from the
    ''' other.
    ''' </summary>
    Public Property NetRiseIn() As Double
        Get
            NetRiseIn = m_NetRiseIn
        End Get
        Set(ByVal Value As Double)
            m_NetRiseIn = Value
        End Set
    End Property
    Public Property NetRiseStdIn() As Double
        Get
            NetRiseStdIn = m_NetRiseStdIn
        End Get
        Set(ByVal Value As Double)
            m_NetRiseStdIn = Value
        End Set
    End Property
    ''' <summary>
    ''' Thickness and net rise for the L and H units are stored as separate pairs, and nothing here
    ''' links them to NetRiseIn.
    ''' </summary>
    Public Property LUnitThkIn() As Double
        Get
            LUnitThkIn = m_LUnitThkIn
        End Get
        Set(ByVal Value As Double)
            m_LUnitThkIn = Value
        End Set
    End Property
    Public Property LUnitNetRiseIn() As Double
        Get
            LUnitNetRiseIn = m_LUnitNetRiseIn
        End Get
        Set(ByVal Value As Double)
            m_LUnitNetRiseIn = Value
        End Set
    End Property
    Public Property HUnitThkIn() As Double
        Get
            HUnitThkIn = m_HUnitThkIn
        End Get
        Set(ByVal Value As Double)
            m_HUnitThkIn = Value
        End Set
    End Property
    Public Property HUnitNetRiseIn() As Double
        Get
            HUnitNetRiseIn = m_HUnitNetRiseIn
        End Get
        Set(ByVal Value As Double)
            m_HUnitNetRiseIn = Value
        End Set
    End Property
    Public Property intValveTypeNum() As Short
        Get
            intValveTypeNum = m_intValveTypeNum
        End Get
        Set(ByVal Value As Short)
            m_intValveTypeNum = Value
        End Set
    End Property
    ''' <summary>
    ''' True when the valve type number lies between VT_9B and VT_11C inclusive. Any enum value
    ''' numbered between those two ends also counts, and And evaluates both comparisons on every
    ''' read.
    ''' </summary>
    Public ReadOnly Property isKittelTray() As Boolean
        Get
            isKittelTray = intValveTypeNum >= ValveType.VT_9B And intValveTypeNum <= ValveType.VT_11C
        End Get
    End Property
    Public Property RingWdtIn() As Double
        Get
            RingWdtIn = m_RingWdtIn
        End Get
        Set(ByVal Value As Double)
            m_RingWdtIn = Value
        End Set
    End Property
    Public Property ManholeDiaIn() As Double
        Get
            ManholeDiaIn = m_ManholeDiaIn
        End Get
        Set(ByVal Value As Double)
            m_ManholeDiaIn = Value
        End Set
    End Property
    Public Property isConstLiq() As Boolean
        Get
            isConstLiq = m_isConstLiq
        End Get
        Set(ByVal Value As Boolean)
            m_isConstLiq = Value
        End Set
    End Property
    Public Property EnvelopeWdtIn() As Double
        Get
            EnvelopeWdtIn = m_EnvelopeWdtIn
        End Get
        Set(ByVal Value As Double)
            m_EnvelopeWdtIn = Value
        End Set
    End Property
    Public Property isVapTunnelinOC() As Boolean
        Get
            isVapTunnelinOC = m_isVapTunnelinOC
        End Get
        Set(ByVal Value As Boolean)
            m_isVapTunnelinOC = Value
        End Set
    End Property
    Public Property isVapTunnelinOS() As Boolean
        Get
            isVapTunnelinOS = m_isVapTunnelinOS
        End Get
        Set(ByVal Value As Boolean)
            m_isVapTunnelinOS = Value
        End Set
    End Property
    Public Property isNyeTrays() As Boolean
        Get
            isNyeTrays = m_isNyeTrays
        End Get
        Set(ByVal Value As Boolean)
            m_isNyeTrays = Value
        End Set
    End Property
    Public Property isBubbleCapTrays() As Boolean
        Get
            isBubbleCapTrays = m_isBubbleCapTrays
        End Get
        Set(ByVal Value As Boolean)
            m_isBubbleCapTrays = Value
        End Set
    End Property
    Public Property intSFType() As Short
        Get
            intSFType = m_intSFType
        End Get
        Set(ByVal Value As Short)
            m_intSFType = Value
        End Set
    End Property
    ''' <summary>
    ''' True for either of the two SFrType codes Double or DoubleNP, and False for any other code.
    ''' </summary>
    Public ReadOnly Property isSFrType3or4Trays() As Boolean
        Get
            isSFrType3or4Trays = (intSFType = SFrType.Double) Or (intSFType = SFrType.DoubleNP)
        End Get
    End Property
    Public Property isNewSieveModel() As Boolean
        Get
            isNewSieveModel = m_isNewSieveModel
        End Get
        Set(ByVal Value As Boolean)
            m_isNewSieveModel = Value
        End Set
    End Property
    Public Property isDetailDsg() As Boolean
        Get
            isDetailDsg = m_isDetailDsg
        End Get
        Set(ByVal Value As Boolean)
            m_isDetailDsg = Value
        End Set
    End Property
    Public Property isNyeRatioF() As Boolean
        Get
            isNyeRatioF = m_isNyeRatioF
        End Get
        Set(ByVal Value As Boolean)
            m_isNyeRatioF = Value
        End Set
    End Property
    Public Property isSpinValve() As Boolean
        Get
            isSpinValve = m_isSpinValve
        End Get
        Set(ByVal Value As Boolean)
            m_isSpinValve = Value
        End Set
    End Property
    Public Property isLowDPStyle() As Boolean
        Get
            isLowDPStyle = m_isLowDPStyle
        End Get
        Set(ByVal Value As Boolean)
            m_isLowDPStyle = Value
        End Set
    End Property
    Public Property isDimpledValve() As Boolean
        Get
            isDimpledValve = m_isDimpledValve
        End Get
        Set(ByVal Value As Boolean)
            m_isDimpledValve = Value
        End Set
    End Property
    Public Property ValveMatDensLbFt3() As Double
        Get
            ValveMatDensLbFt3 = m_ValveMatDensLbFt3
        End Get
        Set(ByVal Value As Double)
            m_ValveMatDensLbFt3 = Value
        End Set
    End Property
    Public Property TwrDiaFt() As Double
        Get
            TwrDiaFt = m_TwrDiaFt
        End Get
        Set(ByVal Value As Double)
            m_TwrDiaFt = Value
        End Set
    End Property
    Public Property TwrDiaM() As Double
        Get
            TwrDiaM = m_TwrDiaM
        End Get
        Set(ByVal Value As Double)
            m_TwrDiaM = Value
        End Set
    End Property
    Public Property isPlates() As Boolean
        Get
            isPlates = m_isPlates
        End Get
        Set(ByVal Value As Boolean)
            m_isPlates = Value
        End Set
    End Property
    Public Property isBubblePromoters() As Boolean
        Get
            isBubblePromoters = m_isBubblePromoters
        End Get
        Set(ByVal Value As Boolean)
            m_isBubblePromoters = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting LiqRateLbHr does not change LiqRateKgHr, or the reverse; LiqRateCFS reads only this
    ''' pound-based rate.
    ''' </summary>
    Public Property LiqRateLbHr() As Double
        Get
            LiqRateLbHr = m_LiqRateLbHr
        End Get
        Set(ByVal Value As Double)
            m_LiqRateLbHr = Value
        End Set
    End Property
    Public Property VapRateLbHr() As Double
        Get
            VapRateLbHr = m_VapRateLbHr
        End Get
        Set(ByVal Value As Double)
            m_VapRateLbHr = Value
        End Set
    End Property
    Public Property LiqRateKgHr() As Double
        Get
            LiqRateKgHr = m_LiqRateKgHr
        End Get
        Set(ByVal Value As Double)
            m_LiqRateKgHr = Value
        End Set
    End Property
    Public Property VapRateKgHr() As Double
        Get
            VapRateKgHr = m_VapRateKgHr
        End Get
        Set(ByVal Value As Double)
            m_VapRateKgHr = Value
        End Set
    End Property
    Public Property LiqDensLbFt3() As Double
        Get
            LiqDensLbFt3 = m_LiqDensLbFt3
        End Get
        Set(ByVal Value As Double)
            m_LiqDensLbFt3 = Value
        End Set
    End Property
    Public Property VapDensLbFt3() As Double
        Get
            VapDensLbFt3 = m_VapDensLbFt3
        End Get
        Set(ByVal Value As Double)
            m_VapDensLbFt3 = Value
        End Set
    End Property
    ''' <summary>
    ''' This is the density that LiqRateM3S checks for a positive value and then divides by.
    ''' </summary>
    Public Property LiqDensKgM3() As Double
        Get
            LiqDensKgM3 = m_LiqDensKgM3
        End Get
        Set(ByVal Value As Double)
            m_LiqDensKgM3 = Value
        End Set
    End Property
    Public Property VapDensKgM3() As Double
        Get
            VapDensKgM3 = m_VapDensKgM3
        End Get
        Set(ByVal Value As Double)
            m_VapDensKgM3 = Value
        End Set
    End Property
    Public Property SurfTen() As Double
        Get
            SurfTen = m_SurfTen
        End Get
        Set(ByVal Value As Double)
            m_SurfTen = Value
        End Set
    End Property
    ''' <summary>
    ''' Converts lb/h to ft3/s by dividing by density and by 3600 s per hour. For example, 36000
    ''' lb/h at 50 lb/ft3 gives 36000 / (50 * 3600) = 0.2 ft3/s. There is no density check here, so
    ''' a zero density makes the Double division return infinity or NaN rather than raise an error.
    ''' </summary>
    Public ReadOnly Property LiqRateCFS() As Double
        Get
            LiqRateCFS = m_LiqRateLbHr / (LiqDensLbFt3 * 3600)
        End Get
    End Property
    ''' <summary>
    ''' Scales ft3/s to US gallons per minute with 448.831, which is 7.48052 gal per ft3 times 60 s
    ''' per minute. The 0.2 ft3/s example becomes about 89.8 gpm.
    ''' </summary>
    Public ReadOnly Property LiqRateGPM() As Double
        Get
            LiqRateGPM = 448.831 * LiqRateCFS
        End Get
    End Property
    ''' <summary>
    ''' Metric counterpart of LiqRateCFS, guarded so that a density of zero or below returns 0
    ''' instead of dividing. For example, 7200 kg/h at 800 kg/m3 gives 7200 / (800 * 3600) = 0.0025
    ''' m3/s.
    ''' </summary>
    Public ReadOnly Property LiqRateM3S() As Double
        Get
            If m_LiqDensKgM3 > 0 Then
                LiqRateM3S = m_LiqRateKgHr / (m_LiqDensKgM3 * 3600)
            Else
                LiqRateM3S = 0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Returns 8 cP whenever the stored value is exactly 0, which covers a new object and any
    ''' explicit set to 0. The field itself stays 0, so the default is substituted on every read and
    ''' never written back.
    ''' </summary>
    Public Property LiqVisc() As Double
        Get
            If m_LiqVisc = 0 Then
                LiqVisc = 8 'cP
            Else
                LiqVisc = m_LiqVisc
            End If
        End Get
        Set(ByVal Value As Double)
            m_LiqVisc = Value
        End Set
    End Property
    ''' <summary>
    ''' Unlike LiqVisc, no default is substituted here, so an unset vapor viscosity reads as 0.
    ''' </summary>
    Public Property VapVisc() As Double
        Get
            VapVisc = m_VapVisc
        End Get
        Set(ByVal Value As Double)
            m_VapVisc = Value
        End Set
    End Property
    ''' <summary>
    ''' Liquid minus vapor density in lb/ft3, read straight from the fields. It is 0 while both
    ''' densities are unset, and negative if the vapor value exceeds the liquid value.
    ''' </summary>
    Public ReadOnly Property DensDiffLbFt3() As Double
        Get
            DensDiffLbFt3 = m_LiqDensLbFt3 - m_VapDensLbFt3
        End Get
    End Property
    ''' <summary>
    ''' The same difference in kg/m3, computed independently from the metric fields.
    ''' </summary>
    Public ReadOnly Property DensDiffM() As Double
        Get
            DensDiffM = m_LiqDensKgM3 - m_VapDensKgM3
        End Get
    End Property
    ''' <summary>
    ''' Any Double is accepted. FHSafeDesignFtS does not reject values outside 0.3 to 1.0; it simply
    ''' holds them at the end curves through its branches.
    ''' </summary>
    Public Property SystemFactor() As Double
        Get
            SystemFactor = m_SystemFactor
        End Get
        Set(ByVal Value As Double)
            m_SystemFactor = Value
        End Set
    End Property
    Public Property isTitanMat() As Boolean
        Get
            isTitanMat = m_isTitanMat
        End Get
        Set(ByVal Value As Boolean)
            m_isTitanMat = Value
        End Set
    End Property
    Public Property isDesignSet() As Boolean
        Get
            isDesignSet = m_isDesignSet
        End Get
        Set(ByVal Value As Boolean)
            m_isDesignSet = Value
        End Set
    End Property
    Public Property isDesignZone() As Boolean
        Get
            isDesignZone = m_isDesignZone
        End Get
        Set(ByVal Value As Boolean)
            m_isDesignZone = Value
        End Set
    End Property
    ''' <summary>
    ''' Lowest of the three curves used by FHSafeDesignFtS, a quadratic in TsLimIn(SpacingIn).
    ''' TsLimIn is called afresh for each term rather than evaluated once.
    ''' </summary>
    Public ReadOnly Property Fh30(ByVal SpacingIn As Double) As Double
        Get
            'see polynomial for K vs. Ts
            Fh30 = 1.662543 + 0.05862695 * TsLimIn(SpacingIn) - 0.0003503609 * TsLimIn(SpacingIn) ^ 2
        End Get
    End Property
    ''' <summary>
    ''' Middle curve, a quartic in TsLimIn(SpacingIn), which FHSafeDesignFtS uses only for system
    ''' factors above 0.3.
    ''' </summary>
    Public ReadOnly Property Fh70(ByVal SpacingIn As Double) As Double
        Get
            'see polynomial for K vs. Ts
            Fh70 = 3.229931 - 0.1006726 * TsLimIn(SpacingIn) + 0.0007863605 * TsLimIn(SpacingIn) ^ 2 - _
                0.000003805275 * TsLimIn(SpacingIn) ^ 3 + 0.000000004564885 * TsLimIn(SpacingIn) ^ 4
        End Get
    End Property
    ''' <summary>
    ''' Highest curve, a cubic in TsLimIn(SpacingIn). It is used as-is for system factors of 1.0 and
    ''' above, and as the upper end of the 0.7 to 1.0 interpolation.
    ''' </summary>
    Public ReadOnly Property Fh100(ByVal SpacingIn As Double) As Double
        Get
            'see polynomial for K vs. Ts
            Fh100 = 4.64768 + 0.1499919 * TsLimIn(SpacingIn) - 0.001216693 * TsLimIn(SpacingIn) ^ 2 + _
                0.000005446556 * TsLimIn(SpacingIn) ^ 3
        End Get
    End Property
    ''' <summary>
    ''' Interpolates linearly in SystemFactor between the three curves: Fh30 up to 0.3, Fh30 toward
    ''' Fh70 from 0.3 to 0.7, Fh70 toward Fh100 from 0.7 to 1.0, and Fh100 above. The pieces meet
    ''' exactly at 0.3, 0.7 and 1.0, so the result is continuous. For example, SystemFactor 0.5
    ''' gives the weight (0.5 - 0.3) / 0.4 = 0.5, which is the midpoint of Fh30 and Fh70.
    ''' </summary>
    Public ReadOnly Property FHSafeDesignFtS(ByVal SpacingIn As Double) As Double
        Get
            ' Zero and negative factors, including the unset default, fall into this first branch.
            If (SystemFactor <= 0.3) Then
                FHSafeDesignFtS = Fh30(SpacingIn)
            ElseIf (SystemFactor <= 0.7) Then
                FHSafeDesignFtS = (SystemFactor - 0.3) / 0.4 * (Fh70(SpacingIn) - Fh30(SpacingIn)) + Fh30(SpacingIn)
            ElseIf (SystemFactor <= 1.0) Then
                FHSafeDesignFtS = (SystemFactor - 0.7) / 0.3 * (Fh100(SpacingIn) - Fh70(SpacingIn)) + Fh70(SpacingIn)
            Else
                FHSafeDesignFtS = Fh100(SpacingIn)
            End If
            ' The two scalings apply in sequence for a net factor of 0.88, so a curve value of 5
            ' becomes 5 * 0.8 * 1.1 = 4.4.
            FHSafeDesignFtS = FHSafeDesignFtS * 0.8
            FHSafeDesignFtS = FHSafeDesignFtS * 1.1
        End Get
    End Property
    Public Property ActivatorAngle() As Double
        Get
            ActivatorAngle = m_ActivatorAngle
        End Get
        Set(ByVal Value As Double)
            m_ActivatorAngle = Value
        End Set
    End Property
    Public Property DCClearanceM() As Double
        Get
            DCClearanceM = m_DCClearanceM
        End Get
        Set(ByVal Value As Double)
            m_DCClearanceM = Value
        End Set
    End Property
    Public Property NoOfSeparators() As Double
        Get
            NoOfSeparators = m_NoOfSeparators
        End Get
        Set(ByVal Value As Double)
            m_NoOfSeparators = Value
        End Set
    End Property
    Public Property isSBWeir() As Boolean
        Get
            isSBWeir = m_isSBWeir
        End Get
        Set(ByVal Value As Boolean)
            m_isSBWeir = Value
        End Set
    End Property
    Public Property isDistributionError() As Boolean
        Get
            isDistributionError = m_isDistributionError
        End Get
        Set(ByVal Value As Boolean)
            m_isDistributionError = Value
        End Set
    End Property
    Public Property isNewBalMethod() As Boolean
        Get
            isNewBalMethod = m_isNewBalMethod
        End Get
        Set(ByVal Value As Boolean)
            m_isNewBalMethod = Value
        End Set
    End Property
    ''' <summary>
    ''' Vapor rate per separator, computed as VapRateM3S divided by NoOfSeparators. With the default
    ''' 0 separators, the Double division returns infinity or NaN instead of failing, so set the
    ''' count first.
    ''' </summary>
    Public ReadOnly Property VapRateSepM3S() As Double
        Get
            VapRateSepM3S = VapRateM3S / NoOfSeparators
        End Get
    End Property
    ''' <summary>
    ''' Splits the guarded metric liquid rate evenly, so 0.0025 m3/s over 2 separators gives 0.00125
    ''' m3/s.
    ''' </summary>
    Public ReadOnly Property LiqRateSepM3S() As Double
        Get
            LiqRateSepM3S = LiqRateM3S / NoOfSeparators
        End Get
    End Property
    ''' <summary>
    ''' Applies the same split to the gpm rate, so it inherits LiqRateCFS's dependence on the
    ''' pound-based density.
    ''' </summary>
    Public ReadOnly Property LiqRateSepGPM() As Double
        Get
            LiqRateSepGPM = LiqRateGPM / NoOfSeparators
        End Get
    End Property
    Public Property PctBtmDCArea() As Double
        Get
            PctBtmDCArea = m_PctBtmDCArea
        End Get
        Set(ByVal Value As Double)
            m_PctBtmDCArea = Value
        End Set
    End Property
    ''' <summary>
    ''' Every field starts at 0 or False. As a result, LiqVisc reads 8, FHSafeDesignFtS uses the
    ''' lowest curve, and NoOfSeparators is 0 until set.
    ''' </summary>
    Public Sub New()
    End Sub
    Public Property SkirtClearanceIn() As Double
        Get
            SkirtClearanceIn = m_SkirtClearanceIn
        End Get
        Set(ByVal Value As Double)
            m_SkirtClearanceIn = Value
        End Set
    End Property
    ''' <summary>
    ''' Riser and cap flow areas are stored inputs here and are not computed from the riser and cap
    ''' diameters, so they change only when set directly.
    ''' </summary>
    Public Property RiserInnerAreaIn2() As Double
        Get
            RiserInnerAreaIn2 = m_RiserInnerAreaIn2
        End Get
        Set(ByVal Value As Double)
            m_RiserInnerAreaIn2 = Value
        End Set
    End Property
    Public Property RiserOuterAreaIn2() As Double
        Get
            RiserOuterAreaIn2 = m_RiserOuterAreaIn2
        End Get
        Set(ByVal Value As Double)
            m_RiserOuterAreaIn2 = Value
        End Set
    End Property
    Public Property CapInnerAreaIn2() As Double
        Get
            CapInnerAreaIn2 = m_CapInnerAreaIn2
        End Get
        Set(ByVal Value As Double)
            m_CapInnerAreaIn2 = Value
        End Set
    End Property
    Public Property CapOuterAreaIn2() As Double
        Get
            CapOuterAreaIn2 = m_CapOuterAreaIn2
        End Get
        Set(ByVal Value As Double)
            m_CapOuterAreaIn2 = Value
        End Set
    End Property
    Public Property CapIDIn() As Double
        Get
            CapIDIn = m_CapIDIn
        End Get
        Set(ByVal Value As Double)
            m_CapIDIn = Value
        End Set
    End Property
    Public Property RiserODIn() As Double
        Get
            RiserODIn = m_RiserODIn
        End Get
        Set(ByVal Value As Double)
            m_RiserODIn = Value
        End Set
    End Property
    ''' <summary>
    ''' The slot count is a Double, so fractional values are stored without conversion.
    ''' </summary>
    Public Property NoOfSlots() As Double
        Get
            NoOfSlots = m_NoOfSlots
        End Get
        Set(ByVal Value As Double)
            m_NoOfSlots = Value
        End Set
    End Property
    ''' <summary>
    ''' Top and bottom slot widths are stored separately, so a slot whose width differs from top to
    ''' bottom can be described.
    ''' </summary>
    Public Property SlotWdtTopIn() As Double
        Get
            SlotWdtTopIn = m_SlotWdtTopIn
        End Get
        Set(ByVal Value As Double)
            m_SlotWdtTopIn = Value
        End Set
    End Property
    Public Property SlotWdtBtmIn() As Double
        Get
            SlotWdtBtmIn = m_SlotWdtBtmIn
        End Get
        Set(ByVal Value As Double)
            m_SlotWdtBtmIn = Value
        End Set
    End Property
    Public Property SlotHtIn() As Double
        Get
            SlotHtIn = m_SlotHtIn
        End Get
        Set(ByVal Value As Double)
            m_SlotHtIn = Value
        End Set
    End Property
    Public Property CapHtIn() As Double
        Get
            CapHtIn = m_CapHtIn
        End Get
        Set(ByVal Value As Double)
            m_CapHtIn = Value
        End Set
    End Property
    Public Property RiserHtIn() As Double
        Get
            RiserHtIn = m_RiserHtIn
        End Get
        Set(ByVal Value As Double)
            m_RiserHtIn = Value
        End Set
    End Property
    Public Property ShroudRingHtIn() As Double
        Get
            ShroudRingHtIn = m_ShroudRingHtIn
        End Get
        Set(ByVal Value As Double)
            m_ShroudRingHtIn = Value
        End Set
    End Property
    Public Property CapThkIn() As Double
        Get
            CapThkIn = m_CapThkIn
        End Get
        Set(ByVal Value As Double)
            m_CapThkIn = Value
        End Set
    End Property
    ''' <summary>
    ''' Outside diameter is the inside diameter plus one wall on each side. CapIDIn 3 in with
    ''' CapThkIn 0.1 in gives 3 + 2 * 0.1 = 3.2 in. It is recomputed on each read, so changing
    ''' either input changes it.
    ''' </summary>
    Public ReadOnly Property CapODIn() As Double
        Get
            CapODIn = CapIDIn + 2 * CapThkIn
        End Get
    End Property
    Public Property isRoundR() As Boolean
        Get
            isRoundR = m_isRoundR
        End Get
        Set(ByVal Value As Boolean)
            m_isRoundR = Value
        End Set
    End Property
    Public Property isRoundA() As Boolean
        Get
            isRoundA = m_isRoundA
        End Get
        Set(ByVal Value As Boolean)
            m_isRoundA = Value
        End Set
    End Property
    Public Property isSFMethod() As Boolean
        Get
            isSFMethod = m_isSFMethod
        End Get
        Set(ByVal Value As Boolean)
            m_isSFMethod = Value
        End Set
    End Property
    Public Property isSquarePitch() As Boolean
        Get
            isSquarePitch = m_isSquarePitch
        End Get
        Set(ByVal Value As Boolean)
            m_isSquarePitch = Value
        End Set
    End Property
    Public Property Lambda() As Double
        Get
            Lambda = m_Lambda
        End Get
        Set(ByVal Value As Double)
            m_Lambda = Value
        End Set
    End Property
    Public Property isNewRDResult() As Boolean
        Get
            isNewRDResult = m_isNewRDResult
        End Get
        Set(ByVal Value As Boolean)
            m_isNewRDResult = Value
        End Set
    End Property
    ''' <summary>
    ''' VG9 and VG19 net rises are kept apart from NetRiseIn and NetRiseStdIn, and no property here
    ''' chooses among them.
    ''' </summary>
    Public Property VG9NetRiseIn() As Double
        Get
            VG9NetRiseIn = m_VG9NetRiseIn
        End Get
        Set(ByVal Value As Double)
            m_VG9NetRiseIn = Value
        End Set
    End Property
    Public Property VG19NetRiseIn() As Double
        Get
            VG19NetRiseIn = m_VG19NetRiseIn
        End Get
        Set(ByVal Value As Double)
            m_VG19NetRiseIn = Value
        End Set
    End Property
    ''' <summary>
    ''' Notch weir height and angle are stored exactly as given, with no unit conversion applied.
    ''' </summary>
    Public Property NotchWeirHeightIn() As Double
        Get
            NotchWeirHeightIn = m_NotchWeirHeightIn
        End Get
        Set(ByVal Value As Double)
            m_NotchWeirHeightIn = Value
        End Set
    End Property
    Public Property NotchWeirAngleDeg() As Double
        Get
            NotchWeirAngleDeg = m_NotchWeirAngleDeg
        End Get
        Set(ByVal Value As Double)
            m_NotchWeirAngleDeg = Value
        End Set
    End Property
    Public Property isObdeFen() As Boolean
        Get
            isObdeFen = m_isObdeFen
        End Get
        Set(ByVal Value As Boolean)
            m_isObdeFen = Value
        End Set
    End Property
End Class
End Namespace
