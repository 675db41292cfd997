Option Strict Off
Option Explicit On
Imports System.Math
Imports App

Namespace QualaNex
Partial Public Class MeshPad

    ''' <summary>
    ''' Results for five loadings, and design slot 0 (the working design) under the default name.
    ''' </summary>
    Public Sub New()
        mUConv = New VelteRio.UConv
        mTrayFunc = New AlleRio.TrayFunc
        ReDim mPad(4)
        mTotalDesigns = -1
        InitMeshDesign(StringTable.agu(20636))
    End Sub

#Region " Designs "
    ''' <summary>
    ''' Adds a design slot after the last one (intTotalDesigns then points at it) with new zones,
    ''' the default limits and pad thickness, and device 3, the first one-zone mesh style.
    ''' </summary>
    Public Sub InitMeshDesign(ByVal strDesignName As String)
        mTotalDesigns += 1
        ReDim Preserve mDesigns(mTotalDesigns)
        With mDesigns(mTotalDesigns)
            ._strDesignName = strDesignName
            .MeshZone1 = New clsMeshZone
            .MeshZone2 = New clsMeshZone
            .MeshZone3 = New clsMeshZone
            .InitNoteLines()
            .MaxAllowableDPMmHg = DefaultMaxAllowableDPMmHg
            .MaxAllowableLiqLoadM3hM2 = DefaultMaxAllowableLiqLoadM3hM2
        End With
        Me.MeshThicknessIn(mTotalDesigns) = AlleRio.lanriLin.DefaultMeshThicknessIn
        Me.intDeviceIDx(mTotalDesigns) = 3
    End Sub

    ''' <summary>
    ''' Copies design intFrom into slot intTo, with zones and note lines of its own.
    ''' </summary>
    Public Sub CopyDesign(ByVal intFrom As Short, ByVal intTo As Short)
        mDesigns(intTo) = mDesigns(intFrom)
        mDesigns(intTo).MeshZone1 = mDesigns(intFrom).MeshZone1.Clone
        mDesigns(intTo).MeshZone2 = mDesigns(intFrom).MeshZone2.Clone
        mDesigns(intTo).MeshZone3 = mDesigns(intFrom).MeshZone3.Clone
        mDesigns(intTo)._designNoteLines = CType(mDesigns(intFrom)._designNoteLines.Clone, String())
    End Sub

    ''' <summary>
    ''' The slot of the design of that name; slot 0 when none has it.
    ''' </summary>
    Public Function GetDesignIndex(ByVal strName As String) As Short
        For i As Short = 0 To mTotalDesigns
            If mDesigns(i)._strDesignName = strName Then Return i
        Next i
        Return 0
    End Function

    ''' <summary>
    ''' Application 0 keeps the design's device (no pressure-dependent choice stands in the files);
    ''' the operating pressure handed on is the loading's.
    ''' </summary>
    Public Function intDeviceIDforApplication(ByVal intDIndex As Short, ByVal dblPressurePsia As Double, ByRef dblOpPressurePsia As Double) As Short
        dblOpPressurePsia = dblPressurePsia
        Return Me.intDeviceIDx(intDIndex)
    End Function

    ''' <summary>
    ''' Sets the design's device and with it the zones' devices (intDeviceIDx). The pressure and the
    ''' flag (False at the only caller) choose nothing more.
    ''' </summary>
    Public Sub DefDeviceIDNewX(ByVal intDIndex As Short, ByVal intDeviceID As Short, ByVal dblOpPressurePsia As Double, ByVal isX As Boolean)
        Me.intDeviceIDx(intDIndex) = intDeviceID
    End Sub

    ''' <summary>
    ''' Application 2 reads its device from the product name, which is the device ID.
    ''' </summary>
    Public ReadOnly Property strProductNamex(ByVal intDIndex As Short, ByVal isShort As Boolean) As String
        Get
            Return CStr(Me.intDeviceIDx(intDIndex))
        End Get
    End Property

    Public Function intConvertedID(ByVal intProductID As Short) As Short
        Return intProductID
    End Function

    ''' <summary>
    ''' Efficiency correction factor of a mesh style: 1, no correction (no per-style table stands
    ''' in the files).
    ''' </summary>
    Public Function CorrectionFactor(ByVal intStyle As Short) As Double
        Return 1
    End Function

    ''' <summary>
    ''' The chevron of a mesh-plus-vane design is a vertical (category 1) or horizontal (category 2)
    ''' K-G style of the mist-eliminator menus.
    ''' </summary>
    Public Function isDemisterVStyle(ByVal intDIndex As Short) As Boolean
        Return intChevCategoryID(Me.intChevronDeviceIDx(intDIndex)) = 1
    End Function

    Public Function isDemisterHStyle(ByVal intDIndex As Short) As Boolean
        Return intChevCategoryID(Me.intChevronDeviceIDx(intDIndex)) = 2
    End Function
#End Region

#Region " Pad totals "
    ''' <summary>
    ''' Pad thickness, m: the total every zone takes its share of.
    ''' </summary>
    Public Property MeshThicknessMx(ByVal intDIndex As Short) As Double
        Get
            Return mDesigns(intDIndex).MeshZone1.MeshThicknessTotM
        End Get
        Set(ByVal Value As Double)
            mDesigns(intDIndex).MeshZone1.MeshThicknessTotM = Value
            mDesigns(intDIndex).MeshZone2.MeshThicknessTotM = Value
            mDesigns(intDIndex).MeshZone3.MeshThicknessTotM = Value
        End Set
    End Property

    ''' <summary>
    ''' A per-volume zone value summed over the design's zones, each weighted by its volume share.
    ''' </summary>
    Private Function ZoneSum(ByVal intDIndex As Short, ByVal fnValue As Func(Of clsMeshZone, Double)) As Double
        Dim zones() As clsMeshZone = {Me.MeshZone1x(intDIndex), Me.MeshZone2x(intDIndex), Me.MeshZone3x(intDIndex)}
        For i As Short = 0 To Me.intNoOfZonesx(intDIndex) - 1
            ZoneSum += fnValue(zones(i)) * zones(i).PctVolFraction / 100
        Next i
    End Function

    Public ReadOnly Property TotalWireVolumex(ByVal intDIndex As Short) As Double
        Get
            Return ZoneSum(intDIndex, Function(z) z.WireVolume)
        End Get
    End Property

    Public ReadOnly Property TotalFiberVolumeX(ByVal intDIndex As Short) As Double
        Get
            Return ZoneSum(intDIndex, Function(z) z.FiberVolume)
        End Get
    End Property

    ''' <summary>
    ''' Pad surface per volume, ft2/ft3.
    ''' </summary>
    Public ReadOnly Property TotalSAFt2X(ByVal intDIndex As Short) As Double
        Get
            Return ZoneSum(intDIndex, Function(z) z.SAmPFt3)
        End Get
    End Property
#End Region

#Region " Calculation "
    Private Sub ResetResults(ByVal intLIndex As Short)
        mPad(intLIndex) = New PadRecord
    End Sub

    ''' <summary>
    ''' Wet pad pressure drop, in H2O. No correlation stands in the files; this is the plainest one
    ''' its arguments allow: per zone, one velocity head in the open channels, F^2 / (2 gc eps^2),
    ''' for each hydraulic diameter of depth; the sum raised by the ratio of the entrained liquid's
    ''' mass flux to the gas's (the liquid is carried through at the gas velocity).
    ''' </summary>
    Public Function PDropCalc(ByVal LiqDensLbFt3 As Double, ByVal VapDensLbFt3 As Double, ByVal SurfTen As Double, _
                              ByVal FFactor As Double, ByVal LiqLoadGpmFt2 As Double, _
                              ByVal HydrDia1Ft As Double, ByVal HydrDia2Ft As Double, ByVal HydrDia3Ft As Double, _
                              ByVal Void1 As Double, ByVal Void2 As Double, ByVal Void3 As Double, _
                              ByVal Thk1In As Double, ByVal Thk2In As Double, ByVal Thk3In As Double, _
                              ByVal intNoOfZones As Short, ByVal intDeviceID As Short) As Double
        Dim dblHydrDiaFt() As Double = {HydrDia1Ft, HydrDia2Ft, HydrDia3Ft}
        Dim dblVoid() As Double = {Void1, Void2, Void3}
        Dim dblThkIn() As Double = {Thk1In, Thk2In, Thk3In}
        Dim dblDPLbFt2, dblLiqFlux, dblGasFlux As Double
        For i As Short = 0 To intNoOfZones - 1
            dblDPLbFt2 += dblThkIn(i) / 12 / dblHydrDiaFt(i) * FFactor ^ 2 / (2 * mTrayFunc.Gc * dblVoid(i) ^ 2)
        Next i
        ' gpm/ft2 over 60 s and 7.48052 gal/ft3, times density: liquid lb/s per ft2.
        dblLiqFlux = LiqLoadGpmFt2 / 60 / 7.48052 * LiqDensLbFt3
        dblGasFlux = FFactor * Sqrt(VapDensLbFt3)
        If dblGasFlux > 0 Then dblDPLbFt2 = dblDPLbFt2 * (1 + dblLiqFlux / dblGasFlux)
        ' 5.2023 lbf/ft2 per in H2O.
        Return dblDPLbFt2 / 5.2023
    End Function
#End Region

End Class
End Namespace
