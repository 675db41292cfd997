' Holds the tray's hole and manhole diameters and its open and percent open areas, deriving each
' from stored zone data, tray type flags and panel areas. The values are kept in SI units, and the
' engineering-unit and inch or ft2 forms are found by dividing by factors from _unitConverter.
' _holeData and _manholeData hold each diameter with a flag that marks it as fixed. pctOpenArea
' picks, in a set order, among a fixed value, a tower-area ratio for dualflow trays, an
' active-area ratio, or the flow-path value pctOpenArea1 or pctOpenArea2 chosen by GoverningTray.
Option Strict Off

Imports System.Math
Imports Bootstrap
Imports KGTrayObjects
Imports KGTrayCalcFlood
Imports GarvoNor
Imports KGTrayCalcPDrop
Imports KGTrayCalcUF
Imports KGTrayCalcDcm

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region " Variables "
    'Tower Variables
#End Region

#Region " Hole Diameter Properties "
    '-----------------------------------------------
    ' Hole Diameter
    '-----------------------------------------------
    Public Property HoleDiaM() As Double
        Get
            Dim holeDia As Double
            ' The first match wins. A flagged diameter comes from _holeData. A baffle tray with
            ' fixed percent hole area and fixed units gets a diameter derived from the hole area
            ' of one unit, scaled by ConstantTable.ts(21) and divided by Pi under the root. Any
            ' other case falls back to DefaultHoleDiaIn multiplied by MtoInCFac.
            If isHoleDiaF Then
                holeDia = _holeData.ZoneLoad
            ElseIf isBaffleTray And isPctHoleAreaF And isUnitsF Then
                Dim holeArea As Double = HoleAreaM2 / Units
                holeDia = Sqrt(ConstantTable.ts(21) * holeArea / _unitConverter.Pi)
            Else
                holeDia = DefaultHoleDiaIn * _unitConverter.MtoInCFac
            End If
            Return holeDia
        End Get
        Set(ByVal value As Double)
            SetDimension(_holeData, value)
        End Set
    End Property

    'Hole Diameter In Engineering Units
    Public ReadOnly Property HoleDia() As Double
        Get
            ' Hole diameter uses the small-dimension factor, while the manhole diameter uses the
            ' tower-diameter factor.
            Return Me.HoleDiaM / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    'is valve/ hol diameter fixed to standard dimensions
    Public ReadOnly Property isHoleDiaF() As Boolean
        Get
            ' Only baffle trays, dualflow trays and valve type [to](10) read the stored flag.
            ' Every other tray gets the same constant comparison, whatever _holeData holds.
            If isBaffleTray Or isDualflowTray Or intValveTypeNum = ConstantTable.[to](10) Then
                Return _holeData.IsFlagged
            End If
            Return ConstantTable.[to](7) <> 0
        End Get
    End Property

#End Region

#Region " Manhole Diameter Properties "
    '--------------------------------
    ' Manhole Diameter 
    '--------------------------------
    'Manhole Diameter In Inches
    Public ReadOnly Property ManholeDiaIn() As Double
        Get
            Return Me.ManholeDiaM / _unitConverter.MtoInCFac
        End Get
    End Property

    'Manhole Diameter In SI Units
    Public Property ManholeDiaM() As Double
        Get
            Return _manholeData.ZoneLoad
        End Get
        Set(ByVal Value As Double)
            ' Values above ts(0) are stored and capped at the tower diameter, so a 2.5 m input on
            ' a 2.0 m tower stores 2.0. Any other value resets the stored diameter, and the flag
            ' is set differently in each branch.
            If Value > ConstantTable.ts(0) Then
                _manholeData.ZoneLoad = Value
                If _manholeData.ZoneLoad > TowerDiameterM Then
                    _manholeData.ZoneLoad = TowerDiameterM
                End If
                _manholeData.IsFlagged = ConstantTable.[to](1) <> 0
            Else
                _manholeData.ZoneLoad = ConstantTable.ts(0)
                _manholeData.IsFlagged = ConstantTable.[to](7) <> 0
            End If
            ' The downcomers always receive the stored value, after capping or reset.
            Me.ManholeDiaInputStructure(_manholeData.ZoneLoad)
        End Set
    End Property 'Manhole Diameter In SI Units

    'Manhole Diameter In Engineering Units
    Public ReadOnly Property ManholeDia() As Double
        Get
            ' Engineering units here follow the tower-diameter conversion, not
            ' SmallDimConversionFactor.
            Return Me.ManholeDiaM / _unitConverter.TwrDiaConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Gives the flag last written by the ManholeDiaM setter.
    ''' </summary>
    Public ReadOnly Property isManholeDiaF() As Boolean
        Get
            Return _manholeData.IsFlagged
        End Get
    End Property
#End Region

#Region " Stored Area Properties "
    '------------------------------------------------------------------
    '   stored areas
    '------------------------------------------------------------------
    'true total open area in Engineering Units ft2
    Public ReadOnly Property OpenAreaSqFt() As Double
        Get
            ' OpenAreaM2 is the single stored source, and both OpenAreaSqFt and OpenArea convert
            ' from it with different factors.
            Return Me.OpenAreaM2 / _unitConverter.M2toFt2CFac
        End Get
    End Property

    'total open area in Engineering Units
    Public ReadOnly Property OpenArea() As Double
        Get
            Return Me.OpenAreaM2 / _unitConverter.AreaConversionFactor
        End Get
    End Property

#End Region

#Region " Percent Open Area Properties "
    ''' <summary>
    ''' Returns a panel open area in ft2. Kittel and disc-and-donut trays skip the type switch and
    ''' return SecondPanel directly. For other trays, _trayType offset by [to](1) selects which
    ''' panels are summed, some of them scaled by ts(3). Case 4 and any unlisted value leave
    ''' panelArea at the Double default of 0.
    ''' </summary>
    Private ReadOnly Property EffectiveDiameter() As Double
        Get
            Dim panelArea As Double
            If isKittelTray Or isDiscAndDonutTray Then
                Return SecondPanel.OpenAreaSqFt
            End If
            Select Case _trayType - ConstantTable.[to](1)
                Case 0
                    panelArea = FirstPanel.OpenAreaSqFt
                Case 1
                    panelArea = SecondPanel.OpenAreaSqFt * ConstantTable.ts(3)
                Case 2
                    panelArea = FirstPanel.OpenAreaSqFt + SecondPanel.OpenAreaSqFt + ThirdPanel.OpenAreaSqFt
                Case 3
                    panelArea = (ThirdPanel.OpenAreaSqFt + FourthPanel.OpenAreaSqFt) * ConstantTable.ts(3)
                Case 5
                    panelArea = (FourthPanel.OpenAreaSqFt + FifthPanel.OpenAreaSqFt + SixthPanel.OpenAreaSqFt) * ConstantTable.ts(3)
                Case 4
            End Select
            Return panelArea
        End Get
    End Property

    'Fixed PctOpenArea
    Public ReadOnly Property pctOpenArea() As Double
        Get
            Dim pctOpen As Double
            ' A fixed percent on a tray that is not a bubble cap tray wins first, taking
            ' _fallbackPctOpen when the activator angle override is set and otherwise
            ' CapSizeDim.ZoneLoad. Dualflow trays use open area over tower area, and the check
            ' guards against a tower area that is not positive.
            If ispctOpenAreaF And If(Me.isBubbleCapTray, 1, 0) = ConstantTable.[to](7) Then
                If _activatorAngleOverride Then
                    pctOpen = _fallbackPctOpen
                Else
                    pctOpen = CapSizeDim.ZoneLoad
                End If
            ElseIf isDualflowTray Then
                If Me.TwrAreaFt2 > ConstantTable.ts(0) Then
                    pctOpen = ConstantTable.ts(14) * OpenAreaSqFt / TwrAreaFt2
                Else
                    pctOpen = ConstantTable.ts(0)
                End If
            ElseIf Me.isOpenAreaF And If(Me.isCompetitorDesign, 1, 0) = ConstantTable.[to](7) And If(Me.isBaffleTray, 1, 0) = ConstantTable.[to](7) And ActiveArea > ConstantTable.ts(0) Then
                If Me.isBaffleTray Then
                    pctOpen = ConstantTable.ts(14) * OpenAreaSqFt / BaffleReferenceArea
                Else
                    pctOpen = ConstantTable.ts(14) * OpenAreaSqFt / ActiveAreaSqFt
                End If
            ElseIf GoverningTray() = ConstantTable.[to](1) Then
                pctOpen = pctOpenArea1
            Else
                pctOpen = pctOpenArea2
            End If
            Return pctOpen
        End Get
    End Property

    ''' <summary>
    ''' Write-only alias that forwards the value to SetpctOpenArea.
    ''' </summary>
    Public WriteOnly Property PctOpening() As Double
        Set(ByVal Value As Double)
            Me.SetpctOpenArea = Value
        End Set
    End Property

#End Region

#Region " Fixed / Desired pctOpenArea "
    '-----------------------------------------------------------------------------
    'fixed pctOpenArea
    '-----------------------------------------------------------------------------
    'Fixed PctOpenArea
    Public ReadOnly Property FixedPctOpenAreaQ() As Double
        Get
            Dim fixedPct As Double
            ' Returns the stored fallback percent only while the percent open area is flagged as
            ' fixed.
            If ispctOpenAreaF Then
                fixedPct = _fallbackPctOpen
            Else
                fixedPct = ConstantTable.ts(0)
            End If
            Return fixedPct
        End Get
    End Property

    'flow path area fixed open area
    Public ReadOnly Property pctOpenArea1() As Double
        Get
            Dim pathPct As Double
            If isBaffleTray Then
                ' pathPct stays 0 when the chosen area is not positive, so a zero area gives 0
                ' instead of a division result. A pass count of [to](3) measures against tower
                ' area, and other counts against BaffleReferenceArea.
                If Me.intPasses = ConstantTable.[to](3) Then
                    If Me.TwrAreaFt2 > ConstantTable.ts(0) Then
                        pathPct = ConstantTable.ts(14) * OpenAreaTray1 / TwrAreaFt2
                    End If
                Else
                    If Me.BaffleReferenceArea > ConstantTable.ts(0) Then
                        pathPct = ConstantTable.ts(14) * OpenAreaTray1 / BaffleReferenceArea
                    End If
                End If
            Else
                ' Trays other than baffle trays divide by the active area of path 1, asked for
                ' with the flag argument [to](7) <> 0. pathPct stays at its default when that area
                ' is not positive.
                If ActiveArea1SqFt(ConstantTable.[to](7) <> 0) > ConstantTable.ts(0) Then
                    pathPct = ConstantTable.ts(14) * OpenAreaTray1 / ActiveArea1SqFt(ConstantTable.[to](7) <> 0)
                End If
            End If
            Return pathPct
        End Get
    End Property
#End Region
End Class
End Namespace
