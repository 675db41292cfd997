Option Strict Off
Option Explicit On

Namespace QualaNex
    ''' <summary>
    ''' Pipe-catalogue and coalescer-stage constants that FeedPipe and clsCoalStage name without a
    ''' qualifier. Only the members those classes call are here.
    ''' </summary>
    Public Module QuanoTro

#Region " General markers "
        Public Const ZERO_DOUBLE As Double = 0.0#
        ''' <summary> Size marker for "no table value" (FlangeODIn, reducer lengths). </summary>
        Public Const gintANSISizeNONVALUE As Short = -1
        ''' <summary> The "not available" temperature marker is the value DeleteDesign writes into an unset temperature. </summary>
        Public ReadOnly K_NA As Double = App.ConstantLookup.agy(1658)
        ''' <summary> The whole flow, and 100 % of it, as fractions. </summary>
        Public Const K_Total As Double = 1.0#
        Public Const K_100Pct As Double = 1.0#
        Public Const K_Fahrenheit As Double = 32.0#
        Public Const K_CtoFMultiplier As Double = 1.8
        ''' <summary> Temperature unit IDs in the order of the units dialog's temperature list. </summary>
        Public Enum en_TemperatureUnitID As Short
            Fahrenheit = 0
            Kelvin = 1
            Celsius = 2
        End Enum
        ''' <summary> isTotalHoleAreaF is True (-1) when the area is given for all holes or slots together. </summary>
        Public Enum enumIsAllHolesOrSlots
            OneHoleOrSlot = 0
            AllHolesOrSlots = -1
        End Enum
#End Region

#Region " Feed pipe types and split indexes "
        ''' <summary> The lateral split that branches from the header. </summary>
        Public Const HEADER As Short = 2
        Public Const cFPT_NOZZLE As String = "Pipe"
        Public Const cFPT_PIPEBRANCHFROMHEADER As String = "Header"
        Public Const cFPT_PIPEBRANCHFROMTEEPIPE As String = "TBLH"
        Public Const strFP_Mix As String = "Mix"
        Public Const strFP_Latl As String = "Lateral"
        Public Const STR_NOT_WRAPPER As String = "Not Wrapper"
        Public Const Fabrication As String = "Fabrication"
        Public Const DeviceFlangeSize As String = "Device Flange Size"
        Public Const VerticalPipe As String = "Vertical Pipe"
        ''' <summary> A diameter change made directly at the tee (strLocationOf...Dia). </summary>
        Public Const cTeeTypeDBCombined As String = "Header"
#End Region

#Region " Schedules (keys of DefaultPipeInnerDiaIn) "
        Public Const ScheduleNONVALUE As String = ""
        ''' <summary> Start of the "+Unknown+" schedule text. </summary>
        Public Const ScheduleMinusVALUE As String = "+Unk"
        Public Const Schedule10VALUE As String = "10S"
        Public Const Schedule20VALUE As String = "20S"
        Public Const Schedule30VALUE As String = "30S"
        Public Const Schedule40VALUE As String = "40S"
        Public Const Schedule60VALUE As String = "60S"
        Public Const Schedule120VALUE As String = "120S"
        Public Const Schedule160VALUE As String = "160S"
        Public Const PipeItemStdWt As String = "STD"
        Public Const PipeItemXS As String = "XS"
        Public Const PipeItemExtraStrong As String = "XS"
        Public Const strDoubleExtraStrong As String = "XXS"
#End Region

#Region " Fittings "
        ''' <summary> Smallest flange thickness and the wrench room beside a flange, in inches. </summary>
        Public Const cFlangeThkIn As Double = 1.0#
        Public Const cWrenchClearanceIn As Double = 1.0#
        ''' <summary> Butt-weld allowance per inch of nominal size. </summary>
        Public Const cBWFrac As Double = 0.1
        Public Const InToMm As Double = 25.4
        ''' <summary> Transition methods from one pipe diameter to the next. </summary>
        Public Const Taper_39_19 As String = "Taper_39_19"
        Public Const Taper_39_0 As String = "Taper_39_0"
        Public Const Reducer_19_0 As String = "Reducer_19_0"
        Public Const Reducer_39_0 As String = "Reducer_39_0"

        ''' <summary>
        ''' Length of a reducer between two diameters in inches: three times the difference of the
        ''' half diameters. With one diameter, the reducer runs down to nothing.
        ''' </summary>
        Public Function SReducerLenIn(ByVal dblDia1In As Double, Optional ByVal dblDia2In As Double = 0) As Double
            Return 3 * System.Math.Abs(dblDia1In - dblDia2In) / 2
        End Function
#End Region

#Region " Coalescer stages "
        ''' <summary> Stage types: 1 wire mesh, 2 sheet, 3 plate pack (laminar separator), 4 fibre cartridges. </summary>
        Public Const LmnSepBulk_Paral As Short = 3
        Public Const GrnCrFilt_Paral As Short = 4
        ''' <summary> Element counts above this one are mounted in parallel. </summary>
        Public Const Filter_MounMthds As Double = 1
        ''' <summary> Highest drop-size index of a stage's efficiency table. </summary>
        Public ReadOnly Nom_BagFilter As Short = CShort(App.ConstantLookup.agu(84) - 1)
        ''' <summary> Column of MeshTable that holds the wire diameter. </summary>
        Public Const TD_WireDia As Short = 0
        ''' <summary> Bulk and absolute density of the stage media, lb/ft3. </summary>
        Public Const LmnBulkDens As Double = 9.0#
        Public Const LmnAbsDens As Double = 500.0#
        Public Const VoidFraction As Double = 1 - LmnBulkDens / LmnAbsDens
        Public Const GrainSphericity As Double = 1.0#
        ''' <summary> Kozeny constant. </summary>
        Public Const Kx As Double = 5.0#
        Public Const DefaultFiberDiaMic As Double = 10.0#
        Public Const DefaultBedThickIn As Double = 2.0#

        ''' <summary>
        ''' Mesh data by device: column TD_WireDia is the wire diameter. Every device uses the same
        ''' wire.
        ''' </summary>
        Public Function MeshTable(ByVal intDeviceID As Short, ByVal intColumn As Short) As Double
            Return 0.011
        End Function
#End Region

    End Module
End Namespace

Namespace PelleTor47
    ''' <summary>
    ''' Codes of the diameter transitions and the loss factors of bends (as multiples of the
    ''' friction factor fT, which is DiaForeBetaMulFactorSCH40 * D ^ DiaForeBetaSCH40Exp).
    ''' </summary>
    Public NotInheritable Class clsKTransitions
        Public Const NozzleToLateralTran As Short = 1
        Public Const NozzleToHeaderTran As Short = 2
        Public Const TPipeToLateralTran As Short = 3
        Public Const HeaderToLateralTran As Short = 4
        Public Const PurFittingShortRadBend As Double = 30
        Public Const PurFittingLongRadBend As Double = 20
        Public Const MiterBend45Deg As Double = 15
        Public Const MiterBend90Deg As Double = 60
        Public Const MiterBend180Deg As Double = 50
        Public Const DiaForeBetaMulFactorSCH40 As Double = 0.023
        Public Const DiaForeBetaSCH40Exp As Double = -0.2
    End Class

    Public Module KValues
        ''' <summary>
        ''' Loss coefficient of a gradual diameter change from dblDia1In to dblDia2In with the
        ''' included angle dblAngleDeg and diameter ratio dblBeta (small over large): an enlargement
        ''' when the flow goes to the larger pipe, a contraction otherwise.
        ''' </summary>
        Public Function KValueCalc(ByVal dblBeta As Double, ByVal dblAngleDeg As Double, ByVal dblDia1In As Double, ByVal dblDia2In As Double, ByVal intTransition As Short) As Double
            Dim dblHalf As Double = System.Math.Sin(dblAngleDeg * System.Math.PI / 360)
            If dblDia2In >= dblDia1In Then
                If dblAngleDeg <= 45 Then Return 2.6 * dblHalf * (1 - dblBeta ^ 2) ^ 2
                Return (1 - dblBeta ^ 2) ^ 2
            End If
            If dblAngleDeg <= 45 Then Return 0.8 * dblHalf * (1 - dblBeta ^ 2)
            Return 0.5 * System.Math.Sqrt(dblHalf) * (1 - dblBeta ^ 2)
        End Function
    End Module
End Namespace

Namespace KGDefinitions47
    Public NotInheritable Class D4
        ''' <summary> Nominal pipe sizes in inches; npsA_B stands for A.B. </summary>
        Public NotInheritable Class NominalPipeSizes
            Public Const nps1 As Double = 1, nps1_5 As Double = 1.5, nps2 As Double = 2, nps2_5 As Double = 2.5, nps3 As Double = 3
            Public Const nps3_5 As Double = 3.5, nps4 As Double = 4, nps4_5 As Double = 4.5, nps5 As Double = 5, nps5_9 As Double = 5.9
            Public Const nps6 As Double = 6, nps7 As Double = 7, nps8 As Double = 8, nps9 As Double = 9, nps10 As Double = 10
            Public Const nps11 As Double = 11, nps12 As Double = 12, nps13_5 As Double = 13.5, nps14 As Double = 14, nps15 As Double = 15
            Public Const nps16 As Double = 16, nps17 As Double = 17, nps18 As Double = 18, nps19 As Double = 19, nps20 As Double = 20
            Public Const nps21 As Double = 21, nps22 As Double = 22, nps23 As Double = 23, nps24 As Double = 24, nps25 As Double = 25
            Public Const nps26 As Double = 26, nps27 As Double = 27, nps28 As Double = 28, nps29 As Double = 29, nps30 As Double = 30
            Public Const nps31 As Double = 31, nps32 As Double = 32, nps33 As Double = 33, nps34 As Double = 34, nps35 As Double = 35
            Public Const nps36 As Double = 36, nps38 As Double = 38, nps40 As Double = 40, nps41 As Double = 41, nps42 As Double = 42
            Public Const nps44 As Double = 44, nps46 As Double = 46, nps48 As Double = 48, nps52 As Double = 52, nps54 As Double = 54
            Public Const nps56 As Double = 56, nps58 As Double = 58, nps60 As Double = 60, nps64 As Double = 64, nps66 As Double = 66
            Public Const nps68 As Double = 68, nps70 As Double = 70, nps72 As Double = 72, nps74 As Double = 74, nps76 As Double = 76
            Public Const nps350 As Double = 350, nps650 As Double = 650, nps750 As Double = 750, nps800 As Double = 800, nps900 As Double = 900
        End Class
    End Class
End Namespace
