' Holds a tray downcomer's geometry: widths, kick-back, wall distances, area flags and top and
' bottom chord lengths. Values are stored in meters, mostly in FlaggedValue objects, and are shown
' in feet, inches or the current unit by dividing by factors from m_Convert. Inch and feet setters
' multiply back to meters, and they only write when the target value is not Fixed. Chord lengths
' are derived from intType, the single- and multi-chord options, the chord count and the tower
' diameter, through the helpers on clsTray. Both m_Convert and clsTray must be assigned before any
' property that uses them is read, or the read throws a NullReferenceException.
Option Strict Off
Option Explicit On

Imports AlleRio
Imports VelteRio

Namespace KGTrayObjects
Partial Public Class Downcomer

    ''' <summary>
    ''' Source of every unit factor used here; each ...Ft, ...In or current-unit getter divides a
    ''' meter value by one of its factors.
    ''' </summary>
    Private m_Convert As UConv

	''' <summary>
	''' Geometry helper that supplies the segment, chord and width-to-points calculations used by
	''' the width and chord properties.
	''' </summary>
	Private clsTray As TrayFunc

	Private mvarWallBuildInType As Boolean 'local copy
    Private mvarintType As Short 'local copy
    Private mvartopCrDistM As Double 'local copy
    Private mvarChordDistToDCCenterM As Double 'local copy
    Private mvarBtmCrDistM As Double 'local copy
    Private mvarBtmEtoWDistM As Double 'local copy
    Private mvarBtmThickIn As Double 'local copy

    Private TopClampingBarUpDCLgtM As Double
    Private mvarTopEtoWDistM As Double
    Private mvarGussetNF As FlaggedValue 'local copy
    Private mvarGussetBendF As FlaggedValue 'local copy
    Private mvarClampingBarLgtF As FlaggedValue
    Private clsDCLgt As FlaggedValue
    Private clsGussetLgt As FlaggedValue
    Private clsGussetBendLgt As FlaggedValue
    Private clsBendToWall As FlaggedValue
    Private ClosedUpDCLgtOptF As Boolean
    Private mvarCtrBending As Boolean 'local copy
    Private clsBtmThick As FlaggedValue
    Private CA_OpeningWdtF As FlaggedValue
    Private CA_ClearUpStubLgtF As FlaggedValue
    Private clsWeirLgt As FlaggedValue
	Private clsMinDCClearance As FlaggedValue
	Private clsUpDCClearance As FlaggedValue
	Private clsMinCollapseClear As FlaggedValue
	Private clsDownCGGuessF As FlaggedValue
	Private clsNeckAreaGuessF As FlaggedValue
	Private clsUpDCExitLoss As FlaggedValue
	Private mvarlipclearanceM As Double 'local copy
	Private mvarHoleBlkgPerP As Double
	Private clsUpDCVelocityF As FlaggedValue
	Private mvarlipclearanceF As Boolean 'local copy
	Private mvarMinDCClear_fixed As Boolean 'local copy
    Private msTempTopCrDist As Double
    Private mvarDescription As String
	Private mvarLossCoefF As FlaggedValue
	Private mvarLossFactorF As FlaggedValue
	Private clsOutletWier As FlaggedValue
	Private mvarisGussetSegmentF As FlaggedValue
	Private mvarMinCollapsClear_fixedF As Boolean 'local copy
    Private msTempTopWdth As Double
	Private mvarfVaneLowF As FlaggedValue
	Private mvareSideThickF As FlaggedValue
	Private clsIEDCLoss As FlaggedValue
	Private mvarCoolGas As Boolean 'local copy
	Private mvarfAreRecessedF As Boolean
    Private m_fIsRateBaseActive As Boolean
    Private m_fComputeRBRateValueF As Boolean
    Private mvarBtmEtoSpacer_F As Boolean
	Private mvarIEDCLossF As FlaggedValue
    Private mvarFlag01 As Boolean
    Private mvarFlag02 As Boolean
    Private CAUpDCLgtOptF As Double
	Private mvarIEUDClearanceF As FlaggedValue
    Private clsClampingBar As FlaggedValue
    Private mvarWallDistance As Double 'local copy
    Private mvarValue01 As Double
    Private mvarFlag03 As Boolean
    Private clsDC_Area_Thick As FlaggedValue
    Private clsGussetA As FlaggedValue
    Private clsGussetB As FlaggedValue
    Private mvarCount01 As Short
    Private mvarCount02 As Short
    Private mvarCount03 As Short
    Private mvarFlag04 As Boolean
    Private mvarCount04 As Short
    Private mvarCount05 As Short
    Private mvarFlag05 As Boolean
    Private mvarFlag06 As Boolean
    Private mvarFlag07 As Boolean
    Private mvarFlag08 As Boolean
    Private mvarFlag09 As Boolean
    Private mvarFlag10 As Boolean
    Private mvarFlag11 As Boolean
    Private fisMultiChordDCOptF As Boolean
    Private fisSingleChordDCOptF As Boolean
    Private mvarFlag12 As Boolean
    Private mvarFlag13 As Boolean
    Private mvarFlag14 As Boolean
    Private mvarValue02 As Double
    Private mvarValue03 As Double
    Private mvarValue04 As Double
    Private clsTopNetAreaBase As FlaggedValue
    Private clsNetArea As FlaggedValue
    Private clsGrossArea As FlaggedValue
    Private mvarFlag15 As Boolean
    Private clsDCArea As FlaggedValue
    Private mvarFlag16 As Boolean
    Private clsAreaA As FlaggedValue
    Private mvarValue05 As Double
    Private clsAreaB As FlaggedValue
    Private clsAreaC As FlaggedValue
    Private clsAreaD As FlaggedValue
    Private mvarValue06 As Double
    Private mvarValue07 As Double
    Private mvarValue08 As Double
    Private mvarValue09 As Double
    Private clsAreaE As FlaggedValue
    Private mvarFlag17 As Boolean
    Private mvarValue10 As Double
    Private mvarFlag18 As Boolean
    Private mvarValue11 As Double
    Private mvarFlag19 As Boolean

	Public Event TrayGeomUpdate As TrayGeomUpdateEventHandler
	Public Event WeirHtUpdate As WeirHtUpdateEventHandler
	Public Event ClearanceUpdate As ClearanceUpdateEventHandler
	Public Event VelocityUDUpdate As VelocityUDUpdateEventHandler
    Public Event InlWeirHtUpdate As InlWeirHtUpdateEventHandler
    Public Event RadiusUpdate As RadiusUpdateEventHandler
    Public Event WeirLgtUpdate As WeirLgtUpdateEventHandler
    Public Event DCLgtUpdate As DCLgtUpdateEventHandler
    Public Event EscAreaUpdate As EscAreaUpdateEventHandler
    Public Event SFTypeUpdate As SFTypeUpdateEventHandler

    ''' <summary>
    ''' Selects the geometry branch: 1 takes the crest-distance form, 2 and 3 take the edge-to-wall
    ''' segment form, and any other value falls to the default segment form.
    ''' </summary>
    Property intType() As Short
        Get
            Return mvarintType
        End Get
        Set(ByVal Value As Short)
            mvarintType = Value
        End Set
    End Property
	
	'--------------------------------------------------------------------------------
	' WIDTHS              Widths are in meters
	'--------------------------------------------------------------------------------
	

#Region " Top Width of Downcomer"

'--------------------------------------------------------------------------------
' Top width of downcomer
'--------------------------------------------------------------------------------
	
	Dim clsTopWdth As FlaggedValue
	
	''' <summary>
	''' Top width of downcomer in meters
	''' </summary>
	''' <value></value>
	Property TopWdtM() As Double
		Get
            ' When the flat top width is fixed, the flat value takes priority, so a width stored
            ' in clsTopWdth is not returned while that flag is set.
            If isTopWdtFlatF Then
                If intType = 1 Then
                    ' Type 1 also passes mvartopCrDistM, so its result depends on the crest
                    ' distance as well as on the flat width and intNumberOfChords.
                    Return clsTray.SideWidthToPoints(clsTopWdthFlat.Value, mvartopCrDistM, intNumberOfChords)
                Else
                    Return clsTray.WidthToPoints(clsTopWdthFlat.Value, intNumberOfChords)
                End If
            Else
                Return clsTopWdth.Value
            End If
		End Get
		Set(ByVal Value As Double)
			' Unlike TopWdtIn, this setter goes through SetUserValue and does not test Fixed
			' first.
			clsTopWdth.SetUserValue(Value)
		End Set
	End Property
	
	''' <summary>
	''' Top width of downcomer in feet
	''' </summary>
	''' <value></value>
	ReadOnly Property TopWdtFt() As Double
		Get
			' Dividing meters by MtoFtCFac gives feet; with 0.3048 m per foot, 0.6096 m reads as 2
			' ft.
			Return TopWdtM / m_Convert.MtoFtCFac
		End Get
	End Property
	
	''' <summary>
	''' Top width of downcomer in inches
	''' </summary>
	''' <value></value>
	Property TopWdtIn() As Double
		Get
			Return TopWdtM / m_Convert.MtoInCFac
		End Get
		Set(ByVal Value As Double)
            ' A write to a fixed width is silently ignored; otherwise the inches are turned into
            ' meters, so with 0.0254 m per inch, 10 in is stored as 0.254 m.
            If Not clsTopWdth.Fixed Then clsTopWdth.Value = Value * m_Convert.MtoInCFac
		End Set
	End Property
	
	''' <summary>
	''' Top width of downcomer in current measurement unit
	''' </summary>
	''' <value></value>
	ReadOnly Property TopWdt() As Double
		Get
			Return TopWdtM / m_Convert.LengthConversionFactor
		End Get
	End Property
	
	ReadOnly Property isTopWdtF() As Boolean
		Get
			Return clsTopWdth.Fixed
		End Get
	End Property
	
#End Region
	
#Region " Top width of flat"
	
	''' <summary>
	''' Its Fixed flag decides whether TopWdtM comes from the flat width or from clsTopWdth.
	''' </summary>
	Dim clsTopWdthFlat As FlaggedValue
	
	''' <summary>
	''' Top width of flat
	''' </summary>
	''' <value></value>
	ReadOnly Property TopWdtFlat() As Double
		Get
			Return TopWdtFlatM / m_Convert.LengthConversionFactor
		End Get
	End Property
	
	''' <summary>
	''' True if top width of generated flat is fixed
	''' </summary>
	''' <value></value>
	ReadOnly Property isTopWdtFlatF() As Boolean
		Get
            Return clsTopWdthFlat.Fixed
		End Get
	End Property
	
#End Region
	
#Region " Kick-back distance"
	
	Dim clsKickBack As FlaggedValue
	
	''' <summary>
	''' Kick-back distance (if applicable)
	''' </summary>
	''' <value></value>
	ReadOnly Property KickBack() As Double
		Get
            Return KickBackM / m_Convert.LengthConversionFactor
		End Get
	End Property

	ReadOnly Property KickBackFt() As Double
		Get
			Return KickBackM / m_Convert.MtoFtCFac
		End Get
	End Property
	
	Property KickBackIn() As Double
		Get
			Return KickBackM / m_Convert.MtoInCFac
		End Get
		Set(ByVal Value As Double)
            ' Same rule as the top width: a fixed kick-back keeps its value, and a free one stores
            ' inches times MtoInCFac in meters.
            If Not clsKickBack.Fixed Then clsKickBack.Value = Value * m_Convert.MtoInCFac
		End Set
	End Property
	
	ReadOnly Property isKickBackF() As Boolean
		Get
			Return clsKickBack.Fixed
		End Get
	End Property
	
#End Region
	
#Region " Bottom width of downcomer"
	
	Dim clsBtmWdth As FlaggedValue
	
	ReadOnly Property BtmWdtFt() As Double
		Get
			Return BtmWdtM / m_Convert.MtoFtCFac
		End Get
	End Property
	
	ReadOnly Property BtmWdtIn() As Double
		Get
			Return BtmWdtM / m_Convert.MtoInCFac
		End Get
	End Property
	
	ReadOnly Property BtmWdt() As Double
		Get
			Return BtmWdtM / m_Convert.LengthConversionFactor
		End Get
	End Property
	
    ''' <summary>
    ''' Set bottom width of downcomer in feet
    ''' </summary>
    ''' <remarks></remarks>
	WriteOnly Property BtmWdtFtSet() As Double
		Set(ByVal Value As Double)
            ' Zero is not stored and only clears boolSetBtmWdth. A nonzero value is stored only
            ' when neither the bottom width nor the kick-back is fixed, so 2 ft becomes 2 *
            ' MtoFtCFac meters. If either is fixed, nothing changes, including the flag.
            If Value = 0 Then
                boolSetBtmWdth = False
            ElseIf Not clsBtmWdth.Fixed And Not clsKickBack.Fixed Then
                clsBtmWdth.Value = Value * m_Convert.MtoFtCFac
                boolSetBtmWdth = True
            End If
		End Set
	End Property
	
	Dim intSetBtmWdth As Short
	''' <summary>
	''' True after BtmWdtFtSet has stored a nonzero width, and false after it is given zero.
	''' </summary>
	Dim boolSetBtmWdth As Boolean
	
	ReadOnly Property isBtmWdtF() As Boolean
		Get
            Return clsBtmWdth.Fixed
		End Get
	End Property
	
#End Region
	
#Region " Bottom width of flat"
	
	Dim clsBtmWdthFlat As FlaggedValue
	
	ReadOnly Property BtmWdtFlat() As Double
		Get
			Return BtmWdtFlatM / m_Convert.LengthConversionFactor
		End Get
	End Property
	
	ReadOnly Property isBtmWdtFlatF() As Boolean
		Get
			Return clsBtmWdthFlat.Fixed
		End Get
	End Property
	
#End Region
	
#Region " Center to wall distance"
	
	Dim clsTopCtoWDist As FlaggedValue
	
	ReadOnly Property TopCtoWDistFt() As Double
		Get
			Return TopCtoWDistM / m_Convert.MtoFtCFac
		End Get
	End Property
	
	Dim clsBtmCtoWDist As FlaggedValue
	
	ReadOnly Property BtmCtoWDistFt() As Double
		Get
			Return BtmCtoWDistM / m_Convert.MtoFtCFac
		End Get
	End Property
	
#End Region
	
#Region " Edge to wall distance"
	
	Dim clsTopEtoWDist As FlaggedValue
	
	ReadOnly Property TopEtoWDistFt() As Double
		Get
			Return TopEtoWDistM / m_Convert.MtoFtCFac
		End Get
	End Property
	
	Dim clsBtmEtoWDist As FlaggedValue
	
	ReadOnly Property BtmEtoWDistFt() As Double
		Get
			Return BtmEtoWDistM / m_Convert.MtoFtCFac
		End Get
	End Property

    Dim clsRecEtoWDist As FlaggedValue

    ReadOnly Property RecEtoWDistFt() As Double
        Get
            Return RecEtoWDistM / m_Convert.MtoFtCFac
        End Get

    End Property

    Dim clsTopGrossArea As FlaggedValue

    ReadOnly Property TopGrossArea() As Double
        Get
            ' Areas use AreaConversionFactor, not the length factor, so the stored square meters
            ' are divided once by a squared-unit factor.
            Return TopGrossAreaM2 / m_Convert.AreaConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Return area in square feet, regardless of current unit setting
    ''' </summary>
    ReadOnly Property TopGrossAreaSqFt() As Double
        Get
            Return TopGrossAreaM2 / m_Convert.M2toFt2CFac
        End Get
    End Property

    ReadOnly Property isTopGrossAreaF() As Boolean
        Get
            ' The fixed state comes from mvarTopGrossArea.IsFixed, not from the clsTopGrossArea
            ' field declared above.
            Return mvarTopGrossArea.IsFixed
        End Get
    End Property

    ReadOnly Property isTopNetAreaF() As Boolean
        Get
            Return mvarTopNetArea.IsFixed
        End Get
    End Property

    ReadOnly Property isBtmAreaF() As Boolean
        Get
            Return mvarBtmNetArea.IsFixed
        End Get
    End Property

	#End Region
	
#Region " Top Arc of Downcomer"

    Dim clsTopCrDist As FlaggedValue

    Dim clsTopWeirLgt As FlaggedValue

    ''' <summary>
    ''' Weir length in current measurement system
    ''' </summary>
    Property TopWeirLgt() As Double
        Get
            Return TopWeirLgtM / m_Convert.LengthConversionFactor
        End Get
        Set(ByVal Value As Double)
            ' This is the inverse of the getter: the current-unit value times
            ' LengthConversionFactor gives meters; with feet at 0.3048, 10 ft is passed on as
            ' 3.048 m.
            SetTopWeirLgt = Value * m_Convert.LengthConversionFactor
        End Set
    End Property

    ReadOnly Property TopWeirLgtFt() As Double
        Get
            Return TopWeirLgtM / m_Convert.MtoFtCFac
        End Get
    End Property

    ReadOnly Property isTopWeirLgtF() As Boolean
        Get
            Return clsTopWeirLgt.Fixed
        End Get
    End Property

    ''' <summary>
    ''' Top chord length of downcomer in meter
    ''' </summary>
    ReadOnly Property TopChordLgtM() As Double
        Get
            ' Holds the angle each chord spans; it is only computed in the multi-chord branches.
            Dim TopChordAngle As Double
            ' Types 2 and 3 are tested first, so they use the segment at the plain top
            ' edge-to-wall distance even when a chord option is on.
            If intType = 2 Or intType = 3 Then
                Return clsTray.SgmLgtCalc(mvarTwrDiaM, TopEtoWDistM, WallDistanceM)
            ElseIf fisMultiChordDCOptF = True Or fisSingleChordDCOptF = True Then
                If intType = 1 Then
                    ' A zero count or the single-chord option gives a half circle of radius
                    ' mvartopCrDistM - TopWdtM/2. The zero test also keeps the division below from
                    ' ever running with a zero count.
                    If intNumberOfChords = 0 Or fisSingleChordDCOptF = True Then
                        ' Example: a 2 m crest distance and a 0.4 m top width give a radius of 1.8
                        ' m, so the result is Pi * 1.8, about 5.655 m.
                        Return m_Convert.Pi * (mvartopCrDistM - 0.5 * TopWdtM)
                    Else
                        ' The quarter turn (Pi/2) is split evenly among the chords; for 3 chords
                        ' each spans Pi/6, about 0.5236 rad, and the total is 3 times one chord.
                        TopChordAngle = 0.5 * m_Convert.Pi / intNumberOfChords
                        Return intNumberOfChords * clsTray.ChordLgt(mvartopCrDistM - 0.5 * TopWdtM, TopChordAngle)
                    End If
                Else
                    If intNumberOfChords = 0 Or fisSingleChordDCOptF = True Then
                        ' For non-type-1 downcomers the top width itself is used as the radius,
                        ' giving a half circle of length Pi * TopWdtM.
                        Return m_Convert.Pi * TopWdtM
                    Else
                        TopChordAngle = 0.5 * m_Convert.Pi / intNumberOfChords
                        Return intNumberOfChords * clsTray.ChordLgt(TopWdtM, TopChordAngle)
                    End If
                End If
            Else
                ' The default form measures the segment at the far edge, so the top width is added
                ' to the edge-to-wall distance.
                Return clsTray.SgmLgtCalc(mvarTwrDiaM, TopEtoWDistM + TopWdtM, WallDistanceM)
            End If
        End Get
    End Property

    ReadOnly Property TopChordLgt() As Double
        Get
            Return TopChordLgtM / m_Convert.LengthConversionFactor
        End Get
    End Property

	#End Region
	
#Region " Bottom arc of downcomer"

    ReadOnly Property BtmChordLgt() As Double
        Get
            Return BtmChordLgtM / m_Convert.LengthConversionFactor
        End Get
    End Property

    ReadOnly Property BtmChordLgtIn() As Double
        Get
            Return BtmChordLgtM / m_Convert.MtoInCFac
        End Get
    End Property
	
	''' <summary>
	''' Uses the same branch structure as TopChordLgtM, but with BtmWdtM and with the added straight
	''' clamping bar case.
	''' </summary>
	ReadOnly Property BtmChordLgtM() As Double
		Get
            Dim BtmChordLgt_M, BtmChordAngle As Double
			If fisMultiChordDCOptF = True Or fisSingleChordDCOptF = True Then
				If intType = 1 Then
					' As for the top chord, a zero count or the single-chord option picks the
					' arc form here.
					If intNumberOfChords = 0 Or fisSingleChordDCOptF = True Then
						' The radius still starts from mvartopCrDistM and only half the bottom
						' width is taken off, so top and bottom arcs share one center.
						BtmChordLgt_M = m_Convert.Pi * (mvartopCrDistM - 0.5 * BtmWdtM)
					Else
						BtmChordAngle = 0.5 * m_Convert.Pi / intNumberOfChords
						BtmChordLgt_M = intNumberOfChords * clsTray.ChordLgt(mvartopCrDistM - 0.5 * BtmWdtM, BtmChordAngle)
					End If
				ElseIf intNumberOfChords = 0 Or fisSingleChordDCOptF = True Then
					BtmChordLgt_M = m_Convert.Pi * BtmWdtM
				Else
					' With a count of 4 each chord spans Pi/8, and the result is 4 *
					' ChordLgt(BtmWdtM, Pi/8).
					BtmChordAngle = 0.5 * m_Convert.Pi / intNumberOfChords
					BtmChordLgt_M = intNumberOfChords * clsTray.ChordLgt(BtmWdtM, BtmChordAngle)
				End If
			ElseIf isClampingBarStraight Then
				' A straight clamping bar makes the bottom chord equal to the top chord. It is
				' checked after the chord options, so those still win, but before intType, so it
				' overrides types 2 and 3.
				BtmChordLgt_M = TopChordLgtM
			ElseIf intType = 2 Or intType = 3 Then
                ' Types 2 and 3 measure the segment at the bottom edge-to-wall distance alone.
                BtmChordLgt_M = clsTray.SgmLgtCalc(mvarTwrDiaM, BtmEtoWDistM, WallDistanceM)
            Else
                ' Other types add the bottom width, mirroring the default top chord at the bottom
                ' edge.
                BtmChordLgt_M = clsTray.SgmLgtCalc(mvarTwrDiaM, BtmEtoWDistM + BtmWdtM, WallDistanceM)
            End If
            Return BtmChordLgt_M
		End Get
	End Property
#End Region

End Class
End Namespace
