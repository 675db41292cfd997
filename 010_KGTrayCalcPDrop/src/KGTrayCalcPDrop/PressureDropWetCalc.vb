Imports System.Math
Imports KGTrayObjects
Imports AlleRio
Imports VelteRio
Imports App.Dynamic

Namespace KGTrayCalcPDrop
Public Class PressureDropWetCalc

    Dim objTray As New TrayFunc
    Public Sub PDropWetCalc(ByVal isFinalCalc As Boolean, ByVal Tray As wTray, ByVal Pnl As Panel, ByRef PnlRes As wPnlRes)

        'Calculates the 1" and 40" pressure drop wet based on the Kittel equations and the
        'weir height. The min HCld in inches is then determined to use at the standard
        'weir height and linear interpolation between the two pts (1" and 40" for 14 and 24
        'gauge panels


        Dim ListArr As Object
        Dim intPanType, intCurrentRow, intKittelIndex As Short
        Dim RateFac, FlowFac As Double


        Dim C As Double
        Dim HCldMinOneInchMin As Double
        Dim HCldMinFortyInchMin As Double
        Dim HCldMinForTestTray As Double
        Dim HCldMinOneInchStd As Double
        Dim HCldMinFortyInchStd As Double
        Dim HCldMinForTestTrayStd As Double
        Dim ONEINCHCONST As Double

        Dim HCldMin(ConstantTable.ce(0) - 1) As Double
        Dim HCnst As Double
        Dim zFac As Double

        HCnst = ConstantTable.ci(35) * PnlRes.LoadInWeirWithoutBypass ^ ConstantTable.ci(83)

        If Tray.isSFrType3or4Trays And If(Tray.isProValve, 1, 0) = ConstantTable.ce(1) Then
            Exit Sub
        End If

        If Tray.isKittelTray Then

            'Calculates the initial delta p wet based on Kittle and tray internals, 
            'weir height and superficial velocity. The 1 and 40 inch cld height are used for 
            'HCld-min. Linear extrapolation is used for the case of special weir tray

            intKittelIndex = objTray.intKittelIndex(Tray.intValveTypeNum, Pnl.intType = ConstantTable.ce(9), Pnl.SpacingAboveIn, Pnl.pctOpenArea)
            objTray.GetKittelConstants(intKittelIndex, ONEINCHCONST, HCldMinOneInchStd, HCldMinOneInchMin, HCldMinFortyInchStd, HCldMinFortyInchMin, HCldMinForTestTrayStd, HCldMinForTestTray, C)

            Dim LoadWeirExp As Double
            If Tray.intValveTypeNum = ConstantTable.ce(41) Then
                If Pnl.intType = ConstantTable.ce(9) Then
                    LoadWeirExp = ConstantTable.ci(415)
                Else
                    LoadWeirExp = ConstantTable.ci(416)
                End If
            Else
                LoadWeirExp = ConstantTable.ci(83)
            End If
            PnlRes.PDropWetInStd = C * (PnlRes.LoadInWeirWithoutBypass ^ LoadWeirExp)


        Else

            'Else tray is not Kittle test tray

            Dim bUseNewBalMethod As Boolean = Tray.isNewBalMethod
            If isFinalCalc = True Then bUseNewBalMethod = CBool(ConstantTable.ce(9))
            If Tray.intValveTypeNum = ConstantTable.ce(6) Then bUseNewBalMethod = CBool(ConstantTable.ce(1))
            If Tray.isNyeTrays Then bUseNewBalMethod = CBool(ConstantTable.ce(1))

            If bUseNewBalMethod Then

                'No kittle info, just a split or similar tray
                'Delta P wet is calculated using balzer equation and a weir translation factor 
                'for actual weir height (as kittle is based on 1 in)

                'Based on Standard Face V for tray type
                With Tray
                    zFac = PnlRes.VapRateCFS * ConstantTable.ci(85) / Pnl.UnitsRev * Sqrt(.VapDensLbFt3 / ConstantTable.ci(203))


                    If .intValveTypeNum = ConstantTable.ce(5) Or .intValveTypeNum = ConstantTable.ce(0) Or .intValveTypeNum = ConstantTable.ce(2) _
                           Or .intValveTypeNum = ConstantTable.ce(3) Or .intValveTypeNum = ConstantTable.ce(4) _
                           Or .intValveTypeNum = ConstantTable.ce(22) Or .intValveTypeNum = ConstantTable.ce(33) Then
                        zFac = zFac * Pnl.TValveAreaRatio
                    End If

                End With

                RateFac = zFac / ConstantTable.ci(76)
                FlowFac = PnlRes.LoadFtWeirWithoutBypass / ConstantTable.ci(76)

                Dim Coefs(ConstantTable.ce(54) - 1) As Object
                Coefs(ConstantTable.ce(1)) = ConstantTable.ci(9)
                Coefs(ConstantTable.ce(9)) = ConstantTable.ci(417)
                Coefs(ConstantTable.ce(12)) = ConstantTable.ci(418)
                Coefs(ConstantTable.ce(20)) = ConstantTable.ci(419)
                Coefs(ConstantTable.ce(21)) = ConstantTable.ci(420)
                Coefs(ConstantTable.ce(5)) = ConstantTable.ci(421)
                Coefs(ConstantTable.ce(22)) = ConstantTable.ci(422)
                Coefs(ConstantTable.ce(0)) = ConstantTable.ci(423)
                Coefs(ConstantTable.ce(2)) = ConstantTable.ci(424)
                Coefs(ConstantTable.ce(4)) = ConstantTable.ci(425)
                Coefs(ConstantTable.ce(24)) = ConstantTable.ci(426)
                Coefs(ConstantTable.ce(6)) = ConstantTable.ci(427)
                Coefs(ConstantTable.ce(26)) = ConstantTable.ci(428)
                Coefs(ConstantTable.ce(18)) = ConstantTable.ci(429)
                Coefs(ConstantTable.ce(27)) = ConstantTable.ci(430)
                Coefs(ConstantTable.ce(15)) = ConstantTable.ci(431)
                Coefs(ConstantTable.ce(28)) = ConstantTable.ci(432)
                Coefs(ConstantTable.ce(29)) = ConstantTable.ci(433)
                Coefs(ConstantTable.ce(30)) = ConstantTable.ci(434)
                Coefs(ConstantTable.ce(13)) = ConstantTable.ci(425)
                Coefs(ConstantTable.ce(16)) = ConstantTable.ci(435)
                Coefs(ConstantTable.ce(31)) = ConstantTable.ci(436)
                Coefs(ConstantTable.ce(32)) = ConstantTable.ci(437)
                Coefs(ConstantTable.ce(33)) = ConstantTable.ci(438)
                Coefs(ConstantTable.ce(8)) = ConstantTable.ci(439)
                Coefs(ConstantTable.ce(34)) = ConstantTable.ci(440)
                Coefs(ConstantTable.ce(35)) = ConstantTable.ci(441)
                Coefs(ConstantTable.ce(36)) = ConstantTable.ci(442)
                Coefs(ConstantTable.ce(37)) = ConstantTable.ci(443)
                Coefs(ConstantTable.ce(38)) = ConstantTable.ci(444)
                Coefs(ConstantTable.ce(39)) = ConstantTable.ci(445)
                Coefs(ConstantTable.ce(40)) = ConstantTable.ci(446)
                Coefs(ConstantTable.ce(41)) = ConstantTable.ci(447)
                Coefs(ConstantTable.ce(25)) = ConstantTable.ci(167)
                Coefs(ConstantTable.ce(380)) = ConstantTable.ci(448)
                Coefs(ConstantTable.ce(19)) = ConstantTable.ci(449)
                Coefs(ConstantTable.ce(3)) = ConstantTable.ci(450)
                Coefs(ConstantTable.ce(45)) = ConstantTable.ci(451)
                Coefs(ConstantTable.ce(46)) = ConstantTable.ci(452)
                Coefs(ConstantTable.ce(47)) = ConstantTable.ci(444)
                Coefs(ConstantTable.ce(48)) = ConstantTable.ci(453)
                Coefs(ConstantTable.ce(49)) = ConstantTable.ci(454)
                Coefs(ConstantTable.ce(50)) = ConstantTable.ci(455)
                Coefs(ConstantTable.ce(14)) = ConstantTable.ci(456)
                Coefs(ConstantTable.ce(7)) = ConstantTable.ci(457)
                Coefs(ConstantTable.ce(51)) = ConstantTable.ci(458)
                Coefs(ConstantTable.ce(52)) = ConstantTable.ci(459)
                Coefs(ConstantTable.ce(53)) = ConstantTable.ci(460)
                Coefs(ConstantTable.ce(42)) = ConstantTable.ci(461)
                Coefs(ConstantTable.ce(381)) = ConstantTable.ci(444)
                Coefs(ConstantTable.ce(10)) = ConstantTable.ci(462)
                ListArr = Coefs


                For intPanType = ConstantTable.ce(9) To ConstantTable.ce(5) Step ConstantTable.ce(9)
                    intCurrentRow = intPanType * ConstantTable.ce(24) - ConstantTable.ce(4)
                    HCldMin(intPanType) = ListArr(intCurrentRow) + _
                            ListArr(intCurrentRow + ConstantTable.ce(9)) * RateFac * FlowFac ^ ConstantTable.ci(17) + _
                            ListArr(intCurrentRow + ConstantTable.ce(12)) * RateFac + _
                            ListArr(intCurrentRow + ConstantTable.ce(20)) * FlowFac + _
                            ListArr(intCurrentRow + ConstantTable.ce(21)) * RateFac ^ ConstantTable.ci(17) + _
                            ListArr(intCurrentRow + ConstantTable.ce(5)) * FlowFac ^ ConstantTable.ci(17) + _
                            ListArr(intCurrentRow + ConstantTable.ce(22)) * RateFac * FlowFac + _
                            ListArr(intCurrentRow + ConstantTable.ce(0)) * RateFac ^ ConstantTable.ci(84) + _
                            ListArr(intCurrentRow + ConstantTable.ce(2)) * FlowFac ^ ConstantTable.ci(84) + _
                            ListArr(intCurrentRow + ConstantTable.ce(4)) * FlowFac * RateFac ^ ConstantTable.ci(17)


                Next

                'This is what seems to be currently implemented.  The
                'wet pressure drop is obtained from the balzer curves
                'and the height of weir only curves for both one inch of
                'calculations for special weir heights above 40 inches
                'extrapolation is done based on the slope at the last point
                'measured
                With Pnl
                    If If(Not (PnlRes.LoadFtWeirWithoutBypass >= ConstantTable.ci(463)), 1, 0) = ConstantTable.ce(1) Then
                        HCldMinOneInchMin = HCnst + ConstantTable.ci(35) * Pnl.WeirHtIn
                        If If(Not (Pnl.WeirHtIn >= ConstantTable.ci(190)), 1, 0) = ConstantTable.ce(1) Then HCldMinOneInchMin = HCnst + ConstantTable.ci(70) * Pnl.WeirHtIn
                        For intPanType = ConstantTable.ce(9) To ConstantTable.ce(5) Step ConstantTable.ce(9)
                            If HCldMin(intPanType) > HCldMinOneInchMin Then HCldMin(intPanType) = HCldMinOneInchMin
                        Next
                    End If
                    If .WeirHtIn < ConstantTable.ci(3) Then
                        PnlRes.PDropWetInStd = HCldMin(ConstantTable.ce(9)) * (ConstantTable.ci(103) + ConstantTable.ci(88) * .WeirHtIn)
                    ElseIf If(Not (.WeirHtIn <= ConstantTable.ci(17)), 1, 0) = ConstantTable.ce(1) Then
                        PnlRes.PDropWetInStd = HCldMin(ConstantTable.ce(9)) + (HCldMin(ConstantTable.ce(20)) - HCldMin(ConstantTable.ce(9))) * (.WeirHtIn - ConstantTable.ci(3))
                    End If

                    If .WeirHtIn > ConstantTable.ci(190) Then PnlRes.PDropWetInStd = HCldMin(ConstantTable.ce(21)) + (HCldMin(ConstantTable.ce(5)) - HCldMin(ConstantTable.ce(21))) * (.WeirHtIn - ConstantTable.ci(190)) / ConstantTable.ci(49)
                    If .WeirHtIn > ConstantTable.ci(17) And If(Not (.WeirHtIn <= ConstantTable.ci(190)), 1, 0) = ConstantTable.ce(1) Then PnlRes.PDropWetInStd = HCldMin(ConstantTable.ce(20)) + (HCldMin(ConstantTable.ce(21)) - HCldMin(ConstantTable.ce(20))) * (.WeirHtIn - ConstantTable.ci(17)) / ConstantTable.ci(49)

                End With

                If PnlRes.PDropWetInStd < ConstantTable.ci(9) Then PnlRes.PDropWetInStd = ConstantTable.ci(90)

            Else
                'This is used for the remaining tray types
                'Balzer is used to estimate the clear liquid column height.  However, for some reason since the Balzer
                'curves would use the density difference the vapor rate added to 
                'the clear liquid height is:
                PnlRes.PDropWetInStd = HCnst + PnlRes.ParS6 * Pnl.WeirHtIn
            End If
        End If

    End Sub


End Class
End Namespace
