' Gathers shared helpers for the forms and the chart output: opening a workbook in Excel and
' filling a chart sheet's header, screening keystrokes and text for numeric text boxes, formatting
' dates and column letters, parsing keyed settings lines, copying quote and global settings field
' by field, and turning numeric packing, tray, valve and process codes into display labels. The
' packing lookups chain through intPackTypeFromID, which reduces a packing ID to a family code
' that strPackingType and GetPackingNames then switch on, while strMaterialType supplies the
' material wording. MakeChartHeader uses strOutputDateFormat for its date line, and SetFieldFlag
' uses SetTextBoxFont. The only state kept between calls is the set of Excel application and
' workbook references that OpenExcelNew fills. Option Strict Off is needed for the late-bound
' chart calls made through an Object variable and for the implicit string-to-number assignment in
' GetLineInfo.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop
''' <summary>
''' Apart from the Excel fields below, its methods keep no state between calls, so the lookup and
''' formatting methods give the same result for the same arguments.
''' </summary>
Public Class UtType
    ''' <summary>
    ''' Excel application found running or created by OpenExcelNew; once it is set, later calls skip
    ''' the GetObject lookup.
    ''' </summary>
    Public mExcel As Excel.Application
    ''' <summary>
    ''' Second application reference, filled only on the branch of OpenExcelNew where mExcel is
    ''' still Nothing after the lookup.
    ''' </summary>
    Public mExcel1 As Excel.Application
    ''' <summary>
    ''' Workbook most recently opened by OpenExcelNew; it is declared WithEvents so that workbook
    ''' events can be handled in this class.
    ''' </summary>
    Public WithEvents mGraphExcel1 As Excel.Workbook
    Dim isExcel As Boolean

    ''' <summary>
    ''' Opens strFileName in an Excel application and returns the workbook, also keeping it in
    ''' mGraphExcel1. On the first call it tries to attach to a running Excel through GetObject;
    ''' when none is running that call raises an error, and On Error sends control to L0, which
    ''' starts a new application and opens the file there.
    ''' </summary>
    Function OpenExcelNew(ByVal strFileName As String) As Excel.Workbook

        On Error GoTo L0
        ' The lookup runs only while no application is held, so a second call reuses the stored
        ' reference instead of searching again.
        If IsNothing(mExcel) Then
            mExcel = CType(GetObject(, "Excel.Application"), Excel.Application)
        End If
        ' Reached with mExcel still Nothing only if GetObject returned without an error but gave
        ' no object; the file is then opened in a separate instance kept in mExcel1.
        If IsNothing(mExcel) Then
            mExcel1 = CType(CreateObject("Excel.Application"), Excel.Application)
            ' The workbook is stored in mGraphExcel1 and returned at once, so L0 is not reached on
            ' this branch.
            mGraphExcel1 = mExcel1.Workbooks.Open(strFileName)
            Return mGraphExcel1
        End If
' Reached both from the error handler and by falling through when mExcel is already set, so on
' either route mExcel is replaced by a newly created application before the file is opened.
L0:
        ' mExcel is overwritten here even when it already held an application, so the stored
        ' reference points to the instance that opened the latest file.
        mExcel = CType(CreateObject("Excel.Application"), Excel.Application)
        mGraphExcel1 = mExcel.Workbooks.Open(strFileName)
        Return mGraphExcel1
    End Function

    ''' <summary>
    ''' Clears isExcel and returns Nothing, which for a Short return type is 0; it closes no
    ''' workbook and no application.
    ''' </summary>
    Public Function CloseExcel() As Short
        isExcel = False
        Return Nothing
    End Function

    ''' <summary>
    ''' Private routine that only forwards to CloseExcel.
    ''' </summary>
    Private Sub mGraphExcel1Exit()
        CloseExcel()
    End Sub

    ''' <summary>
    ''' Screens a key code for a numeric text box. misChange records whether the user has already
    ''' started replacing the box's content: the first accepted key while it is False empties the
    ''' box and sets the flag, so the typed value replaces the old one instead of being appended to
    ''' it. KeyCode is passed ByRef, so setting it to 0 is seen by the caller, and a read-only box
    ''' is left untouched.
    ''' </summary>
    Public Sub vbKeyPrs(ByRef misChange As Boolean, ByRef KeyCode As Short, ByRef Med As TextBox)
        If Med.ReadOnly = True Then Exit Sub
        Select Case KeyCode
            ' Select Case takes the first branch that matches, so a code listed in two branches is
            ' handled only by the earlier one.
            Case 48 To 57, 96 To 105
                'LEAVE KEY ALONE (0-9)
                If misChange = False Then
                    ' Only the first accepted key after a reset clears the box; with misChange
                    ' already True the text is left for the key to extend.
                    Med.Text = vbNullString
                    misChange = True
                End If
            ' Code 46 is listed both here and in the branch further down; Select Case takes this
            ' branch for it, so the later branch is reached only by 8.
            Case 69, 101, 107, 109, 45, 46
                'LEAVE KEY ALONE +-.
                If misChange = False Then
                    Med.Text = vbNullString
                    misChange = True
                End If
            Case 110      'N  or  n
                If misChange = False Then
                    Med.Text = vbNullString
                    misChange = True
                End If
            ' Code 13 is cleared in the ByRef argument, while misChange and the text stay as they
            ' were.
            Case 13
                KeyCode = 0
            ' Sets the flag without clearing, so after these keys the next digit extends the
            ' existing text instead of wiping it.
            Case 46, 8
                misChange = True
            ' Empties the box and marks it changed in one step, so the following digits are
            ' appended to the empty text.
            Case 22
                misChange = True
                Med.Text = vbNullString
            ' Codes 101 and 110 also fall in these ranges but are caught by the earlier branches.
            ' Resetting misChange to False means the next accepted key clears the box again, which
            ' changes nothing here because the box is already empty.
            Case 32, 65 To 68, 70 To 90, 97 To 100, 102 To 130
                'DON'T LET IN LETTERS SPACES OR SPECIALS
                misChange = False
                Med.Text = vbNullString
        End Select
    End Sub

    ''' <summary>
    ''' Returns the input with single quotes doubled. isQuote collapses a run of quotes: only the
    ''' first quote of a run is written, as two quotes, and the rest are dropped until a different
    ''' character resets the flag. For example it's becomes it''s, and a''b stays a''b. An empty
    ''' input gives an empty string.
    ''' </summary>
    Public Function strTextFilter(ByVal strInputText As String) As String
        Dim intI As Short
        Dim strChar As String
        Dim isQuote As Boolean

        strTextFilter = ""
        isQuote = False
        For intI = 1 To Len(strInputText)
            ' Right(Left(s, i), 1) yields the i-th character, counting from 1.
            strChar = Right(Left(strInputText, intI), 1)
            If strChar = "'" Then
                If Not isQuote Then
                    strTextFilter = strTextFilter & "''"
                    isQuote = True
                End If
            Else
                strTextFilter = strTextFilter & strChar
                isQuote = False
            End If
        Next
    End Function

    ''' <summary>
    ''' Converts a zero-based column index into Excel column letters. The first Select picks the
    ''' leading letter and the offset intL of its 26-column block, and the second appends the letter
    ''' for intN - intL. For example 0 gives A, 25 gives Z, 26 gives AA, and 30 gives AE (prefix A,
    ''' remainder 4). Only 0 to 181 (A to FZ) are covered; a negative index, or one of 182 or more,
    ''' keeps intL at 0, the remainder matches no case, and the result is an empty string.
    ''' </summary>
    Public Function strExcelColName(ByVal intN As Short) As String
        Dim intL As Short
        'FIND THE BEGINING OF THE LETTER
        strExcelColName = ""
        Select Case intN
            ' Each Case Is test only sees values that failed the earlier ones, so the blocks run
            ' 0-25, 26-51 and so on up to 156-181.
            Case Is < 26
                strExcelColName = ""
                intL = 0
            Case Is < 52
                strExcelColName = "A"
                intL = 26
            Case Is < 78
                strExcelColName = "B"
                intL = 52
            Case Is < 104
                strExcelColName = "C"
                intL = 78
            Case Is < 130
                strExcelColName = "D"
                intL = 104
            Case Is < 156
                strExcelColName = "E"
                intL = 130
            Case Is < 182
                strExcelColName = "F"
                intL = 156
        End Select
        ' For any index the first Select handled, the remainder lies between 0 and 25.
        Select Case intN - intL
            Case 0
                strExcelColName = strExcelColName & "A"
            Case 1
                strExcelColName = strExcelColName & "B"
            Case 2
                strExcelColName = strExcelColName & "C"
            Case 3
                strExcelColName = strExcelColName & "D"
            Case 4
                strExcelColName = strExcelColName & "E"
            Case 5
                strExcelColName = strExcelColName & "F"
            Case 6
                strExcelColName = strExcelColName & "G"
            Case 7
                strExcelColName = strExcelColName & "H"
            Case 8
                strExcelColName = strExcelColName & "I"
            Case 9
                strExcelColName = strExcelColName & "J"
            Case 10
                strExcelColName = strExcelColName & "K"
            Case 11
                strExcelColName = strExcelColName & "L"
            Case 12
                strExcelColName = strExcelColName & "M"
            Case 13
                strExcelColName = strExcelColName & "N"
            Case 14
                strExcelColName = strExcelColName & "O"
            Case 15
                strExcelColName = strExcelColName & "P"
            Case 16
                strExcelColName = strExcelColName & "Q"
            Case 17
                strExcelColName = strExcelColName & "R"
            Case 18
                strExcelColName = strExcelColName & "S"
            Case 19
                strExcelColName = strExcelColName & "T"
            Case 20
                strExcelColName = strExcelColName & "U"
            Case 21
                strExcelColName = strExcelColName & "V"
            Case 22
                strExcelColName = strExcelColName & "W"
            Case 23
                strExcelColName = strExcelColName & "X"
            Case 24
                strExcelColName = strExcelColName & "Y"
            Case 25
                strExcelColName = strExcelColName & "Z"
        End Select
    End Function

    ''' <summary>
    ''' Marks a text box as over its limit or restores it. A warning sets the foreground from an OLE
    ''' colour value, makes the font bold and returns the warning text through the ByRef
    ''' strToolText. Otherwise the box goes back to black, regular weight and an empty tooltip text.
    ''' </summary>
    Public Sub SetFieldFlag(ByRef strToolText As String, ByRef mskField As TextBox, ByVal isWarning As Boolean)
        If isWarning Then
            mskField.ForeColor = ColorTranslator.FromOle(12583104)
            SetTextBoxFont(mskField, True)
            strToolText = "Value exceeds design limit."
        Else
            mskField.ForeColor = System.Drawing.Color.Black
            SetTextBoxFont(mskField, False)
            strToolText = ""
        End If
    End Sub

    ''' <summary>
    ''' Formats a date as a two-digit day, a three-letter month and the full year, joined by
    ''' hyphens. Str puts a leading space in front of non-negative numbers, and Trim removes it
    ''' before the day is padded. For day 5 of month 3 the result starts 05-Mar- and ends with the
    ''' four-digit year.
    ''' </summary>
    Public Function strOutputDateFormat(ByVal pDate As Date) As String
        Dim mDay As Short
        Dim strDay As String
        Dim strMth As String
        Dim mYear As Short
        Dim strYear As String

        mDay = DateAndTime.Day(pDate)
        strDay = Trim(Str(mDay))
        If mDay < 10 Then strDay = "0" & strDay

        strMth = strMonth(DateAndTime.Month(pDate))

        ' The year is written in full here, unlike in strIntDateFormat.
        mYear = DateAndTime.Year(pDate)
        strYear = Trim(Str(mYear))
        strOutputDateFormat = strDay & "-" & strMth & "-" & strYear
    End Function

    ''' <summary>
    ''' Builds the same day-month-year layout from separate numbers, but with a two-digit year and
    ''' an unpadded day. The year is offset from 1900 and reduced by 100 once, so pYear 1999 gives
    ''' 99, and pYear 2005 gives 105, then 5, padded to 05. Only years 1900 to 2099 give two digits,
    ''' because the single subtraction leaves three digits from 2100 on. A month outside 1 to 12
    ''' leaves an empty month part between the hyphens.
    ''' </summary>
    Public Function strIntDateFormat(ByVal pDay As Short, ByVal pMonth As Short, ByVal pYear As Short) As String
        Dim mYear As Short
        Dim strYear As String

        mYear = pYear - 1900
        If mYear >= 100 Then mYear = mYear - 100
        If mYear = 0 Then
            strYear = "00"
        Else
            strYear = Trim(Str(mYear))
            If mYear < 10 Then strYear = "0" & strYear
        End If
        Return Trim(Str(pDay)) & "-" & strMonth(pMonth) & "-" & strYear
    End Function

    ''' <summary>
    ''' Returns the three-letter English abbreviation for months 1 to 12 and an empty string for any
    ''' other number; both date formatters use it.
    ''' </summary>
    Private Function strMonth(ByVal intMonth As Short) As String
        strMonth = ""
        Select Case intMonth
            Case 1
                strMonth = "Jan"
            Case 2
                strMonth = "Feb"
            Case 3
                strMonth = "Mar"
            Case 4
                strMonth = "Apr"
            Case 5
                strMonth = "May"
            Case 6
                strMonth = "Jun"
            Case 7
                strMonth = "Jul"
            Case 8
                strMonth = "Aug"
            Case 9
                strMonth = "Sep"
            Case 10
                strMonth = "Oct"
            Case 11
                strMonth = "Nov"
            Case 12
                strMonth = "Dec"
        End Select
    End Function

    ''' <summary>
    ''' Maps 1 to 5 to every second column letter from E to M; 0, negative numbers and anything
    ''' above 5 all fall to O, the next letter in the same step-of-two pattern.
    ''' </summary>
    Public Function strColumnChar(ByVal intColumnNumber As Short) As String
        Select Case intColumnNumber
            Case 1
                Return "E"
            Case 2
                Return "G"
            Case 3
                Return "I"
            Case 4
                Return "K"
            Case 5
                Return "M"
            Case Else
                Return "O"
        End Select
    End Function

    ''' <summary>
    ''' Returns True only when the file can be sized and is not empty. FileLen raises an error for a
    ''' path it cannot size, such as a missing file, and On Error turns that into a jump to L0 with
    ''' the result still False; a zero-length file also gives False.
    ''' </summary>
    Public Function isFile(ByVal strName As String) As Boolean
        Dim mLen As Integer
        On Error GoTo L0
        isFile = False
        mLen = FileLen(strName)
        If mLen > 0 Then isFile = True
L0:
    End Function

    ''' <summary>
    ''' Fills the print header and the nine text boxes of a chart sheet from the quote, the zone or
    ''' nozzle name and the description. It works through Excel selection: the chart sheet named
    ''' strChartName is selected so that ActiveSheet and ActiveChart refer to it, and each text box
    ''' is selected before its first characters are made bold through Application.Selection. The
    ''' sheet must therefore exist and be a chart sheet holding text boxes 1 to 9. A missing sheet
    ''' or text box raises an error to the caller, because the error handler is set only for the
    ''' final title deletion.
    ''' </summary>
    Public Sub MakeChartHeader(ByRef mGraphExcel As Excel.Workbook, ByVal strTitle As String, ByVal strChartName As String, ByVal mGlobalInfo As GlobalInfo, ByVal mQuote As Quote, ByVal strZoneName As String, ByVal strDescription As String, ByVal isSheet2 As Boolean)
        Dim pX As Object
        ' Selecting the sheet makes it the active sheet and chart, and every later ActiveSheet and
        ' ActiveChart reference depends on that.
        mGraphExcel.Application.Sheets(strChartName).Select()
        ' pX is an Object, so PageSetup and the later text box members are resolved at run time
        ' under Option Strict Off.
        pX = mGraphExcel.Application.ActiveSheet.PageSetup
        pX.CenterHeader = strTitle
        ' The paper size follows the isA4Paper setting and is letter size otherwise.
        If mGlobalInfo.isA4Paper Then
            pX.PaperSize = Excel.XlPaperSize.xlPaperA4
        Else
            pX.PaperSize = Excel.XlPaperSize.xlPaperLetter
        End If
        pX = Nothing
        'Insert Quote information
        mGraphExcel.Application.ActiveChart.ChartArea.Select()
        pX = mGraphExcel.Application.ActiveChart.TextBoxes(1)
        pX.Select()
        pX.AutoSize = True
        pX.Text = "Customer: " & mQuote.Customer
        pX = Nothing
        ' Ten characters cover the label Customer: with its trailing space, so only the label is
        ' bold and the customer name stays regular.
        pX = mGraphExcel.Application.Selection.Characters(Start:=1, Length:=10).Font
        pX.FontStyle = "Bold"
        pX = Nothing
        'End Customer
        mGraphExcel.Application.ActiveChart.ChartArea.Select()
        pX = mGraphExcel.Application.ActiveChart.TextBoxes(2)
        pX.Select()
        pX.AutoSize = True
        pX.Text = "End User: " & mQuote.EndUser
        pX = Nothing
        ' Nine characters make End User: bold up to and including the colon.
        pX = mGraphExcel.Application.Selection.Characters(Start:=1, Length:=9).Font
        pX.FontStyle = "Bold"
        pX = Nothing
        'Tower name
        mGraphExcel.Application.ActiveChart.ChartArea.Select()
        pX = mGraphExcel.Application.ActiveChart.TextBoxes(3)
        pX.Select()
        pX.AutoSize = True
        pX.Text = "Tower: " & mQuote.TwrPrintName
        pX = Nothing
        ' Seven characters cover Tower: and the space after it.
        pX = mGraphExcel.Application.Selection.Characters(Start:=1, Length:=7).Font
        pX.FontStyle = "Bold"
        pX = Nothing
        'Order or Quote number
        mGraphExcel.Application.ActiveChart.ChartArea.Select()
        pX = mGraphExcel.Application.ActiveChart.TextBoxes(4)
        pX.Select()
        pX.AutoSize = True
        ' An order shows its order number and anything else shows its quote number; the bold
        ' length below must follow the same choice, because the two labels differ in length.
        If mQuote.isOrder Then
            pX.Text = "Order: " & mQuote.OrderNumber
        Else
            pX.Text = "Quote No.: " & mQuote.strQuoteNumber
        End If
        pX = Nothing
        If mQuote.isOrder Then
            ' Six characters make Order: bold; in the other branch, ten characters make Quote No.:
            ' bold.
            pX = mGraphExcel.Application.Selection.Characters(Start:=1, Length:=6).Font
            pX.FontStyle = "Bold"
            pX = Nothing
        Else
            pX = mGraphExcel.Application.Selection.Characters(Start:=1, Length:=10).Font
            pX.FontStyle = "Bold"
            pX = Nothing
        End If
        'Case Name
        mGraphExcel.Application.ActiveChart.ChartArea.Select()
        pX = mGraphExcel.Application.ActiveChart.TextBoxes(5)
        pX.Select()
        pX.AutoSize = True
        pX.Text = "Case: " & mQuote.CaseName
        pX = Nothing
        ' Five characters match Case:.
        pX = mGraphExcel.Application.Selection.Characters(Start:=1, Length:=5).Font
        pX.FontStyle = "Bold"
        pX = Nothing
        'Initials
        mGraphExcel.Application.ActiveChart.ChartArea.Select()
        pX = mGraphExcel.Application.ActiveChart.TextBoxes(6)
        pX.Select()
        pX.AutoSize = True
        pX.Text = "By: " & mQuote.strCaseUserInitials
        pX = Nothing
        ' Three characters match By:.
        pX = mGraphExcel.Application.Selection.Characters(Start:=1, Length:=3).Font
        pX.FontStyle = "Bold"
        pX = Nothing
        'Zone Name
        mGraphExcel.Application.ActiveChart.ChartArea.Select()
        pX = mGraphExcel.Application.ActiveChart.TextBoxes(7)
        pX.Select()
        pX.AutoSize = True
        ' A title whose first twelve characters are Flow Pattern labels this box as a nozzle
        ' rather than a zone; the test is repeated below to pick the matching bold length of 12 or
        ' 5.
        If Left(strTitle, 12) = "Flow Pattern" Then
            pX.Text = "Nozzle name: " & strZoneName
        Else
            pX.Text = "Zone: " & strZoneName
        End If
        pX = Nothing
        If Left(strTitle, 12) = "Flow Pattern" Then
            pX = mGraphExcel.Application.Selection.Characters(Start:=1, Length:=12).Font
            pX.FontStyle = "Bold"
            pX = Nothing
        Else
            pX = mGraphExcel.Application.Selection.Characters(Start:=1, Length:=5).Font
            pX.FontStyle = "Bold"
            pX = Nothing
        End If
        'Description
        mGraphExcel.Application.ActiveChart.ChartArea.Select()
        pX = mGraphExcel.Application.ActiveChart.TextBoxes(8)
        pX.Select()
        pX.AutoSize = True
        pX.Text = "Description: " & strDescription
        pX = Nothing
        ' Twelve characters match Description:.
        pX = mGraphExcel.Application.Selection.Characters(Start:=1, Length:=12).Font
        pX.FontStyle = "Bold"
        pX = Nothing
        'Date
        mGraphExcel.Application.ActiveChart.ChartArea.Select()
        pX = mGraphExcel.Application.ActiveChart.TextBoxes(9)
        pX.Select()
        pX.AutoSize = True
        ' The text uses the current date in the two-digit-day form from strOutputDateFormat, with
        ' Date: in bold.
        pX.Text = "Date: " & strOutputDateFormat(Now)
        pX = Nothing
        pX = mGraphExcel.Application.Selection.Characters(Start:=1, Length:=5).Font
        pX.FontStyle = "Bold"
        pX = Nothing
        'obliterate the chart title
        pX = mGraphExcel.Application
        On Error GoTo L0
        pX.ActiveChart.ChartTitle.Select()
        pX.Selection.Delete()
L0:
        pX = Nothing
    End Sub

    ''' <summary>
    ''' Maps a module ID to its display name. The IDs are sparse, and any ID not listed, including
    ''' 0, gives an empty string.
    ''' </summary>
    Public Function strModuleName(ByVal intModuleID As Short) As String
        strModuleName = ""
        Select Case intModuleID
            Case 14
                strModuleName = "Packing"
            Case 15
                strModuleName = "Tray"
            Case 16
                strModuleName = "DHMT"
            Case 120
                strModuleName = "Chevron"
            Case 121
                strModuleName = "Fiberbed"

            Case 122
                strModuleName = "Meshpad"

            Case 163
                strModuleName = "Coalescer"
            Case 150
                strModuleName = "Internals"
        End Select
    End Function

    ''' <summary>
    ''' Copies identifying fields, folders, creation date parts and names from one quote into
    ''' another, then rebuilds the tower and case name lists and the comment slots. The totals are
    ''' zeroed first, and each name is then read from the source's 1-based indexed accessor up to
    ''' the source total.
    ''' </summary>
    Public Sub CopyQuoteInfo(ByVal mQuoteFrom As Quote, ByRef mQuoteInto As Quote)
        With mQuoteInto
            .strQuoteNumber = mQuoteFrom.strQuoteNumber
            .strRevision = mQuoteFrom.strRevision
            .strCaseUserInitials = mQuoteFrom.strCaseUserInitials
            .strMyInitials = mQuoteFrom.strMyInitials
            .EndUser = mQuoteFrom.EndUser
            .YearCreated = mQuoteFrom.YearCreated
            .MonthCreated = mQuoteFrom.MonthCreated
            .DayCreated = mQuoteFrom.DayCreated
            .CustomerReference = mQuoteFrom.CustomerReference
            .strFolderV = mQuoteFrom.strFolderV
            .strFolderI = mQuoteFrom.strFolderI
            .strFolderMain = mQuoteFrom.strFolderMain
            .strFolderType = mQuoteFrom.strFolderType
            .strDocumentID = mQuoteFrom.strDocumentID
            .OrderNumber = mQuoteFrom.OrderNumber
            .Customer = mQuoteFrom.Customer
            .TwrName = mQuoteFrom.TwrName
            .TwrNumber = mQuoteFrom.TwrNumber
            .CaseName = mQuoteFrom.CaseName
            .intTotalCasesInTwr = 0
            .intTotalTowers = 0
            Dim mInt As Short
            ' The lists start empty and the loops append the 1-based names up to the source totals.
            For mInt = 1 To mQuoteFrom.intTotalTowers
                ' Each assignment adds one name; a source total of 0 runs no iterations and leaves
                ' the list empty.
                .strTwrName = mQuoteFrom.strTwrNameI(mInt)
            Next mInt
            For mInt = 1 To mQuoteFrom.intTotalCasesInTwr
                .strCaseNameInTwr = mQuoteFrom.strCaseNameInTwrI(mInt)
            Next mInt
            ' Comment slots 0 to 7 are copied with trailing spaces removed by RTrim.
            For mInt = 0 To 7
                .SetQuoteComment(mInt, RTrim(mQuoteFrom.GetQuoteComment(mInt)))
            Next mInt
        End With
    End Sub

    ''' <summary>
    ''' Copies settings field by field into the target passed ByRef: unit and language choices,
    ''' paper size, the access flags, file names and paths, mode flags and display options. The
    ''' target is written in place rather than replaced.
    ''' </summary>
    Public Sub CopyGlobalInfo(ByVal GlobalInfoFrom As GlobalInfo, ByRef GlobalInfoTo As GlobalInfo)
        With GlobalInfoTo
            .isMetricDefaultUnits = GlobalInfoFrom.isMetricDefaultUnits
            .intLanguageID = GlobalInfoFrom.intLanguageID
            .isA4Paper = GlobalInfoFrom.isA4Paper
            .isHighInput = GlobalInfoFrom.isHighInput
            .isImport = GlobalInfoFrom.isImport
            .isKatamaxAccess = GlobalInfoFrom.isKatamaxAccess
            .isKOYHEAccess = GlobalInfoFrom.isKOYHEAccess
            .isKGHPAccess = GlobalInfoFrom.isKGHPAccess
            .isDoublePocketAccess = GlobalInfoFrom.isDoublePocketAccess
            .is6PassAccess = GlobalInfoFrom.is6PassAccess
            .isSFAccess = GlobalInfoFrom.isSFAccess
            .isMESpecialAccess = GlobalInfoFrom.isMESpecialAccess
            .isKittelAccess = GlobalInfoFrom.isKittelAccess
            .isDividingWallAccess = GlobalInfoFrom.isDividingWallAccess
            .isRandDAccess = GlobalInfoFrom.isRandDAccess
            .strActiveFileName = GlobalInfoFrom.strActiveFileName
            .strWorkingFileName = GlobalInfoFrom.strWorkingFileName
            .isPLMMode = GlobalInfoFrom.isPLMMode
            .isReadOnly = GlobalInfoFrom.isReadOnly
            .strVersionNumber = GlobalInfoFrom.strVersionNumber
            .strKGDesignPath = GlobalInfoFrom.strKGDesignPath
            .strWorkingFileNameDHMT = GlobalInfoFrom.strWorkingFileNameDHMT
            .isLargeFonts = GlobalInfoFrom.isLargeFonts
        End With
    End Sub

    ''' <summary>
    ''' Replaces the label's font with one of the same family and size and a single style, bold or
    ''' regular. Only one style flag is passed, so any other style the font had, such as italic or
    ''' underline, is dropped.
    ''' </summary>
    Public Sub SetLabelFont(ByRef pLabel As Label, ByVal isBold As Boolean, Optional ByVal isPLM As Boolean = False)
        If isBold Then
            pLabel.Font = New System.Drawing.Font(pLabel.Font.FontFamily, pLabel.Font.Size, System.Drawing.FontStyle.Bold)
        Else
            pLabel.Font = New System.Drawing.Font(pLabel.Font.FontFamily, pLabel.Font.Size, System.Drawing.FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Makes the same single-style swap as SetLabelFont, applied to a button.
    ''' </summary>
    Public Sub SetButtonFont(ByRef pButton As Button, ByVal isBold As Boolean)
        If isBold Then
            pButton.Font = New System.Drawing.Font(pButton.Font.FontFamily, pButton.Font.Size, System.Drawing.FontStyle.Bold)
        Else
            pButton.Font = New System.Drawing.Font(pButton.Font.FontFamily, pButton.Font.Size, System.Drawing.FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Sets italic or regular only, so making a box italic removes bold, and restoring it removes
    ''' both.
    ''' </summary>
    Public Sub SetTextBoxItalicFont(ByRef pTextBox As TextBox, ByVal isItalic As Boolean)
        If isItalic Then
            pTextBox.Font = New System.Drawing.Font(pTextBox.Font.FontFamily, pTextBox.Font.Size, System.Drawing.FontStyle.Italic)
        Else
            pTextBox.Font = New System.Drawing.Font(pTextBox.Font.FontFamily, pTextBox.Font.Size, System.Drawing.FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Sets bold or regular for a text box; SetFieldFlag uses it to mark and unmark over-limit
    ''' values.
    ''' </summary>
    Public Sub SetTextBoxFont(ByRef pTextBox As TextBox, ByVal isBold As Boolean)
        If isBold Then
            pTextBox.Font = New System.Drawing.Font(pTextBox.Font.FontFamily, pTextBox.Font.Size, System.Drawing.FontStyle.Bold)
        Else
            pTextBox.Font = New System.Drawing.Font(pTextBox.Font.FontFamily, pTextBox.Font.Size, System.Drawing.FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Writes a value into a text box and resets the box to white, editable and black before
    ''' applying the flags. A min or max field is disabled and never turned red; any other field is
    ''' enabled and turned red when isRed is set. Because the colours are reset first, a field
    ''' turned red by an earlier call goes back to black when called with isRed False.
    ''' </summary>
    Public Sub SetLoadingField(ByVal txtField As Windows.Forms.TextBox, ByVal strValue As String, ByVal isRed As Boolean, ByVal isMinOrMax As Boolean)
        txtField.Text = strValue
        txtField.BackColor = System.Drawing.Color.White
        txtField.ReadOnly = False
        txtField.ForeColor = System.Drawing.Color.Black
        If isMinOrMax Then
            txtField.Enabled = False
        Else
            txtField.Enabled = True
            If isRed Then
                txtField.ForeColor = System.Drawing.Color.Red
            End If
        End If
    End Sub

    ''' <summary>
    ''' Parses one keyed settings line of the form KEY=value or KEY(n)=value. strTx1 receives the
    ''' four-character key, intI receives the index in brackets or -1 when there is none, and
    ''' strValue receives the trimmed text after the equals sign. For numeric keys the value is also
    ''' returned in dblValue and, when it is small enough, in intValue. A decimal comma is turned
    ''' into a point, and runs of double quotes are reduced to one before Val reads the number.
    ''' </summary>
    Public Sub GetLineInfo(ByVal strLine As String, ByRef strTx1 As String, ByRef intI As Short, ByRef intValue As Short, ByRef dblValue As Double, ByRef strValue As String)
        Dim strCurrentChar As String
        Dim intN As Short
        Dim strAlt As String
        Dim mString As String
        Dim isFoundDecimal As Boolean
        Dim isInQuote As Boolean
        Dim strTemp As String

        ' These defaults stand when the line has no bracket, or no equals sign, in the searched
        ' range.
        intI = -1
        strValue = ""
        ' A line that begins with a double quote loses its first and last characters; the last
        ' character is removed without checking that it is a quote.
        If Left(strLine, 1) = """" Then
            strAlt = Right(strLine, Len(strLine) - 1)
            strAlt = Left(strAlt, Len(strAlt) - 1)
        Else
            strAlt = strLine
        End If
        ' The key is always the first four characters, so the bracket or equals sign is expected
        ' from position 5 onward.
        strTx1 = Left(strAlt, 4)
        ' Only positions 5 to 10 are searched, so the equals sign must appear within the first ten
        ' characters; otherwise strValue stays empty and both numbers come back as 0. For
        ' NMTX(12)=abc, position 5 is the bracket, giving intI 12, and position 9 is the equals
        ' sign, giving abc.
        For intN = 5 To 10
            strCurrentChar = Right(Left(strAlt, intN), 1)
            If strCurrentChar = "=" Then    'Find the value after the equals
                strValue = Trim(Right(strAlt, Len(strAlt) - intN))
                Exit For
            ElseIf strCurrentChar = "(" Then    'look for column number in ()
                strCurrentChar = Right(Left(strAlt, intN + 1), 1)
                strTemp = Right(Left(strAlt, intN + 2), 1)
                ' A closing bracket right after the digit means a one-digit index; otherwise the
                ' next two characters are taken as the index, so (123) gives 12. The string is
                ' converted to Short implicitly under Option Strict Off.
                If strTemp = ")" Then : intI = strCurrentChar
                Else : intI = CType(strCurrentChar & strTemp, Short)
                End If
            End If
        Next
        isFoundDecimal = False
        ' Keys in this list hold text, so their commas are kept. This list is not the same as the
        ' one further down: NMRX, ZDSG, NMZX, NMUX and NMOX appear only here.
        If _
            strTx1 <> "NMTX" And _
            strTx1 <> "NMCX" And _
            strTx1 <> "NCBY" And _
            strTx1 <> "NMBX" And _
            strTx1 <> "NMRX" And _
            strTx1 <> "QCMX" And _
            strTx1 <> "DHLC" And _
            strTx1 <> "FLDS" And _
            strTx1 <> "NMZX" And _
            strTx1 <> "NMUX" And _
            strTx1 <> "NMOX" And _
            strTx1 <> "NMDX" And _
            strTx1 <> "CMMX" And _
            strTx1 <> "NMPX" And _
            strTx1 <> "GUNX" And _
            strTx1 <> "ZOID" And _
            strTx1 <> "ZDSC" And _
            strTx1 <> "VERS" And _
            strTx1 <> "DSGN" And _
            strTx1 <> "NCMX" And _
            strTx1 <> "ZDSG" And _
            strTx1 <> "VHLC" And _
            strTx1 <> "NCTX" _
        Then
            isFoundDecimal = False
            ' The value is scanned from its end, because Left(Right(s, n), 1) yields the n-th
            ' character counted from the right. The scan stops at the first comma or point it
            ' meets; only a comma found first is treated as a decimal separator, and intN keeps
            ' its distance from the end.
            For intN = 1 To Len(strValue)
                strCurrentChar = Left(Right(strValue, intN), 1)
                If strCurrentChar = "," Then
                    isFoundDecimal = True
                    Exit For
                ElseIf strCurrentChar = "." Then
                    Exit For
                End If
            Next
        End If
        If isFoundDecimal Then
            ' For 1,5 the comma is 2 from the end, so Left(3 - 2) gives 1, Right(2 - 1) gives 5,
            ' and the value becomes 1.5.
            strValue = Left(strValue, Len(strValue) - intN) & "." & Right(strValue, intN - 1)
        End If
        ' An empty value, including a line with no equals sign in positions 5 to 10, sets both
        ' numeric outputs to 0 and leaves strValue empty.
        If strValue = "" Then
            intValue = 0
            dblValue = 0
        Else
            'IF STRING CONTAINS TEXT THEN STRIP OUT DOUBLE QUOTES
            'SO VAL CAN GET THE VALUE OF CMMX, CME, MBX AND MRX
            isInQuote = False
            mString = ""
            For intN = 1 To Len(strValue)
                strCurrentChar = Right(Left(strValue, intN), 1)
                ' Only the first quote of a run is kept, so doubled quotes in stored text collapse
                ' to one.
                If strCurrentChar = """" Then
                    If Not isInQuote Then mString = mString & strCurrentChar
                    isInQuote = True
                Else
                    mString = mString & strCurrentChar
                    isInQuote = False
                End If
            Next
            strValue = mString
            ' Text keys keep whatever intValue and dblValue the caller passed in; only the other
            ' keys are converted. The five keys listed only in the earlier test are among those
            ' still read by Val.
            If _
                strTx1 <> "NMTX" And _
                strTx1 <> "NMCX" And _
                strTx1 <> "NCBY" And _
                strTx1 <> "NMBX" And _
                strTx1 <> "NMDX" And _
                strTx1 <> "QCMX" And _
                strTx1 <> "CMMX" And _
                strTx1 <> "NMPX" And _
                strTx1 <> "GUNX" And _
                strTx1 <> "ZOID" And _
                strTx1 <> "ZDSC" And _
                strTx1 <> "VERS" And _
                strTx1 <> "DSGN" And _
                strTx1 <> "NCMX" And _
                strTx1 <> "DHLC" And _
                strTx1 <> "VHLC" And _
                strTx1 <> "FLDS" And _
                strTx1 <> "NCTX" _
            Then
                ' Val reads the leading number and stops at the first character it cannot use, so
                ' trailing text is ignored and a value with no leading number gives 0.
                dblValue = Val(strValue)
                ' intValue is set only when the number lies strictly between -30000 and 30000;
                ' outside that range it keeps the caller's value while dblValue holds the number.
                ' CType rounds to the nearest whole number, with halves going to the even one, so
                ' 2.5 gives 2 and 3.7 gives 4.
                If dblValue < 30000 And dblValue > -30000 Then
                    intValue = CType(Val(strValue), Short)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the display name for a packing ID by first reducing the ID to its family code with
    ''' intPackTypeFromID and then switching on that code. With isPrint the bare family name is
    ''' returned; otherwise several families add a material in brackets taken from strMaterialType,
    ''' where anything other than METAL is shown as plastic. A code of -1, from an unknown ID or
    ''' from a gated ID without access, matches no case and returns an empty string.
    ''' </summary>
    Public Function strPackingType(ByVal intPackingID As Short, ByVal isPrint As Boolean, ByVal isKatamaxAccess As Boolean) As String
        strPackingType = ""
        Dim intPackingType As Short
        ' The access flag is passed on so that a gated ID yields -1 instead of its family.
        intPackingType = intPackTypeFromID(intPackingID, isKatamaxAccess)
        Select Case intPackingType
            Case 0
                strPackingType = "FLEXIMAX®"
            Case 1
                If isPrint Then
                    strPackingType = "FLEXIPAC® HC®"
                Else
                    If strMaterialType(intPackingID) = "METAL" Then
                        strPackingType = "FLEXIPAC® HC® (Metal)"
                    Else
                        strPackingType = "FLEXIPAC® HC® (Plastic)"
                    End If
                End If
            Case 2
                If isPrint Then
                    strPackingType = "FLEXIPAC®"
                Else
                    If strMaterialType(intPackingID) = "METAL" Then
                        strPackingType = "FLEXIPAC® (Metal)"
                    Else
                        strPackingType = "FLEXIPAC® (Plastic)"
                    End If
                End If
            ' Family 19 is labelled as metal in the non-print form without consulting
            ' strMaterialType.
            Case 19
                If isPrint Then
                    strPackingType = "FLEXIPAC® S"
                Else
                    strPackingType = "FLEXIPAC® S (Metal)"
                End If
            Case 3
                If isPrint Then
                    strPackingType = "CMR"
                Else
                    If strMaterialType(intPackingID) = "METAL" Then
                        strPackingType = "CMR (Metal)"
                    Else
                        strPackingType = "CMR (Plastic)"
                    End If
                End If
            Case 4
                strPackingType = "FLEXERAMIC"
            Case 5
                strPackingType = "FLEXIGRID®"
            Case 23
                strPackingType = "PROFLUX®"
            Case 6 'FLEXIRING
                If isPrint Then
                    strPackingType = "FLEXIRING®"
                Else
                    If strMaterialType(intPackingID) = "METAL" Then
                        strPackingType = "FLEXIRING® (Metal)"
                    Else
                        strPackingType = "FLEXIRING®(Plastic)"
                    End If
                End If
            Case 7
                strPackingType = "INTALOX® Saddles"
            Case 8
                strPackingType = "FLEXISADDLE"
            Case 20
                If isPrint Then
                    strPackingType = "FLEXISADDLE"
                Else
                    strPackingType = "FLEXISADDLE LPD"
                End If
            Case 9
                strPackingType = "HY-PAK®"
            Case 10
                strPackingType = "Wire Gauze"
            Case 21
                If isKatamaxAccess Then
                    strPackingType = "KATAMAX®"
                Else
                    strPackingType = "Restricted"
                End If
            Case 11
                strPackingType = "INTALOX® SNOWFLAKE®"
            Case 12
                strPackingType = "IMTP®"
            Case 13
                strPackingType = "ISP"
            Case 22
                strPackingType = "INTALOX® ULTRA"
            Case 14
                strPackingType = "GEMPAK®"
            Case 15
                strPackingType = "SELLAVIK GRID®"
            Case 16
                If isPrint Then
                    strPackingType = "Competitor"
                Else
                    If strMaterialType(intPackingID) = "METAL" Then
                        strPackingType = "Competitor (Metal)"
                    Else
                        strPackingType = "Competitor (Plastic)"
                    End If
                End If
            ' Family 17 is the only one here that tells three materials apart: METAL and PLASTIC
            ' by name, and any other material text, such as CERAMIC, as ceramic.
            Case 17
                If isPrint Then
                    strPackingType = "CMR-Amine"
                Else
                    If strMaterialType(intPackingID) = "METAL" Then
                        strPackingType = "CMR-Amine (Metal)"
                    ElseIf strMaterialType(intPackingID) = "PLASTIC" Then
                        strPackingType = "CMR-Amine (Plastic)"
                    Else
                        strPackingType = "CMR-Amine (Ceramic)"
                    End If
                End If
            Case 18
                If isPrint Then
                    strPackingType = "BETA RING®"
                Else
                    If strMaterialType(intPackingID) = "METAL" Then
                        strPackingType = "BETA RING® (Metal)"
                    Else
                        strPackingType = "BETA RING® (Plastic)"
                    End If
                End If
        End Select
    End Function

    ''' <summary>
    ''' Splits a packing's name over up to three lines returned ByRef. ID 0 gives N/A and two empty
    ''' lines. Any other ID starts from the default second and third lines random and packing, and
    ''' the family code from intPackTypeFromID decides what replaces them, often just the first line
    ''' or the second word. An ID with no family (-1) keeps the empty first line and the two
    ''' defaults.
    ''' </summary>
    Public Sub GetPackingNames(ByVal intPackingID As Short, ByVal isKatamaxAccess As Boolean, ByRef strName1 As String, ByRef strName2 As String, ByRef strName3 As String, Optional ByVal isMoreSpace As Boolean = False)
        Dim intPackingType As Short
        ' ID 0 is handled before the family lookup, which would otherwise give -1 and an empty
        ' first line.
        If intPackingID = 0 Then
            strName1 = "N/A"
            strName2 = ""
            strName3 = ""
        Else
            strName1 = ""
            strName2 = "random"
            strName3 = "packing"
            intPackingType = intPackTypeFromID(intPackingID, isKatamaxAccess)
            Select Case intPackingType
                Case 0
                    strName1 = "FLEXIMAX®"
                Case 1
                    strName1 = "FLEXIPAC® HC®"
                    strName2 = "structured"
                Case 2
                    strName1 = "FLEXIPAC®"
                    strName2 = "structured"
                Case 19
                    strName1 = "FLEXIPAC® S"
                    strName2 = "structured"
                Case 3
                    strName1 = "CMR"
                Case 4
                    strName1 = "FLEXERAMIC"
                    strName2 = "structured"
                Case 5
                    strName1 = "FLEXIGRID®"
                    strName2 = "structured"
                Case 23
                    strName1 = "PROFLUX®"
                    strName2 = "Grid"
                    strName3 = ""
                Case 6 'FLEXIRING
                    strName1 = "FLEXIRING®"
                Case 7
                    ' isMoreSpace puts the whole name on the first line and keeps the default
                    ' second and third lines; without it, the name is spread over all three lines.
                    If isMoreSpace Then
                        strName1 = "Super INTALOX® Saddles"
                    Else
                        strName1 = "Super INTALOX®"
                        strName2 = "Saddles"
                        strName3 = "random packing"
                    End If
                Case 8
                    strName1 = "FLEXISADDLE"
                Case 20
                    ' When space is short, family 20 moves its suffix down to the second line,
                    ' ahead of the word random.
                    If isMoreSpace Then
                        strName1 = "FLEXISADDLE LPD"
                    Else
                        strName1 = "FLEXISADDLE"
                        strName2 = "LPD random"
                    End If
                Case 9
                    strName1 = "HY-PAK®"
                Case 10
                    strName1 = "Wire Gauze"
                    strName2 = "structured"
                Case 21
                    ' The first line depends on the access flag, but the structured line is set in
                    ' both cases.
                    If isKatamaxAccess Then
                        strName1 = "KATAMAX®"
                    Else
                        strName1 = "Restricted"
                    End If
                    strName2 = "structured"
                Case 11
                    strName1 = "INTALOX®"
                    strName2 = "SNOWFLAKE®"
                    strName3 = "random"
                Case 22
                    strName1 = "INTALOX®"
                    strName2 = "ULTRA"
                    strName3 = "random packing"
                Case 12
                    strName1 = "IMTP®"
                Case 13
                    strName1 = "INTALOX®"
                    strName2 = "structured"
                Case 14
                    strName1 = "GEMPAK®"
                    strName2 = "structured"
                Case 15
                    strName1 = "SELLAVIK GRID®"
                    strName2 = "structured"
                Case 16
                    strName1 = "Competitor"
                    strName2 = ""
                    strName3 = ""
                Case 17
                    strName1 = "CMR-Amine"
                Case 18
                    strName1 = "BETA RING®"
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Groups the many packing IDs into the family codes that strPackingType and GetPackingNames
    ''' switch on. The codes do not follow ID order, and the notes below list only codes 0 to 12,
    ''' while 19 to 23 are also used. ID 137 maps to family 21 only when isKatamaxAccess is True;
    ''' without access, and for any ID not listed, the result is -1, which neither of those methods
    ''' matches.
    ''' </summary>
    Public Function intPackTypeFromID(ByVal intPackingID As Short, ByVal isKatamaxAccess As Boolean) As Short
        'VARIABLE intPackType IS INDEXED ACCORDING TO THE PACKING TYPE NOT PACKING NUMBER
        'PT0=FLEXIMAX
        'PT1=FLEXIPAC HC
        'PT2=FLEXIPAC
        'PT3=CMR
        'PT4 = FLEXERAMIC
        'PT5=FLEXIGRID
        'PT6=FLEXIRING
        'PT7=INTALOX SADDLES
        'PT8=FLEXISADDLE
        'PT9=HY-PAK
        'PT10=Wire Gauze
        'PT11=SNOWFLAKE
        'PT12=IMTP

        Select Case intPackingID
            Case 51, 60, 87, 88
                Return 0 ' "FLEXIMAX®"
            Case 48, 91, 92, 93, 94, 95, 100, 101, 108, 109, 110, 111, 112, 113, 114, 115, 116, 117, 118, 148, 193
                Return 1 '"FLEXIPAC® HC®"
            Case 24, 25, 26, 27, 28, 29, 30, 31, 32, 33, 39, 42, 43, 47, 49, 50, 89, 90, 102, 103, 104, 105, 106, 107, 251, 603
                Return 2 '"FLEXIPAC®"
            Case 205, 228, 229, 232, 247, 249, 250, 613
                Return 19 ' "FLEXIPAC® S"
            Case 65, 66, 67, 68, 72, 96, 97, 98, 99, 519, 521, 522, 523, 524, 525, 526, 539, 540, 541, 542
                Return 3 '"CMR random packing"
            Case 34, 35, 36
                Return 4 '"FLEXERAMIC"
            Case 22, 23, 55, 56, 57, 58
                Return 5 '"FLEXIGRID Structured Packing"
            Case 52, 54, 59
                Return 23 ' "PROFLUX® Structured Packing"

            Case 1, 2, 3, 4, 5, 6, 8, 9, 10, 11, 12, 13
                Return 6 '"FLEXIRING® random packing"
            Case 14, 15, 16
                Return 7 '"INTALOX® Super INTALOX® Saddles random packing"
            Case 17, 19, 21, 44, 45
                Return 8 '"FLEXISADDLE random packing"
            Case 75, 76, 77, 78
                Return 9 '"HY-PAK® random packing"
            Case 37, 61, 62
                Return 10 '"WIRE GAUZE Structured Packing"

            Case 137
                ' A single-line If with Return in both parts, so ID 137 never reaches Case Else.
                If isKatamaxAccess Then Return 21 Else Return -1 '"KATAMAX®"

            Case 122
                Return 11 '"INTALOX® SNOWFLAKE® random packing"
            Case 859, 860, 861, 862, 863, 864
                Return 22 '"INTALOX® ULTRA"
            Case 801, 802, 803, 804, 805, 806
                Return 12 '"IMTP® random packing"
            Case 851, 852, 853, 854, 855, 856, 857, 858
                Return 13 '"INTALOX® STRUCTURED PACKING"
            Case 81, 126, 127, 128, 129, 131, 132, 133, 149, 190
                Return 14 '"GEMPAK® structured packing"
            Case 40, 503, 504
                Return 15 '"SELLAVIK GRID® structured packing"
            Case 38, 41, 73, 74, 79, 301, 302, 303, 304, 305, 306, 307
                Return 16 '"Competitor packings"
            Case 701, 702, 703, 706, 707, 708, 709, 710, 711, 712, 713, 714, 715, 716, 717, 718, 719
                Return 17 '"CMR-AMINE random packing"
            Case 900, 901, 902, 903, 905, 906, 907
                Return 18 '"BETA RING BRP-series random packing"
            ' These three IDs form their own family, 20, rather than joining family 8.
            Case 18, 20, 46 'FLEXISADDLE LPD
                Return 20  '"FLEXISADDLE LPD"
            Case Else
                Return -1
        End Select
    End Function

    ''' <summary>
    ''' Default indexed property that gives a packing's size label, so a caller can write the
    ''' instance followed by the arguments in parentheses instead of naming the property. isPrint
    ''' switches a few IDs to shorter print labels, isAlt adds a prefix to the labels of IDs 18, 20
    ''' and 46, and isKatamaxAccess gates ID 112. Several IDs in different families share a label,
    ''' and an unlisted ID returns an empty string.
    ''' </summary>
    Default Public ReadOnly Property strPackingSize(ByVal intPackingID As Short, ByVal isPrint As Boolean, ByVal isKatamaxAccess As Boolean, Optional ByVal isAlt As Boolean = False) As String
        Get
            Select Case intPackingID
                Case 87
                    Return "200(obs)"
                Case 51
                    Return "300(obs)"
                Case 60
                    Return "400(obs)"
                Case 88
                    Return "700(obs)"
                Case 30
                    Return "1X"
                Case 24, 91
                    Return "1Y"
                Case 102
                    Return "350X"
                Case 25, 92
                    Return "350Y"
                Case 103
                    Return "1.6X"
                Case 26, 94
                    Return "1.6Y"
                Case 31
                    Return "2X"
                Case 27
                    Return "2Y"
                Case 193
                    ' IDs 193 and 93 share the print label but differ in the screen label.
                    If isPrint Then Return "2Y" Else Return "2Y(49°)"
                Case 93
                    If isPrint Then Return "2Y" Else Return "2Y(45°-obs)"
                Case 105
                    Return "2.5X"
                Case 205
                    Return "2.5XS"
                Case 49
                    Return "2.5Y"
                Case 249
                    Return "2.5YS"
                Case 32
                    Return "3X"
                Case 232
                    Return "3XS"
                Case 47
                    Return "3.5X"
                Case 247
                    Return "3.5XS"
                Case 50
                    Return "4X"
                Case 250
                    Return "4XS"
                Case 28
                    Return "3Y"
                Case 228
                    Return "3YS"
                Case 603
                    Return "3.5Y"
                Case 613
                    Return "3.5YS"
                Case 29
                    Return "4Y"
                Case 229
                    Return "4YS"
                Case 104
                    Return "250X"
                Case 90, 95
                    Return "250Y"

                Case 116
                    Return "252Y"
                Case 117
                    Return "1.6Y(47.5°)"
                Case 115
                    Return "2.2Y"
                Case 114
                    Return "2.5Y"
                Case 107
                    Return "350Y SS"
                Case 106, 109
                    Return "500Y"
                Case 108
                    Return "3Y"
                Case 112
                    If isKatamaxAccess Then Return "1000Y" Else Return "Restricted"
                Case 110
                    Return "2Y (obs)"
                Case 118
                    Return "2Y (thick)"
                Case 113
                    Return "2Y"
                Case 111
                    Return "500Z"
                Case 39, 89, 101
                    Return "700Y"
                Case 100
                    Return "700Y Aq."

                Case 33
                    Return "2Y"
                Case 42
                    Return "1Y"
                Case 43
                    Return "3Y"
                Case 251
                    Return "3X"
                Case 48
                    If isPrint Then Return "500Z(thin)" Else Return "500Z(0.7mm)"
                Case 148
                    If isPrint Then Return "500Z(thick)" Else Return "500Z(1.3mm)"

                    'CMR
                Case 526
                    Return "0 (obs)"
                Case 65
                    Return "1"
                Case 97
                    Return "1.25(obs)"
                Case 98
                    Return "1.5"
                Case 66
                    Return "2"
                Case 99
                    Return "2.5"
                Case 67
                    Return "3"
                Case 68
                    Return "4"
                Case 96
                    Return "5"

                Case 519
                    Return "1(obs)"
                Case 72
                    Return "2"
                Case 521
                    Return "3(obs)"

                Case 539
                    Return "0A(obs)"
                Case 540
                    Return "1A"
                Case 541
                    Return "2A"
                Case 542
                    Return "3A"

                Case 522
                    Return "2"
                Case 523
                    Return "3"
                Case 524
                    Return "5"
                Case 525
                    Return "7"


                Case 708 'ALTERNATIVE SHORT SIZE PRINT
                    Return "A-0"
                Case 709
                    Return "A-1"
                Case 710
                    Return "A-1.5"
                Case 711
                    Return "A-2"
                Case 712
                    Return "A-2.5"
                Case 713
                    Return "A-3"
                Case 714
                    Return "A-4"
                Case 715
                    Return "A-5"

                    'Cascade Mini Rings
                Case 701
                    Return "A-0A"
                Case 702
                    Return "A-1A"
                Case 703
                    Return "A-2A"
                Case 707
                    Return "A-3A"

                Case 706
                    Return "A-2"
                Case 716
                    Return "A-2"
                Case 717
                    Return "A-3"
                Case 718
                    Return "A-5"
                Case 719
                    Return "A-7"

                Case 34
                    Return "28"
                Case 35
                    Return "48"
                Case 36
                    Return "88"

                Case 55
                    Return "2-33"
                Case 22
                    Return "2-45"
                Case 56
                    Return "2-67"
                Case 57
                    Return "3-33"
                Case 23
                    Return "3-45"
                Case 58
                    Return "3-67"
                Case 59
                    Return "45"
                Case 54
                    Return "64"
                Case 52
                    Return "40X"

                    'FLEXIRING
                Case 1
                    Return "5/8"""
                Case 2
                    Return "1"""
                Case 3
                    Return "1.5"""
                Case 4
                    Return "2"""
                Case 5
                    Return "3.5"""
                Case 8
                    Return "4"""

                Case 9
                    Return "5/8"""
                Case 10
                    Return "1"""
                Case 11
                    Return "1.5"""
                Case 12
                    Return "2"""
                Case 6
                    Return "1A (EU)"
                Case 13
                    Return "3.5"""

                    'INTALOX SADDLES
                Case 14
                    Return "1"""
                Case 15
                    Return "2"""
                Case 16
                    Return "3"""

                    'FLEXISADDLE
                Case 17
                    Return "3/4"""
                Case 45
                    Return "1"""
                Case 18
                    ' isAlt changes only IDs 18, 20 and 46, whose plain labels equal those of IDs
                    ' 45, 19 and 21.
                    If isAlt Then Return "LPD 1""" Else Return "1"""
                Case 19
                    Return "1.5"""
                Case 20
                    If isAlt Then Return "LPD 1.5""" Else Return "1.5"""
                Case 44
                    Return "2"""
                Case 21
                    Return "3"""
                Case 46
                    If isAlt Then Return "LPD 3""" Else Return "3"""


                    'GRID PACKINGS
                Case 504
                    Return "C-GRID"

                Case 40
                    Return "EF-25A"
                Case 503
                    Return "EF-300"

                    'GEMPAK
                Case 129
                    Return "0.5A (obs)"
                Case 128
                    Return "1A (obs)"
                Case 132
                    Return "1B (obs)"
                Case 133
                    Return "0.75A (obs)"
                Case 149
                    Return "1.5A (obs)"
                Case 127
                    Return "2A (obs)"
                Case 131
                    Return "2B (obs)"
                Case 190
                    Return "2.5A (obs)"
                Case 126
                    Return "3A (obs)"
                Case 81
                    Return "4 A (Obs)"

                    'HY-PAK
                Case 77
                    Return "1"
                Case 75
                    Return "1.5"
                Case 76
                    Return "2"
                Case 78
                    Return "3"

                Case 37
                    Return "BX"
                Case 62
                    Return "BXHC"
                Case 61
                    Return "AX"
                Case 801
                    Return "15"
                Case 802
                    Return "25"
                Case 803
                    Return "40"
                Case 804
                    Return "50"
                Case 805
                    Return "60"
                Case 806
                    Return "70"

                Case 851
                    Return "1T"
                Case 852
                    Return "1.5T"
                Case 853
                    Return "2T"
                Case 854
                    Return "3T"
                Case 855
                    Return "4T"
                Case 856
                    Return "5T"
                Case 857
                    Return "HS-10"
                Case 858
                    Return "5TX"
                Case 864
                    Return "N"
                Case 859
                    Return "A"
                Case 860
                    Return "L"
                Case 861
                    Return "T"
                Case 862
                    Return "O"
                Case 863
                    Return "X"
                ' ID 122 returns a single space rather than an empty string, so its label is not
                ' empty even though it shows nothing.
                Case 122
                    Return " "
                Case 38
                    Return "MP 250Y"
                Case 79
                    Return "MP 500Y"
                Case 306
                    Return "MP 202Y"
                Case 307
                    Return "MP 252Y"

                Case 41
                    Return "Snap-Grid"

                Case 73
                    Return "1"" Tri-Packs"
                Case 74
                    Return "2"" Tri-Packs"

                    'BETA RING
                Case 900
                    Return "1"
                Case 901
                    Return "2"
                Case 902
                    Return "2.5"
                Case 903
                    Return "3"
                Case 905
                    Return "1"
                Case 906
                    Return "2"
                Case 907
                    Return "3"

                Case 301 'Raschig
                    Return "RSR 0.5"
                Case 302
                    Return "RSR 0.7"
                Case 303
                    Return "RSR 1"
                Case 304
                    Return "RSR 2"

                Case 305
                    Return "RSP 300"

                ' Covers ID 0 and any ID not listed above.
                Case Else
                    Return ""

            End Select
        End Get
    End Property

    ''' <summary>
    ''' Classifies a packing ID as PLASTIC or CERAMIC from explicit lists and treats every other ID
    ''' as METAL, including IDs unknown to intPackTypeFromID; only ID 0 gives an empty string.
    ''' strPackingType compares the result against METAL and PLASTIC, so the exact upper-case
    ''' spelling matters.
    ''' </summary>
    Public Function strMaterialType(ByVal intPackingID As Short) As String
        'RETURNS MATERIAL AS METAL PLASTIC OR CERAMIC

        Select Case intPackingID
            Case 0
                Return ""
            ' The PLASTIC entries are split over several Case lines; their order does not matter,
            ' because no ID appears twice in this Select.
            Case 33, 42, 43, 48, 110, 113, 118, 148, 251
                Return "PLASTIC"
            Case 72, 519, 521, 539, 540, 541, 542
                Return "PLASTIC"
            Case 522, 523, 524, 525 'CMR-CERAMIC
                Return "CERAMIC"
            'Cascade Mini-Rings
            Case 701, 702, 703, 706, 707
                Return "PLASTIC"
            Case 716, 717, 718, 719 'CMR-CERAMIC
                Return "CERAMIC"
                'FLEXERAMIC
            Case 34, 35, 36
                Return "CERAMIC"
                'PLASTIC RANDOM PACKINGS
            Case 6, 8, 9, 10, 11, 12, 13
                Return "PLASTIC"
            Case 14, 15, 16
                Return "PLASTIC"
            ' IDs 17 to 21 and 44 to 46 are all ceramic, which covers families 8 and 20 from
            ' intPackTypeFromID.
            Case 17, 18, 19, 20, 21, 44, 45, 46
                Return "CERAMIC"

            Case 122
                Return "PLASTIC"

            Case 905, 906, 907 'BETA
                Return "PLASTIC"
            Case 73, 74 'Tri-packs
                Return "PLASTIC"

            Case Else
                Return "METAL"
        End Select
    End Function

    ''' <summary>
    ''' Returns the upper-case label for a tray type code, by default followed by RATING DATA. Code
    ''' 3 with isSFTraysWithMF returns its longer label directly through Return, so that label never
    ''' gets the suffix. An unlisted code leaves the label empty, so the result is only the suffix
    ''' with its leading space, or an empty string when isRatingData is False.
    ''' </summary>
    Public Function strTrayType(ByVal intTrayType As Short, ByVal isSFTraysWithMF As Boolean, Optional ByVal isRatingData As Boolean = True) As String
        strTrayType = ""
        Select Case intTrayType
            Case 0, 20
                strTrayType = "VALVE TRAY"
            Case 1
                strTrayType = "SIEVE TRAY"
            Case 9
                strTrayType = "MAX-FRAC® TRAY"
            Case 7, 8
                strTrayType = "NYE TRAY"
            Case 3
                If isSFTraysWithMF Then
                    Return "Truncated Downcomer SUPERFRAC® Tray"
                Else
                    strTrayType = "SUPERFRAC® TRAY"
                End If
            Case 4
                strTrayType = "ULTRA-FRAC® TRAY"
            Case 2
                strTrayType = "BUBBLE CAP TRAY"
            Case 5
                strTrayType = "KITTEL TRAY"
            Case 10
                strTrayType = "BAFFLE TRAY"
            Case 11
                strTrayType = "DUALFLOW TRAY"
        End Select
        ' The suffix is added after the Select for every code except the early-return case.
        If isRatingData Then
            Return strTrayType & " RATING DATA"
        Else
            Return strTrayType
        End If
    End Function

    ''' <summary>
    ''' Translates a valve index in the older numbering into the current valve type number, with a
    ''' separate table for each tray type. Tray types 1, 8 and 20 give a fixed number whatever the
    ''' index. Types 4 and 6, unlisted tray types and indexes missing from a table give 0. For
    ''' example, tray type 0 with index 2 gives 13, and tray type 7 with index 1 gives 16.
    ''' </summary>
    Public Function GetValveTypeNumFromOldIndex(ByVal intOldValveTypeIndex As Short, ByVal intTrayType As Short) As Short
        'SPLIT STANDARD VALVE INTO GOTHIC AND NYE
        GetValveTypeNumFromOldIndex = 0
        Select Case intTrayType
            Case 0
                ' Tray type 0 covers sixteen old indexes, 0 to 15.
                Select Case intOldValveTypeIndex
                    Case 0
                        GetValveTypeNumFromOldIndex = 3
                    Case 1
                        GetValveTypeNumFromOldIndex = 1
                    Case 2
                        GetValveTypeNumFromOldIndex = 13
                    Case 3
                        GetValveTypeNumFromOldIndex = 9
                    Case 4
                        GetValveTypeNumFromOldIndex = 2
                    Case 5
                        GetValveTypeNumFromOldIndex = 5
                    Case 6
                        GetValveTypeNumFromOldIndex = 7
                    Case 7
                        GetValveTypeNumFromOldIndex = 8
                    Case 8
                        GetValveTypeNumFromOldIndex = 23
                    Case 9
                        GetValveTypeNumFromOldIndex = 24
                    Case 10
                        GetValveTypeNumFromOldIndex = 15
                    Case 11
                        GetValveTypeNumFromOldIndex = 17
                    Case 12
                        GetValveTypeNumFromOldIndex = 10
                    Case 13
                        GetValveTypeNumFromOldIndex = 12
                    Case 14
                        GetValveTypeNumFromOldIndex = 22
                    Case 15
                        GetValveTypeNumFromOldIndex = 6
                End Select
            ' These tray types ignore the old index.
            Case 1, 8
                GetValveTypeNumFromOldIndex = 11
            Case 20
                GetValveTypeNumFromOldIndex = 6
            Case 9
                ' Tray type 9 has only two entries, and they run in reverse: index 1 maps to 3 and
                ' index 0 maps to 1.
                Select Case intOldValveTypeIndex
                    Case 1
                        GetValveTypeNumFromOldIndex = 3
                    Case 0
                        GetValveTypeNumFromOldIndex = 1
                End Select
            Case 7
                Select Case intOldValveTypeIndex
                    Case 0
                        GetValveTypeNumFromOldIndex = 3
                    Case 1
                        GetValveTypeNumFromOldIndex = 16
                    Case 2
                        GetValveTypeNumFromOldIndex = 9
                    Case 3
                        GetValveTypeNumFromOldIndex = 18
                    Case 4
                        GetValveTypeNumFromOldIndex = 5
                    Case 5
                        GetValveTypeNumFromOldIndex = 7
                    Case 6
                        GetValveTypeNumFromOldIndex = 8
                    Case 7
                        GetValveTypeNumFromOldIndex = 23
                    Case 8
                        GetValveTypeNumFromOldIndex = 15
                    Case 9
                        GetValveTypeNumFromOldIndex = 17
                    Case 10
                        GetValveTypeNumFromOldIndex = 10
                    Case 11
                        GetValveTypeNumFromOldIndex = 22
                End Select
            Case 3
                Select Case intOldValveTypeIndex
                    Case 0
                        GetValveTypeNumFromOldIndex = 5
                    Case 1
                        GetValveTypeNumFromOldIndex = 7
                    Case 2
                        GetValveTypeNumFromOldIndex = 8
                    Case 3
                        GetValveTypeNumFromOldIndex = 9
                    Case 4
                        GetValveTypeNumFromOldIndex = 23
                    Case 5
                        GetValveTypeNumFromOldIndex = 24
                End Select
            Case 2
                Select Case intOldValveTypeIndex
                    Case 0
                        GetValveTypeNumFromOldIndex = 35
                    Case 1
                        GetValveTypeNumFromOldIndex = 20
                    Case 2
                        GetValveTypeNumFromOldIndex = 19
                End Select
            Case 5
                Select Case intOldValveTypeIndex
                    Case 0
                        GetValveTypeNumFromOldIndex = 30
                    Case 1
                        GetValveTypeNumFromOldIndex = 28
                    Case 2
                        GetValveTypeNumFromOldIndex = 32
                    Case 3
                        GetValveTypeNumFromOldIndex = 31
                    Case 4
                        GetValveTypeNumFromOldIndex = 27
                    Case 5
                        GetValveTypeNumFromOldIndex = 26
                End Select
            ' Both of these branches are empty, so these tray types keep the default 0.
            Case 4
            Case 6
        End Select
    End Function

    ''' <summary>
    ''' Converts an older tray type code, 0 to 12, into the current code; the inline notes give each
    ''' old meaning. Old codes 6 and 8 both become 3. Any code outside 0 to 12 returns 0, the
    ''' default value of a Short function result, which is also the new code strTrayType labels as a
    ''' valve tray.
    ''' </summary>
    Public Function intTrayTypeNew(ByVal intTrayTypeOld As Short) As Short
        Select Case intTrayTypeOld
            Case 0  '0=Valve tray
                intTrayTypeNew = 0
            Case 1  '1=sieve tray
                intTrayTypeNew = 1
            Case 2 '2=dualflow tray
                intTrayTypeNew = 20
            Case 3  '="bubble cap"
                intTrayTypeNew = 9
            Case 4  '="THRU-FLOW"
                intTrayTypeNew = 7
            Case 5  '="THRU-FLOW type R"
                intTrayTypeNew = 8
            Case 6 '="multiple downcomer"
                intTrayTypeNew = 3
            Case 7 '="ultra fractionating tray"
                intTrayTypeNew = 4
            Case 8 '="Type CL tray"
                intTrayTypeNew = 3
            Case 9  '="High flux tray"
                intTrayTypeNew = 2
            Case 10  '="Kittel tray"
                intTrayTypeNew = 5
            Case 11 '="Baffle tray"
                intTrayTypeNew = 10
            Case 12
                intTrayTypeNew = 11
        End Select
    End Function

    ''' <summary>
    ''' Doubles every ampersand, because in a Windows Forms label or button a single ampersand marks
    ''' an access key and is not shown. Unlike strTextFilter, runs are not collapsed, so
    ''' A&amp;&amp;B becomes A&amp;&amp;&amp;&amp;B.
    ''' </summary>
    Public Function strOutputText(ByVal strInputText As String) As String
        Dim intI As Short
        Dim strChar As String
        strOutputText = ""
        For intI = 1 To Len(strInputText)
            strChar = Right(Left(strInputText, intI), 1)
            If strChar = "&" Then strOutputText = strOutputText & "&&" Else strOutputText = strOutputText & strChar
        Next
    End Function

    ''' <summary>
    ''' Maps process codes 1 to 17 to display labels; 0 and any other code return the empty string
    ''' assigned first.
    ''' </summary>
    Public Function strEffProcessType(ByVal intEffProcessType As Short) As String
        strEffProcessType = ""
        Select Case intEffProcessType

            Case 1
                Return "GAS DT- 98% H2SO4"
            Case 2
                Return "GAS DT- 93.5% H2SO4"
            Case 3
                Return "IPAT H2SO4 - DA"
            Case 4
                Return "FAT No Oleum - SA"
            Case 5
                Return "FAT DA"
            Case 6
                Return "FAT With Oleum - SA"
            Case 7
                Return "NH3/SO2 SCRUB -SA"
            Case 8
                Return "Washing Procedure - High Capacity Spray"
            Case 9
                Return "Washing Procedure - Low Capacity Spray"
            Case 10
                Return "FGD Scrubber"
            Case 11
                Return "Cooler Condenser"
            Case 12
                Return "Venturi Scrubber"
            Case 13
                Return "Evaporator"
            Case 14
                Return "Reverse Jet scrubber"
            Case 15
                Return "Sieve Tray Tower"
            Case 16
                Return "2-Fluid Nozzle"
            Case 17
                Return "Packed Cross Flow Tower"
        End Select
    End Function
End Class
