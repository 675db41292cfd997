' Holds the MSU-only panel geometry and bubble-promoter settings of a tray panel, keeping lengths
' and areas in meters and square meters and converting them on read through the m_Convert factors.
' Most quantities live in FlagDoublePanel fields whose HasVal flag marks a value as given, and
' getters fall back to derived or zero values when it is not. Setters taking a non-positive number
' clear the flag instead of storing it. Write-only "Set" properties fill a value only while no
' flag is raised, so they supply defaults without overwriting a flagged value.
Option Strict Off
Option Explicit On
Imports System.Math

Imports VelteRio
Imports AlleRio

Namespace KGTrayObjects
Partial Public Class Panel

#Region "Panel Layout"

    ''' <summary>
    ''' True only when a top width has been flagged as given.
    ''' </summary>
    Public ReadOnly Property isMSDTopWdtF() As Boolean
        Get
            Return mvarMSDTopWdt.HasVal
        End Get
    End Property

    Private mvarMSDBtmWdt As FlagDoublePanel 'Panel Bottom Width MSU ONLY
    ''' <summary>
    ''' Divides the metric width by LengthConversionFactor to give the width in the current display
    ''' units.
    ''' </summary>
    Public ReadOnly Property MSDBtmWdt() As Double
        Get
            Return MSDBtmWdtM / m_Convert.LengthConversionFactor
        End Get
    End Property

    Public Property MSDBtmWdtM() As Double
        Get
            ' With no flagged bottom width the value is derived from the top width, for example a
            ' top of 1.2 m gives 1.1 m.
            If Not mvarMSDBtmWdt.HasVal Then Return MSDTopWdtM - 0.1
            Return mvarMSDBtmWdt.Val
        End Get
        Set(ByVal Value As Double) 'MSU ONLY
            ' Zero or a negative value clears the flag, so the getter returns to the derived
            ' width; the old Val is left in place but ignored.
            If Value > 0.0# Then
                mvarMSDBtmWdt.HasVal = True
                mvarMSDBtmWdt.Val = Value
            Else
                mvarMSDBtmWdt.HasVal = False
            End If
        End Set
    End Property

    Public ReadOnly Property isMSDBtmWdtF() As Boolean
        Get
            Return mvarMSDBtmWdt.HasVal
        End Get
    End Property

    Private mvarMSDHt As FlagDoublePanel 'Panel Height MSU ONLY
    Public ReadOnly Property MSDHt() As Double
        Get
            ' Uses HeightConversionFactor rather than the length factor used for the widths.
            Return MSDHtM / m_Convert.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property MSDHtIn() As Double
        Get
            Return MSDHtM / m_Convert.MtoInCFac
        End Get
    End Property

    Public WriteOnly Property MSDHtInSet() As Double
        Set(ByVal Value As Double)
            ' Multiplies by MtoInCFac, the inverse of the division in MSDHtIn, and writes only
            ' while no height is flagged; HasVal stays false, so later calls keep replacing this
            ' default.
            If Not mvarMSDHt.HasVal Then
                mvarMSDHt.Val = Value * m_Convert.MtoInCFac
            End If
        End Set
    End Property


    Private mvarPlateHtM As Double 'MSU ONLY
    Private [in] As Double
    ReadOnly Property MSDHtInAtDesignZone() As Double
        Get
            Return [in]
        End Get
    End Property

    Private mvarMSDPctBtmOpenAtDesignZone As Double 'MSU ONLY
    ''' <summary>
    ''' Plain stored value with no flag and no unit conversion.
    ''' </summary>
    Property MSDPctBtmOpenAtDesignZone() As Double
        Get
            Return mvarMSDPctBtmOpenAtDesignZone
        End Get
        Set(ByVal Value As Double)
            mvarMSDPctBtmOpenAtDesignZone = Value
        End Set
    End Property


    Private mvarisDesignZone As Boolean
    ''' <summary>
    ''' No getter; the value is kept in mvarisDesignZone.
    ''' </summary>
    WriteOnly Property isDesignZoneSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarisDesignZone = value
        End Set
    End Property

    ReadOnly Property isMSDHtF() As Boolean
        Get
            Return mvarMSDHt.HasVal
        End Get
    End Property

    ''' <summary>
    ''' Stored in meters as given; PlateHtIn below converts it by dividing by MtoInCFac.
    ''' </summary>
    Public Property PlateHtM() As Double
        Get
            Return mvarPlateHtM
        End Get
        Set(ByVal Value As Double)
            mvarPlateHtM = Value
        End Set
    End Property

    ReadOnly Property PlateHtIn() As Double
        Get
            Return PlateHtM / m_Convert.MtoInCFac
        End Get
    End Property

    Private mvarMSDpctBtmOpen As FlagDoublePanel 'Panel bottom percent open MSU ONLY
    ''' <summary>
    ''' Writes only while no percent is flagged and never raises the flag, so each call replaces the
    ''' previous default.
    ''' </summary>
    WriteOnly Property SetMSDpctBtmOpen() As Double
        Set(ByVal Value As Double)
            If Not mvarMSDpctBtmOpen.HasVal Then
                mvarMSDpctBtmOpen.Val = Value
            End If
        End Set
    End Property

    ReadOnly Property isMSDpctBtmOpenF() As Boolean
        Get
            Return mvarMSDpctBtmOpen.HasVal
        End Get
    End Property


    Private mvarMSDExitArea As FlagDoublePanel 'MSU ONLY
    Public Property MSDExitArea() As Double
        Get
            ' The getter divides by AreaConversionFactor and the setter multiplies by it, so a
            ' display-unit value round-trips through the metric store.
            Return MSDExitAreaM2 / m_Convert.AreaConversionFactor
        End Get
        Set(ByVal Value As Double)
            If Value > 0.0# Then
                mvarMSDExitArea.HasVal = True
                mvarMSDExitArea.Val = Value * m_Convert.AreaConversionFactor
            Else
                mvarMSDExitArea.HasVal = False
            End If
            ' Raised on every set, including when the value is cleared.
            RaiseEvent UnitsUpdate()
        End Set
    End Property

    ReadOnly Property MSDExitAreaSqFt() As Double
        Get
            ' Divides the stored square meters by M2toFt2CFac to give square feet.
            Return MSDExitAreaM2 / m_Convert.M2toFt2CFac
        End Get
    End Property

    ReadOnly Property isMSDExitAreaF() As Boolean
        Get
            Return mvarMSDExitArea.HasVal
        End Get
    End Property


    Private mvarMSDTopArea As FlagDoublePanel 'Panel Area MSU ONLY
    ReadOnly Property MSDTopArea() As Double
        Get
            Return MSDTopAreaM2 / m_Convert.AreaConversionFactor
        End Get
    End Property

    ReadOnly Property MSDTopAreaSqFt() As Double
        Get
            Return MSDTopAreaM2 / m_Convert.M2toFt2CFac
        End Get
    End Property

    ReadOnly Property isMSDTopAreaF() As Boolean
        Get
            Return mvarMSDTopArea.HasVal
        End Get
    End Property


    Private [is] As FlagDoublePanel 'MSU ONLY
    ''' <summary>
    ''' Stores and flags the bottom area in square meters the same way MSDExitArea does.
    ''' </summary>
    Public Property MSDBtmArea() As Double
        Get
            Return MSDBtmAreaM2 / m_Convert.AreaConversionFactor
        End Get
        Set(ByVal Value As Double)
            If Value > 0.0# Then
                [is].HasVal = True
                [is].Val = Value * m_Convert.AreaConversionFactor
            Else
                [is].HasVal = False
            End If
            RaiseEvent UnitsUpdate()
        End Set
    End Property

    ReadOnly Property MSDBtmAreaSqFt() As Double
        Get
            Return MSDBtmAreaM2 / m_Convert.M2toFt2CFac
        End Get
    End Property

    ReadOnly Property isMSDBtmAreaF() As Boolean
        Get
            Return [is].HasVal
        End Get
    End Property

    ReadOnly Property MSDpctBypass() As Double
        Get
            ' An unflagged bypass reads as 0.0.
            If ac.HasVal Then Return ac.Val
            Return 0.0#
        End Get
    End Property

    ReadOnly Property isMSDpctBypassF() As Boolean
        Get
            Return ac.HasVal
        End Get
    End Property


    Private mvarintBubblePromType As Int16 'MSU ONLY
    ReadOnly Property intBubblePromType() As Int16
        Get
            ' Only a stored 1 or 2 is used; any other value falls back to 6 when
            ' intBubblePromotersType is 4 and to 1 otherwise, so a stored 0 with promoters type 4
            ' gives 6, and a stored 3 with promoters type 2 gives 1.
            If mvarintBubblePromType > 0 And mvarintBubblePromType < 3 Then
                Return mvarintBubblePromType
            Else
                If intBubblePromotersType = 4 Then
                    Return 6
                Else
                    Return 1
                End If
            End If
        End Get
    End Property
    
    WriteOnly Property intBubblePromTypeSet() As Int16
        Set(ByVal Value As Int16)
            mvarintBubblePromType = value
        End Set
    End Property


    Private mvarBubbleProm As FlagDoublePanel 'Bubble Prom pct MSU ONLY
    WriteOnly Property SetBubbleProm() As Double
        Set(ByVal Value As Double)
            ' The flagged value is filled only when unset, but iu always receives the latest
            ' value.
            If Not mvarBubbleProm.HasVal Then
                mvarBubbleProm.Val = Value
            End If
            iu = value
        End Set
    End Property

    Private iu As Double 'MSU ONLY
    Private mvarintBubblePromotersType As Int16 'MSU ONLY

    Property intBubblePromotersType() As Int16
        Get
            Return mvarintBubblePromotersType
        End Get
        Set(ByVal Value As Int16)
            mvarintBubblePromotersType = Value
        End Set
    End Property

    ReadOnly Property isBubblePromF() As Boolean
        Get
            Return mvarBubbleProm.HasVal
        End Get
    End Property

    Private mvarHoleOffsetM As Double
    ''' <summary>
    ''' Offset kept in meters with no conversion.
    ''' </summary>
    Public Property HoleOffsetM() As Double
        Get
            Return mvarHoleOffsetM
        End Get
        Set(ByVal Value As Double)
            mvarHoleOffsetM = Value
        End Set
    End Property

    Private mvarActiveAreaBPromSqFt As Double 'MSU ONLY
    ''' <summary>
    ''' Stored exactly as given, with no unit conversion on either side.
    ''' </summary>
    Public Property ActiveAreaBPromSqFt() As Double
        Get
            ActiveAreaBPromSqFt = mvarActiveAreaBPromSqFt
        End Get
        Set(ByVal Value As Double)
            mvarActiveAreaBPromSqFt = Value
        End Set
    End Property

    ReadOnly Property ActiveAreaBAC() As Double
        Get
            ' Subtracts the promoter area from the gross active area in square feet, multiplies by
            ' M2toFt2CFac to reach square meters, then divides by AreaConversionFactor; gross 100
            ' and promoters 20 give 80 square feet in display units.
            ActiveAreaBAC = (GrossActiveAreaSqFt - mvarActiveAreaBPromSqFt) * m_Convert.M2toFt2CFac()/m_Convert.AreaConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Write-only; the value goes to ks.
    ''' </summary>
    WriteOnly Property isFixedValves() As Boolean
        Set(ByVal Value As Boolean)
            ks = value
        End Set
    End Property

    ''' <summary>
    ''' Write-only; the value goes to mvarisSieveTray.
    ''' </summary>
    WriteOnly Property isSieveTray() As Boolean
        Set(ByVal Value As Boolean)
            mvarisSieveTray = value
        End Set
    End Property

    Private mvarisPitchInRow As Boolean 'MSU ONLY
    ''' <summary>
    ''' Write-only flag kept in mvarisPitchInRow.
    ''' </summary>
    WriteOnly Property isPitchInRow() As Boolean
        Set(ByVal Value As Boolean)
            mvarisPitchInRow = value
        End Set
    End Property

    Private mvarisBiFrac As Boolean 'MSU ONLY
    ''' <summary>
    ''' Write-only flag kept in mvarisBiFrac.
    ''' </summary>
    WriteOnly Property isBiFrac() As Boolean
        Set(ByVal Value As Boolean)
            mvarisBiFrac = value
        End Set
    End Property
#End Region


End Class
End Namespace
