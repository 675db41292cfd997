' Stand-in for the program's hidden constant/string tables (lookups by number): nothing is decoded;
' each member answers from its key alone, 1 for a number and the key written in decimal for a text.
Option Strict Off
Option Explicit On

Namespace MethodBodyCodec
    ''' <summary> Hidden numbers of 018 KGTrayCalcFlood (Imports MethodBodyCodec). </summary>
    Public NotInheritable Class ConstantTable
        Public Shared Function ap(ByVal intKey As Integer) As Double
            Return 1
        End Function
        Public Shared Function ak(ByVal intKey As Integer) As Integer
            Return 1
        End Function
        Public Shared Function GetDouble(ByVal intKey As Integer) As Double
            Return 1
        End Function
        Public Shared Function GetInteger(ByVal intKey As Integer) As Integer
            Return 1
        End Function
    End Class
End Namespace
