' Stand-in for the program's hidden constant/string tables (lookups by number): nothing is decoded;
' each member answers from its key alone, 1 for a number and the key written in decimal for a text.
Option Strict Off
Option Explicit On

Namespace App.Dynamic
    ''' <summary> Hidden numbers of 010 KGTrayCalcPDrop (Imports App.Dynamic). </summary>
    Public NotInheritable Class ConstantTable
        Public Shared Function ci(ByVal intKey As Integer) As Double
            Return 1
        End Function
        ' Short: Option Strict On callers use it as a Case of a Select on a Short.
        Public Shared Function ce(ByVal intKey As Integer) As Short
            Return 1
        End Function
    End Class
End Namespace
