Imports System.Reflection
Imports EvviVio

''' <summary>
''' Each test builds a form, attaches handlers to its custom events that append a letter code and
''' the event arguments to a string log, drives the controls from code, then compares the log with
''' the expected sequence of events.
''' </summary>
Public Class TrayScreensTests

    ''' <summary>
    ''' Raises one of a control's events as the user would, through its protected On... method.
    ''' </summary>
    Private Shared Sub Raise(ByVal ctl As Control, ByVal strEvent As String, ByVal e As EventArgs)
        ' Finds the non-public instance method "On" & strEvent whose single parameter has exactly
        ' the runtime type of e, so KeyPress needs a KeyPressEventArgs and Leave or Click needs
        ' EventArgs.Empty; if no such overload exists, GetMethod returns Nothing and the Invoke
        ' call throws.
        ctl.GetType.GetMethod("On" & strEvent, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Type() {e.GetType}, Nothing).Invoke(ctl, New Object() {e})
    End Sub

    <Fact>
    Public Sub TrayDesignFieldsButtonsAndMenusRaiseTheirCodes()
        Dim strLog As String = ""
        Dim frm As New frmTrayDesign
        ' Each entry ends with a space, so the log shows both which events fired and their order.
        AddHandler frm.OptChange, Sub(c, v) strLog &= "O" & c & "," & v & " "
        AddHandler frm.DisplayPicture, Sub(i) strLog &= "P" & i & " "
        AddHandler frm.InputFromDcm, Sub(t, i) strLog &= "D" & t & "," & i & " "
        AddHandler frm.ActivateMeshpad, Sub() strLog &= "M "
        ' The form is shown first, because Button.PerformClick raises Click only when the button
        ' can be selected, which needs a visible form.
        frm.Show()
        frm.cboPasses.SelectedIndex = 1
        frm.btnValveType3.PerformClick()
        Raise(frm.txtDcmOffcenter34, "Leave", EventArgs.Empty)
        frm.mnuPopupItem6.PerformClick()
        ' The four expected entries follow the order of the four actions above.
        Assert.Equal("O110,2 P14 D3,34 M ", strLog)
        frm.cmdWarning.PerformClick()
        Assert.True(frm.fraWarn.Visible)
        frm.Close()

        strLog = ""
        Dim frmXL As New frmTrayDesignXL
        ' This handler adds no separator, so the log holds exactly one entry.
        AddHandler frmXL.LoadFieldAction, Sub(a, f, i, k) strLog &= a & "," & f & "," & i & "," & k
        frmXL.Show()
        Raise(frmXL.txtTray11, "KeyPress", New KeyPressEventArgs("5"c))
        ' The last field, 53, is the character code of "5", the key that was pressed.
        Assert.Equal("72,7,11,53", strLog)
        frmXL.Close()
    End Sub

    <Fact>
    Public Sub TrayResultsButtonsFieldsAndMenusRaiseTheirCodes()
        Dim strLog As String = ""
        Dim frm As New frmTrayResultsXL
        AddHandler frm.OptChange, Sub(c, v) strLog &= "O" & c & " "
        AddHandler frm.SelectHPTResult, Sub(t) strLog &= "H" & t & " "
        AddHandler frm.DisplayWarning, Sub(i) strLog &= "W" & i & " "
        AddHandler frm.LoadFieldAction, Sub(a, f, i, k) strLog &= "L" & a & "," & f & "," & i & "," & k & " "
        AddHandler frm.ActivateReport, Sub(m, p) strLog &= "R" & m & p & " "
        frm.Show()
        frm.btnMax.PerformClick()
        frm.btnTriton.PerformClick()
        frm.btnWarning2.PerformClick()
        Raise(frm.txtDescription3, "KeyPress", New KeyPressEventArgs("a"c))
        frm.mnuPrintTrayResults.PerformClick()
        ' The R entry joins two arguments with no separator, so "R26False" is 26 followed by a
        ' Boolean False; 97 in the L entry is the character code of "a".
        Assert.Equal("O106 H6 W2 L72,2,3,97 R26False ", strLog)
        Assert.Equal(frm.lblT336.Top, frm.lblUnitReference0.Top) ' line 21 of the table
        frm.Close()

        Dim zone As New KGTrayCalcDesign.TrDZone
        Dim str20 As String = "", str21 As String = "", str22 As String = ""
        zone.PnlA.TurnDown = 55.5
        zone.PnlA.isUnitRefLightsOK = True
        zone.PnlA.pctFldEq13 = 80
        zone.UnitRefLights = 1234.56
        ' Call is needed to invoke a method on a new instance as a statement; the three strings
        ' come back through ByRef parameters.
        Call New TraySupport().LastResultsValues(zone, True, True, False, str20, str21, str22)
        Assert.Equal("55.5|1,234.6|80.0", str20 & "|" & str21 & "|" & str22)
    End Sub

    <Fact>
    Public Sub HPTResultsButtonsRaiseTheirCodes()
        Dim strLog As String = ""
        Dim frm As New frmTrayHPTResultsXL
        AddHandler frm.OptChange, Sub(c, v) strLog &= "O" & c & " "
        AddHandler frm.ActivateReport, Sub(m, p) strLog &= "R" & m & p & " "
        AddHandler frm.ActivateHelp, Sub(c, m) strLog &= "H" & c & "," & m & " "
        frm.Show()
        frm.btnMin.PerformClick()
        frm.cmdPrintRep.PerformClick()
        frm.mnuHelpItem9.PerformClick()
        Assert.Equal("O105 R27False H162,27 ", strLog)
        frm.Close()
    End Sub

    <Fact>
    Public Sub SketchPictureClickClosesIt()
        Dim strLog As String = ""
        Dim frm As New frmSketch
        AddHandler frm.ClosePicture, Sub() strLog &= "C"
        ' The sketch form is never shown, which works here because Raise calls OnClick directly
        ' instead of going through PerformClick.
        Raise(frm.picTray5, "Click", EventArgs.Empty)
        Assert.Equal("C", strLog)
    End Sub

    <Fact>
    Public Sub OptionsLimitsAndOKRaiseTheirEvents()
        Dim strLog As String = ""
        Dim frm As New frmOpt
        AddHandler frm.LoadFieldAction, Sub(a, f, i, k) strLog &= "L" & a & "," & f & "," & i & " "
        AddHandler frm.OKToEstimation, Sub() strLog &= "E"
        Raise(frm.txtLimits0, "KeyDown", New KeyEventArgs(Keys.D1))
        Raise(frm.cmdEstOK, "Click", EventArgs.Empty)
        Assert.Equal("L73,7,50 E", strLog)
    End Sub

    <Fact>
    Public Sub OCPositionRuleAndDistanceRaiseTheirEvents()
        Dim strLog As String = ""
        Dim frm As New frmOCPosition
        AddHandler frm.SetOCRule, Sub(r) strLog &= "R" & r & " "
        AddHandler frm.UpdateOCPositionValue, Sub(c, v) strLog &= "V" & c & "," & v
        ' Setting SelectedIndex from code raises the change event that produces the R entry.
        frm.cboOCDPosition.SelectedIndex = 2
        frm.txtOCDistance.Text = "3.5"
        ' Focus never moves in the test, so Leave is raised by hand to make the form read the
        ' typed distance.
        Raise(frm.txtOCDistance, "Leave", EventArgs.Empty)
        Assert.Equal("R2 V96,3.5", strLog)
    End Sub

    <Fact>
    Public Sub TrayDetailsValveOptionRaisesItsType()
        Dim strLog As String = ""
        Dim frm As New frmTrayDetails
        AddHandler frm.SetValveTypeOption, Sub(t) strLog &= "T" & t
        ' Setting Checked from code raises CheckedChanged, which is what fires SetValveTypeOption.
        frm.optAD.Checked = True
        Assert.Equal("T2", strLog)
    End Sub

    <Fact>
    Public Sub OptionsDefaultsButtonAsksOnlyForThePickedDefaults()
        Dim strLog As String = ""
        Dim frm As New frmOpt
        AddHandler frm.OptFormAction, Sub(a) strLog &= a & " "
        frm.optFloodLimits.Checked = True
        Assert.Equal("1 ", strLog)
    End Sub

End Class
