Option Strict Off
Option Explicit On

Namespace AlleRio
''' <summary>
''' Default properties of a knitted mesh zone by device ID, used by clsMeshZone when the user has
''' not entered a value. No per-device table stands in the files, so every device gets one typical
''' stainless knitted-wire mesh: 9 lb/ft3 bulk, 0.011 in wire of 500 lb/ft3, no co-knit fiber
''' (fiber values are those of a 0.001 in polypropylene yarn, used only when a fraction is entered),
''' 4 layers per inch, and a 6 in pad.
''' </summary>
Public Module lanriLin

    Public Function DefaultBulkDensLbFt3(ByVal intDeviceID As Short) As Double
        Return 9
    End Function

    Public Function DefaultWireDiaIn(ByVal intDeviceID As Short) As Double
        Return 0.011
    End Function

    Public Function DefaultWireDensLbFt3(ByVal intDeviceID As Short) As Double
        Return 500
    End Function

    ''' <summary>
    ''' Weight fraction (0-1) of fiber; the wire takes the rest.
    ''' </summary>
    Public Function DefaultWtFractionFiber(ByVal intDeviceID As Short) As Double
        Return 0
    End Function

    Public Function DefaultFiberDiaIn(ByVal intDeviceID As Short) As Double
        Return 0.001
    End Function

    Public Function DefaultFiberDensLbFt3(ByVal intDeviceID As Short) As Double
        Return 57
    End Function

    Public Function DefaultNoOfFibers(ByVal intDeviceID As Short) As Double
        Return 0
    End Function

    Public Function DefaultNoOfLayersOfMeshPInThickness(ByVal intDeviceID As Short) As Double
        Return 4
    End Function

    Public Const DefaultMeshThicknessIn As Double = 6

End Module
End Namespace
