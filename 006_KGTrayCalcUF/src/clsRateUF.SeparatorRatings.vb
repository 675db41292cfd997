Option Strict Off
Option Explicit On

''' <summary>
''' The separator-tray ratings the tray design calls. No correlation for them stands in the
''' program's files, so each is the plainest form of its name: percent of flood = 100 x C-factor /
''' C-factor at flood, percent weep = 100 x C-factor / CsWeep, weir crests by Francis' formula
''' (0.75 m x (m3/s per m of rim) ^ (2/3)) and heads as velocity heads.
''' </summary>
Partial Public Class clsRateUF

#Region "Separator geometry"
    Public Function SeparatorAreaFt2(SepDiaM As Double) As Double
        SeparatorAreaFt2 = DcmAreaM2(SepDiaM) / UnitConv.M2toFt2CFac
    End Function

    ''' <summary>Rows of slots on a separator: one per 0.1 m of separator height.</summary>
    Public Function intRowsOfSlots(SpacingM As Double) As Short
        intRowsOfSlots = Int(SeparatorHtMCalc(SpacingM) / 0.1)
    End Function
#End Region

#Region "Flood and weep"
    ''' <summary>C-factor at flood (ft/s): Souders-Brown, 0.35 ft/s at 24 in spacing, with the root of the spacing.</summary>
    Private Function CsFloodFtS(SpacingIn As Double) As Double
        CsFloodFtS = 0.35 * Math.Sqrt(SpacingIn / 24)
    End Function

    ''' <summary>C-factor of the tray on the tower area (ft/s).</summary>
    Private Function CFactorTrayFtS(Tray As wTray) As Double
        CFactorTrayFtS = Tray.VapRateCFS * Math.Sqrt(Tray.VapDensFact) / (UnitConv.Pi * Tray.TwrDiaFt ^ 2 / 4)
    End Function

    Public Function PctEntrainmentFloodDRC(Angle As Double, SpacingIn As Double, CFactorFtS As Double, LiqRateSepGPM As Double) As Double
        PctEntrainmentFloodDRC = 100 * CFactorFtS / CsFloodFtS(SpacingIn)
    End Function

    Public Function PctEntrainmentFloodVNIFTMod(Angle As Double, SpacingIn As Double, CFactorFtS As Double, LiqRateSepGPM As Double) As Double
        PctEntrainmentFloodVNIFTMod = 100 * CFactorFtS / CsFloodFtS(SpacingIn)
    End Function

    Public Function PctEntrainmentFloodUF2(Angle As Double, SpacingIn As Double, CFactorFtS As Double, LiqRateSepGPM As Double) As Double
        PctEntrainmentFloodUF2 = 100 * CFactorFtS / CsFloodFtS(SpacingIn)
    End Function

    Public Function PctEntrainmentFloodVNIFT(Tray As wTray, SpacingM As Double) As Double
        PctEntrainmentFloodVNIFT = 100 * CFactorTrayFtS(Tray) / CsFloodFtS(SpacingM / UnitConv.MtoInCFac)
    End Function

    Public Function PctEntrainmentFloodLowLiquid(CFactorFtS As Double, LiqRateSepGPM As Double) As Double
        PctEntrainmentFloodLowLiquid = 100 * CFactorFtS / CsFloodFtS(24)
    End Function

    ''' <summary>The design reads the C-factor at 100 % weep back as 100 x C-factor / PctWeep, which is CsWeep.</summary>
    Public Function PctWeep(Angle As Double, CFactorFtS As Double, LiqRateSepGPM As Double) As Double
        PctWeep = 100 * CFactorFtS / CsWeep(Angle, LiqRateSepGPM)
    End Function

    Public Function PctWeepLowLiquid(CFactorFtS As Double, LiqRateSepGPM As Double) As Double
        PctWeepLowLiquid = PctWeep(0, CFactorFtS, LiqRateSepGPM)
    End Function

    ''' <summary>Turndown: the weep C-factor at the tray's activator angle as a percent of the tray's C-factor.</summary>
    Public Function PctTurnDownUFCalc(Tray As wTray) As Double
        PctTurnDownUFCalc = 100 * CsWeep(Tray.ActivatorAngle, Tray.LiqRateSepGPM) / CFactorTrayFtS(Tray)
    End Function
#End Region

#Region "Liquid heads and pressure drop"
    ''' <summary>Zone 1: Francis crest of the separator's liquid over the downcomer rim (pi x D).</summary>
    Public Function LiqHeadZone1In(DcmDiaM As Double, LiqRateSepGPM As Double) As Double
        LiqHeadZone1In = 0.75 * (LiqRateSepGPM * 0.0000630901964 / (UnitConv.Pi * DcmDiaM)) ^ (2 / 3) / UnitConv.MtoInCFac
    End Function

    ''' <summary>Zone 2: velocity head of the liquid in the downcomer, u^2 / 2g.</summary>
    Public Function LiqHeadZone2In(DcmDiaM As Double, LiqRateSepGPM As Double) As Double
        LiqHeadZone2In = (LiqRateSepGPM * 0.0000630901964 / DcmAreaM2(DcmDiaM)) ^ 2 / (2 * UF.GSI) / UnitConv.MtoInCFac
    End Function

    ''' <summary>Zone 3: both heads together.</summary>
    Public Function LiqHeadZone3In(DcmDiaM As Double, LiqRateSepGPM As Double) As Double
        LiqHeadZone3In = LiqHeadZone1In(DcmDiaM, LiqRateSepGPM) + LiqHeadZone2In(DcmDiaM, LiqRateSepGPM)
    End Function

    ''' <summary>Clear liquid: Francis crest of the tray's liquid over the tower circumference.</summary>
    Public Function UFClearLiqHtM(Tray As wTray) As Double
        UFClearLiqHtM = 0.75 * (Tray.LiqRateM3S / (UnitConv.Pi * Tray.TwrDiaM)) ^ (2 / 3)
    End Function

    ''' <summary>
    ''' Tray drop (mmHg): the vapour's velocity head on the tower area plus the clear liquid's head.
    ''' The unit code is not used.
    ''' </summary>
    Public Function UFPressureDropCalcmmHg(intUnits As Short, Tray As wTray) As Double
        Dim VapVelMS As Double = Tray.VapRateM3S / DcmAreaM2(Tray.TwrDiaM)
        UFPressureDropCalcmmHg = (Tray.VapDensKgM3 * VapVelMS ^ 2 / 2 + Tray.LiqDensKgM3 * UF.GSI * UFClearLiqHtM(Tray)) / 133.322
    End Function
#End Region

End Class
