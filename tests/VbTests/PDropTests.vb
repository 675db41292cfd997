Imports KGTrayObjects
Imports KGTrayCalcPDrop

''' <summary>
''' 010 KGTrayCalcPDrop: panel pressure drop, downcomer backup, new SF model and wet drop. The
''' hidden constants answer 1 here, so the tests check how results move, not their values.
''' </summary>
Public Class PDropTests

#Region " Inputs "

    ''' <summary>A tray of the given valve type: 50 / 0.2 lb/ft3, vapour and liquid in lb/hr.</summary>
    Private Function MakeTray(ByVal intValveType As Short, ByVal dblVapLbHr As Double, ByVal dblLiqLbHr As Double) As wTray
        Dim t As New wTray
        t.intValveTypeNum = intValveType
        t.LiqDensLbFt3 = 50 : t.VapDensLbFt3 = 0.2
        t.LiqDensKgM3 = 50 * 16.0185 : t.VapDensKgM3 = 0.2 * 16.0185
        t.VapRateLbHr = dblVapLbHr : t.LiqRateLbHr = dblLiqLbHr
        t.VapRateKgHr = dblVapLbHr * 0.45359 : t.LiqRateKgHr = dblLiqLbHr * 0.45359
        t.SurfTen = 20 : t.LiqVisc = 0.3 : t.SystemFactor = 1 : t.TwrDiaFt = 6
        t.HoleDiaIn = 0.5 : t.TrayThkIn = 0.1 : t.NetRiseIn = 0.4 : t.ValveDiaIn = 2
        t.LUnitThkIn = 0.06 : t.LUnitNetRiseIn = 0.4 : t.ValveMatDensLbFt3 = 500
        t.SpacingAboveIn = 24
        Return t
    End Function

    ''' <summary>A panel of 2 m2 active area, 10 per cent open, 2 in weir 5 ft long, 200 valves.</summary>
    Private Function MakePanel(ByVal dblWeirHtIn As Double) As Panel
        Dim p As New Panel
        p.pctOpenAreaSet = 10
        p.GrossActiveAreaM2 = 2
        p.SetOpenAreaM2 = 0.2
        p.WeirHtM = dblWeirHtIn * 0.0254
        p.WeirLgtOutletFt = 5
        p.UnitsSet = 200
        p.UnitsRev = 200
        p.HoleAreaSqFt = 2
        p.SpacingAboveIn = 24
        Return p
    End Function

    Private Function MakeResults() As wPnlRes
        Dim r As New wPnlRes
        r.rtVapFlow = 1
        r.rtLiqFlow = 1
        r.rtDcmLiqFlow = 1
        r.rtDcmVapFlow = 1
        Return r
    End Function

#End Region

#Region " PDrMain "

    ''' <summary>
    ''' Each tray kind gets its wet drop and hole velocities, and the drops that have their own form
    ''' rise with the vapour: Kittel and Pro-Valve dry drops, the sieve weir factor ParS6. (The valve
    ''' unit drop runs all its coefficient blocks when every hidden number is 1, so it is only
    ''' checked to be set; the bubble-cap arrays are sized by hidden numbers and are too short here.)
    ''' </summary>
    <Theory>
    <InlineData("valve")>
    <InlineData("provalve")>
    <InlineData("kittel")>
    <InlineData("sieve")>
    Public Sub PanelPressureDropOfEachTrayKind(ByVal strKind As String)
        Dim dblDry(1), dblHoleVel(1) As Double
        For intCase As Integer = 0 To 1
            Dim intType As Short = 0
            If strKind = "kittel" Then intType = ValveType.VT_9B
            If strKind = "sieve" Then intType = ValveType.Sieve
            Dim t As wTray = MakeTray(intType, 20000 * (1 + intCase), 50000)
            t.isProValve = (strKind = "provalve")
            Dim p As Panel = MakePanel(2)
            Dim r As wPnlRes = MakeResults()
            r.LoadInWeirWithoutBypass = 1
            Dim calc As New PDrMain
            calc.PDropCalc(False, t, p, r)
            dblDry(intCase) = r.PDropDryInStd
            dblHoleVel(intCase) = r.HoleVelocityFtS
            Assert.True(r.PDropWetInStd > 0)
            Assert.True(r.PDropDryInStd > 0)
            If strKind = "sieve" Then Assert.True(r.ParS6 > 0 And r.ParS6 < 1)
            If strKind = "provalve" Then
                Assert.Equal(r.PDropDryInPV, r.PDropDryInStd)
                Assert.Equal(r.PDropWetInPV, r.PDropWetInStd)
            End If
        Next
        Assert.True(dblHoleVel(1) > dblHoleVel(0) And dblHoleVel(0) > 0)
        If strKind = "kittel" Or strKind = "provalve" Then Assert.True(dblDry(1) > dblDry(0))
    End Sub

    ''' <summary>
    ''' The valve F-factor, worked in ft/s and lb/ft3, reads back in metric as the tray's m3/s over
    ''' the open area times the root of the kg/m3 density.
    ''' </summary>
    <Fact>
    Public Sub ValveFFactorReadsBackInMetric()
        Dim t As wTray = MakeTray(0, 20000, 50000)
        Dim p As Panel = MakePanel(2)
        Dim r As wPnlRes = MakeResults()
        r.LoadInWeirWithoutBypass = 1
        Dim calc As New PDrMain
        calc.PDropCalc(False, t, p, r)
        Dim dblMetric As Double = t.VapRateM3S / p.OpenAreaM2 * Math.Sqrt(t.VapDensKgM3)
        Assert.True(dblMetric > 0)
        Assert.Equal(1.0, r.FSValveMS / dblMetric, 4)
    End Sub

#End Region

#Region " PDrBkup "

    ''' <summary>
    ''' BasicCalcNew sets the panel's crest, clear liquid and head loss; BackupCalcNew builds the
    ''' backups on them, which rise with the drop of the panel above.
    ''' </summary>
    <Fact>
    Public Sub DowncomerBackupRisesWithThePanelAboveDrop()
        Dim dblSellavik(1), dblBU4900(1), dblTR101(1) As Double
        For intCase As Integer = 0 To 1
            ' The hidden range check passes panel rates up to 1 gpm and 1 cfs here.
            Dim t As wTray = MakeTray(0, 500, 200)
            t.NotchWeirAngleDeg = 90 : t.NotchWeirHeightIn = 1
            Dim p As Panel = MakePanel(2)
            p.NumberOfNotches = 20
            p.DcmOutTopNetAreaSqFt = 3 : p.DcmOutBtmNetAreaSqFt = 2
            Dim r As wPnlRes = MakeResults()
            r.AreaUDSqFt = 0.5
            Dim up As wPnlRes = MakeResults()
            up.PDropDryInStd = 1 + 2 * intCase : up.PDropWetInStd = 2
            Dim bkp As New PDrBkup
            bkp.BasicCalcNew(t, p, r)
            Assert.True(r.HtOverWeirIn > 0)
            Assert.Equal(p.WeirHtIn + r.HtOverWeirIn, r.ClearLiqHtInStd, 9)
            bkp.BackupCalcNew(t, p, p, r, up)
            Assert.True(r.isFinalBackupStdOK)
            dblSellavik(intCase) = r.BackupInSellavik
            dblBU4900(intCase) = r.BackupBU4900In
            dblTR101(intCase) = r.BackupInTR101
        Next
        Assert.True(dblSellavik(1) > dblSellavik(0) And dblSellavik(0) > 0)
        Assert.True(dblBU4900(1) > dblBU4900(0) And dblBU4900(0) > 0)
        Assert.True(dblTR101(1) > dblTR101(0))
    End Sub

#End Region

#Region " New SF model and wet drop "

    ''' <summary>
    ''' The new SF dry drop rises with the panel's C-factor and its wet drop with the liquid; the
    ''' wet drop of PressureDropWetCalc rises with the weir height.
    ''' </summary>
    <Fact>
    Public Sub NewSFModelAndWetDropFollowTheirInputs()
        Dim dblDry(1), dblWetSF(1), dblWet(1) As Double
        For intCase As Integer = 0 To 1
            Dim t As wTray = MakeTray(1, 20000, 50000 * (1 + intCase))
            Dim p As Panel = MakePanel(2 + intCase)
            Dim r As wPnlRes = MakeResults()
            r.LiqRateGPM = 100 * (1 + intCase)
            r.CFactorFtS = 0.2 * (1 + intCase)
            Dim sf As New NewSFModel
            sf.NewSFModelCalc(t, p, r, False)
            dblDry(intCase) = r.DryDPSFNewIn
            dblWetSF(intCase) = r.WetDPSFNewIn
            Assert.Equal(r.DryDPSFNewIn, r.DryDPSFNewNoWeepIn)
            Assert.True(r.FrothGravity > 0 And r.FrothGravity < 1)

            Dim w As wPnlRes = MakeResults()
            w.LoadInWeirWithoutBypass = 1
            w.ParS6 = 0.5
            Dim wet As New PressureDropWetCalc
            wet.PDropWetCalc(False, MakeTray(0, 20000, 50000), p, w)
            dblWet(intCase) = w.PDropWetInStd
        Next
        Assert.True(dblDry(1) > dblDry(0) And dblDry(0) > 0)
        Assert.True(dblWetSF(1) > dblWetSF(0))
        Assert.True(dblWet(1) > dblWet(0) And dblWet(0) > 0)
    End Sub

#End Region

End Class
