Option Strict Off
Option Explicit On

Namespace KGTrayObjects
Partial Public Class Panel

#Region "Metric values over the stored fields"
    ''' <summary>
    ''' The M writers are the user's input: a positive value is kept and flagged, zero or less frees
    ''' the value for the Set… writers of the calculation again (see a.SetUserValue).
    ''' </summary>
    Public Property RowPitchM() As Double
        Get
            ' The getter and the setter both go through kn. The setter does not test the value
            ' here; it leaves the keep-or-release decision to SetUserValue.
            Return kn.Value
        End Get
        Set(ByVal Value As Double)
            kn.SetUserValue(Value)
        End Set
    End Property

    Public Property BasePitchM() As Double
        Get
            Return ko.Value
        End Get
        Set(ByVal Value As Double)
            ko.SetUserValue(Value)
        End Set
    End Property

    Public Property BasePitchFPM() As Double
        Get
            ' BasePitchFPM reads its own field, mvarBasePitchFP, rather than the one behind
            ' BasePitchM, so the two pitches are stored and flagged separately.
            Return mvarBasePitchFP.Value
        End Get
        Set(ByVal Value As Double)
            mvarBasePitchFP.SetUserValue(Value)
        End Set
    End Property

    Public Property ClampingBarWdtM() As Double
        Get
            Return mvarClampingBarWdt.Value
        End Get
        Set(ByVal Value As Double)
            mvarClampingBarWdt.SetUserValue(Value)
        End Set
    End Property

    Public Property MSDHtM() As Double
        Get
            ' This getter reads Val, while the pitch properties above read Value, so keep the
            ' member each field uses when changing these getters.
            Return mvarMSDHt.Val
        End Get
        Set(ByVal Value As Double)
            mvarMSDHt.SetUserValue(Value)
        End Set
    End Property

    Public Property GrossActiveAreaM2() As Double
        Get
            ' SetGrossActiveAreaM2 writes this same PanelValue only while isActiveAreaF is False,
            ' so a calculated area appears here only while no user area is flagged.
            Return mpvGrossActiveArea.dblV
        End Get
        Set(ByVal Value As Double)
            mpvGrossActiveArea.SetUserValue(Value)
        End Set
    End Property

    Public Property FlowPathLgtM() As Double
        Get
            ' FlowPathLgtFt and FlowPathLgt divide this metric length by a UConv factor on each
            ' read, and isFlowPathLgtF reports the flag of the same field.
            Return mpvFlowPathLgt.dblV
        End Get
        Set(ByVal Value As Double)
            mpvFlowPathLgt.SetUserValue(Value)
        End Set
    End Property

    ''' <summary>
    ''' These three MSD areas have getters only, so only code inside Panel can change them.
    ''' </summary>
    Public ReadOnly Property MSDTopAreaM2() As Double
        Get
            Return mvarMSDTopArea.Val
        End Get
    End Property

    Public ReadOnly Property MSDBtmAreaM2() As Double
        Get
            Return [is].Val
        End Get
    End Property

    Public ReadOnly Property MSDExitAreaM2() As Double
        Get
            Return mvarMSDExitArea.Val
        End Get
    End Property
#End Region

#Region "Counts and percents"
    ''' <summary>
    ''' PushValvesOverall reads this count when intSFType is 5 or 6, and adds it in full in its
    ''' default formula, so the count feeds the overall total in both cases.
    ''' </summary>
    Public ReadOnly Property PushValvesUnderPlate() As Double
        Get
            Return mpvPushValvesUnderPlate.dblV
        End Get
    End Property

    Public ReadOnly Property BubbleProm() As Double
        Get
            Return mvarBubbleProm.Val
        End Get
    End Property

    Public ReadOnly Property NoOfRowsPerPath() As Double
        Get
            ' NoOfRowsPerPathSet writes the field this getter reads, but NoOfRowsPerPathFP has its
            ' own field and no writer here.
            Return mvarNoOfRowsPerPath.Value
        End Get
    End Property

    Public ReadOnly Property NoOfRowsPerPathFP() As Double
        Get
            Return mvarNoOfRowsPerPathFP.Value
        End Get
    End Property

    Public ReadOnly Property intNoOfLouvres() As Short
        Get
            ' kx is returned as it is stored, as a Short, so unlike the Double counts around it,
            ' it holds only whole numbers up to 32767.
            Return kx
        End Get
    End Property

    Public ReadOnly Property pctPushOverall() As Double
        Get
            ' PctPushSet fixes a positive percent in this field. Zero or less only clears IsFixed,
            ' so the old percent is still returned here until a new value is written.
            Return mvarpctPush.Value
        End Get
    End Property

    ''' <summary>Calculated coverage: kept (but still capped at 40) until pctCoverageSet frees it.</summary>
    Public WriteOnly Property SetpctCoverage() As Double
        Set(ByVal Value As Double)
            ' The write and the isCoverageGiven flag go together. When IsFixed blocks the write,
            ' the flag is left as it was.
            If mvarpctCoverage.IsFixed = False Then
                mvarpctCoverage.Value = Value
                mvarisCoverageGiven = True
            End If
        End Set
    End Property

    ''' <summary>User's writers: a positive value is kept and flagged, zero or less frees it.</summary>
    Public WriteOnly Property UnitsSet() As Double
        Set(ByVal Value As Double)
            ' Each of these writers passes the raw value on, so any test of sign or range happens
            ' inside SetUserValue, not here.
            mpvUnits.SetUserValue(Value)
        End Set
    End Property

    Public WriteOnly Property PushValvesUnderPlateSet() As Double
        Set(ByVal Value As Double)
            mpvPushValvesUnderPlate.SetUserValue(Value)
        End Set
    End Property

    Public WriteOnly Property PctOpenAreaUnderPlateSet() As Double
        Set(ByVal Value As Double)
            mpvPctOpenAreaUnderPlate.SetUserValue(Value)
        End Set
    End Property

    Public WriteOnly Property NyeRatioSet() As Double
        Set(ByVal Value As Double)
            mvarNyeRatio.SetUserValue(Value)
        End Set
    End Property

    Public WriteOnly Property BubblePromSet() As Double
        Set(ByVal Value As Double)
            ' BubblePromSet and the BubbleProm getter share mvarBubbleProm.
            mvarBubbleProm.SetUserValue(Value)
        End Set
    End Property

    Public WriteOnly Property MSDpctBtmOpenSet() As Double
        Set(ByVal Value As Double)
            mvarMSDpctBtmOpen.SetUserValue(Value)
        End Set
    End Property

    Public WriteOnly Property MSDpctBypassSet() As Double
        Set(ByVal Value As Double)
            ac.SetUserValue(Value)
        End Set
    End Property

    Public WriteOnly Property NoOfRowsPerPathSet() As Double
        Set(ByVal Value As Double)
            mvarNoOfRowsPerPath.SetUserValue(Value)
        End Set
    End Property

    Public WriteOnly Property NyeBtmHolesSet() As Double
        Set(ByVal Value As Double)
            mvarNyeBtmHoles.SetUserValue(Value)
        End Set
    End Property

    Public WriteOnly Property pctNyeBalFlowSet() As Double
        Set(ByVal Value As Double)
            mvarpctNyeBalFlow.SetUserValue(Value)
        End Set
    End Property
#End Region

#Region "Derived geometry"
    ''' <summary>Chord at the panel's far edge (EtoWDistM + WidthM), the twin of Chord1Lgt.</summary>
    Public ReadOnly Property Chord2Lgt() As Double
        Get
            ' Both the width and the tower diameter must be positive; otherwise the getter returns
            ' 0 without calling SgmLgtCalc. For example, EtoWDistM 0.3 and WidthM 0.5 pass 0.8 as
            ' the second argument.
            If WidthM > 0 And mvarTwrDia > 0 Then
                Return clsTray.SgmLgtCalc(mvarTwrDia, EtoWDistM + WidthM, Me.WallDistanceM)
            Else
                Return 0
            End If
        End Get
    End Property

    ''' <summary>The outlet chord is the one the outlet weir lies on.</summary>
    Public ReadOnly Property ChordLgtOutletM() As Double
        Get
            ' This chord is the outlet weir length itself, so any change to WeirLgtOutletM changes
            ' it too.
            Return WeirLgtOutletM
        End Get
    End Property

    ''' <summary>Gross active area less the area the bubble promoters take (ActiveAreaBAC in sq ft).</summary>
    Public ReadOnly Property CorrectedActiveAreaSqFt() As Double
        Get
            ' Nothing limits the result, so a promoter area larger than the gross area gives a
            ' negative value. For example, 20 sq ft less 1.5 sq ft gives 18.5.
            Return GrossActiveAreaSqFt - ActiveAreaBPromSqFt
        End Get
    End Property

    ''' <summary>Open area of one louvre: a round opening of LouvreDiaM, whatever the plate hole type.</summary>
    Public ReadOnly Property LouvreAreaM2(ByVal intPlateHoleType As Short) As Double
        Get
            Return clsTray.CircleAreaCalc(LouvreDiaM)
        End Get
    End Property

    ''' <summary>Bubble promoter length (in) and hole count, as the design gives them.</summary>
    Public Property BPromLgtIn() As Double
    ''' <summary>
    ''' Both are stored as given, with no unit conversion and no user-set flag.
    ''' </summary>
    Public Property BPromHoles() As Double
#End Region

End Class
End Namespace
