' Keeps quote rows in a fixed array and a two-way mapping between each row's storage index and its
' position in a sorted display list. SortQuotes rebuilds that mapping: it groups rows by quote,
' revision and tower and orders them by a chosen criterion, recording each row's rank inside its
' groups. The indexed properties and GetIndex translate between storage rows and display
' positions. AddCase, AddTower and the Delete methods edit the display order by shifting positions
' rather than moving row data, and the caller holds the row count in a ByRef argument. SortQuotes
' and isEvenflowCase treat a row whose quote number is a single space and whose file name is empty
' as the end of stored data.
Partial Public Class clsQinfo
    ''' <summary>
    ''' One stored quote row. Dates are held as separate year, month and day shorts so that
    ''' isDateOlder can compare them field by field. The three position fields are written by
    ''' SortQuotes as the row's 0-based rank inside its tower, revision and quote group.
    ''' </summary>
    Private Structure QInfo
        Dim strQuoteNumber As String
        Dim strRevision As String
        Dim strUserID As String
        ''' <summary>
        ''' Sorting by created date (criterion 3 or -3) lets a row from another quote replace the
        ''' current best only when YearCreated is above 0.
        ''' </summary>
        Dim DayCreated As Short
        Dim MonthCreated As Short
        Dim YearCreated As Short
        Dim DayModified As Short
        Dim MonthModified As Short
        Dim YearModified As Short
        Dim Customer As String
        Dim CustomerReference As String
        Dim EndUser As String
        Dim Order As String
        Dim TowerName As String
        Dim TowerNumber As String
        Dim CaseName As String
        Dim EquipType As String
        ''' <summary>
        ''' When non-blank, this names the quote a row belongs to, and it takes precedence over
        ''' strQuoteNumber in SortQuotes, AddTower and the Delete methods; rows with a blank file
        ''' name are grouped by quote number instead.
        ''' </summary>
        Dim TxFileName As String
        Dim FolderV As String
        Dim FolderI As String
        ''' <summary>
        ''' Rank within the tower, written by SortQuotes. For example, a tower with three cases
        ''' gives its rows 0, 1 and 2 in display order.
        ''' </summary>
        Dim intTowerPos As Short
        Dim intRevPos As Short
        Dim intQuotePos As Short
        Dim HasMultipleTowers As Boolean
    End Structure

    ''' <summary>
    ''' Indexed by storage row. The array has 5001 elements (0 To 5000), but every loop in this
    ''' class stops at 4999.
    ''' </summary>
    Private QLine(5000) As QInfo
    ''' <summary>
    ''' Indexed by display position and gives the storage row shown there. It is kept as the inverse
    ''' of SortLPointer.
    ''' </summary>
    Private SortQPointer(5000) As Short
    ''' <summary>
    ''' Indexed by storage row and gives its display position. While SortQuotes runs, -1 marks a row
    ''' that has not yet been placed.
    ''' </summary>
    Private SortLPointer(5000) As Short
    ''' <summary>
    ''' Highest storage index before the end-marker row, set by SortQuotes and used as the bound of
    ''' all its inner loops.
    ''' </summary>
    Private intMax As Short

    ''' <summary>
    ''' Marks rows 0 to 4999 as empty with a single-space quote number. The file name is left unset,
    ''' and in Visual Basic an unset string compares equal to "", so every row becomes an end
    ''' marker. Both pointer arrays get the identity mapping, so display positions equal storage
    ''' rows until the first sort.
    ''' </summary>
    Private Sub InitQInfo()
        Dim intLoop As Short

        For intLoop = 0 To 4999
            QLine(intLoop).strQuoteNumber = " "
            SortQPointer(intLoop) = intLoop
            SortLPointer(intLoop) = intLoop
        Next
    End Sub

    Public Sub New()
        InitQInfo()
    End Sub

    ''' <summary>
    ''' Default indexer that maps a display position to a storage row. A negative position is
    ''' clamped to 0, so a -1 from GetIndex reads the row shown first.
    ''' </summary>
    Default Public ReadOnly Property SortQIndex(ByVal intLIndex As Short) As Short
        Get
            If intLIndex < 0 Then
                intLIndex = 0
            End If
            SortQIndex = SortQPointer(intLIndex)
        End Get
    End Property

    ''' <summary>
    ''' Inverse of the default indexer, mapping a storage row to its display position. It does no
    ''' clamping, so a negative index raises IndexOutOfRangeException.
    ''' </summary>
    Public ReadOnly Property SortLIndex(ByVal intQIndex As Short) As Short
        Get
            SortLIndex = SortLPointer(intQIndex)
        End Get
    End Property

    ''' <summary>
    ''' This and the other Set methods take a storage row index, not a display position; ModifyInfo
    ''' does that conversion before calling them.
    ''' </summary>
    Public Sub SetQuoteNumber(ByVal intQIndex As Short, ByVal vNewValue As String)
        QLine(intQIndex).strQuoteNumber = vNewValue
    End Sub

    Public Sub SetRevision(ByVal intQIndex As Short, ByVal vNewValue As String)
        QLine(intQIndex).strRevision = vNewValue
    End Sub

    Public Sub SetUserID(ByVal intQIndex As Short, ByVal vNewValue As String)
        QLine(intQIndex).strUserID = vNewValue
    End Sub

    Public Sub SetDateCreated(ByVal intQIndex As Short, ByVal intDay As Short, ByVal intMonth As Short, ByVal intYear As Short)
        QLine(intQIndex).DayCreated = intDay
        QLine(intQIndex).MonthCreated = intMonth
        QLine(intQIndex).YearCreated = intYear
    End Sub

    Public Sub SetDateModified(ByVal intQIndex As Short, ByVal intDay As Short, ByVal intMonth As Short, ByVal intYear As Short)
        QLine(intQIndex).DayModified = intDay
        QLine(intQIndex).MonthModified = intMonth
        QLine(intQIndex).YearModified = intYear
    End Sub

    ''' <summary>
    ''' Customer, CustomerReference, EndUser, Order, TowerName and TowerNumber are trimmed on the
    ''' way in. Quote number, revision, user ID, case name, equipment type, file name and folders
    ''' are stored exactly as given.
    ''' </summary>
    Public Sub SetCustomer(ByVal intQIndex As Short, ByVal vNewValue As String)
        QLine(intQIndex).Customer = Trim(vNewValue)
    End Sub

    Public Sub SetCustomerReference(ByVal intQIndex As Short, ByVal vNewValue As String)
        QLine(intQIndex).CustomerReference = Trim(vNewValue)
    End Sub

    Public Sub SetEndUser(ByVal intQIndex As Short, ByVal vNewValue As String)
        QLine(intQIndex).EndUser = Trim(vNewValue)
    End Sub

    Public Sub SetOrder(ByVal intQIndex As Short, ByVal vNewValue As String)
        QLine(intQIndex).Order = Trim(vNewValue)
    End Sub

    Public Sub SetTowerName(ByVal intQIndex As Short, ByVal vNewValue As String)
        QLine(intQIndex).TowerName = Trim(vNewValue)
    End Sub

    ''' <summary>
    ''' Besides setting its own row, this copies the number to every earlier row that has the same
    ''' tower name and file name, so all cases of a tower share it. Only lower indexes are visited.
    ''' For example, if rows 2 and 5 share a tower, SetTowerNumber(5, "3") sets both, but
    ''' SetTowerNumber(2, "3") sets only row 2. An empty value, or row 0, updates just the one row.
    ''' </summary>
    Public Sub SetTowerNumber(ByVal intQIndex As Short, ByVal vNewValue As String)
        Dim intLoop As Short
        QLine(intQIndex).TowerNumber = Trim(vNewValue)
        If vNewValue <> "" And intQIndex > 0 Then
            For intLoop = intQIndex - 1 To 0 Step -1
                ' Matching uses the tower name currently stored on the target row, which is why
                ' ModifyInfo sets the tower name before the tower number.
                If QLine(intLoop).TowerName = QLine(intQIndex).TowerName And QLine(intLoop).TxFileName = QLine(intQIndex).TxFileName Then
                    QLine(intLoop).TowerNumber = Trim(vNewValue)
                End If
            Next
        End If
    End Sub

    Public Sub SetHasMultipleTowers(ByVal intQIndex As Short, ByVal vNewValue As Boolean)
        QLine(intQIndex).HasMultipleTowers = vNewValue
    End Sub

    Public Sub SetCaseName(ByVal intQIndex As Short, ByVal vNewValue As String)
        QLine(intQIndex).CaseName = vNewValue
    End Sub

    Public Sub SetEquipType(ByVal intQIndex As Short, ByVal vNewValue As String)
        QLine(intQIndex).EquipType = vNewValue
    End Sub

    Public Sub SetTxFileName(ByVal intQIndex As Short, ByVal vNewValue As String)
        QLine(intQIndex).TxFileName = vNewValue
    End Sub

    Public Sub SetFolderV(ByVal intQIndex As Short, ByVal vNewValue As String)
        QLine(intQIndex).FolderV = vNewValue
    End Sub

    Public Sub SetFolderI(ByVal intQIndex As Short, ByVal vNewValue As String)
        QLine(intQIndex).FolderI = vNewValue
    End Sub

    Public Sub SetQuotePos(ByVal intQIndex As Short, ByVal vNewValue As Short)
        QLine(intQIndex).intQuotePos = vNewValue
    End Sub

    ''' <summary>
    ''' Scans all 5000 rows, not stopping at the end marker, and stops at the first row with the
    ''' same quote number but a different file name. On a hit it shows a message box, returns that
    ''' row's file name through strOldFileName and returns True. When nothing is found,
    ''' strOldFileName is left untouched.
    ''' </summary>
    Public Function isTheSameQuoteInAnotherFile(ByVal strQNo As String, ByVal strFileName As String, ByRef strOldFileName As String) As Boolean
        Dim intQLoop As Short

        For intQLoop = 0 To 4999 Step 1
            If QLine(intQLoop).strQuoteNumber = strQNo Then
                If QLine(intQLoop).TxFileName <> strFileName Then
                    MsgBox("The same quote found!")
                    isTheSameQuoteInAnotherFile = True
                    strOldFileName = QLine(intQLoop).TxFileName
                    Exit Function
                End If
            End If
        Next
        isTheSameQuoteInAnotherFile = False
    End Function

    ''' <summary>
    ''' Stops at the first end-marker row. It returns True as soon as any earlier row has equipment
    ''' type "EVEN" and the given case name.
    ''' </summary>
    Public Function isEvenflowCase(ByVal strCaseName As String) As Boolean
        Dim intQLoop As Short

        isEvenflowCase = False
        For intQLoop = 0 To 4999
            If QLine(intQLoop).strQuoteNumber = " " And QLine(intQLoop).TxFileName = "" Then Exit Function
            If QLine(intQLoop).EquipType = "EVEN" And QLine(intQLoop).CaseName = strCaseName Then
                isEvenflowCase = True
                Exit Function
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns a display position (through SortLIndex), not a storage row, or -1 when nothing
    ''' matches. It works in one of two modes, chosen by isFileSystem.
    ''' </summary>
    Public Function GetIndex(ByVal isFileSystem As Boolean, ByVal strQNo As String, ByVal strRev As String, ByVal strTowerName As String, ByVal strCaseName As String) As Short
        Dim intQLoop As Short
        Dim intLastYearModified As Short
        Dim intLastMonthModified As Short
        Dim intLastDayModified As Short
        Dim bNoTowerName As Boolean

        GetIndex = -1
        bNoTowerName = False
        For intQLoop = 0 To 4999
            ' File-system mode compares strQNo against TxFileName rather than the quote number,
            ' stops at the first row with a blank file name, and treats an empty strRev as
            ' matching any revision.
            If isFileSystem Then
                If Len(Trim(QLine(intQLoop).TxFileName)) = 0 Then
                    Exit Function
                End If

                If QLine(intQLoop).TxFileName = strQNo And (strRev = "" Or QLine(intQLoop).strRevision = strRev) Then
                    With QLine(intQLoop)
                        ' When the tower or the case is blank, that argument acts as a wildcard,
                        ' and the matching row with the latest modified date wins. Because
                        ' isDateOlder returns True on equal dates, a later row beats an earlier
                        ' one with the same date.
                        If strTowerName = "" Or strCaseName = "" Then
                            If (strTowerName = "" Or strTowerName = QLine(intQLoop).TowerName) And (strCaseName = "" Or strCaseName = QLine(intQLoop).CaseName) Then
                                If Not bNoTowerName Then   'first time
                                    intLastYearModified = .YearModified
                                    intLastMonthModified = .MonthModified
                                    intLastDayModified = .DayModified
                                    bNoTowerName = True
                                    GetIndex = SortLIndex(intQLoop)
                                Else
                                    If isDateOlder(intLastYearModified, intLastMonthModified, intLastDayModified, .YearModified, .MonthModified, .DayModified) Then
                                        intLastYearModified = .YearModified
                                        intLastMonthModified = .MonthModified
                                        intLastDayModified = .DayModified
                                        GetIndex = SortLIndex(intQLoop)
                                    End If
                                End If
                            End If
                        Else
                            ' When both the tower and the case are given, the first exact match is
                            ' returned immediately, and modified dates are ignored.
                            If strTowerName = QLine(intQLoop).TowerName And strCaseName = QLine(intQLoop).CaseName Then
                                GetIndex = SortLIndex(intQLoop)
                                Exit Function
                            End If
                        End If
                    End With
                End If
            Else
                ' Quote-number mode stops at the first single-space quote number. The revision
                ' must match exactly (an empty strRev only matches an empty revision), a blank
                ' tower or case acts as a wildcard, and the first match wins.
                If QLine(intQLoop).strQuoteNumber = " " Then
                    Exit Function
                End If

                If QLine(intQLoop).strQuoteNumber = strQNo And QLine(intQLoop).strRevision = strRev Then
                    If (strTowerName = "" Or strTowerName = QLine(intQLoop).TowerName) And (strCaseName = "" Or strCaseName = QLine(intQLoop).CaseName) Then
                        GetIndex = SortLIndex(intQLoop)
                        Exit Function
                    End If
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Criterion keys: 1 quote number, 10 file name, 4 user ID, 5 customer, 6 order, 7 end user, 8
    ''' tower name, 11 equipment type, 12 revision, 2 modified date, 3 created date. A negative
    ''' value sorts descending, -11 falls to the case-name key, and other values use the case name.
    ''' String keys are compared on their first six characters only.
    ''' </summary>
    Public Sub SortQuotes(ByVal intCriterion As Short, ByRef intNoOfQuotes As Short)
        Dim intLastQLoop As Short
        Dim intQLoop As Short
        Dim intLoop As Short
        Dim intNewFile As Short
        Dim intNewQuote As Short
        Dim intNewRev As Short
        Dim intNewTower As Short
        Dim isNewBlock As Boolean
        Dim isNewQuote As Boolean
        Dim isNewRevision As Boolean
        Dim isNewTower As Boolean
        Dim isEqual As Boolean
        Dim bIsTowerInTheCurrentQuote As Boolean
        Dim strLastQuote As String = ""
        Dim strLastFileName As String = ""
        Dim strLastRev As String = ""
        Dim strLastTower As String = ""
        Dim intLastQuotePos As Short
        Dim intLastRevPos As Short
        Dim intLastTowerPos As Short
        Dim intLastYearModified As Short
        Dim intLastMonthModified As Short
        Dim intLastDayModified As Short
        Dim strNewObject As String
        Dim strOldString As String = ""
        Dim strOldFileName As String = ""
        Dim intLastC1 As Short
        Dim intLastC2 As Short
        Dim intLastC3 As Short
        Dim intLastC4 As Short
        Dim intLastC5 As Short
        Dim intLastC6 As Short

        ' Finds the end marker and marks every row before it as unplaced. For example, with rows 0
        ' to 2 filled and row 3 empty, intMax becomes 2 and both pointer arrays get -1 at 0, 1 and
        ' 2.
        For intQLoop = 0 To 4999
            If QLine(intQLoop).strQuoteNumber = " " And QLine(intQLoop).TxFileName = "" Then
                intMax = intQLoop - 1
                Exit For
            Else
                SortQPointer(intQLoop) = -1
                SortLPointer(intQLoop) = -1
            End If
        Next

        ' Counts the display positions handed out so far. It starts at -1 so that the first placed
        ' row gets position 0.
        intNewFile = -1
        isNewQuote = False
        isNewRevision = False
        isNewTower = False
        ' Rows are grouped by quote, then revision, then tower, with cases innermost. A quote is
        ' identified by file name when the row has one, otherwise by quote number. Within each
        ' group the criterion picks which row comes next. intNoOfQuotes receives the number of
        ' lines placed, which AddCase takes as the next free row: it is set by the first quote
        ' pass that places nothing, and the last pass, one past intMax, always places nothing.
        For intNewQuote = 0 To intMax + 1
            ' Each pass of this loop handles one revision of the current quote. It ends when a
            ' pass places no row.
            For intNewTower = 0 To intMax
                ' Each pass of this loop handles one tower of the current revision.
                For intNewRev = 0 To intMax
                    ' Each pass places one row: the best unplaced row of the current quote,
                    ' revision and tower.
                    For intLoop = 0 To intMax
                        isNewBlock = False
                        For intQLoop = 0 To intMax
                            If SortLPointer(intQLoop) < 0 Then
                                bIsTowerInTheCurrentQuote = False
                                ' A row belongs to the current quote by file name when it has one,
                                ' otherwise by quote number.
                                If Trim(QLine(intQLoop).TxFileName) <> "" Then
                                    If QLine(intQLoop).TxFileName = strLastFileName Then
                                        bIsTowerInTheCurrentQuote = True
                                    End If
                                Else
                                    If QLine(intQLoop).strQuoteNumber = strLastQuote Then bIsTowerInTheCurrentQuote = True
                                End If
                                ' Each filter applies only after its flag is set by the first row
                                ' placed in that group. Before that, any unplaced row qualifies,
                                ' so the row the criterion picks first decides the next quote,
                                ' revision and tower.
                                If (Not isNewQuote Or (isNewQuote And bIsTowerInTheCurrentQuote)) And (Not isNewRevision Or (isNewRevision And QLine(intQLoop).strRevision = strLastRev)) And (Not isNewTower Or (isNewTower And QLine(intQLoop).TowerName = strLastTower)) Then
                                    With QLine(intQLoop)
                                        Select Case intCriterion
                                            Case 1, -1
                                                ' The key is padded with six spaces and upper-cased,
                                                ' so Left(..., 6) always yields six characters and
                                                ' letter case is ignored. For example, "ab" becomes
                                                ' "AB    ".
                                                strNewObject = UCase(.strQuoteNumber & "      ")

                                            Case 10, -10 'File name
                                                strNewObject = UCase(.TxFileName & "      ")

                                            Case 4, -4 'User ID
                                                strNewObject = UCase(.strUserID & "      ")

                                            Case 5, -5 'Customer
                                                strNewObject = UCase(.Customer & "      ")

                                            Case 6, -6 'Order
                                                strNewObject = UCase(.Order & "      ")

                                            Case 7, -7 '.EndUser
                                                strNewObject = UCase(.EndUser & "      ")

                                            Case 8, -8 'Tower Name
                                                strNewObject = UCase(.TowerName & "      ")

                                            Case 11 'Equip. Type
                                                strNewObject = UCase(.EquipType & "      ")

                                            Case 12, -12 'Revision
                                                strNewObject = UCase(.strRevision & "      ")

                                            Case Else
                                                strNewObject = UCase(.CaseName & "      ")

                                        End Select

                                        ' The first qualifying row becomes the provisional best.
                                        ' Criteria 3 and -3 store the created year, month and day
                                        ' in intLastC1 to intLastC3; the string criteria store the
                                        ' six character codes of the key.
                                        If Not isNewBlock Then
                                            intLastYearModified = .YearModified
                                            intLastMonthModified = .MonthModified
                                            intLastDayModified = .DayModified
                                            strOldString = .strQuoteNumber
                                            strOldFileName = .TxFileName
                                            Select Case intCriterion
                                                Case -10 To -4, -12, -1, 1, 4 To 12
                                                    intLastC1 = Asc(Left(strNewObject, 1))
                                                    intLastC2 = Asc(Right(Left(strNewObject, 2), 1))
                                                    intLastC3 = Asc(Right(Left(strNewObject, 3), 1))
                                                    intLastC4 = Asc(Right(Left(strNewObject, 4), 1))
                                                    intLastC5 = Asc(Right(Left(strNewObject, 5), 1))
                                                    intLastC6 = Asc(Right(Left(strNewObject, 6), 1))

                                                Case 3, -3
                                                    intLastC1 = .YearCreated
                                                    intLastC2 = .MonthCreated
                                                    intLastC3 = .DayCreated

                                            End Select

                                            intLastQLoop = intQLoop
                                            isNewBlock = True
                                        Else
                                            ' Candidate from the same quote as the current best
                                            ' (by quote number, and by file name when the best has
                                            ' one). Here criterion > 3 takes the smaller key and
                                            ' criterion < -3 takes the larger. When the keys tie
                                            ' on six characters, or the criterion lies between -3
                                            ' and 3, the most recently modified row wins.
                                            If strOldString = .strQuoteNumber And (strOldFileName = "" Or strOldFileName = .TxFileName) Then
                                                isEqual = True
                                                ' isNewStringSmaller resets isEqual, leaving it True
                                                ' only when all six characters match. A strictly
                                                ' smaller key therefore takes over without the date
                                                ' tiebreak below.
                                                If intCriterion > 3 Then
                                                    If isNewStringSmaller(intLastC1, intLastC2, intLastC3, intLastC4, intLastC5, intLastC6, strNewObject, isEqual) Then
                                                        strOldString = .strQuoteNumber
                                                        strOldFileName = Trim(.TxFileName)
                                                        intLastC1 = Asc(Left(strNewObject, 1))
                                                        intLastC2 = Asc(Right(Left(strNewObject, 2), 1))
                                                        intLastC3 = Asc(Right(Left(strNewObject, 3), 1))
                                                        intLastC4 = Asc(Right(Left(strNewObject, 4), 1))
                                                        intLastC5 = Asc(Right(Left(strNewObject, 5), 1))
                                                        intLastC6 = Asc(Right(Left(strNewObject, 6), 1))
                                                        intLastYearModified = .YearModified
                                                        intLastMonthModified = .MonthModified
                                                        intLastDayModified = .DayModified
                                                        intLastQLoop = intQLoop
                                                    End If
                                                ElseIf intCriterion < -3 Then
                                                    ' Descending order takes the candidate when its key
                                                    ' is greater or equal, so on equal keys the later
                                                    ' row takes over.
                                                    If Not isNewStringSmaller(intLastC1, intLastC2, intLastC3, intLastC4, intLastC5, intLastC6, strNewObject, isEqual) Then
                                                        strOldString = .strQuoteNumber
                                                        strOldFileName = Trim(.TxFileName)
                                                        intLastC1 = Asc(Left(strNewObject, 1))
                                                        intLastC2 = Asc(Right(Left(strNewObject, 2), 1))
                                                        intLastC3 = Asc(Right(Left(strNewObject, 3), 1))
                                                        intLastC4 = Asc(Right(Left(strNewObject, 4), 1))
                                                        intLastC5 = Asc(Right(Left(strNewObject, 5), 1))
                                                        intLastC6 = Asc(Right(Left(strNewObject, 6), 1))
                                                        intLastYearModified = .YearModified
                                                        intLastMonthModified = .MonthModified
                                                        intLastDayModified = .DayModified
                                                        intLastQLoop = intQLoop
                                                    End If
                                                End If

                                                ' For criteria from -3 to 3, isNewStringSmaller is
                                                ' never called, so isEqual stays True and the date
                                                ' tiebreak always decides within a quote.
                                                If isEqual Then
                                                    ' For -3 this rewrites both rows' stored created
                                                    ' dates to the earlier of the two, so the rows of
                                                    ' one quote end up sharing its earliest created
                                                    ' date. For example, (10,4,1) and (10,2,7) both
                                                    ' become (10,2,7).
                                                    If intCriterion = -3 Then
                                                        If isDateOlder(QLine(intLastQLoop).YearCreated, QLine(intLastQLoop).MonthCreated, QLine(intLastQLoop).DayCreated, QLine(intQLoop).YearCreated, QLine(intQLoop).MonthCreated, QLine(intQLoop).DayCreated) Then
                                                            QLine(intQLoop).YearCreated = QLine(intLastQLoop).YearCreated
                                                            QLine(intQLoop).MonthCreated = QLine(intLastQLoop).MonthCreated
                                                            QLine(intQLoop).DayCreated = QLine(intLastQLoop).DayCreated
                                                        Else
                                                            QLine(intLastQLoop).YearCreated = QLine(intQLoop).YearCreated
                                                            QLine(intLastQLoop).MonthCreated = QLine(intQLoop).MonthCreated
                                                            QLine(intLastQLoop).DayCreated = QLine(intQLoop).DayCreated
                                                        End If
                                                    End If

                                                    ' Takes the candidate when its modified date is the
                                                    ' same as or later than the best's.
                                                    If isDateOlder(intLastYearModified, intLastMonthModified, intLastDayModified, .YearModified, .MonthModified, .DayModified) Then
                                                        intLastYearModified = .YearModified
                                                        intLastMonthModified = .MonthModified
                                                        intLastDayModified = .DayModified
                                                        intLastQLoop = intQLoop
                                                    End If
                                                End If
                                            Else
                                                ' Candidate from a different quote: the criterion
                                                ' alone decides.
                                                Select Case intCriterion
                                                    ' Ascending order replaces the best only on a
                                                    ' strictly smaller key, so for equal keys the
                                                    ' earlier storage row stays ahead.
                                                    Case 1, 4 To 12
                                                        If isNewStringSmaller(intLastC1, intLastC2, intLastC3, intLastC4, intLastC5, intLastC6, strNewObject, isEqual) Then
                                                            strOldString = .strQuoteNumber
                                                            strOldFileName = Trim(.TxFileName)
                                                            intLastC1 = Asc(Left(strNewObject, 1))
                                                            intLastC2 = Asc(Right(Left(strNewObject, 2), 1))
                                                            intLastC3 = Asc(Right(Left(strNewObject, 3), 1))
                                                            intLastC4 = Asc(Right(Left(strNewObject, 4), 1))
                                                            intLastC5 = Asc(Right(Left(strNewObject, 5), 1))
                                                            intLastC6 = Asc(Right(Left(strNewObject, 6), 1))
                                                            intLastYearModified = .YearModified
                                                            intLastMonthModified = .MonthModified
                                                            intLastDayModified = .DayModified
                                                            intLastQLoop = intQLoop
                                                        End If

                                                    ' Descending order replaces the best on a greater or
                                                    ' equal key.
                                                    Case -10 To -4, -12, -1
                                                        If Not isNewStringSmaller(intLastC1, intLastC2, intLastC3, intLastC4, intLastC5, intLastC6, strNewObject, isEqual) Then
                                                            strOldString = .strQuoteNumber
                                                            strOldFileName = Trim(.TxFileName)
                                                            intLastC1 = Asc(Left(strNewObject, 1))
                                                            intLastC2 = Asc(Right(Left(strNewObject, 2), 1))
                                                            intLastC3 = Asc(Right(Left(strNewObject, 3), 1))
                                                            intLastC4 = Asc(Right(Left(strNewObject, 4), 1))
                                                            intLastC5 = Asc(Right(Left(strNewObject, 5), 1))
                                                            intLastC6 = Asc(Right(Left(strNewObject, 6), 1))
                                                            intLastYearModified = .YearModified
                                                            intLastMonthModified = .MonthModified
                                                            intLastDayModified = .DayModified
                                                            intLastQLoop = intQLoop
                                                        End If

                                                    ' Criterion 2 puts the latest modified first. With
                                                    ' the arguments swapped, -2 puts the earliest
                                                    ' modified first. On equal dates, both let the later
                                                    ' row take over.
                                                    Case 2
                                                        If isDateOlder(intLastYearModified, intLastMonthModified, intLastDayModified, .YearModified, .MonthModified, .DayModified) Then
                                                            strOldString = .strQuoteNumber
                                                            strOldFileName = Trim(.TxFileName)
                                                            intLastYearModified = .YearModified
                                                            intLastMonthModified = .MonthModified
                                                            intLastDayModified = .DayModified
                                                            intLastQLoop = intQLoop
                                                        End If

                                                    Case -2
                                                        If isDateOlder(.YearModified, .MonthModified, .DayModified, intLastYearModified, intLastMonthModified, intLastDayModified) Then
                                                            strOldString = .strQuoteNumber
                                                            strOldFileName = Trim(.TxFileName)
                                                            intLastYearModified = .YearModified
                                                            intLastMonthModified = .MonthModified
                                                            intLastDayModified = .DayModified
                                                            intLastQLoop = intQLoop
                                                        End If

                                                    ' Compares created dates held in intLastC1 to
                                                    ' intLastC3: 3 puts the latest first and -3 the
                                                    ' earliest first.
                                                    Case 3
                                                        If .YearCreated > 0 Then
                                                            If isDateOlder(intLastC1, intLastC2, intLastC3, .YearCreated, .MonthCreated, .DayCreated) Then
                                                                intLastC1 = .YearCreated
                                                                intLastC2 = .MonthCreated
                                                                intLastC3 = .DayCreated
                                                                intLastYearModified = .YearModified
                                                                intLastMonthModified = .MonthModified
                                                                intLastDayModified = .DayModified
                                                                strOldString = .strQuoteNumber
                                                                strOldFileName = Trim(.TxFileName)
                                                                intLastQLoop = intQLoop
                                                            End If
                                                        End If

                                                    Case -3
                                                        If .YearCreated > 0 Then
                                                            If isDateOlder(.YearCreated, .MonthCreated, .DayCreated, intLastC1, intLastC2, intLastC3) Then
                                                                intLastC1 = .YearCreated
                                                                intLastC2 = .MonthCreated
                                                                intLastC3 = .DayCreated
                                                                intLastYearModified = .YearModified
                                                                intLastMonthModified = .MonthModified
                                                                intLastDayModified = .DayModified
                                                                strOldString = .strQuoteNumber
                                                                strOldFileName = Trim(.TxFileName)
                                                                intLastQLoop = intQLoop
                                                            End If
                                                        End If

                                                End Select
                                            End If
                                        End If
                                    End With
                                End If
                            End If
                        Next

                        ' No qualifying row remains, so the current tower is exhausted; leave the
                        ' row loop.
                        If Not isNewBlock Then Exit For

                        ' Records the placement in both directions, keeping the two pointer arrays
                        ' inverse to each other.
                        intNewFile = intNewFile + 1
                        SortLPointer(intLastQLoop) = intNewFile
                        SortQPointer(intNewFile) = intLastQLoop
                        ' Ranks restart at 0 when a group starts and count up after that. For
                        ' example, a revision with tower T1 holding two cases and then tower T2
                        ' holding one gives tower positions 0,1,0, revision positions 0,1,2 and
                        ' quote positions 0,1,2.
                        If Not isNewTower Then
                            strLastTower = QLine(intLastQLoop).TowerName
                            QLine(intLastQLoop).intTowerPos = 0
                            intLastTowerPos = 0
                            isNewTower = True
                        Else
                            intLastTowerPos = intLastTowerPos + 1
                            QLine(intLastQLoop).intTowerPos = intLastTowerPos
                        End If

                        If Not isNewRevision Then
                            strLastRev = QLine(intLastQLoop).strRevision
                            QLine(intLastQLoop).intRevPos = 0
                            intLastRevPos = 0
                            isNewRevision = True
                        Else
                            intLastRevPos = intLastRevPos + 1
                            QLine(intLastQLoop).intRevPos = intLastRevPos
                        End If

                        ' When a quote starts, its quote number and file name become the
                        ' membership keys tested above.
                        If Not isNewQuote Then
                            strLastQuote = QLine(intLastQLoop).strQuoteNumber
                            strLastFileName = QLine(intLastQLoop).TxFileName
                            QLine(intLastQLoop).intQuotePos = 0
                            intLastQuotePos = 0
                            isNewQuote = True
                        Else
                            intLastQuotePos = intLastQuotePos + 1
                            QLine(intLastQLoop).intQuotePos = intLastQuotePos
                        End If
                    Next
                    ' The tower pass placed nothing, so this revision has no unplaced rows left.
                    ' Clearing isNewTower lets the next pass pick a new tower.
                    If Not isNewTower Then
                        Exit For
                    End If
                    isNewTower = False
                Next
                ' No tower could be started, so the quote's revisions are exhausted. Clearing
                ' isNewRevision lets the next pass pick a new revision.
                If Not isNewRevision Then
                    Exit For
                End If
                isNewRevision = False
            Next

            ' For example, an empty table has the marker at row 0, so intMax is -1, nothing is
            ' placed, and intNoOfQuotes becomes -1 + 1 = 0.
            If Not isNewQuote Then
                intNoOfQuotes = intNewFile + 1
                Exit For
            End If
            isNewQuote = False
        Next

    End Sub

    ''' <summary>
    ''' Returns True when the old date is on or before the new date, comparing year, then month,
    ''' then day. For example, (10,3,5) against (10,3,5) gives True, and (11,1,1) against (10,12,31)
    ''' gives False.
    ''' </summary>
    Private Function isDateOlder(ByVal intOldYear As Short, ByVal intOldMonth As Short, ByVal intOldDay As Short, _
                        ByVal intNewYear As Short, ByVal intNewMonth As Short, ByVal intNewDay As Short) As Boolean
        isDateOlder = True
        If intOldYear > intNewYear Then
            isDateOlder = False
        ElseIf intOldYear = intNewYear Then
            If intOldMonth > intNewMonth Then
                isDateOlder = False
            ElseIf intOldMonth = intNewMonth Then
                If intOldDay > intNewDay Then
                    isDateOlder = False
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns True when the first six characters of NewString sort strictly before the six stored
    ''' codes. isEqual is True only when all six codes match. NewString needs at least six
    ''' characters, which the space padding in SortQuotes provides. For example, stored "ABC   "
    ''' against "ABA..." gives True, and "ABCDEFG" against "ABCDEFH" counts as equal.
    ''' </summary>
    Private Function isNewStringSmaller(ByVal intC1 As Short, ByVal intC2 As Short, ByVal intC3 As Short, ByVal intC4 As Short, _
            ByVal intC5 As Short, ByVal intC6 As Short, ByVal NewString As String, ByRef isEqual As Boolean) As Boolean
        isNewStringSmaller = False
        isEqual = False
        If intC1 > Asc(Left(NewString, 1)) Then
            isNewStringSmaller = True
        ElseIf intC1 = Asc(Left(NewString, 1)) Then
            If intC2 > Asc(Right(Left(NewString, 2), 1)) Then
                isNewStringSmaller = True
            ElseIf intC2 = Asc(Right(Left(NewString, 2), 1)) Then
                If intC3 > Asc(Right(Left(NewString, 3), 1)) Then
                    isNewStringSmaller = True
                ElseIf intC3 = Asc(Right(Left(NewString, 3), 1)) Then
                    If intC4 > Asc(Right(Left(NewString, 4), 1)) Then
                        isNewStringSmaller = True
                    ElseIf intC4 = Asc(Right(Left(NewString, 4), 1)) Then
                        If intC5 > Asc(Right(Left(NewString, 5), 1)) Then
                            isNewStringSmaller = True
                        ElseIf intC5 = Asc(Right(Left(NewString, 5), 1)) Then
                            If intC6 > Asc(Right(Left(NewString, 6), 1)) Then
                                isNewStringSmaller = True
                            ElseIf intC6 = Asc(Right(Left(NewString, 6), 1)) Then
                                isEqual = True
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Appends a new row at storage index intNoOfQuotes, copies the row shown at display position
    ''' intCaseLineIndex into it, and shows the copy just after that position. intNoOfQuotes must be
    ''' the next free storage row, as SortQuotes reports it, and it is incremented on return.
    ''' </summary>
    Public Sub AddCase(ByVal intCaseLineIndex As Short, ByVal strEquipType As String, ByVal strNewCaseName As String, _
                ByRef intNoOfQuotes As Short, Optional ByVal strNewTowerName As String = "")
        Dim intLoop As Short
        Dim intQLoop As Short

        ' Moves every row shown after intCaseLineIndex down one position. For example, inserting
        ' after position 2 of positions 0 to 4 moves 3 and 4 to 4 and 5 and frees position 3 for
        ' the new row.
        For intLoop = 0 To intNoOfQuotes
            intQLoop = SortLPointer(intLoop)
            If intQLoop > intCaseLineIndex Then
                SortLPointer(intLoop) = intQLoop + 1
                SortQPointer(intQLoop + 1) = intLoop
            End If
        Next

        SortLPointer(intNoOfQuotes) = intCaseLineIndex + 1
        SortQPointer(intCaseLineIndex + 1) = intNoOfQuotes

        ' Position intCaseLineIndex itself is not shifted, so SortQPointer still gives the
        ' original source row here.
        CopyQInfo(SortQPointer(intCaseLineIndex), intNoOfQuotes)
        QLine(intNoOfQuotes).EquipType = strEquipType
        QLine(intNoOfQuotes).CaseName = strNewCaseName
        If strNewTowerName <> "" Then
            QLine(intNoOfQuotes).TowerName = strNewTowerName
        End If
        intNoOfQuotes = intNoOfQuotes + 1
    End Sub

    ''' <summary>
    ''' With isNewTower set, this adds a single case under the new tower name. Otherwise it copies
    ''' every case of the tower shown at intCaseLineIndex (same quote, revision and tower) under
    ''' strNewTowerName.
    ''' </summary>
    Public Sub AddTower(ByVal intCaseLineIndex As Short, ByVal strEquipType As String, ByVal strNewTowerName As String, _
                    ByVal strNewCaseName As String, ByRef intNoOfQuotes As Short, ByVal isNewTower As Boolean)

        If isNewTower Then
            AddCase(intCaseLineIndex, strEquipType, strNewCaseName, intNoOfQuotes, strNewTowerName)
        Else
            Dim intLoop As Short
            Dim bIsInTheQuote As Boolean
            Dim intQLoop As Short

            intQLoop = SortQPointer(intCaseLineIndex)
            ' Visual Basic evaluates the loop bound once, at entry. Each AddCase inserts directly
            ' after intCaseLineIndex, so the copies appear in reverse scan order; for example,
            ' cases A then B end up shown as B, A.
            For intLoop = 0 To intNoOfQuotes
                bIsInTheQuote = False
                If Trim(QLine(intLoop).TxFileName) <> "" Then
                    If QLine(intLoop).TxFileName = QLine(intQLoop).TxFileName Then bIsInTheQuote = True
                Else
                    If QLine(intLoop).strQuoteNumber = QLine(intQLoop).strQuoteNumber Then bIsInTheQuote = True
                End If

                If bIsInTheQuote And QLine(intLoop).strRevision = QLine(intQLoop).strRevision And QLine(intLoop).TowerName = QLine(intQLoop).TowerName Then
                    AddCase(intCaseLineIndex, QLine(intLoop).EquipType, QLine(intLoop).CaseName, intNoOfQuotes, strNewTowerName)
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Stamps today's date as the modified date of the row shown at intCaseLineIndex. A negative
    ''' position stamps storage row 0 directly.
    ''' </summary>
    Public Sub SaveModDate(ByVal intCaseLineIndex As Short)
        Dim intQLoop As Short

        If intCaseLineIndex < 0 Then
            QLine(0).DayModified = Day(Now)
            QLine(0).YearModified = Year(Now)
            QLine(0).MonthModified = Month(Now)
        Else
            intQLoop = SortQPointer(intCaseLineIndex)
            QLine(intQLoop).DayModified = Day(Now)
            QLine(intQLoop).YearModified = Year(Now)
            QLine(intQLoop).MonthModified = Month(Now)
        End If
    End Sub

    ''' <summary>
    ''' Removes display position intCaseLineIndex by moving every later row up one position and
    ''' decrementing the count. The removed row's data and its SortLPointer entry are left as they
    ''' were, and the next shown row takes over its SortQPointer slot.
    ''' </summary>
    Public Sub DeleteCase(ByVal intCaseLineIndex As Short, ByRef intNoOfQuotes As Short)
        Dim intLoop As Short
        Dim intQLoop As Short

        For intLoop = 0 To intNoOfQuotes
            intQLoop = SortLPointer(intLoop)
            If intQLoop > intCaseLineIndex Then
                SortLPointer(intLoop) = intQLoop - 1
                SortQPointer(intQLoop - 1) = intLoop
            End If
        Next
        intNoOfQuotes = intNoOfQuotes - 1

    End Sub

    ''' <summary>
    ''' Counts the rows in the same quote, revision and tower as the one shown at intCaseLineIndex,
    ''' and calls DeleteCase that many times on the same position, because each call pulls the next
    ''' shown row up into it. When intCaseLineIndex is the tower's first shown case, these are the
    ''' tower's cases, which SortQuotes keeps together.
    ''' </summary>
    Public Sub DeleteTower(ByVal intCaseLineIndex As Short, ByRef intNoOfQuotes As Short)
        Dim intLoop As Short
        Dim bIsInTheQuote As Boolean
        Dim intQLoop As Short

        ' The reference row is captured before any deletion. DeleteCase changes only pointers, not
        ' row data, so the comparisons stay on the original tower.
        intQLoop = SortQPointer(intCaseLineIndex)
        For intLoop = 0 To intNoOfQuotes
            bIsInTheQuote = False
            If Trim(QLine(intLoop).TxFileName) <> "" Then
                If QLine(intLoop).TxFileName = QLine(intQLoop).TxFileName Then bIsInTheQuote = True
            Else
                If QLine(intLoop).strQuoteNumber = QLine(intQLoop).strQuoteNumber Then bIsInTheQuote = True
            End If

            If bIsInTheQuote And QLine(intLoop).strRevision = QLine(intQLoop).strRevision And QLine(intLoop).TowerName = QLine(intQLoop).TowerName Then
                DeleteCase(intCaseLineIndex, intNoOfQuotes)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same scheme as DeleteTower, but it matches on quote and revision only, so it removes every
    ''' case of the revision.
    ''' </summary>
    Public Sub DeleteRevision(ByVal intCaseLineIndex As Short, ByRef intNoOfQuotes As Short)
        Dim intLoop As Short
        Dim bIsInTheQuote As Boolean
        Dim intQLoop As Short

        intQLoop = SortQPointer(intCaseLineIndex)
        For intLoop = 0 To intNoOfQuotes
            bIsInTheQuote = False
            If Trim(QLine(intLoop).TxFileName) <> "" Then
                If QLine(intLoop).TxFileName = QLine(intQLoop).TxFileName Then bIsInTheQuote = True
            Else
                If QLine(intLoop).strQuoteNumber = QLine(intQLoop).strQuoteNumber Then bIsInTheQuote = True
            End If

            If bIsInTheQuote And QLine(intLoop).strRevision = QLine(intQLoop).strRevision Then
                DeleteCase(intCaseLineIndex, intNoOfQuotes)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same scheme again, matching on quote alone, so it removes every case of the quote.
    ''' </summary>
    Public Sub DeleteQuote(ByVal intCaseLineIndex As Short, ByRef intNoOfQuotes As Short)
        Dim intLoop As Short
        Dim bIsInTheQuote As Boolean
        Dim intQLoop As Short

        intQLoop = SortQPointer(intCaseLineIndex)
        For intLoop = 0 To intNoOfQuotes
            bIsInTheQuote = False
            If Trim(QLine(intLoop).TxFileName) <> "" Then
                If QLine(intLoop).TxFileName = QLine(intQLoop).TxFileName Then bIsInTheQuote = True
            Else
                If QLine(intLoop).strQuoteNumber = QLine(intQLoop).strQuoteNumber Then bIsInTheQuote = True
            End If

            If bIsInTheQuote Then DeleteCase(intCaseLineIndex, intNoOfQuotes)
        Next
    End Sub

    ''' <summary>
    ''' Fills storage row intTo from row intFrom, reading each value through the class members named
    ''' after the fields. The modified date is set to today instead of being copied. CaseName,
    ''' EquipType, TowerNumber, HasMultipleTowers and the position fields are not assigned here.
    ''' </summary>
    Private Sub CopyQInfo(ByVal intFrom As Short, ByVal intTo As Short)
        With QLine(intTo)
            .strQuoteNumber = strQuoteNumber(intFrom)
            .strRevision = strRevision(intFrom)
            .strUserID = strUserID(intFrom)
            .YearCreated = YearCreated(intFrom)
            .MonthCreated = MonthCreated(intFrom)
            .DayCreated = DayCreated(intFrom)
            .Customer = Customer(intFrom)
            .CustomerReference = CustomerReference(intFrom)
            .YearModified = Year(Now)
            .MonthModified = Month(Now)
            .DayModified = Day(Now)
            .Order = Order(intFrom)
            .TowerName = TowerName(intFrom)
            .TxFileName = TxFileName(intFrom)
            .FolderV = FolderV(intFrom)
            .FolderI = FolderI(intFrom)
            .EndUser = EndUser(intFrom)
        End With
    End Sub

    ''' <summary>
    ''' Converts the display position to a storage row and updates only that row. Customer,
    ''' reference, end user, order, quote number, revision and user ID are always overwritten, even
    ''' with empty values. Tower name, case name and tower number change only when non-empty.
    ''' </summary>
    Public Sub ModifyInfo(ByVal intCaseLineIndex As Short, ByVal strCustomer As String, ByVal strCustomerReference As String, _
                ByVal strUser As String, ByVal strOrder As String, ByVal strNewQuoteNumber As String, ByVal strRev As String, _
                ByVal strBy As String, ByVal strTwrName As String, ByVal strCaseName As String, ByVal strTwrNumber As String)
        Dim intQuoteLineIndex As Short

        intQuoteLineIndex = SortQPointer(intCaseLineIndex)

        SetCustomer(intQuoteLineIndex, strCustomer)
        SetCustomerReference(intQuoteLineIndex, strCustomerReference)
        SetEndUser(intQuoteLineIndex, strUser)
        SetOrder(intQuoteLineIndex, strOrder)
        SetQuoteNumber(intQuoteLineIndex, strNewQuoteNumber)
        SetRevision(intQuoteLineIndex, strRev)
        SetUserID(intQuoteLineIndex, strBy)
        If strTwrName <> "" Then
            SetTowerName(intQuoteLineIndex, strTwrName)
        End If
        If strCaseName <> "" Then
            SetCaseName(intQuoteLineIndex, strCaseName)
        End If
        ' The tower number is set after the tower name so that its copy to earlier rows matches by
        ' the new name.
        If strTwrNumber <> "" Then
            SetTowerNumber(intQuoteLineIndex, strTwrNumber)
        End If
    End Sub

    ''' <summary>
    ''' Checks storage rows 0 to intNoOfQuotes inclusive for an exact quote-number match, returning
    ''' True at the first hit.
    ''' </summary>
    Public Function isQuote(ByVal strQNo As String, ByVal intNoOfQuotes As Short) As Boolean
        Dim intLoop As Short

        isQuote = False
        For intLoop = 0 To intNoOfQuotes
            If QLine(intLoop).strQuoteNumber = strQNo Then
                isQuote = True
                Exit For
            End If
        Next
    End Function
End Class
