Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports CyriVikCal.TrayCalc

''' <summary>
''' Module members are implicitly shared, so calling wm needs no instance.
''' </summary>
Module Module1
    Private Sub wm()
    End Sub
End Module
