Imports System.Math
Imports KGTrayObjects
Imports App.Dynamic

Namespace KGTrayCalcPDrop
Partial Public Class DryPressureDrop

#Region " Dry drop coefficients "

    ''' <summary>
    ''' Weir-height factor of a sieve panel (ParS6): the share of the weir height that counts as
    ''' clear liquid in the wet drop, taken as the deck's solid fraction, 1 - open area / 100.
    ''' The hole diameter does not enter this form.
    ''' </summary>
    Friend Function WeirHtFactor(ByVal dblPctOpenArea As Double, ByVal dblHoleDiaIn As Double) As Double
        Return 1 - dblPctOpenArea / 100
    End Function

    ''' <summary>
    ''' Orifice coefficient of a perforated deck, so that the dry drop in inches of liquid is
    ''' OrificeCoef * Fs^2 / liquid density (Fs the hole F-factor, ft/s (lb/ft3)^0.5): the sieve-tray
    ''' orifice form OrificeCoef = 0.186 / Co^2, with Co = 0.74 Ah/Aa + Exp(0.29 t/d - 0.56).
    ''' Punched-down holes have a rounded entry and take Co 10 per cent higher.
    ''' </summary>
    Friend Function OrificeCoef(ByVal dblPctOpenArea As Double, ByVal dblHoleDiaToThk As Double, ByVal isPunchDown As Boolean) As Double
        Dim dblCo As Double
        dblCo = 0.74 * dblPctOpenArea / 100 + Exp(0.29 / dblHoleDiaToThk - 0.56)
        If isPunchDown Then dblCo = 1.1 * dblCo
        Return 0.186 / (dblCo * dblCo)
    End Function

    ''' <summary>
    ''' Unit drop of a valve type with no lookup table, from its unit weight and coefficients
    ''' (GetUnitPDrop at no vapour gives the weight and the two coefficients). dblVH2DVL is the
    ''' velocity head term (V^2 rhoV / rhoL). Option 1 gives the fully open line ChK * VH2DVL, option 2
    ''' the partly open line weight + ChMin * VH2DVL, option 0 the larger of the two, which is the
    ''' actual drop, with its coefficient in dblChOut. Unit option 2 or 4 takes the heavy units.
    ''' </summary>
    Private Function UnitPDropFromCoefs(ByVal Tray As wTray, ByVal dblVH2DVL As Double, ByVal intPDropOpt As Short, ByVal intUnitOpt As Short, ByRef dblChOut As Double) As Double
        Dim dblRise, dblThk, dblRef, dblChK, dblChMin, dblWeight, dblOpen, dblHeld As Double
        With Tray
            If intUnitOpt = 2 Or intUnitOpt = 4 Then
                dblRise = .HUnitNetRiseIn
                dblThk = .HUnitThkIn
            Else
                dblRise = .LUnitNetRiseIn
                dblThk = .LUnitThkIn
            End If
            dblWeight = GetUnitPDrop(.intValveTypeNum, .TrayThkIn, dblRise, dblThk, 0, .LiqDensLbFt3, 0, .ValveMatDensLbFt3, dblRef, dblChK, dblChMin)
        End With
        dblOpen = dblChK * dblVH2DVL
        dblHeld = dblWeight + dblChMin * dblVH2DVL
        Select Case intPDropOpt
            Case 1
                Return dblOpen
            Case 2
                Return dblHeld
            Case Else
                If dblOpen > dblHeld Then
                    dblChOut = dblChK
                    Return dblOpen
                End If
                dblChOut = dblChMin
                Return dblHeld
        End Select
    End Function

    ''' <summary>
    ''' Drop of a fully open valve in inches of water (the caller converts to liquid): dblChFroth
    ''' velocity heads of the vapour through the smaller of the hole and the curtain (valve
    ''' diameter times net rise). dblVapRateCFM is the rate per valve, ft3/min; dblChFroth is the
    ''' orifice coefficient 1 / 0.6^2 plus the deck thickness over the hole diameter.
    ''' </summary>
    Private Function OpenValvePDrop(ByVal dblNetRiseIn As Double, ByVal dblTrayThkIn As Double, ByVal intValveType As Short, ByVal dblVapDensLbFt3 As Double,
                        ByVal dblHoleDiaIn As Double, ByVal dblValveDiaIn As Double, ByVal dblVapRateCFM As Double, ByVal intCoefIndex As Short,
                        ByRef dblChFroth As Double) As Double
        Dim dblAreaFt2, dblVelFtS As Double
        dblAreaFt2 = Min(PI / 4 * dblHoleDiaIn * dblHoleDiaIn, PI * dblValveDiaIn * dblNetRiseIn) / 144
        dblChFroth = 1 / 0.36 + dblTrayThkIn / dblHoleDiaIn
        If dblAreaFt2 <= 0 Then Return 0
        dblVelFtS = dblVapRateCFM / 60 / dblAreaFt2
        Return dblChFroth * dblVapDensLbFt3 * dblVelFtS * dblVelFtS / (2 * oTF.Gc) * 12 / 62.4
    End Function

#End Region

End Class
End Namespace
