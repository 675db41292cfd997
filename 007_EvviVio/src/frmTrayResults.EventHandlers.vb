' Turns clicks, focus changes and keystrokes on the tray results form into events carrying small
' numeric codes, so the object that subscribes to the form does the actual work. Menus and buttons
' raise one event each with fixed arguments. The five rows of zone name, description and tray
' number boxes share handlers that read the row index from each box's Tag. A visit to one of these
' boxes is reported as SetCursor on entry, then LoadFieldAction for each key and for leaving.
' Hiding the form, closing the warning panel and placing the form on load are the few things done
' locally.
imports System.ComponentModel
imports VB=Microsoft.VisualBasic

partial public class frmTrayResults
    inherits System.Windows.Forms.Form

#Region "Events"

    ''' <summary>
    ''' When no listener is attached, RaiseEvent does nothing, so a click with no subscriber is
    ''' silently ignored rather than failing.
    ''' </summary>
    Public Event ActivateTrays As ActivateTraysEventHandler
    Public Event SelectHPTResult As SelectHPTResultEventHandler
    Public Event DisplayPicture As DisplayPictureEventHandler

    ''' <summary>
    ''' These delegates fix what listeners receive: every code and index travels as Short, which is
    ''' why the Tag and key values below are narrowed with CShort or CType before raising.
    ''' </summary>
    Public Delegate Sub ActivateHelpEventHandler(ByVal intCode As Short, ByVal intModuleID As Short)
    Public Delegate Sub ActivateLoadingsEventHandler()
    Public Delegate Sub ActivateMeshpadEventHandler()
    Public Delegate Sub ActivatePackingsEventHandler()
    Public Delegate Sub ActivateReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean)
    Public Delegate Sub ActivateTraysEventHandler()
    Public Delegate Sub CloseApplicationEventHandler(ByVal isExit As Boolean)
    Public Delegate Sub DisplayCommentEventHandler()
    Public Delegate Sub DisplayPictureEventHandler(ByVal intPictureIndex As Short)
    Public Delegate Sub DisplayWarningEventHandler(ByVal intIndex As Short)
    Public Delegate Sub EraseResultsEventHandler()
    Public Delegate Sub LoadFieldActionEventHandler(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short)
    Public Delegate Sub MenuClickEventHandler(ByVal intCode As Short, ByVal strTxt As String)
    Public Delegate Sub OptChangeEventHandler(ByVal intCode As Short, ByVal intNewValue As Short)
    Public Delegate Sub PrintReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean)
    Public Delegate Sub SelectHPTResultEventHandler(ByVal intType As Short)
    Public Delegate Sub SetCursorEventHandler(ByVal intIndex As Short)
    Public Delegate Sub UpdateUnitsEventHandler(ByVal intCode As Short, ByVal strEqType As String)

#End Region

    ''' <summary>
    ''' Code 12 is also used by the recent-file items below, which pass their menu text; the empty
    ''' string here is the only thing that separates a new case from reopening a listed file.
    ''' </summary>
    Private Sub mnuNewCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewCase.Click
        RaiseEvent MenuClick(12, "")

    End Sub

    Private Sub mnuSaveCaseAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveCaseAs.Click
        RaiseEvent MenuClick(15, "")

    End Sub

    ''' <summary>
    ''' Raises exactly the same arguments as the Main window item, so the listener cannot tell the
    ''' two menu choices apart.
    ''' </summary>
    Private Sub mnuOpenCase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenCase.Click
        RaiseEvent CloseApplication(False)

    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        RaiseEvent MenuClick(17, "")

    End Sub

    Private Sub mnuSelectPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectPrinter.Click
        RaiseEvent MenuClick(18, "")

    End Sub

    ''' <summary>
    ''' For example, whatever caption mnuSavedFile1 shows arrives as MenuClick(12, caption); the
    ''' caption is the only data passed, so it must hold everything the listener needs to find the
    ''' file.
    ''' </summary>
    Private Sub mnuSavedFile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSavedFile1.Click
        RaiseEvent MenuClick(12, Me.mnuSavedFile1.Text)

    End Sub

    Private Sub mnuSavedFile2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSavedFile2.Click
        RaiseEvent MenuClick(12, Me.mnuSavedFile2.Text)

    End Sub

    Private Sub mnuSavedFile3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSavedFile3.Click
        RaiseEvent MenuClick(12, Me.mnuSavedFile3.Text)

    End Sub

    Private Sub mnuSavedFile4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSavedFile4.Click
        RaiseEvent MenuClick(12, Me.mnuSavedFile4.Text)

    End Sub

    ''' <summary>
    ''' Preview and print of the design report share module ID 11 and differ only in isPreview; the
    ''' print handler below is wired to both the menu item and the button.
    ''' </summary>
    Private Sub mnuPreviewTrayDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreviewTrayDesign.Click
        RaiseEvent ActivateReport(11, True)

    End Sub

    Private Sub cmdPrintRep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintTrayDesign.Click, cmdPrintRep.Click
        RaiseEvent ActivateReport(11, False)

    End Sub

    ''' <summary>
    ''' The results report uses module ID 26, with the same preview and print split as the design
    ''' report.
    ''' </summary>
    Private Sub mnuPreviewTrayResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreviewTrayResults.Click
        RaiseEvent ActivateReport(26, True)

    End Sub

    Private Sub cmdPrintRes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintTrayResults.Click, cmdPrintRes.Click
        RaiseEvent ActivateReport(26, False)

    End Sub

    ''' <summary>
    ''' The window items carry no arguments; which event is raised is the whole message.
    ''' </summary>
    Private Sub mnuWindowPacking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowPacking.Click
        RaiseEvent ActivatePackings()

    End Sub

    Private Sub mnuExtra5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExtra5.Click
        RaiseEvent ActivateMeshpad()

    End Sub

    Private Sub mnuWindowTrayDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowTrayDesign.Click
        RaiseEvent ActivateTrays()

    End Sub

    Private Sub mnuWindowLoadings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowLoadings.Click
        RaiseEvent ActivateLoadings()

    End Sub

    Private Sub mnuWindowMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowMain.Click
        RaiseEvent CloseApplication(False)

    End Sub

    ''' <summary>
    ''' All five zone name boxes share this handler; a Tag that is not numeric makes CShort throw
    ''' inside the event handler.
    ''' </summary>
    Private Sub txtZoneName_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZoneName4.Enter, txtZoneName3.Enter, txtZoneName2.Enter, txtZoneName1.Enter, txtZoneName0.Enter
        RaiseEvent SetCursor(CShort(CType(sender, TextBox).Tag))

    End Sub

    ''' <summary>
    ''' Windows Forms raises KeyDown before KeyPress, so for a typed character the listener receives
    ''' action 73 and then 72 for the same key. Keys such as arrows or Delete raise only KeyDown.
    ''' Field code 1 marks the zone name column.
    ''' </summary>
    Private Sub txtZoneName_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtZoneName4.KeyDown, txtZoneName3.KeyDown, txtZoneName2.KeyDown, txtZoneName1.KeyDown, txtZoneName0.KeyDown
        Dim srtAscii As Short

        ' KeyCode has the modifier flags removed, so Shift+A and A give the same value, and
        ' modifiers are not passed on.
        srtAscii = CType(e.KeyCode, Short)

        RaiseEvent LoadFieldAction(73, 1, CShort(CType(sender, TextBox).Tag), srtAscii)

    End Sub

    ''' <summary>
    ''' Asc gives the character code, so typing a lowercase a sends 97 here while KeyDown sent 65
    ''' for Keys.A. Neither e nor Handled reaches the listener, so it cannot stop the character from
    ''' entering the box.
    ''' </summary>
    Private Sub txtZoneName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtZoneName4.KeyPress, txtZoneName3.KeyPress, txtZoneName2.KeyPress, txtZoneName1.KeyPress, txtZoneName0.KeyPress
        Dim srtAscii As Short

        srtAscii = CType(Asc(e.KeyChar), Short)

        RaiseEvent LoadFieldAction(72, 1, CShort(CType(sender, TextBox).Tag), srtAscii)

    End Sub

    ''' <summary>
    ''' No key is involved when focus leaves, so 0 fills the key argument; action 71 is the last one
    ''' the listener receives for a visit to the box.
    ''' </summary>
    Private Sub txtZoneName_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZoneName4.Leave, txtZoneName3.Leave, txtZoneName2.Leave, txtZoneName1.Leave, txtZoneName0.Leave
        RaiseEvent LoadFieldAction(71, 1, CShort(CType(sender, TextBox).Tag), 0)

    End Sub

    ''' <summary>
    ''' Description boxes follow the zone name pattern with field code 2 in place of 1.
    ''' </summary>
    Private Sub txtDescription_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescription4.Enter, txtDescription3.Enter, txtDescription2.Enter, txtDescription1.Enter, txtDescription0.Enter
        RaiseEvent SetCursor(CShort(CType(sender, TextBox).Tag))

    End Sub

    Private Sub txtDescription_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDescription4.KeyDown, txtDescription3.KeyDown, txtDescription2.KeyDown, txtDescription1.KeyDown, txtDescription0.KeyDown
        Dim srtAscii As Short

        srtAscii = CType(e.KeyCode, Short)

        RaiseEvent LoadFieldAction(73, 2, CShort(CType(sender, TextBox).Tag), srtAscii)

    End Sub

    Private Sub txtDescription_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription4.KeyPress, txtDescription3.KeyPress, txtDescription2.KeyPress, txtDescription1.KeyPress, txtDescription0.KeyPress
        Dim srtAscii As Short

        srtAscii = CType(Asc(e.KeyChar), Short)

        RaiseEvent LoadFieldAction(72, 2, CShort(CType(sender, TextBox).Tag), srtAscii)

    End Sub

    Private Sub txtDescription_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescription4.Leave, txtDescription3.Leave, txtDescription2.Leave, txtDescription1.Leave, txtDescription0.Leave
        RaiseEvent LoadFieldAction(71, 2, CShort(CType(sender, TextBox).Tag), 0)

    End Sub

    ''' <summary>
    ''' Tray number boxes follow the same pattern with field code 92.
    ''' </summary>
    Private Sub txtTrayNumber_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTrayNumber0.Enter, txtTrayNumber1.Enter, txtTrayNumber2.Enter, txtTrayNumber3.Enter, txtTrayNumber4.Enter
        RaiseEvent SetCursor(CShort(CType(sender, TextBox).Tag))

    End Sub

    Private Sub txtTrayNumber_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTrayNumber0.KeyDown, txtTrayNumber1.KeyDown, txtTrayNumber2.KeyDown, txtTrayNumber3.KeyDown, txtTrayNumber4.KeyDown
        Dim srtAscii As Short

        srtAscii = CType(e.KeyCode, Short)

        RaiseEvent LoadFieldAction(73, 92, CShort(CType(sender, TextBox).Tag), srtAscii)

    End Sub

    Private Sub txtTrayNumber_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTrayNumber0.KeyPress, txtTrayNumber1.KeyPress, txtTrayNumber2.KeyPress, txtTrayNumber3.KeyPress, txtTrayNumber4.KeyPress
        Dim srtAscii As Short

        srtAscii = CType(Asc(e.KeyChar), Short)

        RaiseEvent LoadFieldAction(72, 92, CShort(CType(sender, TextBox).Tag), srtAscii)

    End Sub

    Private Sub txtTrayNumber_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTrayNumber0.Leave, txtTrayNumber1.Leave, txtTrayNumber2.Leave, txtTrayNumber3.Leave, txtTrayNumber4.Leave
        RaiseEvent LoadFieldAction(71, 92, CShort(CType(sender, TextBox).Tag), 0)

    End Sub

    ''' <summary>
    ''' The three buttons send codes 104 to 106 with a constant new value of 0, so the code alone
    ''' carries the choice.
    ''' </summary>
    Private Sub btnDes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDes.Click
        RaiseEvent OptChange(104, 0)

    End Sub

    Private Sub btnMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMin.Click
        RaiseEvent OptChange(105, 0)

    End Sub

    Private Sub btnMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMax.Click
        RaiseEvent OptChange(106, 0)

    End Sub

    ''' <summary>
    ''' English sends "1" and Metric "0"; Default and Custom both send CStr(0), which is "0", so for
    ''' three of the four items only the codes 7 to 10 distinguish them.
    ''' </summary>
    Private Sub mnuUnitsEnglish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsEnglish.Click
        RaiseEvent UpdateUnits(7, "1")

    End Sub

    Private Sub mnuUnitsMetric_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsMetric.Click
        RaiseEvent UpdateUnits(8, "0")

    End Sub

    Private Sub mnuUnitsDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsDefault.Click
        RaiseEvent UpdateUnits(10, CStr(0))

    End Sub

    Private Sub mnuUnitsCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUnitsCustom.Click
        RaiseEvent UpdateUnits(9, CStr(0))

    End Sub

    ''' <summary>
    ''' Every help item, including the extra items at the end, passes module ID 26 and differs only
    ''' in the first code.
    ''' </summary>
    Private Sub mnuHelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContents.Click
        RaiseEvent ActivateHelp(115, 26)

    End Sub

    Private Sub mnuHelpOffices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpOffices.Click
        RaiseEvent ActivateHelp(117, 26)

    End Sub

    Private Sub mnuHelpAssistance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAssistance.Click
        RaiseEvent ActivateHelp(118, 26)

    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        RaiseEvent ActivateHelp(116, 26)

    End Sub

    ''' <summary>
    ''' Asks the listener to show picture 3; the form itself holds no picture logic.
    ''' </summary>
    Private Sub cmdRegimes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRegimes.Click
        RaiseEvent DisplayPicture(3)

    End Sub

    ''' <summary>
    ''' Hide keeps the form instance and its contents and does not raise Closing, so EraseResults is
    ''' not raised here; the tray form is activated only after this form is out of sight.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Hide()
        RaiseEvent ActivateTrays()

    End Sub

    ''' <summary>
    ''' The five warning buttons share this handler and pass their Tag as the warning index, which
    ''' must be numeric for CShort.
    ''' </summary>
    Private Sub btnWarning_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWarning0.Click, btnWarning1.Click, btnWarning2.Click, btnWarning3.Click, btnWarning4.Click
        RaiseEvent DisplayWarning(CShort(CType(sender, Button).Tag))

    End Sub

    ''' <summary>
    ''' Closing the warning panel raises no event; the panel is only hidden.
    ''' </summary>
    Private Sub cmdWClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWClose.Click
        Me.fraWarn.Visible = False

    End Sub

    ''' <summary>
    ''' Load runs once per form instance, before it is first shown, so the form starts at the top
    ''' edge 36 pixels from the left, and a form that is later hidden and shown again keeps whatever
    ''' position it had.
    ''' </summary>
    Private Sub frmTrayResults_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0

        'left position
        Me.Left = 36

    End Sub

    ''' <summary>
    ''' Handles the older Closing event; Cancel is never set here and e is not passed to the
    ''' listener, so the close goes ahead once EraseResults returns.
    ''' </summary>
    Private Sub frmTrayResults_FormClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        RaiseEvent EraseResults()

    End Sub

    ''' <summary>
    ''' The three result buttons select result types 6, 3 and 4.
    ''' </summary>
    Private Sub btnTriton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTriton.Click
        RaiseEvent SelectHPTResult(6)

    End Sub

    Private Sub btnSF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSF.Click
        RaiseEvent SelectHPTResult(3)

    End Sub

    Private Sub btnUF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUF.Click
        RaiseEvent SelectHPTResult(4)

    End Sub

    Private Sub cmdComment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdComment.Click
        RaiseEvent DisplayComment()

    End Sub

    ''' <summary>
    ''' Exit only hides this form and returns to the tray form, exactly as the Close button does, so
    ''' results survive until the form is actually closed.
    ''' </summary>
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Hide()
        RaiseEvent ActivateTrays()

    End Sub

    ''' <summary>
    ''' These extra items reuse ActivateHelp with codes 162, 242 and 241.
    ''' </summary>
    Private Sub mnuExtra1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExtra1.Click
        RaiseEvent ActivateHelp(162, 26)

    End Sub

    Private Sub mnuExtra2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExtra2.Click
        RaiseEvent ActivateHelp(242, 26)

    End Sub

    Private Sub mnuExtra3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExtra3.Click
        RaiseEvent ActivateHelp(241, 26)

    End Sub

End Class
