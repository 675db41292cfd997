''' <summary>
''' Friend module holding one private procedure, fi, whose body is empty.
''' </summary>
Friend Module Module1

    Private Sub fi()

    End Sub

End Module
