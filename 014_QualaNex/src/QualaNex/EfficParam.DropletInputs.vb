Option Strict Off
Option Explicit On

Namespace QualaNex
Partial Public Class EfficParam

    ''' <summary>
    ''' Device slots 0 to 3 (as the design mist loads), five cut sizes, and the inlet table of 37
    ''' rows beside the drop diameters.
    ''' </summary>
    Public Sub New()
        ReDim shtDeviceID(3), shtWashOption(3), shtBasicStyle(3), sngMeshThickIn(3), sngBedThickIn(3)
        ReDim sngGasVelocity(3), sngFiberDia(3), sngBedDensity(3), sngCorrFactor(3)
        ReDim sngDiaAtEfficiency(4), sngMaxDia100Mic(4), dblInCumWtF(36)
    End Sub

    ''' <summary>
    ''' Drop diameter (micron) of table row intIndex; 0 is an empty row.
    ''' </summary>
    Public Property DropDiaMic(ByVal intIndex As Short) As Double
        Get
            Return dblDropDia(intIndex)
        End Get
        Set(ByVal Value As Double)
            dblDropDia(intIndex) = Value
        End Set
    End Property

    ''' <summary>
    ''' Inlet cumulative weight percent up to row intIndex's diameter.
    ''' </summary>
    Public Property InletCumWt(ByVal intIndex As Short) As Double
        Get
            Return dblInCumWtF(intIndex)
        End Get
        Set(ByVal Value As Double)
            dblInCumWtF(intIndex) = Value
        End Set
    End Property

    ''' <summary>
    ''' The process combo lists one entry per default table in process order, so a process ID is its
    ''' combo index and back.
    ''' </summary>
    Public ReadOnly Property OldStyleIndex(ByVal intProcID As Short) As Short
        Get
            Return intProcID
        End Get
    End Property

    Public WriteOnly Property intProcessIDFromSelection() As Short
        Set(ByVal Value As Short)
            shtProcessID = Value
        End Set
    End Property

End Class
End Namespace
