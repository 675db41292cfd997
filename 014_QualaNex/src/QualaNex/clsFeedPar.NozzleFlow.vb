Option Strict Off
Option Explicit On

Namespace QualaNex
Partial Public Class clsFeedPar

    ''' <summary> One record per zone column of the feed sheet. </summary>
    Public Const ConstNTraySize As Short = 5
    ''' <summary> Step of the inlet cumulative weight, in percent (twenty steps to 100). </summary>
    Public Const DFastFraction As Double = 5

    Public Sub New()
        TrayFuncs = New AlleRio.TrayFunc
        UConv = New VelteRio.UConv
        ReDim mLoads(ConstNTraySize - 1)
    End Sub

#Region " Rate case "
    ''' <summary> The factor on the design vapour rate: the min or max percentage over 100, or 1 at design. </summary>
    Public ReadOnly Property rtVapRate(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            If isMin Then Return mLoads(intIndex).PctMinLoadVap / 100
            If isMax Then Return mLoads(intIndex).PctMaxLoadVap / 100
            Return 1
        End Get
    End Property

    Public ReadOnly Property rtLiqRate(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            If isMin Then Return mLoads(intIndex).PctMinLoadLiq / 100
            If isMax Then Return mLoads(intIndex).PctMaxLoadLiq / 100
            Return 1
        End Get
    End Property
#End Region

#Region " Tower area "
    ''' <summary> The entered area once an area is set, else the circle of the tower diameter. </summary>
    Public ReadOnly Property TwrAreaM2(ByVal intIndex As Int16) As Double
        Get
            If isTwrAreaSet(intIndex) Then Return mLoads(intIndex).TwrAreaM2
            Return TrayFuncs.CircleAreaCalc(TwrDiaM(intIndex))
        End Get
    End Property
#End Region

#Region " Nozzle velocities and mixed density "
    ''' <summary> Both phases at the rate case through the inlet nozzle. </summary>
    Public ReadOnly Property InletNozzleVelocityMS(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            Return NozzleVelocityMS(VapVolRateM3S(intIndex) * rtVapRate(intIndex, isMin, isMax) + LiqVolRateM3S(intIndex) * rtLiqRate(intIndex, isMin, isMax), InletNozzleAreaM2(intIndex))
        End Get
    End Property

    Public ReadOnly Property OutletVapVelocityMS(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            Return NozzleVelocityMS(VapVolRateM3S(intIndex) * rtVapRate(intIndex, isMin, isMax), OutletNozzleAreaM2(intIndex))
        End Get
    End Property

    Public ReadOnly Property OutletLiqVelocityMS(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            Return NozzleVelocityMS(LiqVolRateM3S(intIndex) * rtLiqRate(intIndex, isMin, isMax), OutletNozzleAreaM2(intIndex))
        End Get
    End Property

    Private Function NozzleVelocityMS(ByVal dblRateM3S As Double, ByVal dblAreaM2 As Double) As Double
        If dblAreaM2 > KGSConstants.TINY Then Return dblRateM3S / dblAreaM2
        Return 0
    End Function

    ''' <summary> Homogeneous density of the feed: total mass over total volume at the rate case. </summary>
    Public ReadOnly Property AvgFeedDensityKgM3(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            Dim dblVol As Double = VapVolRateM3Hr(intIndex) * rtVapRate(intIndex, isMin, isMax) + LiqVolRateM3Hr(intIndex) * rtLiqRate(intIndex, isMin, isMax)
            If dblVol <= KGSConstants.TINY Then Return 0
            Return (VapMassRateKgHr(intIndex) * rtVapRate(intIndex, isMin, isMax) + LiqMassRateKgHr(intIndex) * rtLiqRate(intIndex, isMin, isMax)) / dblVol
        End Get
    End Property
#End Region

#Region " Flow in the inlet pipe "
    ''' <summary>
    ''' Densimetric Froude number of the vapour in the inlet pipe: superficial velocity times
    ''' the square root of rhoV / ((rhoL - rhoV) g D).
    ''' </summary>
    Public ReadOnly Property VapFroudNumber(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            If Not isValidLoad(intIndex) Or InletNozzleDiaM(intIndex) <= 0 Then Return 0
            Return NozzleVelocityMS(VapVolRateM3S(intIndex) * rtVapRate(intIndex, isMin, isMax), InletNozzleAreaM2(intIndex)) * _
                Math.Sqrt(VapDensKgM3(intIndex) / ((LiqDensKgM3(intIndex) - VapDensKgM3(intIndex)) * KGSConstants.GC * InletNozzleDiaM(intIndex)))
        End Get
    End Property

    Public ReadOnly Property LiqFroudNumber(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            If Not isValidLoad(intIndex) Or InletNozzleDiaM(intIndex) <= 0 Then Return 0
            Return NozzleVelocityMS(LiqVolRateM3S(intIndex) * rtLiqRate(intIndex, isMin, isMax), InletNozzleAreaM2(intIndex)) * _
                Math.Sqrt(LiqDensKgM3(intIndex) / ((LiqDensKgM3(intIndex) - VapDensKgM3(intIndex)) * KGSConstants.GC * InletNozzleDiaM(intIndex)))
        End Get
    End Property

    ''' <summary>
    ''' Flow pattern from the Froude numbers: annular once the vapour number reaches 1, slug once
    ''' the liquid number does, else bubble flow in a vertical and stratified flow in a horizontal
    ''' pipe.
    ''' </summary>
    Public ReadOnly Property strFlowType(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As String
        Get
            If Not isValidLoad(intIndex) Or InletNozzleDiaM(intIndex) <= 0 Then Return ""
            If VapFroudNumber(intIndex, isMin, isMax) >= 1 Then Return "Annular"
            If LiqFroudNumber(intIndex, isMin, isMax) >= 1 Then Return "Slug"
            If isPipeVertical(intIndex) Then Return "Bubble"
            Return "Stratified"
        End Get
    End Property

    ''' <summary>
    ''' Largest drop that survives the inlet nozzle velocity: a critical Weber number of 12,
    ''' d = 12 sigma / (rhoV v^2), in microns.
    ''' </summary>
    Public ReadOnly Property MaxDropletSizeMicron(ByVal intIndex As Int16, ByVal isMin As Boolean, ByVal isMax As Boolean) As Double
        Get
            Dim dblVel As Double = InletNozzleVelocityMS(intIndex, isMin, isMax)
            If Not isValidLoad(intIndex) Or dblVel <= 0 Then Return 0
            Return 12 * SurfTensionDynCm2(intIndex) / 1000 / (VapDensKgM3(intIndex) * dblVel ^ 2) * 1000000.0#
        End Get
    End Property
#End Region

End Class

''' <summary> Shared numbers of the feed calculations: a zero guard, seconds per hour and g. </summary>
Public NotInheritable Class KGSConstants
    Public Const TINY As Double = 0.0000000001
    Public Const HR2SEC As Double = 3600
    Public Const GC As Double = 9.80665
End Class
End Namespace
