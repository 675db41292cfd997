' Turns the controls of this tray results form into events, so that whatever listens to the form
' does the actual work while the form itself holds almost no logic. Menu items and buttons raise
' events with fixed numeric codes. The zone name, description and tray number textboxes each come
' as five copies, and one handler per kind of input serves all five. That shared handler reads the
' row index from the sender's Tag and forwards it, so every such Tag must hold a number. Option
' Strict Off is relied on below, where Tag and sender members are used late-bound and narrowed
' implicitly.
Option Strict Off
Option Explicit On


Partial Public Class frmTrayHPTResultsXL
    Inherits System.Windows.Forms.Form

    'Delegates
    Public Delegate Sub ActivateHelpEventHandler(ByVal intCode As Short, ByVal intModuleID As Short)
    ''' <summary>
    ''' The delegates below fix the parameter lists of the events that the handlers in this class
    ''' raise. Listeners receive only the Short codes and strings passed here, not the control that
    ''' fired.
    ''' </summary>
    Public Delegate Sub ActivateLoadingsEventHandler()
    Public Delegate Sub ActivatePackingsEventHandler()
    'Preview or print the report
    Public Delegate Sub ActivateReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean)
    Public Delegate Sub ActivateTraysEventHandler()
    ''' <summary>
    ''' isExit separates a full exit from the False case, which the main-window menu item uses.
    ''' </summary>
    Public Delegate Sub CloseApplicationEventHandler(ByVal isExit As Boolean)
    Public Delegate Sub DisplayPictureEventHandler(ByVal intPictureIndex As Short)
    Public Delegate Sub EraseResultsEventHandler()
    ''' <summary>
    ''' The textbox handlers below pass intActionCode 73 from KeyDown, 72 from KeyPress and 71 from
    ''' Leave. They pass 1, 2 or 92 as intLoadFieldCode for the zone name, description and tray
    ''' number columns, and the Tag row as intIndex.
    ''' </summary>
    Public Delegate Sub LoadFieldActionEventHandler(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short)
    Public Delegate Sub MenuClickEventHandler(ByVal intCode As Short, ByVal strTxt As String)
    Public Delegate Sub OptChangeEventHandler(ByVal intCode As Short, ByVal intNewValue As Short)
    Public Delegate Sub PrintReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean)
    Public Delegate Sub SelectHPTResultEventHandler(ByVal intType As Short)
    Public Delegate Sub SetCursorEventHandler(ByVal intIndex As Short)
    Public Delegate Sub UpdateUnitsEventHandler(ByVal intCode As Short, ByVal strEqType As String)

    ''' <summary>
    ''' Passes an empty string because this menu command carries no text of its own.
    ''' </summary>
    Private Sub mnuSelectPrinter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectPrinter.Click
        RaiseEvent MenuClick(18, "")
    End Sub

    ''' <summary>
    ''' Preview and print both raise ActivateReport with 27, the same number this form passes as the
    ''' module ID in its help calls. Only isPreview differs.
    ''' </summary>
    Private Sub mnuPreviewTrayResults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreviewTrayResults.Click
        RaiseEvent ActivateReport(27, True)
    End Sub

    Private Sub mnuPrintTrayResults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrintTrayResults.Click
        RaiseEvent ActivateReport(27, False)
    End Sub

    ''' <summary>
    ''' The form hides itself before raising ActivateTrays, so the tray design window takes its
    ''' place rather than opening on top of it.
    ''' </summary>
    Private Sub mnuWindowTrayDesign_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowTrayDesign.Click
        Hide()
        RaiseEvent ActivateTrays()
    End Sub

    ''' <summary>
    ''' Unlike the tray design item, this leaves the results form visible.
    ''' </summary>
    Private Sub mnuWindowLoadings_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowLoadings.Click
        RaiseEvent ActivateLoadings()
    End Sub

    Private Sub mnuWindowMain_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowMain.Click
        'Get the main menu on focus
        RaiseEvent CloseApplication(False)
    End Sub

    ''' <summary>
    ''' One handler serves all five zone name boxes. CShort(Tag) turns the box's Tag into the row
    ''' index, so a box whose Tag is empty or non-numeric makes the cast throw.
    ''' </summary>
    Private Sub txtZoneName0_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZoneName0.Enter, txtZoneName1.Enter, txtZoneName2.Enter, txtZoneName3.Enter, txtZoneName4.Enter
        'Select the cell
        RaiseEvent SetCursor(CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))
    End Sub

    Private Sub txtZoneName0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtZoneName0.KeyDown, txtZoneName1.KeyDown, txtZoneName2.KeyDown, txtZoneName3.KeyDown, txtZoneName4.KeyDown
        ' With Option Strict Off, the Keys value from KeyCode (which carries no modifier bits) is
        ' narrowed to Short without an explicit cast.
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(73, 1, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
    End Sub

    Private Sub txtZoneName0_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtZoneName0.KeyPress, txtZoneName1.KeyPress, txtZoneName2.KeyPress, txtZoneName3.KeyPress, txtZoneName4.KeyPress
        ' Asc turns the typed character into its character code, which is sent as the last
        ' argument in place of a key code.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 1, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
    End Sub

    Private Sub txtZoneName0_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZoneName0.Leave, txtZoneName1.Leave, txtZoneName2.Leave, txtZoneName3.Leave, txtZoneName4.Leave
        ' Leave has no key to report, so 0 fills the KeyCode slot.
        RaiseEvent LoadFieldAction(71, 1, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
    End Sub

    ''' <summary>
    ''' Same pattern as the zone name handlers, with field code 2 for the five description boxes.
    ''' </summary>
    Private Sub txtDescription0_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription0.Enter, txtDescription1.Enter, txtDescription2.Enter, txtDescription3.Enter, txtDescription4.Enter
        'Select the cell
        RaiseEvent SetCursor(CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))
    End Sub

    Private Sub txtDescription0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDescription0.KeyDown, txtDescription1.KeyDown, txtDescription2.KeyDown, txtDescription3.KeyDown, txtDescription4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(73, 2, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
    End Sub

    Private Sub txtDescription0_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDescription0.KeyPress, txtDescription1.KeyPress, txtDescription2.KeyPress, txtDescription3.KeyPress, txtDescription4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 2, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
    End Sub

    Private Sub txtDescription0_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDescription0.Leave, txtDescription1.Leave, txtDescription2.Leave, txtDescription3.Leave, txtDescription4.Leave
        RaiseEvent LoadFieldAction(71, 2, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
    End Sub

    ''' <summary>
    ''' Same pattern again, with field code 92 for the five tray number boxes.
    ''' </summary>
    Private Sub txtTrayNumber0_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTrayNumber0.Enter, txtTrayNumber1.Enter, txtTrayNumber2.Enter, txtTrayNumber3.Enter, txtTrayNumber4.Enter
        'Select the cell
        RaiseEvent SetCursor(CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))
    End Sub

    Private Sub txtTrayNumber0_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTrayNumber0.KeyDown, txtTrayNumber1.KeyDown, txtTrayNumber2.KeyDown, txtTrayNumber3.KeyDown, txtTrayNumber4.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        RaiseEvent LoadFieldAction(73, 92, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyCode)
    End Sub

    Private Sub txtTrayNumber0_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTrayNumber0.KeyPress, txtTrayNumber1.KeyPress, txtTrayNumber2.KeyPress, txtTrayNumber3.KeyPress, txtTrayNumber4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        RaiseEvent LoadFieldAction(72, 92, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), KeyAscii)
    End Sub

    Private Sub txtTrayNumber0_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTrayNumber0.Leave, txtTrayNumber1.Leave, txtTrayNumber2.Leave, txtTrayNumber3.Leave, txtTrayNumber4.Leave
        RaiseEvent LoadFieldAction(71, 92, CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
    End Sub

    ''' <summary>
    ''' The three buttons raise OptChange with codes 104, 105 and 106 and always pass 0 as the new
    ''' value, so only the code tells the listener which button was pressed.
    ''' </summary>
    Private Sub btnDes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDes.Click
        RaiseEvent OptChange(104, 0)
    End Sub

    Private Sub btnMin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnMin.Click
        RaiseEvent OptChange(105, 0)
    End Sub

    Private Sub btnMax_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnMax.Click
        RaiseEvent OptChange(106, 0)
    End Sub

    ''' <summary>
    ''' Each units item pairs a numeric code with an equipment-type name: English 7, Metric 8,
    ''' Custom 9 and Default 10.
    ''' </summary>
    Private Sub mnuUnitsEnglish_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsEnglish.Click
        RaiseEvent UpdateUnits(7, "EqTypeEnglish")
    End Sub

    Private Sub mnuUnitsMetric_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsMetric.Click
        RaiseEvent UpdateUnits(8, "EqTypeMetric")
    End Sub

    Private Sub mnuUnitsDefault_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsDefault.Click
        RaiseEvent UpdateUnits(10, "EqTypeDefault")
    End Sub

    Private Sub mnuUnitsCustom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsCustom.Click
        RaiseEvent UpdateUnits(9, "EqTypeCustom")
    End Sub

    ''' <summary>
    ''' Every help entry passes 27 as the module ID and differs only in its code.
    ''' </summary>
    Private Sub mnuHelpContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpContents.Click
        RaiseEvent ActivateHelp(115, 27)
    End Sub

    Private Sub mnuHelpOffices_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpOffices.Click
        RaiseEvent ActivateHelp(117, 27)
    End Sub

    Private Sub mnuHelpAssistance_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAssistance.Click
        RaiseEvent ActivateHelp(118, 27)
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click
        RaiseEvent ActivateHelp(116, 27)
    End Sub

    ''' <summary>
    ''' Does the same as the print menu item: ActivateReport with 27 and no preview.
    ''' </summary>
    Private Sub cmdPrintRep_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrintRep.Click
        RaiseEvent ActivateReport(27, False)
    End Sub

    ''' <summary>
    ''' One handler for all five warning buttons. It raises no event and instead shows the fraWarn
    ''' panel directly, bringing it to the front so other controls cannot cover it.
    ''' </summary>
    Private Sub btnWarning0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnWarning0.Click, btnWarning1.Click, btnWarning2.Click, btnWarning3.Click, btnWarning4.Click
        With fraWarn
            .BringToFront()
            .Visible = True
            ' Tag is zero-based, so the late-bound Tag + 1 gives the tray number shown. Str puts a
            ' leading space before positive numbers, so Tag 0 yields "Feedpipe nozzle Warning -
            ' Tray  1", with two spaces.
            txtTitleBar.Text = "Feedpipe nozzle Warning - Tray " & Str(CType(eventSender, System.Windows.Forms.Button).Tag + 1)
        End With
    End Sub

    ''' <summary>
    ''' Only hides the panel; its title text stays until the next warning button overwrites it.
    ''' </summary>
    Private Sub cmdWClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWClose.Click
        fraWarn.Visible = False
    End Sub

    ''' <summary>
    ''' Places the form at the top of the screen, 72 pixels from the left, every time it loads.
    ''' </summary>
    Private Sub frmTrayHPTResultsXL_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Top = 0
        Left = 72
    End Sub

    ''' <summary>
    ''' Handles the older Closing event and never sets Cancel, so closing always goes ahead and
    ''' always raises EraseResults first.
    ''' </summary>
    Private Sub frmTrayHPTResultsXL_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        RaiseEvent EraseResults()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on the radio button being cleared as well as on the one being set. The
    ''' Checked test keeps a single switch from raising two events.
    ''' </summary>
    Public Sub optTypes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optTriton.CheckedChanged, optUltrafrac.CheckedChanged, optSuperfrac.CheckedChanged
        ' Tag is narrowed to Short implicitly, and eventSender.Checked below is resolved
        ' late-bound, both of which need Option Strict Off.
        Dim index As Short = CType(eventSender, System.Windows.Forms.RadioButton).Tag
        Dim Checked As Boolean = eventSender.Checked

        If Checked Then
            ' Maps the button's Tag to a result type: 0 gives 3, 1 gives 4 and 2 gives 6. Any
            ' other Tag falls through, and no event is raised.
            Select Case index
                Case 0
                    RaiseEvent SelectHPTResult(3)
                Case 1
                    RaiseEvent SelectHPTResult(4)
                Case 2
                    RaiseEvent SelectHPTResult(6)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Close and the Exit menu both hide the form and go back to tray design, the same as the tray
    ''' design menu item. The form is not closed here, so the Closing handler and EraseResults do
    ''' not run.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Visible = False
        RaiseEvent ActivateTrays()
    End Sub

    Private Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Visible = False
        RaiseEvent ActivateTrays()
    End Sub

    ''' <summary>
    ''' The regimes button and the three tray type buttons share one handler. Each passes its own
    ''' Tag as the picture index, so those Tags must hold numbers.
    ''' </summary>
    Private Sub btnRegimes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnRegimes.Click, btnTriton.Click, btnUltrafrac.Click, btnSuperfrac.Click
        RaiseEvent DisplayPicture(CShort(CType(eventSender, System.Windows.Forms.Button).Tag))
    End Sub

    ''' <summary>
    ''' The numbered help items follow the same pattern as the other help entries, with module ID 27
    ''' and codes 162, 242 and 241.
    ''' </summary>
    Private Sub mnuHelpItem9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpItem9.Click
        RaiseEvent ActivateHelp(162, 27)
    End Sub

    Private Sub mnuHelpItem5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpItem5.Click
        RaiseEvent ActivateHelp(242, 27)
    End Sub

    Private Sub mnuHelpItem2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpItem2.Click
        RaiseEvent ActivateHelp(241, 27)
    End Sub

End Class
