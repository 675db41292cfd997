' Exposes feed pipe geometry for each distributor index, and for each split where one applies, in
' display units, inches or the M-suffixed base form, together with Boolean flags marking a value
' as fixed. Display values divide an M-suffixed value by the converter's HeightConversionFactor or
' LengthConversionFactor. Inch values divide by MtoInCFac, and outer-diameter values multiply an
' inch table value by MtoInCFac to get back to the base form. Each flag property reads and writes
' a field of the record held in _pipeRecords at the same index, and the field names differ from
' the property names. LateralDiaM is the only place that chooses between a stored value, a
' schedule lookup and a fallback diameter.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace QualaNex
Partial Public Class FeedPipe


#Region "Trop Pipe"
	'-----------------------------------------------------------------
	'TROP PIPE DIAMETER
	Public Property isTPipeDiaF(ByVal intDIndex As Short) As Boolean
		Get
			' The trop pipe diameter flag is kept in the record's SumpWidthSet field, so anything
			' else that writes that field also changes this flag.
			isTPipeDiaF = _pipeRecords(intDIndex).SumpWidthSet
		End Get
		Set(ByVal Value As Boolean)
			_pipeRecords(intDIndex).SumpWidthSet = Value
		End Set
	End Property

	'Property: TPipeDiaIn
	Public ReadOnly Property TPipeDiaIn(ByVal intDIndex As Short) As Double
		Get
			' Dividing by MtoInCFac turns the base value into inches, and LateralDiaM multiplies
			' by the same factor to go the other way. With a factor of 0.0254, a base value of
			' 0.1016 reads as 4.
			TPipeDiaIn = TPipeDiaM(intDIndex) / _unitConverter.MtoInCFac
		End Get
	End Property

	Public ReadOnly Property TPipeDia(ByVal intDIndex As Short) As Double
		Get
			' Diameters and offsets use HeightConversionFactor for display, while the lateral
			' length and the shell-to-end distance use LengthConversionFactor.
			TPipeDia = TPipeDiaM(intDIndex) / _unitConverter.HeightConversionFactor
		End Get
	End Property

#End Region
#Region "Lateral Pipe"
	'-----------------------------------------------------------------
	'LATERAL DIAMETER
	Public ReadOnly Property LateralDiaIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
		Get
			LateralDiaIn = LateralDiaM(intDIndex, intSplitIndex) / _unitConverter.MtoInCFac
		End Get
	End Property

	Public ReadOnly Property LateralDia(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
		Get
			LateralDia = LateralDiaM(intDIndex, intSplitIndex) / _unitConverter.HeightConversionFactor
		End Get
	End Property

	Public Property LateralDiaM(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
		Get
			' The per-split DropSetFlags entry decides whether the stored DropOffsets value wins.
			' The setter below writes only DropOffsets, so a stored diameter is returned only
			' after isLateralDiaF is also set to True.
			Select Case _pipeRecords(intDIndex).DropSetFlags(intSplitIndex)
				Case False

					' A positive nominal size selects the schedule table's inner diameter in
					' inches, converted to the base unit. Zero or a negative size falls through to
					' the diameter of the parent pipe.
					Select Case LateralNominalDiaIn(intDIndex, intSplitIndex) > 0
						Case True
							LateralDiaM =
								DefaultPipeInnerDiaIn(strLateralSchedule(intDIndex, intSplitIndex),
														LateralNominalDiaIn(intDIndex, intSplitIndex)) * _unitConverter.MtoInCFac
						Case Else
							' The type name is matched exactly. Any string other than the two
							' listed, including an empty one, uses the nozzle diameter.
							Select Case strFeedPipeType(intDIndex)
								Case "Trop Pipe"
									LateralDiaM = TPipeDiaM(intDIndex)
								Case "FeedPipe"
									LateralDiaM = HeaderDiaM(intDIndex)
								Case Else
									LateralDiaM = NozzleDiaM(intDIndex)
							End Select
					End Select
				Case Else
					LateralDiaM = _pipeRecords(intDIndex).DropOffsets(intSplitIndex)
			End Select
		End Get
		Set(ByVal Value As Double)
			_pipeRecords(intDIndex).DropOffsets(intSplitIndex) = Value
		End Set
	End Property

	''' <summary>
	''' The same DropSetFlags entry that LateralDiaM tests.
	''' </summary>
	Public Property isLateralDiaF(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
		Get
			isLateralDiaF = _pipeRecords(intDIndex).DropSetFlags(intSplitIndex)
		End Get
		Set(ByVal Value As Boolean)
			_pipeRecords(intDIndex).DropSetFlags(intSplitIndex) = Value
		End Set
	End Property

#End Region

#Region "Trop Pipe OD"
	'TROP PIPE OUTER DIAMETER
	Public ReadOnly Property TPipeODIn(ByVal intDIndex As Short) As Double
		Get
			' The outer diameter comes from the table entry for the closest nominal size, not from
			' TPipeDiaM, so it does not follow a user-set inner diameter.
			TPipeODIn = PipeODIn(TPipeClosestNominalDiaIn(intDIndex))
		End Get
	End Property

#End Region
#Region "Lateral OD"
	'LATERAL PIPE OUTER DIAMETER
	Public ReadOnly Property LateralPipeOD(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
		Get
			' Multiplying the inch table value by MtoInCFac gives the base value, and dividing by
			' HeightConversionFactor gives display units. For example, 4.5 × 0.0254 = 0.1143
			' before display scaling.
			LateralPipeOD = LateralPipeODIn(intDIndex, intSplitIndex) * _unitConverter.MtoInCFac / _unitConverter.HeightConversionFactor
		End Get
	End Property

#End Region
#Region "Flange OD"
	'FLANGE OUTER DIAMETER
	'LATERAL  FLANGE OD
	Public ReadOnly Property LateralFlangeODIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
		Get
			' The flange outer-diameter lookup takes the distributor index as well as the nominal
			' size, while the thickness lookup below uses only the size.
			LateralFlangeODIn = FlangeODIn(intDIndex, LateralClosestNominalDiaIn(intDIndex, intSplitIndex))
		End Get
	End Property

	Public ReadOnly Property LateralFlangeOD(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
		Get
			LateralFlangeOD = LateralFlangeODIn(intDIndex, intSplitIndex) * _unitConverter.MtoInCFac / _unitConverter.HeightConversionFactor
		End Get
	End Property

	'FLANGE THICKNESS
	'LATERAL FLANGE thickness
	Public ReadOnly Property LateralFlangeThkIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
		Get
			LateralFlangeThkIn = FlangeThkIn(LateralClosestNominalDiaIn(intDIndex, intSplitIndex))
		End Get
	End Property


	Public ReadOnly Property LateralFlangeThk(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
		Get
			' The same inch-to-base-to-display chain as LateralPipeOD.
			LateralFlangeThk = LateralFlangeThkIn(intDIndex, intSplitIndex) * _unitConverter.MtoInCFac / _unitConverter.HeightConversionFactor
		End Get
	End Property
#End Region
#Region "Downtubes Dia"
	'-----------------------------------------------------------------
	'DOWNTUBES DIAMETER
	Public ReadOnly Property DowntubesDiaIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
		Get
			DowntubesDiaIn = DowntubesDiaM(intDIndex, intSplitIndex) / _unitConverter.MtoInCFac
		End Get
	End Property


	Public ReadOnly Property DowntubesDia(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
		Get
			DowntubesDia = DowntubesDiaM(intDIndex, intSplitIndex) / _unitConverter.HeightConversionFactor
		End Get
	End Property


	Public Property isDowntubesDiaF(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
		Get
			' The downtube fixed flag is kept in the record's PeakActive array at the split index.
			isDowntubesDiaF = _pipeRecords(intDIndex).PeakActive(intSplitIndex)
		End Get
		Set(ByVal Value As Boolean)
			_pipeRecords(intDIndex).PeakActive(intSplitIndex) = Value
		End Set
	End Property

	Public ReadOnly Property DowntubeAreaM2(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
		Get
			' The area is computed from the base-unit diameter, so the result is in base units
			' squared whatever display units are active.
			DowntubeAreaM2 = _trayFunctions.CircleAreaCalc(DowntubesDiaM(intDIndex, intSplitIndex))
		End Get
	End Property

	Public ReadOnly Property TotalDowntubesAreaM2(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
		Get
			' One downtube's area is scaled by the hole or slot count for that split. For example,
			' 0.002 × 12 = 0.024, and a count of zero gives zero.
			TotalDowntubesAreaM2 = DowntubeAreaM2(intDIndex, intSplitIndex) * intNumOfHolesOrSlots(intDIndex, intSplitIndex)
		End Get
	End Property
#End Region
#Region "Elbow"
	'-----------------------------------------------------------------
	'DISTANCE OF ELBOW FROM PIPE C/L
	Public ReadOnly Property ElbowDistanceOffCL(ByVal intDIndex As Short) As Double
		Get
			ElbowDistanceOffCL = ElbowDistanceOffCLM(intDIndex) / _unitConverter.HeightConversionFactor
		End Get
	End Property

	Public Property isElbowDistanceOffCLF(ByVal intDIndex As Short) As Boolean
		Get
			' The elbow distance flag shares the record's TroughRadiusSet field.
			isElbowDistanceOffCLF = _pipeRecords(intDIndex).TroughRadiusSet
		End Get
		Set(ByVal Value As Boolean)
			_pipeRecords(intDIndex).TroughRadiusSet = Value
		End Set
	End Property

	'TPIPE TO LATERAL DISTANCE OFF CL
	Public ReadOnly Property TPipeLateralDistanceOffCL(ByVal intDIndex As Short) As Double
		Get
			TPipeLateralDistanceOffCL = TPipeLateralDistanceOffCLM(intDIndex) / _unitConverter.HeightConversionFactor
		End Get
	End Property

	Public Property isTPipeLateralDistanceOffCLF(ByVal intDIndex As Short) As Boolean
		Get
			' The flag for the distance from the trop pipe to the lateral is kept in
			' TroughLengthSet.
			isTPipeLateralDistanceOffCLF = _pipeRecords(intDIndex).TroughLengthSet
		End Get
		Set(ByVal Value As Boolean)
			_pipeRecords(intDIndex).TroughLengthSet = Value
		End Set
	End Property


	'H-TYPE LENGTH CL TO NOZZLE OF PIPE OFF CL
	Public ReadOnly Property HPipeLateralOffsetFromNozzleCL(ByVal intDIndex As Short, _
																ByVal intSIndex As Short) As Double
		Get
			HPipeLateralOffsetFromNozzleCL = HPipeLateralOffsetFromNozzleCLM(intDIndex, intSIndex) / _unitConverter.HeightConversionFactor
		End Get
	End Property

	Public Property isHPipeLateralOffsetFromNozzleCLF(ByVal intDIndex As Short, _
														ByVal intSIndex As Short) As Boolean
		Get
			' This flag is stored per split in HPipeLateralOffsetFixed, unlike the other offset
			' flags, which have one value per distributor index.
			isHPipeLateralOffsetFromNozzleCLF = _pipeRecords(intDIndex).HPipeLateralOffsetFixed(intSIndex)
		End Get
		Set(ByVal Value As Boolean)
			_pipeRecords(intDIndex).HPipeLateralOffsetFixed(intSIndex) = Value
		End Set
	End Property
#End Region
    '-----------------------------------------------------------------

#Region "Lateral Length"
    'LATERAL LENGTH
    Public ReadOnly Property LateralLength(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' The length is scaled with LengthConversionFactor, not the height factor used for
            ' diameters.
            LateralLength = LateralLengthM(intDIndex, intSplitIndex) / _unitConverter.LengthConversionFactor
        End Get
    End Property

    Public Property isLateralLengthF(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            isLateralLengthF = _pipeRecords(intDIndex).LateralLengthFixed(intSplitIndex)
        End Get
        Set(ByVal Value As Boolean)
            _pipeRecords(intDIndex).LateralLengthFixed(intSplitIndex) = Value
        End Set
    End Property
#End Region
#Region "Nozzle To Pipe"
	'DISTANCE FROM NOZZLE CL TO PIPE BOTTOM
	Public ReadOnly Property NozzleCLToPipeBtm(ByVal intDIndex As Short) As Double
		Get
			NozzleCLToPipeBtm = NozzleCLToPipeBtmM(intDIndex) / _unitConverter.HeightConversionFactor
		End Get
	End Property

	Public Property isNozzleCLToPipeBtmF(ByVal intDIndex As Short) As Boolean
		Get
			' The nozzle-to-bottom flag uses the record's TroughBottomSet field.
			isNozzleCLToPipeBtmF = _pipeRecords(intDIndex).TroughBottomSet
		End Get
		Set(ByVal Value As Boolean)
			_pipeRecords(intDIndex).TroughBottomSet = Value
		End Set
	End Property

	'DISTANCE OF FEEDPIPE FROM SHELL TO FEED PIPE END
	Public ReadOnly Property DistShellToPipeEnd(ByVal intDIndex As Short) As Double
		Get
			DistShellToPipeEnd = DistShellToPipeEndM(intDIndex) / _unitConverter.LengthConversionFactor
		End Get
	End Property

	Public Property isDistShellToPipeEndF(ByVal intDIndex As Short) As Boolean
		Get
			' The shell-to-pipe-end flag uses TroughTopSet.
			isDistShellToPipeEndF = _pipeRecords(intDIndex).TroughTopSet
		End Get
		Set(ByVal Value As Boolean)
			_pipeRecords(intDIndex).TroughTopSet = Value
		End Set
	End Property
#End Region


	'Default  wall thickness
	Public ReadOnly Property LateralWallThkDefaultIn(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
		Get
			' The wall thickness is half the difference between the table outer diameter and
			' whatever inner diameter LateralDiaM chose, both in inches. For example, (4.5 −
			' 4.026) / 2 = 0.237.
			LateralWallThkDefaultIn = (LateralPipeODIn(intDIndex, intSplitIndex) - LateralDiaIn(intDIndex, intSplitIndex)) _
										/ 2
		End Get
	End Property
End Class
End Namespace
