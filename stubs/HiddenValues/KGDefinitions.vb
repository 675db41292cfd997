' Stand-in for the program's hidden constant/string tables (lookups by number): nothing is decoded;
' each member answers from its key alone, 1 for a number and the key written in decimal for a text.
Option Strict Off
Option Explicit On

Namespace KGDefinitions
    ''' <summary> Hidden texts of 017 TrayDesigns (the key is in the name). </summary>
    Public Module SurfaceAData
        Public ReadOnly KSP0609 As String = "609"
        Public ReadOnly KST0144 As String = "144"
    End Module
End Namespace
