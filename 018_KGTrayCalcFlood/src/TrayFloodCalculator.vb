Option Compare Binary
Option Explicit On
Option Strict On


Imports AlleRio
Imports KGTrayObjects
Imports MethodBodyCodec

''' <summary>
'''This class contains the methods used to calculate the Kinetic Energy Reduction factor, KER.
''' </summary>
''' <remarks></remarks>
Public Class TrayFloodCalculator
    Private funcs As New TrayFunc
    Friend Function EvaluateFlooding(oTray As wTray, oPanel As KGTrayObjects.Panel, ByRef oPanelResults As wPnlRes, ByRef pctKER As Double, _
                               EntAreaCorrToVap As Boolean, ApplyPKMSD As Boolean, ApplyMSD As Boolean) As Boolean
        Dim intPass As Short
        Dim M1 As Double
        Dim y0 As Double
        Dim dy0 As Double
        Dim VDH As Double
        Dim Gp As Double
        Dim Gpp As Double
        Dim ErrLq As Double
        Dim ErrGp As Double
        Dim VFRCFS As Double
        Dim BoverF As Double
        Dim VDb As Double
        Dim L2 As Double
        Dim e As Double
        Dim M As Double
        Dim whddbm As Double
        Dim LiqRateLtd As Double
        Dim VapLiqRatio As Double
        Dim F03 As Double
        Dim GpExpPart As Double
        Dim IterationsCnt As Short
        Dim DvGpp As Double
        Dim DvGppUpper As Double
        Dim errOut As Double
        Dim valOut As Double
        Dim pcAreaCorr As Double
        Dim ApplyConeFact As Boolean
        Dim LiqRate As Double
        Dim vfr As Double
        Dim VapLd As Double
        Dim DisengHt As Double


        'call this function if Calculation Procedure = Flooding
        If EntAreaCorrToVap Then
            ' Panel-only vapor load is used when entrainment area is corrected to the vapor area.
            VapLd = oPanelResults.VapLoadPnlOnlyCFS
        Else
            VapLd = oPanelResults.VapLoadCFS
        End If

        'calculate vapor load as flux based on either Entire Vapor or Panel only vapor area
        vfr = VapLd / oPanel.CorrectedActiveAreaSqFt

        'coverage for calculation of KER
        With oTray
            If .isProValve Or .isObdeFen Then
                pcAreaCorr = ConstantTable.ap(396)
            Else
                If .intValveTypeNum = ConstantTable.ak(38) Then
                    pcAreaCorr = oPanel.pctCoverageFP
                Else
                    pcAreaCorr = oPanel.pctCoverage
                End If
            End If
        End With

        'apply Perforation coverage factor and limit
        BoverF = pcAreaCorr / ConstantTable.ap(397)
        ' BoverF later divides the flux, so the cap bounds how far low coverage can raise it.
        If BoverF > ConstantTable.ap(342) Then BoverF = ConstantTable.ap(342)

        'begin calculation of KER
        ApplyConeFact = ConstantTable.ak(0) <> 0

        'liquid rate per foot of weir
        LiqRate = oPanelResults.LiqRateWithoutMSDGPM / oPanel.WeirPrjLgtFt

        'find the minimum of the disengagement zone and the upper limit
        DisengHt = oPanel.SpacingAboveIn
        If DisengHt > ConstantTable.ap(253) Then DisengHt = ConstantTable.ap(253)

        'modify velocity to include density factor for KERM if non-ideal density
        VDb = oTray.VapDensFact ^ ConstantTable.ap(6) / ConstantTable.ap(7)
        'change in this limit may have application in KFAS for high temperature / pressure applications
        If VDb > ConstantTable.ap(2) Then VDb = ConstantTable.ap(2)
        If VDb < ConstantTable.ap(224) Then VDb = ConstantTable.ap(224)

        VDb /= ConstantTable.ap(398)

        'convert vapor mass flux to ideal value, including BoverF
        VFRCFS = vfr / VDb / BoverF

        ' The valve type picks the L2, M and whddbm set used by the performance equation.
        If (oTray.intValveTypeNum = ConstantTable.ak(10) Or oTray.intValveTypeNum = ConstantTable.ak(7) Or oTray.intValveTypeNum = ConstantTable.ak(9) _
            Or oTray.intValveTypeNum = ConstantTable.ak(27) Or oTray.intValveTypeNum = ConstantTable.ak(11) _
            Or oTray.intValveTypeNum = ConstantTable.ak(37) Or oTray.isProValve Or oTray.intValveTypeNum = ConstantTable.ak(12)) Then
            L2 = ConstantTable.ap(399)
            M = ConstantTable.ap(400)
            whddbm = ConstantTable.ap(401)
            'limit liquid NF rate
            If (If(Not (LiqRate <= ConstantTable.ap(245)), 1, 0)) = ConstantTable.ak(1) Then LiqRate = (ConstantTable.ap(245) - LiqRate) * ConstantTable.ap(363) + ConstantTable.ap(245)
        Else
            L2 = ConstantTable.ap(402)
            M = ConstantTable.ap(403)
            whddbm = ConstantTable.ap(404)
        End If

        'limit liquid rate per liquid backflow limit
        LiqRateLtd = ((DisengHt - oPanel.WeirHtIn) / whddbm) ^ ConstantTable.ap(365)
        ' Keeps LiqRate below the backflow limit so VapLiqRatio stays within the correlation's range.
        If (If(Not (LiqRate >= LiqRateLtd), 1, 0)) = ConstantTable.ak(1) Then LiqRate = LiqRateLtd - ConstantTable.ap(2)

        VapLiqRatio = VFRCFS / LiqRate
        ' F03 is scratch here and is overwritten inside the loop and again after it.
        F03 = ConstantTable.ap(2) / LiqRateLtd

        'now iterate for KER Ideal using the performance equation
        Gp = ConstantTable.ap(213) * (VapLiqRatio / F03) ^ ConstantTable.ap(35) / funcs.Gc / DisengHt
        GpExpPart = L2 * Gp ^ M
        ErrLq = ConstantTable.ap(47)       'set lower limit for difference between KERM and the equation that must be True for an answer
        DvGpp = ConstantTable.ap(9)
        ' Iteration state is set once before the loop and is not reset between passes.
        IterationsCnt = CShort(ConstantTable.ak(0))
        dy0 = ConstantTable.ap(0)
        ErrGp = ConstantTable.ap(48)      'set lower limit for difference between Gp and y0 that must be True for an answer
        DvGppUpper = ConstantTable.ap(2)
        intPass = CShort(ConstantTable.ak(1))
        Do
            F03 = (ConstantTable.ap(2) - DvGpp) / DvGpp ^ (ConstantTable.ap(2) + M)
            y0 = GpExpPart / F03 - ConstantTable.ap(2)
            ' A return above ak(1) from Iterate ends the search with the current DvGpp.
            If funcs.Iterate(DvGpp, y0, dy0, ErrLq, ErrGp, DvGppUpper, IterationsCnt, errOut, valOut) > ConstantTable.ak(1) Then
                Exit Do
            End If
            'flag when the iteration limit is reached
            If intPass = ConstantTable.ak(2) Then
                ' Reaching the last pass raises the flag, which also turns on the KER calculation
                ' below.
                ApplyConeFact = ConstantTable.ak(1) <> 0
                Exit Do
            End If
            intPass = CShort(intPass + ConstantTable.ak(0))
        Loop While intPass <= ConstantTable.ak(2)
        ' Back-solves Gpp from the converged DvGpp using the same L2 and M as the residual, so the
        ' two formulas must stay paired.
        F03 = (ConstantTable.ap(2) - DvGpp) * DvGpp ^ (M - ConstantTable.ap(2)) / L2
        Gpp = funcs.Gc * DisengHt / ConstantTable.ap(213) * F03 ^ (ConstantTable.ap(2) / M)
        ' VDb and BoverF were divided out of the vapor flux, so they are multiplied back here;
        ' changing either scaling means changing both places.
        VDH = Math.Sqrt(Gpp) * VDb * BoverF

        '++++++++++++++++++++++++++++++++++++++++++++++++
        'US035 - Valve resistance factor for PV valve
        If oTray.isProValve Then
            Dim N1PVkh As Double
            ' LoadFtWeirWithoutBypass is a divisor, so it must be nonzero on this path.
            N1PVkh = ConstantTable.ap(405) * (ConstantTable.ap(2) + ConstantTable.ap(406) * oPanelResults.LoadFtWeirWithoutBypass + ConstantTable.ap(407) / oPanelResults.LoadFtWeirWithoutBypass) / _
                                (ConstantTable.ap(2) + ConstantTable.ap(408) * oPanelResults.LoadFtWeirWithoutBypass + ConstantTable.ap(409) / oPanelResults.LoadFtWeirWithoutBypass)
            'Column25 –gpkh based on vapor density at DT conditions.
            M1 = VDH * N1PVkh 'gpkh 'this is a property from KERM
        End If
        '++++++++++++++++++++++++++++++++++++++++++++++++

        'limit Hole Vel to the lower bound
        If VDH < ConstantTable.ap(410) Then VDH = ConstantTable.ap(410)

        If ApplyConeFact Then
            e = (VapLd / oPanel.CorrectedActiveAreaSqFt / VDH * ConstantTable.ap(395))
            e /= oTray.SystemFactor
            pctKER = e
            'additional condition for the PV valve
            If oTray.isProValve And ApplyPKMSD Then
                ErrLq = (VapLd / oPanel.CorrectedActiveAreaSqFt / M1 * ConstantTable.ap(395))
                ErrLq /= oTray.SystemFactor
                ' The PV result is capped at a fixed multiple of the plain KER.
                If ErrLq > e * ConstantTable.ap(411) Then
                    ErrLq = e * ConstantTable.ap(411)
                End If
                pctKER = ErrLq
            End If
        End If
        ' With MSD, pctFldBELLAVIA caps pctKER, or replaces it when the flag is raised; the flag is
        ' then cleared.
        If ApplyMSD And (pctKER > oPanelResults.pctFldBELLAVIA Or If(ApplyConeFact, 1, 0) = ConstantTable.ak(1)) Then
            pctKER = oPanelResults.pctFldBELLAVIA
            ApplyConeFact = ConstantTable.ak(0) <> 0
        End If
        ' The return value is the limit flag; pctKER is only written when that flag or the MSD
        ' branch applies, otherwise it keeps the caller's value.
        EvaluateFlooding = ApplyConeFact
    End Function
End Class
