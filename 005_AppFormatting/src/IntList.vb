''' <summary>
''' A growable integer list backed by an array that starts with 16 slots and doubles in size
''' whenever it fills. Add returns the index of the value it stored. ToArray copies out only the
''' filled part of the array.
''' </summary>
Friend Class IntList
    Private items As Integer()
    Private size As Integer

    Public ReadOnly Property Count As Integer
        Get
            Return size
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As Integer
        Get
            Return items(index)
        End Get
    End Property

    Public Sub New()
        items = New Integer(15) {}
    End Sub

    Public Function Add(ByVal value As Integer) As Integer
        ' The array starts at 16 slots, so doubling gives at least 32 and never makes a
        ' zero-length array.
        If size = items.Length Then
            Dim grown As Integer() = New Integer(size * 2 - 1) {}
            Array.Copy(items, 0, grown, 0, size)
            items = grown
        End If

        items(size) = value
        size += 1
        Return size - 1
    End Function

    Public Function ToArray() As Integer()
        Dim result As Integer() = New Integer(size - 1) {}
        Array.Copy(items, 0, result, 0, size)
        Return result
    End Function
End Class
