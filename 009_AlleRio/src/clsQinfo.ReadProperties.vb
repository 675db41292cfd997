Partial Public Class clsQinfo
    ''' <summary>
    ''' The read side of the Set* members: each returns the field of row intQIndex as stored.
    ''' </summary>
    Public ReadOnly Property strQuoteNumber(ByVal intQIndex As Short) As String
        Get
            ' The index is passed to QLine unchanged, with no check or conversion here, so
            ' intQIndex must already name a row that has been stored.
            Return QLine(intQIndex).strQuoteNumber
        End Get
    End Property

    ''' <summary>
    ''' None of these getters uses a current-row setting; to read several fields of one row, pass
    ''' the same intQIndex to each property.
    ''' </summary>
    Public ReadOnly Property strRevision(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).strRevision
        End Get
    End Property

    Public ReadOnly Property strUserID(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).strUserID
        End Get
    End Property

    ''' <summary>
    ''' The creation date is kept as three separate Short values, so callers read DayCreated,
    ''' MonthCreated and YearCreated with one index and join them. Nothing here checks that the
    ''' three form a real date.
    ''' </summary>
    Public ReadOnly Property DayCreated(ByVal intQIndex As Short) As Short
        Get
            Return QLine(intQIndex).DayCreated
        End Get
    End Property

    Public ReadOnly Property MonthCreated(ByVal intQIndex As Short) As Short
        Get
            Return QLine(intQIndex).MonthCreated
        End Get
    End Property

    Public ReadOnly Property YearCreated(ByVal intQIndex As Short) As Short
        Get
            Return QLine(intQIndex).YearCreated
        End Get
    End Property

    ''' <summary>
    ''' The modification date is split the same way as the creation date and is just as unchecked.
    ''' Reading only some of its parts gives a partial date.
    ''' </summary>
    Public ReadOnly Property DayModified(ByVal intQIndex As Short) As Short
        Get
            Return QLine(intQIndex).DayModified
        End Get
    End Property

    Public ReadOnly Property MonthModified(ByVal intQIndex As Short) As Short
        Get
            Return QLine(intQIndex).MonthModified
        End Get
    End Property

    Public ReadOnly Property YearModified(ByVal intQIndex As Short) As Short
        Get
            Return QLine(intQIndex).YearModified
        End Get
    End Property

    ''' <summary>
    ''' String fields come back exactly as held in the row, with no trimming or case change. Any
    ''' comparison against them must allow for how the Set* side wrote them.
    ''' </summary>
    Public ReadOnly Property Customer(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).Customer
        End Get
    End Property

    Public ReadOnly Property CustomerReference(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).CustomerReference
        End Get
    End Property

    Public ReadOnly Property EndUser(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).EndUser
        End Get
    End Property

    Public ReadOnly Property Order(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).Order
        End Get
    End Property

    Public ReadOnly Property TowerName(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).TowerName
        End Get
    End Property

    Public ReadOnly Property TowerNumber(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).TowerNumber
        End Get
    End Property

    Public ReadOnly Property CaseName(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).CaseName
        End Get
    End Property

    Public ReadOnly Property EquipType(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).EquipType
        End Get
    End Property

    ''' <summary>
    ''' Like the other text getters, this adds no path handling or existence check; it returns the
    ''' text as it stands.
    ''' </summary>
    Public ReadOnly Property TxFileName(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).TxFileName
        End Get
    End Property

    Public ReadOnly Property FolderV(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).FolderV
        End Get
    End Property

    Public ReadOnly Property FolderI(ByVal intQIndex As Short) As String
        Get
            Return QLine(intQIndex).FolderI
        End Get
    End Property

    ''' <summary>
    ''' The three position values are Short, like the date parts, and are returned with no offset or
    ''' adjustment.
    ''' </summary>
    Public ReadOnly Property intTowerPos(ByVal intQIndex As Short) As Short
        Get
            Return QLine(intQIndex).intTowerPos
        End Get
    End Property

    Public ReadOnly Property intRevPos(ByVal intQIndex As Short) As Short
        Get
            Return QLine(intQIndex).intRevPos
        End Get
    End Property

    Public ReadOnly Property intQuotePos(ByVal intQIndex As Short) As Short
        Get
            Return QLine(intQIndex).intQuotePos
        End Get
    End Property

    ''' <summary>
    ''' The flag is read straight from the row. This getter does not work it out from TowerName or
    ''' TowerNumber, so it can differ from those fields if they were set separately.
    ''' </summary>
    Public ReadOnly Property HasMultipleTowers(ByVal intQIndex As Short) As Boolean
        Get
            Return QLine(intQIndex).HasMultipleTowers
        End Get
    End Property
End Class
