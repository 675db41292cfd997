' Keeps a downcomer's receiving-area inputs (radius, sump depth, inlet weir height and receiving
' widths) as metric values, each paired with a fixed flag that separates user input from values
' the rules may overwrite. Public setters decide fixedness, while the write-only Set* properties
' write only while a value is not fixed. ReceiveWdtM does not store a width: it chooses one from
' the tray flags, the sump, weir and radius values and other width properties. Each unit-suffixed
' getter divides a metric value by a factor read from cz.
Option Strict Off
Option Explicit On

Namespace KGTrayObjects
Partial Public Class Downcomer

#Region " Declarations "
    Dim cz As VelteRio.UConv

    ''' <summary>
    ''' Only the value 1 is tested: it makes ReceiveWdtM add the radius once to the bottom width
    ''' instead of twice.
    ''' </summary>
    Dim abg As Short 'DC/RCVG/ChordLArea Method
    Dim mvarTwrDiaM As Double 'DC/RCVG/ReceiveWdt
    ''' <summary>
    ''' Subtracted twice from mvarTwrDiaM in EnvelopeInnerDiaM, once for each side.
    ''' </summary>
    Dim mvarEnvelopeWdtM As Double 'DC/RCVG/WallThickness
    Dim mvarOffcOffsetToWM As Double

    ''' <summary>
    ''' The setters below treat IsFixed True as entered input and False as a value the rules may
    ''' replace.
    ''' </summary>
    Dim mvarRadius As FlaggedValue 'DC/RCVG/RadiusM
    Dim mvarReceiveWdt As FlaggedValue
    Dim mvarSFrReceiveWdt As FlaggedValue 'DC/RCVG/SFrReceiveWdt
    Dim mvarInlWeirHt As FlaggedValue 'DC/RCVG/InletWeirHt
    Dim mvarSmpDepth As FlaggedValue 'DC/RCVG/SmpDepth

    ''' <summary>
    ''' Either flag makes SmpDepthM read zero; mvarisNyeTrays also selects NyeInsertWdtM in
    ''' ReceiveWdtM, and mvarisSFrTrays blocks its sump-or-weir branch.
    ''' </summary>
    Dim mvarisNyeTrays As Boolean
    Dim mvarisSFrTrays As Boolean

#End Region

#Region " DC/RCVG/RadiusM "
    ''' <summary>
    ''' Radius and RadiusIn divide the same metric radius by different factors from cz.
    ''' </summary>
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
            RadiusM = mvarRadius.Value
        End Get
        Set(ByVal Value As Double)
            ' A positive radius becomes fixed input; zero or a negative value is still stored but
            ' released, so SetRadius may overwrite it later.
            If Value > 0 Then
                mvarRadius.IsFixed = True '(True = Input False = Ouput Value)
            Else
                mvarRadius.IsFixed = False
            End If

            mvarRadius.Value = Value

            ' Raised on every set, including when the stored value is zero or negative.
            RaiseEvent RadiusUpdate(mvarRadius.Value)
        End Set
    End Property
    ''' <summary>
    ''' Write path for computed radii: ignored while the radius is fixed, so it cannot overwrite an
    ''' entered value.
    ''' </summary>
    Public WriteOnly Property SetRadius() As Double
        Set(ByVal Value As Double)
            If mvarRadius.IsFixed = False Then
                mvarRadius.Value = Value
            End If
        End Set
    End Property
    Public ReadOnly Property isRadiusF() As Boolean
        Get
            isRadiusF = mvarRadius.IsFixed
        End Get
    End Property
#End Region

#Region " DC/RCVG/SmpDepthM "
    Public Property SmpDepthM() As Double
        Get
            ' Reports zero sump whenever mvarisNyeTrays, mvarisSFrTrays or a plate in the downcomer applies, whatever
            ' depth is stored, and this zero reaches SmpDepthIn, SmpDepth and the width rules
            ' below.
            If mvarisNyeTrays Or mvarisSFrTrays Or isPlateinDC Then
                SmpDepthM = 0
            Else
                SmpDepthM = mvarSmpDepth.Value
            End If
        End Get
        Set(ByVal Value As Double)
            ' Only a positive depth is kept; anything else stores zero and releases the flag.
            If Value > 0 Then
                mvarSmpDepth.Value = Value
                mvarSmpDepth.IsFixed = True
            Else
                ' Clearing a sump that was set also zeroes the stored receiving width when mvarReceiveWdt.IsFixed
                ' is set.
                If mvarSmpDepth.Value > 0 Then
                    If mvarReceiveWdt.IsFixed Then
                        ReceiveWdtM = 0
                    End If
                End If
                mvarSmpDepth.Value = 0
                mvarSmpDepth.IsFixed = False
            End If
        End Set
    End Property
    Public ReadOnly Property SmpDepthIn() As Double
        Get
            SmpDepthIn = SmpDepthM / cz.MtoInCFac
        End Get
    End Property
    ''' <summary>
    ''' Unlike SmpDepthM's setter, this stores any value, negatives included, while the depth is
    ''' unfixed, and it leaves IsFixed unchanged.
    ''' </summary>
    Public WriteOnly Property SetSmpDepthM() As Double
        Set(ByVal Value As Double)
            If mvarSmpDepth.IsFixed = False Then
                mvarSmpDepth.Value = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' ReceiveWdtM tests only whether this is above zero, so the conversion factor does not change
    ''' which width is chosen.
    ''' </summary>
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
            ' Writes only while isInlWeirHtF is False, and a negative value is stored as zero.
            If Not mvarInlWeirHt.IsFixed = True Then    'True= Input Value, False = Output
                If Value > 0 Then
                    mvarInlWeirHt.Value = Value
                Else
                    mvarInlWeirHt.Value = 0
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' The caller sets this flag directly; for radius and sump depth, the flag is inferred from the
    ''' sign of the value.
    ''' </summary>
    Public Property isInlWeirHtF() As Boolean
        Get
            isInlWeirHtF = mvarInlWeirHt.IsFixed
        End Get
        Set(ByVal Value As Boolean)
            mvarInlWeirHt.IsFixed = Value
        End Set
    End Property
#End Region


#Region " DC/RCVG/WdtM "
    Public Property ReceiveWdtM() As Double
        Get
            ' Checks run in priority order: plate in downcomer, entered width, mvarSFrReceiveWdt.IsFixed, sump or
            ' weir, mvarisNyeTrays, radius, then bottom width alone.
            If isPlateinDC Then
                ' For this tray type an entered width wins, and SFrReceiveWdtM is the fallback;
                ' the other listed types always take SFrReceiveWdtM, and every remaining type with
                ' a plate reads zero.
                If isSFTrays3T Then
                    If isReceiveWdtF Then
                        ReceiveWdtM = mvarReceiveWdt.Value
                    Else
                        ReceiveWdtM = SFrReceiveWdtM
                    End If
                ElseIf isSFType3 Or isSFType4 Or isSFTraysWithMF Then
                    ReceiveWdtM = SFrReceiveWdtM
                Else
                    ReceiveWdtM = 0
                End If
            ElseIf isReceiveWdtF Then
                ReceiveWdtM = mvarReceiveWdt.Value
            ElseIf mvarSFrReceiveWdt.IsFixed Then
                ReceiveWdtM = SFrReceiveWdtM
            ElseIf (SmpDepth > 0 Or InlWeirHt > 0) And mvarisSFrTrays = False Then
                ReceiveWdtM = TopWdtM
            ElseIf mvarisNyeTrays Then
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
            mvarReceiveWdt.SetUserValue(Value)
        End Set
    End Property
    ''' <summary>
    ''' Both conversions start from the width chosen by ReceiveWdtM, not from the stored
    ''' mvarReceiveWdt.
    ''' </summary>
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
            ' Type 2 trays always report zero, whatever mvarSFrReceiveWdt holds.
            If (Me.isSFType2) Then
                SFrReceiveWdtM = 0
            Else
                SFrReceiveWdtM = mvarSFrReceiveWdt.Value
            End If
        End Get
        Set(ByVal Value As Double)
            mvarSFrReceiveWdt.SetUserValue(Value)
        End Set
    End Property
    ''' <summary>
    ''' Clears the flag but keeps the value, so ReceiveWdtM's fixed-SFr branch is skipped, while the
    ''' plate branches still read SFrReceiveWdtM.
    ''' </summary>
    Public Sub ResetSFrReceiveWdt()
        mvarSFrReceiveWdt.IsFixed = False
    End Sub
#End Region

#Region " DC/RCVG/WallThickness "
    Private ReadOnly Property EnvelopeInnerDiaM() As Double
        Get
            ' Width less both walls, e.g. mvarTwrDiaM 0.50 and mvarEnvelopeWdtM 0.01 give 0.48.
            EnvelopeInnerDiaM = mvarTwrDiaM - 2 * mvarEnvelopeWdtM

        End Get
    End Property
#End Region

#Region " DC/RCVG/ReceiveAreaM2 "
    ''' <summary>
    ''' Both properties divide the same metric area by different factors from cz.
    ''' </summary>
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
            ' The setter acts only when neither mvarBtmEfChordLgt nor bd is fixed; otherwise the
            ' value is ignored.
            If mvarBtmEfChordLgt.IsFixed = False And bd.IsFixed = False Then
                ' Zero or a negative value clears mvarisBtmEfChordLgtSet but leaves the stored
                ' length unchanged.
                If Value <= 0 Then
                    mvarisBtmEfChordLgtSet = False
                Else
                    ' The setter multiplies by the same factor that the getter divides by, so the
                    ' input is stored in metric.
                    mvarBtmEfChordLgt.Value = Value * cz.LengthConversionFactor
                    mvarisBtmEfChordLgtSet = True
                End If
            End If
        End Set
    End Property

#End Region

End Class
End Namespace
