''' <summary>
''' Holds a named set of nine Double values, Cut0 through Cut100, as plain auto-properties with no
''' validation, defaults beyond zero, or ordering enforced between them.
''' </summary>
Public Class CutParameters
    Property CutName As String
    Property Cut0 As Double
    Property Cut5 As Double
    Property Cut10 As Double
    Property Cut30 As Double
    Property Cut50 As Double
    Property Cut70 As Double
    Property Cut90 As Double
    Property Cut95 As Double
    Property Cut100 As Double
End Class
