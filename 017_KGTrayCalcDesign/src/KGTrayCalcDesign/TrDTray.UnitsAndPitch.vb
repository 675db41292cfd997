' Computes a tray's unit count, unit density, open-area percentage and pitch values, converting
' between internal values and display units through _unitConverter. The pitch is kept in
' _netRiseSetting.ZoneLoad as PitchIn times MtoInCFac, which is the value PitchM returns, and
' every pitch property reads from PitchIn. Setting a positive pitch clears the unit-count, density
' and valve flags, except on dual-flow trays, so the pitch then drives the unit count. Units picks
' one of several sources in a fixed order of precedence.
Imports System.Math
Imports KGTrayCalc
Imports KGTrayCalcGlobals
Imports KGTrayObjects
Imports VelteRio

Namespace KGTrayCalcDesign
Partial Public Class TrDTray
#Region "TowerInputs"

#Region "Passes"
#End Region

#Region "ValveType"
#End Region

#Region "units, flow path"

#End Region

#End Region

    ''' <summary>
    ''' The reference area depends on tray kind: tower area for two-pass baffle trays,
    ''' BaffleReferenceArea for other baffle trays, and ActiveArea2SqFt(True) otherwise. When the
    ''' chosen area is not positive, no Return runs and the property yields 0. For example,
    ''' EffectiveDiameter 2 over an area of 40 gives 5.
    ''' </summary>
    Public ReadOnly Property pctOpenArea2 As Double
        Get
            If isBaffleTray Then
                If intPasses = 2 Then
                    If TwrAreaFt2 > 0 Then Return 100 * EffectiveDiameter / TwrAreaFt2
                Else
                    If BaffleReferenceArea > 0 Then Return 100 * EffectiveDiameter / BaffleReferenceArea
                End If
            Else
                If ActiveArea2SqFt(True) > 0 Then Return 100 * EffectiveDiameter / ActiveArea2SqFt(True)
            End If
        End Get
    End Property

    ''' <summary>
    ''' This shares CapSizeDim.IsFlagged, which the PitchIn setter can also clear.
    ''' </summary>
    Public Property ispctOpenAreaF As Boolean
        Get
            Return CapSizeDim.IsFlagged
        End Get
        Set(Value As Boolean)
            CapSizeDim.IsFlagged = Value
        End Set
    End Property

#Region "Units"

    Public ReadOnly Property UFCyliderArea As Double
        Get
            Return 50 * _unitConverter.MtoFtCFac / _unitConverter.AreaConversionFactor
        End Get
    End Property

    Public ReadOnly Property Units As Double
        Get
            ' An override wins even over baffle hole data. The governing tray is used only when
            ' neither of the first two cases applies.
            If _unitsOverride.IsFlagged Then
                Return _unitsOverride.ZoneLoad
            ElseIf isBaffleTray And isPctHoleAreaF And isHoleDiaF Then
                ' This is the number of holes that fit in the total hole area; for example, 0.5
                ' divided by 0.005 gives 100.
                Return HoleAreaFt2 / SingleHoleAreaFt2
            ElseIf GoverningTray() = 0 Then
                Return UnitsTray1(True)
            Else
                Return UnitsTray2(True)
            End If
        End Get
    End Property

    Public ReadOnly Property DisplayedUnits As Double
        Get
            If isFlexiproTray Then

                ' Flexipro trays report UnitsFP in place of the computed Units.
                Return UnitsFP
            Else
                Return Units
            End If

        End Get
    End Property

    Public ReadOnly Property isUnitsF As Boolean
        Get
            ' Competitor designs always report the count as fixed, whatever the override flag
            ' says.
            If isCompetitorDesign Then
                Return True
            Else
                Return _unitsOverride.IsFlagged
            End If
        End Get
    End Property

#Region "DensUnits"

    Public ReadOnly Property UnitsDens() As Double
        Get
            Return UnitsDenspSqFt / _unitConverter.M2toFt2CFac / _unitConverter.UnitDensityConversionFactor
        End Get
    End Property

    Public Property UnitsDensPM2() As Double
        Get
            Return UnitsDenspSqFt / _unitConverter.M2toFt2CFac
        End Get
        Set(ByVal value As Double)
            ' The setter multiplies by M2toFt2CFac, undoing the getter's division, before storing
            ' through _panelSettingX.
            SetDimension(_panelSettingX, value * _unitConverter.M2toFt2CFac)
        End Set
    End Property


    Private ReadOnly Property ActiveArea1Ratio() As Double
        Get
            ' This checks the area from the True call but divides by the area from the False call.
            ' It returns 0 when the checked area is not positive.
            If ActiveArea1SqFt(True) > 0 Then Return UnitsTray1(True) / ActiveArea1SqFt(False)
        End Get
    End Property

    Private ReadOnly Property ActiveArea2Ratio() As Double
        Get
            If ActiveArea2SqFt(True) > 0 Then Return UnitsTray2(True) / ActiveArea2SqFt(False)
        End Get
    End Property

    Public ReadOnly Property isUnitsDensF As Boolean
        Get
            If isCompetitorDesign Then
                Return True
            Else
                Return _panelSettingX.IsFlagged
            End If
        End Get
    End Property


#End Region


#End Region

#Region "TrayLayout"

    Public Property PitchIn As Double
        Get
            Return _netRiseSetting.ZoneLoad / _unitConverter.MtoInCFac
        End Get
        Set(Value As Double)

            ' A pitch that is not positive leaves the stored value unchanged but still marks the
            ' pitch as set.
            If (Value) > 0 Then

                _netRiseSetting.ZoneLoad = Value * _unitConverter.MtoInCFac
                _netRiseSetting.IsFlagged = True

                ' A new pitch releases the unit-count and density settings, so the pitch drives
                ' the count. Dual-flow trays keep their flags, as in PitchFPIn.
                If isDualflowTray = False Then
                    If (isFixedValves() = False) Or (isFixedValves() And isNetRiseF) Then
                        _fixedValveSetting.IsFlagged = False
                        CapSizeDim.IsFlagged = False
                    End If
                    _panelSettingX.IsFlagged = False
                    _unitsOverride.IsFlagged = False
                End If

            Else
                _netRiseSetting.IsFlagged = True
            End If

        End Set

    End Property

    Public ReadOnly Property Pitch As Double
        Get
            ' This converts to display small-dimension units.
            Return PitchIn * _unitConverter.MtoInCFac / _unitConverter.SmallDimConversionFactor
        End Get

    End Property

    Public Property PitchM As Double
        Get
            Return PitchIn * _unitConverter.MtoInCFac
        End Get
        Set(ByVal value As Double)
            ' The setter goes through PitchIn, so setting it in metres also triggers the same flag
            ' clearing.
            PitchIn = value / _unitConverter.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property PitchStepM As Double
        Get
            Return PitchStepIn * _unitConverter.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property PitchStepIn As Double
        Get
            If intValveTypeNum = 2 Or isMiniValve() Then

                ' Valve type 2 and mini valves use a triangular layout, where the row step is
                ' sqrt(3)/2 of the pitch; for example, a 3 in pitch gives about 2.598 in.
                Return Sqrt(3) * PitchIn / 2

            Else

                If isFlexiproTray Then
                    Return RowPitchFPIn
                Else

                    Return RowPitchIn
                End If

            End If

        End Get
    End Property

    Public ReadOnly Property BasePitchM As Double
        Get
            Return BasePitchIn * _unitConverter.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property BasePitch As Double
        Get
            ' This converts the metre base pitch to display small-dimension units.
            Return BasePitchM / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

#End Region

End Class
End Namespace
