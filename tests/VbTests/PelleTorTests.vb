Imports System.Linq
Imports System.Reflection
Imports PelleTor

''' <summary>
''' Each test shows a screen, clicks its buttons and logs the events raised into one string, so a
''' single compare checks both their order and their arguments.
''' </summary>
Public Class PelleTorTests

    ''' <summary>
    ''' Leaves a box as the user would, which raises the form's field action.
    ''' </summary>
    Private Shared Sub Enter(ByVal txt As TextBox, ByVal strText As String)
        txt.Text = strText
        ' OnLeave is protected on Control, so it is reached by reflection; calling it raises Leave
        ' without the box ever taking focus.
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
        ' K3 comes from button 3 of the btnKGDS array, G2 from the second graph button, and O122
        ' from btnMin passing 122 as its option code.
        Assert.Equal("K3G2O122", strLog)
        feed.fraVesselDesign.Visible = True
        feed.btnVesselDesignClose.PerformClick()
        Assert.False(feed.fraVesselDesign.Visible)
        feed.fraFeedWarning.Visible = True
        feed.cmdWarningOK.PerformClick()
        Assert.False(feed.fraFeedWarning.Visible)
        feed.pnlColumn2.Visible = False ' the owner hides an empty zone
        ' A child reports Visible as False whenever its container is hidden, so the text box
        ' follows its panel.
        Assert.False(feed.txtDiameter2.Visible)
        feed.Close()

        strLog = ""
        Dim eff As New frmEfficME
        AddHandler eff.PrintEffReport, Sub(isPreview) strLog &= "P" & isPreview
        AddHandler eff.OptChange, Sub(c, v) strLog &= "O" & (c = LoadFields.mnPARAMETER_MAX) & v
        eff.Show()
        eff.cmdPrint.PerformClick()
        eff.btnMax.PerformClick()
        ' The print button passes True for preview, and btnMax passes the maximum code with the
        ' value -1.
        Assert.Equal("PTrueOTrue-1", strLog)
        eff.fraGraphs.Visible = True
        eff.fraParametric.Visible = True
        eff.btnExitGraph.PerformClick()
        Assert.False(eff.fraGraphs.Visible Or eff.fraParametric.Visible)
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
        ' OK raises True, Remove raises False, and closing the form raises True once more.
        Assert.Equal("True,False,True,", strLog)
    End Sub

End Class
