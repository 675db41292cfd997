' Holds the downcomer's outlet-weir clearance and area, centre-line hole count, gap width and
' length, and centre-hole diameter, storing each in metres or square metres and producing display
' values by dividing by factors from cz. Most dimensions live in FlaggedValue fields whose IsFixed
' flag marks a value as set by the user. The M-suffixed setters fix a positive value and unfix on
' zero or negative, while the Set-named setters write only the value. Getters for unfixed
' dimensions fall back to defaults or derive from other members, so the gap length follows gap
' area and width once both of those are fixed.
Option Strict Off
Option Explicit On

Imports VelteRio
Imports KGTrayObjects

Namespace KGTrayObjects
Partial Public Class Downcomer

#Region "FW outlet weir"

    Dim mvarFWClearance As FlaggedValue
    Private el As Boolean

    ''' <summary>
    ''' Stored in square metres; FWArea divides it by cz.AreaConversionFactor for display.
    ''' </summary>
    Dim mvarFWAreaM2 As Double
    ''' <summary>
    ''' Non-positive values are ignored. This sets el but not mvarFWClearance.IsFixed, so isFWClearanceF is unchanged.
    ''' </summary>
    Public WriteOnly Property SetFWClearanceM() As Double
        Set(ByVal Value As Double)
            If Value > 0 Then
                mvarFWClearance.Value = Value
                el = True
            End If
        End Set
    End Property
    Public ReadOnly Property FWArea() As Double
        Get
            Return FWAreaM2 / cz.AreaConversionFactor
        End Get
    End Property
    Public Property FWAreaM2() As Double
        Get
            Return mvarFWAreaM2
        End Get
        Set(ByVal Value As Double)
            ' Zero and negative inputs are stored as 0 rather than rejected, so the stored area is
            ' never negative.
            If Value > 0 Then
                mvarFWAreaM2 = Value
            Else
                mvarFWAreaM2 = 0.0#
            End If
        End Set
    End Property

    Public Property isFWClearanceF() As Boolean
        Get
            isFWClearanceF = mvarFWClearance.IsFixed
        End Get
        Set(ByVal Value As Boolean)
            mvarFWClearance.IsFixed = Value
        End Set
    End Property

#End Region '---------------------------------------------
    ''' <summary>
    ''' Counts holes but is stored as a Double, so fractional values pass through unchanged.
    ''' </summary>
    Dim mvarNoOfCLHoles As Double
    Public ReadOnly Property NoOfCLHoles() As Double
        Get
            NoOfCLHoles = mvarNoOfCLHoles
        End Get
    End Property
    Public WriteOnly Property NoOfCLHolesSet() As Double
        Set(ByVal Value As Double)
            ' Not binds looser than =, so this reads Not (isNoOfCLHolesF = False): the write is
            ' skipped whenever the count is flagged fixed, and only an unfixed count can be
            ' overwritten.
            If Not isNoOfCLHolesF = False Then
                Exit Property
            End If
            mvarNoOfCLHoles = Value
        End Set
    End Property
    Dim mvarisNoOfCLHolesF As Boolean
    Public Property isNoOfCLHolesF() As Boolean
        Set(ByVal value As Boolean)
            mvarisNoOfCLHolesF = value
        End Set
        Get
            isNoOfCLHolesF = mvarisNoOfCLHolesF
        End Get
    End Property

#Region "GapWdt"
    Public ReadOnly Property GapWdt() As Double
        Get
            GapWdt = GapWdtM / cz.SmallDimConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Uses the fixed cz.MtoInCFac factor instead of the unit-system factor that GapWdt uses.
    ''' </summary>
    Public ReadOnly Property GapOrEnvelopeWdtIn() As Double
        Get
            GapOrEnvelopeWdtIn = GapOrEnvelopeWdtM / cz.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property GapWdtIn() As Double
        Get
            GapWdtIn = GapWdtM / cz.MtoInCFac
        End Get
    End Property

    ''' <summary>
    ''' Gap width in metres; IsFixed marks a value set through GapWdtM or isGapWdtF.
    ''' </summary>
    Dim mvarGapWdt As FlaggedValue
    Public Property GapWdtM() As Double
        Get
            Return mvarGapWdt.Value
        End Get
        Set(ByVal Value As Double)
            ' A non-positive value only clears the fixed flag. The previous width stays in mvarGapWdt.Value
            ' and is still returned.
            If Value > 0 Then
                mvarGapWdt.IsFixed = True
                mvarGapWdt.Value = Value
            Else
                mvarGapWdt.IsFixed = False
            End If
        End Set
    End Property

    Public Property isGapWdtF() As Boolean
        Get
            isGapWdtF = mvarGapWdt.IsFixed
        End Get
        Set(ByVal Value As Boolean)
            mvarGapWdt.IsFixed = Value
        End Set
    End Property
#End Region ' GapWdt

#Region "CenterHoleDia"


    Public ReadOnly Property CenterHoleDia() As Double
        Get
            CenterHoleDia = CenterHoleDiaM / cz.SmallDimConversionFactor
        End Get
    End Property

    Dim mvarCenterHoleDia As FlaggedValue
    Dim mvarisCenterHoleDia19Mm As Boolean '19 mm
    Dim mvarisCenterHoleDia13Mm As Boolean

    Public Property CenterHoleDiaM() As Double
        Get
            ' A fixed diameter wins; otherwise the default comes from sampledef, picked by
            ' isCenterHoleDia19Mm, and isCenterHoleDia13Mm plays no part here.
            If mvarCenterHoleDia.IsFixed Then
                CenterHoleDiaM = mvarCenterHoleDia.Value
            Else
                ' Not binds looser than =, so the sampledef.inb branch runs when
                ' isCenterHoleDia19Mm is False and sampledef.inch when it is True.
                If Not isCenterHoleDia19Mm = True Then
                    CenterHoleDiaM = sampledef.inb * cz.MtoInCFac
                Else
                    CenterHoleDiaM = sampledef.inch * cz.MtoInCFac
                End If
            End If
        End Get
        Set(ByVal Value As Double)
            ' Non-positive input unfixes the diameter, so the getter returns to the sampledef
            ' default while the old value stays stored.
            If Value > 0.0# Then
                mvarCenterHoleDia.IsFixed = True
                mvarCenterHoleDia.Value = Value
            Else
                mvarCenterHoleDia.IsFixed = False
            End If
        End Set
    End Property

    Public Property isCenterHoleDiaF() As Boolean
        Get
            isCenterHoleDiaF = mvarCenterHoleDia.IsFixed

        End Get
        Set(ByVal Value As Boolean)
            mvarCenterHoleDia.IsFixed = Value
        End Set
    End Property

    ''' <summary>
    ''' The CenterHoleDiaM getter reads this flag, and only while the diameter is unfixed.
    ''' </summary>
    Public Property isCenterHoleDia19Mm() As Boolean
        Get
            Return mvarisCenterHoleDia19Mm
        End Get
        Set(ByVal Value As Boolean)
            mvarisCenterHoleDia19Mm = Value
        End Set
    End Property
    Public Property isCenterHoleDia13Mm() As Boolean
        Get
            Return mvarisCenterHoleDia13Mm
        End Get
        Set(ByVal Value As Boolean)
            mvarisCenterHoleDia13Mm = Value
        End Set
    End Property

    ''' <summary>
    ''' Circle area from the effective diameter, fixed or default; a 0.019 m diameter gives pi times
    ''' 0.000361 over 4, about 0.000284 m2.
    ''' </summary>
    Public ReadOnly Property CenterHoleAreaM2() As Double
        Get
            CenterHoleAreaM2 = cz.Pi * CenterHoleDiaM * CenterHoleDiaM / 4.0#
        End Get
    End Property

#End Region  'CenterHoleDia
#Region "GapLgt"
    ''' <summary>
    ''' Gap length in metres; its Value may hold a user-fixed length or one written through
    ''' SetGapLgtM while unfixed.
    ''' </summary>
    Dim mvarGapLgt As FlaggedValue
    Public ReadOnly Property GapLgt() As Double
        Get
            GapLgt = GapLgtM / cz.LengthConversionFactor
        End Get

    End Property
    Public Property GapLgtM() As Double
        Get
            ' Priority order: a fixed length, then area divided by width when both of those are
            ' fixed, then the last stored value.
            If mvarGapLgt.IsFixed Then
                GapLgtM = mvarGapLgt.Value
            Else
                Dim okFlag As Boolean = isGapAreaF And isGapWdtF
                If okFlag Then
                    ' Example: a 0.02 m2 gap area over a 0.05 m width gives a 0.4 m length.
                    GapLgtM = GapAreaM2 / GapWdtM

                Else
                    GapLgtM = mvarGapLgt.Value
                End If
            End If

        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                mvarGapLgt.IsFixed = True
                mvarGapLgt.Value = Value
            Else
                mvarGapLgt.IsFixed = False
            End If
        End Set
    End Property

    Public WriteOnly Property SetGapLgtM() As Double
        Set(ByVal Value As Double)
            ' Reads as Not (isGapLgtF = False), so a fixed length is never overwritten; the value
            ' is stored without fixing it, and the getter still prefers area over width when both
            ' are fixed.
            If Not isGapLgtF = False Then
                Exit Property
            End If
            mvarGapLgt.Value = Value
        End Set
    End Property

    Public Property isGapLgtF() As Boolean
        Get
            isGapLgtF = mvarGapLgt.IsFixed
        End Get
        Set(ByVal Value As Boolean)
            mvarGapLgt.IsFixed = Value
        End Set
    End Property
#End Region  'GapLgt
#Region "GapArea" '--------------------------------------------------------
    Public ReadOnly Property GapArea() As Double
        Get
            ' GapAreaM2 is in square metres; the result is in the display unit given by
            ' cz.AreaConversionFactor.
            GapArea = GapAreaM2 / cz.AreaConversionFactor
        End Get
    End Property
#End Region

End Class
End Namespace
