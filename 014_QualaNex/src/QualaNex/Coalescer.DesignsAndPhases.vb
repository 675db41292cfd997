Option Strict Off
Option Explicit On

Namespace QualaNex
    Partial Public Class Coalescer

        ''' <summary>
        ''' Makes the converter, the geometry functions and the design store with its working design
        ''' (slot agu(2), named with the unsaved-design text that SaveDesign tests).
        ''' </summary>
        Public Sub New()
            mUConv = New VelteRio.UConv
            mTrayFunc = New AlleRio.TrayFunc
            ReDim mDesigns(App.ConstantLookup.agu(45) + 1)
            ReDim m_DropDiaCalcMicron(App.ConstantLookup.agu(84) - 1)
            ReDim m_RemovalEfficiency(App.ConstantLookup.agu(84) - 1)
            ReDim InletVolFrequency(App.ConstantLookup.agu(84) - 1)
            ReDim OutletVolFrequency(App.ConstantLookup.agu(84) - 1)
            ' The regression abscissae are the normal deviates at which DropDiaBasicMicron builds
            ' its points 1 and 3; point 2 is the median (0). Points 0 and 4 never qualify.
            ReDim LnDropDia(4)
            LnDropDia(1) = App.ConstantLookup.agy(1496)
            LnDropDia(3) = App.ConstantLookup.agy(1497)
            intTotalDesigns = CShort(App.ConstantLookup.agu(2))
            NewDesignSlot(intTotalDesigns)
            InitCoalDesign(App.StringTable.agu(20936))
        End Sub

#Region " Designs and stages "
        ''' <summary> Stage intStageIndex (first stage at agu(3)) of a design. </summary>
        Public ReadOnly Property mCoalStage(ByVal intDesignID As Short, ByVal intStageIndex As Short) As clsCoalStage
            Get
                Select Case intStageIndex - App.ConstantLookup.agu(3)
                    Case 0
                        Return mDesigns(intDesignID).Stage1
                    Case 1
                        Return mDesigns(intDesignID).Stage2
                    Case 2
                        Return mDesigns(intDesignID).Stage3
                    Case Else
                        Return mDesigns(intDesignID).Stage4
                End Select
            End Get
        End Property

        ''' <summary> Gives a design slot its drop inputs, note lines and four empty stages. </summary>
        Private Sub NewDesignSlot(ByVal intDIndex As Short)
            With mDesigns(intDIndex)
                ReDim .DropDiaInputM(4)
                ReDim .DropDiaInputFlags(4)
                ReDim .DesignNotes(App.ConstantLookup.agu(9))
                .Stage1 = New clsCoalStage
                .Stage2 = New clsCoalStage
                .Stage3 = New clsCoalStage
                .Stage4 = New clsCoalStage
            End With
        End Sub

        ''' <summary>
        ''' The design in slot intTotalDesigns (the working design at the start, or the one SaveDesign
        ''' has just copied there) takes strName, and the next free slot is made ready.
        ''' </summary>
        Private Sub InitCoalDesign(ByVal strName As String)
            mDesigns(intTotalDesigns).DesignName = strName
            intTotalDesigns = CShort(intTotalDesigns + 1)
            NewDesignSlot(intTotalDesigns)
        End Sub

        ''' <summary> Copies a whole design, with arrays and stages of its own. </summary>
        Public Sub CopyDesign(ByVal intFrom As Short, ByVal intTo As Short)
            If intFrom = intTo Then Exit Sub
            mDesigns(intTo) = mDesigns(intFrom)
            With mDesigns(intTo)
                .DropDiaInputM = CType(.DropDiaInputM.Clone(), Double())
                .DropDiaInputFlags = CType(.DropDiaInputFlags.Clone(), Boolean())
                .DesignNotes = CType(.DesignNotes.Clone(), String())
                .Stage1 = .Stage1.CopyStage()
                .Stage2 = .Stage2.CopyStage()
                .Stage3 = .Stage3.CopyStage()
                .Stage4 = .Stage4.CopyStage()
            End With
        End Sub

        Public Property intVesselType2(ByVal intDesignID As Short) As Short
            Get
                Return mDesigns(intDesignID).VesselType2
            End Get
            Set(ByVal Value As Short)
                mDesigns(intDesignID).VesselType2 = Value
            End Set
        End Property

        ''' <summary> The second stage sits in a second section when that section is of another type. </summary>
        Public ReadOnly Property isDifferentStageDesign(ByVal intDesignID As Short) As Boolean
            Get
                Return intVesselType2(intDesignID) <> intVesselType(intDesignID)
            End Get
        End Property
#End Region

#Region " Drop distribution "
        ''' <summary> Input drop diameters in microns, stored in metres. </summary>
        Public Property DropDiaInput(ByVal intDesignID As Short, ByVal intDropIndex As Short) As Double
            Get
                Return mDesigns(intDesignID).DropDiaInputM(intDropIndex) * 1000000.0#
            End Get
            Set(ByVal Value As Double)
                mDesigns(intDesignID).DropDiaInputM(intDropIndex) = Value / 1000000.0#
            End Set
        End Property

        ''' <summary> The upper limit of the distribution: the first input, which bounds every basic point. </summary>
        Public ReadOnly Property MaxDropletDiaCalcMic(ByVal intDesignID As Short) As Double
            Get
                Return DropDiaInput(intDesignID, CShort(App.ConstantLookup.agu(2)))
            End Get
        End Property

        ''' <summary>
        ''' Sum over the qualifying basic points of log(d / (dmax - d)) in the base that
        ''' EfficiencyCalcPct raises, the ordinate of the fitted bounded log-normal line.
        ''' </summary>
        Private ReadOnly Property RegressionSumY(ByVal intDesignID As Short) As Double
            Get
                Dim sum1 As Double
                For i1 As Short = CShort(App.ConstantLookup.agu(2)) To CShort(App.ConstantLookup.agu(6)) Step CShort(App.ConstantLookup.agu(3))
                    If DropDiaBasicMicron(intDesignID, i1) > App.ConstantLookup.agy(492) Then sum1 = sum1 + RegressionY(intDesignID, i1)
                Next
                Return sum1
            End Get
        End Property

        Private ReadOnly Property RegressionSumXY(ByVal intDesignID As Short) As Double
            Get
                Dim sum1 As Double
                For i1 As Short = CShort(App.ConstantLookup.agu(2)) To CShort(App.ConstantLookup.agu(6)) Step CShort(App.ConstantLookup.agu(3))
                    If DropDiaBasicMicron(intDesignID, i1) > App.ConstantLookup.agy(492) Then sum1 = sum1 + LnDropDia(i1) * RegressionY(intDesignID, i1)
                Next
                Return sum1
            End Get
        End Property

        Private Function RegressionY(ByVal intDesignID As Short, ByVal i1 As Short) As Double
            Dim dblD As Double = DropDiaBasicMicron(intDesignID, i1)
            Return System.Math.Log(dblD / (MaxDropletDiaCalcMic(intDesignID) - dblD)) / System.Math.Log(App.ConstantLookup.agy(622))
        End Function
#End Region

#Region " Phase areas and velocities "
        Public ReadOnly Property HeavyPhaseAreaM2(ByVal intDesignID As Short, ByVal isSecond As Boolean) As Double
            Get
                Return VesselAreaM2(intDesignID, isSecond)
            End Get
        End Property

        Public ReadOnly Property HeavyPhaseVolRateM3S() As Double
            Get
                If isDispersedPhaseHeavy Then Return DispersedPhaseRateM3Hr / App.ConstantLookup.agy(647)
                Return ContinuousPhaseRateM3Hr / App.ConstantLookup.agy(647)
            End Get
        End Property

        ''' <summary> Vessel segment below each interface level. </summary>
        Public ReadOnly Property HighInterfaceSegmentM2(ByVal intDesignID As Short) As Double
            Get
                Return mTrayFunc.SgmAreaCalcFull(VesselDiaM(intDesignID), HighInterfaceLevelM(intDesignID))
            End Get
        End Property

        Public ReadOnly Property NormalInterfaceSegmentM2(ByVal intDesignID As Short) As Double
            Get
                Return mTrayFunc.SgmAreaCalcFull(VesselDiaM(intDesignID), NormalInterfaceLevelM(intDesignID))
            End Get
        End Property

        Public ReadOnly Property LowInterfaceSegmentM2(ByVal intDesignID As Short) As Double
            Get
                Return mTrayFunc.SgmAreaCalcFull(VesselDiaM(intDesignID), LowInterfaceLevelM(intDesignID))
            End Get
        End Property

        ''' <summary>
        ''' The light phase runs above the interface, so its least area, and greatest velocity, is at
        ''' the high interface level; the normal and least velocities use the normal and low levels.
        ''' </summary>
        Public ReadOnly Property LightPhaseMaxVelocityMS(ByVal intDesignID As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Return LightPhaseVelocityMS(VesselAreaM2(intDesignID, isSecond) - HighInterfaceSegmentM2(intDesignID))
            End Get
        End Property

        Public ReadOnly Property LightPhaseNormalVelocityMS(ByVal intDesignID As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Return LightPhaseVelocityMS(VesselAreaM2(intDesignID, isSecond) - NormalInterfaceSegmentM2(intDesignID))
            End Get
        End Property

        Public ReadOnly Property LightPhaseMinVelocityMS(ByVal intDesignID As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Return LightPhaseVelocityMS(VesselAreaM2(intDesignID, isSecond) - LowInterfaceSegmentM2(intDesignID))
            End Get
        End Property

        Private Function LightPhaseVelocityMS(ByVal FlowAreaM2 As Double) As Double
            If FlowAreaM2 > 0 Then Return LightPhaseVolRateM3S / FlowAreaM2
            Return 0
        End Function

        ''' <summary> Superficial velocity of the whole flow over the vessel (or second section) area. </summary>
        Public ReadOnly Property AverageVelocityMS(ByVal intDesignID As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                If VesselAreaM2(intDesignID, isSecond) > 0 Then Return TotalFlowRateM3S / VesselAreaM2(intDesignID, isSecond)
                Return 0
            End Get
        End Property

        ''' <summary> Fanning friction factor: 16 / Re when laminar, Blasius 0.079 Re^-0.25 above Re 2100. </summary>
        Public ReadOnly Property FrictionFactor(ByVal intDesignID As Short, ByVal VelocityMS As Double, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Dim dblRe As Double = EmptyPipeReynoldsNum(intDesignID, VelocityMS, isSecond)
                If dblRe < 2100 Then Return 16 / dblRe
                Return 0.079 * dblRe ^ -0.25
            End Get
        End Property
#End Region

#Region " Stage penetrations "
        ''' <summary> Single-wire target efficiency: impaction, interception and settling, at most 1. </summary>
        Private ReadOnly Property WireTargetEff(ByVal intDesignID As Short, ByVal intDIndex As Short, ByVal intStage As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Return System.Math.Min(1, WireImpactionEff(intDesignID, intDIndex, intStage, isSecond) + WireInterceptionEff(intDesignID, intDIndex, intStage) + GravitySettlingParam(intDesignID, intDIndex, isSecond))
            End Get
        End Property

        ''' <summary> Single-fibre target efficiency: interception and settling, at most 1. </summary>
        Private ReadOnly Property FiberTargetEff(ByVal intDesignID As Short, ByVal intDIndex As Short, ByVal intStage As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Return System.Math.Min(1, FiberInterceptionEff(intDesignID, intDIndex, intStage) + GravitySettlingParam(intDesignID, intDIndex, isSecond))
            End Get
        End Property

        ''' <summary> Flow crosses a vertical sheet face on, so the sheet captures as a mesh does. </summary>
        Private ReadOnly Property VerticalSheetPenetration(ByVal intDesignID As Short, ByVal intDIndex As Short, ByVal intStage As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Return WireMeshPenetration(intDesignID, intDIndex, intStage, isSecond)
            End Get
        End Property

        ''' <summary> A horizontal sheet also takes the drops that settle onto it within its thickness. </summary>
        Private ReadOnly Property HorizontalSheetPenetration(ByVal intDesignID As Short, ByVal intDIndex As Short, ByVal intStage As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Return WireMeshPenetration(intDesignID, intDIndex, intStage, isSecond) * SettlingPenetration(StageSettlingDistanceIn(intDesignID, intDIndex, intStage, isSecond), mCoalStage(intDesignID, intStage).TotalThicknessFt * 12)
            End Get
        End Property

        ''' <summary> Between parallel plates a drop is caught when it settles across one plate spacing. </summary>
        Private ReadOnly Property PlatePackPenetration(ByVal intDesignID As Short, ByVal intDIndex As Short, ByVal intStage As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Return SettlingPenetration(StageSettlingDistanceIn(intDesignID, intDIndex, intStage, isSecond), mCoalStage(intDesignID, intStage).PlateSpacingIn)
            End Get
        End Property

        ''' <summary> Share of drops that do not settle across dblGapIn: 1 - distance / gap, within 0 and 1. </summary>
        Private Function SettlingPenetration(ByVal dblDistanceIn As Double, ByVal dblGapIn As Double) As Double
            If dblGapIn <= 0 Then Return 1
            Return System.Math.Max(0, 1 - dblDistanceIn / dblGapIn)
        End Function
#End Region

    End Class
End Namespace
