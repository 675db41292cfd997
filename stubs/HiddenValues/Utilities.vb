' Stand-in for the program's hidden constant/string tables (lookups by number): nothing is decoded;
' each member answers from its key alone, 1 for a number and the key written in decimal for a text.
Option Strict Off
Option Explicit On

Namespace Utilities
    ''' <summary> Hidden numbers of 019 GarvoNor (using static Utilities.Constants). </summary>
    Public NotInheritable Class Constants
        Public Shared Function t(ByVal intKey As Integer) As Double
            Return 1
        End Function
        Public Shared Function p(ByVal intKey As Integer) As Integer
            Return 1
        End Function
    End Class
End Namespace
