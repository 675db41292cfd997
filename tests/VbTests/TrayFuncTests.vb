Imports AlleRio

Public Class TrayFuncTests

    Private ReadOnly tf As New TrayFunc()

#Region " Geometry "

    <Fact>
    Public Sub CircleAndSegmentGeometryAgree()
        Dim D As Double = 2.0, wd As Double = 0.05
        Assert.Equal(1.3, tf.CircleDiaCalc(tf.CircleAreaCalc(1.3)), 9)
        ' Limits: width 0, half, full diameter.
        Assert.Equal(0.0, tf.SgmAreaCalc(D, 0, 0), 9)
        Assert.Equal(tf.CircleAreaCalc(D) / 2, tf.SgmAreaCalc(D, D / 2, 0), 9)
        Assert.Equal(tf.CircleAreaCalc(D), tf.SgmAreaCalc(D, D, 0), 9)
        Assert.Equal(D, tf.SgmLgtCalc(D, D / 2, 0), 9)
        Assert.Equal(0.0, tf.SgmLgtCalc(D, D, 0), 9)
        Assert.Equal(Math.PI * D, tf.ArcLgtCalc(D, D, 0), 9)
        ' Width back from chord and from area.
        Assert.Equal(0.3, tf.SgmWdtCalc(D, tf.SgmLgtCalc(D, 0.3, 0)), 9)
        Assert.Equal(0.3, tf.SgmWdtCalcFromArea(tf.SgmAreaCalc(D, 0.3, wd), D, wd), 6)
        ' A wall distance shrinks the circle: nothing up to it, the tower area at the far side.
        Assert.Equal(0.0, tf.SgmAreaCalc(D, wd, wd), 9)
        Assert.Equal(tf.CircleAreaCalc(D - 2 * wd), tf.TowerAreaCalc(D, wd), 9)
        Assert.Equal(tf.TowerAreaCalc(D, wd), tf.SgmAreaCalc(D, D - wd, wd), 9)
        ' 016's centre strip: tower area less two side segments is the strip of width s.
        Dim s As Double = 0.4
        Dim strip As Double = tf.TowerAreaCalc(D, wd) - 2 * tf.SgmAreaCalc(D, (D - s) / 2, wd)
        Assert.InRange(strip, s * tf.SgmLgtCalc(D, (D - s) / 2, wd), s * (D - 2 * wd))
    End Sub

    <Fact>
    Public Sub ChordsApproachTheArcAndPointWidths()
        ' 004 Downcomer: n chords on a half circle of radius r tend to pi * r.
        Assert.Equal(Math.PI * 1.8, 200 * tf.ChordLgt(1.8, 0.5 * Math.PI / 200), 3)
        Assert.Equal(2 * 1.8 * Math.Sin(Math.PI / 8), tf.ChordLgt(1.8, Math.PI / 8), 9)
        ' Corner radius of 2 chords over a half circle with flat width 1: 1 / cos 45.
        Assert.Equal(Math.Sqrt(2), tf.WidthToPoints(1, 2), 9)
        Assert.Equal(0.5, tf.WidthToPoints(0.5, 0), 9)
        Assert.Equal(2 - 1.5 * Math.Sqrt(2), tf.SideWidthToPoints(0.5, 2, 2), 9)
    End Sub

#End Region

#Region " Iterate "

    <Fact>
    Public Sub IterateConvergesInACallerLoop()
        ' The loop of 001 BoilingTemp: evaluate, hand x and f over, stop on a result above 1.
        Dim x As Double = 1, stp As Double = 0.1, w1, w2 As Double
        Dim iter As Short = 1
        Dim status As Short = 0
        For pass As Integer = 1 To 50
            status = tf.Iterate(x, x * x - 2, stp, 0.0000000001, 0, 5, iter, w1, w2)
            If status > 1 Then Exit For
        Next
        Assert.Equal(2, CInt(status))
        Assert.Equal(Math.Sqrt(2), x, 9)
        ' Two variables, one guess changed at a time (017 Iterate2).
        Dim x1 As Double = 0.5, x2 As Double = 0.5, s1 As Double = 0.1, s2 As Double = 0.1
        Dim st As Short = 1
        Dim a, b, c, d, e, f As Double
        status = 0
        For pass As Integer = 1 To 60
            status = tf.Iterate2(x1, x2, x1 * x1 + x2 - 5, x1 - x2 - 1, s1, s2, 0.000000001, 0, 0, 10, 10, st, a, b, c, d, e, f)
            If status > 1 Then Exit For
        Next
        Assert.Equal(2, CInt(status))
        Assert.Equal(2.0, x1, 6)
        Assert.Equal(1.0, x2, 6)
    End Sub

    <Fact>
    Public Sub IterateReportsFailure()
        ' Root at 10 beyond the upper bound 5: x stops on the bound and the status says so.
        Dim x As Double = 1, stp As Double = 0.5, w1, w2 As Double
        Dim iter As Short = 0
        Dim status As Short = 0
        For pass As Integer = 1 To 20
            status = tf.Iterate(x, x - 10, stp, 0.000001, 0, 5, iter, w1, w2)
            If status <> 0 Then Exit For
        Next
        Assert.Equal(-1, CInt(status))
        Assert.Equal(5.0, x)
        ' No root at all: the step count runs out.
        x = 1 : stp = 0.5 : iter = 1
        For pass As Integer = 1 To 500
            status = tf.Iterate(x, 1, stp, 0.000001, 0, 0, iter, w1, w2)
            If status <> 0 Then Exit For
        Next
        Assert.Equal(-2, CInt(status))
    End Sub

#End Region

#Region " Lisre "

    <Fact>
    Public Sub LisreFitsThePlaneBack()
        ' 001 NaturalGasDensityKgM3 layout: ones, temperatures, pressures, four points each.
        Dim Y(10) As Double, T(20) As Double, T1(20) As Double
        Dim temps() As Double = {300, 350, 300, 350}
        Dim press() As Double = {20, 20, 40, 40}
        For i As Integer = 0 To 3
            T(i) = 1
            T(4 + i) = temps(i)
            T(8 + i) = press(i)
            T1(i) = 2 + 0.03 * temps(i) - 0.5 * press(i)
        Next
        tf.Lisre(Y, T, T1, 3, 4)
        Assert.Equal(2.0, Y(0), 6)
        Assert.Equal(0.03, Y(1), 9)
        Assert.Equal(-0.5, Y(2), 9)
    End Sub

#End Region

#Region " Correlations in the callers' units "

    <Fact>
    Public Sub WeirCrestsAndClearLiquid()
        ' A 90 degree V-notch passes about 2.48 cfs (1113 gpm) at 12 in of head.
        Assert.Equal(12.0, tf.HtOverNotchedWeirIn(3 * 1113, 3, 90, 20), 1)
        ' Above a 6 in notch the opening stops widening, so the same flow needs a higher head.
        Assert.InRange(tf.HtOverNotchedWeirIn(3 * 1113, 3, 90, 6), 12.5, 20.0)
        ' Francis crest on a valve tray: 0.0918 in per (gpm/ft)^(2/3) over a 2 in weir.
        Dim fOpen, crest As Double, weeps As Boolean
        Dim hl As Double = tf.HLKER(1, 40, 0.5, 10, 27, 20, 0.1, 2, fOpen, crest, weeps, 0)
        Assert.Equal(2 + 0.0918 * 9, hl, 2)
        Assert.Equal(5 * Math.Sqrt(0.5), fOpen, 9)
        ' Colwell, m: no vapour gives froth density 1 and weir height plus the Francis crest.
        Dim phi As Double
        Assert.Equal(0.05675, tf.CalcLiqHtColwellM(0.02, 0.1, 0.05, 0, 0.001, phi, 0), 4)
        Assert.Equal(1.0, phi, 9)
        ' With vapour the height and froth density satisfy Colwell's froth density equation.
        hl = tf.CalcLiqHtColwellM(0.02, 0.1, 0.05, 0.7, 0.001, phi, 3)
        Assert.InRange(phi, 0.05, 0.95)
        Dim fr As Double = 0.7 * 0.7 / (tf.GSI * hl) * 0.02
        Assert.Equal(1 / (1 + 12.6 * fr ^ 0.4 * 0.1 ^ -0.25), phi, 6)
    End Sub

    <Fact>
    Public Sub CapacityGaugesAndDevices()
        ' System limit, lb/ft3, dyn/cm, cfs, ft2: C = 0.1601 ft/s against 0.3196 (TR125) and 0.2557.
        Assert.Equal(50.1, tf.PctSystemLimitFRITR125(40, 1, 16, 10, 0, 10), 1)
        Assert.Equal(62.6, tf.PctSystemLimitFRITR136(40, 1, 16, 10, 0, 10), 1)
        Assert.True(tf.PctSystemLimitFRITR125(40, 1, 16, 10, 1, 10) > 50.1)
        Assert.Equal(0.140625, tf.UniThkIn(10))
        Assert.Equal(0.0625, tf.UniThkIn(16))
        Assert.True(tf.isWashingOptionStyle(80) And tf.isWashingOptionStyle(87))
        Assert.False(tf.isWashingOptionStyle(79) Or tf.isWashingOptionStyle(88))
        Assert.Equal(CShort(3), tf.intNumberOfZones(2))
        Assert.Equal(1.0, tf.EqValveDiaCalc(0.125, 1, 1.5, 2), 9)
        Assert.Equal(1.5, tf.EqValveDiaCalc(1, 1, 1.5, 2), 9)
        ' Critical F-factor: coefficient times fluid factor times load to the exponent.
        Dim fha, fa, fb As Double
        tf.B6B7New(0.5, -0.25, 50, 1, 20, fha, fa, fb, False)
        Assert.Equal(0.5 * 7 * 16 ^ -0.25, tf.FSCritCalc(fb, 16, fha, fa, 1), 9)
    End Sub

#End Region

End Class
