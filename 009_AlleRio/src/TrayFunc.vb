Option Strict Off
Option Explicit On

''' <summary>
''' Shared geometry, solver and correlation routines for the tray, mist-eliminator and gas
''' calculators. It holds no state; callers create one with New and call through it. Lengths
''' follow the caller: any consistent unit for the geometry, and the unit named in a member's name
''' elsewhere (In = inches, M = meters).
''' </summary>
Public Class TrayFunc

    ''' <summary>Calls a solver allows before it reports that its step count ran out.</summary>
    Private Const intMaxIterations As Short = 100

    Public Sub New()
    End Sub

#Region " Constants "

    ''' <summary>Standard gravity, m/s2.</summary>
    Public ReadOnly Property GSI() As Double
        Get
            Return 9.80665
        End Get
    End Property

    ''' <summary>Gravitational constant of US units, lbm ft/(lbf s2).</summary>
    Public ReadOnly Property Gc() As Double
        Get
            Return 32.174
        End Get
    End Property

#End Region

#Region " Circle and segment geometry "

    ''' <summary>Area of a circle from its diameter.</summary>
    Public Function CircleAreaCalc(ByVal dblDia As Double) As Double
        Return Math.PI * dblDia * dblDia / 4
    End Function

    ''' <summary>Diameter of a circle from its area; the inverse of CircleAreaCalc.</summary>
    Public Function CircleDiaCalc(ByVal dblArea As Double) As Double
        Return Math.Sqrt(4 * dblArea / Math.PI)
    End Function

    ''' <summary>
    ''' Tower area inside the wall distance: the circle of diameter D - 2 * wall distance.
    ''' </summary>
    Public Function TowerAreaCalc(ByVal dblDia As Double, ByVal dblWallDist As Double) As Double
        Return CircleAreaCalc(dblDia - 2 * dblWallDist)
    End Function

    ''' <summary>
    ''' Tower diameter from its area, as the round tower of that area. The area type is not used.
    ''' </summary>
    Public Function TwrDiaCalc(ByVal intAreaType As Short, ByVal dblArea As Double) As Double
        Return CircleDiaCalc(dblArea)
    End Function

    ''' <summary>
    ''' Area of the circular segment whose chord lies dblWdt from the tower wall. The wall distance
    ''' shrinks the circle to D - 2 * wall distance and is taken off the width; a width at or below
    ''' the wall distance gives 0, and one reaching the far side gives the whole shrunk circle.
    ''' </summary>
    Public Function SgmAreaCalc(ByVal dblDia As Double, ByVal dblWdt As Double, ByVal dblWallDist As Double) As Double
        Dim dblD As Double = dblDia - 2 * dblWallDist
        If dblD <= 0 Then Return 0
        Dim dblAngle As Double = SegmentAngle(dblD, dblWdt - dblWallDist)
        Return dblD * dblD / 8 * (dblAngle - Math.Sin(dblAngle))
    End Function

    ''' <summary>Segment area of the full circle (no wall distance).</summary>
    Public Function SgmAreaCalcFull(ByVal dblDia As Double, ByVal dblWdt As Double) As Double
        Return SgmAreaCalc(dblDia, dblWdt, 0)
    End Function

    ''' <summary>Chord length of the segment of SgmAreaCalc.</summary>
    Public Function SgmLgtCalc(ByVal dblDia As Double, ByVal dblWdt As Double, ByVal dblWallDist As Double) As Double
        Dim dblD As Double = dblDia - 2 * dblWallDist
        If dblD <= 0 Then Return 0
        Dim dblH As Double = Math.Min(Math.Max(dblWdt - dblWallDist, 0), dblD)
        Return 2 * Math.Sqrt(dblH * (dblD - dblH))
    End Function

    ''' <summary>Arc length of the segment of SgmAreaCalc.</summary>
    Public Function ArcLgtCalc(ByVal dblDia As Double, ByVal dblWdt As Double, ByVal dblWallDist As Double) As Double
        Dim dblD As Double = dblDia - 2 * dblWallDist
        If dblD <= 0 Then Return 0
        Return dblD / 2 * SegmentAngle(dblD, dblWdt - dblWallDist)
    End Function

    ''' <summary>
    ''' Width of the smaller segment of a circle of diameter dblDia cut by a chord of the given
    ''' length; a chord of a diameter or more gives half the diameter.
    ''' </summary>
    Public Function SgmWdtCalc(ByVal dblDia As Double, ByVal dblChordLgt As Double) As Double
        If dblChordLgt >= dblDia Then Return dblDia / 2
        Return (dblDia - Math.Sqrt(dblDia * dblDia - dblChordLgt * dblChordLgt)) / 2
    End Function

    ''' <summary>
    ''' Width from the wall of the segment of SgmAreaCalc that has the given area (bisection).
    ''' </summary>
    Public Function SgmWdtCalcFromArea(ByVal dblArea As Double, ByVal dblDia As Double, ByVal dblWallDist As Double) As Double
        Dim dblLow As Double = dblWallDist
        Dim dblHigh As Double = dblDia - dblWallDist
        For intPass As Short = 1 To 60
            Dim dblMid As Double = (dblLow + dblHigh) / 2
            If SgmAreaCalc(dblDia, dblMid, dblWallDist) < dblArea Then dblLow = dblMid Else dblHigh = dblMid
        Next
        Return (dblLow + dblHigh) / 2
    End Function

    ''' <summary>Length of a chord of radius dblRadius that spans twice dblHalfAngle (radians).</summary>
    Public Function ChordLgt(ByVal dblRadius As Double, ByVal dblHalfAngle As Double) As Double
        Return 2 * dblRadius * Math.Sin(dblHalfAngle)
    End Function

    ''' <summary>
    ''' A round downcomer drawn as intChords chords over a half circle: the radius to the chord
    ''' corners from the radius to the chord middles (the flat width).
    ''' </summary>
    Public Function WidthToPoints(ByVal dblFlatWdt As Double, ByVal intChords As Short) As Double
        If intChords <= 0 Then Return dblFlatWdt
        Return dblFlatWdt / Math.Cos(Math.PI / (2 * intChords))
    End Function

    ''' <summary>
    ''' A side downcomer whose inner edge is intChords chords over a half circle, with its wall at
    ''' radius dblCrestDist: the width from the wall to the chord corners from the flat width.
    ''' </summary>
    Public Function SideWidthToPoints(ByVal dblFlatWdt As Double, ByVal dblCrestDist As Double, ByVal intChords As Short) As Double
        If intChords <= 0 Then Return dblFlatWdt
        Return dblCrestDist - (dblCrestDist - dblFlatWdt) / Math.Cos(Math.PI / (2 * intChords))
    End Function

    ''' <summary>Angle (radians) a segment of height dblH subtends in a circle of diameter dblD.</summary>
    Private Function SegmentAngle(ByVal dblD As Double, ByVal dblH As Double) As Double
        dblH = Math.Min(Math.Max(dblH, 0), dblD)
        Return 2 * Math.Acos(1 - 2 * dblH / dblD)
    End Function

#End Region

#Region " Solvers "

    ''' <summary>
    ''' One step of a bounded secant search, driven by the caller's loop: the caller evaluates
    ''' dblF at dblX and calls again until the result is above 1.
    ''' A counter of 1 or less starts a search: dblX moves by dblStep. Later calls take the secant
    ''' through the previous point (dblXPrev, dblFPrev), kept by this routine. A new x beyond
    ''' dblXMin/dblXMax is set on the bound (bounds apply when dblXMax > dblXMin).
    ''' Returns 2 when |dblF| is within dblTol (x is left as it is), 0 when x was moved, -1 when x
    ''' already sits on a bound and the secant points beyond it (the root lies outside the bounds),
    ''' and -2 when the counter has reached its limit.
    ''' </summary>
    Public Function Iterate(ByRef dblX As Double, ByVal dblF As Double, ByRef dblStep As Double, ByVal dblTol As Double,
                            ByVal dblXMin As Double, ByVal dblXMax As Double, ByRef intIter As Short,
                            ByRef dblXPrev As Double, ByRef dblFPrev As Double) As Short
        Dim dblXNew As Double
        Dim isBeyond As Boolean
        If Math.Abs(dblF) <= dblTol Then Return 2
        If intIter >= intMaxIterations Then Return -2
        If dblStep = 0 Then dblStep = 0.01 * Math.Max(Math.Abs(dblX), 1)
        If intIter <= 1 Then
            intIter = 1
            dblXNew = Probe(dblX, dblStep, dblXMin, dblXMax)
        ElseIf dblF = dblFPrev Or dblX = dblXPrev Then
            dblXNew = Probe(dblX, dblStep, dblXMin, dblXMax)
        Else
            dblXNew = Bounded(dblX, dblX - dblF * (dblX - dblXPrev) / (dblF - dblFPrev), dblXMin, dblXMax, isBeyond)
            If isBeyond Then Return -1
        End If
        dblXPrev = dblX
        dblFPrev = dblF
        dblStep = dblXNew - dblX
        dblX = dblXNew
        intIter = CShort(intIter + 1)
        Return 0
    End Function

    ''' <summary>
    ''' Two-variable form of Iterate: drives dblF1 and dblF2 to within dblTol by moving dblX1 and
    ''' dblX2. It changes one guess at a time: every third call starts at a base point, the next
    ''' moves x1 by its step, the next moves x2 by its step; the call after that takes the Newton
    ''' step from the base through the slopes so found. The work variables keep the base point and
    ''' the x1 slopes. Same status values and bounds as Iterate.
    ''' </summary>
    Public Function Iterate2(ByRef dblX1 As Double, ByRef dblX2 As Double, ByVal dblF1 As Double, ByVal dblF2 As Double,
                             ByRef dblStep1 As Double, ByRef dblStep2 As Double, ByVal dblTol As Double,
                             ByVal dblX1Min As Double, ByVal dblX2Min As Double, ByVal dblX1Max As Double, ByVal dblX2Max As Double,
                             ByRef intState As Short, ByRef dblX1Base As Double, ByRef dblX2Base As Double,
                             ByRef dblF1Base As Double, ByRef dblF2Base As Double,
                             ByRef dblDF1DX1 As Double, ByRef dblDF2DX1 As Double) As Short
        Dim dblDF1DX2, dblDF2DX2, dblDet, dblD1, dblD2 As Double
        Dim isBeyond1, isBeyond2 As Boolean
        If Math.Abs(dblF1) <= dblTol And Math.Abs(dblF2) <= dblTol Then Return 2
        If intState >= intMaxIterations Then Return -2
        If intState < 1 Then intState = 1
        If dblStep1 = 0 Then dblStep1 = 0.01 * Math.Max(Math.Abs(dblX1), 1)
        If dblStep2 = 0 Then dblStep2 = 0.01 * Math.Max(Math.Abs(dblX2), 1)
        Select Case (intState - 1) Mod 3
            Case 0
                dblX1Base = dblX1
                dblX2Base = dblX2
                dblF1Base = dblF1
                dblF2Base = dblF2
                dblX1 = Probe(dblX1, dblStep1, dblX1Min, dblX1Max)
            Case 1
                dblDF1DX1 = (dblF1 - dblF1Base) / (dblX1 - dblX1Base)
                dblDF2DX1 = (dblF2 - dblF2Base) / (dblX1 - dblX1Base)
                dblX1 = dblX1Base
                dblX2 = Probe(dblX2, dblStep2, dblX2Min, dblX2Max)
            Case 2
                dblDF1DX2 = (dblF1 - dblF1Base) / (dblX2 - dblX2Base)
                dblDF2DX2 = (dblF2 - dblF2Base) / (dblX2 - dblX2Base)
                dblDet = dblDF1DX1 * dblDF2DX2 - dblDF1DX2 * dblDF2DX1
                If dblDet = 0 Then Return -1
                dblD1 = (dblF2Base * dblDF1DX2 - dblF1Base * dblDF2DX2) / dblDet
                dblD2 = (dblF1Base * dblDF2DX1 - dblF2Base * dblDF1DX1) / dblDet
                dblX1 = Bounded(dblX1Base, dblX1Base + dblD1, dblX1Min, dblX1Max, isBeyond1)
                dblX2 = Bounded(dblX2Base, dblX2Base + dblD2, dblX2Min, dblX2Max, isBeyond2)
                If isBeyond1 And isBeyond2 Then Return -1
                ' Finer probes once the steps to the root are smaller than the probes.
                If dblD1 <> 0 And Math.Abs(dblD1) < Math.Abs(dblStep1) Then dblStep1 = dblD1
                If dblD2 <> 0 And Math.Abs(dblD2) < Math.Abs(dblStep2) Then dblStep2 = dblD2
        End Select
        intState = CShort(intState + 1)
        Return 0
    End Function

    ''' <summary>x moved by the step, or against it when that would leave the bounds.</summary>
    Private Function Probe(ByVal dblX As Double, ByVal dblStep As Double, ByVal dblMin As Double, ByVal dblMax As Double) As Double
        Dim isBeyond As Boolean
        If dblMax > dblMin And (dblX + dblStep > dblMax Or dblX + dblStep < dblMin) Then dblStep = -dblStep
        Return Bounded(dblX, dblX + dblStep, dblMin, dblMax, isBeyond)
    End Function

    ''' <summary>
    ''' dblTo set on the bound it passes; isBeyond is True when dblFrom already sits on that bound.
    ''' </summary>
    Private Function Bounded(ByVal dblFrom As Double, ByVal dblTo As Double, ByVal dblMin As Double, ByVal dblMax As Double,
                             ByRef isBeyond As Boolean) As Double
        isBeyond = False
        If dblMax <= dblMin Then Return dblTo
        If dblTo > dblMax Then
            isBeyond = dblFrom >= dblMax
            Return dblMax
        End If
        If dblTo < dblMin Then
            isBeyond = dblFrom <= dblMin
            Return dblMin
        End If
        Return dblTo
    End Function

    ''' <summary>
    ''' Least-squares fit of intTerms coefficients to intPoints points. T holds the terms column by
    ''' column: T(j * intPoints + i) is term j at point i; T1(i) is the value at point i. The
    ''' coefficients go into Y(0 To intTerms - 1), solved from the normal equations.
    ''' </summary>
    Public Sub Lisre(ByRef Y() As Double, ByVal T() As Double, ByVal T1() As Double, ByVal intTerms As Short, ByVal intPoints As Short)
        Dim A(intTerms - 1, intTerms) As Double
        Dim j, k, i, intPivot As Integer
        Dim dblFactor, dblSwap As Double
        For j = 0 To intTerms - 1
            For i = 0 To intPoints - 1
                For k = 0 To intTerms - 1
                    A(j, k) += T(j * intPoints + i) * T(k * intPoints + i)
                Next
                A(j, intTerms) += T(j * intPoints + i) * T1(i)
            Next
        Next
        ' Gaussian elimination with partial pivoting, then back substitution.
        For j = 0 To intTerms - 1
            intPivot = j
            For i = j + 1 To intTerms - 1
                If Math.Abs(A(i, j)) > Math.Abs(A(intPivot, j)) Then intPivot = i
            Next
            For k = 0 To intTerms
                dblSwap = A(j, k) : A(j, k) = A(intPivot, k) : A(intPivot, k) = dblSwap
            Next
            If A(j, j) = 0 Then Continue For
            For i = j + 1 To intTerms - 1
                dblFactor = A(i, j) / A(j, j)
                For k = j To intTerms
                    A(i, k) -= dblFactor * A(j, k)
                Next
            Next
        Next
        For j = intTerms - 1 To 0 Step -1
            dblFactor = A(j, intTerms)
            For k = j + 1 To intTerms - 1
                dblFactor -= A(j, k) * Y(k)
            Next
            Y(j) = If(A(j, j) = 0, 0, dblFactor / A(j, j))
        Next
    End Sub

#End Region

#Region " Tray correlations "

    ''' <summary>
    ''' Sheet thickness in inches for a gauge number 1 to 30 (US Standard Gauge); 0 for any other.
    ''' </summary>
    Public Function UniThkIn(ByVal intGauge As Short) As Double
        Dim dblThk() As Double = {0.28125, 0.265625, 0.25, 0.234375, 0.21875, 0.203125, 0.1875, 0.171875, 0.15625, 0.140625,
                                  0.125, 0.109375, 0.09375, 0.078125, 0.0703125, 0.0625, 0.05625, 0.05, 0.04375, 0.0375,
                                  0.034375, 0.03125, 0.028125, 0.025, 0.021875, 0.01875, 0.0171875, 0.015625, 0.0140625, 0.0125}
        If intGauge < 1 Or intGauge > 30 Then Return 0
        Return dblThk(intGauge - 1)
    End Function

    ''' <summary>
    ''' Height in inches of the liquid crest over a weir of intNotches V-notches (sawtooth: above the
    ''' notch height the opening keeps the notch's top width), sharing dblLiqRateGpm equally.
    ''' Each notch passes (8/15) Cd sqrt(2g) tan(angle/2) h^2.5 with Cd 0.58.
    ''' </summary>
    Public Function HtOverNotchedWeirIn(ByVal dblLiqRateGpm As Double, ByVal dblNotches As Double, ByVal dblAngleDeg As Double,
                                        ByVal dblNotchHtIn As Double) As Double
        If dblLiqRateGpm <= 0 Or dblNotches <= 0 Then Return 0
        ' gpm through one notch per in^2.5 of head: cfs per ft^2.5 times 448.83 gpm/cfs over 12^2.5.
        Dim dblK As Double = 8 / 15 * 0.58 * Math.Sqrt(2 * Gc) * Math.Tan(dblAngleDeg * Math.PI / 360) * 448.83 / 12 ^ 2.5
        Dim dblQ As Double = dblLiqRateGpm / dblNotches
        Dim dblLow As Double = (dblQ / dblK) ^ 0.4
        If dblNotchHtIn <= 0 Or dblLow <= dblNotchHtIn Then Return dblLow
        Dim dblHigh As Double = 2 * dblLow
        While NotchFlow(dblK, dblHigh, dblNotchHtIn) < dblQ
            dblHigh *= 2
        End While
        For intPass As Short = 1 To 60
            Dim dblMid As Double = (dblLow + dblHigh) / 2
            If NotchFlow(dblK, dblMid, dblNotchHtIn) < dblQ Then dblLow = dblMid Else dblHigh = dblMid
        Next
        Return (dblLow + dblHigh) / 2
    End Function

    Private Function NotchFlow(ByVal dblK As Double, ByVal dblHt As Double, ByVal dblNotchHt As Double) As Double
        Return dblK * (dblHt ^ 2.5 - Math.Max(dblHt - dblNotchHt, 0) ^ 2.5)
    End Function

    ''' <summary>
    ''' Colwell clear liquid height on a sieve tray, m, solved by repeated substitution:
    ''' froth density phi = 1 / (1 + 12.6 Fr'^0.4 (open fraction)^-0.25), Fr' = us^2 / (g hL) *
    ''' dblVapDensFact (= rhoV / (rhoL - rhoV)); hL = phi (hw + crest), the froth crest by Francis,
    ''' crest = (1.5 q / (Cd phi sqrt(2g)))^(2/3). Method 3 uses Colwell's Cd = 0.61 + 0.08 crest/hw
    ''' (1.06 (1 + hw/crest)^1.5 above crest/hw 8.135); other methods the constant 0.61.
    ''' dblVapVelMS is the superficial vapour velocity, m/s; dblLiqLoadM2S the liquid per weir
    ''' length, m3/s per m; dblFrothDens returns phi.
    ''' </summary>
    Public Function CalcLiqHtColwellM(ByVal dblVapDensFact As Double, ByVal dblOpenFrac As Double, ByVal dblWeirHtM As Double,
                                      ByVal dblVapVelMS As Double, ByVal dblLiqLoadM2S As Double, ByRef dblFrothDens As Double,
                                      ByVal intMethod As Short) As Double
        Dim dblLiqHtM As Double = dblWeirHtM + 0.01
        Dim dblCd As Double = 0.61
        Dim dblFroude, dblCrestM, dblNew As Double
        For intPass As Short = 1 To 200
            dblFroude = dblVapVelMS * dblVapVelMS / (GSI * dblLiqHtM) * dblVapDensFact
            dblFrothDens = 1 / (1 + 12.6 * dblFroude ^ 0.4 * dblOpenFrac ^ -0.25)
            dblCrestM = (1.5 * dblLiqLoadM2S / (dblCd * dblFrothDens * Math.Sqrt(2 * GSI))) ^ (2 / 3)
            If intMethod = 3 And dblWeirHtM > 0 Then
                If dblCrestM / dblWeirHtM <= 8.135 Then
                    dblCd = 0.61 + 0.08 * dblCrestM / dblWeirHtM
                Else
                    dblCd = 1.06 * (1 + dblWeirHtM / dblCrestM) ^ 1.5
                End If
            End If
            dblNew = dblFrothDens * (dblWeirHtM + dblCrestM)
            If Not (dblNew > 0) Then Return 0
            If Math.Abs(dblNew - dblLiqHtM) < 0.000000001 Then Return dblNew
            dblLiqHtM = dblNew
        Next
        Return dblLiqHtM
    End Function

    ''' <summary>
    ''' Per cent of the system limit (ultimate capacity), in the Stupin form: C-factor on the tower
    ''' area over CSL = 0.445 (1 - F) (sigma / (rhoL - rhoV))^0.25 - 1.4 LS, F = 1 / (1 + 1.4
    ''' ((rhoL - rhoV) / rhoV)^0.5), LS the liquid superficial velocity. lb/ft3, dyn/cm, ft3/s, ft2.
    ''' </summary>
    Public Function PctSystemLimitFRITR125(ByVal dblLiqDens As Double, ByVal dblVapDens As Double, ByVal dblSurfTen As Double,
                                           ByVal dblVapCFS As Double, ByVal dblLiqCFS As Double, ByVal dblTwrAreaFt2 As Double) As Double
        Return PctSystemLimit(dblLiqDens, dblVapDens, dblSurfTen, dblVapCFS, dblLiqCFS, dblTwrAreaFt2, False)
    End Function

    ''' <summary>
    ''' As PctSystemLimitFRITR125 in the later Stupin-Kister form, where CSL is also capped at
    ''' 0.356 (1 - F) (sigma / (rhoL - rhoV))^0.25.
    ''' </summary>
    Public Function PctSystemLimitFRITR136(ByVal dblLiqDens As Double, ByVal dblVapDens As Double, ByVal dblSurfTen As Double,
                                           ByVal dblVapCFS As Double, ByVal dblLiqCFS As Double, ByVal dblTwrAreaFt2 As Double) As Double
        Return PctSystemLimit(dblLiqDens, dblVapDens, dblSurfTen, dblVapCFS, dblLiqCFS, dblTwrAreaFt2, True)
    End Function

    Private Function PctSystemLimit(ByVal dblLiqDens As Double, ByVal dblVapDens As Double, ByVal dblSurfTen As Double,
                                    ByVal dblVapCFS As Double, ByVal dblLiqCFS As Double, ByVal dblTwrAreaFt2 As Double,
                                    ByVal isCapped As Boolean) As Double
        Dim dblDensDiff As Double = dblLiqDens - dblVapDens
        Dim dblF As Double = 1 / (1 + 1.4 * Math.Sqrt(dblDensDiff / dblVapDens))
        Dim dblBase As Double = (1 - dblF) * (dblSurfTen / dblDensDiff) ^ 0.25
        Dim dblLimit As Double = 0.445 * dblBase - 1.4 * dblLiqCFS / dblTwrAreaFt2
        If isCapped Then dblLimit = Math.Min(dblLimit, 0.356 * dblBase)
        Return 100 * dblVapCFS / dblTwrAreaFt2 * Math.Sqrt(dblVapDens / dblDensDiff) / dblLimit
    End Function

    ''' <summary>
    ''' Equivalent diameter, in, of an open valve: the circle whose area equals the curtain area
    ''' pi * valve dia * lift, but no more than the hole. The valve type is not used.
    ''' </summary>
    Public Function EqValveDiaCalc(ByVal dblLiftIn As Double, ByVal intValveType As Short, ByVal dblHoleDiaIn As Double,
                                   ByVal dblValveDiaIn As Double) As Double
        Return Math.Min(dblHoleDiaIn, 2 * Math.Sqrt(dblValveDiaIn * dblLiftIn))
    End Function

    ''' <summary>
    ''' Clear liquid height on a valve tray, in: weir height plus the Francis crest of
    ''' dblLoadGpmFtWeir (gpm per ft of weir, q = 3.33 h^1.5), which returns in dblCrestIn.
    ''' dblFOpen returns the F-factor through the open fraction dblFracOpen of dblAreaFt2, and
    ''' isWeeping is set when the vapour's velocity head through that opening (in of liquid) is
    ''' below the clear liquid height. Valve type and mode are not used.
    ''' </summary>
    Public Function HLKER(ByVal intValveType As Short, ByVal dblLiqDens As Double, ByVal dblVapDens As Double, ByVal dblVapCFS As Double,
                          ByVal dblLoadGpmFtWeir As Double, ByVal dblAreaFt2 As Double, ByVal dblFracOpen As Double, ByVal dblWeirHtIn As Double,
                          ByRef dblFOpen As Double, ByRef dblCrestIn As Double, ByRef isWeeping As Boolean, ByVal intMode As Short) As Double
        Dim dblVelFtS As Double = dblVapCFS / (dblFracOpen * dblAreaFt2)
        dblFOpen = dblVelFtS * Math.Sqrt(dblVapDens)
        dblCrestIn = 12 * (Math.Max(dblLoadGpmFtWeir, 0) / 448.83 / 3.33) ^ (2 / 3)
        isWeeping = 12 * dblVelFtS * dblVelFtS * dblVapDens / (2 * Gc * dblLiqDens) < dblWeirHtIn + dblCrestIn
        Return dblWeirHtIn + dblCrestIn
    End Function

#End Region

#Region " Kittel trays (no table in the files: neutral constants) "

    ''' <summary>
    ''' Row of the Kittel constant table for a tray type, section, spacing and open area. No table
    ''' stands in the files, so the row is the tray type.
    ''' </summary>
    Public Function intKittelIndex(ByVal intKittelType As Short, ByVal isSection As Boolean, ByVal dblSpacingIn As Double,
                                   ByVal dblPctOpenArea As Double) As Short
        Return intKittelType
    End Function

    ''' <summary>
    ''' Kittel constants of a row: the flood-factor set (Fc = c1 / (1 + c2 L + c3 / L)), the
    ''' minimum clear-liquid heights c4 to c6, and the dry and wet pressure-drop coefficients c7 and
    ''' c8. With no table, every row gives the neutral set c1 = c7 = c8 = 1, the rest 0.
    ''' </summary>
    Public Sub GetKittelConstants(ByVal intIndex As Short, ByRef dblC1 As Double, ByRef dblC2 As Double, ByRef dblC3 As Double,
                                  ByRef dblC4 As Double, ByRef dblC5 As Double, ByRef dblC6 As Double, ByRef dblC7 As Double,
                                  ByRef dblC8 As Double)
        dblC2 = 0 : dblC3 = 0 : dblC4 = 0 : dblC5 = 0 : dblC6 = 0
        dblC1 = 1 : dblC7 = 1 : dblC8 = 1
    End Sub

    ''' <summary>Reference tray spacing of a Kittel type, in: the standard 24 in.</summary>
    Public Function BasicSpacingIn(ByVal intKittelType As Short) As Double
        Return 24
    End Function

    ''' <summary>Reference open area of a Kittel type, %: 10.</summary>
    Public Function BasicPctOpenArea(ByVal intKittelType As Short) As Double
        Return 10
    End Function

#End Region

#Region " Mist eliminators "

    ''' <summary>
    ''' True for the FGD vane devices that take a washing option: the category 5 devices of
    ''' frmGlobalMenus.intChevDeviceID, IDs 80 to 87.
    ''' </summary>
    Public Function isWashingOptionStyle(ByVal intDeviceID As Short) As Boolean
        Return intDeviceID >= 80 And intDeviceID <= 87
    End Function

    ''' <summary>
    ''' Mesh zones of a device: 2 for device 1 and 3 for device 2 (the plain IDs that MeshPad's
    ''' device setter splits into two and three zones), 1 for every other device.
    ''' </summary>
    Public Function intNumberOfZones(ByVal intDeviceID As Short) As Short
        Select Case intDeviceID
            Case 1
                Return 2
            Case 2
                Return 3
            Case Else
                Return 1
        End Select
    End Function

    ''' <summary>
    ''' Flood-correlation factors of a vane device: dblFB and dblFA are its load coefficient and
    ''' exponent (dblCoefD, dblCoefE), dblFHA its fluid factor: (sigma (rhoL - rhoV))^0.25 in the
    ''' surface-tension model, (rhoL - rhoV)^0.5 (Souders-Brown) otherwise.
    ''' </summary>
    Public Sub B6B7New(ByVal dblCoefD As Double, ByVal dblCoefE As Double, ByVal dblLiqDens As Double, ByVal dblVapDens As Double,
                       ByVal dblSurfTen As Double, ByRef dblFHA As Double, ByRef dblFA As Double, ByRef dblFB As Double,
                       ByVal isSigmaModel As Boolean)
        If isSigmaModel Then
            dblFHA = (dblSurfTen * (dblLiqDens - dblVapDens)) ^ 0.25
        Else
            dblFHA = Math.Sqrt(dblLiqDens - dblVapDens)
        End If
        dblFA = dblCoefE
        dblFB = dblCoefD
    End Sub

    ''' <summary>
    ''' Critical F-factor from the B6B7New factors: dblFactor * dblFB * dblFHA * load ^ dblFA.
    ''' </summary>
    Public Function FSCritCalc(ByVal dblFB As Double, ByVal dblLiqLoad As Double, ByVal dblFHA As Double, ByVal dblFA As Double,
                               ByVal dblFactor As Double) As Double
        Return dblFactor * dblFB * dblFHA * dblLiqLoad ^ dblFA
    End Function

#End Region

End Class
