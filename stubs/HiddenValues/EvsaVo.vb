' Stand-in for the program's hidden constant/string tables (lookups by number): nothing is decoded;
' each member answers from its key alone, 1 for a number and the key written in decimal for a text.
Option Strict Off
Option Explicit On

Namespace EvsaVo
    ''' <summary> Hidden texts of 007 EvviVio forms (EvsaVo.f.caj, and f.caj where EvsaVo is imported). </summary>
    Public NotInheritable Class f
        Public Shared Function caj(ByVal intKey As Integer) As String
            Return CStr(intKey)
        End Function
    End Class
End Namespace
