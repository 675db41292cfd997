' Starts the program, lets the user set preferences, and turns keyboard and click events from the
' case list into selection changes. InitializeOBDEFEN reads settings with GetSetting, finds the
' install folder, and then does one of two things: it passes a command-line file to
' DalroTia.LoadingsMain, or it loads the list and shows either frmQuotes or the large-font
' frmQuotesXL. GetPreferences shows frmTools as a modal dialog, and frmTools raises SetPreferences
' to save the choices; changing the font size there swaps which list form is visible. Both list
' forms raise the same KeyAction and LoadCase events, and the handlers share the module-level row,
' column, top and quote indexes.
Option Strict Off
Option Explicit On
Imports AlleRio
Imports KGDefinitions.Public_Module
Imports KGDESIGN.Support_SI
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports VelteRio
Imports KGUnitConversion.UConv


Partial Module ObdeFenMain

	''' <summary>
	''' Used only to check whether the help file exists under a candidate install folder.
	''' </summary>
	Private _fileUtility As UtType
    Private isA4Paper As Boolean
    Private mGlobalInfo As GlobalInfo
	Private mfrmGlobalMenus As frmGlobalMenus
	''' <summary>
	''' Created only when a file name arrives on the command line; otherwise it stays Nothing.
	''' </summary>
	Private WithEvents mLoadings As DalroTia.LoadingsMain

    Private WithEvents mfrmQuotes As frmQuotes
    Private WithEvents mfrmQuotesXL As frmQuotesXL
    Private WithEvents mfrmTools As frmTools
    Private WithEvents mUConv As UConv
    Private isMetricDefaultUnits As Boolean
    Private strActiveFileName As String
    Private mintQuoteIndex As Short
    Public strVersionNumber As String

    Private strUserName As String
	Private strCompany As String
	Private intUnitID As Short
	Private mintPaperSizeID As Short
	Private isExtractor As Boolean
	Private isStripperAlt As Boolean
	Private intMaxLines As Short
	Private intMaxCases As Short
	Private intDisplayedCases As Short
	Private intQuotes As Short
	Private mTextFilesPath As String
	Private mQuotes As clsQinfo

	'Group #3
	Private mSimCase As BrivaRix.SimCase
    Private WithEvents mfrmTwr As BrivaRix.frmTwr
	Private WithEvents mfrmAbout As frmAbout
	Public WithEvents mfrmReportViewer As frmReportViewer
	Private WithEvents mfrmDisclaimer As frmDisclaimer
	Private WithEvents mfrmAssist As frmAssist

	Private intSaveButtonNumber As Short
	Private mKGHPPath As String
	Private mstrSimFileName As String
	Private mstrObdeFenPath As String
	Private isCutsOpen As Boolean

	''' <summary>
	''' Selection state shared by the grid handlers; SelectLine and DisplayLine work from these
	''' values.
	''' </summary>
	Private mintActionCode As Short
	Private mintRowIndex As Short
	Private mintColIndex As Short
	Private mintTopIndex As Short
	Private mintSortRuleID As Short

	Private intYTwips As Double
	''' <summary>
	''' True when the selection moves within the displayed page, and False when the handlers reload
	''' the list to scroll it.
	''' </summary>
	Private misAutomaticScrollAction As Boolean
	Private isLargeFonts As Boolean
	Private isRefreshNeeded As Boolean
	Private isSavedSimFile As Boolean

	Private mintDayModified As Short
	Private mintMonthModified As Short
	Private mintYearModified As Short

	Private isPrirarex As Boolean
	Private isNewUser As Boolean


    ''' <summary>
    ''' The forms are created before any settings are read because GetPreferences fills and shows
    ''' mfrmTools. A value above 1 sets isPrirarex, which locks the company box and lets
    ''' GetPreferences accept an empty user name.
    ''' </summary>
    Public Sub InitializeOBDEFEN(ByVal intUserPref As Short)
        intMaxLines = 26
        intYTwips = 15.4
        _fileUtility = New UtType
        mUConv = New UConv
        mfrmQuotes = New frmQuotes
        mfrmQuotesXL = New frmQuotesXL
        mfrmTools = New frmTools
        If intUserPref > 1 Then
            isPrirarex = True
            mfrmTools.txtCompany.ReadOnly = True
            mfrmTools.txtCompany.BackColor = Color.Silver
        Else
            isPrirarex = False
            mfrmTools.txtCompany.ReadOnly = False
            mfrmTools.txtCompany.BackColor = Color.White
        End If
        mfrmGlobalMenus = New frmGlobalMenus
        mGlobalInfo = New GlobalInfo
        mfrmTwr = New BrivaRix.frmTwr
        ' A non-empty command line means a file should be opened directly instead of showing the
        ' list.
        strActiveFileName = VB.Trim(VB.Command())

        strUserName = GetSetting("KGHPCV", "Param", "UserName")
        strCompany = GetSetting("KGHPCV", "Param", "CompanyName")
        Dim strVersionFromConfig As String
        Dim intJ As Short
        strVersionFromConfig = GetSetting("ObdeFen50", "User", "Version")
        ' Access is granted only on an exact string match, so strVersionNumber must be assigned
        ' before this call.
        If strVersionFromConfig = strVersionNumber Then
            mGlobalInfo.isKGHPAccess = True
        Else
            mGlobalInfo.isKGHPAccess = False
        End If
        isNewUser = False
        ' A first run has no stored user name and is not isPrirarex; it forces the preferences
        ' dialog. Otherwise units, paper size and fonts come from intSystemNumber, and any font
        ' value other than 1 means large fonts.
        If (Len(strUserName) = 0 And Not isPrirarex) Then
            isNewUser = True
            frmDisclaimer.DefInstance.Visible = False
            GetPreferences()
        Else
            intUnitID = intSystemNumber("Units")
            ' The unit ID is mirrored into a second registry key, as SetPreferences also does.
            SaveSetting("KGHPUsId1", "Pack1", "KGHPUserUnits", CStr(intUnitID))
            mintPaperSizeID = intSystemNumber("PaperSize")
            intJ = intSystemNumber("Fonts")
            If intJ = 1 Then
                isLargeFonts = False
                Else
                isLargeFonts = True
            End If
        End If

        'Get program path from Registry
        mstrObdeFenPath = GetSetting("KGHPCV", "Param", "DefDir") 'No "w" here
        Dim intTimeSeed As Integer
        '**************************************begin
        If _fileUtility.isFile(mstrObdeFenPath & "/EVROVEL-TOWER Software v 5.4.chm") = False Then
            If mstrObdeFenPath = "" Then
                mstrObdeFenPath = "C:/Program Files (x86)/EVROVEL-TOWER Software v 5.4"
            Else
                If _fileUtility.isFile(mstrObdeFenPath & "/EVROVEL-TOWER Software v 5.4.chm") = False Then
                    mstrObdeFenPath = "C:/Program Files (x86)/EVROVEL-TOWER Software v 5.4"
                End If
            End If
            If _fileUtility.isFile(mstrObdeFenPath & "/EVROVEL-TOWER Software v 5.4.chm") = False Then
                mstrObdeFenPath = "C:/Program Files/EVROVEL-TOWER Software v 5.4"
                If _fileUtility.isFile(mstrObdeFenPath & "/EVROVEL-TOWER Software v 5.4.chm") = False Then
                    mstrObdeFenPath = "C:/Program Files(x86)/EVROVEL-TOWER Software v 5.4"
                    If _fileUtility.isFile(mstrObdeFenPath & "/EVROVEL-TOWER Software v 5.4.chm") = False Then
                        ' Borrows the folder browser that lives on the frmQuotes default instance.
                        With frmQuotes.DefInstance.FolderBrowserDialog1
                            .Description = "Please locate your EVROVEL-TOWER® Software directory."
							.SelectedPath = "C:"
							.ShowDialog()
                            mstrObdeFenPath = .SelectedPath

                            If _fileUtility.isFile(mstrObdeFenPath & "/EVROVEL-TOWER Software v 5.4.chm") = False Then
								MsgBox("The selected directory is not valid for EVROVEL-TOWER® Software. Please restart the program and try again.")
								ExitObdeFen()
							End If
                        End With
                    End If
                End If
            End If
            SaveSetting("KGHPCV", "Param", "DefDir", mstrObdeFenPath)
        End If
        ' Cleared only after the modal dialog in GetPreferences has returned, so SetPreferences
        ' saw True during first-run setup and only set the font flag.
        isNewUser = False
        '********************************end
        ChDir(mstrObdeFenPath)
        mGlobalInfo.strKGDesignPath = mstrObdeFenPath
        mfrmTools.lblNote.Visible = False


        'Get Quotes path from Registry
        mintSortRuleID = 2
        mTextFilesPath = GetSetting("KGHPCV", "Param", "CurDir") 'No "w" here
		If mTextFilesPath = "" Then mTextFilesPath = CurDir
		intTimeSeed = Minute(TimeOfDay) * 60 + Second(TimeOfDay)


        'Load existing quotes file (or create a new one in Frmquotes
        If strActiveFileName <> "" Then

            intJ = CShort(Len(strActiveFileName))
            ' Strips surrounding double quotes (character code 34); for the 7-character value
            ' "a.txt" in quotes, Left keeps 6 characters and Right then keeps the last 5, giving
            ' a.txt.
            If Asc(VB.Left(strActiveFileName, 1)) = 34 Then
                strActiveFileName = VB.Left(strActiveFileName, intJ - 1)
                strActiveFileName = VB.Right(strActiveFileName, intJ - 2)
            End If

            mLoadings = New DalroTia.LoadingsMain
            ' Copies the shared info before InitializeMain so the loading module sees the resolved
            ' path and the access flag.
            CopyGlobalInfo(mLoadings.mGlobalInfo)

            mLoadings.InitializeMain(mTextFilesPath)
            isRefreshNeeded = True
        Else

            ' With no file given, the list is loaded, today's date is recorded as the modification
            ' date, and the form matching isLargeFonts is shown.
            LoadAndRefreshQuotes(True, "")
            isRefreshNeeded = False

            mintDayModified = CShort(Microsoft.VisualBasic.DateAndTime.Day(Now))
            mintMonthModified = CShort(Microsoft.VisualBasic.DateAndTime.Month(Now))
            mintYearModified = CShort(Microsoft.VisualBasic.DateAndTime.Year(Now))

            If isLargeFonts Then
                mfrmQuotesXL.Frame1.Text = mTextFilesPath
                mfrmQuotesXL.Show()
            Else
                mfrmQuotes.Frame1.Text = mTextFilesPath
                mfrmQuotes.Show()
			End If
		End If

	End Sub

	''' <summary>
	''' Allows up to 20 attempts. Each pass preselects options from the current flags and shows the
	''' dialog modally, and it exits once a name is entered or isPrirarex is set.
	''' isMetricDefaultUnits and isA4Paper are set only in SetPreferences, so until that runs the
	''' English and Letter options are the ones preselected.
	''' </summary>
	Private Sub GetPreferences() Handles mfrmQuotes.GetPreferences, mfrmQuotesXL.GetPreferences
		Dim intJ As Short

		With mfrmTools

			For intJ = 1 To 20
				If isMetricDefaultUnits Then
					.optMetric.Checked = True
				Else
					.optEnglish.Checked = True
				End If
				If isA4Paper Then
					.optA4.Checked = True
				Else
					.optLetter.Checked = True
				End If
				If isLargeFonts = True Then
					.optLarge.Checked = True
				Else
					.optSmall.Checked = True
				End If

				.txtName.Text = strUserName
				.txtCompany.Text = strCompany

				.ShowDialog()
				If Len(VB.Trim(.txtName.Text)) > 0 Or isPrirarex = True Then Exit For
				' End terminates the whole program after the twentieth attempt without a name.
				If intJ = 20 Then End
				MsgBox("Please specify your name.")
			Next

		End With
	End Sub

	''' <summary>
	''' Unit IDs are saved as 1 for metric and 2 for English, and paper IDs as 1 for A4 and 2 for
	''' letter; names are trimmed before saving.
	''' </summary>
	Private Sub SetPreferences() Handles mfrmTools.SetPreferences
		'Save preferences in the registry
		With mfrmTools

			strUserName = VB.Trim(.txtName.Text)
			SaveSetting("KGHPCV", "Param", "UserName", strUserName)

			strCompany = VB.Trim(.txtCompany.Text)
			SaveSetting("KGHPCV", "Param", "CompanyName", strCompany)

			isMetricDefaultUnits = .optMetric.Checked
			If .optMetric.Checked Then
				intUnitID = 1
			Else
				intUnitID = 2
			End If
			SaveSetting("KGHPCV", "Param", "Units", CStr(intUnitID))
			SaveSetting("KGHPUsId1", "Pack1", "KGHPUserUnits", CStr(intUnitID))
			isA4Paper = .optA4.Checked
			If .optA4.Checked Then
				mintPaperSizeID = 1
			Else
				mintPaperSizeID = 2
			End If
			SaveSetting("KGHPCV", "Param", "PaperSize", CStr(mintPaperSizeID))

			' For an existing user, changing the font size hides the current list form, reloads
			' the list and shows the other form. For a first-run user only the flag is set,
			' because InitializeOBDEFEN shows the matching form afterwards.
			If .optSmall.Checked Then
				If isNewUser Then
					isLargeFonts = False
				Else
					If isLargeFonts Then
						mfrmQuotesXL.Hide()
						isLargeFonts = False
						LoadAndRefreshQuotes(True, "")
						mfrmQuotes.Frame1.Text = mTextFilesPath
						mfrmQuotes.Show()
					End If
				End If
                ' Fonts are stored as "1" for small and "2" for large, matching the check in
                ' InitializeOBDEFEN.
                SaveSetting("KGHPCV", "Param", "Fonts", "1")
                Else
                If isNewUser Then
                    isLargeFonts = True
                Else
                    If isLargeFonts = False Then
                        mfrmQuotes.Hide()
                        isLargeFonts = True
                        LoadAndRefreshQuotes(True, "")
                        mfrmQuotesXL.Frame1.Text = mTextFilesPath
                        mfrmQuotesXL.Show()
                    End If
                End If
                SaveSetting("KGHPCV", "Param", "Fonts", "2")
            End If
            ' Hiding the dialog ends the modal ShowDialog call in GetPreferences, which then
            ' checks the name.
            .Hide()
		End With
    End Sub

    ''' <summary>
    ''' KeyCode values are Windows virtual-key codes: 40 down, 13 Enter, 46 Delete, 38 up, 39 right,
    ''' 37 left.
    ''' </summary>
    Private Sub KeyActionFromGrid(ByVal KeyCode As Short) Handles mfrmQuotes.KeyAction, mfrmQuotesXL.KeyAction
        Select Case KeyCode
            Case 40  'down
                ' The row's Tag is compared with the number of displayed cases to tell whether the
                ' selection is on the last displayed line.
                If lblFile(mintRowIndex).Tag < intDisplayedCases - 1 Then  'Not at bottom of the page
                    misAutomaticScrollAction = True
                    DisplayLine(mintColIndex, mintRowIndex, False)
                    ' A neighbouring label whose Tag is 100 or more is skipped, so the selection
                    ' lands two rows away.
                    If lblFile(mintRowIndex + 1).Tag < 100 Then
                        SelectLine(mintColIndex, mintRowIndex + 1)
                    Else  'Scroll was done
                        SelectLine(mintColIndex, mintRowIndex + 2)
                    End If
                    ' Read after SelectLine, so the name comes from whatever row SelectLine left
                    ' in mintRowIndex.
                    strActiveFileName = lblFile(mintRowIndex).Text
                Else
                    ' Past the bottom of the page, the list scrolls one line and the next case is
                    ' selected.
                    If mintQuoteIndex < intMaxCases - 1 Then
                        misAutomaticScrollAction = False
                        ' The next entry after mintQuoteIndex gives the new file. mintTopIndex
                        ' moves the page down by one, and LoadAndRefreshQuotes receives only the
                        ' bare file name.
                        strActiveFileName = mTextFilesPath & "/" & mQuotes.TxFileName(mQuotes(mintQuoteIndex + 1))
                        mintTopIndex = mintTopIndex + 1
                        LoadAndRefreshQuotes(False, System.IO.Path.GetFileName(strActiveFileName))
                    End If
                End If

            Case 13
                LoadCase(mintRowIndex, False)

            Case 46  'Del

                DeleteItem()

            Case 38  'up
                If mintRowIndex > 0 Then
                    misAutomaticScrollAction = True
                    DisplayLine(mintColIndex, mintRowIndex, False)
                    If lblFile(mintRowIndex - 1).Tag < 100 Then
                        SelectLine(mintColIndex, mintRowIndex - 1)
                    Else  'Scroll was done
                        SelectLine(mintColIndex, mintRowIndex - 2)
                    End If
                    strActiveFileName = lblFile(mintRowIndex).Text
                Else
                    misAutomaticScrollAction = False
                    ' At the top row, the previous entry is loaded and mintTopIndex is not
                    ' changed.
                    If mintQuoteIndex > 0 Then
                        strActiveFileName = mTextFilesPath & "/" & mQuotes.TxFileName(mQuotes(mintQuoteIndex - 1))
                        LoadAndRefreshQuotes(False, System.IO.Path.GetFileName(strActiveFileName))
                    End If
                End If

            Case 39  'right

                ' Right moves through the columns in the order 10, 0, 2, 3, 1 and stays at 1; left
                ' goes through the same order in reverse and stays at 10.
                Select Case mintColIndex
                    Case 10
                        SelectLine(0, mintRowIndex)
                    Case 0
                        SelectLine(2, mintRowIndex)
                    Case 2
                        SelectLine(3, mintRowIndex)
                    Case 3
                        SelectLine(1, mintRowIndex)
                    Case 1
                End Select

            Case 37  'left

                Select Case mintColIndex
                    Case 1
                        SelectLine(3, mintRowIndex)
                    Case 3
                        SelectLine(2, mintRowIndex)
                    Case 2
                        SelectLine(0, mintRowIndex)
                    Case 0
                        SelectLine(10, mintRowIndex)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' A negative tag means a click on the scroll bar, which reloads the current row; any other tag
    ''' is first mapped to its row index.
    ''' </summary>
    Private Sub LoadCaseFromGrid(ByVal intTagIndex As Short) Handles mfrmQuotes.LoadCase, mfrmQuotesXL.LoadCase
        Dim intRowIndex As Short

        If intTagIndex < 0 Then  'From click on the scroll bar
            LoadCase(mintRowIndex, False)
        Else
            intRowIndex = intRowIndexFromTag(intTagIndex)
            LoadCase(intRowIndex, False)
        End If
    End Sub

End Module
