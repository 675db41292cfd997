' Holds the liquid rates, densities and viscosities of a two-phase stream together with an array
' of candidate vessel designs, and derives flows, velocities, pressure drops and droplet-removal
' results from them. Stored values are metric, and the unsuffixed properties divide by mUConv
' factors for display while their setters multiply back. Each design lives in a VesselRecord slot
' of mDesigns and is reached by design index through indexed properties. EfficiencyCalcPct maps
' the drop-size inputs through DropDiaBasicMicron and the Regression properties into size classes,
' multiplies per-stage penetrations for each class and fills m_DropDiaCalcMicron,
' InletVolFrequency, OutletVolFrequency and m_RemovalEfficiency. The matching public properties
' then read those arrays, so they reflect the most recent EfficiencyCalcPct call unless
' overwritten through their setters.
Imports System.Math
Imports VelteRio
Imports PelleTor
Imports AlleRio
Imports App

Namespace QualaNex
    Partial Public Class Coalescer

        ''' <summary>
        ''' Describes one candidate design: main and second-section geometry, coalescer pack size,
        ''' boot and hat sizes, liquid and interface levels, nozzle diameters, droplet inputs,
        ''' naming and selection data, and four stage fields. Because it is a Structure held by
        ''' value in mDesigns, setters write through mDesigns(index).Field so the array element
        ''' itself changes. Editing a local copy would leave the array untouched, although such a
        ''' copy still shares the array fields.
        ''' </summary>
        Private Structure VesselRecord
            Public VesselType As Short
            Public VesselType2 As Short
            Public FlowThroughVertical As Boolean
            Public PrimaryInterfaceAbove As Boolean
            Public VesselNotFull As Boolean
            ''' <summary>
            ''' Only stored form of the boot flag; isBoot is computed from it and has no setter of
            ''' its own.
            ''' </summary>
            Public NoBoot As Boolean
            Public Hat As Boolean
            Public UserDefinedDropletDistribution As Boolean
            Public VesselDiaM As Double
            Public VesselDia2M As Double
            ''' <summary>
            ''' Length or height in metres; when the vessel type equals ConstantLookup.agu(5), the
            ''' setter caps the stored value at the current diameter.
            ''' </summary>
            Public VesselLengthOrHeightM As Double
            Public VesselLength2M As Double
            Public CoalescerDiaM As Double
            Public CoalescerHeightM As Double
            Public CoalescerWidthM As Double
            Public BootDiaM As Double
            Public BootLengthM As Double
            Public HatDiaM As Double
            Public HatLengthM As Double
            ''' <summary>
            ''' Returned by HighLiquidLevelM in only one branch; the other branches substitute the
            ''' vessel length/height or diameter.
            ''' </summary>
            Public HighLiquidLevelM As Double
            ''' <summary>
            ''' Interface levels in metres. The heavy-phase velocity properties turn each one into a
            ''' flow-area reduction, pairing the low level with the maximum velocity, the normal
            ''' level with the normal velocity and the high level with the minimum velocity.
            ''' </summary>
            Public HighInterfaceLevelM As Double
            Public NormalInterfaceLevelM As Double
            Public LowInterfaceLevelM As Double
            Public InletNozzleDiaM As Double
            Public ContOutletNozzleDiaM As Double
            Public DispOutletNozzleDiaM As Double
            Public MaxHeavyPhaseVelocityM As Double
            Public UserDefinedSettlingDropSize As Boolean
            ''' <summary>
            ''' Written by both SettlingDropSize and SettlingDropSizeMicron and read in microns by
            ''' SettlingVelocityFtS through SettlingDropSize.
            ''' </summary>
            Public SettlingDropSizeMicron As Double
            Public DropDiaInputM() As Double
            ''' <summary>
            ''' isDropDiaInputF reads and writes this array element by element, so the array must be
            ''' allocated for the design before use or indexing throws.
            ''' </summary>
            Public DropDiaInputFlags() As Boolean
            Public UpstreamEquipmentIndex As Short
            Public NozzleUnitsInches As Boolean
            Public DesignName As String
            Public OldDesignID As Short
            Public SelectionByApplication As Boolean
            Public ApplicationIDx As Short
            Public ServiceIDx As Short
            ''' <summary>
            ''' Note lines, stored trimmed by DesignNoteLine and scanned by isDesignNote.
            ''' </summary>
            Public DesignNotes() As String
            Public Stage1 As clsCoalStage
            Public Stage2 As clsCoalStage
            Public Stage3 As clsCoalStage
            Public Stage4 As clsCoalStage
        End Structure

        ''' <summary>
        ''' Supplies every unit factor used by the converted properties; each of those dereferences
        ''' it, so it must reference an instance before any of them is read.
        ''' </summary>
        Private mUConv As UConv

        ''' <summary>
        ''' Provides CircleAreaCalc and SgmAreaCalcFull, used for the vessel, nozzle and slot areas.
        ''' </summary>
        Private mTrayFunc As TrayFunc

        'Input variables
        Private m_ContinuousPhaseRateM3Hr As Double
        ''' <summary>
        ''' Rates stay in m3/hr and densities in kg/m3; the GPM, lb/ft3, kg/hr and display-unit
        ''' values are all derived from these fields on every read.
        ''' </summary>
        Private m_DispersedPhaseRateM3Hr As Double
        Private m_ContinuousPhaseDensKgM3 As Double
        Private m_DispersedPhaseDensKgM3 As Double
        ''' <summary>
        ''' Viscosities are stored as given and are multiplied by ConstantLookup.agy(1077) inside
        ''' the Reynolds, Stokes and settling formulas rather than converted on entry.
        ''' </summary>
        Private m_ContinuousPhaseVisc As Double
        Private m_DispersedPhaseVisc As Double
        Private m_ContSurfTensionDynCm2 As Double
        Private m_DispSurfTensionDynCm2 As Double
        ''' <summary>
        ''' Set only through the write-only InterfaceTension property.
        ''' </summary>
        Private m_InterfaceTension As Double
        Private m_ZoneName As String
        Private m_Description As String
        ''' <summary>
        ''' Design slots indexed by design ID. Every indexed property reads or writes one element,
        ''' so an ID outside the allocated bounds throws IndexOutOfRangeException. SaveDesign treats
        ''' the slot at ConstantLookup.agu(2) as the working design.
        ''' </summary>
        Private mDesigns() As VesselRecord
        ''' <summary>
        ''' Read by RegressionSumX and RegressionSumXSq only at indices where DropDiaBasicMicron
        ''' exceeds ConstantLookup.agy(492), so entries at other indices never affect the fit.
        ''' </summary>
        Private LnDropDia() As Double
        ''' <summary>
        ''' Size-class diameters written by EfficiencyCalcPct and read by every penetration formula
        ''' through DropDiaFt and EffectiveDropDiaMicron. DropDiaCalcMicron and DropDiaMicron both
        ''' expose this same array, so a write through either one changes what the other returns.
        ''' </summary>
        Private m_DropDiaCalcMicron() As Double
        ''' <summary>
        ''' Per-class removal, filled in the same pass that fills OutletVolFrequency.
        ''' </summary>
        Private m_RemovalEfficiency() As Double
        ''' <summary>
        ''' Volume frequency per class. The outlet value is the inlet value times the product of the
        ''' stage penetrations for that class.
        ''' </summary>
        Private InletVolFrequency() As Double
        Private OutletVolFrequency() As Double


        Public Property ContinuousPhaseRateM3Hr() As Double
            Get
                Return m_ContinuousPhaseRateM3Hr
            End Get
            Set(ByVal Value As Double)
                m_ContinuousPhaseRateM3Hr = Value
            End Set
        End Property

        ''' <summary>
        ''' Divides by M3HrtoGPMCFac; TotalFlowRateLbHr, TotalFlowRateM3S and TotalFlowRateFt3Min
        ''' multiply by the same factor to get back to m3/hr.
        ''' </summary>
        Public ReadOnly Property ContinuousPhaseRateGPM() As Double
            Get
                Return m_ContinuousPhaseRateM3Hr / mUConv.M3HrtoGPMCFac
            End Get

        End Property

        ''' <summary>
        ''' Display-unit value through LiqVolRateConversionFactor; the stored m3/hr figure is not
        ''' changed.
        ''' </summary>
        Public ReadOnly Property ContinuousPhaseVolRate() As Double
            Get
                Return m_ContinuousPhaseRateM3Hr / mUConv.LiqVolRateConversionFactor
            End Get
        End Property

        ''' <summary>
        ''' Mass rate is density times volumetric rate, both metric, giving kg/hr; for example, 1000
        ''' kg/m3 at 5 m3/hr gives 5000 kg/hr.
        ''' </summary>
        Public ReadOnly Property ContinuousPhaseRateKgHr() As Double
            Get
                Return ContinuousPhaseDensKgM3 * m_ContinuousPhaseRateM3Hr
            End Get
        End Property

        Public Property DispersedPhaseRateM3Hr() As Double
            Get
                Return m_DispersedPhaseRateM3Hr
            End Get
            Set(ByVal Value As Double)
                m_DispersedPhaseRateM3Hr = Value
            End Set
        End Property

        Public ReadOnly Property DispersedPhaseRateGPM() As Double
            Get
                Return m_DispersedPhaseRateM3Hr / mUConv.M3HrtoGPMCFac
            End Get
        End Property


        Public ReadOnly Property DispersedPhaseVolRate() As Double
            Get
                Return m_DispersedPhaseRateM3Hr / mUConv.LiqVolRateConversionFactor
            End Get
        End Property

        ''' <summary>
        ''' Mirrors ContinuousPhaseRateKgHr; InletConcentrationPPMw adds the two mass rates to form
        ''' its denominator.
        ''' </summary>
        Public ReadOnly Property DispersedPhaseRateKgHr() As Double
            Get
                Return DispersedPhaseDensKgM3 * m_DispersedPhaseRateM3Hr
            End Get
        End Property

        ''' <summary>
        ''' The lb/ft3 values feed every dimensionless-number formula further down. They are
        ''' derived, so setting the kg/m3 property is the only way to change them.
        ''' </summary>
        Public ReadOnly Property ContinuousPhaseDensLbFt3() As Double
            Get
                Return m_ContinuousPhaseDensKgM3 / mUConv.KgM3toLbFt3CFac
            End Get
        End Property

        Public Property ContinuousPhaseDensKgM3() As Double
            Get
                Return m_ContinuousPhaseDensKgM3
            End Get
            Set(ByVal Value As Double)
                m_ContinuousPhaseDensKgM3 = Value
            End Set
        End Property

        ''' <summary>
        ''' Display unit through LiqDensityConversionFactor, which is separate from the fixed lb/ft3
        ''' conversion used by the formulas.
        ''' </summary>
        Public ReadOnly Property ContinuousPhaseDens() As Double
            Get
                Return m_ContinuousPhaseDensKgM3 / mUConv.LiqDensityConversionFactor
            End Get
        End Property

        Public ReadOnly Property DispersedPhaseDensLbFt3() As Double
            Get
                Return m_DispersedPhaseDensKgM3 / mUConv.KgM3toLbFt3CFac
            End Get
        End Property

        Public Property DispersedPhaseDensKgM3() As Double
            Get
                Return m_DispersedPhaseDensKgM3
            End Get
            Set(ByVal Value As Double)
                m_DispersedPhaseDensKgM3 = Value
            End Set
        End Property

        Public ReadOnly Property DispersedPhaseDens() As Double
            Get
                Return m_DispersedPhaseDensKgM3 / mUConv.LiqDensityConversionFactor
            End Get
        End Property

        Public Property ContinuousPhaseVisc() As Double
            Get
                Return m_ContinuousPhaseVisc
            End Get
            Set(ByVal Value As Double)
                m_ContinuousPhaseVisc = Value
            End Set
        End Property


        Public Property DispersedPhaseVisc() As Double
            Get
                Return m_DispersedPhaseVisc
            End Get
            Set(ByVal Value As Double)
                m_DispersedPhaseVisc = Value
            End Set
        End Property

        Public Property ContSurfTensionDynCm2() As Double
            Get
                Return m_ContSurfTensionDynCm2
            End Get
            Set(ByVal Value As Double)
                m_ContSurfTensionDynCm2 = Value
            End Set
        End Property

        Public Property DispSurfTensionDynCm2() As Double
            Get
                Return m_DispSurfTensionDynCm2
            End Get
            Set(ByVal Value As Double)
                m_DispSurfTensionDynCm2 = Value
            End Set
        End Property

        Public WriteOnly Property InterfaceTension() As Double
            Set(ByVal Value As Double)
                m_InterfaceTension = Value
            End Set
        End Property

        ''' <summary>
        ''' Sum of both phase rates in GPM. The mixture properties below divide by it, so with both
        ''' rates at zero they evaluate 0/0, which is NaN in Double arithmetic.
        ''' </summary>
        Public ReadOnly Property TotalFlowRateGPM() As Double
            Get
                Return ContinuousPhaseRateGPM + DispersedPhaseRateGPM
            End Get
        End Property

        ''' <summary>
        ''' Multiplying GPM by M3HrtoGPMCFac undoes the GPM conversion and gives m3/hr. Multiplying
        ''' by the mixture kg/m3 then gives kg/hr, and dividing by KgHrtoLbHrCFac gives lb/hr.
        ''' </summary>
        Public ReadOnly Property TotalFlowRateLbHr() As Double
            Get
                Return TotalFlowRateGPM * mUConv.M3HrtoGPMCFac * AverageDensKgM3 / mUConv.KgHrtoLbHrCFac
            End Get
        End Property

        ''' <summary>
        ''' Returns to m3/hr the same way, then divides by ConstantLookup.agy(647), the same divisor
        ''' LightPhaseVolRateM3S and the nozzle velocities use.
        ''' </summary>
        Public ReadOnly Property TotalFlowRateM3S() As Double
            Get
                Return TotalFlowRateGPM * mUConv.M3HrtoGPMCFac / ConstantLookup.agy(647)
            End Get
        End Property

        ''' <summary>
        ''' The ConstantLookup.agy(636) factor applied in TotalFlowRateFt3Min is divided out again
        ''' here, so this equals the m3/hr total divided by M3HtoFt3SCFac.
        ''' </summary>
        Public ReadOnly Property TotalFlowRateFt3S() As Double
            Get
                Return TotalFlowRateFt3Min / ConstantLookup.agy(636)
            End Get
        End Property

        ''' <summary>
        ''' The per-second figure from M3HtoFt3SCFac, scaled by ConstantLookup.agy(636).
        ''' </summary>
        Public ReadOnly Property TotalFlowRateFt3Min() As Double
            Get
                Return TotalFlowRateGPM * mUConv.M3HrtoGPMCFac / mUConv.M3HtoFt3SCFac * ConstantLookup.agy(636)
            End Get
        End Property

        ''' <summary>
        ''' Volume-based concentration from the GPM rates, scaled by ConstantLookup.agy(1049); a
        ''' zero total rate divides by zero.
        ''' </summary>
        Public ReadOnly Property InletConcentrationPPMv() As Double
            Get
                Return DispersedPhaseRateGPM * ConstantLookup.agy(1049) / TotalFlowRateGPM
            End Get
        End Property

        ''' <summary>
        ''' Mass-based counterpart using kg/hr. It differs from the volume-based figure whenever the
        ''' two phase densities differ.
        ''' </summary>
        Public ReadOnly Property InletConcentrationPPMw() As Double
            Get
                Return DispersedPhaseRateKgHr * ConstantLookup.agy(1049) / (ContinuousPhaseRateKgHr + DispersedPhaseRateKgHr)
            End Get
        End Property

        ''' <summary>
        ''' Mixture density weighted by each phase's share of the GPM total. Example: 30 GPM
        ''' continuous at 62 lb/ft3 plus 10 GPM dispersed at 50 lb/ft3 gives 0.75 × 62 + 0.25 × 50 =
        ''' 59 lb/ft3.
        ''' </summary>
        Public ReadOnly Property AverageDensLbFt3() As Double
            Get
                Return ContinuousPhaseRateGPM / TotalFlowRateGPM * ContinuousPhaseDensLbFt3 + DispersedPhaseRateGPM / TotalFlowRateGPM * DispersedPhaseDensLbFt3
            End Get
        End Property

        ''' <summary>
        ''' Multiplies by the same factor that the lb/ft3 properties divide by, so the result equals
        ''' the volume-weighted kg/m3 average.
        ''' </summary>
        Public ReadOnly Property AverageDensKgM3() As Double
            Get
                Return AverageDensLbFt3 * mUConv.KgM3toLbFt3CFac
            End Get
        End Property

        ''' <summary>
        ''' Mixes the viscosities with the same GPM weights. With 30 and 10 GPM at 1.0 and 3.0, the
        ''' result is 0.75 + 0.75 = 1.5, in whatever unit the stored viscosities use.
        ''' </summary>
        Public ReadOnly Property AverageVisc() As Double
            Get
                Return ContinuousPhaseRateGPM / TotalFlowRateGPM * ContinuousPhaseVisc + DispersedPhaseRateGPM / TotalFlowRateGPM * DispersedPhaseVisc
            End Get
        End Property

        ''' <summary>
        ''' Declared Default, so coalescer(id) reads and writes this display-unit diameter. The
        ''' setter writes the record field directly, multiplying by the TwrDiaConversionFactor that
        ''' the getter divides by.
        ''' </summary>
        Default Public Property VesselDia(ByVal intDesignID As Short) As Double
            Get
                Return VesselDiaM(intDesignID) / mUConv.TwrDiaConversionFactor
            End Get
            Set(ByVal value As Double)
                mDesigns(intDesignID).VesselDiaM = value * mUConv.TwrDiaConversionFactor
            End Set
        End Property

        ''' <summary>
        ''' Inches from metres through MtoInCFac; EmptyPipeReynoldsNum and DeltaPInH2O start from
        ''' this value.
        ''' </summary>
        Public ReadOnly Property VesselDiaIn(ByVal intDesignID As Short) As Double
            Get
                Return VesselDiaM(intDesignID) / mUConv.MtoInCFac
            End Get

        End Property

        Public Property VesselDiaM(ByVal intDesignID As Short) As Double
            Get
                Return mDesigns(intDesignID).VesselDiaM
            End Get
            Set(ByVal Value As Double)
                mDesigns(intDesignID).VesselDiaM = Value
            End Set
        End Property

        ''' <summary>
        ''' Reads go through VesselDia2M, so when the second type is not ConstantLookup.agu(3), this
        ''' shows the primary diameter even after a value was set.
        ''' </summary>
        Public Property VesselDia2(ByVal intDesignID As Short) As Double
            Get
                Return VesselDia2M(intDesignID) / mUConv.TwrDiaConversionFactor
            End Get
            Set(ByVal value As Double)
                mDesigns(intDesignID).VesselDia2M = value * mUConv.TwrDiaConversionFactor
            End Set
        End Property

        Public ReadOnly Property VesselDia2In(ByVal intDesignID As Short) As Double
            Get
                Return VesselDia2M(intDesignID) / mUConv.MtoInCFac
            End Get
        End Property

        ''' <summary>
        ''' The stored second diameter is returned only when intVesselType2 equals
        ''' ConstantLookup.agu(3); otherwise the primary diameter is returned. The setter always
        ''' stores, so a value written under another type becomes visible if the type later changes
        ''' to agu(3).
        ''' </summary>
        Public Property VesselDia2M(ByVal intDesignID As Short) As Double
            Get
                If intVesselType2(intDesignID) = ConstantLookup.agu(3) Then
                    Return mDesigns(intDesignID).VesselDia2M
                Else
                    Return VesselDiaM(intDesignID)
                End If
            End Get
            Set(ByVal value As Double)
                mDesigns(intDesignID).VesselDia2M = value
            End Set
        End Property

        Public Property CoalescerDia(ByVal intDesignID As Short) As Double
            Get
                Return CoalescerDiaM(intDesignID) / mUConv.TwrDiaConversionFactor
            End Get
            Set(ByVal value As Double)
                mDesigns(intDesignID).CoalescerDiaM = value * mUConv.TwrDiaConversionFactor
            End Set
        End Property

        Public Property CoalescerDiaM(ByVal intDesignID As Short) As Double
            Get
                Return mDesigns(intDesignID).CoalescerDiaM
            End Get
            Set(ByVal Value As Double)
                mDesigns(intDesignID).CoalescerDiaM = Value
            End Set
        End Property

        ''' <summary>
        ''' Strict comparison of the kg/m3 densities, so equal densities fall to the second branch.
        ''' The light-phase and heavy-phase properties below all branch on this result.
        ''' </summary>
        Public ReadOnly Property isDispersedPhaseHeavy() As Boolean
            Get
                If DispersedPhaseDensKgM3 > ContinuousPhaseDensKgM3 Then Return CBool(ConstantLookup.agu(3)) Else Return CBool(ConstantLookup.agu(2))
            End Get
        End Property


        ''' <summary>
        ''' Type code that drives branches in the level, area and velocity properties, where it is
        ''' compared against ConstantLookup.agu(3), agu(4) and agu(5).
        ''' </summary>
        Public Property intVesselType(ByVal intDesignID As Short) As Short
            Get
                Return mDesigns(intDesignID).VesselType
            End Get
            Set(ByVal Value As Short)
                mDesigns(intDesignID).VesselType = Value
            End Set
        End Property

        Public Property isFlowThroughVertical(ByVal intDesignID As Short) As Boolean
            Get
                Return mDesigns(intDesignID).FlowThroughVertical
            End Get
            Set(ByVal Value As Boolean)
                mDesigns(intDesignID).FlowThroughVertical = Value
            End Set
        End Property

        ''' <summary>
        ''' Consulted by HighInterfaceLevelM's override test for vessel type ConstantLookup.agu(3).
        ''' </summary>
        Public Property isPrimaryInterfaceAbove(ByVal intDesignID As Short) As Boolean
            Get
                Return mDesigns(intDesignID).PrimaryInterfaceAbove
            End Get
            Set(ByVal Value As Boolean)
                mDesigns(intDesignID).PrimaryInterfaceAbove = Value
            End Set
        End Property

        Public Property isNoBoot(ByVal intDesignID As Short) As Boolean
            Get
                Return mDesigns(intDesignID).NoBoot
            End Get
            Set(ByVal Value As Boolean)
                mDesigns(intDesignID).NoBoot = Value
            End Set
        End Property

        ''' <summary>
        ''' Computed from NoBoot by turning it into 1 or 0 and comparing that with
        ''' ConstantLookup.agu(2). There is no setter, so change it through isNoBoot.
        ''' </summary>
        Public ReadOnly Property isBoot(ByVal intDesignID As Short) As Boolean
            Get
                Return If(isNoBoot(intDesignID), 1, 0) = ConstantLookup.agu(2)
            End Get
        End Property

        ''' <summary>
        ''' Consulted only by HighLiquidLevelM, and only for vessel types other than
        ''' ConstantLookup.agu(3).
        ''' </summary>
        Public Property isVesselNotFull(ByVal intDesignID As Short) As Boolean
            Get
                Return mDesigns(intDesignID).VesselNotFull
            End Get
            Set(ByVal Value As Boolean)
                mDesigns(intDesignID).VesselNotFull = Value
            End Set
        End Property

        ''' <summary>
        ''' Feeds HighLiquidLevelM and the four is…Different properties.
        ''' </summary>
        Public Property isHat(ByVal intDesignID As Short) As Boolean
            Get
                Return mDesigns(intDesignID).Hat
            End Get
            Set(ByVal Value As Boolean)
                mDesigns(intDesignID).Hat = Value
            End Set
        End Property

        ''' <summary>
        ''' When set, DropDiaBasicMicron returns the raw inputs and skips its derived points.
        ''' </summary>
        Public Property isUserDefinedDropletDistribution(ByVal intDesignID As Short) As Boolean
            Get
                Return mDesigns(intDesignID).UserDefinedDropletDistribution
            End Get
            Set(ByVal Value As Boolean)
                mDesigns(intDesignID).UserDefinedDropletDistribution = Value
            End Set
        End Property

        Public Property intUpstreamEquipmentIndex(ByVal intDesignID As Short) As Short
            Get
                Return mDesigns(intDesignID).UpstreamEquipmentIndex
            End Get
            Set(ByVal Value As Short)
                mDesigns(intDesignID).UpstreamEquipmentIndex = Value
            End Set
        End Property

        ''' <summary>
        ''' Builds the drop-size point for one index. A user-defined distribution returns the input
        ''' directly. Otherwise the ratios d1 and d2 come from the inputs at ConstantLookup.agu(2),
        ''' agu(3) and agu(4), and lx2 comes from their logarithm. Index 2 returns the agu(4) input,
        ''' indices 1 and 3 are generated from d2 and lx2, the end indices 0 and 4 return agy(492),
        ''' and any other index returns 0.
        ''' </summary>
        Public ReadOnly Property DropDiaBasicMicron(ByVal intDesignID As Short, ByVal intDropIndex As Short) As Double
            Get
                Dim d1, d2, lx2, TempRatio As Double
                If isUserDefinedDropletDistribution(intDesignID) Then
                    Return DropDiaInput(intDesignID, intDropIndex)
                End If
                ' d1 divides by the input at agu(2), so it is formed only when that input exceeds
                ' ConstantLookup.agy(492).
                If DropDiaInput(intDesignID, ConstantLookup.agu(2)) > ConstantLookup.agy(492) Then
                    d1 = DropDiaInput(intDesignID, ConstantLookup.agu(3)) / DropDiaInput(intDesignID, ConstantLookup.agu(2))
                    ' d2 divides by the input at agu(4), so it is formed only when that input also
                    ' exceeds the threshold.
                    If DropDiaInput(intDesignID, ConstantLookup.agu(4)) > ConstantLookup.agy(492) Then
                        d2 = (DropDiaInput(intDesignID, ConstantLookup.agu(2)) - DropDiaInput(intDesignID, ConstantLookup.agu(4))) / DropDiaInput(intDesignID, ConstantLookup.agu(4))
                        ' lx2 takes Sqrt of a quotient that contains Log. A Log argument at or
                        ' below zero makes Math.Log return -Infinity or NaN, and that value
                        ' carries into indices 1 and 3.
                        lx2 = Sqrt(ConstantLookup.agy(222) / (ConstantLookup.agy(156) * Log((ConstantLookup.agy(222) / d1 - ConstantLookup.agy(222)) / d2)))
                    End If
                End If
                Select Case intDropIndex
                    Case 0
                        Return ConstantLookup.agy(492)
                    Case 1
                        ' Indices 1 and 3 share one formula and differ only in the exponent
                        ' constant, agy(1496) versus agy(1497), each divided by lx2.
                        TempRatio = ConstantLookup.agy(222) / d2 * ConstantLookup.agy(622) ^ (ConstantLookup.agy(1496) / lx2)
                        Return DropDiaInput(intDesignID, ConstantLookup.agu(2)) / (ConstantLookup.agy(222) / TempRatio + ConstantLookup.agy(222))
                    Case 2
                        Return DropDiaInput(intDesignID, ConstantLookup.agu(4))
                    Case 3
                        TempRatio = ConstantLookup.agy(222) / d2 * ConstantLookup.agy(622) ^ (ConstantLookup.agy(1497) / lx2)
                        Return DropDiaInput(intDesignID, ConstantLookup.agu(2)) / (ConstantLookup.agy(222) / TempRatio + ConstantLookup.agy(222))
                    Case 4
                        Return ConstantLookup.agy(492)
                End Select
                Return 0
            End Get
        End Property

        ''' <summary>
        ''' Over indices agu(2) to agu(6), sum1 grows by ConstantLookup.agy(222) for each index
        ''' whose basic diameter exceeds agy(492). It is the n of the least-squares fit, so its
        ''' qualifying indices must stay the same as those of the other regression sums.
        ''' </summary>
        Private ReadOnly Property RegressionCount(ByVal intDesignID As Short) As Double
            Get
                Dim sum1 As Double
                Dim i1 As Short
                sum1 = ConstantLookup.agy(492)
                For i1 = ConstantLookup.agu(2) To ConstantLookup.agu(6) Step ConstantLookup.agu(3)
                    If DropDiaBasicMicron(intDesignID, i1) > ConstantLookup.agy(492) Then
                        sum1 = sum1 + ConstantLookup.agy(222)
                    End If
                Next
                Return sum1
            End Get
        End Property

        ''' <summary>
        ''' Sums LnDropDia over the same qualifying indices as RegressionCount. Each call
        ''' re-evaluates DropDiaBasicMicron for every index, and nothing is cached.
        ''' </summary>
        Private ReadOnly Property RegressionSumX(ByVal intDesignID As Short) As Double
            Get
                Dim sum1 As Double
                Dim i1 As Short
                sum1 = ConstantLookup.agy(492)
                For i1 = ConstantLookup.agu(2) To ConstantLookup.agu(6) Step ConstantLookup.agu(3)
                    If DropDiaBasicMicron(intDesignID, i1) > ConstantLookup.agy(492) Then
                        sum1 = sum1 + LnDropDia(i1)
                    End If
                Next
                Return sum1
            End Get
        End Property

        ''' <summary>
        ''' Sum of the squared LnDropDia values over the qualifying indices, which serves as the Sxx
        ''' term of the slope.
        ''' </summary>
        Private ReadOnly Property RegressionSumXSq(ByVal intDesignID As Short) As Double
            Get
                Dim sum1 As Double
                Dim i1 As Short
                sum1 = ConstantLookup.agy(492)
                For i1 = ConstantLookup.agu(2) To ConstantLookup.agu(6) Step ConstantLookup.agu(3)
                    If DropDiaBasicMicron(intDesignID, i1) > ConstantLookup.agy(492) Then
                        sum1 = sum1 + LnDropDia(i1) * LnDropDia(i1)
                    End If
                Next
                Return sum1
            End Get
        End Property

        ''' <summary>
        ''' Least-squares slope: (Sxy − Sx·Sy/n) divided by (Sxx − Sx raised to agy(69) over n).
        ''' Every read re-runs all the sums, and EfficiencyCalcPct reads this on each pass of its
        ''' loop.
        ''' </summary>
        Private ReadOnly Property RegressionSlope(ByVal intDesignID As Short) As Double
            Get
                Return (RegressionSumXY(intDesignID) - RegressionSumX(intDesignID) * RegressionSumY(intDesignID) / RegressionCount(intDesignID)) / (RegressionSumXSq(intDesignID) - RegressionSumX(intDesignID) ^ ConstantLookup.agy(69) / RegressionCount(intDesignID))
            End Get
        End Property

        ''' <summary>
        ''' Intercept is (Sy − slope·Sx)/n; with Sy = 12, slope 2, Sx = 6 and n = 3, it comes to (12
        ''' − 12)/3 = 0. It reads RegressionSlope, so it repeats that whole computation.
        ''' </summary>
        Private ReadOnly Property RegressionIntercept(ByVal intDesignID As Short) As Double
            Get
                Return (RegressionSumY(intDesignID) - RegressionSlope(intDesignID) * RegressionSumX(intDesignID)) / RegressionCount(intDesignID)
            End Get
        End Property


        ''' <summary>
        ''' Returns overall removal scaled by ConstantLookup.agy(560) and sets the outlet percentile
        ''' diameters through the ByRef arguments. It steps NormalZ, maps each step to a diameter
        ''' with the regression line, turns the change in cumulative fraction into inlet frequency
        ''' per class, applies every stage, and accumulates inlet and outlet cumulative volume. Each
        ''' ByRef diameter is assigned only when its target fraction is bracketed; otherwise the
        ''' caller's value comes back unchanged.
        ''' </summary>
        Public Function EfficiencyCalcPct(ByVal intDesignID As Short, ByRef Dia1 As Double, ByRef Dia10 As Double, ByRef Dia50 As Double, ByRef Dia90 As Double, ByRef Dia99 As Double) As Double
            Dim intDropIndex, intStageIndex As Short
            Dim StageCalc, OneMinusEffFraction, NormalZ, ExpTerm, DropDiaMicron, DropDiaPrevMicron As Double
            Dim AbsZScaled, ExponentialTemp, ErfValue, CumFraction, CumFractionPrev, DeltaTemp As Double
            Dim InletVolCum, InletVolCumPrev, VolFractionLow, VolFractionHigh As Double
            ' Local running outlet cumulative volume per class. The slot at agu(146) is read as
            ' the outlet total for both the result and the percentile normalisation.
            Dim OutletVolCum(ConstantLookup.agu(84) - 1) As Double
            ' NormalZ starts at ConstantLookup.agy(1498) and rises by agy(639) on each pass. The
            ' loop ends at index agu(80) or as soon as NormalZ passes agy(1499), whichever comes
            ' first.
            NormalZ = ConstantLookup.agy(1498)
            InletVolCumPrev = ConstantLookup.agy(492)
            ' The first pass at index agu(2) fails the later index test, so it only seeds the
            ' previous diameter and cumulative fraction; its frequencies are reset here.
            InletVolFrequency(ConstantLookup.agu(2)) = ConstantLookup.agy(492)
            OutletVolFrequency(ConstantLookup.agu(2)) = ConstantLookup.agy(492)
            For intDropIndex = ConstantLookup.agu(2) To ConstantLookup.agu(80) Step ConstantLookup.agu(3)
                NormalZ = NormalZ + ConstantLookup.agy(639)
                If NormalZ > ConstantLookup.agy(1499) Then Exit For
                ' ExpTerm raises agy(622) to intercept + slope × NormalZ. With a positive ExpTerm
                ' and agy(222), the ratio ExpTerm/(agy(222)+ExpTerm) grows with ExpTerm, so a
                ' positive slope makes the diameters rise pass by pass. The frequency division
                ' below depends on that rise.
                ExpTerm = ConstantLookup.agy(622) ^ (RegressionIntercept(intDesignID) + RegressionSlope(intDesignID) * NormalZ)
                DropDiaMicron = MaxDropletDiaCalcMic(intDesignID) * ExpTerm / (ConstantLookup.agy(222) + ExpTerm)
                ' The error-function approximation works on the magnitude of NormalZ scaled by
                ' Sqrt(agy(69)), and the sign is restored afterwards.
                AbsZScaled = Abs(NormalZ) / Sqrt(ConstantLookup.agy(69))

                ExponentialTemp = ConstantLookup.agy(222) / (ConstantLookup.agy(222) + ConstantLookup.agy(1500) * AbsZScaled)
                ' The constants agy(1500) through agy(1503) are the coefficients of this
                ' approximation. Changing any one of them shifts every class frequency and
                ' therefore the overall result.
                ErfValue = ConstantLookup.agy(222) - (ConstantLookup.agy(1501) * ExponentialTemp - ConstantLookup.agy(1502) * ExponentialTemp ^ ConstantLookup.agy(69) + ConstantLookup.agy(1503) * ExponentialTemp ^ ConstantLookup.agy(21)) * Exp(-AbsZScaled ^ ConstantLookup.agy(69))

                ' AbsZScaled discarded the sign, so values below the agy(492) threshold take the
                ' reflected form, which keeps CumFraction continuous across it.
                If NormalZ < ConstantLookup.agy(492) Then
                    CumFraction = ConstantLookup.agy(222) - (ErfValue + ConstantLookup.agy(222)) / ConstantLookup.agy(69)
                Else
                    CumFraction = (ErfValue + ConstantLookup.agy(222)) / ConstantLookup.agy(69)
                End If

                If intDropIndex > ConstantLookup.agu(2) Then
                    DeltaTemp = CumFraction - CumFractionPrev
                    ' Inlet frequency is the step in cumulative fraction divided by the step in
                    ' diameter, a fraction per micron for the class between the previous and
                    ' current diameters. Two equal successive diameters would divide by zero here.
                    InletVolFrequency(intDropIndex) = DeltaTemp / (DropDiaMicron - DropDiaPrevMicron)
                    ' Class diameter formed from both bounding diameters. The stage functions read
                    ' it through DropDiaFt and EffectiveDropDiaMicron, so it has to be stored
                    ' before the stage loop runs.
                    m_DropDiaCalcMicron(intDropIndex) = (DropDiaMicron + DropDiaPrevMicron) / ConstantLookup.agy(69)

                    ' Seeds the running product of stage penetrations for this class.
                    OneMinusEffFraction = ConstantLookup.agy(222)
                    For intStageIndex = ConstantLookup.agu(3) To ConstantLookup.agu(6) Step ConstantLookup.agu(3)
                        Dim isSecond As Boolean
                        ' When isDifferentStageDesign holds, the stage at agu(4) is evaluated with
                        ' isSecond set. That switches the average velocity the stage formulas read
                        ' to the second section.
                        If isDifferentStageDesign(intDesignID) And intStageIndex = ConstantLookup.agu(4) Then
                            isSecond = CBool(ConstantLookup.agu(3))
                        Else
                            isSecond = CBool(ConstantLookup.agu(2))
                        End If

                        ' Stage type minus agu(3) picks the model: wire mesh, sheet (vertical or
                        ' horizontal by isSheetVertical), plate pack or fiber bed. Any other type
                        ' contributes agy(222) to the product.
                        Select Case mCoalStage(intDesignID, intStageIndex).intStageType - ConstantLookup.agu(3)
                            Case 0
                                StageCalc = WireMeshPenetration(intDesignID, intDropIndex, intStageIndex, isSecond)
                            Case 1
                                If mCoalStage(intDesignID, intStageIndex).isSheetVertical Then
                                    StageCalc = VerticalSheetPenetration(intDesignID, intDropIndex, intStageIndex, isSecond)
                                Else
                                    StageCalc = HorizontalSheetPenetration(intDesignID, intDropIndex, intStageIndex, isSecond)
                                End If
                            Case 2
                                StageCalc = PlatePackPenetration(intDesignID, intDropIndex, intStageIndex, isSecond)
                            Case 3
                                StageCalc = FiberBedPenetration(intDesignID, intDropIndex, intStageIndex, isSecond)
                            Case Else
                                StageCalc = ConstantLookup.agy(222)
                        End Select
                        ' Penetrations multiply because each stage acts on what the earlier stages
                        ' let through. Two stages that pass 0.5 and 0.4 of a class leave 0.2 of
                        ' the running value.
                        OneMinusEffFraction *= StageCalc
                    Next intStageIndex
                    ' Outlet frequency and per-class removal both come from the same combined
                    ' penetration, so both arrays describe the same pass.
                    OutletVolFrequency(intDropIndex) = InletVolFrequency(intDropIndex) * OneMinusEffFraction
                    m_RemovalEfficiency(intDropIndex) = (ConstantLookup.agy(222) - OneMinusEffFraction) * ConstantLookup.agy(560)

                    ' Cumulative accumulation needs two class points, so it starts after index
                    ' agu(3). Each step adds the sum of the adjacent frequencies divided by
                    ' agy(69), times the class-diameter step, for inlet and outlet alike.
                    If intDropIndex > ConstantLookup.agu(3) Then
                        DeltaTemp = m_DropDiaCalcMicron(intDropIndex) - m_DropDiaCalcMicron(intDropIndex - ConstantLookup.agu(3))
                        InletVolCum = InletVolCumPrev + (InletVolFrequency(intDropIndex) + InletVolFrequency(intDropIndex - ConstantLookup.agu(3))) / ConstantLookup.agy(69) * DeltaTemp
                        OutletVolCum(intDropIndex) = OutletVolCum(intDropIndex - ConstantLookup.agu(3)) + (OutletVolFrequency(intDropIndex) + OutletVolFrequency(intDropIndex - ConstantLookup.agu(3))) / ConstantLookup.agy(69) * DeltaTemp
                    Else
                        OutletVolCum(intDropIndex) = ConstantLookup.agy(492)
                    End If
                    ' Carries the inlet cumulative value forward in a scalar, while the outlet
                    ' running value is kept by index in OutletVolCum.
                    InletVolCumPrev = InletVolCum
                End If
                ' The previous diameter and cumulative fraction are updated on every pass,
                ' including the first, so the next pass can form its differences.
                DropDiaPrevMicron = DropDiaMicron
                CumFractionPrev = CumFraction
            Next intDropIndex
            ' Compares the final outlet and inlet cumulative volumes. If the outlet total is a
            ' quarter of the inlet total, the bracket is agy(222) − 0.25 before it is scaled by
            ' agy(560).
            EfficiencyCalcPct = (ConstantLookup.agy(222) - OutletVolCum(ConstantLookup.agu(146)) / InletVolCum) * ConstantLookup.agy(560)
            ' Scans adjacent class pairs to find where the normalised outlet cumulative curve
            ' crosses each target fraction.
            For intDropIndex = ConstantLookup.agu(2) To ConstantLookup.agu(146) Step ConstantLookup.agu(3)
                ' Each class value is divided by the outlet total at agu(146), so the search works
                ' on fractions of the outlet volume.
                VolFractionLow = OutletVolCum(intDropIndex) / OutletVolCum(ConstantLookup.agu(146))
                VolFractionHigh = OutletVolCum(intDropIndex + ConstantLookup.agu(3)) / OutletVolCum(ConstantLookup.agu(146))
                ' Each of these lines interpolates linearly between the two class diameters whose
                ' normalised values bracket its target: agy(223), agy(639), agy(216), agy(555) and
                ' agy(1504) for Dia1 through Dia99. Example: diameters of 20 and 30 µm at
                ' fractions 0.4 and 0.6, with a target at 0.45, give 20 + 10 × 0.05/0.2 = 22.5 µm.
                ' If several pairs bracket the same target, the last one assigned wins.
                If If(Not (VolFractionLow <= ConstantLookup.agy(223)), 1, 0) = ConstantLookup.agu(2) And VolFractionHigh > ConstantLookup.agy(223) Then Dia1 = m_DropDiaCalcMicron(intDropIndex) + (m_DropDiaCalcMicron(intDropIndex + ConstantLookup.agu(3)) - m_DropDiaCalcMicron(intDropIndex)) * (ConstantLookup.agy(223) - VolFractionLow) / (VolFractionHigh - VolFractionLow)
                If If(Not (VolFractionLow <= ConstantLookup.agy(639)), 1, 0) = ConstantLookup.agu(2) And VolFractionHigh > ConstantLookup.agy(639) Then Dia10 = m_DropDiaCalcMicron(intDropIndex) + (m_DropDiaCalcMicron(intDropIndex + ConstantLookup.agu(3)) - m_DropDiaCalcMicron(intDropIndex)) * (ConstantLookup.agy(639) - VolFractionLow) / (VolFractionHigh - VolFractionLow)
                If If(Not (VolFractionLow <= ConstantLookup.agy(216)), 1, 0) = ConstantLookup.agu(2) And VolFractionHigh > ConstantLookup.agy(216) Then Dia50 = m_DropDiaCalcMicron(intDropIndex) + (m_DropDiaCalcMicron(intDropIndex + ConstantLookup.agu(3)) - m_DropDiaCalcMicron(intDropIndex)) * (ConstantLookup.agy(216) - VolFractionLow) / (VolFractionHigh - VolFractionLow)
                If If(Not (VolFractionLow <= ConstantLookup.agy(555)), 1, 0) = ConstantLookup.agu(2) And VolFractionHigh > ConstantLookup.agy(555) Then Dia90 = m_DropDiaCalcMicron(intDropIndex) + (m_DropDiaCalcMicron(intDropIndex + ConstantLookup.agu(3)) - m_DropDiaCalcMicron(intDropIndex)) * (ConstantLookup.agy(555) - VolFractionLow) / (VolFractionHigh - VolFractionLow)
                If If(Not (VolFractionLow <= ConstantLookup.agy(1504)), 1, 0) = ConstantLookup.agu(2) And VolFractionHigh > ConstantLookup.agy(1504) Then Dia99 = m_DropDiaCalcMicron(intDropIndex) + (m_DropDiaCalcMicron(intDropIndex + ConstantLookup.agu(3)) - m_DropDiaCalcMicron(intDropIndex)) * (ConstantLookup.agy(1504) - VolFractionLow) / (VolFractionHigh - VolFractionLow)
            Next intDropIndex
        End Function


        Public Property isDropDiaInputF(ByVal intDesignID As Short, ByVal intDropIndex As Short) As Boolean
            Get
                Return mDesigns(intDesignID).DropDiaInputFlags(intDropIndex)
            End Get
            Set(ByVal Value As Boolean)
                mDesigns(intDesignID).DropDiaInputFlags(intDropIndex) = Value
            End Set
        End Property

        ''' <summary>
        ''' isSecond selects the second section's type, diameter and length. A type equal to agu(5)
        ''' uses SgmAreaCalcFull with diameter and length; any other type uses the full circle of
        ''' the diameter. Because VesselDia2M can return the primary diameter, the second-section
        ''' circle equals the primary one unless intVesselType2 is agu(3).
        ''' </summary>
        Public ReadOnly Property VesselAreaM2(ByVal intDesignID As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                If isSecond Then
                    If intVesselType2(intDesignID) = ConstantLookup.agu(5) Then
                        Return mTrayFunc.SgmAreaCalcFull(VesselDia2M(intDesignID), VesselLength2M(intDesignID))
                    Else
                        Return mTrayFunc.CircleAreaCalc(VesselDia2M(intDesignID))
                    End If
                Else
                    If intVesselType(intDesignID) = ConstantLookup.agu(5) Then
                        Return mTrayFunc.SgmAreaCalcFull(VesselDiaM(intDesignID), VesselLengthOrHeightM(intDesignID))
                    Else
                        Return mTrayFunc.CircleAreaCalc(VesselDiaM(intDesignID))
                    End If
                End If
            End Get
        End Property

        ''' <summary>
        ''' Both display variants pass CBool(ConstantLookup.agu(2)) as isSecond and convert through
        ''' M2toFt2CFac or AreaConversionFactor.
        ''' </summary>
        Public ReadOnly Property VesselAreaFt2(ByVal intDesignID As Short) As Double
            Get
                Return VesselAreaM2(intDesignID, CBool(ConstantLookup.agu(2))) / mUConv.M2toFt2CFac
            End Get
        End Property

        Public ReadOnly Property VesselArea(ByVal intDesignID As Short) As Double
            Get
                Return VesselAreaM2(intDesignID, CBool(ConstantLookup.agu(2))) / mUConv.AreaConversionFactor
            End Get

        End Property

        ''' <summary>
        ''' For type agu(5), the setter caps the length at the current diameter, so set the diameter
        ''' first. With a 2 m diameter, writing 2.5 m stores 2 m, and enlarging the diameter
        ''' afterwards does not bring back the 2.5 m.
        ''' </summary>
        Public Property VesselLengthOrHeightM(ByVal intDesignID As Short) As Double
            Get
                Return mDesigns(intDesignID).VesselLengthOrHeightM
            End Get
            Set(ByVal Value As Double)
                If intVesselType(intDesignID) = ConstantLookup.agu(5) Then
                    If Value > VesselDiaM(intDesignID) Then
                        mDesigns(intDesignID).VesselLengthOrHeightM = VesselDiaM(intDesignID)
                    Else
                        mDesigns(intDesignID).VesselLengthOrHeightM = Value
                    End If
                Else
                    mDesigns(intDesignID).VesselLengthOrHeightM = Value
                End If
            End Set
        End Property

        Public ReadOnly Property VesselLengthOrHeight(ByVal intDesignID As Short) As Double
            Get
                Return VesselLengthOrHeightM(intDesignID) / mUConv.LengthConversionFactor
            End Get

        End Property

        ''' <summary>
        ''' Applies the same cap against VesselDia2M, which is the primary diameter when
        ''' intVesselType2 is not agu(3).
        ''' </summary>
        Public Property VesselLength2M(ByVal intDesignID As Short) As Double
            Get
                Return mDesigns(intDesignID).VesselLength2M
            End Get
            Set(ByVal Value As Double)
                If intVesselType2(intDesignID) = ConstantLookup.agu(5) Then
                    If Value > VesselDia2M(intDesignID) Then
                        mDesigns(intDesignID).VesselLength2M = VesselDia2M(intDesignID)
                    Else
                        mDesigns(intDesignID).VesselLength2M = Value
                    End If
                Else
                    mDesigns(intDesignID).VesselLength2M = Value
                End If
            End Set
        End Property

        Public ReadOnly Property VesselLength2(ByVal intDesignID As Short) As Double
            Get
                Return VesselLength2M(intDesignID) / mUConv.LengthConversionFactor
            End Get

        End Property

        ''' <summary>
        ''' Divisor for the interface-level scaling in the heavy-phase velocity properties, which
        ''' check it against agy(492) before dividing.
        ''' </summary>
        Public Property CoalescerHeightM(ByVal intDesignID As Short) As Double
            Get
                Return mDesigns(intDesignID).CoalescerHeightM
            End Get
            Set(ByVal Value As Double)
                mDesigns(intDesignID).CoalescerHeightM = Value
            End Set
        End Property

        Public ReadOnly Property CoalescerHeight(ByVal intDesignID As Short) As Double
            Get
                Return CoalescerHeightM(intDesignID) / mUConv.LengthConversionFactor
            End Get

        End Property

        Public Property CoalescerWidthM(ByVal intDesignID As Short) As Double
            Get
                Return mDesigns(intDesignID).CoalescerWidthM
            End Get
            Set(ByVal Value As Double)
                mDesigns(intDesignID).CoalescerWidthM = Value
            End Set
        End Property

        Public ReadOnly Property CoalescerWidth(ByVal intDesignID As Short) As Double
            Get
                Return CoalescerWidthM(intDesignID) / mUConv.LengthConversionFactor
            End Get

        End Property

        ''' <summary>
        ''' Rectangular pack face area. A pack 2 m wide and 1.5 m high gives 3 m², which the
        ''' heavy-phase velocity properties scale by interface level.
        ''' </summary>
        Public ReadOnly Property CoalescerAreaM2(ByVal intDesignID As Short) As Double
            Get
                Return CoalescerWidthM(intDesignID) * CoalescerHeightM(intDesignID)
            End Get

        End Property

        Public Property BootDiaM(ByVal intDesignID As Short) As Double
            Get
                Return mDesigns(intDesignID).BootDiaM
            End Get
            Set(ByVal Value As Double)
                mDesigns(intDesignID).BootDiaM = Value
            End Set
        End Property

        Public ReadOnly Property BootDia(ByVal intDesignID As Short) As Double
            Get
                Return BootDiaM(intDesignID) / mUConv.TwrDiaConversionFactor
            End Get

        End Property

        Public Property BootLengthM(ByVal intDesignID As Short) As Double
            Get
                Return mDesigns(intDesignID).BootLengthM
            End Get
            Set(ByVal Value As Double)
                mDesigns(intDesignID).BootLengthM = Value
            End Set
        End Property

        Public ReadOnly Property BootLength(ByVal intDesignID As Short) As Double
            Get
                Return BootLengthM(intDesignID) / mUConv.LengthConversionFactor
            End Get

        End Property

        Public Property HatDiaM(ByVal intDesignID As Short) As Double
            Get
                Return mDesigns(intDesignID).HatDiaM
            End Get
            Set(ByVal Value As Double)
                mDesigns(intDesignID).HatDiaM = Value
            End Set
        End Property

        Public ReadOnly Property HatDia(ByVal intDesignID As Short) As Double
            Get
                Return HatDiaM(intDesignID) / mUConv.TwrDiaConversionFactor
            End Get

        End Property

        Public Property HatLengthM(ByVal intDesignID As Short) As Double
            Get
                Return mDesigns(intDesignID).HatLengthM
            End Get
            Set(ByVal Value As Double)
                mDesigns(intDesignID).HatLengthM = Value
            End Set
        End Property

        Public ReadOnly Property HatLength(ByVal intDesignID As Short) As Double
            Get
                Return HatLengthM(intDesignID) / mUConv.LengthConversionFactor
            End Get

        End Property

        ''' <summary>
        ''' For vessel type agu(3), the level is the vessel length or height. Otherwise the stored
        ''' level applies only when the vessel is not full and the hat test passes; in every other
        ''' case it is the vessel diameter. The setter stores unconditionally, so a read can differ
        ''' from the last write.
        ''' </summary>
        Public Property HighLiquidLevelM(ByVal intDesignID As Short) As Double
            Get
                If intVesselType(intDesignID) = ConstantLookup.agu(3) Then
                    Return VesselLengthOrHeightM(intDesignID)
                Else
                    If isVesselNotFull(intDesignID) And If(isHat(intDesignID), 1, 0) = ConstantLookup.agu(2) Then
                        Return mDesigns(intDesignID).HighLiquidLevelM
                    Else
                        Return VesselDiaM(intDesignID)
                    End If
                End If

            End Get
            Set(ByVal Value As Double)
                mDesigns(intDesignID).HighLiquidLevelM = Value

            End Set
        End Property

        Public ReadOnly Property HighLiquidLevel(ByVal intDesignID As Short) As Double
            Get
                Return HighLiquidLevelM(intDesignID) / mUConv.LengthConversionFactor
            End Get

        End Property

        Public Property HighInterfaceLevelM(ByVal intDesignID As Short) As Double
            Get
                ' VB's And binds tighter than Or, so this reads as (type agu(4) And boot) Or (type
                ' agu(3) And the 1/0 interface-above test equal to agu(2)). When the condition
                ' holds, the level reads as agy(492), which changes the area path
                ' HeavyPhaseMinVelocityMS takes.
                If intVesselType(intDesignID) = ConstantLookup.agu(4) And isBoot(intDesignID) Or intVesselType(intDesignID) = ConstantLookup.agu(3) And If(isPrimaryInterfaceAbove(intDesignID), 1, 0) = ConstantLookup.agu(2) Then
                    Return ConstantLookup.agy(492)
                Else
                    Return mDesigns(intDesignID).HighInterfaceLevelM
                End If
            End Get
            Set(ByVal Value As Double)
                mDesigns(intDesignID).HighInterfaceLevelM = Value
            End Set
        End Property

        ''' <summary>
        ''' The getter inherits the agy(492) override of HighInterfaceLevelM, while the setter
        ''' always stores the converted value.
        ''' </summary>
        Public Property HighInterfaceLevel(ByVal intDesignID As Short) As Double
            Get
                Return HighInterfaceLevelM(intDesignID) / mUConv.LengthConversionFactor
            End Get
            Set(ByVal Value As Double)
                HighInterfaceLevelM(intDesignID) = Value * mUConv.LengthConversionFactor
            End Set
        End Property

        Public Property NormalInterfaceLevelM(ByVal intDesignID As Short) As Double
            Get
                Return mDesigns(intDesignID).NormalInterfaceLevelM
            End Get
            Set(ByVal Value As Double)
                mDesigns(intDesignID).NormalInterfaceLevelM = Value
            End Set
        End Property

        Public Property NormalInterfaceLevel(ByVal intDesignID As Short) As Double
            Get
                Return NormalInterfaceLevelM(intDesignID) / mUConv.LengthConversionFactor
            End Get
            Set(ByVal Value As Double)
                NormalInterfaceLevelM(intDesignID) = Value * mUConv.LengthConversionFactor
            End Set
        End Property

        Public Property LowInterfaceLevelM(ByVal intDesignID As Short) As Double
            Get
                Return mDesigns(intDesignID).LowInterfaceLevelM
            End Get
            Set(ByVal Value As Double)
                mDesigns(intDesignID).LowInterfaceLevelM = Value
            End Set
        End Property

        Public Property LowInterfaceLevel(ByVal intDesignID As Short) As Double
            Get
                Return LowInterfaceLevelM(intDesignID) / mUConv.LengthConversionFactor
            End Get
            Set(ByVal Value As Double)
                LowInterfaceLevelM(intDesignID) = Value * mUConv.LengthConversionFactor
            End Set
        End Property

        Public Property InletNozzleDia(ByVal intDesignID As Short) As Double
            Get
                Return InletNozzleDiaM(intDesignID) / mUConv.TwrDiaConversionFactor
            End Get
            Set(ByVal Value As Double)
                InletNozzleDiaM(intDesignID) = Value * mUConv.TwrDiaConversionFactor
            End Set
        End Property


        Public Property InletNozzleDiaM(ByVal intDesignID As Short) As Double
            Get
                Return mDesigns(intDesignID).InletNozzleDiaM
            End Get
            Set(ByVal Value As Double)
                mDesigns(intDesignID).InletNozzleDiaM = Value
            End Set
        End Property

        Public Property ContOutletNozzleDia(ByVal intDesignID As Short) As Double
            Get
                Return ContOutletNozzleDiaM(intDesignID) / mUConv.TwrDiaConversionFactor
            End Get
            Set(ByVal Value As Double)
                ContOutletNozzleDiaM(intDesignID) = Value * mUConv.TwrDiaConversionFactor
            End Set
        End Property

        Public Property ContOutletNozzleDiaM(ByVal intDesignID As Short) As Double
            Get
                Return mDesigns(intDesignID).ContOutletNozzleDiaM
            End Get
            Set(ByVal Value As Double)
                mDesigns(intDesignID).ContOutletNozzleDiaM = Value
            End Set
        End Property

        Public Property DispOutletNozzleDia(ByVal intDesignID As Short) As Double
            Get
                Return DispOutletNozzleDiaM(intDesignID) / mUConv.TwrDiaConversionFactor
            End Get
            Set(ByVal Value As Double)
                mDesigns(intDesignID).DispOutletNozzleDiaM = Value * mUConv.TwrDiaConversionFactor
            End Set
        End Property

        Public Property DispOutletNozzleDiaM(ByVal intDesignID As Short) As Double
            Get
                Return mDesigns(intDesignID).DispOutletNozzleDiaM
            End Get
            Set(ByVal Value As Double)
                mDesigns(intDesignID).DispOutletNozzleDiaM = Value
            End Set
        End Property

        ''' <summary>
        ''' Reads and writes microns without conversion; SettlingDropSizeMicron writes the same
        ''' field.
        ''' </summary>
        Public Property SettlingDropSize(ByVal intDesignID As Short) As Double
            Get
                Return mDesigns(intDesignID).SettlingDropSizeMicron
            End Get
            Set(ByVal Value As Double)
                mDesigns(intDesignID).SettlingDropSizeMicron = Value
            End Set
        End Property

        Public WriteOnly Property SettlingDropSizeMicron(ByVal intDesignID As Short) As Double
            Set(ByVal Value As Double)
                mDesigns(intDesignID).SettlingDropSizeMicron = Value
            End Set
        End Property

        ''' <summary>
        ''' Multiplies by MtoFtCFac, which matches AverageVelocityFtS dividing by the same factor to
        ''' go from m/s to ft/s.
        ''' </summary>
        Private ReadOnly Property SettlingVelocityMS(ByVal intDesignID As Short) As Double
            Get
                Return SettlingVelocityFtS(intDesignID) * mUConv.MtoFtCFac
            End Get
        End Property

        ''' <summary>
        ''' Settling speed grows with the density difference and with drop size raised to agy(69),
        ''' and falls with continuous-phase viscosity. Abs makes it a speed whichever phase is
        ''' heavier. The micron size is scaled by agy(1505) and the viscosity by agy(1077) before
        ''' use.
        ''' </summary>
        Private ReadOnly Property SettlingVelocityFtS(ByVal intDesignID As Short) As Double
            Get
                Return Abs(ConstantLookup.agy(1086) * (DispersedPhaseDensLbFt3 - ContinuousPhaseDensLbFt3) * (SettlingDropSize(intDesignID) * ConstantLookup.agy(1505)) ^ ConstantLookup.agy(69) / (ConstantLookup.agy(1258) * ContinuousPhaseVisc * ConstantLookup.agy(1077)))
            End Get

        End Property

        ''' <summary>
        ''' Treats the continuous phase as the light one when the dispersed phase is heavy,
        ''' otherwise the dispersed phase, converting m3/hr with agy(647).
        ''' </summary>
        Public ReadOnly Property LightPhaseVolRateM3S() As Double
            Get
                If isDispersedPhaseHeavy Then
                    Return ContinuousPhaseRateM3Hr / ConstantLookup.agy(647)
                Else
                    Return DispersedPhaseRateM3Hr / ConstantLookup.agy(647)
                End If
            End Get
        End Property

        ''' <summary>
        ''' Follows the same choice as LightPhaseVolRateM3S, so rate and density always refer to the
        ''' same phase.
        ''' </summary>
        Public ReadOnly Property LightPhaseDensityLbFt3() As Double
            Get
                If isDispersedPhaseHeavy Then
                    Return ContinuousPhaseDensLbFt3
                Else
                    Return DispersedPhaseDensLbFt3
                End If

            End Get
        End Property

        ''' <summary>
        ''' The reverse choice: picks the dispersed phase's viscosity when that phase is the heavy
        ''' one.
        ''' </summary>
        Public ReadOnly Property HeavyPhaseViscosityCp() As Double
            Get
                If isDispersedPhaseHeavy Then
                    Return DispersedPhaseVisc
                Else
                    Return ContinuousPhaseVisc
                End If

            End Get
        End Property

        ''' <summary>
        ''' Heavy-phase rate over the area below the low interface. For type agu(3), a level equal
        ''' to agy(492) means the whole vessel area; otherwise the pack face is scaled by level over
        ''' pack height, for example 3 m² × 0.5 m / 1.5 m = 1 m². Other types subtract
        ''' LowInterfaceSegmentM2 from HeavyPhaseAreaM2 when the level exceeds agy(492).
        ''' </summary>
        Public ReadOnly Property HeavyPhaseMaxVelocityMS(ByVal intDesignID As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Dim FlowAreaM2 As Double
                If isSecond Then
                    FlowAreaM2 = HeavyPhaseAreaM2(intDesignID, CBool(ConstantLookup.agu(3)))
                Else
                    If intVesselType(intDesignID) = ConstantLookup.agu(3) Then
                        If LowInterfaceLevelM(intDesignID) = ConstantLookup.agy(492) Then
                            FlowAreaM2 = VesselAreaM2(intDesignID, CBool(ConstantLookup.agu(2)))
                        Else
                            ' Guards the division by pack height; a height not above agy(492) sets
                            ' the area, and so the velocity, to agy(492).
                            If CoalescerHeightM(intDesignID) > ConstantLookup.agy(492) Then
                                FlowAreaM2 = CoalescerAreaM2(intDesignID) * LowInterfaceLevelM(intDesignID) / CoalescerHeightM(intDesignID)
                            Else
                                FlowAreaM2 = ConstantLookup.agy(492)
                            End If
                        End If
                    Else
                        FlowAreaM2 = HeavyPhaseAreaM2(intDesignID, CBool(ConstantLookup.agu(2)))
                        If LowInterfaceLevelM(intDesignID) > ConstantLookup.agy(492) Then
                            FlowAreaM2 = FlowAreaM2 - LowInterfaceSegmentM2(intDesignID)
                        End If
                    End If
                End If
                ' A non-positive flow area returns agy(492) instead of dividing, so callers cannot
                ' tell that case from zero flow.
                If FlowAreaM2 > ConstantLookup.agy(492) Then
                    Return HeavyPhaseVolRateM3S / FlowAreaM2
                Else
                    Return ConstantLookup.agy(492)
                End If
            End Get
        End Property

        ''' <summary>
        ''' Same scheme as the maximum velocity, but driven by the normal interface level and
        ''' NormalInterfaceSegmentM2.
        ''' </summary>
        Public ReadOnly Property HeavyPhaseNormalVelocityMS(ByVal intDesignID As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Dim FlowAreaM2 As Double
                If isSecond Then
                    FlowAreaM2 = HeavyPhaseAreaM2(intDesignID, CBool(ConstantLookup.agu(3)))
                Else
                    If intVesselType(intDesignID) = ConstantLookup.agu(3) Then
                        If NormalInterfaceLevelM(intDesignID) = ConstantLookup.agy(492) Then
                            FlowAreaM2 = VesselAreaM2(intDesignID, CBool(ConstantLookup.agu(2)))
                        Else
                            If CoalescerHeightM(intDesignID) > ConstantLookup.agy(492) Then
                                FlowAreaM2 = CoalescerAreaM2(intDesignID) * NormalInterfaceLevelM(intDesignID) / CoalescerHeightM(intDesignID)
                            Else
                                FlowAreaM2 = ConstantLookup.agy(492)
                            End If
                        End If
                    Else
                        FlowAreaM2 = HeavyPhaseAreaM2(intDesignID, CBool(ConstantLookup.agu(2)))
                        If NormalInterfaceLevelM(intDesignID) > ConstantLookup.agy(492) Then
                            FlowAreaM2 = FlowAreaM2 - NormalInterfaceSegmentM2(intDesignID)
                        End If
                    End If
                End If
                If FlowAreaM2 > ConstantLookup.agy(492) Then
                    Return HeavyPhaseVolRateM3S / FlowAreaM2
                Else
                    Return ConstantLookup.agy(492)
                End If
            End Get
        End Property

        ''' <summary>
        ''' Uses the high interface level. HighInterfaceLevelM can itself read as agy(492), which
        ''' sends type agu(3) designs to the full vessel area and skips the segment subtraction for
        ''' the other types.
        ''' </summary>
        Public ReadOnly Property HeavyPhaseMinVelocityMS(ByVal intDesignID As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Dim FlowAreaM2 As Double
                If isSecond Then
                    FlowAreaM2 = HeavyPhaseAreaM2(intDesignID, CBool(ConstantLookup.agu(3)))
                Else
                    If intVesselType(intDesignID) = ConstantLookup.agu(3) Then
                        If HighInterfaceLevelM(intDesignID) = ConstantLookup.agy(492) Then
                            FlowAreaM2 = VesselAreaM2(intDesignID, CBool(ConstantLookup.agu(2)))
                        Else
                            If CoalescerHeightM(intDesignID) > ConstantLookup.agy(492) Then
                                FlowAreaM2 = CoalescerAreaM2(intDesignID) * HighInterfaceLevelM(intDesignID) / CoalescerHeightM(intDesignID)
                            Else
                                FlowAreaM2 = ConstantLookup.agy(492)
                            End If
                        End If
                    Else
                        FlowAreaM2 = HeavyPhaseAreaM2(intDesignID, CBool(ConstantLookup.agu(2)))
                        If HighInterfaceLevelM(intDesignID) > ConstantLookup.agy(492) Then
                            FlowAreaM2 = FlowAreaM2 - HighInterfaceSegmentM2(intDesignID)
                        End If
                    End If
                End If
                If FlowAreaM2 > ConstantLookup.agy(492) Then
                    Return HeavyPhaseVolRateM3S / FlowAreaM2
                Else
                    Return ConstantLookup.agy(492)
                End If
            End Get
        End Property

        ''' <summary>
        ''' Every stage formula reads the flow speed through this property, passing the stage's
        ''' isSecond flag.
        ''' </summary>
        Public ReadOnly Property AverageVelocityFtS(ByVal intDesignID As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Return AverageVelocityMS(intDesignID, isSecond) / mUConv.MtoFtCFac
            End Get

        End Property

        ''' <summary>
        ''' Continuous-phase rate over the outlet nozzle's circle area, converted by agy(647). A
        ''' diameter not above agy(492) returns agy(492) rather than dividing by a zero area.
        ''' </summary>
        Public ReadOnly Property ContOutletNozzleVelocityMS(ByVal intDesignID As Short) As Double
            Get
                If ContOutletNozzleDiaM(intDesignID) > ConstantLookup.agy(492) Then
                    Return ContinuousPhaseRateM3Hr / mTrayFunc.CircleAreaCalc(ContOutletNozzleDiaM(intDesignID)) / ConstantLookup.agy(647)
                Else
                    Return ConstantLookup.agy(492)
                End If
            End Get
        End Property

        ''' <summary>
        ''' Same form for the dispersed phase and its own outlet nozzle.
        ''' </summary>
        Public ReadOnly Property DispOutletNozzleVelocityMS(ByVal intDesignID As Short) As Double
            Get
                If DispOutletNozzleDiaM(intDesignID) > ConstantLookup.agy(492) Then
                    Return DispersedPhaseRateM3Hr / mTrayFunc.CircleAreaCalc(DispOutletNozzleDiaM(intDesignID)) / ConstantLookup.agy(647)
                Else
                    Return ConstantLookup.agy(492)
                End If
            End Get
        End Property

        ''' <summary>
        ''' Open-vessel Reynolds number from the diameter in inches scaled by agy(1027), the
        ''' velocity in ft/s, the mixture density and the mixture viscosity. isSecond switches to
        ''' the second-section diameter, which may equal the primary one.
        ''' </summary>
        Public ReadOnly Property EmptyPipeReynoldsNum(ByVal intDesignID As Short, ByVal VelocityMS As Double, Optional ByVal isSecond As Boolean = False) As Double
            Get
                If isSecond Then
                    Return VesselDia2In(intDesignID) / ConstantLookup.agy(1027) * (VelocityMS / mUConv.MtoFtCFac) * AverageDensLbFt3 / (AverageVisc * ConstantLookup.agy(1077))
                Else
                    Return VesselDiaIn(intDesignID) / ConstantLookup.agy(1027) * (VelocityMS / mUConv.MtoFtCFac) * AverageDensLbFt3 / (AverageVisc * ConstantLookup.agy(1077))
                End If
            End Get

        End Property

        ''' <summary>
        ''' Pressure drop from FrictionFactor, mixture density, velocity raised to agy(69) and
        ''' length over diameter, with the fixed factors agy(1506), agy(1087) and agy(1027). A
        ''' diameter or velocity not above agy(492) skips the formula and returns agy(492), which
        ''' avoids dividing by ln_d.
        ''' </summary>
        Public ReadOnly Property DeltaPInH2O(ByVal intDesignID As Short, ByVal VelocityMS As Double, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Dim ln_l, ln_d As Double

                If isSecond Then
                    ln_l = VesselLength2M(intDesignID) / mUConv.MtoFtCFac
                    ln_d = VesselDia2In(intDesignID) / ConstantLookup.agy(1027)
                Else
                    ln_l = VesselLengthOrHeightM(intDesignID) / mUConv.MtoFtCFac
                    ln_d = VesselDiaIn(intDesignID) / ConstantLookup.agy(1027)
                End If
                If ln_d > ConstantLookup.agy(492) And VelocityMS > ConstantLookup.agy(492) Then
                    Return ConstantLookup.agy(69) * FrictionFactor(intDesignID, VelocityMS, isSecond) * AverageDensLbFt3 * (VelocityMS / mUConv.MtoFtCFac) ^ ConstantLookup.agy(69) * ln_l / ln_d / ConstantLookup.agy(1506) * ConstantLookup.agy(1087) * ConstantLookup.agy(1027)
                End If
                Return ConstantLookup.agy(492)
            End Get

        End Property

        ''' <summary>
        ''' Converts the result with mmHgtoInWCFac and AbsPDropConversionFactor, passing the
        ''' arguments straight through.
        ''' </summary>
        Public ReadOnly Property DeltaP(ByVal intDesignID As Short, ByVal VelocityMS As Double, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Return DeltaPInH2O(intDesignID, VelocityMS, isSecond) * mUConv.mmHgtoInWCFac / mUConv.AbsPDropConversionFactor
            End Get

        End Property

        Public Property ZoneName() As String
            Get
                Return m_ZoneName
            End Get
            Set(ByVal Value As String)
                m_ZoneName = Value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return m_Description
            End Get
            Set(ByVal Value As String)
                m_Description = Value
            End Set
        End Property

        ''' <summary>
        ''' Thin reads of the stage object mCoalStage returns for the given design and stage index.
        ''' </summary>
        Public ReadOnly Property intStageInternalType(ByVal intDesignID As Short, ByVal intStageIndex As Short) As Short
            Get
                Return mCoalStage(intDesignID, intStageIndex).intStageType
            End Get
        End Property

        Public ReadOnly Property intStageDeviceID(ByVal intDesignID As Short, ByVal intStageIndex As Short) As Short
            Get
                Return mCoalStage(intDesignID, intStageIndex).intDeviceID
            End Get

        End Property

        ''' <summary>
        ''' Shares its backing array with DropDiaMicron; writing here changes the diameter every
        ''' penetration formula uses for that class.
        ''' </summary>
        Public Property DropDiaCalcMicron(ByVal intDIndex As Short) As Double
            Get
                Return m_DropDiaCalcMicron(intDIndex)
            End Get
            Set(ByVal Value As Double)
                m_DropDiaCalcMicron(intDIndex) = Value
            End Set
        End Property

        ''' <summary>
        ''' Product of the per-index Efficiency values of the four stages at agu(3) through agu(6).
        ''' </summary>
        Public ReadOnly Property Efficiency(ByVal intDesignID As Short, ByVal intEfIndex As Short) As Double
            Get
                Return mCoalStage(intDesignID, ConstantLookup.agu(3)).Efficiency(intEfIndex) * mCoalStage(intDesignID, ConstantLookup.agu(4)).Efficiency(intEfIndex) * mCoalStage(intDesignID, ConstantLookup.agu(5)).Efficiency(intEfIndex) * mCoalStage(intDesignID, ConstantLookup.agu(6)).Efficiency(intEfIndex)
            End Get
        End Property

        ''' <summary>
        ''' Distance a drop settles while crossing a stage: terminal velocity times residence time,
        ''' where residence time is stage thickness over average velocity, scaled by agy(1027). A
        ''' zero average velocity makes the division infinite.
        ''' </summary>
        Private ReadOnly Property StageSettlingDistanceIn(ByVal intDesignID As Short, ByVal intDIndex As Short, ByVal intStage As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Return DropTerminalVelocityFtS(intDesignID, intDIndex, intStage, isSecond) * mCoalStage(intDesignID, intStage).TotalThicknessFt / AverageVelocityFtS(intDesignID, isSecond) * ConstantLookup.agy(1027)
            End Get

        End Property

        ''' <summary>
        ''' Terminal velocity from a drag balance. The chain runs EffectiveDropDiaMicron, then
        ''' DropStokesVelocityFtS, DropReynoldsNum and DropDragCoefficient, and each link is
        ''' recomputed on every read.
        ''' </summary>
        Private ReadOnly Property DropTerminalVelocityFtS(ByVal intDesignID As Short, ByVal intDIndex As Short, ByVal intStage As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Return Sqrt(ConstantLookup.agy(1507) * (EffectiveDropDiaMicron(intDesignID, intDIndex, isSecond) / ConstantLookup.agy(1049) * ConstantLookup.agy(1508)) * ConstantLookup.agy(1509) * Abs(ContinuousPhaseDensLbFt3 - DispersedPhaseDensLbFt3) / DropDragCoefficient(intDesignID, intDIndex, isSecond) / ContinuousPhaseDensLbFt3)
            End Get

        End Property

        ''' <summary>
        ''' When velocity × agy(636) is below agy(222), the class diameter is enlarged in proportion
        ''' to velocity by agy(602). At or above that threshold, the fixed multiplier agy(407)
        ''' applies instead.
        ''' </summary>
        Private ReadOnly Property EffectiveDropDiaMicron(ByVal intDesignID As Short, ByVal intDIndex As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                If AverageVelocityFtS(intDesignID, isSecond) * ConstantLookup.agy(636) < ConstantLookup.agy(222) Then
                    Return (ConstantLookup.agy(222) + ConstantLookup.agy(602) * AverageVelocityFtS(intDesignID, isSecond) * ConstantLookup.agy(636)) * m_DropDiaCalcMicron(intDIndex)
                End If
                Return ConstantLookup.agy(407) * m_DropDiaCalcMicron(intDIndex)
            End Get
        End Property

        ''' <summary>
        ''' Drag coefficient from the drop Reynolds number, with a correction term raised to
        ''' agy(278). A Reynolds number of zero, from a zero diameter or an equal density, divides
        ''' by zero.
        ''' </summary>
        Private ReadOnly Property DropDragCoefficient(ByVal intDesignID As Short, ByVal intDIndex As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Return ConstantLookup.agy(646) / DropReynoldsNum(intDesignID, intDIndex, isSecond) * (ConstantLookup.agy(222) + ConstantLookup.agy(1510) * DropReynoldsNum(intDesignID, intDIndex, isSecond) ^ ConstantLookup.agy(278))
            End Get
        End Property

        Private ReadOnly Property DropReynoldsNum(ByVal intDesignID As Short, ByVal intDIndex As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Return EffectiveDropDiaMicron(intDesignID, intDIndex, isSecond) / ConstantLookup.agy(1049) * ConstantLookup.agy(1508) * DropStokesVelocityFtS(intDesignID, intDIndex, isSecond) * ContinuousPhaseDensLbFt3 / (ContinuousPhaseVisc * ConstantLookup.agy(1077))
            End Get

        End Property

        ''' <summary>
        ''' In the code here, this Stokes-type velocity feeds only DropReynoldsNum. The diameter is
        ''' converted from microns with agy(1049) and agy(1508).
        ''' </summary>
        Private ReadOnly Property DropStokesVelocityFtS(ByVal intDesignID As Short, ByVal intDIndex As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Return ConstantLookup.agy(1509) * (EffectiveDropDiaMicron(intDesignID, intDIndex, isSecond) / ConstantLookup.agy(1049) * ConstantLookup.agy(1508)) ^ ConstantLookup.agy(69) * Abs(ContinuousPhaseDensLbFt3 - DispersedPhaseDensLbFt3) / ConstantLookup.agy(1258) / (ContinuousPhaseVisc * ConstantLookup.agy(1077))
            End Get

        End Property

        ''' <summary>
        ''' Penetration through a wire layer: Exp of agy(1511)/Pi times α/(agy(222) − α),
        ''' WireTargetEff and thickness over wire diameter, where α is SolidFraction. A
        ''' SolidFraction equal to agy(222) or a zero wire diameter divides by zero inside the
        ''' exponent.
        ''' </summary>
        Private ReadOnly Property WireMeshPenetration(ByVal intDesignID As Short, ByVal intDIndex As Short, ByVal intStage As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Return Exp(ConstantLookup.agy(1511) / mUConv.Pi * mCoalStage(intDesignID, intStage).SolidFraction / (ConstantLookup.agy(222) - mCoalStage(intDesignID, intStage).SolidFraction) * WireTargetEff(intDesignID, intDIndex, intStage, isSecond) * mCoalStage(intDesignID, intStage).TotalThicknessFt / mCoalStage(intDesignID, intStage).WireDiaFt)

            End Get
        End Property

        ''' <summary>
        ''' Ratio built from WireStokesNum raised to agy(21) and agy(69); the Stokes number is
        ''' recomputed for each of its three uses.
        ''' </summary>
        Private ReadOnly Property WireImpactionEff(ByVal intDesignID As Short, ByVal intDIndex As Short, ByVal intStage As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Return WireStokesNum(intDesignID, intDIndex, intStage, isSecond) ^ ConstantLookup.agy(21) / (WireStokesNum(intDesignID, intDIndex, intStage, isSecond) ^ ConstantLookup.agy(21) + ConstantLookup.agy(607) * WireStokesNum(intDesignID, intDIndex, intStage, isSecond) ^ ConstantLookup.agy(69) + ConstantLookup.agy(1477))
            End Get

        End Property

        ''' <summary>
        ''' Stokes number from the relative density difference, WireReynoldsNum and the drop-to-wire
        ''' diameter ratio raised to agy(69). No Abs is applied, so its sign follows which phase is
        ''' denser.
        ''' </summary>
        Private ReadOnly Property WireStokesNum(ByVal intDesignID As Short, ByVal intDIndex As Short, ByVal intStage As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Return (ContinuousPhaseDensLbFt3 - DispersedPhaseDensLbFt3) / DispersedPhaseDensLbFt3 / ConstantLookup.agy(1258) * WireReynoldsNum(intDesignID, intStage, isSecond) * (DropDiaFt(intDIndex) / mCoalStage(intDesignID, intStage).WireDiaFt) ^ ConstantLookup.agy(69)
            End Get

        End Property

        ''' <summary>
        ''' Wire Reynolds number from average velocity divided by agy(222) minus SolidFraction, with
        ''' dispersed-phase density and continuous-phase viscosity.
        ''' </summary>
        Private ReadOnly Property WireReynoldsNum(ByVal intDesignID As Short, ByVal intStage As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Return mCoalStage(intDesignID, intStage).WireDiaFt * AverageVelocityFtS(intDesignID, isSecond) * DispersedPhaseDensLbFt3 / (ConstantLookup.agy(222) - mCoalStage(intDesignID, intStage).SolidFraction) / (ContinuousPhaseVisc * ConstantLookup.agy(1077))
            End Get

        End Property

        ''' <summary>
        ''' Converts the class diameter from m_DropDiaCalcMicron with agy(1512) and MtoFtCFac. The
        ''' wire, fiber and settling formulas all start from this value.
        ''' </summary>
        Private ReadOnly Property DropDiaFt(ByVal intDIndex As Short) As Double
            Get
                Return m_DropDiaCalcMicron(intDIndex) * ConstantLookup.agy(1512) / mUConv.MtoFtCFac
            End Get
        End Property

        ''' <summary>
        ''' Ratio of settling speed to flow speed. Both are in ft/s, so the result has no units.
        ''' </summary>
        Private ReadOnly Property GravitySettlingParam(ByVal intDesignID As Short, ByVal intDIndex As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Return DropSettlingVelocityFtS(intDIndex) / AverageVelocityFtS(intDesignID, isSecond)
            End Get

        End Property

        ''' <summary>
        ''' Same Stokes-type form as DropStokesVelocityFtS, but it uses DropDiaFt without the
        ''' velocity-dependent enlargement.
        ''' </summary>
        Private ReadOnly Property DropSettlingVelocityFtS(ByVal intDIndex As Short) As Double
            Get
                Return DropDiaFt(intDIndex) ^ ConstantLookup.agy(69) * Abs(ContinuousPhaseDensLbFt3 - DispersedPhaseDensLbFt3) * ConstantLookup.agy(1509) / ConstantLookup.agy(1258) / (ContinuousPhaseVisc * ConstantLookup.agy(1077))
            End Get

        End Property

        ''' <summary>
        ''' Interception term from the drop-to-wire ratio, divided by KuwabaraFactor and by agy(222)
        ''' plus that ratio.
        ''' </summary>
        Private ReadOnly Property WireInterceptionEff(ByVal intDesignID As Short, ByVal intDIndex As Short, ByVal intStage As Short) As Double
            Get
                Return (ConstantLookup.agy(222) - mCoalStage(intDesignID, intStage).SolidFraction) * (DropDiaFt(intDIndex) / mCoalStage(intDesignID, intStage).WireDiaFt) ^ ConstantLookup.agy(69) / KuwabaraFactor(intDesignID, intStage) / (ConstantLookup.agy(222) + DropDiaFt(intDIndex) / mCoalStage(intDesignID, intStage).WireDiaFt)
            End Get

        End Property

        ''' <summary>
        ''' Depends only on SolidFraction. Math.Log returns -Infinity at zero and NaN below zero, so
        ''' a stage with no solid fraction makes the factor non-finite.
        ''' </summary>
        Private ReadOnly Property KuwabaraFactor(ByVal intDesignID As Short, ByVal intStage As Short) As Double
            Get
                Return ConstantLookup.agy(1297) * Log(mCoalStage(intDesignID, intStage).SolidFraction) - ConstantLookup.agy(51) + mCoalStage(intDesignID, intStage).SolidFraction - mCoalStage(intDesignID, intStage).SolidFraction ^ ConstantLookup.agy(69) / ConstantLookup.agy(156)
            End Get

        End Property

        ''' <summary>
        ''' Same exponential form as WireMeshPenetration, with bed thickness and fiber diameter in
        ''' place of total thickness and wire diameter, and FiberTargetEff as the efficiency.
        ''' </summary>
        Private ReadOnly Property FiberBedPenetration(ByVal intDesignID As Short, ByVal intDIndex As Short, ByVal intStage As Short, Optional ByVal isSecond As Boolean = False) As Double
            Get
                Return Exp(ConstantLookup.agy(1511) / mUConv.Pi * mCoalStage(intDesignID, intStage).SolidFraction / (ConstantLookup.agy(222) - mCoalStage(intDesignID, intStage).SolidFraction) * FiberTargetEff(intDesignID, intDIndex, intStage, isSecond) * mCoalStage(intDesignID, intStage).BedThicknessFt / mCoalStage(intDesignID, intStage).FiberDiaFt)
            End Get
        End Property

        ''' <summary>
        ''' Wire interception form applied to fiber diameter, with an extra factor agy(1137).
        ''' </summary>
        Private ReadOnly Property FiberInterceptionEff(ByVal intDesignID As Short, ByVal intDIndex As Short, ByVal intStage As Short) As Double
            Get
                Return ConstantLookup.agy(1137) * (ConstantLookup.agy(222) - mCoalStage(intDesignID, intStage).SolidFraction) * (DropDiaFt(intDIndex) / mCoalStage(intDesignID, intStage).FiberDiaFt) ^ ConstantLookup.agy(69) / KuwabaraFactor(intDesignID, intStage) / (ConstantLookup.agy(222) + DropDiaFt(intDIndex) / mCoalStage(intDesignID, intStage).FiberDiaFt)
            End Get
        End Property

        ''' <summary>
        ''' Sized from the inlet nozzle: agy(69) times the circle area of InletNozzleDiaM.
        ''' </summary>
        Public ReadOnly Property SlotAreaM2(ByVal intDesignID As Short) As Double
            Get
                Return ConstantLookup.agy(69) * mTrayFunc.CircleAreaCalc(InletNozzleDiaM(intDesignID))
            End Get
        End Property

        ''' <summary>
        ''' Alias of DropDiaCalcMicron over the same array.
        ''' </summary>
        Public Property DropDiaMicron(ByVal intDIndex As Short) As Double
            Get
                Return m_DropDiaCalcMicron(intDIndex)
            End Get
            Set(ByVal Value As Double)
                m_DropDiaCalcMicron(intDIndex) = Value
            End Set
        End Property

        ''' <summary>
        ''' Per-class removal from the last EfficiencyCalcPct run, already scaled by agy(560).
        ''' </summary>
        Public ReadOnly Property RemovalEfficiency(ByVal intDIndex As Short) As Double
            Get
                Return m_RemovalEfficiency(intDIndex)
            End Get

        End Property

        ''' <summary>
        ''' Public access to InletVolFrequency by class index; the next EfficiencyCalcPct call
        ''' overwrites these values.
        ''' </summary>
        Public Property InletVolFrequenency(ByVal intDIndex As Short) As Double
            Get
                Return InletVolFrequency(intDIndex)
            End Get
            Set(ByVal Value As Double)
                InletVolFrequency(intDIndex) = Value
            End Set
        End Property

        ''' <summary>
        ''' Public access to OutletVolFrequency, with the same lifetime as InletVolFrequenency.
        ''' </summary>
        Public Property OutletVolFrequenency(ByVal intDIndex As Short) As Double
            Get
                Return OutletVolFrequency(intDIndex)
            End Get
            Set(ByVal Value As Double)
                OutletVolFrequency(intDIndex) = Value
            End Set
        End Property

        ''' <summary>
        ''' Returns at the first stage index from agu(3) to agu(6) whose type equals agu(5);
        ''' isKyFiber does the same for agu(6).
        ''' </summary>
        Public ReadOnly Property isPlatePack(ByVal intDesignID As Short) As Boolean
            Get
                Dim intStageIndex As Short
                For intStageIndex = ConstantLookup.agu(3) To ConstantLookup.agu(6) Step ConstantLookup.agu(3)
                    If mCoalStage(intDesignID, intStageIndex).intStageType = ConstantLookup.agu(5) Then Return CBool(ConstantLookup.agu(3))
                Next
                Return CBool(ConstantLookup.agu(2))
            End Get
        End Property

        Public ReadOnly Property isKyFiber(ByVal intDesignID As Short) As Boolean
            Get
                Dim intStageIndex As Short
                For intStageIndex = ConstantLookup.agu(3) To ConstantLookup.agu(6) Step ConstantLookup.agu(3)
                    If mCoalStage(intDesignID, intStageIndex).intStageType = ConstantLookup.agu(6) Then Return CBool(ConstantLookup.agu(3))
                Next
                Return CBool(ConstantLookup.agu(2))
            End Get
        End Property


        ''' <summary>
        ''' Each of the three conditions becomes 1 or 0 and is compared with agu(2). VB's And does
        ''' not short-circuit, so both light-phase velocities are computed even when the boot or hat
        ''' test already decides the result.
        ''' </summary>
        Public ReadOnly Property isLightNormalDifferent(ByVal intDesignID As Short) As Boolean
            Get
                If If(isBoot(intDesignID), 1, 0) = ConstantLookup.agu(2) And If(isHat(intDesignID), 1, 0) = ConstantLookup.agu(2) And If(LightPhaseNormalVelocityMS(intDesignID, CBool(ConstantLookup.agu(2))) = LightPhaseMaxVelocityMS(intDesignID, CBool(ConstantLookup.agu(2))), 1, 0) = ConstantLookup.agu(2) Then
                    Return CBool(ConstantLookup.agu(3))
                Else
                    Return CBool(ConstantLookup.agu(2))
                End If
            End Get

        End Property

        ''' <summary>
        ''' Same test as isLightNormalDifferent, but comparing the light-phase minimum velocity with
        ''' the maximum.
        ''' </summary>
        Public ReadOnly Property isLightMinDifferent(ByVal intDesignID As Short) As Boolean
            Get
                If If(isBoot(intDesignID), 1, 0) = ConstantLookup.agu(2) And If(isHat(intDesignID), 1, 0) = ConstantLookup.agu(2) And If(LightPhaseMinVelocityMS(intDesignID, CBool(ConstantLookup.agu(2))) = LightPhaseMaxVelocityMS(intDesignID, CBool(ConstantLookup.agu(2))), 1, 0) = ConstantLookup.agu(2) Then
                    Return CBool(ConstantLookup.agu(3))
                Else
                    Return CBool(ConstantLookup.agu(2))
                End If
            End Get

        End Property

        ''' <summary>
        ''' Heavy-phase version; it evaluates both HeavyPhaseNormalVelocityMS and
        ''' HeavyPhaseMaxVelocityMS for the primary section on every read.
        ''' </summary>
        Public ReadOnly Property isHeavyNormalDifferent(ByVal intDesignID As Short) As Boolean
            Get
                If If(isBoot(intDesignID), 1, 0) = ConstantLookup.agu(2) And If(isHat(intDesignID), 1, 0) = ConstantLookup.agu(2) And If(HeavyPhaseNormalVelocityMS(intDesignID, CBool(ConstantLookup.agu(2))) = HeavyPhaseMaxVelocityMS(intDesignID, CBool(ConstantLookup.agu(2))), 1, 0) = ConstantLookup.agu(2) Then
                    Return CBool(ConstantLookup.agu(3))
                Else
                    Return CBool(ConstantLookup.agu(2))
                End If
            End Get

        End Property

        ''' <summary>
        ''' Compares HeavyPhaseMinVelocityMS with the maximum, so it also picks up
        ''' HighInterfaceLevelM's agy(492) override.
        ''' </summary>
        Public ReadOnly Property isHeavyMinDifferent(ByVal intDesignID As Short) As Boolean
            Get
                If If(isBoot(intDesignID), 1, 0) = ConstantLookup.agu(2) And If(isHat(intDesignID), 1, 0) = ConstantLookup.agu(2) And If(HeavyPhaseMinVelocityMS(intDesignID, CBool(ConstantLookup.agu(2))) = HeavyPhaseMaxVelocityMS(intDesignID, CBool(ConstantLookup.agu(2))), 1, 0) = ConstantLookup.agu(2) Then
                    Return CBool(ConstantLookup.agu(3))
                Else
                    Return CBool(ConstantLookup.agu(2))
                End If
            End Get

        End Property

        Public Property isNozzleUnitsInches(ByVal intDesignID As Short) As Boolean
            Get
                Return mDesigns(intDesignID).NozzleUnitsInches
            End Get
            Set(ByVal Value As Boolean)
                mDesigns(intDesignID).NozzleUnitsInches = Value
            End Set
        End Property

        ''' <summary>
        ''' Auto-implemented design count. SaveDesign checks it against agu(45), uses it as the
        ''' CopyDesign index for a new design and as the upper bound of the name search.
        ''' </summary>
        Public Property intTotalDesigns() As Short

        ''' <summary>
        ''' SaveDesign matches designs by this name, so when names repeat only the lowest matching
        ''' index is reachable there.
        ''' </summary>
        Public Property strDesignName(ByVal intDIndex As Short) As String
            Get
                Return mDesigns(intDIndex).DesignName
            End Get
            Set(ByVal value As String)
                mDesigns(intDIndex).DesignName = value
            End Set
        End Property

        Public Property intOldDesignID(ByVal intDIndex As Short) As Short
            Get
                Return mDesigns(intDIndex).OldDesignID
            End Get
            Set(ByVal value As Short)
                mDesigns(intDIndex).OldDesignID = value
            End Set
        End Property

        ''' <summary>
        ''' Takes one of two paths, depending on whether the working slot at agu(2) carries the name
        ''' StringTable.agu(20936). On that path, a count above agu(45) shows a message and stops;
        ''' otherwise CopyDesign runs with the working slot and intTotalDesigns, followed by
        ''' InitCoalDesign and the rename. On the other path, the first design from agu(3) to
        ''' intTotalDesigns named strOldDesignName goes to CopyDesign with the working slot; if none
        ''' matches, nothing happens.
        ''' </summary>
        Public Sub SaveDesign(ByVal strOldDesignName As String, ByVal strNewDesignName As String)
            Dim intLastDesign As Short
            Dim intDIndex As Short
            If mDesigns(ConstantLookup.agu(2)).DesignName = StringTable.agu(20936) Then
                If intTotalDesigns > ConstantLookup.agu(45) Then
                    MsgBox(StringTable.agu(20932), ConstantLookup.agu(2))
                    Exit Sub
                End If
                ' CopyDesign runs before InitCoalDesign and the rename, so it sees the working
                ' slot exactly as it was when SaveDesign was called.
                CopyDesign(ConstantLookup.agu(2), intTotalDesigns)
                InitCoalDesign(strNewDesignName)
                mDesigns(ConstantLookup.agu(2)).DesignName = strNewDesignName
            Else
                intLastDesign = intTotalDesigns
                ' A VB For loop fixes its end value when the loop starts, so a count change inside
                ' CopyDesign does not extend this search.
                For intDIndex = ConstantLookup.agu(3) To intLastDesign Step ConstantLookup.agu(3)
                    If mDesigns(intDIndex).DesignName = strOldDesignName Then
                        CopyDesign(ConstantLookup.agu(2), intDIndex)
                        Exit Sub
                    End If
                Next intDIndex
            End If
        End Sub

        Public Property isSelectionByApplication(ByVal intDIndex As Short) As Boolean
            Get
                Return mDesigns(intDIndex).SelectionByApplication
            End Get
            Set(ByVal value As Boolean)
                mDesigns(intDIndex).SelectionByApplication = value
            End Set
        End Property

        Public Property intApplicationIDx(ByVal intDIndex As Short) As Short
            Get
                Return mDesigns(intDIndex).ApplicationIDx
            End Get
            Set(ByVal Value As Short)
                mDesigns(intDIndex).ApplicationIDx = Value
            End Set
        End Property

        Public Property intServiceIDx(ByVal intDIndex As Short) As Short
            Get
                Return mDesigns(intDIndex).ServiceIDx
            End Get
            Set(ByVal value As Short)
                mDesigns(intDIndex).ServiceIDx = value
            End Set
        End Property

        ''' <summary>
        ''' The setter trims, so a whitespace-only line is stored empty and isDesignNote does not
        ''' count it.
        ''' </summary>
        Public Property DesignNoteLine(ByVal intDIndex As Short, ByVal intIndex As Short) As String
            Get
                Return mDesigns(intDIndex).DesignNotes(intIndex)
            End Get
            Set(ByVal value As String)
                mDesigns(intDIndex).DesignNotes(intIndex) = Trim(value)
            End Set
        End Property

        ''' <summary>
        ''' Scans note lines agu(2) to agu(9) and returns at the first non-empty one. VB string
        ''' comparison treats Nothing as equal to an empty string, so unset lines also count as
        ''' empty.
        ''' </summary>
        Public Function isDesignNote(ByVal intDIndex As Short) As Boolean
            Dim intIndex As Short
            For intIndex = ConstantLookup.agu(2) To ConstantLookup.agu(9) Step ConstantLookup.agu(3)
                If DesignNoteLine(intDIndex, intIndex) <> "" Then Return CBool(ConstantLookup.agu(3))
            Next
            Return CBool(ConstantLookup.agu(2))
        End Function

        ''' <summary>
        ''' Scans stage indices agu(4) to agu(6). The first index whose type equals agu(2) ends the
        ''' count, and the result is that index minus agu(3); if none match, the result is agu(6).
        ''' </summary>
        Public Function intNumOfStages(ByVal intDIndex As Short) As Short
            Dim intStageIndex As Short
            For intStageIndex = ConstantLookup.agu(4) To ConstantLookup.agu(6) Step ConstantLookup.agu(3)
                If mCoalStage(intDIndex, intStageIndex).intStageType = ConstantLookup.agu(2) Then
                    Return intStageIndex - ConstantLookup.agu(3)
                End If
            Next
            Return ConstantLookup.agu(6)
        End Function

    End Class
End Namespace
