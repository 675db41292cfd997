' Declares a module whose only routine has an empty body and does nothing when called.
Option Explicit On

Imports AlleRio
Imports KGTrayObjects
Imports System.Windows.Forms

Module Module1

    Sub ct()
    End Sub
End Module
