' Computes the fitting lengths and cone angles of reducers between header, T-pipe and lateral
' pipes for each index. It also gives a nozzle pipe length and a nozzle-to-lateral diameter ratio.
' Each angle property divides half the inner diameter difference by the matching reducer length
' property. Where the is-reducer check fails, lengths come back as zero and angles as 180 degrees.
Imports AlleRio
Imports QuanoTro
Imports VelteRio
Namespace QualaNex
Partial Public Class FeedPipe

    Public ReadOnly Property HeaderToLateralReducerLgtIn(ByVal intDIndex As Short) As Double
        Get
            ' The length is sized from the larger of the two closest nominal diameters, so the
            ' fitting suits the bigger pipe. The lateral on the header side is read with the
            ' HEADER split index.
            If isHeaderToLateralReducer(intDIndex) Then
                Dim dblClosestNominalDiaIn As Double
                dblClosestNominalDiaIn = HeaderClosestNominalDiaIn(intDIndex)
                If dblClosestNominalDiaIn < LateralClosestNominalDiaIn(intDIndex, HEADER) Then
                    dblClosestNominalDiaIn = LateralClosestNominalDiaIn(intDIndex, HEADER)
                End If
                Return Me.FittingLengthIn(dblClosestNominalDiaIn)
            Else
                ' A zero length means there is no reducer, and the angle properties then return
                ' 180 without dividing by it.
                Return 0
            End If
        End Get
    End Property
    Public ReadOnly Property TPipeToLateralReducerLgtIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' Same larger-diameter rule as the header case, but it uses the lateral at the given
            ' split index.
            If isTPipeToLateralReducer(intDIndex, intSplitIndex) Then
                Dim dblClosestNominalDiaIn As Double
                dblClosestNominalDiaIn = TPipeClosestNominalDiaIn(intDIndex)
                If dblClosestNominalDiaIn < LateralClosestNominalDiaIn(intDIndex, intSplitIndex) Then
                    dblClosestNominalDiaIn = LateralClosestNominalDiaIn(intDIndex, intSplitIndex)
                End If
                Return Me.FittingLengthIn(dblClosestNominalDiaIn)
            Else
                Return 0
            End If
        End Get
    End Property
    Public ReadOnly Property PipeLgtAtNozzleDiaFt(ByVal intDIndex As Short) As Double
        Get
            ' Externally mounted nozzles add no pipe length, and all others add half a foot.
            If isMountExternal(intDIndex) Then
                Return 0
            Else
                Return 0.5
            End If
        End Get
    End Property

    Public ReadOnly Property HeaderToTPipeEnlargementAngle(ByVal intDIndex As Short) As Double
        Get
            If isHeaderToTPipeReducer(intDIndex) Then
                ' The included cone angle in degrees is 2*atan(half the diameter difference /
                ' length). For example, a 2 in difference over a 4 in reducer gives 2*atan(0.25),
                ' about 28.1 degrees.
                Return 2 * Math.Atan(0.5 * ReducerInnerDiaDiffIn(HeaderClosestNominalDiaIn(intDIndex), TPipeClosestNominalDiaIn(intDIndex), _
                    strHeaderSchedule(intDIndex), strTPipeSchedule(intDIndex)) / HeaderToTPipeReducerLgtIn(intDIndex)) * 180 / _unitConverter.Pi
            Else
                ' 180 degrees treats the joint as an abrupt step when no reducer exists.
                Return 180
            End If
        End Get
    End Property


    Public ReadOnly Property HeaderToLateralEnlargementAngle(ByVal intDIndex As Short) As Double
        Get
            If isHeaderToLateralReducer(intDIndex) Then
                Return 2 * Math.Atan(0.5 * ReducerInnerDiaDiffIn(HeaderClosestNominalDiaIn(intDIndex), LateralClosestNominalDiaIn(intDIndex, HEADER), _
                    strHeaderSchedule(intDIndex), strLateralSchedule(intDIndex, HEADER)) / HeaderToLateralReducerLgtIn(intDIndex)) * 180 / _unitConverter.Pi
            Else
                Return 180
            End If
        End Get
    End Property


    Public ReadOnly Property TPipeToLateralEnlargementAngle(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            If isTPipeToLateralReducer(intDIndex, intSplitIndex) Then
                Return 2 * Math.Atan(0.5 * ReducerInnerDiaDiffIn(TPipeClosestNominalDiaIn(intDIndex), LateralClosestNominalDiaIn(intDIndex, intSplitIndex), _
                    strTPipeSchedule(intDIndex), strLateralSchedule(intDIndex, intSplitIndex)) / TPipeToLateralReducerLgtIn(intDIndex, intSplitIndex)) * 180 / _unitConverter.Pi
            Else
                Return 180
            End If
        End Get
    End Property


    Public ReadOnly Property NozzleToLateralBeta(ByVal intDIndex As Short) As Double
        Get
            ' For positive diameters the ratio is smaller over larger, so it lies in 0 to 1 and
            ' equal diameters give 1. A lateral diameter of zero or less returns 0.
            If LateralDiaIn(intDIndex, HEADER) > 0 Then
                If NozzleDiaIn(intDIndex) < LateralDiaIn(intDIndex, HEADER) Then
                    Return NozzleDiaIn(intDIndex) / LateralDiaIn(intDIndex, HEADER)
                Else
                    Return LateralDiaIn(intDIndex, HEADER) / NozzleDiaIn(intDIndex)
                End If
            Else
                Return 0
            End If
        End Get
    End Property

End Class
End Namespace
