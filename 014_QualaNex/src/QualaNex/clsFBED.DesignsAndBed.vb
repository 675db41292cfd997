Option Strict Off
Option Explicit On

Namespace QualaNex
Partial Public Class clsFBED

    ''' <summary>
    ''' Makes the converter, the pressure-drop model and the design store with its working design
    ''' (slot agu(2)), named with the unsaved-design text that SaveDesign tests.
    ''' </summary>
    Public Sub New()
        _units = New VelteRio.UConv
        _pressureCalc = New FiberBedPressureCalc
        ReDim _designs(App.ConstantLookup.agu(45) + 1)
        ReDim _values(App.ConstantLookup.agu(45) + 1)
        _totalDesigns = CShort(App.ConstantLookup.agu(2) - 1)
        InitFbedDesign(App.StringTable.agu(24227))
    End Sub

#Region " Designs "
    ''' <summary> Opens the next design slot with its note lines and strName; intTotalDesigns points at it. </summary>
    Private Sub InitFbedDesign(ByVal strName As String)
        _totalDesigns = CShort(_totalDesigns + 1)
        _designs(_totalDesigns) = New DesignRecord
        _designs(_totalDesigns).AllocateNotes()
        _designs(_totalDesigns).DesignName = strName
    End Sub

    ''' <summary> Copies a design record with note lines of its own. </summary>
    Private Sub CopyFBEDDesign(ByRef recFrom As DesignRecord, ByRef recTo As DesignRecord)
        recTo = recFrom
        recTo.DesignNotes = CType(recFrom.DesignNotes.Clone(), String())
    End Sub

    ''' <summary> The fibre-bed device of a design; its efficiency class is the device. </summary>
    Public Property intDeviceIDx(ByVal intDIndex As Short) As Short
        Get
            Return _designs(intDIndex).ReservedIndex
        End Get
        Set(ByVal Value As Short)
            _designs(intDIndex).ReservedIndex = Value
        End Set
    End Property

    Public ReadOnly Property EffClass(ByVal intIndex As Short) As Short
        Get
            Return intDeviceIDx(intIndex)
        End Get
    End Property

    ''' <summary> The impaction-cylinder style is the working design's choice. </summary>
    Public ReadOnly Property isICStyle(ByVal intDevID As Short) As Boolean
        Get
            Return isImpactionCylinder(CShort(App.ConstantLookup.agu(2)))
        End Get
    End Property
#End Region

#Region " Element and bed values (entered, else default) "
    Public ReadOnly Property ElementODMx(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            If isElementODFx(intDIndex) Then Return _designs(intDIndex).ReservedValue
            Return DefaultElementODIn(intDevID) * _units.MtoInCFac
        End Get
    End Property

    ''' <summary> Without an entered inner element there are no inner elements. </summary>
    Public ReadOnly Property InnerElementODMx(ByVal intDIndex As Short) As Double
        Get
            If isInnerElementODFx(intDIndex) Then Return _designs(intDIndex).ReservedDimension
            Return 0
        End Get
    End Property

    Public ReadOnly Property BedDensKgM3x(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            If isBedDensFx(intDIndex) Then Return _designs(intDIndex).ReservedLoad
            Return LmnBulkDens * _units.KgM3toLbFt3CFac
        End Get
    End Property

    Public ReadOnly Property BedThickMx(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            If isBedThickFx(intDIndex) Then Return _designs(intDIndex).ReservedDensity
            Return DefaultBedThickIn * _units.MtoInCFac
        End Get
    End Property

    ''' <summary> Candle elements are ten feet high. </summary>
    Public ReadOnly Property DefaultElementHtIn(ByVal intDevID As Short) As Double
        Get
            Return 120
        End Get
    End Property

    ''' <summary> Fibre diameter in microns. </summary>
    Public ReadOnly Property DefaultFiberDia(ByVal intDevID As Short) As Double
        Get
            Return DefaultFiberDiaMic
        End Get
    End Property
#End Region

#Region " Calculation "
    ''' <summary>
    ''' Sizes the candle bed of design intDIndex for load intLIndex (design, min or max rate):
    ''' effective area, bed velocity, pressure drop and outlet velocities from
    ''' FiberBedPressureCalc, stored in this design's results. The model is taken as linear in
    ''' velocity (J1 = J2 = J4 = J5 = 1, no quadratic terms) about the default bed thickness,
    ''' density and fibre diameter (J7, J8, J9).
    ''' </summary>
    Public Sub CalcFiberBed(ByVal mLoading As KGLoadings.clsLoadings, ByVal intDIndex As Short, ByVal intLIndex As Short, ByVal isMin As Boolean, ByVal isMax As Boolean)
        Dim intDev As Short = EffClass(intDIndex)
        Dim dblArea, dblVel, dblVelA, dblOut, dblOutInner, dblDP, dblDP90, dblFs, dblOutGlobal As Double
        _pressureCalc.CalculateFiberBedPressureDrop(intDev, MistLoadMgM3(intDIndex), _
            mLoading.VapVolRateFt3S(intLIndex) * 60 * mLoading.rtVapRate(intLIndex, isMin, isMax), _
            TwrDiaM(intDIndex) / _units.MtoFtCFac, BedThickInX(intDIndex, intDev), FiberDiaX(intDIndex, intDev), _
            BedDensLbFt3x(intDIndex, intDev), intBaseNoOfElements(intDIndex), ElementODInx(intDIndex, intDev), _
            ElementHtInx(intDIndex, intDev), mLoading.VapDensLbFt3(intLIndex), InnerElementODMx(intDIndex) / _units.MtoInCFac, _
            InnerElementHtMx(intDIndex) / _units.MtoInCFac, False, mLoading.VapVisc(intLIndex), dblArea, dblVel, dblVelA, _
            dblOut, dblOutInner, dblDP, dblDP90, False, isForwardFlowX(intDIndex), 1, 1, 0, 1, 1, 0, _
            DefaultBedThickIn, LmnBulkDens, DefaultFiberDiaMic, dblFs, dblOutGlobal)
        EffAreaFt2(intDIndex) = dblArea
        FBVelFtMin1(intDIndex) = dblVel
        GasVelAFtS(intDIndex) = dblVelA
        GasVelOOuterFtS(intDIndex) = dblOut
        GasVelOInnerFtS(intDIndex) = dblOutInner
        GasVelOGlobalFtS(intDIndex) = dblOutGlobal
        FSFBVelEng(intDIndex) = dblFs
        FSVelOutEng(intDIndex) = dblOut * Math.Sqrt(mLoading.VapDensLbFt3(intLIndex))
        FSVelOutInnerEng(intDIndex) = dblOutInner * Math.Sqrt(mLoading.VapDensLbFt3(intLIndex))
        DPinW(intDIndex) = dblDP
        RaiseEvent UpdateValues()
    End Sub
#End Region

End Class
End Namespace
