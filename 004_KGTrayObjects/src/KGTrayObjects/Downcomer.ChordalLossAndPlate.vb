' Derives downcomer geometry in metres from stored user overrides or calculated defaults, and
' exposes each value in display units by dividing by a UConv factor. Chordal loss is zero for a
' no-box type-1 downcomer, or the user value if one is set, or else half the gap between a chord
' length and a segment length recomputed with reduced width and distances. Box length subtracts
' that loss at both ends. Plate height likewise prefers a user value when a plate is in the
' downcomer, then falls back through flag-based defaults.
Imports AlleRio
Imports VelteRio

Namespace KGTrayObjects
Partial Public Class Downcomer
#Region " Downcomer Variable Declarations and Properties "

    Private uconvdc As UConv
    Private TF As TrayFunc
    Private mbNoBox As Boolean
    Private mTopWdtM As Double
    Private mSpacingAboveM As Double
    Private mOffsetMeasM As Double
    Private ChordalLossVar As cVariable
    Private FWClearanceVar As cVariable
    Private mIsNyeSeal As Boolean
    Private PlateHtVar As cVariable
    Private mIsNyeInsert As Boolean

    ''' <summary>
    ''' The limit is half the top-minus-bottom width difference; e.g. widths 1.0 and 0.6 give 0.2,
    ''' so an offset of 0.25 raises the warning.
    ''' </summary>
    Public ReadOnly Property isOffsetWarning() As Boolean
        Get
            Dim xislw1, xislw2 As Double
            xislw1 = TopWdtM - BtmWdtM
            xislw2 = CDbl(0.5) * xislw1
            If mOffsetMeasM > xislw2 Then
                isOffsetWarning = True
            Else
                isOffsetWarning = False
            End If
        End Get
    End Property
#End Region

#Region " Downcomer General Page properties "

    Public ReadOnly Property isChordalLossF() As Boolean
        Get
            isChordalLossF = ChordalLossVar.IsSet
        End Get
    End Property

    Public ReadOnly Property ChordalLoss() As Double
        Get
            ChordalLoss = ChordalLossM / uconvdc.LengthConversionFactor
        End Get
    End Property

    Public Property ChordalLossM() As Double
        Get
            ' Select Case True takes the first true case, so the no-box check overrides a user
            ' value, and a set user value overrides any calculation.
            Select Case True
                Case isNoBoxx
                    ChordalLossM = cDbl0
                Case ChordalLossVar.IsSet
                    ChordalLossM = ChordalLossVar.Value
                Case Else
                    ' intType values with no matching case leave the getter at the Double default
                    ' of zero.
                    Select Case intType
                        Case 1
                            ChordalLossM = cDbl0
                        Case 2
                            ' Type 2 subtracts from TopChordLgtM with cDbl20, and types 4 and 6 do
                            ' so with cDbl21. Types 3 and 5 instead subtract from a segment length
                            ' recomputed at full width. Halving gives the loss at one end.
                            ChordalLossM = (TopChordLgtM - TF.SgmLgtCalc(mTopWdtM - (cDbl2 * (mSpacingAboveM + cDbl20)),
                                                                        TopEtoWDistM - (mSpacingAboveM + cDbl20),
                                                                        WallDistanceM - (mSpacingAboveM + cDbl20))) / cDbl2
                        Case 3, 5
                            Dim store1 As Double
                            store1 = TF.SgmLgtCalc(mTopWdtM, TopEtoWDistM, WallDistanceM)
                            ChordalLossM = (store1 - TF.SgmLgtCalc(mTopWdtM - (cDbl2 * (mSpacingAboveM + cDbl21)),
                                                                  TopEtoWDistM - (mSpacingAboveM + cDbl21),
                                                                  WallDistanceM - (mSpacingAboveM + cDbl21))) / cDbl2
                        Case 4, 6
                            ChordalLossM = (TopChordLgtM - TF.SgmLgtCalc(mTopWdtM - (cDbl2 * (mSpacingAboveM + cDbl21)),
                                                                        TopEtoWDistM - (mSpacingAboveM + cDbl21),
                                                                        WallDistanceM - (mSpacingAboveM + cDbl21))) / cDbl2
                    End Select
            End Select
        End Get
        Set(ByVal Value As Double)
            ' Only positive values are stored; zero or negative clears the override so the getter
            ' recalculates.
            Select Case True
                Case Value > cDbl0
                    ChordalLossVar.IsSet = True
                    ChordalLossVar.Value = Value
                Case Else
                    ChordalLossVar.IsSet = False
            End Select
        End Set
    End Property

    Public Property FWClearance() As Double
        Get
            FWClearance = FWClearanceM / uconvdc.HeightConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' A zero entry asks the user: Yes assigns zero through FWClearanceM, while No writes
            ' zero into mvarFWClearance and marks it set directly.
            Select Case True
                Case Value = cDbl0
                    If MsgBox(ms(34062), vbQuestion + vbYesNo) = vbYes Then
                        FWClearanceM = cDbl0
                    Else
                        mvarFWClearance.Value = cDbl0
                        mvarFWClearance.IsSet = True
                    End If
                Case Else
                    FWClearanceM = Value * uconvdc.HeightConversionFactor
            End Select
            ' Raised on every path of the setter so listeners refresh tray geometry.
            RaiseEvent TrayGeomUpdate()
        End Set
    End Property

    Public ReadOnly Property BoxLgt() As Double
        Get
            BoxLgt = BoxLgtM / uconvdc.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property BoxLgtM() As Double
        Get
            ' For example, a 2.0 m chord with 0.1 m chordal loss gives a 1.8 m box.
            BoxLgtM = SmallerTopChordLgtM - (cDbl2 * ChordalLossM)
        End Get
    End Property

    Public Property isNoBoxx() As Boolean
        Get
            ' The stored flag counts only for type 1; other types read False even after it is set
            ' to True.
            If intType = 1 Then
                isNoBoxx = mbNoBox
            Else
                isNoBoxx = False
            End If

        End Get
        Set(ByVal Value As Boolean)

            mbNoBox = Value

        End Set
    End Property

#End Region

#Region " Downcomer Tray Spacing Page Properties "

    Public ReadOnly Property PlateHt() As Double
        Get
            PlateHt = PlateHtM / uconvdc.HeightConversionFactor
        End Get
    End Property

    Public Property PlateHtM() As Double
        Get
            Select Case True
                ' With a plate in the downcomer, mIsNyeInsert alone is enough to return
                ' PlateHtVar.Value, even when no user value was set.
                Case (PlateHtVar.IsSet Or mIsNyeInsert) And isPlateinDC
                    PlateHtM = PlateHtVar.Value
                ' mIsNyeSeal reaches the defaults without a plate and takes precedence among them.
                ' The other defaults multiply constants by MtoInCFac, which PlateHtIn divides back
                ' out.
                Case isPlateinDC Or mIsNyeSeal
                    Select Case True
                        Case mIsNyeSeal
                            PlateHtM = NyeInsertHtM
                        Case isSFType2
                            PlateHtM = cDbl14 * uconvdc.MtoInCFac
                        Case isDcmNetLgtF
                            PlateHtM = SpacingAboveM - DcmNetLgtAboveM
                        Case isSFTrays3T
                            PlateHtM = cDbl12 * uconvdc.MtoInCFac
                        Case Else
                            PlateHtM = cDbl10 * uconvdc.MtoInCFac
                    End Select
                Case Else
                    PlateHtM = cDbl0
            End Select
        End Get
        Set(ByVal Value As Double)
            ' The value is stored without unit conversion, so it is taken as metres.
            PlateHtVar.SetUserValue(Value)
        End Set
    End Property

    Public ReadOnly Property PlateHtIn() As Double
        Get
            PlateHtIn = PlateHtM / uconvdc.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property isPlateHtF() As Boolean
        Get
            isPlateHtF = PlateHtVar.IsSet
        End Get
    End Property

#End Region

End Class
End Namespace
