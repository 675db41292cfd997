' Stand-in for the program's hidden constant/string tables (lookups by number): nothing is decoded;
' each member answers from its key alone, 1 for a number and the key written in decimal for a text.
Option Strict Off
Option Explicit On

Namespace App
    ''' <summary> Hidden numbers of 014 QualaNex (Imports App or App.ConstantLookup). </summary>
    Public NotInheritable Class ConstantLookup
        Public Shared Function agy(ByVal intKey As Integer) As Double
            Return 1
        End Function
        Public Shared Function agu(ByVal intKey As Integer) As Integer
            Return 1
        End Function
        Public Shared Function GetDouble(ByVal intKey As Integer) As Double
            Return 1
        End Function
        Public Shared Function GetInt(ByVal intKey As Integer) As Integer
            Return 1
        End Function
        Public Shared Function GetInt32(ByVal intKey As Integer) As Integer
            Return 1
        End Function
        Public Shared Function GetInteger(ByVal intKey As Integer) As Integer
            Return 1
        End Function
    End Class

    ''' <summary> Hidden texts of 014 QualaNex. </summary>
    Public NotInheritable Class StringTable
        Public Shared Function agu(ByVal intKey As Integer) As String
            Return CStr(intKey)
        End Function
        Public Shared Function GetString(ByVal intKey As Integer) As String
            Return CStr(intKey)
        End Function
    End Class

    ''' <summary> Hidden numbers of 008 BrivaRix (SimImport). </summary>
    Public NotInheritable Class StateCodes
        Public Shared Function Num(ByVal intKey As Integer) As Integer
            Return 1
        End Function
        Public Shared Function Real(ByVal intKey As Integer) As Single
            Return 1
        End Function
    End Class

    ''' <summary> Hidden texts of 008 BrivaRix (SimImport). </summary>
    Public NotInheritable Class TextTable
        Public Shared Function Text(ByVal intKey As Integer) As String
            Return CStr(intKey)
        End Function
    End Class
End Namespace
