' Turns menu, button and header-textbox input on this form into events, so the form does no case,
' report, unit or help work itself; whatever subscribes to those events does. Each handler raises
' one event with fixed numeric codes, and some add a flag or text that splits one code into
' variants. The preview and print items share a report code and differ by a Boolean. The new-case
' and recent-file items share code 12 and differ by an empty or filled string. Option Strict Off
' lets the key handlers assign Integer and Keys values to Short without explicit casts.
Option Strict Off
Option Explicit On

Imports KGTrayCalcDesign47

Partial Public Class frmTrayDesignXL
    Inherits System.Windows.Forms.Form

#Region "Control Event Handlers"

#Region "Menu Events"

    ''' <summary>
    ''' Passes an empty string with code 12; the recent-file items below reuse code 12 but pass
    ''' their caption, so a subscriber can tell them apart only by that text.
    ''' </summary>
    Private Sub mnuNewCase_Click(sender As Object, e As System.EventArgs) Handles mnuNewCase.Click
        RaiseEvent MenuClick(12, "")
    End Sub
    Private Sub mnuSaveCaseAs_Click(sender As Object, e As System.EventArgs) Handles mnuSaveCaseAs.Click
        RaiseEvent MenuClick(15, "")
    End Sub
    Private Sub mnuOpenCase_Click(sender As Object, e As System.EventArgs) Handles mnuOpenCase.Click
        RaiseEvent CloseApplication(False)
    End Sub
    Private Sub mnuSave_Click(sender As Object, e As System.EventArgs) Handles mnuSave.Click
        RaiseEvent MenuClick(17, "")
    End Sub

    Private Sub mnuSelectPrinter_Click(sender As Object, e As System.EventArgs) Handles mnuSelectPrinter.Click
        RaiseEvent MenuClick(18, "")
    End Sub

    Private Sub mnuSavedFile1_Click(sender As Object, e As System.EventArgs) Handles mnuSavedFile1.Click
        ' Sends the item's caption, which modLayout sets to the recent-file slot, 1 to 4.
        RaiseEvent MenuClick(12, Me.mnuSavedFile1.Text)
    End Sub
    Private Sub mnuSavedFile2_Click(sender As Object, e As System.EventArgs) Handles mnuSavedFile2.Click
        RaiseEvent MenuClick(12, Me.mnuSavedFile2.Text)
    End Sub
    Private Sub mnuSavedFile3_Click(sender As Object, e As System.EventArgs) Handles mnuSavedFile3.Click
        RaiseEvent MenuClick(12, Me.mnuSavedFile3.Text)
    End Sub
    Private Sub mnuSavedFile4_Click(sender As Object, e As System.EventArgs) Handles mnuSavedFile4.Click
        RaiseEvent MenuClick(12, Me.mnuSavedFile4.Text)
    End Sub

    ''' <summary>
    ''' Preview and print of a report share the report code: True asks for preview and False for
    ''' print, and the next three handlers repeat this pattern, with code 26 for the results report.
    ''' </summary>
    Private Sub mnuPreviewTrayDesign_Click(sender As Object, e As System.EventArgs) Handles mnuPreviewTrayDesign.Click
        RaiseEvent ActivateReport(11, True)
    End Sub

    Private Sub mnuPrintTrayDesign_Click(sender As Object, e As System.EventArgs) Handles mnuPrintTrayDesign.Click
        RaiseEvent ActivateReport(11, False)
    End Sub

    Private Sub mnuPreviewTrayResults_Click(sender As Object, e As System.EventArgs) Handles mnuPreviewTrayResults.Click
        RaiseEvent ActivateReport(26, True)
    End Sub

    Private Sub mnuPrintTrayResults_Click(sender As Object, e As System.EventArgs) Handles mnuPrintTrayResults.Click
        RaiseEvent ActivateReport(26, False)
    End Sub

    Private Sub mnuWindowPacking_Click(sender As Object, e As System.EventArgs) Handles mnuWindowPacking.Click
        RaiseEvent ActivatePackings()
    End Sub

    Private Sub cen_Click(sender As Object, e As System.EventArgs) Handles cen.Click
        RaiseEvent ActivateMeshpad()
    End Sub

    ''' <summary>
    ''' Raises the same event and argument as cmdResults_Click, so this menu item and the results
    ''' button lead to the same place.
    ''' </summary>
    Private Sub mnuWindowTrayResults_Click(sender As Object, e As System.EventArgs) Handles mnuWindowTrayResults.Click
        RaiseEvent ActivateTrays(True)
    End Sub

    Private Sub mnuWindowLoadings_Click(sender As Object, e As System.EventArgs) Handles mnuWindowLoadings.Click
        RaiseEvent ActivateLoadings()
    End Sub

    Private Sub mnuWindowMain_Click(sender As Object, e As System.EventArgs) Handles mnuWindowMain.Click
        RaiseEvent CloseApplication(False)
    End Sub

    ''' <summary>
    ''' One handler serves all five header boxes, and each box's Tag must hold a number, since
    ''' CShort of the Tag gives the box index and throws if the Tag does not convert. The first code
    ''' separates the event kind (73 here, 72 for KeyPress, 71 for Leave), while 93 is shared by all
    ''' three handlers.
    ''' </summary>
    Private Sub txtHeader_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtHeader0.KeyDown, txtHeader1.KeyDown, txtHeader2.KeyDown, txtHeader3.KeyDown, txtHeader4.KeyDown
        ' KeyCode carries no modifier bits, so its value fits in a Short, and the implicit
        ' narrowing is allowed only because Option Strict is Off.
        Dim Code As Short = e.KeyCode
        RaiseEvent LoadFieldAction(73, 93, CShort(CType(sender, System.Windows.Forms.TextBox).Tag), Code)

    End Sub

    Private Sub txtHeader_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtHeader0.KeyPress, txtHeader1.KeyPress, txtHeader2.KeyPress, txtHeader3.KeyPress, txtHeader4.KeyPress
        ' Asc gives the character code, for example 65 for "A", and that code is passed as the
        ' fourth argument.
        Dim KeyAscii As Short = Asc(e.KeyChar)
        RaiseEvent LoadFieldAction(72, 93, CShort(CType(sender, System.Windows.Forms.TextBox).Tag), KeyAscii)
    End Sub

    Private Sub txtHeader_Leave(sender As Object, e As System.EventArgs) Handles txtHeader0.Leave, txtHeader1.Leave, txtHeader2.Leave, txtHeader3.Leave, txtHeader4.Leave
        ' Leave has no key, so 0 fills the key argument.
        RaiseEvent LoadFieldAction(71, 93, CShort(CType(sender, System.Windows.Forms.TextBox).Tag), 0)
    End Sub

    Private Sub cmdComment_Click(sender As Object, e As System.EventArgs) Handles cmdComment.Click
        RaiseEvent DisplayComment()
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As System.EventArgs) Handles cmdClose.Click
        RaiseEvent CloseApplication(False)
    End Sub

    ''' <summary>
    ''' Each units item sends a code from 7 to 10 together with the label text for that unit system.
    ''' </summary>
    Private Sub mnuUnitsEnglish_Click(sender As Object, e As System.EventArgs) Handles mnuUnitsEnglish.Click
        RaiseEvent UpdateUnits(7, "English (lb_ft3)")
    End Sub

    Private Sub mnuUnitsMetric_Click(sender As Object, e As System.EventArgs) Handles mnuUnitsMetric.Click
        RaiseEvent UpdateUnits(8, "Metric (kg_m3)")
    End Sub

    Private Sub mnuUnitsDefault_Click(sender As Object, e As System.EventArgs) Handles mnuUnitsDefault.Click
        RaiseEvent UpdateUnits(10, "Default")
    End Sub

    Private Sub mnuUnitsCustom_Click(sender As Object, e As System.EventArgs) Handles mnuUnitsCustom.Click
        RaiseEvent UpdateUnits(9, "Custom")
    End Sub

    ''' <summary>
    ''' The help items differ only in the first code, 115 to 118, and every one passes 11 as the
    ''' second argument.
    ''' </summary>
    Private Sub mnuHelpContents_Click(sender As Object, e As System.EventArgs) Handles mnuHelpContents.Click
        RaiseEvent ActivateHelp(115, 11)
    End Sub

    Private Sub mnuHelpOffices_Click(sender As Object, e As System.EventArgs) Handles mnuHelpOffices.Click
        RaiseEvent ActivateHelp(117, 11)
    End Sub

    Private Sub mnuHelpAssistance_Click(sender As Object, e As System.EventArgs) Handles mnuHelpAssistance.Click
        RaiseEvent ActivateHelp(118, 11)
    End Sub
    Private Sub mnuHelpAbout_Click(sender As Object, e As System.EventArgs) Handles mnuHelpAbout.Click
        RaiseEvent ActivateHelp(116, 11)
    End Sub

#End Region

    Private Sub cmdNetRise_Click(sender As Object, e As System.EventArgs) Handles cmdNetRise.Click
        RaiseEvent ActivateNetRiseField()
    End Sub

#End Region

#Region "Click Events"
    ''' <summary>
    ''' Public, unlike the other handlers, so code outside this form can call it directly.
    ''' </summary>
    Public Sub cmdResults_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdResults.Click
        RaiseEvent ActivateTrays(True)
    End Sub

#End Region

End Class
