Option Strict Off
Option Explicit On

Imports KGTrayCalcDesign


Partial Public Class frmTrayResultsXL
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Help requests carry a topic code and a module ID. Every handler in this form passes 26 as
	''' the module, the same number used for the tray results report, so the two numbers have to
	''' change together.
	''' </summary>
	Public Delegate Sub ActivateHelpEventHandler(ByVal intCode As Short, ByVal intModuleID As Short)
	Public Delegate Sub ActivateLoadingsEventHandler()
	Public Delegate Sub ActivateMeshpadEventHandler()
	Public Delegate Sub ActivatePackingsEventHandler()
	''' <summary>
	''' The first argument picks the report, 11 for tray design or 26 for tray results, and
	''' isPreview chooses preview over printing.
	''' </summary>
	Public Delegate Sub ActivateReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean)
	Public Delegate Sub ActivateTraysEventHandler()
	''' <summary>
	''' Handlers in this form pass only False, so a request with isExit True never starts here.
	''' </summary>
	Public Delegate Sub CloseApplicationEventHandler(ByVal isExit As Boolean)
	Public Delegate Sub DisplayCommentEventHandler()
	Public Delegate Sub DisplayPictureEventHandler(ByVal intPictureIndex As Short)
	Public Delegate Sub DisplayWarningEventHandler(ByVal intIndex As Short)
	Public Delegate Sub EraseResultsEventHandler()
	''' <summary>
	''' One delegate carries every zone line edit. It sends action 73, 72 or 71 for key down, key
	''' press or leave, field 1, 2 or 92, the row from the box's Tag, and the key, which is 0 on
	''' leave.
	''' </summary>
	Public Delegate Sub LoadFieldActionEventHandler(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short)
	''' <summary>
	''' The codes raised here are 12, 15, 17 and 18. The text is empty except when a saved file
	''' entry sends its caption under code 12.
	''' </summary>
	Public Delegate Sub MenuClickEventHandler(ByVal intCode As Short, ByVal strTxt As String)
	''' <summary>
	''' Only 104, 105 and 106 are raised, each with a new value of 0, so the receiver has to act on
	''' the code alone.
	''' </summary>
	Public Delegate Sub OptChangeEventHandler(ByVal intCode As Short, ByVal intNewValue As Short)
	Public Delegate Sub PrintReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean)
	''' <summary>
	''' The type is 3, 4 or 6, depending on which of the three result buttons was pressed.
	''' </summary>
	Public Delegate Sub SelectHPTResultEventHandler(ByVal intType As Short)
	Public Delegate Sub SetCursorEventHandler(ByVal intIndex As Short)
	''' <summary>
	''' The units code is 7, 8, 9 or 10. The text is "1" only for code 7, and the other three codes
	''' send "0".
	''' </summary>
	Public Delegate Sub UpdateUnitsEventHandler(ByVal intCode As Short, ByVal strEqType As String)

	
	''' <summary>
	''' Like the Close button, this returns to the trays window instead of ending the program.
	''' </summary>
	Private Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
		' The form is hidden, not closed, so this instance stays alive and the host can show the
		' trays window again.
		Me.Hide()
		' This is raised after Hide, so the host shows the trays window once this form is already
		' out of view.
		RaiseEvent ActivateTrays()
	End Sub
	
	''' <summary>
	''' This handler is wired to mnuExtra2 through its Handles clause, and the handler name has no
	''' effect on that. Check the Handles clause before renaming or moving menu items.
	''' </summary>
	Private Sub mnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExtra2.Click
        ' All three help menus send module 26, and only the topic code differs between them.
        RaiseEvent ActivateHelp(162, 26)
	End Sub
	''' <summary>
	''' Triggered by mnuExtra3, this sends topic 242.
	''' </summary>
	Private Sub mnuLoading_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExtra3.Click
        RaiseEvent ActivateHelp(242, 26)
    End Sub
    ''' <summary>
    ''' Triggered by mnuExtra4, this sends topic 241.
    ''' </summary>
    Private Sub mnuPacking_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExtra4.Click
        RaiseEvent ActivateHelp(241, 26)

    End Sub

#Region "Handlers as in frmTrayResults"
    ''' <summary>
    ''' Load runs once per form instance, before the first display. Showing the form again after a
    ''' Hide does not rerun it, so a window the user moved keeps its new position.
    ''' </summary>
    Private Sub frmTrayResultsXL_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The window opens at the top of the screen, 36 pixels from the left edge.
        Me.Top = 0
        Me.Left = 36
    End Sub
    ''' <summary>
    ''' Closing fires on a real close but not on Hide. Results are therefore erased only when the
    ''' form is actually closed, while the Close button and the Exit menu keep them.
    ''' </summary>
    Private Sub frmTrayResultsXL_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        RaiseEvent EraseResults()
    End Sub
    ''' <summary>
    ''' Code 12 with an empty text asks for a new case.
    ''' </summary>
    Private Sub mnuNewCase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNewCase.Click
        RaiseEvent MenuClick(12, "")
    End Sub
    Private Sub mnuSaveCaseAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveCaseAs.Click
        RaiseEvent MenuClick(15, "")
    End Sub
    Private Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        RaiseEvent MenuClick(17, "")
    End Sub
    Private Sub mnuSelectPrinter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectPrinter.Click
        RaiseEvent MenuClick(18, "")
    End Sub
    ''' <summary>
    ''' The cast requires the sender to be a System.Windows.Forms.MenuItem. Because one handler
    ''' serves all four entries, the caption comes from whichever item was clicked.
    ''' </summary>
    Private Sub mnuSavedFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSavedFile1.Click, mnuSavedFile2.Click, mnuSavedFile3.Click, mnuSavedFile4.Click
        ' Each saved file entry sends its caption with the New Case code.
        RaiseEvent MenuClick(12, CType(eventSender, System.Windows.Forms.MenuItem).Text)
    End Sub
    ''' <summary>
    ''' Open Case and the main window item raise the same CloseApplication(False), so the receiver
    ''' cannot tell which of the two was clicked.
    ''' </summary>
    Private Sub mnuOpenCase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenCase.Click, mnuWindowMain.Click
        RaiseEvent CloseApplication(False)
    End Sub
    Private Sub mnuPreviewTrayDesign_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreviewTrayDesign.Click
        RaiseEvent ActivateReport(11, True)
    End Sub
    ''' <summary>
    ''' The print menu item and the toolbar button share this handler, and False means print rather
    ''' than preview.
    ''' </summary>
    Private Sub cmdPrintRep_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrintTrayDesign.Click, cmdPrintRep.Click
        RaiseEvent ActivateReport(11, False)
    End Sub
    Private Sub mnuPreviewTrayResults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreviewTrayResults.Click
        RaiseEvent ActivateReport(26, True)
    End Sub
    ''' <summary>
    ''' Report 26 is printed by both the results menu item and the results button.
    ''' </summary>
    Private Sub cmdPrintRes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrintTrayResults.Click, cmdPrintRes.Click
        RaiseEvent ActivateReport(26, False)
    End Sub
    Private Sub mnuWindowPacking_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowPacking.Click
        RaiseEvent ActivatePackings()
    End Sub
    ''' <summary>
    ''' Wired to mnuExtra6, this asks the host to show the meshpad window.
    ''' </summary>
    Private Sub mnuWindowMeshpad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExtra6.Click
        RaiseEvent ActivateMeshpad()
    End Sub
    Private Sub mnuWindowTrayDesign_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowTrayDesign.Click
        RaiseEvent ActivateTrays()
    End Sub
    Private Sub mnuWindowLoadings_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowLoadings.Click
        RaiseEvent ActivateLoadings()
    End Sub
    Private Sub mnuUnitsEnglish_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsEnglish.Click
        RaiseEvent UpdateUnits(7, "1")
    End Sub
    Private Sub mnuUnitsMetric_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsMetric.Click
        RaiseEvent UpdateUnits(8, "0")
    End Sub
    ''' <summary>
    ''' Default (10) and Custom (9) send the same "0" as Metric, so only the code separates the
    ''' three requests.
    ''' </summary>
    Private Sub mnuUnitsDefault_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsDefault.Click
        RaiseEvent UpdateUnits(10, "0")
    End Sub
    Private Sub mnuUnitsCustom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnitsCustom.Click
        RaiseEvent UpdateUnits(9, "0")
    End Sub
    Private Sub mnuHelpContents_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpContents.Click
        RaiseEvent ActivateHelp(115, 26)
    End Sub
    Private Sub mnuHelpOffices_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpOffices.Click
        RaiseEvent ActivateHelp(117, 26)
    End Sub
    Private Sub mnuHelpAssistance_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAssistance.Click
        RaiseEvent ActivateHelp(118, 26)
    End Sub
    Private Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click
        RaiseEvent ActivateHelp(116, 26)
    End Sub
    Private Sub btnDes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDes.Click
        ' Design, minimum and maximum cases are 104, 105 and 106.
        RaiseEvent OptChange(104, 0)
    End Sub
    Private Sub btnMin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnMin.Click
        RaiseEvent OptChange(105, 0)
    End Sub
    Private Sub btnMax_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnMax.Click
        RaiseEvent OptChange(106, 0)
    End Sub
    ''' <summary>
    ''' The SF, UF and Triton buttons send types 3, 4 and 6.
    ''' </summary>
    Private Sub btnSF_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSF.Click
        RaiseEvent SelectHPTResult(3)
    End Sub
    Private Sub btnUF_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnUF.Click
        RaiseEvent SelectHPTResult(4)
    End Sub
    Private Sub btnTriton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnTriton.Click
        RaiseEvent SelectHPTResult(6)
    End Sub
    Private Sub btnWarning_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnWarning0.Click, btnWarning1.Click, btnWarning2.Click, btnWarning3.Click, btnWarning4.Click
        ' CShort converts the Tag text, so a Tag of "3" selects row 3. A Tag that is not numeric
        ' throws InvalidCastException, and a Tag of Nothing gives 0.
        RaiseEvent DisplayWarning(CShort(CType(eventSender, System.Windows.Forms.Button).Tag))
    End Sub
    ''' <summary>
    ''' Hide keeps the instance and its results, so the Closing handler does not run and
    ''' EraseResults is not raised.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Hide()
        RaiseEvent ActivateTrays()
    End Sub
    Private Sub cmdComment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdComment.Click
        RaiseEvent DisplayComment()
    End Sub
    Private Sub cmdRegimes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRegimes.Click
        RaiseEvent DisplayPicture(3)
    End Sub
    Private Sub cmdWClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWClose.Click
        ' This affects only the panel on this form. Nothing is raised, so the host keeps whatever
        ' warning state it already had.
        Me.fraWarn.Visible = False
    End Sub

    ''' <summary>
    ''' The load field of a zone line box: 1 zone name, 2 description, 92 tray number.
    ''' </summary>
    Private Function intZoneField(ByVal eventSender As System.Object) As Short
        ' TrimEnd strips trailing digits 0 to 4, so "txtDescription3" becomes "txtDescription" and
        ' matches the second case. A row digit above 4 would not be stripped, and the name would
        ' fall to Case Else.
        Select Case CType(eventSender, System.Windows.Forms.TextBox).Name.TrimEnd("01234".ToCharArray)
            Case "txtZoneName"
                intZoneField = 1
            Case "txtDescription"
                intZoneField = 2
            Case Else
                ' Case Else catches the tray number boxes and every other name. A new text box
                ' added to these handlers is therefore treated as field 92 unless a case is added
                ' for it.
                intZoneField = 92
        End Select
    End Function
    ''' <summary>
    ''' One handler serves all fifteen zone boxes, five rows of three. The Tag supplies the row
    ''' passed to SetCursor.
    ''' </summary>
    Private Sub txtZone_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZoneName0.Enter, txtDescription0.Enter, txtTrayNumber0.Enter, txtZoneName1.Enter, txtDescription1.Enter, txtTrayNumber1.Enter, txtZoneName2.Enter, txtDescription2.Enter, txtTrayNumber2.Enter, txtZoneName3.Enter, txtDescription3.Enter, txtTrayNumber3.Enter, txtZoneName4.Enter, txtDescription4.Enter, txtTrayNumber4.Enter
        RaiseEvent SetCursor(CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag))
    End Sub
    Private Sub txtZone_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtZoneName0.KeyDown, txtDescription0.KeyDown, txtTrayNumber0.KeyDown, txtZoneName1.KeyDown, txtDescription1.KeyDown, txtTrayNumber1.KeyDown, txtZoneName2.KeyDown, txtDescription2.KeyDown, txtTrayNumber2.KeyDown, txtZoneName3.KeyDown, txtDescription3.KeyDown, txtTrayNumber3.KeyDown, txtZoneName4.KeyDown, txtDescription4.KeyDown, txtTrayNumber4.KeyDown
        ' KeyCode carries no modifier bits, so the CShort conversion fits. Pressing A sends 65
        ' whether or not Shift is held.
        RaiseEvent LoadFieldAction(73, intZoneField(eventSender), CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), CShort(eventArgs.KeyCode))
    End Sub
    Private Sub txtZone_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtZoneName0.KeyPress, txtDescription0.KeyPress, txtTrayNumber0.KeyPress, txtZoneName1.KeyPress, txtDescription1.KeyPress, txtTrayNumber1.KeyPress, txtZoneName2.KeyPress, txtDescription2.KeyPress, txtTrayNumber2.KeyPress, txtZoneName3.KeyPress, txtDescription3.KeyPress, txtTrayNumber3.KeyPress, txtZoneName4.KeyPress, txtDescription4.KeyPress, txtTrayNumber4.KeyPress
        ' Asc returns the character code in the current ANSI code page. The Enter key, for
        ' example, arrives here as 13.
        RaiseEvent LoadFieldAction(72, intZoneField(eventSender), CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), CShort(Asc(eventArgs.KeyChar)))
    End Sub
    Private Sub txtZone_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZoneName0.Leave, txtDescription0.Leave, txtTrayNumber0.Leave, txtZoneName1.Leave, txtDescription1.Leave, txtTrayNumber1.Leave, txtZoneName2.Leave, txtDescription2.Leave, txtTrayNumber2.Leave, txtZoneName3.Leave, txtDescription3.Leave, txtTrayNumber3.Leave, txtZoneName4.Leave, txtDescription4.Leave, txtTrayNumber4.Leave
        ' Leave sends 0 as the key, so the receiver has to check for action 71 before treating
        ' that value as a keystroke.
        RaiseEvent LoadFieldAction(71, intZoneField(eventSender), CShort(CType(eventSender, System.Windows.Forms.TextBox).Tag), 0)
    End Sub
#End Region

End Class


    ''' <summary>
    ''' These helpers serve the tray result forms: index pairing, an area factor, field locking,
    ''' labels and values for the last result rows, and valve type names. The class holds no fields,
    ''' so each call depends only on its arguments.
    ''' </summary>
    Public Class TraySupport
        ''' <summary>
        ''' Maps indices between paired ranges in both directions: 7-9 and 33-35, 13 and 36, 15-21
        ''' and 37-43, 23-24 and 44-45. For example, 8 gives 34 and 34 gives 8. Any index not listed
        ''' returns 0.
        ''' </summary>
        Public Function OffcIndex2(ByVal intIndex1 As Short) As Short
            ' There is no Case Else and no initial assignment, so an unlisted index returns the
            ' Short default of 0. The pairs are symmetric, so applying the function twice to any
            ' listed index gives that index back.
            Select Case intIndex1
                Case 7, 8, 9
                    ' Here 7, 8 and 9 map to 33, 34 and 35.
                    OffcIndex2 = intIndex1 + 26
                Case 13
                    OffcIndex2 = 36
                Case 15, 16, 17, 18, 19, 20, 21
                    ' The range 15 to 21 shifts by 22, so 15 gives 37 and 21 gives 43.
                    OffcIndex2 = intIndex1 + 22
                Case 23, 24
                    ' Here 23 gives 44 and 24 gives 45.
                    OffcIndex2 = intIndex1 + 21
                Case 33, 34, 35
                    OffcIndex2 = intIndex1 - 26
                Case 36
                    OffcIndex2 = 13
                Case 37, 38, 39, 40, 41, 42, 43
                    ' The reverse ranges subtract the same offsets, so 40 gives 18.
                    OffcIndex2 = intIndex1 - 22
                Case 44, 45
                    OffcIndex2 = intIndex1 - 21
            End Select
        End Function
        ''' <summary>
        ''' The factor starts at 1 and can only be raised to 2. For example, 4 passes with type 3
        ''' give 2, while 3 passes with type 1, or 2 passes with type 2, give 1.
        ''' </summary>
        Public Function AreaFactor(ByVal mintPasses As Short, ByVal intDcmType As Short) As Double
            AreaFactor = 1

            ' Or evaluates both comparisons, which has no side effect here.
            Dim isTwoOrFourPasses As Boolean

            'Correzione per stage doppio turno
            isTwoOrFourPasses = (mintPasses = 2) Or (mintPasses = 4)

            ' The factor is 2 only for 2 or 4 passes combined with type 1, 3 or 4. Every other
            ' combination keeps 1.
            If isTwoOrFourPasses Then
                If intDcmType = 1 Or intDcmType = 3 Or intDcmType = 4 Then
                    AreaFactor = 2

                End If

            End If
        End Function
        'UPGRADE_NOTE: Object objField may not be destroyed until it is explicitly set to Nothing. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        Public Sub ArrangeField(ByVal isAvailable As Boolean, ByRef objField As Object)

            ' The field is late-bound, so it must expose BackColor, ReadOnly and TabStop, or this
            ' fails at run time. A locked field is greyed and skipped by the Tab key.
            If isAvailable Then
                ' These property sets are late-bound, which Option Strict Off allows. objField is
                ' passed ByRef but is never reassigned; only its properties change.
                objField.BackColor = System.Drawing.Color.White
                objField.ReadOnly = False
                objField.TabStop = True
            Else
                ' Silver with ReadOnly set means the user sees the value but cannot edit it.
                objField.BackColor = System.Drawing.Color.Silver
                objField.ReadOnly = True
                objField.TabStop = False

            End If

        End Sub
        ''' <summary>
        ''' Result rows 20, 21 and 22 fill in order, and rows that are switched off are skipped.
        ''' With no turndown but a unit flow row, the flow goes in 20, "% of Flood" in 21, and 22
        ''' stays empty.
        ''' </summary>
        Public Sub LastResultsTexts(ByVal isTurndownHere As Boolean, ByVal isUnitRefHere As Boolean, ByVal isHeavies As Boolean, ByRef strName20 As String, ByRef strName21 As String, ByRef strName22 As String)
            ' varCell holds the flow label chosen below and is then reused for "% of Flood".
            Dim varCell As String
            Dim intIndex As Short

            ' intIndex is the next free result row. It starts at 20 and advances by one for each
            ' row that is switched on.
            intIndex = 20

            ' Clearing all three first means an unused slot comes back empty rather than keeping
            ' the caller's earlier text.
            strName20 = ""
            strName21 = ""
            strName22 = ""

            ' When turndown is present, it always claims row 20.
            If isTurndownHere Then
                strName20 = "Turndown (%)"
                intIndex = 21
            End If
            If isUnitRefHere Then
                ' With heavies the label is "Light Lift  (Mt/h)", written with two spaces, and
                ' otherwise it is "Vapor Flow (Kg/h)". The text is returned exactly as written.
                If isHeavies Then
                    varCell = "Light Lift  (Mt/h)"
                Else
                    varCell = "Vapor Flow (Kg/h)"
                End If
                ' The index here can only be 20 or 21, so Case Else always means slot 21.
                Select Case intIndex
                    Case 20
                        strName20 = varCell
                    Case Else

                        strName21 = varCell
                End Select
                ' With all three flags on, turndown takes 20, the flow takes 21, the index becomes
                ' 22, and "% of Flood" lands in 22.
                intIndex = intIndex + 1


            End If


            ' With both flags off, the index stays 20, so "% of Flood" is the only label and sits
            ' in row 20.
            varCell = "% of Flood"


            ' "% of Flood" always goes in the first free slot, which is never past 22.
            Select Case intIndex
                Case 20
                    strName20 = varCell
                Case 21
                    strName21 = varCell
                Case 22
                    strName22 = varCell
            End Select

        End Sub
        ''' <summary>
        ''' Uses the same slot order as LastResultsTexts, so each value lines up with its label. Any
        ''' change to the order has to be made in both methods.
        ''' </summary>
        Public Sub LastResultsValues(ByVal mLoad As TrDZone, ByVal isTurndownHere As Boolean, ByVal isUnitRefHere As Boolean, ByVal isHeavies As Boolean, ByRef strValue20 As String, ByRef strValue21 As String, ByRef strValue22 As String)

            Dim varCell As String
            Dim intIndex As Short

            ' The index starts at 20 and advances exactly where LastResultsTexts advances.
            intIndex = 20

            ' Clearing all three values keeps unused slots empty, matching the empty labels.
            strValue20 = ""
            strValue21 = ""
            strValue22 = ""

            If isTurndownHere Then
                ' "#,##0.0" groups thousands and rounds to one decimal, so 1234.56 shows as
                ' "1,234.6".
                strValue20 = Format(mLoad.pctTurnDown, "#,##0.0")
                intIndex = 21
            End If
            'LightLift
            If isUnitRefHere Then
                ' When the flag is off, the row shows "Not Available" instead of a number. With
                ' heavies, the light and heavy flows are joined as, for example, "1,234.5 /
                ' 678.9".
                If mLoad.isUnitRefLightsOK Then
                    ' "Not Available" replaces only the flow value. The matching label from
                    ' LastResultsTexts still names the row.
                    varCell = Format(mLoad.UnitRefLights, "#,##0.0")
                    If isHeavies Then
                        ' The heavy value is appended only when isUnitRefLightsOK is true and
                        ' isHeavies is set.
                        varCell = varCell & " / " & Format(mLoad.UnitRefHeavys, "#,##0.0")
                    End If
                Else
                    varCell = "Not Available"
                End If
                Select Case intIndex
                    Case 20
                        strValue20 = varCell

                    Case Else

                        strValue21 = varCell
                End Select
                intIndex = intIndex + 1


            End If


            ' The flood percentage uses the same format, so 87.04 shows as "87.0". It always fills
            ' the last slot in use.
            varCell = Format(mLoad.pctFldEq13, "#,##0.0")


            ' With turndown on and unit flow off, value 20 is the turndown, value 21 is the flood
            ' percentage, and value 22 stays empty.
            Select Case intIndex
                Case 20
                    strValue20 = varCell
                Case 21
                    strValue21 = varCell
                Case 22
                    strValue22 = varCell
            End Select

        End Sub
        ''' <summary>
        ''' Select Case matches by value, so the listed order of the cases, such as 7 before 6 or 24
        ''' before 15, does not matter.
        ''' </summary>
        Public Function strValveTypeName(ByVal isMaxFrac As Boolean, ByVal intValveType As Short) As String
            ' The isMaxFrac flag overrides the valve type. Codes that are not listed return
            ' "Unknown".
            If isMaxFrac Then
                ' Code 1 returns the same "Valves", so the name alone does not show whether
                ' isMaxFrac was set.
                strValveTypeName = "Valves"
            Else
                Select Case intValveType
                    Case 0
                        strValveTypeName = "High Efficiency"
                    Case 1
                        strValveTypeName = "Valves"
                    Case 2
                        strValveTypeName = "Y Valves"
                    Case 7
                        strValveTypeName = "Multi Downcomers"
                    Case 9
                        strValveTypeName = "SuperFrac"
                    Case 6
                        strValveTypeName = "Multi Downcomers Plates"
                    Case 24
                        strValveTypeName = "As Above (HiTray)"
                    Case 15
                        strValveTypeName = "VSTSS Intensified Plates"
                    Case Else
                        ' Any code not listed, including negative ones, lands here.
                        strValveTypeName = "Unknown"
                End Select
            End If
        End Function

       
    End Class
