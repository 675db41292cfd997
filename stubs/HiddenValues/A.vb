' Stand-in for the program's hidden constant/string tables (lookups by number): nothing is decoded;
' each member answers from its key alone, 1 for a number and the key written in decimal for a text.
Option Strict Off
Option Explicit On

' Called as Global.a.ar / Global.a.aq. A namespace, not a type, so that a stray plain a fails
' instead of binding here.
Namespace a
    ''' <summary> Hidden numbers of 004 (DowncomerVB: yx, ys) and 011 (frmCalcArea: zl, zo). </summary>
    Public NotInheritable Class ar
        Public Shared Function yx(ByVal intKey As Integer) As Double
            Return 1
        End Function
        Public Shared Function ys(ByVal intKey As Integer) As Integer
            Return 1
        End Function
        Public Shared Function zl(ByVal intKey As Integer) As Integer
            Return 1
        End Function
        Public Shared Function zo(ByVal intKey As Integer) As Single
            Return 1
        End Function
    End Class

    ''' <summary> Hidden texts of 011 (frmCalcArea). </summary>
    Public NotInheritable Class aq
        Public Shared Function zl(ByVal intKey As Integer) As String
            Return CStr(intKey)
        End Function
    End Class
End Namespace
