Option Strict Off
Option Explicit On
Namespace QualaNex
Partial Public Class FeedPipe

#Region "Flow Properties"

    'Actual % of flow to pipe section A. Used to back calculate the percentage of the flow
    Public Property ActualPctFlowToSectionAMin(ByVal intDIndex As Short) As Double
        Get
            ' The minimum actual flow share is kept in PeakWidth, and the maximum in PeakDepth.
            ' Any other write to those fields changes these properties.
            ActualPctFlowToSectionAMin = _pipeRecords(intDIndex).PeakWidth
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).PeakWidth = Value
        End Set
    End Property

    'Actual % of flow to pipe section A. Used to back calculate the percentage of the flow
    Public Property ActualPctFlowToSectionAMax(ByVal intDIndex As Short) As Double
        Get
            ActualPctFlowToSectionAMax = _pipeRecords(intDIndex).PeakDepth
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).PeakDepth = Value
        End Set
    End Property

#End Region

#Region "Hole info"

    'Pipe inside diameter in meters. Used to calc restriction DP for whole pipe numbers
    Public ReadOnly Property PipeIDAtRestriction(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            'Return Diameter at the restriction if a split lateral is being designed, else return OD of column
            '   Use if statement so that if a whole column is being designed, the average pipe ID is not returned
            PipeIDAtRestriction = PipeIDAtRestrictionM(intDIndex, intSplitIndex) / _unitConverter.HeightConversionFactor
        End Get
    End Property


    'Pipe inside diameter in in. Used to calc restriction DP for whole pipe numbers
    Public ReadOnly Property PipeIDAtRestrictionIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            'Return Diameter at the restriction if a split lateral is being designed, else return OD of column
            '   Use if statement so that if a whole column is being designed, the average pipe ID is not returned
            PipeIDAtRestrictionIn = PipeIDAtRestrictionM(intDIndex, intSplitIndex) / _unitConverter.MtoInCFac
        End Get
    End Property


    'Pipe wall thickness of the feed pipe, in Meters
    Public ReadOnly Property PipeWallThk(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' Wall thickness in both units derives from PipeWallThkM, with no stored copy here.
            PipeWallThk = PipeWallThkM(intDIndex, intSplitIndex) / _unitConverter.HeightConversionFactor
        End Get
    End Property

    'Pipe wall thickness of the feed pipe, in inches
    Public ReadOnly Property PipeWallThkIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            PipeWallThkIn = PipeWallThkM(intDIndex, intSplitIndex) / _unitConverter.MtoInCFac
        End Get
    End Property

    'Pipe wall thickness flag
    Public Property isPipeWallthkF(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            ' The wall thickness flag is kept in SegmentActive for this split.
            isPipeWallthkF = _pipeRecords(intDIndex).SegmentActive(intSplitIndex)
        End Get
        Set(ByVal Value As Boolean)
            _pipeRecords(intDIndex).SegmentActive(intSplitIndex) = Value
        End Set
    End Property


    'Orifice thickness, in inches
    Public ReadOnly Property OrificeThk(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' Unlike the other lengths, orifice thickness uses SmallDimConversionFactor.
            OrificeThk = OrificeThkM(intDIndex, intSplitIndex) / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    'orifice thickness flag
    Public Property isOrificeThkF(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            ' The orifice thickness flag is kept in SegmentVisible for this split.
            isOrificeThkF = _pipeRecords(intDIndex).SegmentVisible(intSplitIndex)
        End Get
        Set(ByVal Value As Boolean)
            _pipeRecords(intDIndex).SegmentVisible(intSplitIndex) = Value
        End Set
    End Property

#End Region

#Region "Pressures"


    'DP afterwards in mm Hg
    Public Property DPAfterMmHg(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' The mm Hg value in SegmentLengths is the only stored pressure. DPAfter and
            ' DPAfterPsia are derived from it on each read.
            DPAfterMmHg = _pipeRecords(intDIndex).SegmentLengths(intSplitIndex)
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).SegmentLengths(intSplitIndex) = Value
        End Set
    End Property

    'DP afterwards, in inches of H2O
    Public ReadOnly Property DPAfter(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            DPAfter = DPAfterMmHg(intDIndex, intSplitIndex) / _unitConverter.IntPDropConversionFactor
        End Get
    End Property

    'DP afterwards, in psia
    Public ReadOnly Property DPAfterPsia(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            DPAfterPsia = DPAfterMmHg(intDIndex, intSplitIndex) / _unitConverter.mmHgtoPsiaCFac
        End Get
    End Property


    'Flag indicating whether or not a fitting is being used downstream of the restriction
    ' Used to calculate DP across restriction
    Public ReadOnly Property isFittingDownstream(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            isFittingDownstream = _pipeRecords(intDIndex).SegmentFlags(intSplitIndex)
        End Get
    End Property

    ''' <summary>
    ''' This writes the same SegmentFlags entry that isFittingDownstream reads. The read and write
    ''' sides have separate names.
    ''' </summary>
    Public WriteOnly Property isFittingDownstreamSet(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Set(ByVal Value As Boolean)
            _pipeRecords(intDIndex).SegmentFlags(intSplitIndex) = Value
        End Set
    End Property


#End Region

#Region "Orifice Calculations"


    'Hydraulic diameter of the Orifice in Inches
    Public ReadOnly Property OrificeHydrDiaIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' Hydraulic diameter is 4A/P, which works out to 2*D*L/(D+L). For D = L = 1 in, the
            ' area is 0.785 and the periphery is 3.1416, giving 1 in. When the wrap length is
            ' zero, this property returns 0 and does not divide.
            If HoleWrapLengthIn(intDIndex, intSplitIndex) > 0 Then
                'Restrictionis a hole orifice
                OrificeHydrDiaIn = 4 * HoleWrapAreaIn2(intDIndex, intSplitIndex) / HoleWrapPeripheryIn(intDIndex, intSplitIndex)
            Else
                'Restriction is an orifice, not a round hole
                OrificeHydrDiaIn = 0
            End If
        End Get
    End Property


    'Hole periphery in inches
    Public ReadOnly Property HoleWrapPeripheryIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' The periphery takes pi times the mean of the two axes. This is the simple ellipse
            ' approximation, and it pairs with the elliptical area below.
            HoleWrapPeripheryIn = _unitConverter.Pi * (HoleDiaIn(intDIndex, intSplitIndex) + HoleWrapLengthIn(intDIndex, intSplitIndex)) / 2
        End Get
    End Property


    'Hole area in square inches
    Public ReadOnly Property HoleWrapAreaIn2(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            HoleWrapAreaIn2 = HoleDiaIn(intDIndex, intSplitIndex) * HoleWrapLengthIn(intDIndex, intSplitIndex) * _unitConverter.Pi / 4
        End Get
    End Property


    'Length of the hole wrapped around the pipe wall, in inches
    Private ReadOnly Property HoleWrapLengthIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' Wrap length is the arc that a chord of HoleDiaIn cuts on a circle of diameter ID,
            ' that is ID*asin(D/ID). For ID 4 and D 2 that gives 4*0.5236 = 2.094 in. Math.Asin
            ' returns NaN when D exceeds ID, and the NaN then carries into area, periphery and
            ' hydraulic diameter. An ID of zero or less gives 0 here, which avoids dividing by
            ' zero.
            If PipeIDAtRestrictionIn(intDIndex, intSplitIndex) > 0 Then
                'The restriction is a hole in the column
                HoleWrapLengthIn = PipeIDAtRestrictionIn(intDIndex, intSplitIndex) * (Math.Asin(HoleDiaIn(intDIndex, intSplitIndex) / PipeIDAtRestrictionIn(intDIndex, intSplitIndex)))
            Else
                'Restriction is not a hole in the column, is it an orifice.
                HoleWrapLengthIn = 0
            End If
        End Get
    End Property


#End Region

#Region "Density"
    'The gas density in the pipe that is inputted at the spreadsheet. For tower spreadsheets
    ' In kg/m3
    Public Property VapDensInTowerKgM3(ByVal intDIndex As Short) As Double
        Get
            ' Density is stored in kg/m3 in PipeTwist. VapDensInTower divides that same field by
            ' VapDensityConversionFactor.
            VapDensInTowerKgM3 = _pipeRecords(intDIndex).PipeTwist
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).PipeTwist = Value
        End Set
    End Property

    'The gas density in the pipe that is inputted at the spreadsheet. For tower spreadsheets
    ' Input in IP Units
    Public ReadOnly Property VapDensInTower(ByVal intDIndex As Short) As Double
        Get
            VapDensInTower = _pipeRecords(intDIndex).PipeTwist / _unitConverter.VapDensityConversionFactor
        End Get
    End Property


#End Region

#Region "Discharge Coefficient"

    'Restriction nose mis-alignment and Imperfection Coefficient, C.  (Dimensionless)
    Public Property DischargedCoefficient(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' The coefficient is kept in RollAngles and written through DischargedCoefficientCalc.
            DischargedCoefficient = _pipeRecords(intDIndex).RollAngles(intSplitIndex)
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).RollAngles(intSplitIndex) = Value
        End Set
    End Property


    'Restriction nose mis-alignment and Imperfection Coefficient, C.  (Dimensionless)
    Public WriteOnly Property DischargedCoefficientCalc(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Set(ByVal Value As Double)
            ' Unlike OrificeDiaIn, this writes without checking isDischargedCoefficientF.
            _pipeRecords(intDIndex).RollAngles(intSplitIndex) = Value
        End Set
    End Property

    'Flag indicating whether or not the discharged coef is fixed
    Public Property isDischargedCoefficientF(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            ' The fixed flag for the discharge coefficient is kept in TiltFlags.
            isDischargedCoefficientF = _pipeRecords(intDIndex).TiltFlags(intSplitIndex)
        End Get
        Set(ByVal Value As Boolean)
            _pipeRecords(intDIndex).TiltFlags(intSplitIndex) = Value
        End Set
    End Property

#End Region

#Region "Restriction DP"


    'DP Equivalent across restriction of internals
    Public Property RestrictionDPPsia(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' Nominal, minimum and maximum restriction DP use SkewOffsets, SkewRadii and
            ' LiftOffsets. They are independent, and nothing here keeps the minimum at or below
            ' the maximum.
            RestrictionDPPsia = _pipeRecords(intDIndex).SkewOffsets(intSplitIndex)
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).SkewOffsets(intSplitIndex) = Value
        End Set
    End Property


    'DP Equivalent across restriction of internals. Max and Min DPs
    Public Property RestrictionDPPsiaMin(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            RestrictionDPPsiaMin = _pipeRecords(intDIndex).SkewRadii(intSplitIndex)
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).SkewRadii(intSplitIndex) = Value
        End Set
    End Property

    'DP Equivalent across restriction of internals. Max and Min DPs
    Public Property RestrictionDPPsiaMax(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            RestrictionDPPsiaMax = _pipeRecords(intDIndex).LiftOffsets(intSplitIndex)
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).LiftOffsets(intSplitIndex) = Value
        End Set
    End Property


#End Region

#Region "Orifice Dia"

    'Orifice Diameter in m
    Public ReadOnly Property OrificeDia(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            OrificeDia = OrificeDiaM(intDIndex, intSplitIndex) / _unitConverter.HeightConversionFactor
        End Get
    End Property


    'Orifice Diameter for the split lateral in IN
    Public Property OrificeDiaIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            OrificeDiaIn = OrificeDiaM(intDIndex, intSplitIndex) / _unitConverter.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            ' The write is silently dropped while the diameter is flagged as fixed. It is stored
            ' as Value * MtoInCFac, so the getter above, which divides by MtoInCFac, returns the
            ' same number.
            If isOrificeDiaF(intDIndex, intSplitIndex) = False Then
                _pipeRecords(intDIndex).TiltAngles(intSplitIndex) = Value * _unitConverter.MtoInCFac
            End If
        End Set
    End Property

    'Orifice Diameter for the split lateral in m
    Public Property OrificeDiaM(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' Zero or negative stored values are not copied, so the result stays at the Double
            ' default of 0. Callers see 0 for "not set".
            If _pipeRecords(intDIndex).TiltAngles(intSplitIndex) > 0 Then
                OrificeDiaM = _pipeRecords(intDIndex).TiltAngles(intSplitIndex)
            End If
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).TiltAngles(intSplitIndex) = Value
        End Set
    End Property


    'Flag indicating wether or not fixed value is inputted in diameter. If zero it is NOT fixed
    Public Property isOrificeDiaF(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            ' TwistFlags is True when the diameter is fixed, and it blocks the OrificeDiaIn
            ' setter.
            isOrificeDiaF = _pipeRecords(intDIndex).TwistFlags(intSplitIndex)
        End Get
        Set(ByVal Value As Boolean)
            _pipeRecords(intDIndex).TwistFlags(intSplitIndex) = Value
        End Set
    End Property

#End Region

#Region "Purchased Fittings"

    'Orifice velocity in FootPerSecond
    Public ReadOnly Property OrificeVelocityFtS(ByVal FlowToSectionGpm As Double, ByVal OrificeDiaIn As Double) As Double
        Get
            'If a whole pipe is being designed, use the orifice diameter, which is 
            '   equal to the diameter of the whole column
            OrificeVelocityFtS = FlowToSectionGpm / 1911.55 / 2.23693629 / _
                (_unitConverter.Pi / 4 * (OrificeDiaIn / 39.37) ^ 2)
        End Get
    End Property


    'flad indicating whether or not purchased fittinfs are being used
    Public ReadOnly Property isPurchasedFittings(ByVal intDIndex As Short) As Boolean
        Get
            ' WallSpacingSet holds the purchased-fittings flag, and isElbowRadiusShort depends on
            ' it.
            isPurchasedFittings = _pipeRecords(intDIndex).WallSpacingSet
        End Get
    End Property

    Public WriteOnly Property isPurchasedFittingsSet(ByVal intDIndex As Short) As Boolean
        Set(ByVal Value As Boolean)
            _pipeRecords(intDIndex).WallSpacingSet = Value
        End Set
    End Property


    'Purchased fitting data. Long or short radius
    Public ReadOnly Property isElbowRadiusShort(ByVal intDIndex As Short) As Boolean
        Get
            ' The stored short-radius value is masked, not cleared, when purchased fittings are
            ' off. It returns unchanged if they are switched back on.
            If isPurchasedFittings(intDIndex) = True Then
                isElbowRadiusShort = _pipeRecords(intDIndex).WallEnabled
            Else
                isElbowRadiusShort = False
            End If
        End Get
    End Property

    ''' <summary>
    ''' This writes regardless of isPurchasedFittings. The value can be set before the fittings flag
    ''' is turned on.
    ''' </summary>
    Public WriteOnly Property isElbowRadiusShortSet(ByVal intDIndex As Short) As Boolean
        Set(ByVal Value As Boolean)
            _pipeRecords(intDIndex).WallEnabled = Value
        End Set
    End Property


    'Purchased fitting data. Used to correct velocity
    Public ReadOnly Property isElbowOffCenter(ByVal intDIndex As Short) As Boolean
        Get
            ' The off-centre elbow, straight pipe, inside-CL, lateral-off-CL and T-pipe flags read
            ' stored values directly. Unlike the elbow radius, they ignore isPurchasedFittings.
            isElbowOffCenter = _pipeRecords(intDIndex).WallVisible
        End Get
    End Property

    Public WriteOnly Property isElbowOffCenterSet(ByVal intDIndex As Short) As Boolean
        Set(ByVal Value As Boolean)
            _pipeRecords(intDIndex).WallVisible = Value
        End Set
    End Property


    'Purchased fitting data. Used to correct velocity
    Public ReadOnly Property isStraightPipeOffCenter(ByVal intDIndex As Short) As Boolean
        Get
            isStraightPipeOffCenter = _pipeRecords(intDIndex).WallChecked
        End Get
    End Property

    Public WriteOnly Property isStraightPipeOffCenterSet(ByVal intDIndex As Short) As Boolean
        Set(ByVal Value As Boolean)
            _pipeRecords(intDIndex).WallChecked = Value
        End Set
    End Property

    Public ReadOnly Property isElbowInsideCL(ByVal intDIndex As Short) As Boolean
        Get
            isElbowInsideCL = _pipeRecords(intDIndex).WallLocked
        End Get
    End Property

    Public WriteOnly Property isElbowInsideCLSet(ByVal intDIndex As Short) As Boolean
        Set(ByVal Value As Boolean)
            _pipeRecords(intDIndex).WallLocked = Value
        End Set
    End Property

    'Flag to indicate that measurements are taken off CL
    Public ReadOnly Property isLateralOffCL(ByVal intDIndex As Short) As Boolean
        Get
            isLateralOffCL = _pipeRecords(intDIndex).WallPrimed
        End Get
    End Property

    Public WriteOnly Property isLateralOffCLSet(ByVal intDIndex As Short) As Boolean
        Set(ByVal Value As Boolean)
            _pipeRecords(intDIndex).WallPrimed = Value
        End Set
    End Property

    Public ReadOnly Property isTPipeOffPositionNear(ByVal intDIndex As Short) As Boolean
        Get
            isTPipeOffPositionNear = _pipeRecords(intDIndex).WallSealed
        End Get
    End Property

    Public WriteOnly Property isTPipeOffPositionNearSet(ByVal intDIndex As Short) As Boolean
        Set(ByVal Value As Boolean)
            _pipeRecords(intDIndex).WallSealed = Value
        End Set
    End Property

#End Region


#Region "Trough detail"


    'Flag to indicate that when priting a detail for the trough,if the constuctoin
    ' notes are to be printed or if customer notes are to be printed
    Public Property isTroughConstructionNotes(ByVal intDIndex As Short) As Boolean
        Get
            'True if construction notes, False if customer notes
            isTroughConstructionNotes = _pipeRecords(intDIndex).WallCapped
        End Get
        Set(ByVal Value As Boolean)
            _pipeRecords(intDIndex).WallCapped = Value
        End Set
    End Property

    'Flag to indicate thatthe trough is by others, default is NO
    Public Property isTroughHWByOthers(ByVal intDIndex As Short) As Boolean
        Get
            isTroughHWByOthers = _pipeRecords(intDIndex).WallLinked
        End Get
        Set(ByVal Value As Boolean)
            _pipeRecords(intDIndex).WallLinked = Value
        End Set
    End Property

#End Region

#Region "Down comer data"


    'Indicates if there are down tubes above restriction
    ''' <summary>
    ''' The setter acts only on a change. VB compares left to right, so the test reads (stored =
    ''' value) &lt;&gt; True. Assigning the current value writes nothing and raises no event.
    ''' </summary>
    Public Property isDowntubesThere(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            Dim isOneRestriction As Boolean

            'Are you designing a non whole pipe?
            If isSlots(intDIndex) = True And intNumOfHolesOrSlots(intDIndex, intSplitIndex) > 2 Then
                isDowntubesThere = _pipeRecords(intDIndex).LiftFlags(intSplitIndex)
                ' This only applies to split index 2 when its own flag is set. The answer is then
                ' replaced by requiring both LiftFlags(3) and LiftFlags(4).
                isOneRestriction = _pipeRecords(intDIndex).LiftFlags(intSplitIndex) = True And intSplitIndex = 2
                If isOneRestriction Then
                    ' LiftFlags must hold at least indices 3 and 4, or this line throws
                    ' IndexOutOfRangeException.
                    isDowntubesThere = _pipeRecords(intDIndex).LiftFlags(3) And _pipeRecords(intDIndex).LiftFlags(4)
                End If
            Else
                isDowntubesThere = True
            End If
        End Get
        Set(ByVal value As Boolean)
            'Downcomers
            If _pipeRecords(intDIndex).LiftFlags(intSplitIndex) = value <> True Then
                If value Then
                    ' Switching a downtube on resets its nominal size to nps36 before the flag is
                    ' stored. Switching it off keeps the last size.
                    DowntubesNominalDiaInSet(intDIndex, intSplitIndex) = KGDefinitions47.D4.NominalPipeSizes.nps36
                End If
                isDowntubesSet(intDIndex, intSplitIndex) = value
                ' This is raised after both assignments, so listeners see the new size and flag
                ' together.
                RaiseEvent UpdateValues()
            End If
        End Set
    End Property


#End Region

End Class
End Namespace
