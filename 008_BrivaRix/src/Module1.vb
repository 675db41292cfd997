''' <summary>
''' Contains one private, parameterless Initialize routine that reads and changes no state.
''' </summary>
Friend Module Module1

    Private Sub Initialize()

    End Sub


End Module
