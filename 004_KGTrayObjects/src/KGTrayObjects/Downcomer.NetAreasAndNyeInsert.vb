Option Strict Off
Option Explicit On

Imports KGUnitConversion.KGConversions
Imports KGDefinitions.KGConstants
Imports System.Math
Imports System.String
Imports System.Double
Imports KGTrayObjects.KGTrayDefinitions
#Disable Warning BC42105 ' Function '...' doesn't return a value on all code paths
#Disable Warning BC42105 ' Function '...' doesn't return a value on all code paths
#Disable Warning BC42105 ' Function '...' doesn't return a value on all code paths
#Disable Warning BC42105 ' Function '...' doesn't return a value on all code paths
Namespace KGTrayObjects
Partial Public Class Downcomer

	Private mvarManholeDia As Double        							'manholedia
	Private mvarRingWdtM As Double        							'ringwdt
	Private mvarNyeInsertHt As FlaggedValue
	Private mvarNyeInsertWdt As FlaggedValue
	Private mvarDcmEscVeloc As FlaggedValue

	Private mvarisProValveTrays As Boolean       							'isProValveTrays
	Private mvarintSFType As Short       								'SFtype
	Private fm As Boolean
	Private mvarTopNetArea As FlaggedValue
	Private mvarTopGrossArea As FlaggedValue
	Private mvarBtmNetArea As FlaggedValue
	Private gb As Boolean

	Private mvarClampingBarWdtM As Double

	Public Property TopNetAreaM2() As Double 	'topnetarea m2
		Get

			If mvarTopNetArea.IsFixed = False Then
				If fp Or mvarisDiscAndDonutTray Then
					Dim startofFirstInnerChordLocationM As Double
					' Isotriangular: the ring between the tower circle and a circle shrunk by
					' TopWdtM on each side. For example, a 2.0 m tower with 0.1 m width gives a
					' 1.8 m inner circle.
					If abg = TBC_IsotriangularTray Then
						TopNetAreaM2 = da.CircleAreaCalc(mvarTwrDiaM) - da.CircleAreaCalc(mvarTwrDiaM - 2 * TopWdtM)
						' The count check also keeps the chord length division below from dividing
						' by zero.
						If intNumberOfChords > 0 Then
							startofFirstInnerChordLocationM = da.SgmWdtCalc(mvarTwrDiaM - 2 * TopWdtM, TopChordLgtM / intNumberOfChords)
							TopNetAreaM2 += intNumberOfChords * da.SgmAreaCalc(mvarTwrDiaM - 2 * TopWdtM, startofFirstInnerChordLocationM, 0)
						End If
					Else
						Dim doesSupportPipeExist As Boolean
						' Circular layout: support pipe area and chord segments are subtracted,
						' the opposite sign from the isotriangular case.
						TopNetAreaM2 = da.CircleAreaCalc(TopWdtM) - da.CircleAreaCalc(SupportPipeDiaM)
						doesSupportPipeExist = intNumberOfChords > 0
						If doesSupportPipeExist Then
							startofFirstInnerChordLocationM = da.SgmWdtCalc(TopWdtM, TopChordLgtM / intNumberOfChords)
							TopNetAreaM2 -= intNumberOfChords * da.SgmAreaCalc(TopWdtM, startofFirstInnerChordLocationM, 0)
						End If
					End If
				Else
					If isNoBoxx = True Then
						If abg = TBC_IsosceleTray Then
							TopNetAreaM2 = da.SgmAreaCalc(EnvelopeInnerDiaM, TopWdtM - mvarEnvelopeWdtM, WallDistanceM)
						Else
							' The strip between two segment widths. For example, TopEtoWDistM 0.5,
							' mvarEnvelopeWdtM 0.05 and TopWdtM 0.2 give widths 0.65 and 0.45.
							TopNetAreaM2 = da.SgmAreaCalc(EnvelopeInnerDiaM, TopEtoWDistM + TopWdtM - mvarEnvelopeWdtM, WallDistanceM) _
							- da.SgmAreaCalc(EnvelopeInnerDiaM, TopEtoWDistM - mvarEnvelopeWdtM, WallDistanceM)
						End If
					Else
						TopNetAreaM2 = BoxLgtM * TopWdtM
					End If
				End If
			Else
				TopNetAreaM2 = mvarTopNetArea.Value
			End If
		End Get
		Set(value As Double)
			Dim isAboveGrossArea As Boolean
			If value > 0 Then
				mvarTopNetArea.IsFixed = True
				mvarTopNetArea.Value = value
				' A top net area above TopGrossAreaM2 is also written into mvarTopGrossArea.Value, so the stored
				' gross value is never left below it.
				isAboveGrossArea = value > TopGrossAreaM2
				If isAboveGrossArea Then
					mvarTopGrossArea.Value = value
				End If
			Else
				' Zero or negative clears mvarTopNetArea.IsFixed, so the getter goes back to computing the area
				' from geometry.
				mvarTopNetArea.IsFixed = False
			End If
		End Set
	End Property
	Public ReadOnly Property TopNetArea() As Double
		Get
			TopNetArea = TopNetAreaM2 / cz.AreaConversionFactor
		End Get
	End Property
	Public ReadOnly Property TopNetAreaSqFt() As Double
		Get
			TopNetAreaSqFt = TopNetAreaM2 / cz.M2toFt2CFac
		End Get
	End Property
	Public Property BtmNetAreaM2() As Double 	'btmnetarea
		Get
			' Unlike the top area, the fp/mvarisDiscAndDonutTray layouts are only reached when isNoBoxx is True.
			' Otherwise box length times bottom width is used.
			If mvarBtmNetArea.IsFixed Or gb Then
				BtmNetAreaM2 = mvarBtmNetArea.Value
			ElseIf isNoBoxx = True Then
				Dim startofFirstInnerChordLocationM As Double
				If fp Or mvarisDiscAndDonutTray Then
					If abg = TBC_IsotriangularTray Then
						BtmNetAreaM2 = da.CircleAreaCalc(mvarTwrDiaM) - da.CircleAreaCalc(mvarTwrDiaM - 2 * BtmWdtM)
						If intNumberOfChords > 0 Then
							startofFirstInnerChordLocationM = da.SgmWdtCalc(mvarTwrDiaM - 2 * BtmWdtM, BtmChordLgtM / intNumberOfChords)
							BtmNetAreaM2 += intNumberOfChords * da.SgmAreaCalc(mvarTwrDiaM - 2 * BtmWdtM, startofFirstInnerChordLocationM, 0)
						End If
					Else
						Dim doesSupportPipeExist As Boolean
						BtmNetAreaM2 = da.CircleAreaCalc(BtmWdtM) - da.CircleAreaCalc(SupportPipeDiaM)
						doesSupportPipeExist = intNumberOfChords > 0
						If doesSupportPipeExist Then
							startofFirstInnerChordLocationM = da.SgmWdtCalc(BtmWdtM, BtmChordLgtM / intNumberOfChords)
							BtmNetAreaM2 -= intNumberOfChords * da.SgmAreaCalc(BtmWdtM, startofFirstInnerChordLocationM, 0)
						End If
					End If
				Else
					If abg = TBC_IsosceleTray Then
						BtmNetAreaM2 = da.SgmAreaCalc(EnvelopeInnerDiaM, BtmWdtM - mvarEnvelopeWdtM, WallDistanceM)
					Else
						BtmNetAreaM2 = da.SgmAreaCalc(EnvelopeInnerDiaM, BtmEtoWDistM - mvarEnvelopeWdtM + BtmWdtM, WallDistanceM) _
						- da.SgmAreaCalc(EnvelopeInnerDiaM, BtmEtoWDistM - mvarEnvelopeWdtM, WallDistanceM)
					End If
				End If
			Else
				' For example, BoxLgtM 1.5 and BtmWdtM 0.2 give 0.3 m2.
				BtmNetAreaM2 = BoxLgtM * BtmWdtM
			End If
		End Get
		Set(value As Double)
			If value > 0 Then
				mvarBtmNetArea.IsFixed = True
				mvarBtmNetArea.Value = value
			Else
				' Both mvarBtmNetArea.IsFixed and gb must be cleared, or the stored mvarBtmNetArea.Value would still be returned.
				mvarBtmNetArea.IsFixed = False
				gb = False
			End If
		End Set
	End Property
	Public ReadOnly Property BtmNetArea() As Double
		Get
			BtmNetArea = BtmNetAreaM2 / cz.AreaConversionFactor
		End Get
	End Property
	Public ReadOnly Property BtmNetAreaSqFt() As Double
		Get
			BtmNetAreaSqFt = BtmNetAreaM2 / cz.M2toFt2CFac
		End Get
	End Property
	Public WriteOnly Property TwrDiaM() As Double
		Set(value As Double)
			mvarTwrDiaM = value
			' The other pieces read the tower diameter as dColumnDiaM and mTopWdtM, and its
			' radius (the crest distance of the round chords) as mvartopCrDistM.
			dColumnDiaM = value
			mTopWdtM = value
			mvartopCrDistM = value / 2
		End Set
	End Property
	Public WriteOnly Property RingWdtM() As Double
		Set(value As Double)
			mvarRingWdtM = value
		End Set
	End Property
	Public WriteOnly Property EnvelopeWdtM() As Double
		Set(value As Double)
			mvarEnvelopeWdtM = value
		End Set
	End Property
	Public WriteOnly Property ManholeDia() As Double
		Set(value As Double)
			mvarManholeDia = value
		End Set
	End Property
	Public WriteOnly Property isNyeTrays() As Boolean
		Set(value As Boolean)
			mvarisNyeTrays = value
		End Set
	End Property
	Public Property NyeInsertHtM() As Double
		Get
			NyeInsertHtM = mvarNyeInsertHt.Value
		End Get
		Set(ByVal Value As Double)
			mvarNyeInsertHt.SetUserValue(Value)
		End Set
	End Property
	Public Property NyeInsertHtIn() As Double
		Get
			NyeInsertHtIn = NyeInsertHtM / cz.MtoInCFac
		End Get
		Set(value As Double)
			' Once mvarNyeInsertHt.IsFixed is set, inch input is ignored.
			If mvarNyeInsertHt.IsFixed = True Then Exit Property
			mvarNyeInsertHt.Value = value * cz.MtoInCFac
		End Set
	End Property
	Public ReadOnly Property NyeInsertHt() As Double
		Get
			NyeInsertHt = NyeInsertHtM / cz.HeightConversionFactor
		End Get
	End Property
	Public ReadOnly Property isNyeInsertHtF() As Boolean
		Get
			isNyeInsertHtF = mvarNyeInsertHt.IsFixed
		End Get
	End Property
	Public ReadOnly Property NyeInsertWdtIn() As Double
		Get
			NyeInsertWdtIn = NyeInsertWdtM / cz.MtoInCFac
		End Get
	End Property
	Public ReadOnly Property NyeInsertWdt() As Double
		Get
			NyeInsertWdt = NyeInsertWdtM / cz.LengthConversionFactor
		End Get
	End Property
	Public ReadOnly Property isNyeInsertWdtF() As Boolean
		Get
			isNyeInsertWdtF = mvarNyeInsertWdt.IsFixed
		End Get
	End Property
	Public ReadOnly Property DcmEscVelocFpS() As Double
		Get
			DcmEscVelocFpS = mvarDcmEscVeloc.Value / cz.MtoFtCFac
		End Get
	End Property
	Public Property DcmEscVelocMS() As Double
		Get
			DcmEscVelocMS = mvarDcmEscVeloc.Value
		End Get
		Set(ByVal Value As Double)
			mvarDcmEscVeloc.SetUserValue(Value)
		End Set
	End Property
	Public ReadOnly Property DcmEscVeloc() As Double
		Get
			DcmEscVeloc = DcmEscVelocMS / cz.VelocityConversionFactor
		End Get
	End Property
	Public WriteOnly Property SetDcmEscVeloc() As Double
		Set(value As Double)
			' The stored velocity is only overwritten while mvarDcmEscVeloc.IsFixed is False.
			If mvarDcmEscVeloc.IsFixed = False Then
				mvarDcmEscVeloc.Value = value
			End If
			' With ej.IsFixed True, mvarDcmEscVeloc.IsFixed stays False, so later writes keep replacing the value.
			If ej.IsFixed = True Then
				Exit Property
			End If
			mvarDcmEscVeloc.IsFixed = True
		End Set
	End Property
	Public Property isDcmEscVelocF() As Boolean
		Get
			isDcmEscVelocF = mvarDcmEscVeloc.IsFixed
		End Get
		Set(value As Boolean)
			mvarDcmEscVeloc.IsFixed = value

		End Set
	End Property
	Public WriteOnly Property isSFrTrays() As Boolean
		Set(value As Boolean)
			mvarisSFrTrays = value
		End Set
	End Property
	Public WriteOnly Property isProValveTrays() As Boolean
		Set(value As Boolean)
			mvarisProValveTrays = value
		End Set
	End Property
	Public Property intSFType() As Short
		Get
			' NoSeal unless mvarisSFrTrays is set. ChainLinksSealType when fm is False, otherwise mvarintSFType.
			If mvarisSFrTrays = False Then
				intSFType = NoSeal
			Else
				If fm = False Then
					intSFType = ChainLinksSealType
				Else
					intSFType = mvarintSFType
				End If
			End If
		End Get
		Set(ByVal Value As Short)
			SetintSFType = value
		End Set
	End Property
	Public Property ClampingBarWdtM() As Double
		Get
			ClampingBarWdtM = mvarClampingBarWdtM
		End Get
		Set(value As Double)
			mvarClampingBarWdtM = value
		End Set
	End Property
	Public ReadOnly Property StraightLgt() As Double
		Get
			StraightLgt = StraightLgtM / cz.HeightConversionFactor
		End Get
	End Property
End Class
End Namespace
