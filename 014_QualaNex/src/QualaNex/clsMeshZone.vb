' Describes one mesh pad zone. Its inputs sit in a single ZoneState record, and mesh geometry is
' derived from them on every read. Each input is paired with a Boolean flag. Where a getter checks
' its flag, True returns the stored value and False falls back to a device default picked by
' intDeviceID. Unit variants are computed from one base quantity with mUConv factors, so changing
' the base getter changes every unit form. Derived values chain from bulk density and weight
' fractions to weight per volume, solid volume fractions, length per area and surface per volume,
' and nothing is cached between reads.
Imports AlleRio.lanriLin

Namespace QualaNex
Partial Public Class clsMeshZone

    ''' <summary>
    ''' Each input is held as a Value/Flag pair, so flipping a flag switches between the entered
    ''' value and the device default without erasing the entry. MeshThicknessTotValue has no flag
    ''' and is always read as stored. NoOfLayersValue holds layers per millimetre of thickness.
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

    ''' <summary>
    ''' Supplies unit factors and Pi. By the getters below, kg/m3 = lb/ft3 × KgM3toLbFt3CFac and
    ''' metres = inches × MtoInCFac, so each conversion multiplies or divides to match.
    ''' </summary>
    Private mUConv As VelteRio.UConv
    Private mTrayFunc As AlleRio.TrayFunc
    Private mZone As ZoneState


    Public ReadOnly Property BulkDensLbFt3() As Double
        Get
            ' Built from the kg/m3 getter, so the flag-or-default choice is made in one place.
            ' Dividing by the factor undoes the multiplication applied to the default.
            Return BulkDensKgM3 / mUConv.KgM3toLbFt3CFac
        End Get
    End Property

    Public ReadOnly Property BulkDensKgM3() As Double
        Get
            If Me.isBulkDensF = True Then
                Return mZone.BulkDensValue
            Else
                ' Device defaults are tabulated in lb/ft3 and converted here. A stored
                ' BulkDensValue is already in kg/m3 and is returned as is.
                Return DefaultBulkDensLbFt3(intDeviceID) * mUConv.KgM3toLbFt3CFac
            End If
        End Get
    End Property

    ''' <summary>
    ''' Setting False leaves BulkDensValue untouched, so setting True later brings the earlier entry
    ''' back.
    ''' </summary>
    Public Property isBulkDensF() As Boolean
        Get
            Return mZone.BulkDensFlag
        End Get
        Set(ByVal Val As Boolean)
            mZone.BulkDensFlag = Val
        End Set
    End Property

    Public Property isWtFractionWireF() As Boolean
        Get
            Return mZone.WtFractionWireFlag
        End Get
        Set(ByVal Val As Boolean)
            mZone.WtFractionWireFlag = Val
        End Set
    End Property

    Public Property isPctVolFractionF() As Boolean
        Get
            Return mZone.PctVolFractionFlag
        End Get
        Set(ByVal Val As Boolean)
            mZone.PctVolFractionFlag = Val
        End Set
    End Property

    Public Property isWtFractionFiberF() As Boolean
        Get
            Return mZone.WtFractionFiberFlag
        End Get
        Set(ByVal Val As Boolean)
            mZone.WtFractionFiberFlag = Val
        End Set
    End Property

    Public ReadOnly Property WireDiaMM() As Double
        Get
            ' Metres to millimetres; WireDiaM is the base for every wire diameter form.
            Return WireDiaM * 1000
        End Get
    End Property

    Public ReadOnly Property WireDiaIn() As Double
        Get
            Return WireDiaM / mUConv.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property WireDiaFt() As Double
        Get
            Return WireDiaM / mUConv.MtoFtCFac
        End Get
    End Property

    Public Property isWireDiaF() As Boolean
        Get
            Return mZone.WireDiaFlag
        End Get
        Set(ByVal Val As Boolean)
            mZone.WireDiaFlag = Val
        End Set
    End Property

    Public ReadOnly Property FiberDiaMM() As Double
        Get
            Return FiberDiaM * 1000
        End Get
    End Property

    Public ReadOnly Property FiberDiaIn() As Double
        Get
            Return FiberDiaM / mUConv.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property FiberDiaFt() As Double
        Get
            Return FiberDiaM / mUConv.MtoFtCFac
        End Get
    End Property

    Public Property isFiberDiaF() As Boolean
        Get
            Return mZone.FiberDiaFlag
        End Get
        Set(ByVal Val As Boolean)
            mZone.FiberDiaFlag = Val
        End Set
    End Property

    Public ReadOnly Property NoOfFibers() As Double
        Get
            If Me.isNoOfFibersF = True Then
                Return mZone.NoOfFibersValue
            Else
                ' The fiber count default is used as tabulated, with no unit conversion.
                Return DefaultNoOfFibers(intDeviceID)
            End If
        End Get
    End Property

    Public Property isNoOfFibersF() As Boolean
        Get
            Return mZone.NoOfFibersFlag
        End Get
        Set(ByVal Val As Boolean)
            mZone.NoOfFibersFlag = Val
        End Set
    End Property

    Public ReadOnly Property NoOfLayersOfMeshPMMThickness() As Double
        Get
            If Me.isNoOfLayersOfMeshPMMThicknessF = True Then
                Return mZone.NoOfLayersValue
            Else
                ' The default table is per inch of thickness. Dividing by 1000 and by
                ' metres-per-inch gives layers per millimetre, the same unit NoOfLayersValue
                ' stores.
                Return DefaultNoOfLayersOfMeshPInThickness(intDeviceID) / 1000 / mUConv.MtoInCFac
            End If
        End Get
    End Property

    Public ReadOnly Property NoOfLayersOfMeshPInThickness() As Double
        Get
            ' Converts back to layers per inch and rounds to two decimals by formatting with
            ' "####.00" and parsing the text again, so 3.14159 becomes 3.14. Format$ and CDbl both
            ' use the current culture, so the round trip stays consistent.
            Return CDbl(Format$((NoOfLayersOfMeshPMMThickness * 1000 * mUConv.MtoInCFac), "####.00"))
        End Get
    End Property

    Public Property isNoOfLayersOfMeshPMMThicknessF() As Boolean
        Get
            Return mZone.NoOfLayersFlag
        End Get
        Set(ByVal Val As Boolean)
            mZone.NoOfLayersFlag = Val
        End Set
    End Property

    Public ReadOnly Property WireDensLbFt3() As Double
        Get
            Return WireDensKgM3 / mUConv.KgM3toLbFt3CFac
        End Get
    End Property

    Public Property isWireDensF() As Boolean
        Get
            Return mZone.WireDensFlag
        End Get
        Set(ByVal Val As Boolean)
            mZone.WireDensFlag = Val
        End Set
    End Property

    Public ReadOnly Property FiberDensLbFt3() As Double
        Get
            Return FiberDensKgM3 / mUConv.KgM3toLbFt3CFac
        End Get
    End Property

    Public ReadOnly Property FiberDensKgM3() As Double
        Get
            If Me.isFiberDensF = True Then
                Return mZone.FiberDensValue
            Else
                ' Same scheme as bulk density: the default is in lb/ft3, while a stored value is
                ' in kg/m3.
                Return DefaultFiberDensLbFt3(intDeviceID) * mUConv.KgM3toLbFt3CFac
            End If
        End Get
    End Property

    Public Property isFiberDensF() As Boolean
        Get
            Return mZone.FiberDensFlag
        End Get
        Set(ByVal Val As Boolean)
            mZone.FiberDensFlag = Val
        End Set
    End Property

    Public ReadOnly Property MeshThicknessMM() As Double
        Get
            Return MeshThicknessMx * 1000
        End Get
    End Property

    Public ReadOnly Property MeshThicknessMx() As Double
        Get
            If mZone.MeshThicknessFlag = True Then
                Return mZone.MeshThicknessValue
            Else
                ' With the flag off, thickness is a percentage share of the total. For example, a
                ' total of 0.2 m with PctVolFraction 25 gives 0.2 × 25 × 0.01 = 0.05 m.
                Return mZone.MeshThicknessTotValue * Me.PctVolFraction * 0.01
            End If
        End Get
    End Property

    Public Property isMeshThicknessF() As Boolean
        Get
            Return mZone.MeshThicknessFlag
        End Get
        Set(ByVal Val As Boolean)
            mZone.MeshThicknessFlag = Val
        End Set
    End Property

    Public ReadOnly Property MeshThicknessIn() As Double
        Get
            Return MeshThicknessMx / mUConv.MtoInCFac
        End Get
    End Property

    Public Property MeshThicknessTotM() As Double
        Get
            Return mZone.MeshThicknessTotValue
        End Get
        Set(ByVal Val As Double)
            mZone.MeshThicknessTotValue = Val
        End Set
    End Property

    Public ReadOnly Property MeshThicknessTotIn() As Double
        Get
            Return MeshThicknessTotM / mUConv.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property AwFt2() As Double
        Get
            ' Cross-section of one wire, πd²/4, in ft². A WireDiaFt of 0.001 gives about 7.85e-7
            ' ft².
            Return 0.25 * CDbl(Math.PI) * WireDiaFt * WireDiaFt
        End Get
    End Property

    Public ReadOnly Property AwM2() As Double
        Get
            ' Found by scaling the ft² area with M2toFt2CFac rather than by squaring WireDiaM.
            Return AwFt2 * mUConv.M2toFt2CFac
        End Get
    End Property

    Public ReadOnly Property AfFt2() As Double
        Get
            Return 0.25 * CDbl(Math.PI) * FiberDiaFt * FiberDiaFt
        End Get
    End Property

    Public ReadOnly Property AfM2() As Double
        Get
            Return AfFt2 * mUConv.M2toFt2CFac
        End Get
    End Property

    Public ReadOnly Property WwLbFt3() As Double
        Get
            ' Wire mass per unit zone volume, bulk density times the wire weight fraction. For
            ' example, 150 kg/m3 × 0.6 gives 90 kg/m3 in the metric twin.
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
            ' Wire mass per volume divided by solid wire density gives the share of zone volume
            ' taken by wire. The ratio has no unit, so both unit systems give the same result.
            Return WwLbFt3 / WireDensLbFt3
        End Get
    End Property

    Public ReadOnly Property Vf() As Double
        Get
            ' A fiber density of zero or below returns 0 instead of dividing.
            If FiberDensLbFt3 > 0 Then
                Return WfLbFt3 / FiberDensLbFt3
            Else
                Return 0
            End If
        End Get
    End Property

    Public ReadOnly Property LwPFt2() As Double
        Get
            ' Solid volume fraction divided by one wire's cross-section gives wire length per unit
            ' zone volume. For example, Vw 0.01 over 7.85e-7 ft² is about 12,732 ft of wire per
            ' ft3.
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
            ' Lateral surface of that length, π·d·L, per unit volume. With the numbers above, π ×
            ' 0.001 × 12,732 ≈ 40 ft²/ft3.
            Return mUConv.Pi * WireDiaFt * LwPFt2
        End Get
    End Property

    Public ReadOnly Property SAwPM3() As Double
        Get
            Return mUConv.Pi * WireDiaM * LwPM2
        End Get
    End Property

    Public ReadOnly Property SAfPFt3() As Double
        Get
            Return mUConv.Pi * FiberDiaFt * LfPFt2
        End Get
    End Property

    Public ReadOnly Property SAfPM3() As Double
        Get
            Return mUConv.Pi * FiberDiaM * LfPM2
        End Get
    End Property

    Public ReadOnly Property SAmPFt3() As Double
        Get
            ' Total mesh surface per volume: the wire and fiber terms are computed independently
            ' and then added.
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
            ' DmIn in millimetres: multiplied by metres-per-inch, then by 1000.
            Return DmIn * mUConv.MtoInCFac * 1000
        End Get
    End Property

    Public ReadOnly Property NoOfLayersPerReferenceCell() As Double
        Get
            ' Int keeps only whole layers, rounding down. A characteristic diameter of 10 mm over
            ' a DmMM of 3 mm gives 3.
            Return Int(CharacteristicDiaMM / DmMM)
        End Get
    End Property

    Public ReadOnly Property NoOfExtraLayers() As Double
        Get
            ' What is left after the whole reference cells, cut down by Int. With LayerThicknessMM
            ' 20, 3 layers per cell and 5 cells, Int(20 - 15) = 5.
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

    Public ReadOnly Property WireWtKg() As Double
        Get
            ' Same product as WwKgM3, read as kilograms of wire in one cubic metre of zone.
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
            ' A wire density of zero or below returns 0 instead of dividing. Otherwise the result
            ' is the wire's share of one cubic metre.
            If WireDensKgM3 > 0 Then
                Return WireWtKg / WireDensKgM3
            Else
                Return 0
            End If
        End Get
    End Property

    Public ReadOnly Property WireSAM2() As Double
        Get
            Return mUConv.Pi * WireDiaM * WireLgtM
        End Get
    End Property

    Public ReadOnly Property FiberSAM2() As Double
        Get
            Return mUConv.Pi * FiberDiaM * FiberLgtM
        End Get
    End Property

    Public ReadOnly Property TotalVoidFraction() As Double
        Get
            ' Whatever the wire and fiber solids do not fill counts as void. Wire 0.012 and fiber
            ' 0.003 give 0.985.
            Return 1 - WireVolume - FiberVolume
        End Get
    End Property


    Public ReadOnly Property HydrDiaIn() As Double
        Get
            ' Only a unit change from the metre value.
            Return HydrDiaM / mUConv.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property HydrDiaFt() As Double
        Get
            Return HydrDiaM / mUConv.MtoFtCFac
        End Get
    End Property

    ''' <summary>
    ''' Also set through intDeviceIDSet. It picks every device default used when a flag is False.
    ''' </summary>
    Public Property intDeviceID() As Short
        Get
            Return mZone.DeviceId
        End Get
        Set(ByVal value As Short)
            ' Every default getter reads intDeviceID on each call, so a new ID changes every
            ' defaulted value read afterwards.
            mZone.DeviceId = value
        End Set
    End Property
    Public WriteOnly Property intDeviceIDSet() As Short
        Set(ByVal value As Short)
            mZone.DeviceId = value
        End Set
    End Property


    ''' <summary>
    ''' Stored apart from intDeviceID; none of the default lookups here use it.
    ''' </summary>
    Public Property intGlobalDeviceID() As Short
        Get
            Return mZone.GlobalDeviceId
        End Get
        Set(ByVal Val As Short)
            mZone.GlobalDeviceId = Val
        End Set
    End Property

    Public Property intType() As Short
        Get
            Return mZone.ZoneType
        End Get
        Set(ByVal Val As Short)
            mZone.ZoneType = Val
        End Set
    End Property


End Class
End Namespace
