''' <summary>
''' Holds the properties of one stream as plain get/set values for the solver: name and phase,
''' temperature and pressure, total, liquid, vapour, dry and standard rates, molecular weights,
''' gravities, densities, transport properties, enthalpy and flash point. Three values are worked
''' out on read rather than stored: StdRate, HeatRate, and DryRate when no positive dry rate has
''' been set. It also keeps a table of named cut records numbered from 1. GetCutIndex finds or
''' appends a cut by name and returns its slot, and the default CutX property reads that slot, so a
''' name must pass through GetCutIndex before its record can be read.
''' </summary>
Public Class StreamPar
#Region "Fields"

    Private strStreamName As String
    Private strStreamPhase As String

    Private dblTemp As Double
    Private dblPress As Double

    Private dblRate As Double
    Private dblLiqRate As Double
    Private dblVapRate As Double
    Private dblStdLiqRate As Double
    Private dblStdVapRate As Double
    ''' <summary>
    ''' Zero, the default, counts as unset, because the DryRate getter returns this field only when
    ''' it is greater than zero.
    ''' </summary>
    Private dblDryRate As Double
    Private dblDryLiqRate As Double
    Private dblDryVapRate As Double
    Private dblStdDryRate As Double
    Private dblStdDryLiqRate As Double
    Private dblStdDryVapRate As Double
    Private dblEnthalpy As Double
    Private dblMW As Double
    Private dblLiqMW As Double
    Private dblVapMW As Double
    Private dblDryMW As Double
    Private dblDryLiqMW As Double
    Private dblDryVapMW As Double
    Private dblSpecGravity As Double
    Private dblVapSpecGravity As Double
    Private dblLiqSpecGravity As Double
    Private dblVapDens As Double
    Private dblLiqDens As Double
    Private dblVapThCond As Double
    Private dblLiqThCond As Double
    Private dblVapVisc As Double
    Private dblLiqVisc As Double
    Private dblSurfTen As Double
    Private dblFlashPoint As Double

    ''' <summary>
    ''' Cut records sit in slots 1 to intNumCuts, and GetCutIndex never fills slot 0. The
    ''' constructor sizes the array to NumberOfCutsInSimFiles + 1 elements, so at most
    ''' NumberOfCutsInSimFiles cuts fit.
    ''' </summary>
    Private CutsP() As CutParameters
    ''' <summary>
    ''' Holds the number of filled cut slots. Because cuts are appended in order from 1, it is also
    ''' the highest filled index.
    ''' </summary>
    Private intNumCuts As Short


#End Region


#Region "For the Solver"

    Public Property StreamName() As String
        Get
            Return strStreamName
        End Get
        Set(ByVal Value As String)
            strStreamName = Value
        End Set
    End Property

    Public Property StreamPhase() As String
        Get
            Return strStreamPhase
        End Get
        Set(ByVal Value As String)
            strStreamPhase = Value
        End Set
    End Property

    Public Property Temperature() As Double
        Get
            Return dblTemp
        End Get
        Set(ByVal Value As Double)
            dblTemp = Value
        End Set
    End Property

    Public Property Pressure() As Double
        Get
            Return dblPress
        End Get
        Set(ByVal Value As Double)
            dblPress = Value
        End Set
    End Property

    Public Property LiqThCond() As Double
        Get
            Return dblLiqThCond
        End Get
        Set(ByVal Value As Double)
            dblLiqThCond = Value
        End Set
    End Property

    Public Property VapThcond() As Double
        Get
            Return dblVapThCond
        End Get
        Set(ByVal Value As Double)
            dblVapThCond = Value
        End Set
    End Property

    Public Property LiqVisc() As Double
        Get
            Return dblLiqVisc
        End Get
        Set(ByVal Value As Double)
            dblLiqVisc = Value
        End Set
    End Property

    Public Property VapVisc() As Double
        Get
            Return dblVapVisc
        End Get
        Set(ByVal Value As Double)
            dblVapVisc = Value
        End Set
    End Property

    Public Property SurfTen() As Double
        Get
            Return dblSurfTen
        End Get
        Set(ByVal Value As Double)
            dblSurfTen = Value
        End Set
    End Property

    Public Property MW() As Double
        Get
            Return dblMW
        End Get
        Set(ByVal Value As Double)
            dblMW = Value
        End Set
    End Property

    Public Property LiqMW() As Double
        Get
            Return dblLiqMW
        End Get
        Set(ByVal Value As Double)
            dblLiqMW = Value
        End Set
    End Property

    Public Property VapMW() As Double
        Get
            Return dblVapMW
        End Get
        Set(ByVal Value As Double)
            dblVapMW = Value
        End Set
    End Property

    Public Property DryMW() As Double
        Get
            Return dblDryMW
        End Get
        Set(ByVal Value As Double)
            dblDryMW = Value
        End Set
    End Property

    Public Property DryLiqMW() As Double
        Get
            Return dblDryLiqMW
        End Get
        Set(ByVal Value As Double)
            dblDryLiqMW = Value
        End Set
    End Property

    Public Property DryVapMW() As Double
        Get
            Return dblDryVapMW
        End Get
        Set(ByVal Value As Double)
            dblDryVapMW = Value
        End Set
    End Property

    Public Property LiqDens() As Double
        Get
            Return dblLiqDens
        End Get
        Set(ByVal Value As Double)
            dblLiqDens = Value
        End Set
    End Property

    Public Property VapDens() As Double
        Get
            Return dblVapDens
        End Get
        Set(ByVal Value As Double)
            dblVapDens = Value
        End Set
    End Property

    Public Property Rate() As Double
        Get
            Return dblRate
        End Get
        Set(ByVal Value As Double)
            dblRate = Value
        End Set
    End Property

    Public Property LiqRate() As Double
        Get
            Return dblLiqRate
        End Get
        Set(ByVal Value As Double)
            dblLiqRate = Value
        End Set
    End Property

    Public Property VapRate() As Double
        Get
            Return dblVapRate
        End Get
        Set(ByVal Value As Double)
            dblVapRate = Value
        End Set
    End Property

    Public Property StdVapRate() As Double
        Get
            Return dblStdVapRate
        End Get
        Set(ByVal Value As Double)
            dblStdVapRate = Value
        End Set
    End Property

    Public Property StdLiqRate() As Double
        Get
            Return dblStdLiqRate
        End Get
        Set(ByVal Value As Double)
            dblStdLiqRate = Value
        End Set
    End Property

    ''' <summary>
    ''' Not stored but summed on each read, so StdVapRate 10 and StdLiqRate 5 report 15, and the
    ''' result follows later changes to either part.
    ''' </summary>
    Public ReadOnly Property StdRate() As Double
        Get
            Return StdVapRate + StdLiqRate
        End Get
    End Property

    Public Property DryRate() As Double
        Get
            ' Only a positive stored value is returned. Zero or a negative value falls through to
            ' the vapour-plus-liquid sum, so with DryRate unset, DryVapRate 3 and DryLiqRate 2
            ' give 5. Setting DryRate back to 0 therefore restores the derived value.
            If dblDryRate > 0 Then
                Return dblDryRate
            End If
            Return DryVapRate + DryLiqRate
        End Get
        Set(ByVal Value As Double)
            dblDryRate = Value
        End Set
    End Property

    Public Property DryLiqRate() As Double
        Get
            Return dblDryLiqRate
        End Get
        Set(ByVal Value As Double)
            dblDryLiqRate = Value
        End Set
    End Property

    Public Property DryVapRate() As Double
        Get
            Return dblDryVapRate
        End Get
        Set(ByVal Value As Double)
            dblDryVapRate = Value
        End Set
    End Property


    Public WriteOnly Property StdDryRate() As Double
        ' Optional Output onlt parameter
        Set(ByVal Value As Double)
            dblStdDryRate = Value
        End Set
    End Property

    Public Property StdDryLiqRate() As Double
        Get
            Return dblStdDryLiqRate
        End Get
        Set(ByVal Value As Double)
            dblStdDryLiqRate = Value
        End Set
    End Property

    Public Property StdDryVapRate() As Double
        Get
            Return dblStdDryVapRate
        End Get
        Set(ByVal Value As Double)
            dblStdDryVapRate = Value
        End Set
    End Property

    Public Property Enthalpy() As Double
        Get
            Return dblEnthalpy
        End Get
        Set(ByVal Value As Double)
            dblEnthalpy = Value
        End Set
    End Property

    Public ReadOnly Property HeatRate() As Double
        Get
            ' Recomputed on each read from the current Rate and Enthalpy, scaled by
            ' HEAT_RATE_FACTOR. For example, Rate 100 and Enthalpy 50 give 5000 times that factor,
            ' and a zero rate or enthalpy gives zero.
            Return Rate * Enthalpy * HEAT_RATE_FACTOR
        End Get
    End Property

    Public Property SpecGravity() As Double
        Get
            Return dblSpecGravity
        End Get
        Set(ByVal Value As Double)
            dblSpecGravity = Value
        End Set
    End Property

    Public Property VapSpecGravity() As Double
        Get
            Return dblVapSpecGravity
        End Get
        Set(ByVal Value As Double)
            dblVapSpecGravity = Value
        End Set
    End Property

    Public Property LiqSpecGravity() As Double
        Get
            Return dblLiqSpecGravity
        End Get
        Set(ByVal Value As Double)
            dblLiqSpecGravity = Value
        End Set
    End Property

    Public Property FlashPoint() As Double
        Get
            Return dblFlashPoint
        End Get
        Set(ByVal Value As Double)
            dblFlashPoint = Value
        End Set
    End Property

    Public Sub New()
        ' ReDim with upper bound NumberOfCutsInSimFiles creates indices 0 through that bound, and
        ' each element stays Nothing until GetCutIndex fills it.
        ReDim CutsP(NumberOfCutsInSimFiles)

    End Sub


#End Region



    ''' <summary>
    ''' Works as find-or-create: it scans slots 1 to intNumCuts for a record whose CutName equals
    ''' the argument under the = operator and returns the first match. Otherwise it appends a new
    ''' CutParameters with that name in the next slot and returns its index. Starting empty, calls
    ''' with "A", "B", "A" return 1, 2, 1. No name is rejected, so an empty or mistyped name gets a
    ''' slot of its own.
    ''' </summary>
    Public Function GetCutIndex(ByVal CutName As String) As Short
        If intNumCuts > 0 Then
            Dim intJ As Short
            For intJ = 1 To intNumCuts
                If CutsP(intJ).CutName = CutName Then Return intJ
            Next intJ
        End If
        ' The count is raised before the slot is written, so it already indexes the new slot. Once
        ' the count has reached the array's upper bound, the next new name indexes past it and
        ' raises IndexOutOfRangeException.
        intNumCuts += 1
        CutsP(intNumCuts) = New CutParameters()
        CutsP(intNumCuts).CutName = CutName
        Return intNumCuts
    End Function

    ''' <summary>
    ''' As the default property, it lets a StreamPar be indexed directly as obj(i). It returns the
    ''' slot with no bounds or name check: index 0 or an unfilled slot gives Nothing, and an index
    ''' past the upper bound throws IndexOutOfRangeException.
    ''' </summary>
    Default Public ReadOnly Property CutX(ByVal intI As Short) As CutParameters
        Get
            Return CutsP(intI)
        End Get
    End Property

    ''' <summary>
    ''' Sets the count directly without touching the array. A value of 0 makes the next GetCutIndex
    ''' overwrite slot 1 with a fresh record. A value above the filled slots makes GetCutIndex read
    ''' CutName from a Nothing slot, which throws NullReferenceException.
    ''' </summary>
    Public Property intNumberOfCuts() As Short
        Get
            Return intNumCuts
        End Get
        Set(ByVal Value As Short)
            intNumCuts = Value
        End Set
    End Property


End Class
