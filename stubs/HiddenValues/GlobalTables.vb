' Stand-in for the program's hidden constant/string tables (lookups by number): nothing is decoded;
' each member answers from its key alone, 1 for a number and the key written in decimal for a text.
Option Strict Off
Option Explicit On

''' <summary> Hidden constants of 004 KGTrayObjects (Downcomer.SealPanWeirAndOpenings). </summary>
Public NotInheritable Class ConstTable
    Public Shared Function GetDouble(ByVal intKey As Integer) As Double
        Return 1
    End Function
    Public Shared Function GetInt(ByVal intKey As Integer) As Integer
        Return 1
    End Function
End Class

''' <summary> Hidden texts of 007 EvviVio (frmTrayHPTResults.EventHandlers). </summary>
Public NotInheritable Class modStrings
    Public Shared Function GetText(ByVal intKey As Integer) As String
        Return CStr(intKey)
    End Function
End Class

''' <summary> Hidden captions of 014 QualaNex (FeedPipe_Data). </summary>
Public NotInheritable Class modMain
    Public Shared Function LoadCaption(ByVal intKey As Integer) As String
        Return CStr(intKey)
    End Function
End Class

''' <summary> Hidden message texts of 017 KGTrayCalcDesign (TrDTray.DowncomerPlacement). </summary>
Public NotInheritable Class KGMessages
    Public Shared Function Message(ByVal intKey As Integer) As String
        Return CStr(intKey)
    End Function
End Class

''' <summary> Hidden message text of 017 KGTrayCalcDesign (TrDTray.DowncomerDesign); the key is in the member's name. </summary>
Public NotInheritable Class frmErrMsgs
    Public Shared ReadOnly Property strErrMsg1119() As String
        Get
            Return "1119"
        End Get
    End Property
End Class
