Option Strict Off
Option Explicit On

Imports System.Math
Namespace KGTrayObjects
Partial Public Class Panel

	Private b As a			 'PctCoverageV (degree of coverage)
	Private hk As Boolean
	Private hl As Double
	Private hm As Double
	Private hn As Double
	Private ho As Double
	Private hp As Double
	Private hq As Boolean
	Private hr As Double
	Private hs As Double

	Private fe As Double 'NyeInsertFaceHt (panel height)
	Private ht As Double 'NyeInsertHtIn (panel height)

	Private hv As a					 ' eff total insert area value
	Private hw As Double 'NyeInsertAreaM2
	Private hy As Double 'NyeInsertFaceLgtM
	Private hz As Double 'NyeInsertFaceLgtFt
	Private ia As Double
	Private ib As Boolean
	Private n As a					 ' percent nye balance flow value
	Private o As a
    Private p As a
	Private ic As a


	' pct coverage is defined as the pct the panel covers the tower base, whereas active
	' area is defined as the pct that is accounted for heat transfer(mass times area).

	Public ReadOnly Property pctCoverage() As Double
		Get
            Dim temp As Double
            Dim isOK As Boolean
            Dim temp2 As Double
			' When the flag is set, the stored value is returned unchanged and neither recomputed
			' nor capped.
			If b.hc = False Then
                ' When hk is True, the last stored value is kept, but it is still capped at 40
                ' below.
                If hk = False Then
                    ' This is the area one unit occupies, in sq ft. For example, pitches of 12 in
                    ' and 12 in give 144/144 = 1 sq ft.
                    temp = BasePitchIn * RowPitchIn / 144
                    ' If either test fails, b.hb keeps whatever it held before, so the getter can
                    ' return a stale value.
                    isOK = UnitsDens > 0 And temp > 0
                    If isOK Then
                        ' temp2 is the area per unit divided by units per sq ft. The next line
                        ' reduces to 100 * temp * UnitsDenspSqFt. For example, 1 sq ft at 0.3
                        ' units per sq ft gives 30 percent.
                        temp2 = 1 / temp / UnitsDenspSqFt
                        b.hb = 100 / temp2
                    End If
                End If
                ' The derived coverage never exceeds 40. For example, 1.5 sq ft at 0.4 units per
                ' sq ft gives 60, which is stored as 40.
                If b.hb > 40 Then b.hb = 40
            End If
            ' The getter writes to b.hb, so reading this property can change the stored value.
            pctCoverage = b.hb
        End Get
	End Property

	Public WriteOnly Property pctCoverageSet() As Double
		Set(ByVal Value As Double)
			' A positive value pins the coverage, so the getter returns it as given, even above
			' 40.
			If Value > 0 Then
				b.hc = True
                b.hb = Value
            Else
                b.hc = False
                hk = False
			End If
		End Set
	End Property

	Public Property ispctCoverageF() As Boolean
		Get
            ispctCoverageF = b.hc
		End Get
		Set(ByVal Value As Boolean)
            b.hc = Value
		End Set
	End Property

    Public ReadOnly Property EdgeLossRatio() As Double
        Get
            ' Returns 0 when coverage is zero or negative. For example, 25 percent gives 4.
            If pctCoverage > 0 Then
                EdgeLossRatio = 100 / pctCoverage
            End If
        End Get
    End Property
    Public WriteOnly Property TwrDia() As Double
        Set(ByVal Value As Double)
            hd = Value
        End Set
    End Property

    Public ReadOnly Property DcmOutTopNetAreaM2() As Double ' scm
        Get
            DcmOutTopNetAreaM2 = DcmOutTopNetAreaSqFt * cz.M2toFt2CFac
        End Get
    End Property

    Private js As Double ' scm
    Public Property DcmOutTopNetAreaSqFt() As Double ' scm
        Get
            DcmOutTopNetAreaSqFt = js
        End Get
        Set(ByVal Value As Double)
            js = Value
        End Set
    End Property
    Private jt As Double ' scm
    Public Property DcmOutBtmNetAreaSqFt() As Double ' scm
        Get
            DcmOutBtmNetAreaSqFt = jt
        End Get
        Set(ByVal Value As Double)
            jt = Value
        End Set
    End Property

    Private ju As Double ' scm
    Public Property DcmInTopNetAreaSqFt() As Double ' scm
        Get
            DcmInTopNetAreaSqFt = ju
        End Get
        Set(ByVal Value As Double)
            ju = Value
        End Set
    End Property
    Private jv As Double ' scm
    Public Property DcmInEscapeAreaSqFt() As Double ' scm
        Get
            DcmInEscapeAreaSqFt = jv
        End Get
        Set(ByVal Value As Double)
            jv = Value
        End Set
    End Property

    Public Property DcmOutTopWdtFt() As Double ' scm
        Get
            DcmOutTopWdtFt = hl
        End Get
        Set(ByVal Value As Double)
            hl = Value
        End Set
    End Property
    Public Property DcmOutBtmWdtFt() As Double ' scm
        Get
            DcmOutBtmWdtFt = hm
        End Get
        Set(ByVal Value As Double)
            hm = Value
        End Set
    End Property


    Public Property DcmOutKickbackFt() As Double ' scm
        Get
            DcmOutKickbackFt = hn
        End Get
        Set(ByVal Value As Double)
            hn = Value
        End Set
    End Property

    Public Property DcmOutBtmChordLgtM() As Double ' scm
        Get
            DcmOutBtmChordLgtM = ho
        End Get
        Set(ByVal Value As Double)
            ho = Value
        End Set
    End Property

    Public Property DcmOutStraightLgtIn() As Double ' scm
        Get
            DcmOutStraightLgtIn = hp
        End Get
        Set(ByVal Value As Double)
            hp = Value
        End Set
    End Property
    Public Property isDcmOutStraightLgtF() As Boolean ' scm
        Get
            isDcmOutStraightLgtF = hq
        End Get
        Set(ByVal Value As Boolean)
            hq = Value
        End Set
    End Property

    Public Property InlWeirHtIn() As Double
		Get
            InlWeirHtIn = hr
		End Get
		Set(ByVal Value As Double)
            hr = Value
		End Set
	End Property

    Public ReadOnly Property RadiusM As Double
        Get
            RadiusM = hs * cz.MtoInCFac
        End Get
    End Property
    Public Property RadiusIn() As Double
        Get
            RadiusIn = hs
        End Get
        Set(ByVal Value As Double)
            hs = Value
        End Set
    End Property
    Public ReadOnly Property NyeInsertHt1() As Double
        Get
            NyeInsertHt1 = fe / cz.HeightConversionFactor
        End Get
    End Property
    Public Property NyeInsertHtIn() As Double ' _Ht
        Get
            NyeInsertHtIn = ht
        End Get
        Set(ByVal Value As Double)
            ht = Value
            fe = Value * cz.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property NyeFaceRows() As Short

        Get
            ' Heights are in inches and each row covers up to 12 in. For example, 30 gives 3 and
            ' exactly 24 gives 2. Anything up to 12, including zero or a negative value, gives 1.
            If ht > 36 Then
                NyeFaceRows = 4
            Else
                If ht > 24 Then
                    NyeFaceRows = 3
                Else
                    If ht > 12 Then
                        NyeFaceRows = 2
                    Else
                        NyeFaceRows = 1
                    End If
                End If
            End If

        End Get

    End Property


    Public ReadOnly Property EffNyeInsertArea() As Double ' _EffArea
        Get
            ' local Insert Effective Area
            EffNyeInsertArea = hv.hb / cz.AreaConversionFactor
        End Get
    End Property

    Public ReadOnly Property NyeInsertArea() As Double ' _Area
        Get
            NyeInsertArea = hw / cz.AreaConversionFactor
        End Get
    End Property

    Public ReadOnly Property NyeInsertAreaSqFt() As Double ' _Area
        Get
            NyeInsertAreaSqFt = hw / cz.M2toFt2CFac
        End Get
    End Property

    Public Property EffNyeInsertAreaSqFt() As Double ' _EffArea
        Get
            ' local Insert Effective Area, ft^2
            EffNyeInsertAreaSqFt = hv.hb / cz.M2toFt2CFac
        End Get
        Set(ByVal Value As Double)
            ' The value is ignored while hv.hc is True, so a fixed effective area cannot be
            ' overwritten here.
            If hv.hc = False Then hv.hb = Value * cz.M2toFt2CFac
        End Set
    End Property

    Public Property EffNyeInsertAreaM2() As Double ' _EffArea
        Get
            ' local Insert Effective Area, m^2
            EffNyeInsertAreaM2 = hv.hb
        End Get
        Set(ByVal Value As Double)
            hv.SetUserValue(Value)
        End Set
    End Property

    Public WriteOnly Property NyeInsertAreaM2() As Double ' _Area
        Set(ByVal Value As Double)
            hw = Value
        End Set
    End Property

    Public ReadOnly Property isEffNyeInsertAreaF() As Boolean
        Get
            isEffNyeInsertAreaF = hv.hc
        End Get
    End Property

    Public ReadOnly Property rtNyeInserttoAA() As Double
        Get
            ' Returns 0 when the gross active area is zero or negative.
            If GrossActiveAreaSqFt > 0 Then
                rtNyeInserttoAA = EffNyeInsertAreaSqFt / GrossActiveAreaSqFt
            End If
        End Get
    End Property

    Public ReadOnly Property NyeInsertFaceLgt() As Double ' _FaceLgtM
        Get
            NyeInsertFaceLgt = hy / cz.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property NyeInsertFaceLgtM() As Double ' _FaceLgtM
        Get
            NyeInsertFaceLgtM = hy
        End Get
    End Property
    Public Property NyeInsertFaceLgtFt() As Double ' _FaceLgtFt
        Get
            NyeInsertFaceLgtFt = hz
        End Get
        Set(ByVal Value As Double)
            hz = Value
            hy = Value * cz.MtoFtCFac
        End Set
    End Property

    Public ReadOnly Property FaceUnitHoles() As Double  'A_unit_holes_in

        Get
            FaceUnitHoles = ia / cz.MtoFtCFac / Sqrt(cz.UnitDensityConversionFactor)
        End Get

    End Property

    Public WriteOnly Property FaceUnitHolesFt() As Double ' A_unit_holes_in

        Set(ByVal Value As Double)
            ia = Value
        End Set
    End Property

    Public ReadOnly Property NyeInsertFaceArea() As Double ' _FaceArea

        Get
            ' Nye Insert Face Area
            NyeInsertFaceArea = hy * fe / cz.AreaConversionFactor
        End Get

    End Property

    ''' <summary>
    ''' Hole count times pi/4 times the diameter squared. For example, 100 holes of 0.01 m give
    ''' about 0.00785 m2.
    ''' </summary>
    Public ReadOnly Property NyeInsertFaceHoleArea() As Double
        Get
            ' nye insert face hole area
            NyeInsertFaceHoleArea = o.hb * cz.Pi * 0.25 * NyeFaceHoleDiaM ^ 2 / cz.AreaConversionFactor

        End Get

    End Property
#Region "bottom  hole area"
    Public ReadOnly Property NyeInsertBtmHoleArea() As Double
        Get
            NyeInsertBtmHoleArea = NyeInsertBtmHoleAreaM2 / cz.AreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property NyeInsertBtmHoleAreaM2() As Double
        Get
            ' Returned in m2 so that it can be divided by hw, which is also in m2.
            NyeInsertBtmHoleAreaM2 = p.hb * cz.Pi * 0.25 * NyeBtmHoleDiaM ^ 2
        End Get
    End Property
#End Region

    Public ReadOnly Property pctNyeInsertFaceHoleArea() As Double
        Get

            ' % nye insert face hole area

            If NyeInsertFaceArea > 0 Then
                ' Both areas are divided by the same AreaConversionFactor, so the percentage does
                ' not depend on units. Returns 0 when the face area is zero or negative.
                pctNyeInsertFaceHoleArea = NyeInsertFaceHoleArea / NyeInsertFaceArea * 100
            End If

        End Get

    End Property

    Public ReadOnly Property pctNyeInsertBtmHoleArea() As Double
        Get
            ' % nye insert btm hole area

            If hw > 0 Then
                ' Returns 0 when hw is zero or negative.
                pctNyeInsertBtmHoleArea = NyeInsertBtmHoleAreaM2 / hw * 100
            End If

        End Get

    End Property
    Public Property isUnitsDensOK() As Boolean
        Get
            isUnitsDensOK = ib
        End Get
        Set(ByVal Value As Boolean)
            ib = Value
        End Set
    End Property

    Public ReadOnly Property pctNyeBalFlow() As Double
        Get
            pctNyeBalFlow = n.hb
        End Get
    End Property

    Public WriteOnly Property SetpctNyeBalFlow() As Double
        Set(ByVal Value As Double)
            ' The value is ignored while the flag is set, so a fixed balance flow survives
            ' recalculation.
            If n.hc = False Then
                n.hb = Value
            End If
        End Set
    End Property
    Public ReadOnly Property isPctNyeBalFlowF() As Boolean
        Get
            isPctNyeBalFlowF = n.hc
        End Get
    End Property

#Region "face holes and bottom holes"

    Public ReadOnly Property NyeFaceHoles() As Double ' _Holes
        Get
            NyeFaceHoles = o.hb
        End Get
    End Property

    Public WriteOnly Property NyeFaceHolesSet() As Double ' _Holes
        Set(ByVal Value As Double)
            ' A positive value fixes the face hole count, and SetNyeFaceHoles will then leave it
            ' alone.
            If Value > 0 Then
                o.hc = True
                o.hb = Value
            Else
                ' A non-positive value keeps the old count and only unfixes it, so the next
                ' SetNyeFaceHoles replaces it.
                o.hc = False
            End If
        End Set
    End Property
    Public WriteOnly Property SetNyeFaceHoles() As Double ' _Holes
        Set(ByVal Value As Double)
            ' This setter is the one for computed counts. It only writes when the count is not
            ' fixed.
            If o.hc = False Then
                o.hb = Value
            End If
        End Set
    End Property
    Public ReadOnly Property isNyeFaceHolesF() As Boolean
        Get
            isNyeFaceHolesF = o.hc
        End Get
    End Property

    Public ReadOnly Property NyeBtmHoles() As Double ' _BtmHoles
        Get
            NyeBtmHoles = p.hb
        End Get
    End Property
    Public WriteOnly Property SetNyeBtmHoles() As Double ' _BtmHoles
        Set(ByVal Value As Double)
            If p.hc = False Then
                p.hb = Value
            End If
        End Set
    End Property
    Public ReadOnly Property isNyeBtmHolesF() As Boolean
        Get
            isNyeBtmHolesF = p.hc
        End Get
    End Property
#End Region

#Region " NyeFaceHoleDia "

    Public ReadOnly Property NyeFaceHoleDia() As Double
        Get
            NyeFaceHoleDia = NyeFaceHoleDiaM / cz.SmallDimConversionFactor
        End Get

    End Property

    Public Property NyeFaceHoleDiaM() As Double ' _HoleDiaM
        Get
            ' face hole dia, m
            NyeFaceHoleDiaM = ic.hb
        End Get
        Set(ByVal Value As Double)
            ' A positive diameter is stored and marked as fixed.
            If Value > 0 Then
                ic.hb = Value
                ic.hc = True
            Else
                ' A non-positive value leaves the previous diameter in ic.hb and only clears the
                ' flag.
                ic.hc = False
            End If
        End Set
    End Property
    Public ReadOnly Property NyeFaceHoleDiaIn() As Double
        Get
            ' face hole dia, inch
            NyeFaceHoleDiaIn = NyeFaceHoleDiaM / cz.MtoInCFac
        End Get

    End Property
    Public ReadOnly Property isNyeFaceHoleDiaF() As Boolean
        Get
            isNyeFaceHoleDiaF = ic.hc
        End Get
    End Property
#End Region

End Class
End Namespace
