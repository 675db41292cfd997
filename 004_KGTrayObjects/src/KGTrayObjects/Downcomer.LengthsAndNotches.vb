' Keeps a downcomer's lengths, sizes and notch data in metres and returns them in inches, feet or
' units set by conversion factors on cz. Several values sit in number-and-flag holders: a positive
' write stores the number and raises the flag, and the flag readers tell callers whether a value
' was actually given. DeleteDesignParameters zeroes the design fields before a new design is
' entered. The net length below the downcomer and the notch count each choose between a given
' value and a derived one, and they follow whichever flag is set at the moment of reading.
Namespace KGTrayObjects
Partial Public Class Downcomer

    ''' <summary>
    ''' Raised to 1 at the end of DeleteDesignParameters.
    ''' </summary>
    Private ap As Boolean
    Private mvarTopOffcCtoCDistM As Double
    ''' <summary>
    ''' ez holds the straight length and its given flag; fa holds a fixed net length below, which
    ''' DcmNetLgtBelowM uses only while its flag is raised.
    ''' </summary>
    Private ez, fa As sngl_dbl_boolean
    ''' <summary>
    ''' fi is the calculated notch count and ck the fixed one; ci and cj are stored unchanged from
    ''' their properties.
    ''' </summary>
    Private cj, ci, fi, ck As Short
    ''' <summary>
    ''' fj picks the fixed notch count over the calculated one, cl marks a notched weir, and fh is
    ''' returned by isNumberOfChordsF.
    ''' </summary>
    Private fh, fj, cl, fn, fr As Boolean
    Private mvarSupportPipeDia As sngl_dbl_boolean
    ''' <summary>
    ''' gh is the liquid rate, gi the orifice area and gj the required orifice area, which is
    ''' read-only here.
    ''' </summary>
    Private gh, gi, gj As Double


    ''' <summary>
    ''' Each field is cleared through its property, so holders such as StraightLgtM and
    ''' SupportPipeDiaM drop their flags but keep their old numbers, while dx and ej are zeroed
    ''' directly, including dx's flag.
    ''' </summary>
    Public Sub DeleteDesignParameters()

        StraightLgtM = 0
        KickBackM = 0
        InlWeirHtM = 0
        SmpDepthM = 0
        BtmWdtM = 0
        TopWdtM = 0
        TopOffcCtoCDistM = 0
        TopNetAreaM2 = 0
        TopGrossAreaM2 = 0
        BtmNetAreaM2 = 0
        GapAreaM2 = 0
        EscAreaM2 = 0
        CurtainAreaM2 = 0
        SealPanTotalOpenLgtM = 0
        SealPanSubmergedLgtM = 0
        DcmEscVelocMS = 0
        TrussDepthM = 0
        DcmNetLgtAboveM = 0
        ClearanceM = 0
        FWClearanceM = 0
        OffcOffsetToWM = 0
        GapWdtM = 0
        TopWeirLgtM = 0
        ReceiveWdtM = 0
        NyeInsertWdtM = 0
        BtmEfChordLgtM = 0
        ChordalLossM = 0

        PctBlTopWeirSet = 0
        PctBlBtmChordSet = 0
        RadiusM = 0
        WeirHtM = 0

        CenterHoleDiaM = 0
        OpeningAreaM2 = 0
        SupportPipeDiaM = 0
        SealPanBtmWdtM = 0
        SealPanClearanceHorizM = 0
        SealPanClearanceVertM = 0
        SealPanSpacingM = 0
        SealPanWeirHtM = 0

        PlateHtM = 0
        NyeInsertHtM = 0
        intNumberOfChordsSet = 0
        GapLgtM = 0
        dx.Dbl = 0
        dx.Flg = 0
        ej.Dbl = 0
        mvarintSFType = 0
        mvarNoOfCLHoles = 0
        cn = 0
        fm = 0
        isSealPanDamSet = 0
        ap = 1
    End Sub

    ''' <summary>
    ''' Held in metres. The length readers below divide by their factors.
    ''' </summary>
    Public Property StraightLgtM As Double
        Get
            Return ez.Dbl
        End Get
        Set(ByVal value As Double)
            ' Only a positive value is stored; zero or less lowers the flag but leaves the earlier
            ' number, which the getter still returns.
            If value > 0 Then
                ez.Dbl = value
                ez.Flg = 1
            Else
                ez.Flg = 0
            End If
        End Set
    End Property
    Public ReadOnly Property StraightLgtIn() As Double
        Get
            Return StraightLgtM / cz.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property isStraightLgtF() As Boolean
        Get
            Return ez.Flg
        End Get
    End Property

    ''' <summary>
    ''' Uses the height factor, like DcmNetLgtBelow, while DcmNetLgtAboveIn converts to inches.
    ''' </summary>
    Public ReadOnly Property DcmNetLgtAbove() As Double
        Get
            Return DcmNetLgtAboveM / cz.HeightConversionFactor
        End Get
    End Property


    Public WriteOnly Property SetTotalLgtM() As Double
        Set(ByVal Value As Double)
            ' Writes only while no fixed length is flagged, so once isDcmNetLgtF is true the value
            ' is frozen; store the length first and then raise the flag.
            If fa.Flg = 0 Then
                fa.Dbl = Value

            End If
        End Set
    End Property

    Public ReadOnly Property DcmNetLgtAboveIn() As Double
        Get
            Return DcmNetLgtAboveM / cz.MtoInCFac
        End Get
    End Property

    Public Property isDcmNetLgtF() As Boolean
        Get
            Return fa.Flg
        End Get
        Set(ByVal Value As Boolean)
            fa.Flg = Value
        End Set
    End Property

    ''' <summary>
    ''' Adds the weir height so the result is the inside length plus weir, both in inches.
    ''' </summary>
    Public ReadOnly Property DcmNetLgtAbovePlusWeirIn() As Double
        Get
            Return DcmNetLgtAboveIn + WeirHtIn
        End Get
    End Property


    Public ReadOnly Property DcmNetLgtBelow() As Double
        Get
            Return DcmNetLgtBelowM / cz.HeightConversionFactor
        End Get
    End Property
    Public ReadOnly Property DcmNetLgtBelowM() As Double
        Get

            ' A flagged fixed length wins; otherwise the clear height is the tray spacing below
            ' less the plate height, e.g. 0.6 m spacing and a 0.05 m plate give 0.55 m.
            If fa.Flg Then
                Return fa.Dbl
            Else
                Return SpacingBelowM - PlateHtM
            End If

        End Get
    End Property


    Public ReadOnly Property DcmNetLgtBelowIn() As Double
        Get
            Return DcmNetLgtBelowM / cz.MtoInCFac
        End Get
    End Property

    ''' <summary>
    ''' Same sum as the length above, but built on the net length below, so it follows whichever
    ''' branch DcmNetLgtBelowM takes.
    ''' </summary>
    Public ReadOnly Property DcmNetLgtBelowPlusWeirIn() As Double
        Get
            Return DcmNetLgtBelowIn + WeirHtIn
        End Get
    End Property

    Public Property isPlateinDC() As Boolean
        Get
            Return fn
        End Get
        Set(ByVal value As Boolean)
            fn = value
        End Set
    End Property

    ''' <summary>
    ''' These tray-type switches are write-only and store the value unchanged in their fields.
    ''' </summary>
    Public WriteOnly Property isBubbleCapTray() As Boolean
        Set(ByVal value As Boolean)
            fo = value
        End Set
    End Property

    Public WriteOnly Property isKittelTray() As Boolean
        Set(ByVal value As Boolean)
            fp = value
        End Set
    End Property


    Public WriteOnly Property isDiscAndDonutTray1() As Boolean
        Set(ByVal value As Boolean)
            mvarisDiscAndDonutTray = value
        End Set
    End Property

    Public WriteOnly Property isBaffleTray() As Boolean
        Set(ByVal value As Boolean)
            fr = value
        End Set
    End Property

    Public WriteOnly Property NominalCapSizeIn() As Double
        Set(ByVal Value As Double)
            mvarNominalCapSizeIn = Value
        End Set
    End Property

    Public Property LiqRateGPM As Double
        Get
            Return gh
        End Get
        Set(ByVal Value As Double)
            gh = Value
        End Set
    End Property

    Public ReadOnly Property RequiredOrificeAreaFt2 As Double
        Get
            Return gj
        End Get
    End Property

    Public Property OrificeAreaFt2 As Double
        Get
            Return gi
        End Get
        Set(ByVal Value As Double)
            gi = Value
        End Set
    End Property

    Public Property SupportPipeDiaM() As Double
        Get
            Return mvarSupportPipeDia.Dbl
        End Get
        Set(ByVal Value As Double)
            ' Same positive-only rule as StraightLgtM: a non-positive diameter lowers the flag and
            ' keeps the old number.
            If Value > 0 Then
                mvarSupportPipeDia.Dbl = Value
                mvarSupportPipeDia.Flg = 1
            Else
                mvarSupportPipeDia.Flg = 0
            End If
        End Set
    End Property
    Public ReadOnly Property SupportPipeDiaFt() As Double
        Get
            Return SupportPipeDiaM / cz.MtoFtCFac
        End Get
    End Property

    Public ReadOnly Property SupportPipeDiaIn() As Double
        Get
            Return SupportPipeDiaM / cz.MtoInCFac
        End Get
    End Property

    ''' <summary>
    ''' Divides by the tower-diameter factor rather than a length factor, so the result follows the
    ''' unit chosen for diameters.
    ''' </summary>
    Public ReadOnly Property SupportPipeDia() As Double
        Get
            Return SupportPipeDiaM / cz.TwrDiaConversionFactor
        End Get
    End Property

    Public ReadOnly Property isSupportPipeDiaF As Boolean
        Get
            Return mvarSupportPipeDia.Flg
        End Get
    End Property


    Public ReadOnly Property isNumberOfChordsF As Boolean
        Get
            Return fh
        End Get
    End Property


    Public Property intSPLocationID() As Short
        Get
            Return ci
        End Get
        Set(ByVal Value As Short)
            ci = Value
        End Set
    End Property

    Public WriteOnly Property intNumberOfPanOpenings() As Short
        Set(ByVal Value As Short)
            cj = Value
        End Set
    End Property


    ''' <summary>
    ''' Zero unless the weir is notched; when it is notched, the fixed count is used if fj is
    ''' raised, otherwise the calculated count, e.g. notched, fj false and fi 12 give 12.
    ''' </summary>
    Public ReadOnly Property intNumberOfNotches() As Short
        Get
            If cl Then
                If fj Then
                    Return ck
                Else
                    Return intNoOfNotchesCalc
                End If
            Else
                Return 0
            End If
        End Get
    End Property

    Public Property intNoOfNotchesCalc As Short
        Get
            Return fi
        End Get
        Set(ByVal Value As Short)
            fi = Value
        End Set
    End Property

    Public ReadOnly Property isNumberOfNotchesF As Boolean
        Get
            Return fj
        End Get
    End Property

    Public Property isNotchedWeir As Boolean
        Get
            Return cl
        End Get
        Set(ByVal value As Boolean)
            cl = value
        End Set
    End Property



    ''' <summary>
    ''' Half of mvarTwrDiaM less the centre distance. For example, mvarTwrDiaM = 2.0 and a centre distance of 0.6 give
    ''' 0.4.
    ''' </summary>
    Public ReadOnly Property TopOffcCtoWDistM As Double
        Get
            Return mvarTwrDiaM / 2 - TopOffcCtoCDistM
        End Get
    End Property

    ''' <summary>
    ''' Converts with LengthConversionFactor, while TopOffcCtoCDistIn uses the inch factor.
    ''' </summary>
    Public ReadOnly Property TopOffcCtoCDist() As Double
        Get
            Return TopOffcCtoCDistM / cz.LengthConversionFactor
        End Get
    End Property

    Public Property TopOffcCtoCDistM() As Double
        Get
            Return mvarTopOffcCtoCDistM
        End Get
        Set(ByVal value As Double)
            ' Zero or negative input is ignored and the previous distance kept, so
            ' TopOffcCtoWDistM goes on using it.
            If value > 0 Then
                mvarTopOffcCtoCDistM = value
            End If
        End Set
    End Property


    Public ReadOnly Property TopOffcCtoCDistIn() As Double
        Get
            Return TopOffcCtoCDistM / cz.MtoInCFac
        End Get
    End Property

    ''' <summary>
    ''' Stored exactly as given with no positive check, unlike the centre distance; OffcOffsetToW
    ''' divides it by the length factor.
    ''' </summary>
    Public Property OffcOffsetToWM() As Double
        Get
            Return mvarOffcOffsetToWM
        End Get
        Set(ByVal Value As Double)
            mvarOffcOffsetToWM = Value
        End Set
    End Property

    Public ReadOnly Property OffcOffsetToW() As Double
        Get
            Return mvarOffcOffsetToWM / cz.LengthConversionFactor
        End Get
    End Property

End Class
End Namespace
