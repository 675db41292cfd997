Imports System.Linq
Imports System.Reflection
Imports KGLoadings
Imports PelleTor

Public Class PelleTorTests

    ''' <summary>
    ''' Leaves a box as the user would, which raises the form's field action.
    ''' </summary>
    Private Shared Sub Enter(ByVal txt As TextBox, ByVal strText As String)
        txt.Text = strText
        GetType(Control).GetMethod("OnLeave", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(txt, New Object() {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub FeedAndEfficiencyScreensRaiseTheirEventsAndCloseTheirFrames()
        Dim strLog As String = ""
        Dim feed As New frmFeed
        AddHandler feed.ExportKGDS, Sub(z) strLog &= "K" & z
        AddHandler feed.DisplayGraph, Sub(z) strLog &= "G" & z
        AddHandler feed.OptChange, Sub(c, v) strLog &= "O" & c
        feed.Show()
        feed.btnKGDS(3).PerformClick()
        feed.btnGraph2.PerformClick()
        feed.btnMin.PerformClick()
        Assert.Equal("K3G2O122", strLog)
        feed.fraVesselDesign.Visible = True
        feed.btnVesselDesignClose.PerformClick()
        Assert.False(feed.fraVesselDesign.Visible)
        feed.fraFeedWarning.Visible = True
        feed.cmdWarningOK.PerformClick()
        Assert.False(feed.fraFeedWarning.Visible)
        feed.pnlColumn2.Visible = False ' the owner hides an empty zone
        Assert.False(feed.txtDiameter2.Visible)
        feed.Close()

        strLog = ""
        Dim eff As New frmEfficME
        AddHandler eff.DisplayGraphFrame, Sub() strLog &= "F"
        AddHandler eff.PrintEffReport, Sub(isPreview) strLog &= "P" & isPreview
        AddHandler eff.OptChange, Sub(c, v) strLog &= "O" & (c = LoadFields.mnPARAMETER_MAX) & v
        eff.Show()
        eff.btnGraph.PerformClick()
        eff.cmdPrint.PerformClick()
        eff.btnMax.PerformClick()
        Assert.Equal("FPTrueOTrue-1", strLog)
        eff.fraGraphs.Visible = True
        eff.fraParametric.Visible = True
        eff.btnExitGraph.PerformClick()
        Assert.False(eff.fraGraphs.Visible Or eff.fraParametric.Visible)
        Assert.Same(eff.txtDropDiameter19, eff.txtDropDiameter(19))
        Assert.Same(eff.txtCurVel7, eff.txtCurVel(7))
        eff.Close()
    End Sub

    <Fact>
    Public Sub PlateScreenReturnsItsChoiceThroughClosePlateForm()
        Dim strLog As String = ""
        Dim plate As New frmPlate
        AddHandler plate.ClosePlateForm, Sub(isKept) strLog &= isKept & ","
        plate.Show()
        plate.cmdPlateOK.PerformClick()
        plate.cmdRemovePlate.PerformClick()
        plate.Close()
        Assert.Equal("True,False,True,", strLog)
    End Sub

    <Fact>
    Public Sub LoadingsConvertUnitsAndReportValidity()
        Dim uc As New VelteRio.UConv, tf As New AlleRio.TrayFunc
        Dim load As New clsLoadings
        Assert.False(load.isValidLoad(1, "PACK"))
        load.VapMassRateKgHr(1) = 7200
        load.VapDensKgM3(1) = 2
        load.LiqMassRateKgHr(1) = 3600
        load.LiqDensKgM3(1) = 800
        load.SurfTension(1) = 20
        Assert.True(load.isValidLoad(1, "PACK"))
        Assert.Equal(2 / uc.KgM3toLbFt3CFac, load.VapDensLbFt3(1, "PACK"), 9)
        Assert.Equal(3600 / uc.M3HtoFt3SCFac, load.VapVolRateFt3S(1), 9)
        Assert.Equal(4.5 / uc.M3HrtoGPMCFac, load.LiqVolRateGPM(1), 9)
        load.TwrDiaM(1, "PACK") = 2
        Assert.Equal(tf.CircleAreaCalc(2) / uc.M2toFt2CFac, load.TwrAreaFt2(1), 6)
        load.pctMinLoadVap(1) = 50
        Assert.Equal(0.5, load.rtVapRate(1, True, False))
        Assert.Equal(load.VapVolRateFt3S(1) * 0.5 / load.TwrAreaFt2(1) * Math.Sqrt(2 / 798.0), load.CFactorFtS(1, 0.5), 9)
        load.LiqDensKgM3(1) = 1.5
        Assert.False(load.isValidLoad(1, "PACK"))
    End Sub

End Class
