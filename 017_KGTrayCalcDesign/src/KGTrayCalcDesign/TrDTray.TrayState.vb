' Declares a private record pairing a zone load with a flag, exposes the stored flag through a
' read-only property, and defines three parameterless delegate types for notification handlers.
Option Strict On
Option Explicit On

Imports System.Math

Imports KGTrayCalcUF.KGpc
Imports KGTrayObjects
Imports KGTrayCalcFlood
Imports KGTrayCalcPDrop
Imports GarvoNor
Imports KGTrayCalcDcm
Imports AlleRio
Imports VelteRio

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

    'Object-level variables

    Private Structure TrayState
        Dim ZoneLoad As Double
        Dim IsFlagged As Boolean
    End Structure

    Public ReadOnly Property ispctCoverageFPF() As Boolean
        Get
            ' Competitor designs always yield False, whatever the stored flag holds; only other
            ' designs read it.
            If isCompetitorDesign Then
                Return False
            End If
            Return _state.IsFlagged
        End Get
    End Property

    'Public events on this class
    Public Delegate Sub DesignUpdateEventHandler()
    Public Delegate Sub SelectLoadingEventHandler()
    Public Delegate Sub SetSelectedZoneEventHandler()

End Class
End Namespace
