Option Strict Off
Option Explicit On

Imports KGTrayObjects

''' <summary>
''' 004 KGTrayObjects and 006 KGTrayCalcUF: the tray, panel and downcomer objects. The unit
''' factors come from the program's UConv, so the checks compare against that converter rather
''' than against fixed numbers.
''' </summary>
Public Class KGTrayObjectsTests

    ''' <summary>Tower diameter, passes and widths give chords, areas, flow path and weir lengths.</summary>
    <Fact>
    Public Sub TrayGeometry_FollowsDiameterAndWidths()
        Dim uc As New VelteRio.UConv
        Dim tf As New AlleRio.TrayFunc
        Dim tray As New wTray
        tray.intPasses = 1
        tray.TwrDiaM = 2.0

        Dim dcm As New Downcomer
        dcm.intType = 1
        dcm.isNoBoxx = True
        dcm.TwrDiaM = tray.TwrDiaM
        dcm.TopWdtIn = 0.3 / uc.MtoInCFac
        dcm.BtmWdtFtSet = 0.25 / uc.MtoFtCFac
        Assert.Equal(0.3, dcm.TopWdtM, 9)
        Assert.Equal(0.25, dcm.BtmWdtM, 9)
        Assert.Equal(tf.SgmLgtCalc(2.0, 0.3, 0), dcm.TopChordLgtM, 9)
        Assert.Equal(dcm.TopChordLgtM / uc.LengthConversionFactor, dcm.TopChordLgt, 9)
        Assert.Equal(tf.SgmAreaCalc(2.0, 0.3, 0), dcm.TopNetAreaM2, 9)
        Assert.Equal(tf.SgmAreaCalc(2.0, 0.25, 0), dcm.BtmNetAreaM2, 9)
        Assert.Equal(dcm.TopNetAreaM2 / uc.M2toFt2CFac, dcm.TopNetAreaSqFt, 9)

        Dim pnl As New Panel
        pnl.TwrDia = tray.TwrDiaM
        pnl.EtoWDistM = 0.3
        pnl.WidthM = 1.4
        pnl.SetGrossActiveAreaM2 = tf.CircleAreaCalc(2.0) - 2 * dcm.TopNetAreaM2
        pnl.WeirLgtOutletFt = dcm.TopChordLgtM / uc.MtoFtCFac
        Assert.Equal(tf.SgmLgtCalc(2.0, 0.3, 0), pnl.Chord1Lgt, 9)
        Assert.Equal(tf.SgmLgtCalc(2.0, 1.7, 0), pnl.Chord2Lgt, 9)
        Assert.Equal(1.4 / uc.MtoFtCFac, pnl.FlowPathLgtFullFt, 9)
        Assert.Equal(pnl.GrossActiveAreaM2 / uc.M2toFt2CFac, pnl.GrossActiveAreaSqFt, 9)
        Assert.Equal(dcm.TopChordLgtM, pnl.WeirLgtOutletM, 9)
        Assert.Equal(pnl.WeirLgtOutletFt * 12, pnl.WeirLgtOutletIn, 9)
    End Sub

    ''' <summary>User values stay, calculated ones follow, DeleteDesignParameters clears.</summary>
    <Fact>
    Public Sub UserValues_StayUntilDeleted()
        Dim pnl As New Panel
        pnl.SetUnitsDens = 100
        pnl.SetUnitsDens = 120
        Assert.Equal(120.0, pnl.UnitsDenspM2)
        pnl.UnitsDenspM2 = 150
        pnl.SetUnitsDens = 200
        Assert.Equal(150.0, pnl.UnitsDenspM2)
        Assert.True(pnl.isUnitsDensF)
        pnl.DeleteDesignParameters()
        Assert.False(pnl.isUnitsDensF)
        Assert.Equal(0.0, pnl.UnitsDenspM2)

        Dim dcm As New Downcomer
        dcm.ClearanceM = 0.05
        dcm.SetClearance = 0.08
        Assert.Equal(0.05, dcm.ClearanceM)
        dcm.TopWdtM = 0.3
        dcm.TopWdtIn = 99
        Assert.Equal(0.3, dcm.TopWdtM)
        dcm.DeleteDesignParameters()
        Assert.False(dcm.isClearanceF)
        Assert.False(dcm.isTopWdtF)
        dcm.SetClearance = 0.08
        Assert.Equal(0.08, dcm.ClearanceM)
    End Sub

    ''' <summary>
    ''' Ratios taken from a panel's areas: a Nye ratio that is not user-set is 1 plus the insert's
    ''' share of the active area, and the open area under the plate is a percentage of the
    ''' panel's open area.
    ''' </summary>
    <Fact>
    Public Sub AreaRatios_FollowTheirAreas()
        Dim uc As New VelteRio.UConv
        Dim pnl As New Panel
        pnl.SetGrossActiveAreaM2 = 2
        pnl.EffNyeInsertAreaSqFt = 0.2 / uc.M2toFt2CFac
        Assert.False(pnl.isNyeRatioF)
        Assert.Equal(1.1, pnl.NyeRatio, 9)
        pnl.SetOpenAreaM2 = 0.4
        pnl.OpenAreaUnderPlateM2 = 0.1
        Assert.Equal(25.0, pnl.PctPlateOpenArea, 9)
    End Sub

    ''' <summary>Downcomer defaults given in inches come back in metres.</summary>
    <Fact>
    Public Sub DowncomerDefaults_InchesGiveMetres()
        Dim uc As New VelteRio.UConv
        Dim dcm As New Downcomer
        dcm.TopWdtM = 0.3
        dcm.isPlateinDC = True
        dcm.isSFrTrays = True
        dcm.SetintSFType = 5
        Assert.True(dcm.isSFTrays3T)
        Assert.Equal(12.0, dcm.PlateHtIn, 9)
        Assert.True(dcm.CenterHoleDiaM < dcm.TopWdtM)
        Assert.Equal(dcm.RecommendedSealPanDamHtIn(0.1), dcm.SealPanDamHtM(0.1) / uc.MtoInCFac, 9)
    End Sub

    ''' <summary>Separators and their heights for a tower diameter and tray spacing.</summary>
    <Fact>
    Public Sub Separators_ForDiameterAndSpacing()
        Dim rate As New KGTrayCalcUF.clsRateUF
        Assert.Equal(32.0, rate.NoOfSeparatorsCalcNew(2000 / 25.4))
        Assert.Equal(2.0, rate.NoOfSeparatorsCalcNew(0.01))
        Assert.Equal(50.0, rate.NoOfSeparatorsCalcNew(2950 / 25.4))
        Assert.True(rate.isTwrDiaUFWarning(1998.5 / 25.4))
        Assert.False(rate.isTwrDiaUFWarning(1950 / 25.4))
        Assert.Equal(0.35, rate.SeparatorHtMCalc(0.6), 9)
        Assert.Equal(0.175, rate.DeflectorHtMCalc(0.6), 9)
    End Sub

End Class
