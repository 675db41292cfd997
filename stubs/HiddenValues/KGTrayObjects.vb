' Stand-in for the program's hidden constant/string tables (lookups by number): nothing is decoded;
' each member answers from its key alone, 1 for a number and the key written in decimal for a text.
Option Strict Off
Option Explicit On

Namespace KGTrayObjects
    ''' <summary> Hidden number of 017 KGTrayCalcDesign (TrDTray.BubbleCapDimensions: KGTrayObjects.Tray.a). </summary>
    Public NotInheritable Class Tray
        Public Shared Function a(ByVal intKey As Integer) As Integer
            Return 1
        End Function
    End Class

    ''' <summary> Hidden message text of 004 KGTrayObjects (Downcomer.ChordalLossAndPlate: ms). </summary>
    Public Module MessageText
        Public Function ms(ByVal intKey As Integer) As String
            Return CStr(intKey)
        End Function
    End Module

    ''' <summary> Hidden numbers of 004 KGTrayObjects (Panel.NyeBottomHolesAndPush: c.h7, c.cj, c.ck). </summary>
    Public NotInheritable Class c
        Public Shared ReadOnly Property h7 As Double = 1
        Public Shared ReadOnly Property cj As Double = 1
        Public Shared ReadOnly Property ck As Double = 1
    End Class

    ''' <summary> Hidden numbers of 004 KGTrayObjects (Downcomer.GapsAndCenterHoles: sampledef.inb, sampledef.inch). </summary>
    Public NotInheritable Class sampledef
        Public Shared ReadOnly Property inb As Double = 1
        Public Shared ReadOnly Property inch As Double = 1
    End Class
End Namespace
