' Stand-in for the program's hidden constant/string tables (lookups by number): nothing is decoded;
' each member answers from its key alone, 1 for a number and the key written in decimal for a text.
Option Strict Off
Option Explicit On

' In the callers' own namespace: a global StringTable would shadow App.StringTable for 014's files.
Namespace GasDensity54
    ''' <summary> Hidden texts of 001 GasDensity54 (frmGasDensity). </summary>
    Public NotInheritable Class StringTable
        Public Shared Function GetText(ByVal intKey As Integer) As String
            Return CStr(intKey)
        End Function
    End Class
End Namespace
