''' <summary>
''' Keeps the working state of one quote: header text and creation date, folder data, ten-slot
''' comment arrays, and three bookkeeping lists for design names, tower names and case names in the
''' tower. Each list is an array filled from index 1 and paired with a count. The writers look
''' through the slots up to that count, append a name only if it is new, and raise the count, while
''' the resets zero the counts. Setting TwrName or CaseName also records the name in its list.
''' Whether strFolderMain still holds "NONE" decides PLM mode, which changes how isOrder and
''' strQuoteOutputText choose their results. The constructor stamps today's date and resets all
''' three lists.
''' </summary>
Public Class Quote
    Private mstrQuoteNumber As String
    Private mstrRevision As String
    Private mstrCaseUserInitials As String
    Private mstrMyInitials As String
    Private mYearCreated As Short
    Private mMonthCreated As Short
    Private mDayCreated As Short
    Private mCustomer As String
    Private mEndUser As String
    Private mCustomerRef As String
    ''' <summary>
    ''' Folder fields start as empty strings. strFolderMain starts as "NONE", which the private
    ''' isPLMMode check reads as non-PLM.
    ''' </summary>
    Private mFolderV As String = ""
    Private mFolderI As String = ""
    Private mFolderMain As String = "NONE"
    Private mFolderType As String = ""
    Private mDocumentID As String = ""
    Private mOrderNo As String
    Private mTwrName As String
    Private mTwrNumber As String = ""
    Private mTwrNameOriginal As String
    Private misDesignConversion As Boolean
    Private misDateConversion As Boolean
    ''' <summary>
    ''' Each name list holds slots 0 to 100, but its writer starts at slot 1, so at most 100
    ''' distinct names fit. Appending a 101st throws an index-out-of-range error.
    ''' </summary>
    Private strTwrNames(100) As String
    Private strCaseNamesInTwr(100) As String
    Private mPLMVesselTwrName As String = ""
    ''' <summary>
    ''' Both comment arrays hold slots 0 to 9, and the accessors add 1 to the caller's index, so the
    ''' valid indexes are 0 to 8.
    ''' </summary>
    Private mQtComments(9) As String
    Private mstrCaseName As String
    Private mstrCaseNameOriginal As String
    Private mCaseComment(9) As String
    ''' <summary>
    ''' The three design arrays are parallel: slot i holds a name and the two usage flags for that
    ''' same design.
    ''' </summary>
    Private mstrDesignNames(200) As String
    Private misDesignUsedInOtherCases(200) As String
    Private misDesignUsedInCurrentCase(200) As String
    Private mintTotalDesigns As Short
    Private mintTotalTowers As Short
    Private mintTotalCasesInTwr As Short

    Property strQuoteNumber() As String
        Get
            ' Blank, whitespace-only or unset values come back as a single space rather than an
            ' empty string, and any other value is trimmed. The setter stores the raw text, so
            ' trimming happens only on read. The other header properties that use this check
            ' behave the same way.
            If Trim(mstrQuoteNumber) = "" Then
                Return " "
            Else
                Return Trim(mstrQuoteNumber)
            End If
        End Get
        Set(ByVal Value As String)
            mstrQuoteNumber = Value
        End Set
    End Property

    Property strRevision() As String
        Get
            If Trim(mstrRevision) = "" Then
                Return " "
            Else
                Return Trim(mstrRevision)
            End If
        End Get
        Set(ByVal Value As String)
            mstrRevision = Value
        End Set
    End Property

    Property strCaseUserInitials() As String
        Get
            If Trim(mstrCaseUserInitials) = "" Then
                Return " "
            Else
                Return Trim(mstrCaseUserInitials)
            End If
        End Get
        Set(ByVal Value As String)
            mstrCaseUserInitials = Value
        End Set
    End Property

    Property strMyInitials() As String
        Get
            If Trim(mstrMyInitials) = "" Then
                Return " "
            Else
                Return Trim(mstrMyInitials)
            End If
        End Get
        Set(ByVal Value As String)
            mstrMyInitials = Value
        End Set
    End Property

    Property CustomerReference() As String
        Get
            Return mCustomerRef
        End Get
        Set(ByVal Value As String)
            mCustomerRef = Value
        End Set
    End Property
    Property strFolderV() As String
        Get
            Return mFolderV
        End Get
        Set(ByVal Value As String)
            mFolderV = Value
        End Set
    End Property
    Property strFolderI() As String
        Get
            Return mFolderI
        End Get
        Set(ByVal Value As String)
            mFolderI = Value
        End Set
    End Property
    Property strFolderMain() As String
        Get
            Return mFolderMain
        End Get
        Set(ByVal Value As String)
            mFolderMain = Value
        End Set
    End Property
    Property strFolderType() As String
        Get
            Return mFolderType
        End Get
        Set(ByVal Value As String)
            mFolderType = Value
        End Set
    End Property
    Property strDocumentID() As String
        Get
            Return mDocumentID
        End Get
        Set(ByVal Value As String)
            mDocumentID = Value
        End Set
    End Property


    Property OrderNumber() As String
        Get
            If Trim(mOrderNo) = "" Then
                Return " "
            Else
                Return Trim(mOrderNo)
            End If
        End Get
        Set(ByVal Value As String)
            mOrderNo = Value
        End Set
    End Property

    Property TwrName() As String
        Get
            Return mTwrName
        End Get
        Set(ByVal Value As String)
            mTwrName = Value
            ' Also passes the name to strTwrName, which adds it to the tower list only when it is
            ' not there yet.
            strTwrName = Value
        End Set
    End Property
    Property TwrNumber() As String
        Get
            Return mTwrNumber
        End Get
        Set(ByVal Value As String)
            mTwrNumber = Value
        End Set
    End Property

    ReadOnly Property TwrPrintName() As String
        Get
            ' For example, TwrNumber "3" and TwrName "Main" give "3 Main". With the default empty
            ' TwrNumber, only the name is returned.
            If TwrNumber <> "" Then
                Return TwrNumber & " " & TwrName
            Else
                Return TwrName
            End If
        End Get
    End Property


    Property PLMVesselTwrName() As String
        Get
            Return mPLMVesselTwrName
        End Get
        Set(ByVal Value As String)
            mPLMVesselTwrName = Value
        End Set
    End Property

    Property CaseName() As String
        Get
            Return mstrCaseName
        End Get
        Set(ByVal Value As String)
            mstrCaseName = Value
            ' Also adds the case name to the case-in-tower list through strCaseNameInTwr, which
            ' skips names already present.
            strCaseNameInTwr = Value
        End Set
    End Property

    Property TwrNameOriginal() As String
        Get
            Return mTwrNameOriginal
        End Get
        Set(ByVal Value As String)
            mTwrNameOriginal = Value
        End Set
    End Property

    Property CaseNameOriginal() As String
        Get
            Return mstrCaseNameOriginal
        End Get
        Set(ByVal Value As String)
            mstrCaseNameOriginal = Value
        End Set
    End Property

    Property Customer() As String
        Get
            If Trim(mCustomer) = "" Then
                Return " "
            Else
                Return Trim(mCustomer)
            End If
        End Get
        Set(ByVal Value As String)
            mCustomer = Value
        End Set
    End Property

    Property EndUser() As String
        Get
            If Trim(mEndUser) = "" Then
                Return " "
            Else
                Return Trim(mEndUser)
            End If
        End Get
        Set(ByVal Value As String)
            mEndUser = Value
        End Set
    End Property
    Property YearCreated() As Short
        Get
            If IsNothing(mYearCreated) Then
                Return CType(Year(Now()), Short)
            Else
                Return mYearCreated
            End If
        End Get
        Set(ByVal Value As Short)
            mYearCreated = Value
        End Set
    End Property
    Property MonthCreated() As Short
        Get
            If IsNothing(mMonthCreated) Then
                Return CType(Month(Now()), Short)
            Else
                Return mMonthCreated
            End If
        End Get
        Set(ByVal Value As Short)
            mMonthCreated = Value
        End Set
    End Property
    Property DayCreated() As Short
        Get
            If IsNothing(mDayCreated) Then
                Return CType(Day(Now()), Short)
            Else
                Return mDayCreated
            End If
        End Get
        Set(ByVal Value As Short)
            mDayCreated = Value
        End Set
    End Property

    Sub SetQuoteComment(ByVal intIndex As Short, ByVal strComm As String)
        ' Caller index 0 maps to slot 1, so slot 0 is never written here. An index of 9 or more
        ' goes past the array and throws.
        mQtComments(intIndex + 1) = strComm
    End Sub

    Function GetQuoteComment(ByVal intIndex As Short) As String
        Dim s As String
        ' Pads with 80 spaces and then cuts to 80, so the result always has exactly 80 characters.
        ' For example, "ABC" becomes "ABC" followed by 77 spaces, an unset comment becomes 80
        ' spaces, and longer text is truncated.
        s = mQtComments(intIndex + 1) & Space(80)
        GetQuoteComment = Left(s, 80)
    End Function

    Function GetOutputComment(ByVal intIndex As Short) As String
        ' Uses the same fixed 80-character padding and the same index shift as GetQuoteComment,
        ' but reads the case comment array.
        GetOutputComment = Left(mCaseComment(intIndex + 1) & Space(80), 80)
    End Function
    Sub SetOutputComment(ByVal intIndex As Short, ByVal strComm As String)
        mCaseComment(intIndex + 1) = strComm
        ' Only the first comment is affected: a value of "None", once trimmed, is stored as a
        ' single space, while "None" at any other index is kept as given.
        If intIndex = 0 And Trim(strComm) = "None" Then
            mCaseComment(intIndex + 1) = " "
        End If
    End Sub

    Sub New()
        ' Sets the creation date from the current clock, one part at a time.
        YearCreated = CType(Year(Now()), Short)
        MonthCreated = CType(Month(Now()), Short)
        DayCreated = CType(Day(Now()), Short)
        ' The design flags and the tower and case counts must be cleared before the name setters
        ' and the lookups are used.
        ResetDesigns()
        ResetCasesAndTowers()
    End Sub
    ''' <summary>
    ''' Clears the count and the flags for slots 0 to 200 but leaves the names in place. The setters
    ''' only search slots 1 up to the count, so older names beyond it are overwritten as designs are
    ''' added again.
    ''' </summary>
    Sub ResetDesigns()
        Dim intCase As Short
        mintTotalDesigns = 0
        For intCase = 0 To 200
            misDesignUsedInOtherCases(intCase) = False
            misDesignUsedInCurrentCase(intCase) = False
        Next
    End Sub
    ''' <summary>
    ''' Only the counts are zeroed; the old names stay in the arrays. Every lookup and dedupe loop
    ''' stops at the count, so those names are ignored and then overwritten by later appends.
    ''' </summary>
    Sub ResetCasesAndTowers()
        mintTotalTowers = 0
        mintTotalCasesInTwr = 0
    End Sub

    Default WriteOnly Property isDesignUsedInOtherCases(ByVal mstrDesignName As String) As Boolean
        Set(ByVal Value As Boolean)
            Dim intDesign As Short
            ' An empty name is ignored. Otherwise the search covers slots 1 up to the count and
            ' only updates the flag of the first match.
            If mstrDesignName = "" Then Return
            For intDesign = 1 To mintTotalDesigns
                If mstrDesignNames(intDesign) = mstrDesignName Then
                    misDesignUsedInOtherCases(intDesign) = Value
                    Return
                End If
            Next
            ' For a new name, appending at count + 1 through strDesignName also raises the count,
            ' so later lookups find the name.
            intDesign = mintTotalDesigns + 1
            strDesignName(intDesign) = mstrDesignName
            misDesignUsedInOtherCases(intDesign) = Value
        End Set
    End Property
    WriteOnly Property isDesignUsedInCurrentCase(ByVal mstrDesignName As String) As Boolean
        Set(ByVal Value As Boolean)
            Dim intDesign As Short

            ' Works like the other-cases setter but updates the current-case flag. Each flag is
            ' changed only through its own setter.
            If mstrDesignName = "" Then Return
            For intDesign = 1 To mintTotalDesigns
                If mstrDesignNames(intDesign) = mstrDesignName Then
                    misDesignUsedInCurrentCase(intDesign) = Value
                    Return
                End If
            Next
            intDesign = mintTotalDesigns + 1
            strDesignName(intDesign) = mstrDesignName
            misDesignUsedInCurrentCase(intDesign) = Value
        End Set
    End Property

    Public Property strDesignName(ByVal intDesignIndex As Short) As String
        Get
            ' Any index of 200 or above reads as an empty string, even though the array has a slot
            ' 200.
            If intDesignIndex < 200 Then
                Return mstrDesignNames(intDesignIndex)
            Else
                Return ""
            End If
        End Get
        Set(ByVal Value As String)
            mstrDesignNames(intDesignIndex) = Value
            ' The count only ever rises to the highest index written. For example, writing index 5
            ' while the count is 2 makes the count 5 and leaves slots 3 and 4 holding whatever
            ' they held before.
            If mintTotalDesigns < intDesignIndex Then mintTotalDesigns = intDesignIndex
        End Set
    End Property

    Property isDateConversion() As Boolean
        Get
            Return misDateConversion
        End Get
        Set(ByVal Value As Boolean)
            misDateConversion = Value
        End Set
    End Property
    Property isDesignConversion() As Boolean
        Get
            Return misDesignConversion
        End Get
        Set(ByVal Value As Boolean)
            misDesignConversion = Value
        End Set
    End Property
    ReadOnly Property isMultiDesign(ByVal strDName As String) As Boolean
        Get
            Dim intCounter As Short
            Dim blnOK As Boolean = False
            ' The scan starts at slot 0, but neither setter ever flags slot 0 and ResetDesigns
            ' clears it, so a match there cannot return True. A name stored in several slots is
            ' checked until one of them has its flag set.
            For intCounter = 0 To mintTotalDesigns
                If mstrDesignNames(intCounter) = strDName Then
                    'Don't return true if it's just used in this case!
                    If misDesignUsedInOtherCases(intCounter) Then
                        blnOK = True
                        Exit For
                    End If
                End If
            Next
            Return blnOK
        End Get

    End Property

    'The above just indicates that this design is used in other cases, but it could be removed
    'from this case and not be used in other cases of same tower
    ReadOnly Property isDesignStillInCase(ByVal strDName As String) As Boolean
        Get
            Dim intCounter As Short
            Dim blnOK As Boolean = False
            ' Uses the same scan as isMultiDesign, but on the current-case flags, so a design can
            ' show as used elsewhere without being in this case.
            For intCounter = 0 To mintTotalDesigns
                If mstrDesignNames(intCounter) = strDName Then
                    If misDesignUsedInCurrentCase(intCounter) Then
                        blnOK = True
                        Exit For
                    End If
                End If
            Next
            Return blnOK
        End Get

    End Property
    Sub RenameDesign(ByVal strOldName As String, ByVal strNewName As String)
        Dim intCounter As Short
        ' Renames only the first slot holding the old name, and its flags stay with that slot. An
        ' unknown old name changes nothing.
        For intCounter = 0 To mintTotalDesigns
            If mstrDesignNames(intCounter) = strOldName Then
                mstrDesignNames(intCounter) = strNewName
                Exit For
            End If
        Next
    End Sub

    ReadOnly Property strTwrNameI(ByVal intIndex As Short) As String
        Get
            ' Reads the array directly with no range check against the count, so indexes past the
            ' count can return names left over from before a reset.
            Return strTwrNames(intIndex)
        End Get
    End Property

    WriteOnly Property strTwrName() As String
        Set(ByVal Value As String)
            Dim intIndex As Short
            ' If the name is already in slots 1 to the count, the setter returns without changing
            ' anything. This keeps each tower name in the list only once.
            If mintTotalTowers > 0 Then
                For intIndex = 1 To mintTotalTowers
                    If strTwrNames(intIndex) = Value Then Exit Property
                Next intIndex
            End If
            mintTotalTowers = mintTotalTowers + 1
            strTwrNames(mintTotalTowers) = Value
        End Set
    End Property

    ReadOnly Property strCaseNameInTwrI(ByVal intIndex As Short) As String
        Get
            Return strCaseNamesInTwr(intIndex)
        End Get
    End Property

    WriteOnly Property strCaseNameInTwr() As String
        Set(ByVal Value As String)
            Dim intIndex As Short
            If mintTotalCasesInTwr > 0 Then
                For intIndex = 1 To mintTotalCasesInTwr
                    If strCaseNamesInTwr(intIndex) = Value Then Exit Property
                Next intIndex
            End If
            mintTotalCasesInTwr = mintTotalCasesInTwr + 1
            ' Uses the same dedupe-then-append rule as the tower list, with the same limit of 100
            ' names.
            strCaseNamesInTwr(mintTotalCasesInTwr) = Value
        End Set
    End Property
    Function isCaseNameInTwr(ByVal strCaseName As String) As Boolean
        Dim intIndex As Short
        Dim blnOK As Boolean = False

        ' A plain linear search over slots 1 to the count, so names left above the count after a
        ' reset are not found.
        For intIndex = 1 To mintTotalCasesInTwr
            If strCaseNamesInTwr(intIndex) = strCaseName Then
                blnOK = True
                Exit For
            End If
        Next intIndex
        Return blnOK
    End Function

    Function isTowerName(ByVal strTwrName As String) As Boolean
        Dim intIndex As Short
        Dim blnOK As Boolean = False

        For intIndex = 1 To mintTotalTowers
            If strTwrNames(intIndex) = strTwrName Then
                blnOK = True
                Exit For
            End If
        Next intIndex
        Return blnOK
    End Function

    Property intTotalTowers() As Short
        Get
            Return mintTotalTowers
        End Get
        Set(ByVal Value As Short)
            ' Sets the count directly. Lowering it hides the higher names from lookups, and
            ' raising it exposes whatever those slots hold.
            mintTotalTowers = Value
        End Set
    End Property
    Property intTotalCasesInTwr() As Short
        Get
            Return mintTotalCasesInTwr
        End Get
        Set(ByVal Value As Short)
            mintTotalCasesInTwr = Value
        End Set
    End Property
    Private ReadOnly Property isPLMMode() As Boolean
        Get
            ' Any strFolderMain other than the exact default "NONE", including an empty string,
            ' counts as PLM mode.
            If strFolderMain = "NONE" Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property
    ReadOnly Property strQuoteOutputText() As String
        Get
            ' For an order, the trimmed order number is returned, which is empty if none was set.
            ' Otherwise PLM mode returns strFolderI, and non-PLM mode returns the quote number,
            ' which is a single space when blank.
            If isOrder Then
                Return Trim(OrderNumber)
            Else
                If isPLMMode Then
                    Return strFolderI
                Else
                    Return strQuoteNumber
                End If
            End If
        End Get
    End Property

    ReadOnly Property isOrder() As Boolean
        Get
            Dim blnOK As Boolean
            Dim strTestString As String = ""
            blnOK = False

            If isPLMMode Then
                ' In PLM mode, only the folder types INQUIRY and VESSEL are tested through
                ' strFolderI. For example, type VESSEL with strFolderI "Q1" is not an order, while
                ' type VESSEL with an empty strFolderI is one. Any other folder type leaves the
                ' test string empty and so counts as an order.
                If strFolderType = "INQUIRY" Or strFolderType = "VESSEL" Then
                    strTestString = strFolderI
                End If
                If strTestString = "" Then
                    blnOK = True
                End If
            Else
                strTestString = Trim(OrderNumber)
                ' Outside PLM mode, the trimmed order number decides. "XXX", "None" and an empty
                ' value (which includes an unset number, read as a single space and then trimmed)
                ' mean no order, and anything else means an order.
                If strTestString <> "XXX" And strTestString <> "None" And strTestString <> "" Then
                    blnOK = True
                End If
            End If
            Return blnOK
        End Get
    End Property
End Class
