' Holds the coverage, downcomer dimension and Nye insert state of a panel, keeping most values in
' one base unit and converting them through m_Convert factors for display. Several values are
' FlaggedValue objects whose IsFixed marks a user-supplied number. Writers named "...Set" fix a
' positive value and release the flag for zero or less. Writers named "Set..." only overwrite
' while the value is not fixed. pctCoverage is computed on read from the pitches and unit density,
' and the hole-area percentages are built from hole counts, diameters and insert areas, returning
' 0 when the divisor is not positive.
Option Strict Off
Option Explicit On

Imports System.Math
Namespace KGTrayObjects
Partial Public Class Panel

	''' <summary>
	''' When IsFixed is True this holds the user's coverage. Otherwise the pctCoverage getter
	''' recomputes it and writes the result back into Value.
	''' </summary>
	Private mvarpctCoverage As FlaggedValue			 'PctCoverageV (degree of coverage)
	''' <summary>
	''' pctCoverageSet resets this to False for a non-positive input, which lets the next
	''' pctCoverage read recompute the value.
	''' </summary>
	Private mvarisCoverageGiven As Boolean
	Private mvarDcmOutTopWdtFt As Double
	Private mvarDcmOutBtmWdtFt As Double
	Private mvarDcmOutKickbackFt As Double
	Private mvarDcmOutBtmChordLgtM As Double
	Private mvarDcmOutStraightLgtIn As Double
	Private mvarisDcmOutStraightLgtF As Boolean
	Private mvarInlWeirHtIn As Double
	Private mvarRadiusIn As Double

	''' <summary>
	''' Derived copy of mvarNyeInsertHtIn, scaled by m_Convert.MtoInCFac in the NyeInsertHtIn
	''' setter. NyeInsertHt1 and NyeInsertFaceArea both read it.
	''' </summary>
	Private mvarNyeInsertFaceHt As Double 'NyeInsertFaceHt (panel height)
	Private mvarNyeInsertHtIn As Double 'NyeInsertHtIn (panel height)

	Private mvarEffNyeInsertArea As FlaggedValue					 ' eff total insert area value
	Private mvarNyeInsertAreaM2 As Double 'NyeInsertAreaM2
	Private mvarNyeInsertFaceLgtM As Double 'NyeInsertFaceLgtM
	Private mvarNyeInsertFaceLgtFt As Double 'NyeInsertFaceLgtFt
	Private mvarFaceUnitHoles As Double
	Private mvarisUnitsDensOK As Boolean
	Private mvarpctNyeBalFlow As FlaggedValue					 ' percent nye balance flow value
	Private mvarNyeFaceHoles As FlaggedValue
    Private mvarNyeBtmHoles As FlaggedValue
	Private mvarNyeFaceHoleDia As FlaggedValue


	' pct coverage is defined as the pct the panel covers the tower base, whereas active
	' area is defined as the pct that is accounted for heat transfer(mass times area).

	Public ReadOnly Property pctCoverage() As Double
		Get
            Dim temp As Double
            Dim isOK As Boolean
            Dim temp2 As Double
			If mvarpctCoverage.IsFixed = False Then
                ' When mvarisCoverageGiven is True, the last stored value is kept, but it is still capped at 40
                ' below.
                If mvarisCoverageGiven = False Then
                    ' Base pitch times row pitch gives the cell area in square inches, and
                    ' dividing by 144 turns it into square feet. For example, 12 in by 6 in gives
                    ' 72 / 144 = 0.5 sq ft.
                    temp = BasePitchIn * RowPitchIn / 144
                    ' If either test fails, mvarpctCoverage.Value keeps whatever it held before, so the getter can
                    ' return a stale value.
                    isOK = UnitsDens > 0 And temp > 0
                    ' The guard tests UnitsDens, but the division below uses UnitsDenspSqFt. Both
                    ' operands of And are evaluated.
                    If isOK Then
                        ' temp2 is the reciprocal of cell area times density, so 100 / temp2
                        ' equals 100 * temp * UnitsDenspSqFt. With temp 0.5 and density 0.4, temp2
                        ' is 5 and the coverage is 20.
                        temp2 = 1 / temp / UnitsDenspSqFt
                        mvarpctCoverage.Value = 100 / temp2
                    End If
                End If
                ' The cap applies to both computed and kept values, but never to a fixed value.
                ' With temp 0.5 and density 1, the computed 50 becomes 40.
                If mvarpctCoverage.Value > 40 Then mvarpctCoverage.Value = 40
            End If
            ' The getter writes to mvarpctCoverage.Value, so reading this property can change the stored value.
            pctCoverage = mvarpctCoverage.Value
        End Get
	End Property

	''' <summary>
	''' A positive value fixes the coverage. Zero or less releases it but leaves the old Value in
	''' place until the next read recomputes it.
	''' </summary>
	Public WriteOnly Property pctCoverageSet() As Double
		Set(ByVal Value As Double)
			If Value > 0 Then
				mvarpctCoverage.IsFixed = True
                mvarpctCoverage.Value = Value
            Else
                mvarpctCoverage.IsFixed = False
                mvarisCoverageGiven = False
			End If
		End Set
	End Property

	''' <summary>
	''' Changing the flag here does not change the stored value. Setting it False makes the next
	''' pctCoverage read recompute the value when mvarisCoverageGiven is False.
	''' </summary>
	Public Property ispctCoverageF() As Boolean
		Get
            ispctCoverageF = mvarpctCoverage.IsFixed
		End Get
		Set(ByVal Value As Boolean)
            mvarpctCoverage.IsFixed = Value
		End Set
	End Property

    ''' <summary>
    ''' Reads pctCoverage twice, and each read may recompute and store the coverage. A coverage of
    ''' 20 gives 100 / 20 = 5. If coverage is zero or less, the result stays 0.
    ''' </summary>
    Public ReadOnly Property EdgeLossRatio() As Double
        Get
            If pctCoverage > 0 Then
                EdgeLossRatio = 100 / pctCoverage
            End If
        End Get
    End Property
    Public WriteOnly Property TwrDia() As Double
        Set(ByVal Value As Double)
            mvarTwrDia = Value
        End Set
    End Property

    ''' <summary>
    ''' Square feet are turned into square metres by multiplying by M2toFt2CFac. NyeInsertAreaSqFt
    ''' and EffNyeInsertAreaSqFt divide by the same factor to go the other way.
    ''' </summary>
    Public ReadOnly Property DcmOutTopNetAreaM2() As Double ' scm
        Get
            DcmOutTopNetAreaM2 = DcmOutTopNetAreaSqFt * m_Convert.M2toFt2CFac
        End Get
    End Property

    Private mvarDcmOutTopNetAreaSqFt As Double ' scm
    Public Property DcmOutTopNetAreaSqFt() As Double ' scm
        Get
            DcmOutTopNetAreaSqFt = mvarDcmOutTopNetAreaSqFt
        End Get
        Set(ByVal Value As Double)
            mvarDcmOutTopNetAreaSqFt = Value
        End Set
    End Property
    Private mvarDcmOutBtmNetAreaSqFt As Double ' scm
    Public Property DcmOutBtmNetAreaSqFt() As Double ' scm
        Get
            DcmOutBtmNetAreaSqFt = mvarDcmOutBtmNetAreaSqFt
        End Get
        Set(ByVal Value As Double)
            mvarDcmOutBtmNetAreaSqFt = Value
        End Set
    End Property

    Private mvarDcmInTopNetAreaSqFt As Double ' scm
    Public Property DcmInTopNetAreaSqFt() As Double ' scm
        Get
            DcmInTopNetAreaSqFt = mvarDcmInTopNetAreaSqFt
        End Get
        Set(ByVal Value As Double)
            mvarDcmInTopNetAreaSqFt = Value
        End Set
    End Property
    Private mvarDcmInEscapeAreaSqFt As Double ' scm
    Public Property DcmInEscapeAreaSqFt() As Double ' scm
        Get
            DcmInEscapeAreaSqFt = mvarDcmInEscapeAreaSqFt
        End Get
        Set(ByVal Value As Double)
            mvarDcmInEscapeAreaSqFt = Value
        End Set
    End Property

    Public Property DcmOutTopWdtFt() As Double ' scm
        Get
            DcmOutTopWdtFt = mvarDcmOutTopWdtFt
        End Get
        Set(ByVal Value As Double)
            mvarDcmOutTopWdtFt = Value
        End Set
    End Property
    Public Property DcmOutBtmWdtFt() As Double ' scm
        Get
            DcmOutBtmWdtFt = mvarDcmOutBtmWdtFt
        End Get
        Set(ByVal Value As Double)
            mvarDcmOutBtmWdtFt = Value
        End Set
    End Property


    Public Property DcmOutKickbackFt() As Double ' scm
        Get
            DcmOutKickbackFt = mvarDcmOutKickbackFt
        End Get
        Set(ByVal Value As Double)
            mvarDcmOutKickbackFt = Value
        End Set
    End Property

    Public Property DcmOutBtmChordLgtM() As Double ' scm
        Get
            DcmOutBtmChordLgtM = mvarDcmOutBtmChordLgtM
        End Get
        Set(ByVal Value As Double)
            mvarDcmOutBtmChordLgtM = Value
        End Set
    End Property

    Public Property DcmOutStraightLgtIn() As Double ' scm
        Get
            DcmOutStraightLgtIn = mvarDcmOutStraightLgtIn
        End Get
        Set(ByVal Value As Double)
            mvarDcmOutStraightLgtIn = Value
        End Set
    End Property
    Public Property isDcmOutStraightLgtF() As Boolean ' scm
        Get
            isDcmOutStraightLgtF = mvarisDcmOutStraightLgtF
        End Get
        Set(ByVal Value As Boolean)
            mvarisDcmOutStraightLgtF = Value
        End Set
    End Property

    Public Property InlWeirHtIn() As Double
		Get
            InlWeirHtIn = mvarInlWeirHtIn
		End Get
		Set(ByVal Value As Double)
            mvarInlWeirHtIn = Value
		End Set
	End Property

    ''' <summary>
    ''' Multiplies the inch radius by the same MtoInCFac factor that NyeFaceHoleDiaIn divides by, so
    ''' the two conversions run in opposite directions.
    ''' </summary>
    Public ReadOnly Property RadiusM As Double
        Get
            RadiusM = mvarRadiusIn * m_Convert.MtoInCFac
        End Get
    End Property
    Public Property RadiusIn() As Double
        Get
            RadiusIn = mvarRadiusIn
        End Get
        Set(ByVal Value As Double)
            mvarRadiusIn = Value
        End Set
    End Property
    ''' <summary>
    ''' Reports the face height derived in the NyeInsertHtIn setter, divided by the display height
    ''' factor.
    ''' </summary>
    Public ReadOnly Property NyeInsertHt1() As Double
        Get
            NyeInsertHt1 = mvarNyeInsertFaceHt / m_Convert.HeightConversionFactor
        End Get
    End Property
    Public Property NyeInsertHtIn() As Double ' _Ht
        Get
            NyeInsertHtIn = mvarNyeInsertHtIn
        End Get
        Set(ByVal Value As Double)
            mvarNyeInsertHtIn = Value
            ' This setter is the only writer of mvarNyeInsertFaceHt shown here. NyeInsertFaceArea
            ' and NyeInsertHt1 stay 0 until it runs.
            mvarNyeInsertFaceHt = Value * m_Convert.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property NyeFaceRows() As Short

        Get
            ' Allows one face row per started 12-inch band, up to four rows. For example, 30 in
            ' gives 3 and exactly 12 in gives 1. Any height over 36 in gives 4, and zero or
            ' negative heights give 1.
            If mvarNyeInsertHtIn > 36 Then
                NyeFaceRows = 4
            Else
                If mvarNyeInsertHtIn > 24 Then
                    NyeFaceRows = 3
                Else
                    If mvarNyeInsertHtIn > 12 Then
                        NyeFaceRows = 2
                    Else
                        NyeFaceRows = 1
                    End If
                End If
            End If

        End Get

    End Property


    ''' <summary>
    ''' The stored effective area is in m2. Dividing by AreaConversionFactor gives the active
    ''' display unit.
    ''' </summary>
    Public ReadOnly Property EffNyeInsertArea() As Double ' _EffArea
        Get
            ' local Insert Effective Area
            EffNyeInsertArea = mvarEffNyeInsertArea.Value / m_Convert.AreaConversionFactor
        End Get
    End Property

    Public ReadOnly Property NyeInsertArea() As Double ' _Area
        Get
            NyeInsertArea = mvarNyeInsertAreaM2 / m_Convert.AreaConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Divides the m2 area by M2toFt2CFac, the inverse of the conversion in DcmOutTopNetAreaM2.
    ''' </summary>
    Public ReadOnly Property NyeInsertAreaSqFt() As Double ' _Area
        Get
            NyeInsertAreaSqFt = mvarNyeInsertAreaM2 / m_Convert.M2toFt2CFac
        End Get
    End Property

    Public Property EffNyeInsertAreaSqFt() As Double ' _EffArea
        Get
            ' local Insert Effective Area, ft^2
            EffNyeInsertAreaSqFt = mvarEffNyeInsertArea.Value / m_Convert.M2toFt2CFac
        End Get
        Set(ByVal Value As Double)
            ' The value is ignored while mvarEffNyeInsertArea.IsFixed is True, so a fixed effective area cannot be
            ' overwritten here.
            If mvarEffNyeInsertArea.IsFixed = False Then mvarEffNyeInsertArea.Value = Value * m_Convert.M2toFt2CFac
        End Set
    End Property

    Public Property EffNyeInsertAreaM2() As Double ' _EffArea
        Get
            ' local Insert Effective Area, m^2
            EffNyeInsertAreaM2 = mvarEffNyeInsertArea.Value
        End Get
        Set(ByVal Value As Double)
            ' Goes through FlaggedValue.SetUserValue instead of assigning Value. Unlike the ft^2
            ' setter, it does not check IsFixed first.
            mvarEffNyeInsertArea.SetUserValue(Value)
        End Set
    End Property

    Public WriteOnly Property NyeInsertAreaM2() As Double ' _Area
        Set(ByVal Value As Double)
            mvarNyeInsertAreaM2 = Value
        End Set
    End Property

    Public ReadOnly Property isEffNyeInsertAreaF() As Boolean
        Get
            isEffNyeInsertAreaF = mvarEffNyeInsertArea.IsFixed
        End Get
    End Property

    ''' <summary>
    ''' Both areas are in square feet, so the ratio has no unit. An effective area of 3 over a gross
    ''' area of 12 gives 0.25. A non-positive gross area leaves the result at 0.
    ''' </summary>
    Public ReadOnly Property rtNyeInserttoAA() As Double
        Get
            If GrossActiveAreaSqFt > 0 Then
                rtNyeInserttoAA = EffNyeInsertAreaSqFt / GrossActiveAreaSqFt
            End If
        End Get
    End Property

    Public ReadOnly Property NyeInsertFaceLgt() As Double ' _FaceLgtM
        Get
            NyeInsertFaceLgt = mvarNyeInsertFaceLgtM / m_Convert.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property NyeInsertFaceLgtM() As Double ' _FaceLgtM
        Get
            NyeInsertFaceLgtM = mvarNyeInsertFaceLgtM
        End Get
    End Property
    Public Property NyeInsertFaceLgtFt() As Double ' _FaceLgtFt
        Get
            NyeInsertFaceLgtFt = mvarNyeInsertFaceLgtFt
        End Get
        Set(ByVal Value As Double)
            mvarNyeInsertFaceLgtFt = Value
            ' Keeps a feet copy and a metre copy of the face length. NyeInsertFaceLgt,
            ' NyeInsertFaceLgtM and NyeInsertFaceArea read only the metre copy, so this setter is
            ' the only way to update them.
            mvarNyeInsertFaceLgtM = Value * m_Convert.MtoFtCFac
        End Set
    End Property

    Public ReadOnly Property FaceUnitHoles() As Double  'A_unit_holes_in

        Get
            ' The stored value is scaled by MtoFtCFac and by the square root of the unit-density
            ' factor before it is reported.
            FaceUnitHoles = mvarFaceUnitHoles / m_Convert.MtoFtCFac / Sqrt(m_Convert.UnitDensityConversionFactor)
        End Get

    End Property

    Public WriteOnly Property FaceUnitHolesFt() As Double ' A_unit_holes_in

        Set(ByVal Value As Double)
            mvarFaceUnitHoles = Value
        End Set
    End Property

    ''' <summary>
    ''' Multiplies the metre face length by the derived face height, then converts the result. It is
    ''' 0 until both NyeInsertFaceLgtFt and NyeInsertHtIn have been set.
    ''' </summary>
    Public ReadOnly Property NyeInsertFaceArea() As Double ' _FaceArea

        Get
            ' Nye Insert Face Area
            NyeInsertFaceArea = mvarNyeInsertFaceLgtM * mvarNyeInsertFaceHt / m_Convert.AreaConversionFactor
        End Get

    End Property

    ''' <summary>
    ''' Total face opening is the hole count times pi/4 times the diameter squared. For example, 100
    ''' holes of 0.01 m give 100 * 0.7854 * 0.0001 = 0.007854 m2 before conversion.
    ''' </summary>
    Public ReadOnly Property NyeInsertFaceHoleArea() As Double
        Get
            ' nye insert face hole area
            NyeInsertFaceHoleArea = mvarNyeFaceHoles.Value * m_Convert.Pi * 0.25 * NyeFaceHoleDiaM ^ 2 / m_Convert.AreaConversionFactor

        End Get

    End Property
#Region "bottom  hole area"
    ''' <summary>
    ''' Converts the m2 bottom hole area to the display area unit, using the same pattern as the
    ''' face hole area.
    ''' </summary>
    Public ReadOnly Property NyeInsertBtmHoleArea() As Double
        Get
            NyeInsertBtmHoleArea = NyeInsertBtmHoleAreaM2 / m_Convert.AreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property NyeInsertBtmHoleAreaM2() As Double
        Get
            ' Returned in m2 so that it can be divided by mvarNyeInsertAreaM2, which is also in m2.
            NyeInsertBtmHoleAreaM2 = mvarNyeBtmHoles.Value * m_Convert.Pi * 0.25 * NyeBtmHoleDiaM ^ 2
        End Get
    End Property
#End Region

    Public ReadOnly Property pctNyeInsertFaceHoleArea() As Double
        Get

            ' % nye insert face hole area

            If NyeInsertFaceArea > 0 Then
                ' Both areas use the same conversion factor, which cancels out. For example,
                ' 0.007854 m2 of holes in a 0.5 m2 face gives about 1.57 percent.
                pctNyeInsertFaceHoleArea = NyeInsertFaceHoleArea / NyeInsertFaceArea * 100
            End If

        End Get

    End Property

    Public ReadOnly Property pctNyeInsertBtmHoleArea() As Double
        Get
            ' % nye insert btm hole area

            If mvarNyeInsertAreaM2 > 0 Then
                ' Returns 0 when mvarNyeInsertAreaM2 is zero or negative.
                pctNyeInsertBtmHoleArea = NyeInsertBtmHoleAreaM2 / mvarNyeInsertAreaM2 * 100
            End If

        End Get

    End Property
    Public Property isUnitsDensOK() As Boolean
        Get
            isUnitsDensOK = mvarisUnitsDensOK
        End Get
        Set(ByVal Value As Boolean)
            mvarisUnitsDensOK = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the stored value as is, with no recomputation and no unit conversion.
    ''' </summary>
    Public ReadOnly Property pctNyeBalFlow() As Double
        Get
            pctNyeBalFlow = mvarpctNyeBalFlow.Value
        End Get
    End Property

    ''' <summary>
    ''' Ignored while the balance flow is fixed. None of the writers here sets IsFixed for this
    ''' field.
    ''' </summary>
    Public WriteOnly Property SetpctNyeBalFlow() As Double
        Set(ByVal Value As Double)
            If mvarpctNyeBalFlow.IsFixed = False Then
                mvarpctNyeBalFlow.Value = Value
            End If
        End Set
    End Property
    Public ReadOnly Property isPctNyeBalFlowF() As Boolean
        Get
            isPctNyeBalFlowF = mvarpctNyeBalFlow.IsFixed
        End Get
    End Property

#Region "face holes and bottom holes"

    Public ReadOnly Property NyeFaceHoles() As Double ' _Holes
        Get
            NyeFaceHoles = mvarNyeFaceHoles.Value
        End Get
    End Property

    ''' <summary>
    ''' A positive count fixes the number of face holes against SetNyeFaceHoles. Zero or less only
    ''' releases the flag and keeps the old count until SetNyeFaceHoles writes a new one.
    ''' </summary>
    Public WriteOnly Property NyeFaceHolesSet() As Double ' _Holes
        Set(ByVal Value As Double)
            If Value > 0 Then
                mvarNyeFaceHoles.IsFixed = True
                mvarNyeFaceHoles.Value = Value
            Else
                mvarNyeFaceHoles.IsFixed = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' This is the path for computed counts, and it does nothing while a user count is fixed.
    ''' </summary>
    Public WriteOnly Property SetNyeFaceHoles() As Double ' _Holes
        Set(ByVal Value As Double)
            If mvarNyeFaceHoles.IsFixed = False Then
                mvarNyeFaceHoles.Value = Value
            End If
        End Set
    End Property
    Public ReadOnly Property isNyeFaceHolesF() As Boolean
        Get
            isNyeFaceHolesF = mvarNyeFaceHoles.IsFixed
        End Get
    End Property

    Public ReadOnly Property NyeBtmHoles() As Double ' _BtmHoles
        Get
            NyeBtmHoles = mvarNyeBtmHoles.Value
        End Get
    End Property
    ''' <summary>
    ''' Follows the same fixed-value guard as SetNyeFaceHoles. None of the writers here sets IsFixed
    ''' for the bottom holes.
    ''' </summary>
    Public WriteOnly Property SetNyeBtmHoles() As Double ' _BtmHoles
        Set(ByVal Value As Double)
            If mvarNyeBtmHoles.IsFixed = False Then
                mvarNyeBtmHoles.Value = Value
            End If
        End Set
    End Property
    Public ReadOnly Property isNyeBtmHolesF() As Boolean
        Get
            isNyeBtmHolesF = mvarNyeBtmHoles.IsFixed
        End Get
    End Property
#End Region

#Region " NyeFaceHoleDia "

    ''' <summary>
    ''' Converts the metre diameter with the small-dimension factor, not the general length factor.
    ''' </summary>
    Public ReadOnly Property NyeFaceHoleDia() As Double
        Get
            NyeFaceHoleDia = NyeFaceHoleDiaM / m_Convert.SmallDimConversionFactor
        End Get

    End Property

    Public Property NyeFaceHoleDiaM() As Double ' _HoleDiaM
        Get
            ' face hole dia, m
            NyeFaceHoleDiaM = mvarNyeFaceHoleDia.Value
        End Get
        Set(ByVal Value As Double)
            ' A positive diameter is stored and marked fixed in one step.
            If Value > 0 Then
                mvarNyeFaceHoleDia.Value = Value
                mvarNyeFaceHoleDia.IsFixed = True
            Else
                ' A non-positive value leaves the previous diameter in mvarNyeFaceHoleDia.Value and only clears the
                ' flag.
                mvarNyeFaceHoleDia.IsFixed = False
            End If
        End Set
    End Property
    ''' <summary>
    ''' Divides by MtoInCFac, the opposite direction from the inch-to-stored conversions in RadiusM
    ''' and the NyeInsertHtIn setter.
    ''' </summary>
    Public ReadOnly Property NyeFaceHoleDiaIn() As Double
        Get
            ' face hole dia, inch
            NyeFaceHoleDiaIn = NyeFaceHoleDiaM / m_Convert.MtoInCFac
        End Get

    End Property
    Public ReadOnly Property isNyeFaceHoleDiaF() As Boolean
        Get
            isNyeFaceHoleDiaF = mvarNyeFaceHoleDia.IsFixed
        End Get
    End Property
#End Region

End Class
End Namespace
