Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports PelleTor47

Namespace QualaNex
Partial Public Class FeedPipe

    '--------------------------------------------------------------------------------
    ' Calculates the beta for the pipe at the specified index
    '--------------------------------------------------------------------------------
    Public ReadOnly Property NozzleToHeaderBeta(ByVal intDIndex As Short) As Double
        Get
            ' Beta is the smaller diameter over the larger, so it stays between 0 and 1. For
            ' example, a 4 in nozzle on a 6 in header gives 4 / 6 = 0.667. Equal sizes give 1.
            If Me.HeaderDiaIn(intDIndex) > 0 Then
                If Me.NozzleDiaIn(intDIndex) < Me.HeaderDiaIn(intDIndex) Then
                    NozzleToHeaderBeta = Me.NozzleDiaIn(intDIndex) / Me.HeaderDiaIn(intDIndex)
                Else
                    NozzleToHeaderBeta = Me.HeaderDiaIn(intDIndex) / Me.NozzleDiaIn(intDIndex)
                End If
            Else
                ' A header diameter of zero or less gives 0 instead of dividing by zero.
                NozzleToHeaderBeta = 0
            End If
        End Get
    End Property

    '--------------------------------------------------------------------------------
    ' Calculates the beta for the header at the specified index
    '--------------------------------------------------------------------------------
    Public ReadOnly Property HeaderToTPipeBeta(ByVal intDIndex As Short) As Double
        Get
            If (Me.TPipeDiaIn(intDIndex) > 0 And Me.HeaderDiaIn(intDIndex) > 0) Then
                If Me.HeaderDiaIn(intDIndex) < Me.TPipeDiaIn(intDIndex) Then
                    HeaderToTPipeBeta = Me.HeaderDiaIn(intDIndex) / Me.TPipeDiaIn(intDIndex)
                Else
                    HeaderToTPipeBeta = Me.TPipeDiaIn(intDIndex) / Me.HeaderDiaIn(intDIndex)
                End If
            Else
                HeaderToTPipeBeta = 0
            End If
        End Get
    End Property

    '--------------------------------------------------------------------------------
    ' Calculates the beta for the Lateral
    '--------------------------------------------------------------------------------
    Public ReadOnly Property HeaderToLateralBeta(ByVal intDIndex As Short) As Double
        Get
            If (Me.LateralDiaIn(intDIndex, 2) > 0 And Me.HeaderDiaIn(intDIndex) > 0) Then
                If Me.HeaderDiaIn(intDIndex) < Me.LateralDiaIn(intDIndex, 2) Then
                    HeaderToLateralBeta = Me.HeaderDiaIn(intDIndex) / Me.LateralDiaIn(intDIndex, 2)
                Else
                    HeaderToLateralBeta = Me.LateralDiaIn(intDIndex, 2) / Me.HeaderDiaIn(intDIndex)
                End If
            Else
                HeaderToLateralBeta = 0
            End If
        End Get
    End Property

    '--------------------------------------------------------------------------------
    ' Calculates the beta for the TPipe to Lateral
    '--------------------------------------------------------------------------------
    Public ReadOnly Property TPipeToLateralBeta(ByVal intDIndex As Short, _
           ByVal intSplitIndex As Short) As Double
        Get
            ' Only the lateral size is checked here. A zero T pipe diameter still gives 0 /
            ' lateral = 0 from the first branch.
            If Me.LateralDiaIn(intDIndex, intSplitIndex) > 0 Then
                ' The ratio is smaller over larger, as in the other betas. For example, a 3 in
                ' lateral on a 6 in T pipe gives 0.5.
                If Me.TPipeDiaIn(intDIndex) < Me.LateralDiaIn(intDIndex, intSplitIndex) Then
                    TPipeToLateralBeta = Me.TPipeDiaIn(intDIndex) / Me.LateralDiaIn(intDIndex, intSplitIndex)
                Else
                    TPipeToLateralBeta = Me.LateralDiaIn(intDIndex, intSplitIndex) / Me.TPipeDiaIn(intDIndex)
                End If
            Else
                TPipeToLateralBeta = 0
            End If
        End Get
    End Property

    '--------------------------------------------------------------------------------
    ' Calculates the K-Value for the Nozzle to Lateral
    '--------------------------------------------------------------------------------
    Public ReadOnly Property NozzleToLateralKValue(ByVal intDIndex As Short) As Double
        Get
            ' The nozzle diameter is paired with the split 2 lateral diameter, the same lateral
            ' size that HeaderToLateralBeta uses.
            NozzleToLateralKValue = KValueCalc(Me.NozzleToLateralBeta(intDIndex), _
                       Me.NozzleToLateralEnlargementAngle(intDIndex), Me.NozzleDiaIn(intDIndex), Me.LateralDiaIn(intDIndex, 2), _
                       clsKTransitions.NozzleToLateralTran)
        End Get
    End Property

    '--------------------------------------------------------------------------------
    ' Calculates the K-Value for the Nozzle to Header
    '--------------------------------------------------------------------------------
    Public ReadOnly Property NozzleToHeaderKValue(ByVal intDIndex As Short) As Double
        Get
            NozzleToHeaderKValue = KValueCalc(Me.NozzleToHeaderBeta(intDIndex), _
                      Me.NozzleToHeaderEnlargementAngle(intDIndex), Me.NozzleDiaIn(intDIndex), Me.HeaderDiaIn(intDIndex), _
                      clsKTransitions.NozzleToHeaderTran)
        End Get
    End Property

    '--------------------------------------------------------------------------------
    ' Calculates the K-Value for the TPipe to Lateral
    '--------------------------------------------------------------------------------
    Public ReadOnly Property TPipeToLateralKValue(ByVal intDIndex As Short, _
           ByVal intSplitIndex As Short) As Double
        Get
            ' This is the only K value that takes a split index, so each lateral split can have
            ' its own angle and diameter.
            TPipeToLateralKValue = KValueCalc(Me.TPipeToLateralBeta(intDIndex, intSplitIndex), _
                                        Me.TPipeToLateralEnlargementAngle(intDIndex, intSplitIndex), _
                                        Me.TPipeDiaIn(intDIndex), Me.LateralDiaIn(intDIndex, intSplitIndex), _
                                        clsKTransitions.TPipeToLateralTran)
        End Get
    End Property

    '--------------------------------------------------------------------------------
    ' Calculates the K-Value for Not Same Size Laterals, Header to Lateral or Header Diameter Changes
    '--------------------------------------------------------------------------------
    Public ReadOnly Property HeaderToLateralKValueForDiamChange(ByVal intDIndex As Short) As Double
        Get
            HeaderToLateralKValueForDiamChange = KValueCalc(Me.HeaderToLateralBeta(intDIndex), _
                         Me.HeaderToLateralEnlargementAngle(intDIndex), Me.HeaderDiaIn(intDIndex), Me.LateralDiaIn(intDIndex, 2), _
                         clsKTransitions.HeaderToLateralTran)
        End Get
    End Property

    '--------------------------------------------------------------------------------
    ' Returns the K-Value of a Forged(fabricated) Fittings, 45 degree, 90 degree, 180 degree returns 
    ' the K-Value of a 90 degree for a Forged fitting
    '--------------------------------------------------------------------------------
    Public ReadOnly Property LateralKForBend(ByVal intDIndex As Short) As Double
        Get
            Dim dblKForBend As Double

            ' Split index 2 is the lateral size used throughout this class. A zero or negative
            ' diameter gives 0 before any fitting lookup.
            If Me.LateralDiaIn(intDIndex, 2) > 0 Then
                ' Purchased fittings take their factor from the elbow radius alone, and the
                ' lateral angle is not read on this path.
                If Me.isPurchasedFittings(intDIndex) Then
                    If Me.isElbowRadiusShort(intDIndex) = True Then
                        dblKForBend = clsKTransitions.PurFittingShortRadBend
                    Else
                        dblKForBend = clsKTransitions.PurFittingLongRadBend
                    End If
                Else
                    ' Only 45, 90 and 180 are matched here. Any other lateral angle leaves
                    ' dblKForBend at zero, so LateralKForBend returns 0 for that pipe.
                    Select Case Me.LateralAngle(intDIndex, 2)
                        Case Is = 45 'Forged Fittings 45 degree elbow
                            dblKForBend = clsKTransitions.MiterBend45Deg
                        Case Is = 90
                            dblKForBend = clsKTransitions.MiterBend90Deg
                        Case Is = 180
                            dblKForBend = clsKTransitions.MiterBend180Deg
                    End Select
                End If

                ' The bend factor is scaled by the lateral diameter raised to DiaForeBetaSCH40Exp
                ' and times DiaForeBetaMulFactorSCH40, so the same fitting gives a different K for
                ' each lateral size.
                LateralKForBend = dblKForBend * (Math.Pow(Me.LateralDiaIn(intDIndex, 2), clsKTransitions.DiaForeBetaSCH40Exp) * clsKTransitions.DiaForeBetaMulFactorSCH40)
            Else
                LateralKForBend = 0
            End If
        End Get
    End Property

    '--------------------------------------------------------------------------------
    ' Function of the Nozzle for the transition to the Header
    ' This function was created for supports because the appearance of the header and nozzle 
    ' was different and had a different look than a Draftsmen drawing.
    '--------------------------------------------------------------------------------
    Public Property strNozzleFunction(ByVal intDIndex As Short) As String
        Set(ByVal Value As String)
            ' The setter writes TroughName, but the getter builds its result only from the
            ' diameters and ValveTag.
            _pipeRecords(intDIndex).TroughName = Value
        End Set
        Get
            If Me.isNozzleAndHeaderDiaEqual(intDIndex) <> True Then
                If _pipeRecords(intDIndex).ValveTag = "" _
                                Or _pipeRecords(intDIndex).ValveTag = "Tapered" Then
                    strNozzleFunction = "None"
                Else
                    strNozzleFunction = "None"
                End If
            Else : strNozzleFunction = ""
            End If

            'The function is None instead of Sweep in both cases
            'The function is an empty string if the nozzle and the header are the same size
        End Get
    End Property

    '--------------------------------------------------------------------------------
    ' Transition method from the Nozzle to the Header, can be different from the 
    ' default transition method when the pipe is not Rectangular pipe but Tapered pipe
    '--------------------------------------------------------------------------------
    Public Property strTransitionMethodToHeader(ByVal intDIndex As Short) As String
        Set(ByVal Value As String)
            ' ValveTag is also read by strNozzleFunction, so setting the method here can change
            ' what that property compares against.
            _pipeRecords(intDIndex).ValveTag = Value
        End Set
        Get
            ' When the nozzle and header diameters are equal, the result is "" whatever is stored
            ' in ValveTag.
            If Me.isNozzleAndHeaderDiaEqual(intDIndex) = False Then
                ' An empty tag and "Tapered" both read back as the default, so storing "Tapered"
                ' returns "Sweep" from this getter.
                If _pipeRecords(intDIndex).ValveTag = "" _
                        Or _pipeRecords(intDIndex).ValveTag = "Tapered" Then
                    strTransitionMethodToHeader = Me.DefaultTransitionMethodToHeader
                Else
                    strTransitionMethodToHeader = _pipeRecords(intDIndex).ValveTag
                End If
            Else
                strTransitionMethodToHeader = ""
            End If
        End Get
    End Property

    '--------------------------------------------------------------------------------
    ' Default transition method from the Nozzle to the Header
    '--------------------------------------------------------------------------------
    Public ReadOnly Property DefaultTransitionMethodToHeader() As String
        Get
            DefaultTransitionMethodToHeader = "Sweep"
        End Get
    End Property

    '--------------------------------------------------------------------------------
    ' Transition method from the Header to the TPipe, can be different from the 
    ' default transition method 
    '--------------------------------------------------------------------------------
    Public Property strTransitionMethodToTPipe(ByVal intDIndex As Short) As String
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).FittingTag = Value
        End Set
        Get
            ' Unlike the header transition, there is no equal-diameter check here. A blank or
            ' "Tapered" tag always returns the default.
            If _pipeRecords(intDIndex).FittingTag = "" _
            Or _pipeRecords(intDIndex).FittingTag = "Tapered" Then
                strTransitionMethodToTPipe = Me.DefaultTransitionMethodToTPipe
            Else
                strTransitionMethodToTPipe = _pipeRecords(intDIndex).FittingTag
            End If
        End Get
    End Property

    '--------------------------------------------------------------------------------
    ' Default transition method from the Header to the TPipe
    ' "The UCS contains the two alternative ends.  The main line end completely short
    ' tapers into the pipe that is connected to it.  The branch connection end 
    ' short tapers into the invert of the main line.  The gusset plate of the branch
    '  connection is left out."
    '--------------------------------------------------------------------------------
    Public ReadOnly Property DefaultTransitionMethodToTPipe() As String
        Get
            DefaultTransitionMethodToTPipe = "Sweep"
        End Get
    End Property

    '--------------------------------------------------------------------------------
    ' Name of the gasket supplier
    '--------------------------------------------------------------------------------
    Public Property strGasketSupplier(ByVal intDIndex As Short) As String
        Set(ByVal Value As String)
            ' The gasket supplier is kept in the ReducerTag field of the pipe record.
            _pipeRecords(intDIndex).ReducerTag = Value
        End Set
        Get
            strGasketSupplier = _pipeRecords(intDIndex).ReducerTag
        End Get
    End Property

    '--------------------------------------------------------------------------------
    ' Name of the pipe Above
    '--------------------------------------------------------------------------------
    Public Property strPipeAbove(ByVal intDIndex As Short) As String
        Set(ByVal Value As String)
            ' The pipe above is kept in the SleeveTag field of the pipe record.
            _pipeRecords(intDIndex).SleeveTag = Value
        End Set
        Get
            strPipeAbove = _pipeRecords(intDIndex).SleeveTag
        End Get
    End Property

    '--------------------------------------------------------------------------------
    ' Drawing Units for Critical Dimensions
    '--------------------------------------------------------------------------------
End Class
End Namespace
