' Holds a tray panel's geometry (pitches, weir lengths and height, clearances, spacings, open and
' free areas, hole density) and exposes each value in several units by dividing or multiplying the
' stored figure by factors read from m_Convert. Some values live in FlaggedValue pairs whose
' IsFixed flag marks user input; the Set… writers and the inch setters only write when that flag
' is clear, so repeated calls never overwrite a fixed value. Setting PitchM fixes the pitch and
' clears the fixed flags of the hole density and, depending on the Boolean state fields, of other
' flagged values.
Option Strict Off
Option Explicit On

Imports System

Namespace KGTrayObjects
Partial Public Class Panel

#Region "Private Fields: "

	''' <summary>
	''' Source of every unit factor below; getters convert from the stored unit by dividing by a
	''' factor and the inch setters multiply by the same factor, so a getter and setter pair
	''' round-trips.
	''' </summary>
	Private m_Convert As VelteRio.UConv
	''' <summary>
	''' Only compared with 1 in WeirPrjLgtFt, where it decides whether hg can be returned.
	''' </summary>
	Private abh As Short
	''' <summary>
	''' he and hf back the inlet and outlet weir lengths in feet, hg the projected weir length, and
	''' dv the weir height in metres.
	''' </summary>
	Private he, hf, hg, dv As Double
	''' <summary>
	''' Each of these pairs a value (Value) with a flag (IsFixed); a set flag marks the value as user-fixed,
	''' and the Set… writers then leave it alone.
	''' </summary>
	Private ej, e As FlaggedValue
	Private hh, bx As Double
  Private hi, hj As Double
	Private fb, fc As Double
  Private mvarpctPush As FlaggedValue
	Private ac, ji, f, kk, kl, kn, ko As FlaggedValue
	Private jq, jr, kj As Double
  Private kp, kq As Double
	''' <summary>
	''' k backs isPunchDown; km records whether the last SetGlobalPitch value was positive; ks and
	''' kr decide in PitchM whether ji and e are unfixed, and fo whether f is.
	''' </summary>
	Private kr, ks, km, k, fo As Boolean

#End Region

  Public Property OpenAreaUnderPlateM2() As Double
    Get
      OpenAreaUnderPlateM2 = Me.kj
    End Get
    Set(Value As Double)
      Me.kj = Value
    End Set
  End Property

  Public ReadOnly Property OpenAreaUnderPlateFt2() As Double
    Get
      OpenAreaUnderPlateFt2 = Me.kj / Me.m_Convert.M2toFt2CFac
    End Get
  End Property

  Public ReadOnly Property UnitsDens() As Double
    Get
      ' Divides kk by the density factor; UnitsDenspSqFt multiplies that same factor back in, so
      ' its result depends only on kk and M2toFt2CFac.
      UnitsDens = Me.kk.Value / Me.m_Convert.UnitDensityConversionFactor
    End Get
  End Property

  Public ReadOnly Property UnitsDenspSqFt() As Double
    Get
      UnitsDenspSqFt = Me.UnitsDens * Me.m_Convert.UnitDensityConversionFactor * Me.m_Convert.M2toFt2CFac
    End Get
  End Property


  Public Property UnitsDenspM2() As Double
    Get
      UnitsDenspM2 = Me.kk.Value
    End Get
      Set(ByVal Value As Double)
          ' Goes through the FlaggedValue's own writer, whereas SetUnitsDens writes Value directly
          ' and only when the value is not fixed.
          kk.SetUserValue(Value)
      End Set
  End Property

  Public WriteOnly Property SetUnitsDens() As Double
    Set(Value As Double)
      ' A fixed density is left untouched, so repeated calls cannot overwrite a value the user
      ' fixed.
      If (Me.kk.IsFixed = False) Then
        Me.kk.Value = Value
      End If
    End Set
  End Property

  Public Property isUnitsDensF() As Boolean
    Get
      isUnitsDensF = Me.kk.IsFixed
    End Get
    Set(Value As Boolean)
      Me.kk.IsFixed = Value
    End Set
  End Property

  Public ReadOnly Property Pitch() As Double
    Get
      Pitch = Me.PitchM / Me.m_Convert.SmallDimConversionFactor
    End Get
  End Property


  Public ReadOnly Property PitchIn() As Double
    Get
      PitchIn = Me.PitchM / Me.m_Convert.MtoInCFac
    End Get
  End Property

  Public Property PitchM() As Double
    Get
      PitchM = Me.kl.Value
    End Get
    Set(Value As Double)
      ' A positive pitch becomes fixed and unfixes the unit density, so SetUnitsDens can rewrite
      ' the density afterwards; zero or a negative value only clears the fixed flag and keeps the
      ' old stored pitch.
      If (Value > 0.0) Then
        Me.kl.IsFixed = True
        Me.kl.Value = Value
        Me.kk.IsFixed = False

        ' And binds tighter than Or, so this is (Not ks) Or (ks And kr): for example, ks True and
        ' kr False gives False and ji and e stay fixed, while ks False always resets them.
        Dim resetDependents As Boolean = (Me.ks = False) Or Me.ks And Me.kr
        If (resetDependents) Then
          Me.ji.IsFixed = False
          Me.e.IsFixed = False
        End If
        ' With fo set, a user-fixed f survives a pitch change.
        If (Me.fo = False) Then
          Me.f.IsFixed = False
        End If
      Else
        Me.kl.IsFixed = False
      End If

    End Set
  End Property

  Public WriteOnly Property SetGlobalPitch() As Double
    Set(Value As Double)
      ' A fixed pitch ignores this writer entirely; otherwise the value is stored even when zero
      ' or negative, e.g. -1 stores -1 and sets km False.
      If (Me.kl.IsFixed = False) Then
        If (Value > 0.0) Then
          Me.km = True
        Else
          Me.km = False
        End If
        Me.kl.Value = Value
      End If
    End Set
  End Property

  Public Property isPitchF() As Boolean
    Get
      isPitchF = Me.kl.IsFixed
    End Get
    Set(Value As Boolean)
      Me.kl.IsFixed = Value
    End Set
  End Property
  Public ReadOnly Property RowPitch() As Double
    Get
      RowPitch = Me.RowPitchM / Me.m_Convert.SmallDimConversionFactor
    End Get
  End Property

  Public WriteOnly Property SetRowPitch() As Double
    Set(Value As Double)
      If (Me.kn.IsFixed = False) Then
        Me.kn.Value = Value
      End If
    End Set
  End Property
  Public Property RowPitchIn() As Double
    Get
      RowPitchIn = Me.RowPitchM / Me.m_Convert.MtoInCFac
    End Get
      Set(ByVal Value As Double)
          ' Converts inches to metres by multiplying; when isRowPitchF is True the write is
          ' silently dropped and the getter keeps returning the old value.
          If Me.kn.IsFixed = False Then Me.kn.Value = Value * Me.m_Convert.MtoInCFac
      End Set
  End Property
  Public Property isRowPitchF() As Boolean
    Get
      isRowPitchF = Me.kn.IsFixed
    End Get
    Set(Value As Boolean)
      Me.kn.IsFixed = Value
    End Set
  End Property
  Public ReadOnly Property BasePitch() As Double
    Get
      BasePitch = Me.BasePitchM / Me.m_Convert.SmallDimConversionFactor
    End Get
  End Property
  Public Property BasePitchIn() As Double
    Get
      BasePitchIn = Me.BasePitchM / Me.m_Convert.MtoInCFac
    End Get
    Set(Value As Double)
      ' Same rule as RowPitchIn: inches to metres, written only while the base pitch is not fixed.
      If (Me.ko.IsFixed = False) Then
        Me.ko.Value = Value * Me.m_Convert.MtoInCFac
      End If
    End Set
  End Property
  Public Property isBasePitchF() As Boolean
    Get
      isBasePitchF = Me.ko.IsFixed
    End Get
    Set(Value As Boolean)
      Me.ko.IsFixed = Value
    End Set
  End Property
  Public Property BasePitchMinIn() As Double
    Get
      BasePitchMinIn = Me.kp
    End Get
    Set(Value As Double)
      Me.kp = Value
    End Set
  End Property
  Public Property WeirLgtInletFt() As Double
    Get
      WeirLgtInletFt = he
    End Get
    Set(Value As Double)
      he = Value
    End Set
  End Property

  Public ReadOnly Property WeirLgtInletM() As Double
    Get
      ' Feet to metres by multiplying by the factor that the foot getters divide by.
      WeirLgtInletM = he * m_Convert.MtoFtCFac
    End Get
  End Property

  Public ReadOnly Property WeirLgtOutlet() As Double
    Get
      WeirLgtOutlet = Me.WeirLgtOutletM / Me.m_Convert.LengthConversionFactor
    End Get
  End Property

  Public Property WeirLgtOutletFt() As Double
    Get
      WeirLgtOutletFt = hf
    End Get
    Set(Value As Double)
      hf = Value
    End Set
  End Property

  Public ReadOnly Property WeirLgtOutletM() As Double
    Get
      WeirLgtOutletM = hf * m_Convert.MtoFtCFac
    End Get
  End Property

  Public ReadOnly Property WeirLgtOutletIn() As Double
    Get
      ' Feet to inches with a fixed 12 per foot, not a factor from m_Convert.
      WeirLgtOutletIn = hf * 12.0#
    End Get
  End Property

  Public Property WeirPrjLgtFt() As Double

    Get
      ' hg is returned only when abh is 1 and hg is positive; otherwise the outlet weir length
      ' stands in, e.g. abh 0 with hg 3 returns hf.
      If (Me.abh = 1 And Me.hg > 0.0#) Then
        WeirPrjLgtFt = Me.hg
      Else
        WeirPrjLgtFt = Me.WeirLgtOutletFt
      End If


    End Get
    Set(Value As Double)
      Me.hg = Value
    End Set
  End Property


  Public Property DCHeightAboveIn() As Double
    Get
      DCHeightAboveIn = hi
    End Get
    Set(Value As Double)
      hi = Value
    End Set
  End Property

  Public Property DCHeightBelowIn() As Double
    Get
      DCHeightBelowIn = hj
    End Get
    Set(Value As Double)
      hj = Value
    End Set
  End Property


  Public Property FWClearanceM() As Double
    Get
      FWClearanceM = bx
    End Get
    Set(Value As Double)
      bx = Value
    End Set
  End Property

  Public ReadOnly Property FWClearanceIn() As Double
    Get
      FWClearanceIn = Me.bx / Me.m_Convert.MtoInCFac
    End Get
  End Property
  Public Property ClearanceIn() As Double
    Get
      ClearanceIn = Me.hh
    End Get
      Set(ByVal Value As Double)
          Me.hh = Value
      End Set
  End Property
  Public ReadOnly Property Clearance() As Double
    Get
      ' Reads the flagged ej value in the height unit, independent of the hh field that
      ' ClearanceIn returns.
      Clearance = Me.ej.Value / Me.m_Convert.HeightConversionFactor
    End Get
  End Property
  Public Property isClearanceF() As Boolean
    Get
      isClearanceF = Me.ej.IsFixed
    End Get
    Set(Value As Boolean)
      Me.ej.IsFixed = Value
    End Set
  End Property
  Public ReadOnly Property WeirHt() As Double
    Get
      WeirHt = Me.dv / Me.m_Convert.HeightConversionFactor
    End Get
  End Property
  Public ReadOnly Property WeirHtIn() As Double
    Get
      WeirHtIn = Me.dv / Me.m_Convert.MtoInCFac
    End Get
  End Property
  Public ReadOnly Property WeirHtMM() As Double
    Get
      ' Metres to millimetres with a fixed factor of 1000.
      WeirHtMM = Me.dv * 1000.0#
    End Get
  End Property

  Public Property WeirHtM() As Double
    Get
      WeirHtM = Me.dv
    End Get
    Set(Value As Double)
      Me.dv = Value
    End Set
  End Property
  Public ReadOnly Property FreeAreaM2() As Double
    Get
      ' Any stored value of zero or below, including the unset default, yields 0.2, so
      ' FreeAreaSqFt and FreeArea never see zero or a negative value.
      If (Me.jr > 0.0#) Then
        FreeAreaM2 = Me.jr
      Else
        FreeAreaM2 = 0.2
      End If
    End Get
  End Property

  Public ReadOnly Property FreeAreaSqFt() As Double
    Get
      FreeAreaSqFt = Me.FreeAreaM2 / Me.m_Convert.M2toFt2CFac
    End Get
  End Property

  Public ReadOnly Property FreeArea() As Double
    Get
      FreeArea = Me.FreeAreaM2 / Me.m_Convert.AreaConversionFactor
    End Get
  End Property

  Public WriteOnly Property SetFreeAreaM2() As Double
    Set(Value As Double)
      ' Stored as given; a zero or negative value is not rejected here but is replaced by 0.2 when
      ' FreeAreaM2 is read.
      Me.jr = Value
    End Set
  End Property
  Public ReadOnly Property isPunchDown() As Boolean
    Get
      isPunchDown = Me.k
    End Get
  End Property
  Public WriteOnly Property isPunchDownSet() As Boolean
    Set(ByVal Value As Boolean)
      Me.k = Value
    End Set
  End Property

  Public Property NetRiseIn() As Double
    Get
      NetRiseIn = Me.kq
    End Get
    Set(Value As Double)
      Me.kq = Value
    End Set
  End Property
  Public Property ShiftedAreaSqFt() As Double
    Get
      ShiftedAreaSqFt = Me.jq
    End Get
    Set(Value As Double)
      Me.jq = Value
    End Set
  End Property
  Public ReadOnly Property ChordLgtOutletFt() As Double
    Get
      ' Converts the metric chord length with the same factor used for the weir lengths.
      ChordLgtOutletFt = Me.ChordLgtOutletM / Me.m_Convert.MtoFtCFac
    End Get
  End Property

  Public Property SpacingAboveIn() As Double
    Get
      SpacingAboveIn = Me.fb
    End Get
    Set(Value As Double)
      Me.fb = Value
    End Set
  End Property

  Public Property SpacingBelowIn() As Double
    Get
      SpacingBelowIn = Me.fc
    End Get
    Set(Value As Double)
      Me.fc = Value
    End Set
  End Property

  ''' <summary>
  ''' Returns the result of 'Spacing Above in' - 'Plate Height'
  ''' </summary> 
  Public ReadOnly Property CorrectedSpacingAboveIn() As Double
    Get
      ' With 24 in spacing and a plate height of 0.25 in, this gives 23.75; a plate taller than
      ' the spacing gives a negative result.
      CorrectedSpacingAboveIn = Me.SpacingAboveIn - Me.PlateHtIn
    End Get
  End Property
  ''' <summary>
  ''' Returns the result of 'Spacing Below in' - 'Plate Height'
  ''' </summary> 
  Public ReadOnly Property CorrectedSpacingBelowIn() As Double
    Get
      CorrectedSpacingBelowIn = Me.SpacingBelowIn - Me.PlateHtIn
    End Get
  End Property

  Public ReadOnly Property PctPlateOpenArea() As Double
    Get
      ' Guards against division by zero. For example, 0.1 m² under the plate and 0.4 m² open gives
      ' 100 * 0.1 / 0.4 = 25.
      If (Me.OpenAreaM2 > 0) Then
        PctPlateOpenArea = 100.0# * Me.OpenAreaUnderPlateM2 / Me.OpenAreaM2
      Else
        PctPlateOpenArea = 0
      End If

    End Get
  End Property

End Class
End Namespace
