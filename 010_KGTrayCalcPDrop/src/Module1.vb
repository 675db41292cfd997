''' <summary>
''' Declares an empty module with no members or code.
''' </summary>
Module Module1

End Module
