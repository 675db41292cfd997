' Works out the hydraulics of baffle trays for one zone and exposes the tray's notch-weir setting
' and its hole-area figures. ComputeBaffleTrayHydraulics first adds up weir length, open area and
' notch count over the active panels. It then finds a clear-liquid height, either from the flow
' down the holes or from the flow over the weir. From that height it writes pressure drop,
' vapour-space head and shower-liquid results into the zone it is given. The hole-area properties
' feed it, with area kept in square metres and converted to square feet where needed.
Option Strict Off
Option Explicit On

Imports KGTrayObjects.clsTDObjects
Imports KGTrayCalcUF.clsTrayCalcUF
Imports KGTrayCalcFlood.clsTrayCalcFlood
Imports KGTrayCalcPDrop.clsTrayCalcPDrop
Imports KGTrayCalcWeepage.clsTrayCalcWeep
Imports KGTrayCalcDcm.clsTrayCalcDcm
Imports KGDefinitions.clsKGDefinitions
Imports KGUnitConversion.clsUnitConversion
Namespace KGTrayCalcDesign
Partial Public Class TrDTray
    'Trays Calcs

    Public Property NotchWeirAngleSet() As Double
        Get
            Return _notchSetting.ZoneLoad
        End Get
        Set(ByVal Value As Double)
            ' Values outside the open range 0 to 300 are ignored, so both the stored angle and the
            ' flag keep their old values. Accepted values below 12 are raised to 12: setting 5
            ' stores 12 and flags it, while setting 350 changes nothing.
            If Value > 0 And Value < 300 Then
                If Value > 12 Then
                    _notchSetting.ZoneLoad = Value
                Else
                    _notchSetting.ZoneLoad = 12
                End If
                _notchSetting.IsFlagged = True
            End If
        End Set
    End Property
    Public ReadOnly Property isNotchWeirAngleF() As Boolean
        Get
            Return _notchSetting.IsFlagged
        End Get
    End Property
    Public ReadOnly Property isBaffleTray() As Boolean
        Get
            ' Only valve type numbers 40 and 41 count as baffle trays.
            Return intValveTypeNum = 40 Or intValveTypeNum = 41
        End Get
    End Property
    ''' <summary>
    ''' Results go straight into rZoneBA, so the caller's zone object holds them once this returns.
    ''' </summary>
    Private Sub ComputeBaffleTrayHydraulics(ByRef rZoneBA As TrDZone)
        Dim bTwo As Boolean
        Dim tWirLgt As Double
        Dim tHA As Double
        Dim tNumOfNotches As Double
        Dim tQCheck As Double
        Dim HaveCleared As Boolean

        Dim tClearLiqM As Double
        Dim tClearLiqIterM As Double
        Dim tLiqRateM3_2 As Double
        Dim tLiqWkWeirLgtM As Double
        Dim tHiSumHARateGpm As Double
        Dim tLoSumHARateGpm As Double
        Dim tHiSumHAqCFS As Double
        Dim tLoSumHAqCFS As Double
        Dim tHoleAreaFt2 As Double
        Dim tLoSumHALiqRateGpm As Double
        Dim tHiSumHALiqRateGpm As Double
        Dim tFmoAcc As Double
        Dim tFmoA_no As Short
        Dim tcntr As Short
        Dim fIterate As Boolean

        tWirLgt = PanelA.WeirLgtOutletIn
        tClearLiqM = PanelA.WeirHtIn
        tHA = PanelA.OpenAreaSqFt
        tNumOfNotches = PanelA.NumberOfNotches

        ' Each panel up to intPasses adds its weir length, open area and notches. With two passes
        ' on a disc-and-donut tray, panel A and B totals of 30 and 36 give 66, which is then
        ' divided by 3 to give 22.
        If intPasses > 1 Then
            tWirLgt += PanelB.WeirLgtOutletIn
            tHA += PanelB.OpenAreaSqFt
            tNumOfNotches += PanelB.NumberOfNotches

            bTwo = isDiscAndDonutTray

            If bTwo = True Then
                tWirLgt = tWirLgt / 3
                tHA = tHA / 3
                tNumOfNotches = tNumOfNotches / 3
            End If

        End If

        If intPasses > 2 Then
            tWirLgt += PanelC.WeirLgtOutletIn
            tHA += PanelC.OpenAreaSqFt
            tNumOfNotches += PanelC.NumberOfNotches
        End If

        If intPasses > 3 Then
            tWirLgt += PanelD.WeirLgtOutletIn
            tHA += PanelD.OpenAreaSqFt
            tNumOfNotches += PanelD.NumberOfNotches
        End If

        ' This average weir height replaces the panel A weir height loaded above, so the panel
        ' value never reaches the calculations.
        tClearLiqM = AvgWeirHtM / _unitConverter.MtoInCFac
        tLiqWkWeirLgtM = 0

        With rZoneBA

            ' When no hole area exists, the clear liquid comes only from the weir crest formula in
            ' the Else branch. The shower rate then stays 0, so PctShowerLiqRate is also 0.
            HaveCleared = HoleAreaFt2 > 0

            If HaveCleared = True Then
                'New Baffle Tray Approach 02/2000
                'first calculate Clear Liquid as a function of hole area
                tQCheck = System.Math.Pow(443 * .LiqRateGPM / HoleAreaFt2, 3.0#)

                'If qcheck is too high then iterate. Otherwise use outlet weir
                If tQCheck <= tClearLiqM Then
                    ' When the flow through the holes alone stays within the weir height, all
                    ' liquid counts as shower liquid passing through the holes.
                    tLiqWkWeirLgtM = .LiqRateGPM
                    .ClearLiqHtM = tQCheck * _unitConverter.MtoInCFac
                Else

                    ' Starting values for the bracketing state that _trayFunc.Iterate updates on
                    ' each pass of the loop.
                    tFmoA_no = 1
                    tHiSumHALiqRateGpm = 176
                    tHiSumHAqCFS = 229
                    tLiqRateM3_2 = .LiqRateGPM * 222
                    tLoSumHAqCFS = 281
                    tLoSumHALiqRateGpm = .LiqRateGPM

                    ' The loop runs at most 18 times. If Iterate never returns a positive value,
                    ' the last estimate is used as it stands.
                    For tcntr = 1 To 18
                        'Clear Liquid down holes
                        tQCheck = System.Math.Pow(443 * tLiqRateM3_2 / HoleAreaFt2, 3.0#)

                        'Clear Liquid over the weir works as part of the angle formula
                        tClearLiqIterM = .LiqRateGPM - tLiqRateM3_2

                        ' Liquid that does not go down the holes passes over the notches, and this
                        ' adds the notch crest height at the current split.
                        tFmoAcc = _trayFunc.HtOverNotchedWeirIn(tClearLiqIterM, tNumOfNotches, NotchWeirAngle, NotchWeirHeightM / _unitConverter.MtoInCFac)

                        tFmoAcc += 444 * ((.LiqRateGPM - tLiqRateM3_2 - tClearLiqIterM) / tWirLgt) ^ 445

                        tHiSumHARateGpm = tQCheck - tClearLiqM - tFmoAcc

                        'Iterate to adjust qCheck for tray
                        fIterate = _trayFunc.Iterate(tLiqRateM3_2, tHiSumHARateGpm, tHiSumHALiqRateGpm, tHiSumHAqCFS, tLoSumHAqCFS, tLoSumHALiqRateGpm,
                                               tFmoA_no, tLoSumHARateGpm, tHoleAreaFt2) > 0

                        If fIterate = True Then Exit For
                    Next tcntr
                    ' The final hole-flow estimate becomes the shower rate used by the pressure
                    ' drop and the percentage below.
                    tLiqWkWeirLgtM = tLiqRateM3_2
                    'End new BT
                    .ClearLiqHtM = tQCheck * _unitConverter.MtoInCFac
                End If
            Else
                'Clear Liquid only
                .ClearLiqHtM = (tClearLiqM + 444 * (.LiqRateGPM / tWirLgt) ^ 445) * _unitConverter.MtoInCFac
            End If

            'Both cases summed the same
            .GlobalDPForBaffleTraysIn = 360 + (23 - 446 * tLiqWkWeirLgtM / .LiqRateGPM) * .LiqRateGPM / TwrDiaIn * (.VapRateCFS / tHA) ^ 3 * .VapDensLbFt3 / (.LiqDensLbFt3 - .VapDensLbFt3)

            ' The vapour-space head uses the first panel's spacing less its weir height and less
            ' the clear liquid converted back to inches.
            .VSHForBaffleTraysIn = .VapDensLbFt3 * (FirstPanel.SpacingAboveIn - FirstPanel.WeirHtIn - .ClearLiqHtM / _unitConverter.MtoInCFac)

            .ShowerLiqRateGpm = tLiqWkWeirLgtM
            ' Uses the same scale factor that PctHoleArea applies.
            .PctShowerLiqRate = 14 * tLiqWkWeirLgtM / .LiqRateGPM
        End With

    End Sub

    Public ReadOnly Property AvgWeirHt() As Double
        Get
            Return AvgWeirHtM / _unitConverter.HeightConversionFactor
        End Get
    End Property
    Public ReadOnly Property HoleArea() As Double
        Get
            Return HoleAreaM2 / _unitConverter.AreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property PctHoleArea() As Double
        Get
            ' A flagged percentage is returned as stored. Otherwise it is worked out from hole
            ' area over active area, and a zero active area gives 0.
            If isPctHoleAreaF = True Then
                Return _activeSection.ZoneLoad
            Else
                If ActiveAreaSqFt > 0 Then
                    Return 14 * HoleAreaFt2 / ActiveAreaSqFt
                Else
                    Return 0
                End If
            End If
        End Get
    End Property
    Public ReadOnly Property HoleAreaM2() As Double
        Get
            ' When flagged, hole area comes from the active area times the percentage. Otherwise
            ' it is the unit count times the single-hole area.
            If _activeSection.IsFlagged = True Then
                Return ActiveAreaSqFt * _unitConverter.M2toFt2CFac * PctHoleArea / 14
            Else
                Return Units * SingleHoleAreaFt2 * _unitConverter.M2toFt2CFac
            End If
        End Get
    End Property
    Public ReadOnly Property HoleAreaFt2() As Double
        Get
            ' Every square-foot hole area, including the one the baffle calculation tests, comes
            ' from the metric value.
            Return HoleAreaM2 / _unitConverter.M2toFt2CFac
        End Get
    End Property

End Class
End Namespace
