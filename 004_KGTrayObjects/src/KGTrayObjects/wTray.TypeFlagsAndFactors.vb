Option Strict Off
Option Explicit On

Namespace KGTrayObjects
Partial Public Class wTray

    Private m_isProValve As Boolean
    Private m_isBaffleTray As Boolean
    Private m_isDiscAndDonutTray As Boolean
    Private m_isNewSFForProValves As Boolean

    Public Property isProValve() As Boolean
        Get
            isProValve = m_isProValve
        End Get
        Set(ByVal Value As Boolean)
            m_isProValve = Value
        End Set
    End Property
    Public Property isBaffleTray() As Boolean
        Get
            isBaffleTray = m_isBaffleTray
        End Get
        Set(ByVal Value As Boolean)
            m_isBaffleTray = Value
        End Set
    End Property
    Public Property isDiscAndDonutTray() As Boolean
        Get
            isDiscAndDonutTray = m_isDiscAndDonutTray
        End Get
        Set(ByVal Value As Boolean)
            m_isDiscAndDonutTray = Value
        End Set
    End Property
    Public Property isNewSFForProValves() As Boolean
        Get
            isNewSFForProValves = m_isNewSFForProValves
        End Get
        Set(ByVal Value As Boolean)
            m_isNewSFForProValves = Value
        End Set
    End Property
    ''' <summary>
    ''' SUPERFRAC 3T (type 5) and with MF (type 6) trays; as for the panel, whose push valves of
    ''' these types are the under-plate ones only.
    ''' </summary>
    Public ReadOnly Property isSFrWithMFTraysOr3T() As Boolean
        Get
            isSFrWithMFTraysOr3T = (intSFType = 5) Or (intSFType = 6)
        End Get
    End Property
    ''' <summary>The vapour counterpart of LiqRateCFS (lb/hr over lb/ft3, per second).</summary>
    Public ReadOnly Property VapRateCFS() As Double
        Get
            VapRateCFS = m_VapRateLbHr / (VapDensLbFt3 * 3600)
        End Get
    End Property
    ''' <summary>The vapour counterpart of LiqRateM3S, from the kg fields; 0 for no density.</summary>
    Public ReadOnly Property VapRateM3S() As Double
        Get
            If m_VapDensKgM3 > 0 Then
                VapRateM3S = m_VapRateKgHr / (m_VapDensKgM3 * 3600)
            Else
                VapRateM3S = 0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Density term of the C-factor, vapour density over the density difference: the cfs rate
    ''' times its square root gives the vapour load.
    ''' </summary>
    Public ReadOnly Property VapDensFact() As Double
        Get
            VapDensFact = m_VapDensLbFt3 / DensDiffLbFt3
        End Get
    End Property
    ''' <summary>Liquid density relative to water (62.4 lb/ft3): turns inches of water into inches of liquid.</summary>
    Public ReadOnly Property LiqDensFact() As Double
        Get
            LiqDensFact = m_LiqDensLbFt3 / 62.4
        End Get
    End Property
    ''' <summary>Tray spacing kept inside the 12 to 36 in span of the Fh polynomials.</summary>
    Public ReadOnly Property TsLimIn(ByVal SpacingIn As Double) As Double
        Get
            TsLimIn = Math.Min(Math.Max(SpacingIn, 12), 36)
        End Get
    End Property
    ''' <summary>
    ''' Safe design vapour velocity (ft/s) for a spacing and vapour density (lb/ft3): the safe
    ''' F-factor FHSafeDesignFtS over the square root of the density.
    ''' </summary>
    Public ReadOnly Property SpacingFactor(ByVal SpacingIn As Double, ByVal VapDens As Double) As Double
        Get
            SpacingFactor = FHSafeDesignFtS(SpacingIn) / Math.Sqrt(VapDens)
        End Get
    End Property
End Class
End Namespace
