' Stand-in for the program's hidden constant/string tables (lookups by number): nothing is decoded;
' each member answers from its key alone, 1 for a number and the key written in decimal for a text.
Option Strict Off
Option Explicit On

Namespace App.Resources
    ''' <summary> Hidden numbers of 016 KGTrayCalcDcm (using App.Resources). </summary>
    Public NotInheritable Class TrayConstants
        Public Shared Function q(ByVal intKey As Integer) As Double
            Return 1
        End Function
        Public Shared Function l(ByVal intKey As Integer) As Integer
            Return 1
        End Function
    End Class
End Namespace
