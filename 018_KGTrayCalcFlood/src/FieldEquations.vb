''' <summary>
''' Declares no members; nothing in this file computes a value.
''' </summary>
Public Class FieldEquations

End Class
