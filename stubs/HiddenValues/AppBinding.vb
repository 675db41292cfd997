' Stand-in for the program's hidden constant/string tables (lookups by number): nothing is decoded;
' each member answers from its key alone, 1 for a number and the key written in decimal for a text.
Option Strict Off
Option Explicit On

Namespace App.Binding
    ''' <summary> Hidden numbers of 003 VelteRio.UConv (Imports App.Binding). </summary>
    Public NotInheritable Class ConstantLookup
        Public Shared Function LookupValue(ByVal intKey As Integer) As Integer
            Return 1
        End Function
        Public Shared Function LookupInteger(ByVal intKey As Integer) As Integer
            Return 1
        End Function
        Public Shared Function LookupDouble(ByVal intKey As Integer) As Double
            Return 1
        End Function
        Public Shared Function cy(ByVal intKey As Integer) As Double
            Return 1
        End Function
        Public Shared Function cu(ByVal intKey As Integer) As Integer
            Return 1
        End Function
    End Class

    ''' <summary> Hidden texts of 003 VelteRio.UConv. </summary>
    Public NotInheritable Class ResourceStrings
        Public Shared Function LookupString(ByVal intKey As Integer) As String
            Return CStr(intKey)
        End Function
    End Class

    ''' <summary> Hidden texts of 003 App.Binding nodes; the name argument is not used. </summary>
    Public NotInheritable Class Messages
        Public Shared Function GetString(ByVal strName As String, ByVal intKey As Integer) As String
            Return CStr(intKey)
        End Function
    End Class
End Namespace
