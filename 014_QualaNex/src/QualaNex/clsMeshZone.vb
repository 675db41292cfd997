Imports AlleRio.lanriLin

Namespace QualaNex
Partial Public Class clsMeshZone

    ''' <summary>
    ''' Each Value field pairs with a Flag. Flag True means the user entered the value, and the
    ''' getter returns it. Flag False makes the getter fall back to the default for the zone's
    ''' device. Weight fractions are 0-1; PctVolFraction is a percent.
    ''' </summary>
    Private Structure ZoneState
        Dim ZoneType As Short 'general
        Dim DeviceId As Short 'general
        Dim GlobalDeviceId As Short 'general
        Dim PctVolFractionValue As Double
        Dim PctVolFractionFlag As Boolean
        Dim BulkDensValue As Double 'kg/m3
        Dim BulkDensFlag As Boolean
        Dim WtFractionWireValue As Double 'fraction (not percent!)
        Dim WtFractionWireFlag As Boolean
        Dim WtFractionFiberValue As Double 'fraction (not percent!)
        Dim WtFractionFiberFlag As Boolean
        Dim WireDiaValue As Double
        Dim WireDiaFlag As Boolean
        Dim FiberDiaValue As Double
        Dim FiberDiaFlag As Boolean
        Dim NoOfFibersValue As Double
        Dim NoOfFibersFlag As Boolean
        Dim NoOfLayersValue As Double
        Dim NoOfLayersFlag As Boolean
        Dim WireDensValue As Double
        Dim WireDensFlag As Boolean
        Dim FiberDensValue As Double
        Dim FiberDensFlag As Boolean
        Dim MeshThicknessValue As Double
        Dim MeshThicknessFlag As Boolean
        Dim MeshThicknessTotValue As Double
    End Structure

    Private y As VelteRio.UConv
    Private h As AlleRio.TrayFunc
    Private ik As ZoneState


    ''' <summary>
    ''' KgM3toLbFt3CFac is kg/m3 per lb/ft3, so dividing by it gives lb/ft3. The kg/m3 fallbacks
    ''' multiply by it.
    ''' </summary>
    Public ReadOnly Property BulkDensLbFt3() As Double
        Get
            Return BulkDensKgM3 / y.KgM3toLbFt3CFac
        End Get
    End Property

    Public ReadOnly Property BulkDensKgM3() As Double
        Get
            If Me.isBulkDensF = True Then
                Return ik.BulkDensValue
            Else
                ' The device default is taken in lb/ft3 and scaled to kg/m3 with the same factor
                ' BulkDensLbFt3 divides by.
                Return DefaultBulkDensLbFt3(intDeviceID) * y.KgM3toLbFt3CFac
            End If
        End Get
    End Property

    Public Property isBulkDensF() As Boolean
        Get
            Return ik.BulkDensFlag
        End Get
        Set(ByVal Val As Boolean)
            ik.BulkDensFlag = Val
        End Set
    End Property

    Public Property isWtFractionWireF() As Boolean
        Get
            Return ik.WtFractionWireFlag
        End Get
        Set(ByVal Val As Boolean)
            ik.WtFractionWireFlag = Val
        End Set
    End Property

    Public Property isPctVolFractionF() As Boolean
        Get
            Return ik.PctVolFractionFlag
        End Get
        Set(ByVal Val As Boolean)
            ik.PctVolFractionFlag = Val
        End Set
    End Property

    Public Property isWtFractionFiberF() As Boolean
        Get
            Return ik.WtFractionFiberFlag
        End Get
        Set(ByVal Val As Boolean)
            ik.WtFractionFiberFlag = Val
        End Set
    End Property

    Public ReadOnly Property WireDiaMM() As Double
        Get
            Return WireDiaM * 1000
        End Get
    End Property

    Public ReadOnly Property WireDiaIn() As Double
        Get
            Return WireDiaM / y.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property WireDiaFt() As Double
        Get
            Return WireDiaM / y.MtoFtCFac
        End Get
    End Property

    Public Property isWireDiaF() As Boolean
        Get
            Return ik.WireDiaFlag
        End Get
        Set(ByVal Val As Boolean)
            ik.WireDiaFlag = Val
        End Set
    End Property

    Public ReadOnly Property FiberDiaMM() As Double
        Get
            Return FiberDiaM * 1000
        End Get
    End Property

    Public ReadOnly Property FiberDiaIn() As Double
        Get
            Return FiberDiaM / y.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property FiberDiaFt() As Double
        Get
            Return FiberDiaM / y.MtoFtCFac
        End Get
    End Property

    Public Property isFiberDiaF() As Boolean
        Get
            Return ik.FiberDiaFlag
        End Get
        Set(ByVal Val As Boolean)
            ik.FiberDiaFlag = Val
        End Set
    End Property

    Public ReadOnly Property NoOfFibers() As Double
        Get
            If Me.isNoOfFibersF = True Then
                Return ik.NoOfFibersValue
            Else
                Return DefaultNoOfFibers(intDeviceID)
            End If
        End Get
    End Property

    Public Property isNoOfFibersF() As Boolean
        Get
            Return ik.NoOfFibersFlag
        End Get
        Set(ByVal Val As Boolean)
            ik.NoOfFibersFlag = Val
        End Set
    End Property

    Public ReadOnly Property NoOfLayersOfMeshPMMThickness() As Double
        Get
            If Me.isNoOfLayersOfMeshPMMThicknessF = True Then
                Return ik.NoOfLayersValue
            Else
                ' The per-inch default is turned into per-mm: MtoInCFac is metres per inch, so
                ' /1000/MtoInCFac is /25.4. For example, 10 per inch becomes about 0.394 per mm.
                Return DefaultNoOfLayersOfMeshPInThickness(intDeviceID) / 1000 / y.MtoInCFac
            End If
        End Get
    End Property

    Public ReadOnly Property NoOfLayersOfMeshPInThickness() As Double
        Get
            ' This is rounded to two decimals by a trip through text, so it may differ slightly
            ' from the unrounded per-mm value times 25.4.
            Return Val(Format$((NoOfLayersOfMeshPMMThickness * 1000 * y.MtoInCFac), "####.00"))
        End Get
    End Property

    Public Property isNoOfLayersOfMeshPMMThicknessF() As Boolean
        Get
            Return ik.NoOfLayersFlag
        End Get
        Set(ByVal Val As Boolean)
            ik.NoOfLayersFlag = Val
        End Set
    End Property

    Public ReadOnly Property WireDensLbFt3() As Double
        Get
            Return WireDensKgM3 / y.KgM3toLbFt3CFac
        End Get
    End Property

    Public Property isWireDensF() As Boolean
        Get
            Return ik.WireDensFlag
        End Get
        Set(ByVal Val As Boolean)
            ik.WireDensFlag = Val
        End Set
    End Property

    Public ReadOnly Property FiberDensLbFt3() As Double
        Get
            Return FiberDensKgM3 / y.KgM3toLbFt3CFac
        End Get
    End Property

    Public ReadOnly Property FiberDensKgM3() As Double
        Get
            If Me.isFiberDensF = True Then
                Return ik.FiberDensValue
            Else
                Return DefaultFiberDensLbFt3(intDeviceID) * y.KgM3toLbFt3CFac
            End If
        End Get
    End Property

    Public Property isFiberDensF() As Boolean
        Get
            Return ik.FiberDensFlag
        End Get
        Set(ByVal Val As Boolean)
            ik.FiberDensFlag = Val
        End Set
    End Property

    Public ReadOnly Property MeshThicknessMM() As Double
        Get
            Return MeshThicknessMx * 1000
        End Get
    End Property

    Public ReadOnly Property MeshThicknessMx() As Double
        Get
            If ik.MeshThicknessFlag = True Then
                Return ik.MeshThicknessValue
            Else
                ' When no thickness is entered, the zone takes its percent share of the total pad
                ' thickness. For example, 0.15 m total at 40 gives 0.06 m.
                Return ik.MeshThicknessTotValue * Me.PctVolFraction * 0.01
            End If
        End Get
    End Property

    Public Property isMeshThicknessF() As Boolean
        Get
            Return ik.MeshThicknessFlag
        End Get
        Set(ByVal Val As Boolean)
            ik.MeshThicknessFlag = Val
        End Set
    End Property

    Public ReadOnly Property MeshThicknessIn() As Double
        Get
            Return MeshThicknessMx / y.MtoInCFac
        End Get
    End Property

    Public Property MeshThicknessTotM() As Double
        Get
            Return ik.MeshThicknessTotValue
        End Get
        Set(ByVal Val As Double)
            ik.MeshThicknessTotValue = Val
        End Set
    End Property

    Public ReadOnly Property MeshThicknessTotIn() As Double
        Get
            Return MeshThicknessTotM / y.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property AwFt2() As Double
        Get
            ' Circle area pi/4*d^2, in ft2, so later per-length values come out in ft.
            Return 0.25 * CDbl(Math.PI) * WireDiaFt * WireDiaFt
        End Get
    End Property

    Public ReadOnly Property AwM2() As Double
        Get
            Return AwFt2 * y.M2toFt2CFac
        End Get
    End Property

    Public ReadOnly Property AfFt2() As Double
        Get
            Return 0.25 * CDbl(Math.PI) * FiberDiaFt * FiberDiaFt
        End Get
    End Property

    Public ReadOnly Property AfM2() As Double
        Get
            Return AfFt2 * y.M2toFt2CFac
        End Get
    End Property

    Public ReadOnly Property WwLbFt3() As Double
        Get
            Return BulkDensLbFt3 * WtFractionWire
        End Get
    End Property

    Public ReadOnly Property WwKgM3() As Double
        Get
            Return BulkDensKgM3 * WtFractionWire
        End Get
    End Property

    Public ReadOnly Property WfLbFt3() As Double
        Get
            Return BulkDensLbFt3 * WtFractionFiber
        End Get
    End Property

    Public ReadOnly Property WfKgM3() As Double
        Get
            Return BulkDensKgM3 * WtFractionFiber
        End Get
    End Property

    Public ReadOnly Property Vw() As Double
        Get
            ' This is the solid volume per unit pad volume taken by wire. For example, 12 lb/ft3
            ' bulk with wire fraction 0.9 gives 10.8. Divided by a wire density of 500 lb/ft3,
            ' that is 0.0216.
            Return WwLbFt3 / WireDensLbFt3
        End Get
    End Property

    Public ReadOnly Property Vf() As Double
        Get
            ' A zone with zero fiber density is treated as having no fiber volume instead of
            ' dividing by zero.
            If FiberDensLbFt3 > 0 Then
                Return WfLbFt3 / FiberDensLbFt3
            Else
                Return 0
            End If
        End Get
    End Property

    Public ReadOnly Property LwPFt2() As Double
        Get
            ' Volume fraction over one strand's cross-section gives strand length per unit pad
            ' volume.
            Return Vw / AwFt2
        End Get
    End Property

    Public ReadOnly Property LwPM2() As Double
        Get
            Return Vw / AwM2
        End Get
    End Property

    Public ReadOnly Property LfPFt2() As Double
        Get
            Return Vf / AfFt2
        End Get
    End Property

    Public ReadOnly Property SAwPFt3() As Double
        Get
            ' Surface per unit volume is the strand circumference pi*d times the strand length per
            ' unit volume.
            Return y.Pi * WireDiaFt * LwPFt2
        End Get
    End Property

    Public ReadOnly Property SAwPM3() As Double
        Get
            Return y.Pi * WireDiaM * LwPM2
        End Get
    End Property

    Public ReadOnly Property SAfPFt3() As Double
        Get
            Return y.Pi * FiberDiaFt * LfPFt2
        End Get
    End Property

    Public ReadOnly Property SAfPM3() As Double
        Get
            Return y.Pi * FiberDiaM * LfPM2
        End Get
    End Property

    Public ReadOnly Property SAmPFt3() As Double
        Get
            Return SAwPFt3 + SAfPFt3
        End Get
    End Property

    Public ReadOnly Property SAmPM3() As Double
        Get
            Return SAwPM3 + SAfPM3
        End Get
    End Property

    Public ReadOnly Property DmMM() As Double
        Get
            ' Inches to metres, then to millimetres.
            Return DmIn * y.MtoInCFac * 1000
        End Get
    End Property

    Public ReadOnly Property NoOfLayersPerReferenceCell() As Double
        Get
            ' Int drops the fraction, so only whole mesh diameters fitting in the characteristic
            ' diameter count.
            Return Int(CharacteristicDiaMM / DmMM)
        End Get
    End Property

    Public ReadOnly Property NoOfExtraLayers() As Double
        Get
            ' Truncated to a whole number, like the per-cell count it is built from.
            Return Int(LayerThicknessMM - NoOfLayersPerReferenceCell * NoOfReferenceCells)
        End Get
    End Property

    Public ReadOnly Property WireCSAM2() As Double
        Get
            Return 0.25 * CDbl(Math.PI) * WireDiaM ^ 2
        End Get
    End Property

    Public ReadOnly Property FiberCSAM2() As Double
        Get
            Return 0.25 * CDbl(Math.PI) * FiberDiaM ^ 2
        End Get
    End Property

    ''' <summary>
    ''' This is bulk density times a fraction, so it is kg per m3 of pad, not an absolute mass.
    ''' </summary>
    Public ReadOnly Property WireWtKg() As Double
        Get
            Return BulkDensKgM3 * WtFractionWire
        End Get
    End Property

    Public ReadOnly Property FiberWtKg() As Double
        Get
            Return BulkDensKgM3 * WtFractionFiber
        End Get
    End Property

    Public ReadOnly Property WireVolume() As Double
        Get
            ' A zero or unset wire density yields no wire volume instead of a division by zero.
            If WireDensKgM3 > 0 Then
                Return WireWtKg / WireDensKgM3
            Else
                Return 0
            End If
        End Get
    End Property

    Public ReadOnly Property WireSAM2() As Double
        Get
            Return y.Pi * WireDiaM * WireLgtM
        End Get
    End Property

    Public ReadOnly Property FiberSAM2() As Double
        Get
            Return y.Pi * FiberDiaM * FiberLgtM
        End Get
    End Property

    Public ReadOnly Property TotalVoidFraction() As Double
        Get
            ' This is the open fraction left after the wire and fiber solid fractions, both per
            ' unit pad volume. For example, 0.02 wire and 0.01 fiber leave 0.97.
            Return 1 - WireVolume - FiberVolume
        End Get
    End Property


    Public ReadOnly Property HydrDiaIn() As Double
        Get
            Return HydrDiaM / y.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property HydrDiaFt() As Double
        Get
            Return HydrDiaM / y.MtoFtCFac
        End Get
    End Property

    ''' <summary>
    ''' Also set through intDeviceIDSet. It picks every device default used when a flag is False.
    ''' </summary>
    Public Property intDeviceID() As Short
        Get
            Return ik.DeviceId
        End Get
        Set(ByVal value As Short)
            ik.DeviceId = value
        End Set
    End Property
    Public WriteOnly Property intDeviceIDSet() As Short
        Set(ByVal value As Short)
            ik.DeviceId = value
        End Set
    End Property


    Public Property intGlobalDeviceID() As Short
        Get
            Return ik.GlobalDeviceId
        End Get
        Set(ByVal Val As Short)
            ik.GlobalDeviceId = Val
        End Set
    End Property

    Public Property intType() As Short
        Get
            Return ik.ZoneType
        End Get
        Set(ByVal Val As Short)
            ik.ZoneType = Val
        End Set
    End Property


End Class
End Namespace
