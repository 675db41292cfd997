' Holds a Downcomer's seal pan, diverging pan and related downcomer settings. Most seal pan sizes
' are SealPanVar fields: a getter returns the stored Value when IsFixed is set, and otherwise
' derives a default from other geometry, with the eu flag choosing between two formulas.
' Unsuffixed readers divide the M value by a height or length conversion factor on cz, and In
' readers divide it by MtoInCFac. Flags chain, so a diverging pan reads true only with a seal pan
' dam, and a dam only with isSealPan.
Option Strict Off
Option Explicit On
Imports VelteRio

Namespace KGTrayObjects
Partial Public Class Downcomer
#Region "Downcomer Variables"
    Dim mvarSealPanDistBelowM As Double ' Sealpan Distance Below
#End Region

#Region "Sealpan Variables used for the sealpan calculations"
    ''' <summary>
    ''' Getters read a field's Value only while its IsFixed flag is set, so an unfixed Value is
    ''' ignored. dx backs dam height, dz horizontal clearance, ea spacing and eb bottom width; this
    ''' file reads only the IsFixed flags of ec and ed.
    ''' </summary>
    Dim dx, dz, ea, eb, ec, ed As SealPanVar

#End Region

#Region "Sealpan"
    Dim ee, ef As Double 'ee -->DivergingPanWdtM
    Dim mvarDivergingPanOCDistance As SealPanVar
    Dim mvarisSealPanDam As Boolean
#End Region

#Region "Weir Variables"
    Dim mvarisDivergingPan As Boolean
    Dim mvarHtOverSPLipCurrentM As Double
#End Region

#Region "Sealpan Design Variables"
    Dim mvarstrTrayAbove As String
#End Region

#Region "Downcomer"
    ''' <summary>
    ''' eu chooses between the two default formulas in each derived getter; cn backs isSealPan and
    ''' fs backs isClampingBarStraight.
    ''' </summary>
    Dim eu, cn, fs As Boolean
    ''' <summary>
    ''' fu, fv and go back MinBtmAreaSFFt2, HoleOffsetM and WallDistanceM, stored as given with no
    ''' conversion.
    ''' </summary>
    Dim fu, fv, go As Double
    Dim mvarisAntiJumpBaffles As Boolean
#End Region

    ''' <summary>
    ''' The unfixed default adds an offset to the vertical clearance. When eu is false, the offset
    ''' is added to the In value and the sum is multiplied by MtoInCFac, so the offset itself is
    ''' scaled by that factor.
    ''' </summary>
    Public Property SealPanClearanceHorizM() As Double
        Get
            If dz.IsFixed Then
                Return dz.Value
            Else
                If eu Then
                    Return SealPanClearanceVertM + Global.a.ar.yx(7)
                Else
                    Return (SealPanClearanceVertIn + Global.a.ar.yx(28)) * cz.MtoInCFac
                End If
            End If
        End Get
        Set(ByVal Value As Double)
            dz.SetUserValue(Value)
        End Set
    End Property

    ''' <summary>
    ''' Dividing by MtoInCFac undoes the multiplication in the eu-false default, so that path reads
    ''' exactly SealPanClearanceVertIn plus yx(28).
    ''' </summary>
    Public ReadOnly Property SealPanClearanceHorizIn() As Double
        Get
            Return SealPanClearanceHorizM / cz.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property isSealPanClearanceHorizF() As Boolean
        Get
            Return dz.IsFixed
        End Get
    End Property

    ''' <summary>
    ''' Plain stored value that nothing here keeps in step with the computed HtOverSealPanLipM.
    ''' </summary>
    Public Property HtOverSPLipCurrentM() As Double
        Get
            Return mvarHtOverSPLipCurrentM
        End Get
        Set(ByVal value As Double)
            mvarHtOverSPLipCurrentM = value
        End Set
    End Property

    ''' <summary>
    ''' Spacing is a height and is scaled by HeightConversionFactor, while widths and lengths below
    ''' use LengthConversionFactor.
    ''' </summary>
    Public ReadOnly Property SealPanSpacing() As Double
        Get
            Return SealPanSpacingM / cz.HeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Same fixed-or-derived pattern as the horizontal clearance, built from the spacing above with
    ''' its own pair of offsets.
    ''' </summary>
    Public Property SealPanSpacingM() As Double
        Get
            If ea.IsFixed Then
                Return ea.Value
            Else
                If eu Then
                    Return SpacingAboveM + Global.a.ar.yx(29)
                Else
                    Return (SpacingAboveIn + Global.a.ar.yx(22)) * cz.MtoInCFac
                End If
            End If
        End Get
        Set(ByVal Value As Double)
            ea.SetUserValue(Value)
        End Set
    End Property

    Public ReadOnly Property SealPanSpacingIn() As Double
        Get
            Return SealPanSpacingM / cz.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property isSealPanSpacingF() As Boolean
        Get
            Return ea.IsFixed
        End Get
    End Property

    Public ReadOnly Property SealPanBtmWdt() As Double
        Get
            Return SealPanBtmWdtM / cz.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Unlike the other sizes, this has no derived default: the getter returns eb.Value whether or
    ''' not eb is fixed.
    ''' </summary>
    Public Property SealPanBtmWdtM() As Double
        Get
            Return eb.Value
        End Get
        Set(ByVal value As Double)
            ' A value above yx(0) is stored and its flag is taken from ys(1). Any other value
            ' leaves the previous Value in place and only rewrites IsFixed from ys(0).
            If value > Global.a.ar.yx(0) Then
                eb.IsFixed = Global.a.ar.ys(1) <> 0
                eb.Value = value
            Else
                eb.IsFixed = Global.a.ar.ys(0) <> 0
            End If
        End Set
    End Property

    Public ReadOnly Property SealPanBtmWdtIn() As Double
        Get
            Return SealPanBtmWdtM / cz.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property isSealPanBtmWdtF() As Boolean
        Get
            Return eb.IsFixed
        End Get
    End Property

    Public ReadOnly Property SealPanSubmergedLgt() As Double
        Get
            Return SealPanSubmergedLgtM / cz.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property SealPanSubmergedLgtIn() As Double
        Get
            Return SealPanSubmergedLgtM / cz.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property isSealPanSubmergedLgtF() As Boolean
        Get
            Return ec.IsFixed
        End Get
    End Property

    ''' <summary>
    ''' The getter ANDs the stored flag with isSealPan, but the setter writes through
    ''' isSealPanDamSet, not the field directly.
    ''' </summary>
    Public Property isSealPanDam() As Boolean
        Get
            Return isSealPan And mvarisSealPanDam
        End Get
        Set(ByVal value As Boolean)
            isSealPanDamSet = value
        End Set
    End Property

    Public Property isDivergingPan() As Boolean
        Get
            ' This requires a seal pan dam. mvarisDivergingPan is stored as given, but it reads false while there
            ' is no dam.
            Return isSealPanDam And mvarisDivergingPan
        End Get
        Set(ByVal value As Boolean)
            mvarisDivergingPan = value
        End Set
    End Property

    Public ReadOnly Property SealPanTotalOpenLgt() As Double
        Get
            Return SealPanTotalOpenLgtM / cz.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property SealPanTotalOpenLgtIn() As Double
        Get
            Return SealPanTotalOpenLgtM / cz.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property isSealPanTotalOpenLgtF() As Boolean
        Get
            Return ed.IsFixed
        End Get
    End Property

    ''' <summary>
    ''' Default indexer, so indexing a Downcomer with a liquid height gives the dam height in the
    ''' current height unit.
    ''' </summary>
    Default Public ReadOnly Property SealPanDamHt(ByVal MaxLiqHtM As Double) As Double
        Get
            Return SealPanDamHtM(MaxLiqHtM) / cz.HeightConversionFactor
        End Get
    End Property

    Public Property SealPanDamHtM(ByVal MaxLiqHtM As Double) As Double
        Get
            ' The default is the recommended height, in the same unit system as
            ' SealPanClearanceHorizM.
            If dx.IsFixed Then
                Return dx.Value
            Else
                If eu Then
                    Return RecommendedSealPanDamHtM(MaxLiqHtM)
                Else
                    Return RecommendedSealPanDamHtIn(MaxLiqHtM) * cz.MtoInCFac
                End If
            End If
        End Get
        Set(ByVal Value As Double)
            ' Same setter rule as the bottom width. While dx stays unfixed, every read recomputes
            ' the recommended height from the MaxLiqHtM passed in.
            If Value > Global.a.ar.yx(0) Then
                dx.IsFixed = Global.a.ar.ys(1) <> 0
                dx.Value = Value
            Else
                dx.IsFixed = Global.a.ar.ys(0) <> 0
            End If
        End Set
    End Property

    Public ReadOnly Property RecommendedSealPanDamHt(ByVal MaxLiqHtM As Double) As Double
        Get
            ' The unit id picks the formula: for ys(0) or ys(4) the M result is used directly.
            ' Otherwise the In result is multiplied back by MtoInCFac, and both paths then divide
            ' by HeightConversionFactor.
            If cz.intCurrentHeightUnitID = Global.a.ar.ys(0) Or cz.intCurrentHeightUnitID = Global.a.ar.ys(4) Then
                Return RecommendedSealPanDamHtM(MaxLiqHtM) / cz.HeightConversionFactor
            Else
                Return RecommendedSealPanDamHtIn(MaxLiqHtM) * cz.MtoInCFac / cz.HeightConversionFactor
            End If
        End Get
    End Property

    Public ReadOnly Property RecommendedSealPanDamHtIn(ByVal MaxLiqHtM As Double) As Double
        Get
            ' Adds yx(21) to the liquid height, converts the sum to the In scale, multiplies it by
            ' yx(1), adds yx(30) and truncates toward zero with Fix, then divides by yx(1). The
            ' result is therefore a whole multiple of 1/yx(1), and yx(30) sets where the
            ' truncation rounds up.
            Return Fix(Global.a.ar.yx(1) * ((MaxLiqHtM + Global.a.ar.yx(21)) / cz.MtoInCFac) + Global.a.ar.yx(30)) / Global.a.ar.yx(1)
        End Get
    End Property

    Public ReadOnly Property isSealPanDamHtF() As Boolean
        Get
            Return dx.IsFixed
        End Get
    End Property

    Public ReadOnly Property SealPanDistBelow() As Double
        Get
            Return SealPanDistBelowM / cz.HeightConversionFactor
        End Get
    End Property

    Public Property SealPanDistBelowM() As Double
        Get
            Return mvarSealPanDistBelowM
        End Get
        Set(ByVal value As Double)
            mvarSealPanDistBelowM = value
        End Set
    End Property

    Public ReadOnly Property DivergingPanWdt() As Double
        Get
            Return DivergingPanWdtM / cz.LengthConversionFactor
        End Get
    End Property

    Public Property DivergingPanWdtM() As Double
        Get
            Return ee
        End Get
        Set(ByVal value As Double)
            ee = value
        End Set
    End Property

    Public ReadOnly Property DivergingPanLgt() As Double
        Get
            Return DivergingPanLgtM / cz.LengthConversionFactor
        End Get
    End Property

    Public Property DivergingPanLgtM() As Double
        Get
            Return ef
        End Get
        Set(ByVal value As Double)
            ef = value
        End Set
    End Property

    Public ReadOnly Property DivergingPanOCDistance() As Double
        Get
            Return DivergingPanOCDistanceM / cz.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The stored value is used only when fixed; there is no setter, and the value comes from
    ''' mvarDivergingPanOCDistance.
    ''' </summary>
    Public ReadOnly Property DivergingPanOCDistanceM() As Double
        Get
            ' The default is mvarTwrDiaM scaled by yx(2) and clamped to the min/max range.
            If mvarDivergingPanOCDistance.IsFixed Then
                Return mvarDivergingPanOCDistance.Value
            Else
                Dim c As Double = mvarTwrDiaM * Global.a.ar.yx(2)
                ' The minimum is applied before the maximum, so when the maximum is below the
                ' minimum, the maximum wins. For example, with min 0.5 and max 0.3, c is raised to
                ' 0.5 and then lowered to 0.3. With min 0.5 and max 0.9, a scaled diameter of 1.2
                ' returns 0.9.
                If c < DivergingPanOCDistanceMinM Then c = DivergingPanOCDistanceMinM
                If c > DivergingPanOCDistanceMaxM Then c = DivergingPanOCDistanceMaxM
                Return c
            End If
        End Get
    End Property

    Public ReadOnly Property DivergingPanOCDistanceMinM() As Double
        Get
            ' The lower bound grows with the open length and the pan width, so widening either
            ' raises the default centre distance whenever the clamp is active.
            Return SealPanTotalOpenLgtM + DivergingPanWdtM + Global.a.ar.yx(21)
        End Get
    End Property

    Public ReadOnly Property DivergingPanOCDistanceMaxM() As Double
        Get
            ' The upper bound shrinks as the open length or pan width grows and rises with the
            ' submerged length; a short submerged length can push it below the lower bound.
            Return Global.a.ar.yx(3) * SealPanSubmergedLgtM - Global.a.ar.yx(17) * SealPanTotalOpenLgtM - DivergingPanWdtM - Global.a.ar.yx(31)
        End Get
    End Property

    Public ReadOnly Property isDivergingPanOCDistanceF() As Boolean
        Get
            Return mvarDivergingPanOCDistance.IsFixed
        End Get
    End Property

    Public Property strTrayAbove() As String
        Get
            Return mvarstrTrayAbove
        End Get
        Set(ByVal value As String)
            mvarstrTrayAbove = value
        End Set
    End Property

    ''' <summary>
    ''' Both arguments pass unchanged to HtOverSealPanLipIn. The M value is that result times
    ''' MtoInCFac, and HtOverSealPanLip then divides it by HeightConversionFactor.
    ''' </summary>
    Public ReadOnly Property HtOverSealPanLipM(ByVal SPLiqRateGPM As Double, ByVal EffLgtM As Double) As Double
        Get
            Return HtOverSealPanLipIn(SPLiqRateGPM, EffLgtM) * cz.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property HtOverSealPanLip(ByVal SPLiqRateGPM As Double, ByVal EffLgtM As Double) As Double
        Get
            Return HtOverSealPanLipM(SPLiqRateGPM, EffLgtM) / cz.HeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' isSealPan gates isSealPanDam and, through it, isDivergingPan; clearing it makes both read
    ''' false without touching their stored flags.
    ''' </summary>
    Public Property isSealPan() As Boolean
        Get
            Return cn
        End Get
        Set(ByVal value As Boolean)
            cn = value
        End Set
    End Property

    Public Property MinBtmAreaSFFt2() As Double
        Get
            Return fu
        End Get
        Set(ByVal value As Double)
            fu = value
        End Set
    End Property

    Public Property isClampingBarStraight() As Boolean
        Get
            Return fs
        End Get
        Set(ByVal value As Boolean)
            fs = value
        End Set
    End Property

    Public Property HoleOffsetM() As Double
        Get
            Return fv
        End Get
        Set(ByVal value As Double)
            fv = value
        End Set
    End Property

    Public Property WallDistanceM() As Double
        Get
            Return go
        End Get
        Set(ByVal value As Double)
            go = value
        End Set
    End Property

    Public Property isBtmEfChordLgtSet() As Boolean
        Get
            Return mvarisBtmEfChordLgtSet
        End Get
        Set(ByVal value As Boolean)
            mvarisBtmEfChordLgtSet = value
        End Set
    End Property

    Public Property isAntiJumpBaffles() As Boolean
        Get
            Return mvarisAntiJumpBaffles
        End Get
        Set(ByVal value As Boolean)
            mvarisAntiJumpBaffles = value
        End Set
    End Property

    ''' <summary>
    ''' Delegate signatures for the class's update notifications: six carry one Double argument and
    ''' four carry none.
    ''' </summary>
    Public Delegate Sub ClearanceUpdateEventHandler(ByVal ClrVal As Double)
    Public Delegate Sub DCLgtUpdateEventHandler(ByVal HtVal As Double)
    Public Delegate Sub EscAreaUpdateEventHandler()
    Public Delegate Sub InlWeirHtUpdateEventHandler(ByVal HtVal As Double)
    Public Delegate Sub RadiusUpdateEventHandler(ByVal RadVal As Double)
    Public Delegate Sub SFTypeUpdateEventHandler()
    Public Delegate Sub TrayGeomUpdateEventHandler()
    Public Delegate Sub VelocityUDUpdateEventHandler(ByVal ClrVal As Double)
    Public Delegate Sub WeirHtUpdateEventHandler(ByVal WeirHtVal As Double)
    Public Delegate Sub WeirLgtUpdateEventHandler()

End Class
End Namespace
