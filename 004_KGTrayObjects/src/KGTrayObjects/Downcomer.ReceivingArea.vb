Option Strict Off
Option Explicit On

Namespace KGTrayObjects
Partial Public Class Downcomer

#Region " Declarations "
    Dim cz As VelteRio.UConv

    Dim abg As Short 'DC/RCVG/ChordLArea Method
    Dim db As Double 'DC/RCVG/ReceiveWdt
    Dim de As Double 'DC/RCVG/WallThickness
    Dim aw As Double

    Dim dp As a 'DC/RCVG/RadiusM
    Dim dq As a
    Dim dr As a 'DC/RCVG/SFrReceiveWdt
    Dim eh As a 'DC/RCVG/InletWeirHt
    Dim ei As a 'DC/RCVG/SmpDepth

    Dim fd As Boolean
    Dim fk As Boolean

#End Region

#Region " DC/RCVG/RadiusM "
    Public ReadOnly Property Radius() As Double
        Get
            Radius = RadiusM / cz.SmallDimConversionFactor
        End Get
    End Property
    Public ReadOnly Property RadiusIn() As Double
        Get
            RadiusIn = RadiusM / cz.MtoInCFac
        End Get
    End Property
    Public Property RadiusM() As Double
        Get
            RadiusM = dp.hb
        End Get
        Set(ByVal Value As Double)
            ' A positive radius marks it as entered; zero or below marks it as calculated, so
            ' later SetRadius calls may overwrite it.
            If Value > 0 Then
                dp.hc = True '(True = Input False = Ouput Value)
            Else
                dp.hc = False
            End If

            dp.hb = Value

            RaiseEvent RadiusUpdate(dp.hb)
        End Set
    End Property
    Public WriteOnly Property SetRadius() As Double
        Set(ByVal Value As Double)
            ' Only a calculated radius is overwritten, so an entered value survives recalculation.
            If dp.hc = False Then
                dp.hb = Value
            End If
        End Set
    End Property
    Public ReadOnly Property isRadiusF() As Boolean
        Get
            isRadiusF = dp.hc
        End Get
    End Property
#End Region

#Region " DC/RCVG/SmpDepthM "
    Public Property SmpDepthM() As Double
        Get
            ' Reports zero sump whenever fd, fk or a plate in the downcomer applies, whatever
            ' depth is stored, and this zero reaches SmpDepthIn, SmpDepth and the width rules
            ' below.
            If fd Or fk Or isPlateinDC Then
                SmpDepthM = 0
            Else
                SmpDepthM = ei.hb
            End If
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                ei.hb = Value
                ei.hc = True
            Else
                ' Clearing a sump that was set also zeroes the stored receiving width when dq.hc
                ' is set.
                If ei.hb > 0 Then
                    If dq.hc Then
                        ReceiveWdtM = 0
                    End If
                End If
                ei.hb = 0
                ei.hc = False
            End If
        End Set
    End Property
    Public ReadOnly Property SmpDepthIn() As Double
        Get
            SmpDepthIn = SmpDepthM / cz.MtoInCFac
        End Get
    End Property
    Public WriteOnly Property SetSmpDepthM() As Double
        Set(ByVal Value As Double)
            If ei.hc = False Then
                ei.hb = Value
            End If
        End Set
    End Property
    Public ReadOnly Property SmpDepth() As Double
        Get
            SmpDepth = SmpDepthM / cz.HeightConversionFactor
        End Get
    End Property
#End Region

#Region " DC/RCVG/InletWeirHtM "
    Public ReadOnly Property InlWeirHtIn() As Double
        Get
            InlWeirHtIn = InlWeirHtM / cz.MtoInCFac
        End Get
    End Property
    Public ReadOnly Property InlWeirHt() As Double
        Get
            InlWeirHt = InlWeirHtM / cz.HeightConversionFactor
        End Get
    End Property
    Public WriteOnly Property SetInlWeirHtM() As Double
        Set(ByVal Value As Double)
            ' Entered weir heights are kept; calculated ones below zero are stored as 0.
            If Not eh.hc = True Then    'True= Input Value, False = Output
                If Value > 0 Then
                    eh.hb = Value
                Else
                    eh.hb = 0
                End If
            End If
        End Set
    End Property

    Public Property isInlWeirHtF() As Boolean
        Get
            isInlWeirHtF = eh.hc
        End Get
        Set(ByVal Value As Boolean)
            eh.hc = Value
        End Set
    End Property
#End Region


#Region " DC/RCVG/WdtM "
    Public Property ReceiveWdtM() As Double
        Get
            ' Checks run in priority order: plate in downcomer, entered width, dr.hc, sump or
            ' weir, fd, radius, then bottom width alone.
            If isPlateinDC Then
                If isSFTrays3T Then
                    If isReceiveWdtF Then
                        ReceiveWdtM = dq.hb
                    Else
                        ReceiveWdtM = SFrReceiveWdtM
                    End If
                ElseIf isSFType3 Or isSFType4 Or isSFTraysWithMF Then
                    ReceiveWdtM = SFrReceiveWdtM
                Else
                    ReceiveWdtM = 0
                End If
            ElseIf isReceiveWdtF Then
                ReceiveWdtM = dq.hb
            ElseIf dr.hc Then
                ReceiveWdtM = SFrReceiveWdtM
            ElseIf (SmpDepth > 0 Or InlWeirHt > 0) And fk = False Then
                ReceiveWdtM = TopWdtM
            ElseIf fd Then
                ReceiveWdtM = NyeInsertWdtM
            ElseIf RadiusIn > 1 Then
                If abg = 1 Then
                    ReceiveWdtM = BtmWdtM + RadiusM
                Else
                    ReceiveWdtM = BtmWdtM + 2 * RadiusM
                End If
            Else
                ReceiveWdtM = BtmWdtM
            End If
        End Get
        Set(ByVal Value As Double)
            ' A positive width is the user's (isReceiveWdtF); zero or less hands it back to the rules.
            dq.SetUserValue(Value)
        End Set
    End Property
    Public ReadOnly Property ReceiveWdt() As Double
        Get
            ReceiveWdt = ReceiveWdtM / cz.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property ReceiveWdtFt() As Double
        Get
            ReceiveWdtFt = ReceiveWdtM / cz.MtoFtCFac
        End Get
    End Property

#End Region

#Region " DC/RCVG/SFrWdtM "
    Public Property SFrReceiveWdtM() As Double
        Get
            ' Type 2 trays always report zero, whatever dr holds.
            If (Me.isSFType2) Then
                SFrReceiveWdtM = 0
            Else
                SFrReceiveWdtM = dr.hb
            End If
        End Get
        Set(ByVal Value As Double)
            dr.SetUserValue(Value)
        End Set
    End Property
    Public Sub ResetSFrReceiveWdt()
        dr.hc = False
    End Sub
#End Region

#Region " DC/RCVG/WallThickness "
    Private ReadOnly Property ha() As Double
        Get
            ' Width less both walls, e.g. db 0.50 and de 0.01 give 0.48.
            ha = db - 2 * de

        End Get
    End Property
#End Region

#Region " DC/RCVG/ReceiveAreaM2 "
    Public ReadOnly Property ReceiveArea() As Double
        Get
            ReceiveArea = ReceiveAreaM2 / cz.AreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property ReceiveAreaSqFt() As Double
        Get
            ReceiveAreaSqFt = ReceiveAreaM2 / cz.M2toFt2CFac
        End Get
    End Property

#End Region

#Region " BtmEffChrdLgt "

    Public Property BtmEfChordLgt() As Double
        Get
            BtmEfChordLgt = BtmEfChordLgtM / cz.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            If ds.hc = False And bd.hc = False Then
                If Value <= 0 Then
                    dt = False
                Else
                    ds.hb = Value * cz.LengthConversionFactor
                    dt = True
                End If
            End If
        End Set
    End Property

#End Region

End Class
End Namespace
