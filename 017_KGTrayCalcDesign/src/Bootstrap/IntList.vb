Namespace Bootstrap
''' <summary>
''' Development class for managing a dynamic list of indices.
''' </summary>
Friend Class IntList

    ''' <summary>
    '''  The list of indices.
    ''' </summary>
    Private mItems() As Integer
    ''' <summary>
    '''  The number of indices in the list.
    ''' </summary>
    Private mCount As Integer
    ''' <summary>
    '''  Initialise the list.
    ''' </summary>
    Public Sub New()
        ' Upper bound 15 gives 16 slots, so capacity is never zero and doubling always grows.
        ReDim mItems(15)
    End Sub
    ''' <summary>
    '''  Gets the list length.
    ''' </summary>
    Public ReadOnly Property Count() As Integer
        Get
            Return mCount
        End Get
    End Property
    ''' <summary>
    '''  Gets a specific indexed value.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As Integer
        Get
            Return mItems(index)
        End Get
    End Property
    ''' <summary>
    '''  Adds a new index to the list.
    ''' </summary>
    ''' <param name="value">index to be added</param>
    ''' <returns>position of the added index</returns>
    Public Function Add(ByVal value As Integer) As Integer
        If mCount = mItems.Length Then
            ' Upper bound mCount*2-1 doubles capacity, e.g. 16 slots become 32.
            Dim grown(mCount * 2 - 1) As Integer
            Array.Copy(mItems, 0, grown, 0, mCount)
            mItems = grown
        End If
        mItems(mCount) = value
        ' Captured before the increment, so the first add returns 0.
        Dim position As Integer = mCount
        mCount += 1
        Return position
    End Function
    ''' <summary>
    '''  Casts the list to an integer array.
    ''' </summary>
    Public Function ToArray() As Integer()
        ' With mCount 0 the bound is -1, giving an empty array.
        Dim result(mCount - 1) As Integer
        Array.Copy(mItems, 0, result, 0, mCount)
        Return result
    End Function
End Class
End Namespace
