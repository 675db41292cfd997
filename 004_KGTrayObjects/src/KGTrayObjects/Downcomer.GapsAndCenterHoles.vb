Option Strict Off
Option Explicit On

Imports VelteRio
Imports KGTrayObjects

Namespace KGTrayObjects
Partial Public Class Downcomer

#Region "FW outlet weir"

    Dim ek As sd
    Private el As Boolean

    Dim em As Double
    ''' <summary>
    ''' Non-positive values are ignored. This sets el but not ek.hc, so isFWClearanceF is unchanged.
    ''' </summary>
    Public WriteOnly Property SetFWClearanceM() As Double
        Set(ByVal Value As Double)
            If Value > 0 Then
                ek.hb = Value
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
            Return em
        End Get
        Set(ByVal Value As Double)
            ' Zero or negative input is stored as zero rather than rejected.
            If Value > 0 Then
                em = Value
            Else
                em = 0.0#
            End If
        End Set
    End Property

    Public Property isFWClearanceF() As Boolean
        Get
            isFWClearanceF = ek.hc
        End Get
        Set(ByVal Value As Boolean)
            ek.hc = Value
        End Set
    End Property

#End Region '---------------------------------------------
    Dim gm As Double
    Public ReadOnly Property NoOfCLHoles() As Double
        Get
            NoOfCLHoles = gm
        End Get
    End Property
    Public WriteOnly Property NoOfCLHolesSet() As Double
        Set(ByVal Value As Double)
            ' Not binds looser than =, so this exits when isNoOfCLHolesF is True and a fixed hole
            ' count is never overwritten.
            If Not isNoOfCLHolesF = False Then
                Exit Property
            End If
            gm = Value
        End Set
    End Property
    Dim gn As Boolean
    Public Property isNoOfCLHolesF() As Boolean
        Set(ByVal value As Boolean)
            gn = value
        End Set
        Get
            isNoOfCLHolesF = gn
        End Get
    End Property

#Region "GapWdt"
    Public ReadOnly Property GapWdt() As Double
        Get
            GapWdt = GapWdtM / cz.SmallDimConversionFactor
        End Get
    End Property

    Public ReadOnly Property GapOrEnvelopeWdtIn() As Double
        Get
            ' This always gives inches, whatever units the user displays.
            GapOrEnvelopeWdtIn = GapOrEnvelopeWdtM / cz.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property GapWdtIn() As Double
        Get
            GapWdtIn = GapWdtM / cz.MtoInCFac
        End Get
    End Property

    Dim en As sd
    Public Property GapWdtM() As Double
        Get
            Return en.hb
        End Get
        Set(ByVal Value As Double)
            ' A non-positive value only clears the fixed flag. The previous width stays in en.hb
            ' and is still returned.
            If Value > 0 Then
                en.hc = True
                en.hb = Value
            Else
                en.hc = False
            End If
        End Set
    End Property

    Public Property isGapWdtF() As Boolean
        Get
            isGapWdtF = en.hc
        End Get
        Set(ByVal Value As Boolean)
            en.hc = Value
        End Set
    End Property
#End Region ' GapWdt

#Region "CenterHoleDia"


    Public ReadOnly Property CenterHoleDia() As Double
        Get
            CenterHoleDia = CenterHoleDiaM / cz.SmallDimConversionFactor
        End Get
    End Property

    Dim ev As sd
    Dim ew As Boolean '19 mm
    Dim ex As Boolean

    Public Property CenterHoleDiaM() As Double
        Get
            If ev.hc Then
                CenterHoleDiaM = ev.hb
            Else
                ' When no diameter is fixed, the default depends only on the 19 mm flag. The 13 mm
                ' flag is not consulted here.
                If Not isCenterHoleDia19Mm = True Then
                    CenterHoleDiaM = sampledef.inb / cz.MtoInCFac
                Else
                    CenterHoleDiaM = sampledef.inch / cz.MtoInCFac
                End If
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0.0# Then
                ev.hc = True
                ev.hb = Value
            Else
                ev.hc = False
            End If
        End Set
    End Property

    Public Property isCenterHoleDiaF() As Boolean
        Get
            isCenterHoleDiaF = ev.hc

        End Get
        Set(ByVal Value As Boolean)
            ev.hc = Value
        End Set
    End Property

    Public Property isCenterHoleDia19Mm() As Boolean
        Get
            Return ew
        End Get
        Set(ByVal Value As Boolean)
            ew = Value
        End Set
    End Property
    Public Property isCenterHoleDia13Mm() As Boolean
        Get
            Return ex
        End Get
        Set(ByVal Value As Boolean)
            ex = Value
        End Set
    End Property

    Public ReadOnly Property CenterHoleAreaM2() As Double
        Get
            ' For example, a 0.019 m diameter gives 3.1416 × 0.019² / 4 ≈ 0.000284 m².
            CenterHoleAreaM2 = cz.Pi * CenterHoleDiaM * CenterHoleDiaM / 4.0#
        End Get
    End Property

#End Region  'CenterHoleDia
#Region "GapLgt"
    Dim eo As sd
    Public ReadOnly Property GapLgt() As Double
        Get
            GapLgt = GapLgtM / cz.LengthConversionFactor
        End Get

    End Property
    Public Property GapLgtM() As Double
        Get
            If eo.hc Then
                GapLgtM = eo.hb
            Else
                ' Length is derived only when both area and width are fixed. For example, 0.05 m²
                ' / 0.025 m = 2 m.
                Dim okFlag As Boolean = isGapAreaF And isGapWdtF
                If okFlag Then
                    GapLgtM = GapAreaM2 / GapWdtM

                Else
                    ' Otherwise the last stored length is returned even though it is not fixed.
                    GapLgtM = eo.hb
                End If
            End If

        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                eo.hc = True
                eo.hb = Value
            Else
                eo.hc = False
            End If
        End Set
    End Property

    Public WriteOnly Property SetGapLgtM() As Double
        Set(ByVal Value As Double)
            ' This writes only while the length is not fixed and leaves the flag clear, so the
            ' getter may still derive length from area and width.
            If Not isGapLgtF = False Then
                Exit Property
            End If
            eo.hb = Value
        End Set
    End Property

    Public Property isGapLgtF() As Boolean
        Get
            isGapLgtF = eo.hc
        End Get
        Set(ByVal Value As Boolean)
            eo.hc = Value
        End Set
    End Property
#End Region  'GapLgt
#Region "GapArea" '--------------------------------------------------------
    Public ReadOnly Property GapArea() As Double
        Get
            GapArea = GapAreaM2 / cz.AreaConversionFactor
        End Get
    End Property
#End Region

End Class
End Namespace
