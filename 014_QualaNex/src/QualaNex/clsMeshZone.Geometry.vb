Option Strict Off
Option Explicit On
Imports AlleRio.lanriLin

Namespace QualaNex
Partial Public Class clsMeshZone

    Public Sub New()
        mUConv = New VelteRio.UConv
        mTrayFunc = New AlleRio.TrayFunc
    End Sub

    ''' <summary>
    ''' An independent copy of the zone (its state is a Structure), for MeshPad.CopyDesign.
    ''' </summary>
    Public Function Clone() As clsMeshZone
        Return CType(MemberwiseClone(), clsMeshZone)
    End Function

#Region " Values with device defaults "
    Public ReadOnly Property PctVolFraction() As Double
        Get
            ' With no fraction entered, the zone fills the pad.
            If Me.isPctVolFractionF Then Return mZone.PctVolFractionValue
            Return 100
        End Get
    End Property

    Public ReadOnly Property WtFractionFiber() As Double
        Get
            If Me.isWtFractionFiberF Then Return mZone.WtFractionFiberValue
            Return DefaultWtFractionFiber(intDeviceID)
        End Get
    End Property

    ''' <summary>
    ''' The pad is wire and fiber only, so the wire takes what the fiber leaves.
    ''' </summary>
    Public ReadOnly Property WtFractionWire() As Double
        Get
            If Me.isWtFractionWireF Then Return mZone.WtFractionWireValue
            Return 1 - WtFractionFiber
        End Get
    End Property

    ''' <summary>
    ''' The setter keeps the user's entry, which counts once isWireDiaF is set.
    ''' </summary>
    Public Property WireDiaM() As Double
        Get
            If Me.isWireDiaF Then Return mZone.WireDiaValue
            Return DefaultWireDiaIn(intDeviceID) * mUConv.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            mZone.WireDiaValue = Value
        End Set
    End Property

    Public ReadOnly Property FiberDiaM() As Double
        Get
            If Me.isFiberDiaF Then Return mZone.FiberDiaValue
            Return DefaultFiberDiaIn(intDeviceID) * mUConv.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property WireDensKgM3() As Double
        Get
            If Me.isWireDensF Then Return mZone.WireDensValue
            Return DefaultWireDensLbFt3(intDeviceID) * mUConv.KgM3toLbFt3CFac
        End Get
    End Property
#End Region

#Region " Derived geometry "
    Public ReadOnly Property LfPM2() As Double
        Get
            Return Vf / AfM2
        End Get
    End Property

    ''' <summary>
    ''' Strand lengths per unit pad volume (m/m3).
    ''' </summary>
    Public ReadOnly Property WireLgtM() As Double
        Get
            Return LwPM2
        End Get
    End Property

    Public ReadOnly Property FiberLgtM() As Double
        Get
            Return LfPM2
        End Get
    End Property

    Public ReadOnly Property FiberVolume() As Double
        Get
            If FiberDensKgM3 > 0 Then Return FiberWtKg / FiberDensKgM3
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' Hydraulic diameter 4 x void fraction / surface per volume.
    ''' </summary>
    Public ReadOnly Property HydrDiaM() As Double
        Get
            Return 4 * TotalVoidFraction / SAmPM3
        End Get
    End Property

    ''' <summary>
    ''' Thickness of one mesh layer, in.
    ''' </summary>
    Public ReadOnly Property DmIn() As Double
        Get
            Return 1 / NoOfLayersOfMeshPInThickness
        End Get
    End Property

    ''' <summary>
    ''' A reference cell is one hydraulic diameter deep.
    ''' </summary>
    Public ReadOnly Property CharacteristicDiaMM() As Double
        Get
            Return HydrDiaM * 1000
        End Get
    End Property

    Public ReadOnly Property NoOfReferenceCells() As Double
        Get
            Return Int(MeshThicknessMM / CharacteristicDiaMM)
        End Get
    End Property

    ''' <summary>
    ''' The zone's thickness counted in mesh layers (of DmMM each).
    ''' </summary>
    Public ReadOnly Property LayerThicknessMM() As Double
        Get
            Return MeshThicknessMM / DmMM
        End Get
    End Property
#End Region

    ''' <summary>
    ''' True when the zone is device intStyle with every property at that device's default (the
    ''' volume fraction, which StdStyleNumbers tests itself, aside).
    ''' </summary>
    Public Function isStyleDefault(ByVal intStyle As Short) As Boolean
        Return intDeviceID = intStyle And Not (isBulkDensF Or isWtFractionWireF Or isWtFractionFiberF Or isWireDiaF Or _
            isFiberDiaF Or isNoOfFibersF Or isNoOfLayersOfMeshPMMThicknessF Or isWireDensF Or isFiberDensF)
    End Function

End Class
End Namespace
