' Computes an area for a tray's valves and exposes the TrDTray valve options, net rise values,
' coverage and tray spacing. ComputeTrayValue picks one of three formulas from the valve type and
' dimple setting. One is a geometric formula driven by VG19NetRiseMm, one is a piecewise-linear
' fit over VG9NetRiseM, and one is a leg-based formula using hole diameter and tray thickness. The
' last two are capped by PushValveHoleArea. Most properties read or write a backing field or state
' object, and the read-only variants convert stored metric values by unit converter factors.
Option Explicit On
Imports KGTrayCalcDcm
Imports KGTrayObjects
Imports KGTrayCalcPDrop
Imports KGTrayCalcFlood
Imports GarvoNor
Imports KGTrayCalcUF
Imports AlleRio
Imports VelteRio
Imports Bootstrap

Namespace KGTrayCalcDesign

    Partial Public Class TrDTray

#Region " tds"
        ''' <summary>
        ''' Returns an area for the given valve type. Only the type and dimple setting come in as
        ''' arguments. The rise values, _pushValveTypeValue, TrayThkIn, HoleDiaIn and the current
        ''' intValveTypeNum (used by the cap) are read from the instance, so they must be set before
        ''' the call.
        ''' </summary>
        Private Function ComputeTrayValue(ByVal intValveTypeNumTmp As Short, ByVal isDimpledValveTmp As Boolean) As Double
            Dim area As Double
            Dim legHeight As Double
            Dim legWidth As Double
            Dim sideArea As Double
            Dim edgeTerm As Double
            Dim effRise As Double
            Dim effTerm As Double
            Dim taperTerm As Double
            Dim effTaperTerm As Double
            Dim riseMm As Double
            Dim offset As Double
            Dim reducedRise As Double

            ' This geometric branch returns its area without the PushValveHoleArea cap that the
            ' other two branches apply.
            If intValveTypeNumTmp = ConstantTable.[to](17) Or intValveTypeNumTmp = ConstantTable.[to](22) Then
                ' Angles are turned into trigonometric arguments by multiplying a table angle by
                ' Pi and dividing by ts(157). The same pattern is used for the Cos and Tan calls
                ' below.
                offset = ConstantTable.ts(198) * Math.Tan(ConstantTable.ts(100) * _unitConverter.Pi / ConstantTable.ts(157))
                riseMm = VG19NetRiseMm
                reducedRise = riseMm - ConstantTable.ts(25) * offset
                sideArea = _unitConverter.Pi * ConstantTable.ts(198) * reducedRise
                edgeTerm = (riseMm - offset) * ConstantTable.ts(199)
                effRise = riseMm - offset * (ConstantTable.ts(23) - ConstantTable.ts(25) * (ConstantTable.ts(23) + Math.Cos(ConstantTable.ts(200) * _unitConverter.Pi / ConstantTable.ts(157))))
                effTerm = effRise * ConstantTable.ts(201)
                taperTerm = (riseMm - offset) * (riseMm - offset) / Math.Tan(ConstantTable.ts(156) * _unitConverter.Pi / ConstantTable.ts(157))
                effTaperTerm = ConstantTable.ts(3) * effRise * effRise / Math.Tan(ConstantTable.ts(156) * _unitConverter.Pi / ConstantTable.ts(157))
                ' The rise is first reduced by the offset. The area then combines the side area,
                ' less the edge term, plus the two taper terms, less ts(3) times the
                ' effective-rise term.
                area = sideArea - edgeTerm + taperTerm - ConstantTable.ts(3) * effTerm + effTaperTerm
                ' The result is scaled by ts(151) and divided by M2toFt2CFac to reach the area
                ' unit used by the rest of this method.
                area = area * ConstantTable.ts(151) / _unitConverter.M2toFt2CFac
            Else
                If isDimpledValveTmp Or intValveTypeNumTmp = ConstantTable.[to](8) Or intValveTypeNumTmp = ConstantTable.[to](20) Or intValveTypeNumTmp = ConstantTable.[to](24) Then
                    ' With push valve type 1 the area is a fixed table value, independent of rise,
                    ' and the M2toFt2CFac division below is skipped.
                    If _pushValveTypeValue = 1 Then
                        area = ConstantTable.ts(202)
                    Else
                        ' Thresholds are tested from highest to lowest, so the first one the rise
                        ' reaches picks its line segment. Each segment is base + slope * (rise -
                        ' threshold) / divisor. For example, a rise exactly equal to ts(203) gives
                        ' area = ts(204).
                        If VG9NetRiseM >= ConstantTable.ts(203) Then
                            area = ConstantTable.ts(204) + ConstantTable.ts(205) * (VG9NetRiseM - ConstantTable.ts(203)) / ConstantTable.ts(206)
                        ElseIf VG9NetRiseM >= ConstantTable.ts(60) Then
                            area = ConstantTable.ts(207) + ConstantTable.ts(208) * (VG9NetRiseM - ConstantTable.ts(60)) / ConstantTable.ts(206)
                        ElseIf VG9NetRiseM >= ConstantTable.ts(59) Then
                            area = ConstantTable.ts(209) + ConstantTable.ts(210) * (VG9NetRiseM - ConstantTable.ts(59)) / ConstantTable.ts(19)
                        ElseIf VG9NetRiseM >= ConstantTable.ts(211) Then
                            area = ConstantTable.ts(212) + ConstantTable.ts(213) * (VG9NetRiseM - ConstantTable.ts(211)) / ConstantTable.ts(206)
                        Else
                            area = ConstantTable.ts(214) + ConstantTable.ts(215) * (VG9NetRiseM - ConstantTable.ts(58)) / ConstantTable.ts(206)
                        End If
                        ' Converts the interpolated area by M2toFt2CFac. This runs only for the
                        ' interpolated case, since the fixed push-type-1 value is used as stored.
                        area = area / _unitConverter.M2toFt2CFac
                    End If
                Else
                    ' Only push type 0 gets the first leg dimensions; any other value, not just 1,
                    ' takes the second set. Leg height shrinks as the tray thickness grows.
                    If _pushValveTypeValue = 0 Then
                        legHeight = ConstantTable.ts(216) - TrayThkIn / ConstantTable.ts(217)
                        legWidth = ConstantTable.ts(218)
                    Else
                        legHeight = ConstantTable.ts(219) - TrayThkIn / ConstantTable.ts(220)
                        legWidth = ConstantTable.ts(221)
                    End If
                    ' The hole perimeter less two table allowances multiplies the leg height. A
                    ' second perimeter-style term multiplies the leg width. The sum is divided by
                    ' ts(154), the same divisor PushValveHoleArea uses for VG19.
                    area = ((_unitConverter.Pi * HoleDiaIn - ConstantTable.ts(79) - ConstantTable.ts(69)) * legHeight + (_unitConverter.Pi * ConstantTable.ts(39) / ConstantTable.ts(3) - ConstantTable.ts(69)) * legWidth) / ConstantTable.ts(154)
                End If
                ' Caps both the dimpled/interpolated area and the leg-based area at the hole area
                ' for the current valve type.
                If area > PushValveHoleArea Then
                    area = PushValveHoleArea
                End If
            End If
            Return area
        End Function
#End Region

#Region " ds"
        ''' <summary>
        ''' Write-only setter; the value is kept in _lambdaValue for use elsewhere in the class.
        ''' </summary>
        Public WriteOnly Property LambdaSet() As Double
            Set(ByVal value As Double)
                _lambdaValue = value
            End Set
        End Property
        ''' <summary>
        ''' Flag indicating that the VG9NetRise input is present.
        ''' </summary>
        Public ReadOnly Property isVG9NetRiseF() As Boolean
            Get
                Return _vg9RiseState.IsFlagged
            End Get
        End Property
        ''' <summary>Net rise of VG9 type valve.</summary>
        Public ReadOnly Property VG9NetRise() As Double
            Get
                ' Converts the stored VG9NetRiseM to display units by dividing by the
                ' small-dimension factor. ComputeTrayValue uses the unconverted VG9NetRiseM.
                VG9NetRise = VG9NetRiseM / _unitConverter.SmallDimConversionFactor
            End Get
        End Property
        ''' <summary>
        ''' Flag indicating that the VG19NetRise input is present.
        ''' </summary>
        Public ReadOnly Property isVG19NetRiseF() As Boolean
            Get
                Return _vg19RiseState.IsFlagged
            End Get
        End Property
        ''' <summary>Net rise of VG19 type valve.</summary>
        Public ReadOnly Property VG19NetRise() As Double
            Get
                VG19NetRise = VG19NetRiseM / _unitConverter.SmallDimConversionFactor
            End Get
        End Property
        ''' <summary>Net rise of VG19 type valve, in mm</summary>
        Public ReadOnly Property VG19NetRiseMm() As Double
            Get
                ' ComputeTrayValue's geometric branch works on this value, which is the stored
                ' rise multiplied by ts(161).
                VG19NetRiseMm = VG19NetRiseM * ConstantTable.ts(161)
            End Get
        End Property
        ''' <summary>
        ''' Upper limit for ComputeTrayValue. It is chosen from the instance's intValveTypeNum, not
        ''' from the type argument passed to that method. Type to(5) and VG19 valves get their own
        ''' values; every other type shares ts(232).
        ''' </summary>
        Private ReadOnly Property PushValveHoleArea() As Double
            Get
                Dim retpp As Double
                If intValveTypeNum = ConstantTable.[to](5) Then
                    retpp = ConstantTable.ts(230)
                ElseIf isVG19() Then
                    retpp = _trayFunc.CircleAreaCalc(ConstantTable.ts(231)) / ConstantTable.ts(154)
                Else
                    retpp = ConstantTable.ts(232)
                End If
                Return retpp
            End Get
        End Property
        ''' <summary>Smallest percentage coverage over the tray's panels, unless an override is given.</summary>
        Public ReadOnly Property pctCoverage() As Double
            Get
                ' With an override flag the stored override is returned as is. Otherwise the
                ' minimum over the panels in use is returned.
                Dim lclRet As Double
                If ispctCoverageF Then
                    lclRet = _coverageOverride.ZoneLoad
                Else
                    lclRet = FirstPanel.pctCoverage
                    ' _trayType sets how many panels join the minimum. For example, _trayType 3
                    ' with coverages 40, 35 and 50 returns 35. Any value above 4 compares both the
                    ' fifth and sixth panels.
                    If _trayType > 1 Then
                        If lclRet > SecondPanel.pctCoverage Then lclRet = SecondPanel.pctCoverage
                    End If
                    If _trayType > 2 Then
                        If lclRet > ThirdPanel.pctCoverage Then lclRet = ThirdPanel.pctCoverage
                    End If
                    If _trayType > 3 Then
                        If lclRet > FourthPanel.pctCoverage Then lclRet = FourthPanel.pctCoverage
                    End If
                    If _trayType > 4 Then
                        If lclRet > FifthPanel.pctCoverage Then
                            lclRet = FifthPanel.pctCoverage
                        End If
                        If lclRet > SixthPanel.pctCoverage Then
                            lclRet = SixthPanel.pctCoverage
                        End If
                    End If
                End If
                Return lclRet
            End Get
        End Property
        Public ReadOnly Property ispctCoverageF() As Boolean
            Get
                ' Competitor designs never report an override, so pctCoverage always falls back to
                ' the panel minimum for them.
                If isCompetitorDesign Then
                    Return False
                Else
                    Return _coverageOverride.IsFlagged
                End If
            End Get
        End Property
        Public ReadOnly Property isAntiSpinValve() As Boolean
            Get
                ' Shares _isBeOpen with isSpinValve, so the two properties are always opposite.
                Return Not _isBeOpen
            End Get
        End Property
        Public Property isSpinValve() As Boolean
            Get
                Return _isBeOpen
            End Get
            Set(ByVal Value As Boolean)
                _isBeOpen = Value
            End Set
        End Property
        Public Property isSpinF() As Boolean
            Get
                ' Backed by _hasAntiSpinOption, a separate field from _isBeOpen, so setting it
                ' does not change isSpinValve or isAntiSpinValve.
                Return _hasAntiSpinOption
            End Get
            Set(ByVal Value As Boolean)
                _hasAntiSpinOption = Value
            End Set
        End Property
        Public ReadOnly Property isDimpledValve() As Boolean
            Get
                ' Reading and writing are split between this property and isDimpledValveSet, which
                ' share _dimpledValveOn. ComputeTrayValue takes the dimple setting as a parameter
                ' rather than reading this field.
                Return _dimpledValveOn
            End Get
        End Property
        Public WriteOnly Property isDimpledValveSet() As Boolean
            Set(ByVal Value As Boolean)
                _dimpledValveOn = Value
            End Set
        End Property
        Public Property isDimpleF() As Boolean
            Get
                Return _dimpleFlag
            End Get
            Set(ByVal Value As Boolean)
                _dimpleFlag = Value
            End Set
        End Property
        Public ReadOnly Property isRoundR() As Boolean
            Get
                ' Read side of _isBhSet; writes go through isRoundRSet.
                Return _isBhSet
            End Get
        End Property
        Public WriteOnly Property isRoundRSet() As Boolean
            Set(ByVal Value As Boolean)
                _isBhSet = Value
            End Set
        End Property
        Public ReadOnly Property isNotRoundA() As Boolean
            Get
                ' Read side of _isBiSet; writes go through isNotRoundASet.
                Return _isBiSet
            End Get
        End Property
        Public WriteOnly Property isNotRoundASet() As Boolean
            Set(ByVal Value As Boolean)
                _isBiSet = Value
            End Set
        End Property
        Public Property isCalculationNeed() As Boolean
            Get
                ' Plain flag stored in _calculationNeeded; this code neither sets nor clears it on
                ' its own.
                Return _calculationNeeded
            End Get
            Set(ByVal Value As Boolean)
                _calculationNeeded = Value
            End Set
        End Property
#End Region

#Region " dd"
        Public ReadOnly Property SpacingBelow() As Double
            Get
                ' Stored spacing is in metres and is divided by the height factor for display;
                ' SpacingBelowIn divides by MtoInCFac instead.
                Return SpacingBelowM / _unitConverter.HeightConversionFactor
            End Get
        End Property
        Public ReadOnly Property SpacingBelowIn() As Double
            Get
                SpacingBelowIn = SpacingBelowM / _unitConverter.MtoInCFac
            End Get
        End Property
        Public Property SpacingBelowM() As Double
            Get
                ' Kept in the ZoneLoad of _spacingBelowState, and also used as the fallback for
                ' SpacingAboveM.
                Return _spacingBelowState.ZoneLoad
            End Get
            Set(ByVal Value As Double)
                _spacingBelowState.ZoneLoad = Value
            End Set
        End Property
        Public ReadOnly Property SpacingAbove() As Double
            Get
                Return SpacingAboveM / _unitConverter.HeightConversionFactor
            End Get
        End Property
        Public ReadOnly Property SpacingAboveIn() As Double
            Get
                Return SpacingAboveM / _unitConverter.MtoInCFac
            End Get
        End Property
        Public Property SpacingAboveM() As Double
            Get

                ' Zero or a negative value means no separate spacing above, so the below spacing
                ' is returned. For example, 0 with SpacingBelowM = 0.6 gives 0.6, while a stored
                ' 0.5 gives 0.5.
                If _spacingAboveValue > 0 Then
                    SpacingAboveM = _spacingAboveValue
                Else
                    Return SpacingBelowM
                End If

            End Get
            Set(ByVal Value As Double)
                _spacingAboveValue = Value
            End Set
        End Property
        Public ReadOnly Property isNyeTrays() As Boolean
            Get
                ' Read-only view of _isHoleFlag.
                Return _isHoleFlag
            End Get
        End Property
        ''' <summary>
        ''' Indicates Super Fractionation trays
        ''' </summary>
        Public Property isSuperFracTrays() As Boolean
            Get
                Return _superFracFlag
            End Get
            Set(ByVal Value As Boolean)
                _superFracFlag = Value
            End Set
        End Property
        Public Property isNewSieveModel() As Boolean
            Get
                ' Flag stored in _isCfSet.
                Return _isCfSet
            End Get
            Set(ByVal Value As Boolean)
                _isCfSet = Value
            End Set
        End Property
#End Region

    End Class

End Namespace
