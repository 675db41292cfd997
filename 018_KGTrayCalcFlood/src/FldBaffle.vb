' Computes flooding, weeping and efficiency figures for one tray panel and writes them into the
' panel result passed by reference. The dual-flow routine in FldBaffle builds capacity, orifice,
' spray-height and efficiency factors from polynomials whose coefficients come from ConstantTable.
' It combines them into a percent of flood and two efficiency estimates, and it reads
' PnlRes.PDropInStd, so the caller must fill that value first. The baffle routines divide the
' panel's vapour load by an area, by FairCsbFtS and by the tray's system factor.
' CalcFieldBaff_TR130 copies pctJetFldFinal on non-baffle trays, so jet flood must already be set.
' FldBlow derives a weep point velocity by one of two correlations and passes it to one shared
' routine that turns hole velocity into safety factors and a weep percentage.
Imports KGTrayObjects
Imports AlleRio
Imports MethodBodyCodec

Public Class FldBaffle
    Dim tf As New TrayFunc


    ''' <summary>
    ''' Dual-flow panel rating: capacity, percent flood, spray height, contact times and two
    ''' efficiency estimates, all written to PnlRes. Every coefficient comes from ConstantTable.
    ''' Each polynomial is read by walking an index n through its table, so a table's element order
    ''' must match the loop order. Two early exits leave all outputs except the Schmidt numbers as
    ''' they were.
    ''' </summary>
    Public Sub DualflowCalc(ByVal Tray As wTray, ByVal Pnl As KGTrayObjects.Panel, ByRef PnlRes As wPnlRes)

        'polynomial coefficient tables
        Dim mArray As Object
        Dim fdArray As Object
        Dim fdRatioArray As Object
        Dim QfArray As Object
        Dim SprayRatio As Object
        Dim AArray As Object
        Dim VdArray As Object
        Dim LdArray As Object

        Dim TotalFlow As Double
        Dim LiqRateTotal As Double
        Dim QfCoeff As Double
        Dim VapRateTotal As Double
        Dim DensityFactor As Double
        Dim TermA As Double
        Dim TermB As Double
        Dim fdColor As Double
        Dim LiquidSchmidtNumber As Double
        Dim VaporSchmidtNumber As Double
        Dim WD As Double
        Dim LoadPerWD As Double
        Dim QfModf As Double
        Dim Qf As Double
        Dim LogHoleDia As Double
        Dim LogOpenArea As Double
        Dim CapFactor As Double
        Dim SpacingFactor As Double
        Dim DensCorr As Double
        Dim OrificeCoef As Double
        Dim LiqHeadCoef As Double
        Dim DensRatio As Double
        Dim FlowParam As Double
        Dim QfQv As Double
        Dim HeadFactor As Double
        Dim Ua As Double
        Dim PDropTotal As Double
        Dim PDropDry As Double
        Dim VapDens As Double
        Dim pctFld As Double

        Dim DensFac As Double
        Dim HoleVel As Double
        Dim FlowPow As Double
        Dim ClearLiqHtInStd As Double
        Dim LiqSprayHtIn As Double
        Dim LogClearLiq As Double
        Dim LogHoleVel As Double
        Dim VaporContactTime As Double
        Dim LiquidContactTime As Double
        Dim LiqTransferUnits As Double
        Dim VelLimited As Double
        Dim VapTransferUnits As Double
        Dim EfficDualflowTwoFilm As Double
        Dim NL As Double
        Dim NV As Double
        Dim PointEffic As Double
        Dim EffFactor As Double
        Dim LogVapDens As Double

        Dim EfficDualflowVapDens As Double
        Dim CapRatio As Double
        Dim EffVap As Double
        Dim EffSpacing As Double
        Dim EffOpenArea As Double
        Dim EffHoleRatio As Double

        Dim n As Short
        Dim Row As Short
        Dim Col As Short

        With Tray

            ' Each table is read from the index a loop starts at up to the last index the loop
            ' reaches, so a table must hold at least that many entries, including any second
            ' coefficient set selected by an offset below.
            mArray = New Object() {ConstantTable.ap(19), ConstantTable.ap(77), ConstantTable.ap(78), ConstantTable.ap(79), ConstantTable.ap(80), ConstantTable.ap(81), ConstantTable.ap(82), ConstantTable.ap(83), ConstantTable.ap(84), ConstantTable.ap(85), ConstantTable.ap(86), ConstantTable.ap(87), ConstantTable.ap(88), ConstantTable.ap(89), ConstantTable.ap(90), ConstantTable.ap(91), ConstantTable.ap(92)}
            fdArray = New Object() {ConstantTable.ap(19), ConstantTable.ap(93), ConstantTable.ap(94), ConstantTable.ap(95), ConstantTable.ap(96), ConstantTable.ap(97), ConstantTable.ap(98), ConstantTable.ap(99), ConstantTable.ap(100), ConstantTable.ap(101), ConstantTable.ap(102), ConstantTable.ap(103), ConstantTable.ap(104), ConstantTable.ap(105), ConstantTable.ap(106), ConstantTable.ap(107), ConstantTable.ap(108), ConstantTable.ap(109), ConstantTable.ap(110), ConstantTable.ap(111), ConstantTable.ap(112), ConstantTable.ap(113), ConstantTable.ap(114), ConstantTable.ap(115), ConstantTable.ap(116), ConstantTable.ap(117), ConstantTable.ap(118), ConstantTable.ap(119), ConstantTable.ap(120), ConstantTable.ap(121), ConstantTable.ap(122), ConstantTable.ap(123), ConstantTable.ap(124)}
            fdRatioArray = New Object() {ConstantTable.ap(19), ConstantTable.ap(125), ConstantTable.ap(126), ConstantTable.ap(127), ConstantTable.ap(128), ConstantTable.ap(129), ConstantTable.ap(130), ConstantTable.ap(131), ConstantTable.ap(132), ConstantTable.ap(133), ConstantTable.ap(134), ConstantTable.ap(135), ConstantTable.ap(136), ConstantTable.ap(137), ConstantTable.ap(138), ConstantTable.ap(139), ConstantTable.ap(140)}
            QfArray = New Object() {ConstantTable.ap(19), ConstantTable.ap(141), ConstantTable.ap(142), ConstantTable.ap(143), ConstantTable.ap(144), ConstantTable.ap(145), ConstantTable.ap(146), ConstantTable.ap(147), ConstantTable.ap(148), ConstantTable.ap(149), ConstantTable.ap(150), ConstantTable.ap(151), ConstantTable.ap(152)}
            SprayRatio = New Object() {ConstantTable.ap(19), ConstantTable.ap(153), ConstantTable.ap(154), ConstantTable.ap(155), ConstantTable.ap(156), ConstantTable.ap(157), ConstantTable.ap(158), ConstantTable.ap(159), ConstantTable.ap(160), ConstantTable.ap(161), ConstantTable.ap(162), ConstantTable.ap(163), ConstantTable.ap(164), ConstantTable.ap(165), ConstantTable.ap(166), ConstantTable.ap(167), ConstantTable.ap(168), ConstantTable.ap(169), ConstantTable.ap(170), ConstantTable.ap(171), ConstantTable.ap(172), ConstantTable.ap(173), ConstantTable.ap(174), ConstantTable.ap(175), ConstantTable.ap(176), ConstantTable.ap(177), ConstantTable.ap(178), ConstantTable.ap(179), ConstantTable.ap(180), ConstantTable.ap(181), ConstantTable.ap(182), ConstantTable.ap(183), ConstantTable.ap(184)}
            AArray = New Object() {ConstantTable.ak(1), ConstantTable.ap(185), ConstantTable.ap(186), ConstantTable.ap(187), ConstantTable.ap(188), ConstantTable.ap(189), ConstantTable.ap(190), ConstantTable.ap(191), ConstantTable.ap(192), ConstantTable.ap(193)}
            VdArray = New Object() {ConstantTable.ap(19), ConstantTable.ap(194), ConstantTable.ap(195), ConstantTable.ap(196), ConstantTable.ap(197)}
            LdArray = New Object() {ConstantTable.ap(19), ConstantTable.ap(198), ConstantTable.ap(199), ConstantTable.ap(200), ConstantTable.ap(201), ConstantTable.ap(202), ConstantTable.ap(203), ConstantTable.ap(204), ConstantTable.ap(205), ConstantTable.ap(206), ConstantTable.ap(207)}

            'liquid volumetric rate
            TotalFlow = ConstantTable.ap(208) * .LiqRateLbHr / (ConstantTable.ap(23) * .LiqDensLbFt3)
            'vapor volumetric rate
            VapRateTotal = .VapRateLbHr / (ConstantTable.ap(21) * .VapDensLbFt3)

            'density factor
            DensityFactor = Math.Sqrt(.VapDensLbFt3 / (.LiqDensLbFt3 - .VapDensLbFt3))
            ' Vapour volume rate times Sqrt(RhoV / (RhoL - RhoV)), a density-corrected vapour
            ' load. With RhoV 0.2 and RhoL 50 the factor is Sqrt(0.2 / 49.8) = 0.0634, so 100
            ' becomes 6.34. This load drives the head factor, the flow parameter and percent
            ' flood.
            QfCoeff = VapRateTotal * DensityFactor

            TermA = (ConstantTable.ap(209) - ConstantTable.ap(210) * .VapDensLbFt3) * ConstantTable.ap(211) + ConstantTable.ap(212)

            If .SpacingAboveIn < ConstantTable.ap(213) Then
                TermB = .SpacingAboveIn * ConstantTable.ap(214) - .VapDensLbFt3 / ConstantTable.ap(215)
            Else
                TermB = ConstantTable.ap(216) - ConstantTable.ap(217) / .SpacingAboveIn - (.SpacingAboveIn * .VapDensLbFt3 - .SpacingAboveIn) / ConstantTable.ap(215)
            End If

            ' On a single-line If, everything after Else belongs to the Else branch, including the
            ' trailing If. When the test fails, TermA first takes TermB, and then it is lowered to
            ' the spacing and density power form whenever that form is smaller.
            If TermB > TermA And .VapDensLbFt3 > ConstantTable.ap(218) And .LiqDensLbFt3 > ConstantTable.ap(219) Then TermA = TermB Else TermA = TermB : TermB = .SpacingAboveIn ^ ConstantTable.ap(220) * .VapDensLbFt3 ^ ConstantTable.ap(221) / ConstantTable.ap(213) : If TermB < TermA Then TermA = TermB


            fdColor = TermA


            ' Width-like divisor built from tower diameter less the envelope width, with the
            ' envelope width scaled from inches by a table constant. It enters the capacity, the
            ' hole velocity and the liquid contact time.
            WD = ConstantTable.ap(222) * (.TwrDiaFt - .EnvelopeWdtIn / ConstantTable.ap(33)) ^ ConstantTable.ap(35) / ConstantTable.ap(15)

            'profile ratio
            Ua = .HoleDiaIn / .TrayThkIn

            ' The liquid Schmidt number is the square of a power of the liquid viscosity, while
            ' the vapour value is a fixed table constant. Both are stored before any early exit,
            ' so they reach PnlRes even when the rating stops.
            TermA = ConstantTable.ap(223) * .LiqVisc ^ ConstantTable.ap(224)
            LiquidSchmidtNumber = TermA * TermA
            VaporSchmidtNumber = ConstantTable.ap(225)
            PnlRes.VaporSchmidtNumber = VaporSchmidtNumber
            PnlRes.LiquidSchmidtNumber = LiquidSchmidtNumber

            LoadPerWD = QfCoeff / WD
            LiqRateTotal = TotalFlow * ConstantTable.ap(226)
            QfModf = ConstantTable.ap(19)
            Qf = ConstantTable.ap(19)
            ' Math.Log10 returns negative infinity for zero and NaN for a negative argument, so
            ' hole diameter and percent open area must be positive for the capacity polynomial to
            ' make sense.
            LogHoleDia = Math.Log10(.HoleDiaIn)
            LogOpenArea = Math.Log10(Pnl.pctOpenArea)
            n = ConstantTable.ak(0)
            CapFactor = ConstantTable.ap(19)
            TermA = ConstantTable.ap(2)
            ' Capacity factor as a double polynomial: each mArray entry times LogOpenArea raised
            ' to the row power and LogHoleDia raised to the column power. TermB restarts at each
            ' row and TermA advances once per row.
            For Row = ConstantTable.ak(0) To ConstantTable.ak(8)
                TermB = ConstantTable.ap(2)
                For Col = ConstantTable.ak(0) To ConstantTable.ak(8)
                    CapFactor = CapFactor + mArray(n) * TermA * TermB
                    n = n + ConstantTable.ak(0)
                    TermB = TermB * LogHoleDia
                Next Col
                TermA = TermA * LogOpenArea
            Next Row
            ' A capacity factor below the threshold ends the rating here, leaving flood and
            ' efficiency outputs untouched from any earlier call.
            If CapFactor < ConstantTable.ap(38) Then Exit Sub

            ' Spacing factor uses an exponential form in the square root of tray spacing divided
            ' by a table constant.
            SpacingFactor = ConstantTable.ap(35) * (ConstantTable.ap(2) - Math.Exp(ConstantTable.ap(227) * Math.Sqrt(.SpacingAboveIn / ConstantTable.ap(213))))
            DensRatio = Math.Sqrt(.VapDensLbFt3 / .LiqDensLbFt3)
            ' The density correction applies only once Sqrt(RhoV / RhoL) reaches the threshold. It
            ' grows with the excess over that threshold, and its curve depends on which side of
            ' the threshold the capacity-spacing product falls.
            If DensRatio < ConstantTable.ap(12) Then
                DensCorr = ConstantTable.ap(2)
            Else
                If CapFactor * SpacingFactor >= ConstantTable.ap(12) Then
                    DensCorr = ConstantTable.ap(2) - ConstantTable.ap(228) * (CapFactor * SpacingFactor - ConstantTable.ap(229)) ^ ConstantTable.ap(230) * (DensRatio - ConstantTable.ap(12))
                Else
                    DensCorr = ConstantTable.ap(2) - ConstantTable.ap(231) * (CapFactor * SpacingFactor + ConstantTable.ap(12)) ^ ConstantTable.ap(232) * (DensRatio - ConstantTable.ap(12))
                End If
                If DensCorr < ConstantTable.ap(48) Then Exit Sub
            End If

            ' With C = CapFactor * SpacingFactor * DensCorr * WD and QfQv = V / L, QfModf works
            ' out to C * V / (V + k * L), where k is the ap(233) constant. The liquid therefore
            ' eats into the vapour capacity in proportion to k * L.
            QfQv = QfCoeff / LiqRateTotal
            QfModf = QfQv * CapFactor * SpacingFactor * DensCorr * WD / (QfQv + ConstantTable.ap(233))
            Qf = CapFactor * SpacingFactor * DensCorr * WD - ConstantTable.ap(233) * LiqRateTotal
            PDropTotal = ConstantTable.ap(19)
            ' Orifice head term, proportional to the square of the vapour load and inversely to a
            ' power of the panel open area.
            HeadFactor = QfCoeff * QfCoeff * (.LiqDensLbFt3 - .VapDensLbFt3) / (Pnl.OpenAreaSqFt ^ ConstantTable.ap(35) * .LiqDensLbFt3)
            OrificeCoef = ConstantTable.ap(19)

            ' Punched-down holes start reading fdArray at a later offset, so the table carries a
            ' second coefficient set for that hole form.
            If Pnl.isPunchDown = True Then n = ConstantTable.ak(5) Else n = ConstantTable.ak(0)

            ' The orifice coefficient is a polynomial in raw values, not logarithms: rows step by
            ' the hole-to-thickness ratio Ua and columns step by percent open area.
            TermA = ConstantTable.ap(2)
            For Row = ConstantTable.ak(0) To ConstantTable.ak(8)
                TermB = ConstantTable.ap(2)
                For Col = ConstantTable.ak(0) To ConstantTable.ak(8)
                    OrificeCoef = OrificeCoef + fdArray(n) * TermA * TermB
                    n = n + ConstantTable.ak(0)
                    TermB = TermB * Pnl.pctOpenArea
                Next Col
                TermA = TermA * Ua
            Next Row

            ' Because QfCoeff already holds Sqrt(RhoV / (RhoL - RhoV)), the product reduces to V *
            ' Sqrt(RhoV / RhoL) / L, the usual flow parameter form.
            FlowParam = QfCoeff * Math.Sqrt((.LiqDensLbFt3 - .VapDensLbFt3) / .LiqDensLbFt3) / LiqRateTotal
            LiqHeadCoef = (ConstantTable.ap(234) + ConstantTable.ap(235) * (Pnl.PitchIn - .HoleDiaIn)) / (ConstantTable.ap(9) + FlowParam ^ ConstantTable.ap(236))
            PDropDry = OrificeCoef * HeadFactor
            If HeadFactor > ConstantTable.ap(237) Then
                PDropTotal = ConstantTable.ap(238) * (OrificeCoef + LiqHeadCoef) * (HeadFactor + ConstantTable.ap(239))
            Else
                PDropTotal = (OrificeCoef + LiqHeadCoef) * HeadFactor
            End If

            ' These outputs are reset first so that results from an earlier panel do not carry
            ' over when the geometry test below fails.
            PnlRes.EfficDualflowTwoFilm = ConstantTable.ap(19)
            PnlRes.SprayHtIn = ConstantTable.ap(19)
            PnlRes.HoleVelocityFtS = ConstantTable.ap(19)
            PnlRes.ClearLiqHtInStd = ConstantTable.ap(19)
            PnlRes.LiquidContactTime = ConstantTable.ap(19)
            PnlRes.VaporContactTime = ConstantTable.ap(19)

            ' Spray height, contact times and the two-film efficiency are computed only for Ua at
            ' or above its lower bound and open area at or below its limit.
            If Ua >= ConstantTable.ap(2) And Pnl.pctOpenArea <= ConstantTable.ap(240) Then
                DensFac = Math.Sqrt(.VapDensLbFt3 / (.LiqDensLbFt3 - .VapDensLbFt3))
                ' DensFac equals the earlier density factor, so dividing QfCoeff by it gives back
                ' the vapour volume rate. Hole velocity is therefore the vapour rate over WD.
                HoleVel = QfCoeff / DensFac / WD
                PnlRes.HoleVelocityFtS = HoleVel
                HeadFactor = QfCoeff * QfCoeff * (.LiqDensLbFt3 - .VapDensLbFt3) / (Pnl.OpenAreaSqFt ^ ConstantTable.ap(35) * .LiqDensLbFt3)
                FlowPow = FlowParam ^ ConstantTable.ap(241)
                ' Clear liquid height is the panel pressure drop already stored in PnlRes less an
                ' orifice-type term in the flow parameter. If that term exceeds the pressure drop,
                ' the height is negative and the Log10 below yields NaN, which then runs through
                ' every later result.
                ClearLiqHtInStd = PnlRes.PDropInStd - OrificeCoef * ((FlowPow + ConstantTable.ap(2)) / FlowPow) * ((FlowPow + ConstantTable.ap(2)) / FlowPow) * (FlowPow - ConstantTable.ap(2)) * HeadFactor / FlowPow
                PnlRes.ClearLiqHtInStd = ClearLiqHtInStd

                LogClearLiq = Math.Log10(ClearLiqHtInStd)
                LogHoleVel = Math.Log10(HoleVel)
                n = ConstantTable.ak(0)
                LiqSprayHtIn = ConstantTable.ap(19)
                TermA = ConstantTable.ap(2)
                ' Spray height polynomial: rows step by log hole velocity and columns step by log
                ' clear liquid height. The result is floored right after the loop.
                For Row = ConstantTable.ak(0) To ConstantTable.ak(8)
                    TermB = ConstantTable.ap(2)
                    For Col = ConstantTable.ak(0) To ConstantTable.ak(8)
                        LiqSprayHtIn = LiqSprayHtIn + fdRatioArray(n) * TermA * TermB
                        n = n + ConstantTable.ak(0)
                        TermB = TermB * LogClearLiq
                    Next Col
                    TermA = TermA * LogHoleVel
                Next Row
                If LiqSprayHtIn < ConstantTable.ap(2) Then LiqSprayHtIn = ConstantTable.ap(2)

                ' Vapour contact time is spray height over hole velocity. Liquid contact time is
                ' liquid hold-up, clear height times WD, over the liquid rate, both scaled by the
                ' same table constant.
                VaporContactTime = LiqSprayHtIn / HoleVel / ConstantTable.ap(213)
                LiquidContactTime = ClearLiqHtInStd * WD / (ConstantTable.ap(213) * LiqRateTotal)
                PnlRes.LiquidContactTime = LiquidContactTime
                PnlRes.VaporContactTime = VaporContactTime

                ' Liquid and vapour transfer units switch correlations at velocity thresholds.
                ' Above its switch, each form clamps velocity at the ap(245) cap so that very fast
                ' holes do not extrapolate.
                If HoleVel < ConstantTable.ap(242) Then
                    LiqTransferUnits = ConstantTable.ap(243) * LiquidContactTime * HoleVel ^ ConstantTable.ap(244)
                Else
                    If HoleVel > ConstantTable.ap(245) Then VelLimited = ConstantTable.ap(245) Else VelLimited = HoleVel
                    LiqTransferUnits = ConstantTable.ap(246) * LiquidContactTime * VelLimited ^ ConstantTable.ap(247)
                End If

                If HoleVel < ConstantTable.ap(248) Then
                    VapTransferUnits = ConstantTable.ap(249) * VaporContactTime * (HoleVel + ConstantTable.ap(242)) ^ ConstantTable.ap(250)
                Else
                    If HoleVel > ConstantTable.ap(245) Then VelLimited = ConstantTable.ap(245) Else VelLimited = HoleVel
                    VapTransferUnits = ConstantTable.ap(251) * VaporContactTime * Math.Exp(ConstantTable.ap(252) * VelLimited * VelLimited)
                End If

                EfficDualflowTwoFilm = ConstantTable.ap(19)
                If .Lambda > ConstantTable.ap(19) Then
                    ' The two film counts are divided by the square root of their Schmidt numbers.
                    ' The exponent then combines them as 1/N = 1/NV + Lambda/NL, the series
                    ' two-film resistance.
                    NL = LiqTransferUnits / Math.Sqrt(LiquidSchmidtNumber)
                    NV = VapTransferUnits / Math.Sqrt(VaporSchmidtNumber)
                    PointEffic = ConstantTable.ap(2) - Math.Exp(-NV * NL / (NL + .Lambda * NV))
                    VapDens = .VapDensLbFt3
                    ' The vapour density is floored before the logarithm so Log10 never sees a
                    ' value below the table minimum.
                    If .VapDensLbFt3 < ConstantTable.ap(0) Then VapDens = ConstantTable.ap(0)
                    EffFactor = ConstantTable.ap(19)
                    LogVapDens = Math.Log10(VapDens)
                    n = ConstantTable.ak(0)
                    TermA = ConstantTable.ap(2)
                    ' This correction factor polynomial has rows in tray spacing and columns in
                    ' log vapour density, and a floor is applied after the loop.
                    For Row = ConstantTable.ak(0) To ConstantTable.ak(7)
                        TermB = ConstantTable.ap(2)
                        For Col = ConstantTable.ak(0) To ConstantTable.ak(8)
                            EffFactor = EffFactor + QfArray(n) * TermA * TermB
                            n = n + ConstantTable.ak(0)
                            TermB = TermB * LogVapDens
                        Next Col
                        TermA = TermA * .SpacingAboveIn
                    Next Row
                    If EffFactor < ConstantTable.ap(2) Then EffFactor = ConstantTable.ap(2)
                    ' Math.Log(.Lambda) is zero at Lambda = 1 and negative below it, and the
                    ' equality test gives one Lambda value its own form. Otherwise the point
                    ' efficiency is converted through Log(1 + E(Lambda - c)) / Log(Lambda).
                    If .Lambda = ConstantTable.ap(2) Then
                        EfficDualflowTwoFilm = EffFactor * PointEffic * ConstantTable.ap(20)
                    Else
                        EfficDualflowTwoFilm = EffFactor * Math.Log(ConstantTable.ap(2) + PointEffic * (.Lambda - ConstantTable.ap(2))) / Math.Log(.Lambda) * ConstantTable.ap(20)
                    End If
                End If
                PnlRes.EfficDualflowTwoFilm = EfficDualflowTwoFilm
                PnlRes.SprayHtIn = LiqSprayHtIn
            End If

            EfficDualflowVapDens = ConstantTable.ap(19)
            ' The vapour-density efficiency is kept only inside a spacing, open-area and Ua
            ' window. Outside it, the result keeps its base value.
            If .SpacingAboveIn > ConstantTable.ap(253) Or Pnl.pctOpenArea > ConstantTable.ap(240) Or Ua > ConstantTable.ap(254) Or Ua < ConstantTable.ap(2) Then
                EfficDualflowVapDens = ConstantTable.ap(19)
            Else
                ' This is the same (V + k * L) / C ratio that underlies percent flood, scaled by
                ' ap(20) but without the system factor, so it measures how close the panel runs to
                ' capacity.
                CapRatio = ConstantTable.ap(20) * (QfCoeff + ConstantTable.ap(233) * LiqRateTotal) / (WD * CapFactor * SpacingFactor * DensCorr)
                VapDens = .VapDensLbFt3
                ' Vapour density is clamped to a range before it feeds the polynomial, so the fit
                ' is not extrapolated.
                If .VapDensLbFt3 > ConstantTable.ap(255) Then VapDens = ConstantTable.ap(255)
                If .VapDensLbFt3 < ConstantTable.ap(0) Then VapDens = ConstantTable.ap(0)

                EffVap = ConstantTable.ap(19)
                ' Above the CapRatio switch, reading starts at a later offset in SprayRatio, which
                ' gives a second coefficient set for high loadings.
                If CapRatio > ConstantTable.ap(256) Then n = ConstantTable.ak(5) Else n = ConstantTable.ak(0)
                TermA = ConstantTable.ap(2)
                For Row = ConstantTable.ak(0) To ConstantTable.ak(8)
                    TermB = ConstantTable.ap(2)
                    For Col = ConstantTable.ak(0) To ConstantTable.ak(8)
                        EffVap = EffVap + SprayRatio(n) * TermA * TermB
                        n = n + ConstantTable.ak(0)
                        TermB = TermB * VapDens
                    Next Col
                    TermA = TermA * CapRatio
                Next Row

                ' This only raises the density to a floor when the raw density is below it.
                ' Otherwise the value clamped above is kept for the spacing polynomial.
                If .VapDensLbFt3 < ConstantTable.ap(38) Then VapDens = ConstantTable.ap(38)
                n = ConstantTable.ak(0)
                EffSpacing = ConstantTable.ap(19)
                TermA = ConstantTable.ap(2)
                ' Spacing contribution: rows step by vapour density and columns step by tray
                ' spacing in inches.
                For Row = ConstantTable.ak(0) To ConstantTable.ak(7)
                    TermB = ConstantTable.ap(2)
                    For Col = ConstantTable.ak(0) To ConstantTable.ak(7)
                        EffSpacing = EffSpacing + AArray(n) * TermA * TermB
                        n = n + ConstantTable.ak(0)
                        TermB = TermB * .SpacingAboveIn
                    Next Col
                    TermA = TermA * VapDens
                Next Row

                ' Below the open-area threshold the contribution is linear. Above it, a
                ' single-variable polynomial in percent open area is used.
                If Pnl.pctOpenArea < ConstantTable.ap(257) Then
                    EffOpenArea = ConstantTable.ap(258) * Pnl.pctOpenArea + ConstantTable.ap(259)
                Else
                    EffOpenArea = ConstantTable.ap(19)
                    TermA = ConstantTable.ap(2)
                    n = ConstantTable.ak(0)
                    For Row = ConstantTable.ak(0) To ConstantTable.ak(8)
                        EffOpenArea = EffOpenArea + VdArray(n) * TermA
                        n = n + ConstantTable.ak(0)
                        TermA = TermA * Pnl.pctOpenArea
                    Next Row
                End If

                EffHoleRatio = ConstantTable.ap(19)
                ' Larger hole-to-thickness ratios read LdArray from a later offset, so each Ua
                ' range has its own coefficient set.
                If Ua < ConstantTable.ap(260) Then n = ConstantTable.ak(0) Else n = ConstantTable.ak(10)
                TermA = ConstantTable.ap(2)
                For Row = ConstantTable.ak(0) To ConstantTable.ak(9)
                    EffHoleRatio = EffHoleRatio + LdArray(n) * TermA
                    n = n + ConstantTable.ak(0)
                    TermA = TermA * Ua
                Next Row

                ' The vapour-density efficiency is the plain sum of four additive terms: loading,
                ' spacing, open area and hole ratio.
                EfficDualflowVapDens = EffVap + EffSpacing + EffOpenArea + EffHoleRatio
            End If

            ' When QfModf keeps its initial table value, percent flood takes that value instead of
            ' dividing. Otherwise the value reduces to ap(20) * (V + k * L) / (C * SystemFactor).
            If QfModf = ConstantTable.ap(19) Then
                pctFld = ConstantTable.ap(19)
            Else
                pctFld = QfCoeff * ConstantTable.ap(20) / QfModf / .SystemFactor
            End If
            PnlRes.pctFldDualflowOld = pctFld
            PnlRes.EfficDualflowVapDens = EfficDualflowVapDens

        End With

    End Sub

    ''' <summary>
    ''' Baffle and dual-flow jet flood (TR102): the vapour load through the panel's free area as a
    ''' percent of Fair's capacity at the panel's spacing and the tray's flow parameter.
    ''' </summary>
    Public Function FldBaffTR102(ByVal Tray As wTray, ByVal Pnl As KGTrayObjects.Panel, ByRef PnlRes As wPnlRes) As Double
        ' For example, a 10 CFS load over 25 sq ft of free area is 0.4 ft/s. Against a capacity of
        ' 0.5 ft/s with a system factor of 1, that gives 80 percent.
        FldBaffTR102 = 100 * PnlRes.VapLoadCFS / Pnl.FreeAreaSqFt _
            / FairCsbFtS(Pnl.SpacingAboveIn, FlowParameter(Tray), Tray.SurfTen) / Tray.SystemFactor
    End Function

    ''' <summary>
    ''' Baffle tray flood of the older form (TR115, written to pctFldBaffleTR76): as TR102 with the
    ''' liquid left out, that is Fair's capacity at the lowest flow parameter (0.01).
    ''' </summary>
    Public Sub CalcFieldBaff_TR115(ByVal Tray As wTray, ByVal Pnl As KGTrayObjects.Panel, ByRef PnlRes As wPnlRes)
        ' Passing 0.01 as the flow parameter removes any dependence on the liquid rate, so this
        ' figure changes only with vapour load, spacing and surface tension.
        PnlRes.pctFldBaffleTR76 = 100 * PnlRes.VapLoadCFS / Pnl.FreeAreaSqFt _
            / FairCsbFtS(Pnl.SpacingAboveIn, 0.01, Tray.SurfTen) / Tray.SystemFactor
    End Sub

    ''' <summary>
    ''' Flood without baffles (TR130): on a baffle tray, the same vapour over the whole corrected
    ''' active area against Fair's capacity; on any other tray, its final jet flood.
    ''' </summary>
    Public Sub CalcFieldBaff_TR130(ByVal Tray As wTray, ByVal Pnl As KGTrayObjects.Panel, ByRef PnlRes As wPnlRes)
        ' Non-baffle trays copy pctJetFldFinal, so the jet flood result must be stored in PnlRes
        ' before this runs.
        If Tray.isBaffleTray = True Then
            PnlRes.pctFldWithoutBaffles = 100 * PnlRes.VapLoadCFS / Pnl.CorrectedActiveAreaSqFt _
                / FairCsbFtS(Pnl.SpacingAboveIn, FlowParameter(Tray), Tray.SurfTen) / Tray.SystemFactor
        Else
            PnlRes.pctFldWithoutBaffles = PnlRes.pctJetFldFinal
        End If
    End Sub

End Class 'FldBaffle

''' <summary>
''' Weep rate (blow) of one panel from its hole velocity: the weep point velocity Uw, the dump
''' velocity taken at Uw / 2, the safety factors against both, the percent of the present vapour
''' at which the panel weeps, and the weep rate as a percent of the liquid, rising linearly from 0
''' at Uw to 100 at the dump velocity.
''' </summary>
Public Class FldBlow

    ''' <summary>
    ''' Sieve trays: weep point from Eduljee's form, Uw (m/s) = (K2 - 0.90 * (25.4 - dh(mm))) / Sqrt(RhoV),
    ''' with K2 taken as 30.
    ''' </summary>
    Public Sub CalcBlow_CV(ByVal Tray As wTray, ByVal Pnl As KGTrayObjects.Panel, ByRef PnlRes As wPnlRes)
        Dim UwMS As Double
        ' Hole diameter and the 25.4 reference are in millimetres, and 16.0185 turns lb/ft3 into
        ' kg/m3. For a 0.5 in hole and RhoV 0.2 lb/ft3: 30 - 0.9 * 12.7 = 18.57, Sqrt(3.204) =
        ' 1.790, so Uw is about 10.4 m/s.
        UwMS = (30 - 0.9 * (25.4 - Tray.HoleDiaIn * 25.4)) / Math.Sqrt(Tray.VapDensLbFt3 * 16.0185)
        FillBlow(Pnl, PnlRes, UwMS)
    End Sub

    ''' <summary>
    ''' Other trays: weep point where the dry orifice head, 51 * (Uh / 0.75) ^ 2 * RhoV / RhoL (mm),
    ''' equals the clear liquid head, weir height plus Francis' crest 750 * (Q / lw) ^ (2/3) (mm).
    ''' </summary>
    Public Sub CalcBlow_Others(ByVal Tray As wTray, ByVal Pnl As KGTrayObjects.Panel, ByRef PnlRes As wPnlRes)
        Dim HeadMM As Double, UwMS As Double
        ' 0.0000630902 turns gpm into m3/s and 0.3048 turns feet into metres. A 2 in weir with 100
        ' gpm over 5 ft gives 50.8 + 750 * 0.00414 ^ (2/3), about 50.8 + 19.3 = 70.1 mm.
        HeadMM = Pnl.WeirHtIn * 25.4 + 750 * (PnlRes.LiqRateWithoutMSDGPM * 0.0000630902 / (Pnl.WeirLgtOutletFt * 0.3048)) ^ (2 / 3)
        ' Only the density ratio enters, so the lb/ft3 units cancel. With 70.1 mm, RhoL 50 and
        ' RhoV 0.2, Uw = 0.75 * Sqrt(70.1 * 50 / 10.2), about 13.9 m/s.
        UwMS = 0.75 * Math.Sqrt(HeadMM * Tray.LiqDensLbFt3 / (51 * Tray.VapDensLbFt3))
        FillBlow(Pnl, PnlRes, UwMS)
    End Sub

    ''' <summary>
    ''' The weep velocity must be in m/s, because the hole velocity is converted from ft/s with
    ''' 0.3048 to match. Double division by a zero velocity gives Infinity or NaN here rather than
    ''' an exception.
    ''' </summary>
    Private Sub FillBlow(ByVal Pnl As KGTrayObjects.Panel, ByRef PnlRes As wPnlRes, ByVal UwMS As Double)
        Dim UhMS As Double, UdMS As Double, pctBlow As Double
        UhMS = PnlRes.VapRateCFS / Pnl.OpenAreaSqFt * 0.3048
        UdMS = UwMS / 2
        ' The weep percentage is linear between Uw and Ud and then clamped to 0 to 100. With Uw 4
        ' and Uh 3 m/s, Ud is 2 and the result is 50. Uh 5 gives -50, clamped to 0, and Uh 1 gives
        ' 150, clamped to 100.
        pctBlow = 100 * (UwMS - UhMS) / (UwMS - UdMS)
        If pctBlow < 0 Then pctBlow = 0
        If pctBlow > 100 Then pctBlow = 100
        ' With Uw 4 and Uh 3 the safety factors are 0.75 against weeping and 1.5 against dumping,
        ' and turndown is 133 percent, the vapour share at which weeping starts.
        PnlRes.WeepSafFact = UhMS / UwMS
        PnlRes.DumpSafFact = UhMS / UdMS
        PnlRes.WeepTurnDown = 100 * UwMS / UhMS
        PnlRes.pctBlowRate = pctBlow
    End Sub

End Class 'FldBlow
