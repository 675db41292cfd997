' Exposes a tray's row pitch, minimum pitch and per-panel net rise, converting between stored
' values and the units in use through _unitConverter. Row pitch is either the stored override
' value or the smallest pitch among the panels the tray type uses, and writing RowPitchM stores
' the override and, under a flagged net-rise setting, raises the override, units and panel flags.
' Net rise is chosen per panel from overrides, valve type, competitor mode or a blend of light and
' heavy unit rises. Each getter recomputes from current state, so a setting changed beforehand is
' reflected on the next read.
Option Strict Off
Option Explicit On

Imports System
Imports KGTrayObjects
Imports System.Math

Namespace KGTrayCalcDesign

    Partial Public Class TrDTray


#Region "TrDTray Local Variables"

#End Region

#Region " Downcomer Data Input and Output declarations"

        ''' <summary>
        ''' In competitor mode the pitch always reads as flagged; otherwise it follows the net-rise
        ''' setting's flag rather than the row-pitch override.
        ''' </summary>
        Public ReadOnly Property isPitchF() As Boolean
            Get
                If isCompetitorDesign = True Then
                    isPitchF = True
                Else
                    isPitchF = _netRiseSetting.IsFlagged
                End If

            End Get
        End Property


#End Region

#Region " Panel Data Input and Output declarations"

        ''' <summary>
        ''' Scales RowPitchM by the small-dimension factor, so it shares RowPitchIn's choice between
        ''' override and panel minimum.
        ''' </summary>
        Public ReadOnly Property RowPitch() As Double
            Get
                RowPitch = RowPitchM / _unitConverter.SmallDimConversionFactor

            End Get

        End Property

        Public ReadOnly Property RowPitchIn() As Double
            Get
                ' A flagged override wins outright and the panels are not consulted; the stored
                ' ZoneLoad is divided by MtoInCFac, the inverse of RowPitchM's getter.
                If _rowPitchOverride.IsFlagged = True Then
                    RowPitchIn = _rowPitchOverride.ZoneLoad / _unitConverter.MtoInCFac

                Else

                    ' Without an override the tightest pitch governs, taken over panels one
                    ' through the count implied by _trayType, e.g. type 2 with panel pitches 3.0
                    ' and 2.5 yields 2.5.
                    RowPitchIn = FirstPanel.RowPitchIn
                    If _trayType > 1 Then
                        If RowPitchIn > SecondPanel.RowPitchIn Then RowPitchIn = SecondPanel.RowPitchIn
                    End If

                    If _trayType > 2 Then
                        If RowPitchIn > ThirdPanel.RowPitchIn Then RowPitchIn = ThirdPanel.RowPitchIn
                    End If

                    If _trayType > 3 Then
                        If RowPitchIn > FourthPanel.RowPitchIn Then RowPitchIn = FourthPanel.RowPitchIn
                    End If

                    ' Above type 4 the fifth and sixth panels join together, so no type includes
                    ' the fifth panel alone.
                    If _trayType > 4 Then
                        If RowPitchIn > FifthPanel.RowPitchIn Then RowPitchIn = FifthPanel.RowPitchIn
                        If RowPitchIn > SixthPanel.RowPitchIn Then RowPitchIn = SixthPanel.RowPitchIn
                    End If

                End If

            End Get
        End Property

        Public Property RowPitchM() As Double
            Get
                RowPitchM = RowPitchIn * _unitConverter.MtoInCFac

            End Get

            Set(ByVal Value As Double)
                ' A positive value is stored as the override amount, but it only takes effect once
                ' IsFlagged is set, which here depends on the net-rise setting being flagged.
                If (Value > 0) Then
                    _rowPitchOverride.ZoneLoad = Value
                    If _netRiseSetting.IsFlagged Then
                        _rowPitchOverride.IsFlagged = True
                        _unitsOverride.IsFlagged = True
                        _panelSettingX.IsFlagged = True
                    End If
                Else
                    _rowPitchOverride.IsFlagged = True
                End If

            End Set
        End Property
#End Region   'tray variables

#Region "Minimum Pitch, Spacing, Tray Dimensions etc."

        Public ReadOnly Property PitchMinIn() As Double
            Get

                Dim Pitchtemp As Double
                If _capIdSpec.IsFlagged Then

                    ' A flagged cap-size spec replaces the nominal cap size as the input to the
                    ' thresholds below.
                    Pitchtemp = _capIdSpec.ZoneLoad / _unitConverter.MtoInCFac


                Else

                    Pitchtemp = Me.NominalCapSizeIn
                End If


                ' Thresholds run in order and the first match exits, e.g. a cap size of 5 gives 7
                ' and a size of 20 gives 53.5.
                If Pitchtemp < 7 Then
                    PitchMinIn = 7
                    Exit Property
                End If

                If Pitchtemp < 52 Then
                    PitchMinIn = 53.5
                    Exit Property
                End If

                If Pitchtemp < 11 Then
                    PitchMinIn = 12

                Else
                    PitchMinIn = 16
                End If


            End Get

        End Property

#End Region  'min pitch, spacing, and tray dimensions

#Region "Read in tray calc results"

#Region "Net Rise"

        ''' <summary>
        ''' Converts NetRiseM for the same panel by dividing by MtoInCFac.
        ''' </summary>
        Private ReadOnly Property NetRiseInches(ByVal Pnl As KGTrayObjects.Panel) As Double
            Get
                NetRiseInches = NetRiseM(Pnl) / _unitConverter.MtoInCFac
            End Get
        End Property

        '''''''''' Read in the net rise based on the current segements or passes
        ReadOnly Property NetRise(ByVal Pnl As KGTrayObjects.Panel) As Double
            Get
                ' Multiplies by MtoInCFac and divides by the small-dimension factor to reach input
                ' units.
                NetRise = NetRiseStdIn(Pnl) * _unitConverter.MtoInCFac / (_unitConverter.SmallDimConversionFactor) 'conversion from m to input units
            End Get
        End Property

        Property NetRiseM(ByVal Pnl As KGTrayObjects.Panel) As Double
            Get
                Dim ntrstd As Double
                Dim rise As Double


                ' Under the activator-angle override an explicitly flagged net rise takes
                ' priority, then the FST valve type, then the segment index for type 17.
                If _activatorAngleOverride Then
                    If isNetRiseF Then
                        ntrstd = _netRiseStdSetting.ZoneLoad

                    ElseIf intValveTypeNum = TrayCalcDesign.cBaseFSTTrayNum Then 'vlv type 8 is FSTrays
                        ntrstd = sFST
                    Else
                        If (intValveTypeNum = 17) Then

                            'switch for choosing value based on Segment selection
                            Select Case _netRiseIndex
                                ' An index outside 0 to 8 matches no case and leaves ntrstd at its
                                ' default of zero; index 8 reuses the same value as index 5.
                                Case 0 'Valve-Grid
                                    ntrstd = sVG
                                Case 1 'Hydrofoil
                                    ntrstd = sHF
                                Case 2 'Delta-S5
                                    ntrstd = sC1HS
                                Case 3 'Delta-V5
                                    ntrstd = sC1HV
                                Case 4 'Delta-S6
                                    ntrstd = sC2HS
                                Case 5 'Delta-V6
                                    ntrstd = sC2HV
                                Case 6 'Delta-S7
                                    ntrstd = sC3HS
                                Case 7 'Delta-V7
                                    ntrstd = sC3HV
                                Case 8
                                    ntrstd = sC2HV
                            End Select

                        Else 'default small rise for competation
                            ' Other valve types fall back to a thickness-based small rise, scaled
                            ' by MtoInCFac as in the non-override path.
                            ntrstd = SmallNetRiseIn(TrayThkIn) * _unitConverter.MtoInCFac

                        End If
                    End If
                Else
                    'use competitors rise
                    If isCompetitorDesign = True Then
                        ' In competitor mode the computed competitor rise only picks between two
                        ' fixed values, with 7 as the cut-off.
                        If (intValveTypeNum = TrayCalcDesign.cBaseFSTTrayNum) Then 'vlv type 8 is FSTray
                            ntrstd = sVG 'Valve-Grid 
                        Else
                            ''''' use computed net rise  
                            If NetRiseCompIn < 7 Then
                                ntrstd = sHF   'Hydrofoil 
                            Else
                                ntrstd = sC2HV
                            End If
                        End If

                    Else

                        Select Case intValveTypeNum
                            Case 1, 2, 13
                                If isHeavies Then
                                    ' Blends by panel heavies percentage, e.g. pctHeavys 25 gives
                                    ' 0.75 of the light unit rise plus 0.25 of the heavy unit
                                    ' rise.
                                    rise = (1 - 0.01 * Pnl.pctHeavys) * LightUnitNetRiseIn + Pnl.pctHeavys * 0.01 * HeavyUnitNetRiseIn
                                Else
                                    rise = LightUnitNetRiseIn
                                End If
                                ntrstd = rise * _unitConverter.MtoInCFac
                            ' These valve types read the stored standard setting directly, the
                            ' same value the setter below writes.
                            Case 7, 8, 9, 10, 24
                                ntrstd = _netRiseStdSetting.ZoneLoad
                            Case Else
                                ntrstd = SmallNetRiseIn(TrayThkIn) * _unitConverter.MtoInCFac
                        End Select

                    End If


                End If


                ' The result does not depend on Pnl except in the heavies blend, so other paths
                ' give every panel the same rise.
                NetRiseM = ntrstd
            End Get
            Set(ByVal value As Double)
                ' Writes only the standard setting, which the getter reads back only for a flagged
                ' net rise or valve types 7, 8, 9, 10 and 24.
                SetDimension(_netRiseStdSetting, value)
            End Set

        End Property

#End Region 'Net Rise

#Region "Net Rise Index"

        ''''' get the index of the net rise for segments
        ''''' during the design case or after selected standard net rise
        Public ReadOnly Property intNetRiseIndexNew() As Short
            Get
                intNetRiseIndexNew = _netRiseIndex
            End Get
        End Property

#End Region 'Net Rise Index

#End Region

#Region "Input segments, passes and select panels with top most rows"

#Region "Input the number of seperators"

        Public ReadOnly Property isNoOfSeparatorsF() As Boolean
            Get
                isNoOfSeparatorsF = _noOfSeparatorsFlag
            End Get

        End Property

        Public ReadOnly Property intLUnitGa() As Short
            Get
                ' A bay count above 7 is returned as is; otherwise a fixed 26 or 27 is chosen by
                ' valve type.
                If _bayCount > 7 Then

                    intLUnitGa = _bayCount

                Else

                    If intValveTypeNum = 5 Or intValveTypeNum = 25 Then
                        intLUnitGa = 26
                    Else
                        intLUnitGa = 27
                    End If

                End If

            End Get
        End Property

#End Region

#End Region

    End Class

End Namespace
