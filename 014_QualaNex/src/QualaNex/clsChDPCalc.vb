' Computes a tray device's critical F-factor, percent flood and dry tray pressure drop from tower
' area, gas and liquid loads and fluid properties, and returns them through ByRef arguments.
' FSCRIT picks a coefficient row by device id and copies its inputs into class fields. Ids below
' the GetInteger(12) threshold use the TrayFunc correlations plus wash-tray and per-device
' factors. Other ids use the power-law helper B7B8FSCritCalc1. DryTrayPresDrop then gives the
' drop, which gets its own wash and device scaling. FsValue, CvMaxValue and both helpers read the
' fields, so FSCRIT must stage them first.
Imports App

Namespace QualaNex
Partial Public Class clsChDPCalc
    ''' <summary>
    ''' One helper instance serves FSCRIT and DryTrayPresDrop. It runs the washing-style test and
    ''' the B6B7New and FSCritCalc correlations that both methods share.
    ''' </summary>
    Private mTrayFunc As New AlleRio.TrayFunc

#Region "Sieve Tray Modelling"
    ''' <summary>
    ''' Per-call working state. FSCRIT overwrites these from its arguments on every call, and
    ''' FsValue, CvMaxValue, B7B8FSCritCalc1 and DryTrayPresDrop read them instead of taking
    ''' parameters. mPctFlood and mFSCrit hold the results. Every path assigns both before FSCRIT
    ''' copies them back out.
    ''' </summary>
    Private mAreaFt2, mPctFlood, mLiqLoad, mGasTot, mLiqDens, mVapDens, mSurfTen, mFSCrit As Double

    ''' <summary>
    ''' Provide sieve tray flood conditions
    ''' </summary>
    ''' <param name="pAreaFt2">Tower cross sectional area, ft2 </param>
    ''' <param name="pPctFlood">Percent flood, % </param>
    ''' <param name="pLiqLoadGpmFt2">Liquid load, gpm/ft2 </param>
    ''' <param name="pGasTotFt3s">Total Gas load, ft3/s</param>
    ''' <param name="pFS">F-factor (ft/s) (lb/ft3)1/2 </param>
    ''' <param name="pCv">Gas phase discharge coefficient </param>
    ''' <param name="pCVMax">Max Gas phase discharge coefficient </param>
    ''' <param name="pLiqDensLbFt3">Liquid density, lb/ft3 </param>
    ''' <param name="pVapDensLbFt3">Vapor density, lb/ft3 </param>
    ''' <param name="pSurfTen">Liquid surface tension, dyn/cm </param>
    ''' <param name="intDeviceID">Vapor-liquid devices identifier</param>
    ''' <param name="intWashOption">Wash tray option</param>
    ''' <param name="pFSCrit">Critical F-factor (ft/s) (lb/ft3)1/2 </param>
    ''' <param name="pDPInH2O">Dry tray pressure drop, in (H2O) </param>
    Public Sub FSCRIT(ByRef pAreaFt2 As Double, ByRef pPctFlood As Double, _
                                ByVal pLiqLoadGpmFt2 As Double, ByVal pGasTotFt3s As Double, _
                                ByRef pFS As Double, ByRef pCv As Double, ByRef pCVMax As Double, _
                                ByVal pLiqDensLbFt3 As Double, ByRef pVapDensLbFt3 As Double, _
                                ByVal pSurfTen As Double, ByVal intDeviceID As Short, _
                                ByVal intWashOption As Short, ByRef pFSCrit As Double, _
                                ByRef pDPInH2O As Double, ByVal isSigmaModel As Boolean)

        ' Ten coefficients, read from a ten-entry row only when the device id is below the
        ' GetInteger(12) threshold. dpD and dpI feed B6B7New here. dpA, dpB, dpC, dpE, dpF, dpG,
        ' dpH and dpJ go to DryTrayPresDrop as coefA through coefH in that order. On the other
        ' path they keep the Double default of zero.
        Dim dpA, dpB, dpC, dpD, dpE, dpF, dpG, dpH, dpI, dpJ As Double
        ' Seven coefficients, read from a seven-entry row on the other path. tA to tE become
        ' coefLow, expLow, coefHigh, expHigh and loadLimit of B7B8FSCritCalc1. tF and tG become
        ' highExp and highCoef of DryTrayPresDrop. They stay zero on the low-id path.
        Dim tA, tB, tC, tD, tE, tF, tG As Double
        ' B6B7New fills these through ByRef, and they are then handed to FSCritCalc. Nothing reads
        ' them before that call.
        Dim fha, fa, fb As Double
        ' washDP and washFSCrit hold the intermediate value between the option factor and the
        ' style factor that scale dryDP and mFSCrit for washing-style devices.
        Dim dryDP, washDP, washFSCrit As Double
        ' Table key for the coefficient row. It equals intDeviceID except for washing-style
        ' devices. All later branching still tests intDeviceID, not this key.
        Dim intType As Short
        ' Declared as Object and reused for the coefficient row and for every small factor table
        ' below. Each one is built as a fresh array of boxed Double values, which is why reads go
        ' through CDbl or late-bound multiplication.
        Dim DPMat As Object

#Region "Dry tray pressure drop data based on arrays"

        intType = intDeviceID
        ' Washing-style devices all read the single row keyed by GetInteger(0). Their base
        ' critical F-factor and dry drop coefficients are therefore shared, and only the later
        ' wash tables tell them apart.
        If mTrayFunc.isWashingOptionStyle(intDeviceID) Then intType = CShort(ConstantLookup.GetInteger(0))
        ' Rows for ids 1 to 72 and their listed aliases hold ten entries; rows from 100 upward and
        ' Case Else hold seven. Which layout is read depends on intDeviceID against
        ' GetInteger(12), not on which case matched. Any id routed to a seven-entry row must
        ' therefore lie at or above that threshold, because the ten-field read indexes up to 9 and
        ' would throw IndexOutOfRangeException.
        Select Case intType
            ' Comma-listed ids share one row. The same pairing recurs for 21 and 77, 25 and 78, 40
            ' and 91, 41 and 90, 42 and 79, 43 and 92, and several ids above 100.
            Case 1, 76
                DPMat = New Object() {ConstantLookup.GetDouble(0), ConstantLookup.GetDouble(1), ConstantLookup.GetDouble(2), ConstantLookup.GetDouble(3), ConstantLookup.GetDouble(4), _
                    ConstantLookup.GetDouble(5), ConstantLookup.GetDouble(6), ConstantLookup.GetDouble(2), ConstantLookup.GetDouble(7), ConstantLookup.GetDouble(8)}
            Case 2
                DPMat = New Object() {ConstantLookup.GetDouble(9), ConstantLookup.GetDouble(10), ConstantLookup.GetDouble(11), ConstantLookup.GetDouble(12), ConstantLookup.GetDouble(12), _
                    ConstantLookup.GetDouble(13), ConstantLookup.GetDouble(14), ConstantLookup.GetDouble(15), ConstantLookup.GetDouble(16), ConstantLookup.GetDouble(17)}
            Case 3
                DPMat = New Object() {ConstantLookup.GetDouble(18), ConstantLookup.GetDouble(19), ConstantLookup.GetDouble(20), ConstantLookup.GetDouble(21), ConstantLookup.GetDouble(11), _
                    ConstantLookup.GetDouble(22), ConstantLookup.GetDouble(23), ConstantLookup.GetDouble(20), ConstantLookup.GetDouble(24), ConstantLookup.GetDouble(25)}
            Case 4
                DPMat = New Object() {ConstantLookup.GetDouble(26), ConstantLookup.GetDouble(27), ConstantLookup.GetDouble(28), ConstantLookup.GetDouble(29), ConstantLookup.GetDouble(12), _
                    ConstantLookup.GetDouble(21), ConstantLookup.GetDouble(27), ConstantLookup.GetDouble(28), ConstantLookup.GetDouble(21), ConstantLookup.GetDouble(30)}
            ' Case 55 sits out of numeric order. Select Case compares values, not positions, so
            ' its place among distinct constants does not change which row is chosen.
            Case 55
                DPMat = New Object() {ConstantLookup.GetDouble(31), ConstantLookup.GetDouble(32), ConstantLookup.GetDouble(3), ConstantLookup.GetDouble(33), ConstantLookup.GetDouble(34), _
                    ConstantLookup.GetDouble(35), ConstantLookup.GetDouble(36), ConstantLookup.GetDouble(4), ConstantLookup.GetDouble(37), ConstantLookup.GetDouble(38)}
            Case 5
                DPMat = New Object() {ConstantLookup.GetDouble(18), ConstantLookup.GetDouble(39), ConstantLookup.GetDouble(40), ConstantLookup.GetDouble(21), ConstantLookup.GetDouble(41), _
                    ConstantLookup.GetDouble(42), ConstantLookup.GetDouble(43), ConstantLookup.GetDouble(24), ConstantLookup.GetDouble(44), ConstantLookup.GetDouble(45)}
            Case 6
                DPMat = New Object() {ConstantLookup.GetDouble(46), ConstantLookup.GetDouble(47), ConstantLookup.GetDouble(48), ConstantLookup.GetDouble(4), ConstantLookup.GetDouble(7), _
                    ConstantLookup.GetDouble(13), ConstantLookup.GetDouble(49), ConstantLookup.GetDouble(50), ConstantLookup.GetDouble(44), ConstantLookup.GetDouble(51)}
            Case 7
                DPMat = New Object() {ConstantLookup.GetDouble(52), ConstantLookup.GetDouble(53), ConstantLookup.GetDouble(54), ConstantLookup.GetDouble(55), ConstantLookup.GetDouble(56), _
                    ConstantLookup.GetDouble(57), ConstantLookup.GetDouble(58), ConstantLookup.GetDouble(59), ConstantLookup.GetDouble(60), ConstantLookup.GetDouble(61)}
            Case 8
                DPMat = New Object() {ConstantLookup.GetDouble(62), ConstantLookup.GetDouble(63), ConstantLookup.GetDouble(64), ConstantLookup.GetDouble(65), ConstantLookup.GetDouble(66), _
                    ConstantLookup.GetDouble(67), ConstantLookup.GetDouble(68), ConstantLookup.GetDouble(69), ConstantLookup.GetDouble(70), ConstantLookup.GetDouble(71)}
            Case 9
                DPMat = New Object() {ConstantLookup.GetDouble(72), ConstantLookup.GetDouble(73), ConstantLookup.GetDouble(40), ConstantLookup.GetDouble(74), ConstantLookup.GetDouble(75), _
                    ConstantLookup.GetDouble(76), ConstantLookup.GetDouble(77), ConstantLookup.GetDouble(78), ConstantLookup.GetDouble(3), ConstantLookup.GetDouble(79)}
            Case 10
                DPMat = New Object() {ConstantLookup.GetDouble(49), ConstantLookup.GetDouble(80), ConstantLookup.GetDouble(81), ConstantLookup.GetDouble(82), ConstantLookup.GetDouble(75), _
                    ConstantLookup.GetDouble(67), ConstantLookup.GetDouble(83), ConstantLookup.GetDouble(81), ConstantLookup.GetDouble(84), ConstantLookup.GetDouble(85)}
            Case 11
                DPMat = New Object() {ConstantLookup.GetDouble(86), ConstantLookup.GetDouble(87), ConstantLookup.GetDouble(40), ConstantLookup.GetDouble(3), ConstantLookup.GetDouble(3), _
                    ConstantLookup.GetDouble(42), ConstantLookup.GetDouble(88), ConstantLookup.GetDouble(59), ConstantLookup.GetDouble(42), ConstantLookup.GetDouble(89)}
            Case 12
                DPMat = New Object() {ConstantLookup.GetDouble(90), ConstantLookup.GetDouble(91), ConstantLookup.GetDouble(92), ConstantLookup.GetDouble(3), ConstantLookup.GetDouble(12), _
                    ConstantLookup.GetDouble(40), ConstantLookup.GetDouble(93), ConstantLookup.GetDouble(94), ConstantLookup.GetDouble(24), ConstantLookup.GetDouble(95)}
            Case 13
                DPMat = New Object() {ConstantLookup.GetDouble(96), ConstantLookup.GetDouble(97), ConstantLookup.GetDouble(69), ConstantLookup.GetDouble(98), ConstantLookup.GetDouble(99), _
                    ConstantLookup.GetDouble(44), ConstantLookup.GetDouble(100), ConstantLookup.GetDouble(94), ConstantLookup.GetDouble(101), ConstantLookup.GetDouble(102)}
            Case 14
                DPMat = New Object() {ConstantLookup.GetDouble(103), ConstantLookup.GetDouble(104), ConstantLookup.GetDouble(13), ConstantLookup.GetDouble(105), ConstantLookup.GetDouble(105), _
                    ConstantLookup.GetDouble(106), ConstantLookup.GetDouble(107), ConstantLookup.GetDouble(22), ConstantLookup.GetDouble(106), ConstantLookup.GetDouble(108)}
            Case 15
                DPMat = New Object() {ConstantLookup.GetDouble(109), ConstantLookup.GetDouble(110), ConstantLookup.GetDouble(111), ConstantLookup.GetDouble(112), ConstantLookup.GetDouble(113), _
                    ConstantLookup.GetDouble(16), ConstantLookup.GetDouble(114), ConstantLookup.GetDouble(115), ConstantLookup.GetDouble(116), ConstantLookup.GetDouble(117)}
            Case 16
                DPMat = New Object() {ConstantLookup.GetDouble(118), ConstantLookup.GetDouble(119), ConstantLookup.GetDouble(44), ConstantLookup.GetDouble(120), ConstantLookup.GetDouble(12), _
                    ConstantLookup.GetDouble(121), ConstantLookup.GetDouble(122), ConstantLookup.GetDouble(123), ConstantLookup.GetDouble(124), ConstantLookup.GetDouble(125)}
            Case 17
                DPMat = New Object() {ConstantLookup.GetDouble(126), ConstantLookup.GetDouble(127), ConstantLookup.GetDouble(15), ConstantLookup.GetDouble(128), ConstantLookup.GetDouble(44), _
                    ConstantLookup.GetDouble(129), ConstantLookup.GetDouble(130), ConstantLookup.GetDouble(59), ConstantLookup.GetDouble(131), ConstantLookup.GetDouble(132)}
            Case 18
                DPMat = New Object() {ConstantLookup.GetDouble(133), ConstantLookup.GetDouble(134), ConstantLookup.GetDouble(135), ConstantLookup.GetDouble(21), ConstantLookup.GetDouble(7), _
                    ConstantLookup.GetDouble(42), ConstantLookup.GetDouble(136), ConstantLookup.GetDouble(24), ConstantLookup.GetDouble(13), ConstantLookup.GetDouble(137)}
            Case 19
                DPMat = New Object() {ConstantLookup.GetDouble(138), ConstantLookup.GetDouble(138), ConstantLookup.GetDouble(21), ConstantLookup.GetDouble(139), ConstantLookup.GetDouble(139), _
                    ConstantLookup.GetDouble(12), ConstantLookup.GetDouble(138), ConstantLookup.GetDouble(140), ConstantLookup.GetDouble(12), ConstantLookup.GetDouble(141)}
            Case 20
                DPMat = New Object() {ConstantLookup.GetDouble(119), ConstantLookup.GetDouble(142), ConstantLookup.GetDouble(143), ConstantLookup.GetDouble(33), ConstantLookup.GetDouble(144), _
                    ConstantLookup.GetDouble(121), ConstantLookup.GetDouble(145), ConstantLookup.GetDouble(146), ConstantLookup.GetDouble(16), ConstantLookup.GetDouble(147)}
            Case 21, 77
                DPMat = New Object() {ConstantLookup.GetDouble(148), ConstantLookup.GetDouble(149), ConstantLookup.GetDouble(150), ConstantLookup.GetDouble(4), ConstantLookup.GetDouble(4), _
                    ConstantLookup.GetDouble(116), ConstantLookup.GetDouble(151), ConstantLookup.GetDouble(2), ConstantLookup.GetDouble(99), ConstantLookup.GetDouble(152)}
            Case 22
                DPMat = New Object() {ConstantLookup.GetDouble(153), ConstantLookup.GetDouble(154), ConstantLookup.GetDouble(84), ConstantLookup.GetDouble(155), ConstantLookup.GetDouble(156), _
                    ConstantLookup.GetDouble(74), ConstantLookup.GetDouble(157), ConstantLookup.GetDouble(158), ConstantLookup.GetDouble(124), ConstantLookup.GetDouble(159)}
            Case 23
                DPMat = New Object() {ConstantLookup.GetDouble(160), ConstantLookup.GetDouble(161), ConstantLookup.GetDouble(7), ConstantLookup.GetDouble(162), ConstantLookup.GetDouble(163), _
                    ConstantLookup.GetDouble(164), ConstantLookup.GetDouble(165), ConstantLookup.GetDouble(166), ConstantLookup.GetDouble(4), ConstantLookup.GetDouble(167)}
            Case 24
                DPMat = New Object() {ConstantLookup.GetDouble(168), ConstantLookup.GetDouble(169), ConstantLookup.GetDouble(112), ConstantLookup.GetDouble(170), ConstantLookup.GetDouble(65), _
                    ConstantLookup.GetDouble(171), ConstantLookup.GetDouble(172), ConstantLookup.GetDouble(11), ConstantLookup.GetDouble(163), ConstantLookup.GetDouble(173)}
            Case 25, 78
                DPMat = New Object() {ConstantLookup.GetDouble(174), ConstantLookup.GetDouble(175), ConstantLookup.GetDouble(11), ConstantLookup.GetDouble(176), ConstantLookup.GetDouble(177), _
                    ConstantLookup.GetDouble(178), ConstantLookup.GetDouble(151), ConstantLookup.GetDouble(50), ConstantLookup.GetDouble(179), ConstantLookup.GetDouble(180)}
            Case 26
                DPMat = New Object() {ConstantLookup.GetDouble(181), ConstantLookup.GetDouble(182), ConstantLookup.GetDouble(183), ConstantLookup.GetDouble(156), ConstantLookup.GetDouble(184), _
                    ConstantLookup.GetDouble(185), ConstantLookup.GetDouble(157), ConstantLookup.GetDouble(3), ConstantLookup.GetDouble(74), ConstantLookup.GetDouble(186)}
            Case 27
                DPMat = New Object() {ConstantLookup.GetDouble(187), ConstantLookup.GetDouble(188), ConstantLookup.GetDouble(22), ConstantLookup.GetDouble(139), ConstantLookup.GetDouble(139), _
                    ConstantLookup.GetDouble(29), ConstantLookup.GetDouble(126), ConstantLookup.GetDouble(189), ConstantLookup.GetDouble(178), ConstantLookup.GetDouble(152)}
            Case 28
                DPMat = New Object() {ConstantLookup.GetDouble(160), ConstantLookup.GetDouble(190), ConstantLookup.GetDouble(16), ConstantLookup.GetDouble(171), ConstantLookup.GetDouble(171), _
                    ConstantLookup.GetDouble(191), ConstantLookup.GetDouble(192), ConstantLookup.GetDouble(24), ConstantLookup.GetDouble(163), ConstantLookup.GetDouble(193)}
            Case 29
                DPMat = New Object() {ConstantLookup.GetDouble(169), ConstantLookup.GetDouble(194), ConstantLookup.GetDouble(44), ConstantLookup.GetDouble(195), ConstantLookup.GetDouble(196), _
                    ConstantLookup.GetDouble(21), ConstantLookup.GetDouble(197), ConstantLookup.GetDouble(198), ConstantLookup.GetDouble(164), ConstantLookup.GetDouble(199)}
            Case 30
                DPMat = New Object() {ConstantLookup.GetDouble(200), ConstantLookup.GetDouble(201), ConstantLookup.GetDouble(150), ConstantLookup.GetDouble(41), ConstantLookup.GetDouble(21), _
                    ConstantLookup.GetDouble(124), ConstantLookup.GetDouble(202), ConstantLookup.GetDouble(15), ConstantLookup.GetDouble(203), ConstantLookup.GetDouble(204)}
            Case 31
                DPMat = New Object() {ConstantLookup.GetDouble(205), ConstantLookup.GetDouble(206), ConstantLookup.GetDouble(59), ConstantLookup.GetDouble(207), ConstantLookup.GetDouble(207), _
                    ConstantLookup.GetDouble(185), ConstantLookup.GetDouble(208), ConstantLookup.GetDouble(209), ConstantLookup.GetDouble(185), ConstantLookup.GetDouble(210)}
            Case 32
                DPMat = New Object() {ConstantLookup.GetDouble(211), ConstantLookup.GetDouble(212), ConstantLookup.GetDouble(128), ConstantLookup.GetDouble(21), ConstantLookup.GetDouble(164), _
                    ConstantLookup.GetDouble(213), ConstantLookup.GetDouble(214), ConstantLookup.GetDouble(115), ConstantLookup.GetDouble(215), ConstantLookup.GetDouble(216)}
            Case 33
                DPMat = New Object() {ConstantLookup.GetDouble(217), ConstantLookup.GetDouble(218), ConstantLookup.GetDouble(30), ConstantLookup.GetDouble(219), ConstantLookup.GetDouble(70), _
                    ConstantLookup.GetDouble(155), ConstantLookup.GetDouble(220), ConstantLookup.GetDouble(221), ConstantLookup.GetDouble(94), ConstantLookup.GetDouble(222)}
            Case 34
                DPMat = New Object() {ConstantLookup.GetDouble(223), ConstantLookup.GetDouble(157), ConstantLookup.GetDouble(224), ConstantLookup.GetDouble(225), ConstantLookup.GetDouble(226), _
                    ConstantLookup.GetDouble(70), ConstantLookup.GetDouble(157), ConstantLookup.GetDouble(7), ConstantLookup.GetDouble(75), ConstantLookup.GetDouble(227)}
            Case 35
                DPMat = New Object() {ConstantLookup.GetDouble(107), ConstantLookup.GetDouble(228), ConstantLookup.GetDouble(4), ConstantLookup.GetDouble(229), ConstantLookup.GetDouble(230), _
                    ConstantLookup.GetDouble(84), ConstantLookup.GetDouble(228), ConstantLookup.GetDouble(231), ConstantLookup.GetDouble(177), ConstantLookup.GetDouble(232)}
            Case 36
                DPMat = New Object() {ConstantLookup.GetDouble(233), ConstantLookup.GetDouble(233), ConstantLookup.GetDouble(11), ConstantLookup.GetDouble(4), ConstantLookup.GetDouble(234), _
                    ConstantLookup.GetDouble(163), ConstantLookup.GetDouble(233), ConstantLookup.GetDouble(15), ConstantLookup.GetDouble(235), ConstantLookup.GetDouble(236)}
            Case 37
                DPMat = New Object() {ConstantLookup.GetDouble(237), ConstantLookup.GetDouble(237), ConstantLookup.GetDouble(238), ConstantLookup.GetDouble(12), ConstantLookup.GetDouble(29), _
                    ConstantLookup.GetDouble(239), ConstantLookup.GetDouble(240), ConstantLookup.GetDouble(241), ConstantLookup.GetDouble(140), ConstantLookup.GetDouble(242)}
            Case 38
                DPMat = New Object() {ConstantLookup.GetDouble(243), ConstantLookup.GetDouble(243), ConstantLookup.GetDouble(13), ConstantLookup.GetDouble(123), ConstantLookup.GetDouble(244), _
                    ConstantLookup.GetDouble(7), ConstantLookup.GetDouble(243), ConstantLookup.GetDouble(245), ConstantLookup.GetDouble(246), ConstantLookup.GetDouble(216)}
            Case 39
                DPMat = New Object() {ConstantLookup.GetDouble(247), ConstantLookup.GetDouble(247), ConstantLookup.GetDouble(42), ConstantLookup.GetDouble(248), ConstantLookup.GetDouble(67), _
                    ConstantLookup.GetDouble(21), ConstantLookup.GetDouble(247), ConstantLookup.GetDouble(219), ConstantLookup.GetDouble(85), ConstantLookup.GetDouble(25)}
            Case 40, 91
                DPMat = New Object() {ConstantLookup.GetDouble(157), ConstantLookup.GetDouble(197), ConstantLookup.GetDouble(185), ConstantLookup.GetDouble(249), ConstantLookup.GetDouble(250), _
                    ConstantLookup.GetDouble(251), ConstantLookup.GetDouble(136), ConstantLookup.GetDouble(29), ConstantLookup.GetDouble(239), ConstantLookup.GetDouble(199)}
            Case 41, 90
                DPMat = New Object() {ConstantLookup.GetDouble(252), ConstantLookup.GetDouble(253), ConstantLookup.GetDouble(67), ConstantLookup.GetDouble(254), ConstantLookup.GetDouble(255), _
                    ConstantLookup.GetDouble(139), ConstantLookup.GetDouble(256), ConstantLookup.GetDouble(13), ConstantLookup.GetDouble(257), ConstantLookup.GetDouble(258)}
            Case 42, 79
                DPMat = New Object() {ConstantLookup.GetDouble(259), ConstantLookup.GetDouble(260), ConstantLookup.GetDouble(261), ConstantLookup.GetDouble(262), ConstantLookup.GetDouble(263), _
                    ConstantLookup.GetDouble(5), ConstantLookup.GetDouble(264), ConstantLookup.GetDouble(265), ConstantLookup.GetDouble(3), ConstantLookup.GetDouble(266)}
            Case 43, 92
                DPMat = New Object() {ConstantLookup.GetDouble(267), ConstantLookup.GetDouble(268), ConstantLookup.GetDouble(4), ConstantLookup.GetDouble(139), ConstantLookup.GetDouble(75), _
                    ConstantLookup.GetDouble(84), ConstantLookup.GetDouble(269), ConstantLookup.GetDouble(54), ConstantLookup.GetDouble(270), ConstantLookup.GetDouble(271)}
            Case 44
                DPMat = New Object() {ConstantLookup.GetDouble(272), ConstantLookup.GetDouble(273), ConstantLookup.GetDouble(64), ConstantLookup.GetDouble(274), ConstantLookup.GetDouble(275), _
                    ConstantLookup.GetDouble(276), ConstantLookup.GetDouble(277), ConstantLookup.GetDouble(209), ConstantLookup.GetDouble(121), ConstantLookup.GetDouble(278)}
            Case 45
                DPMat = New Object() {ConstantLookup.GetDouble(279), ConstantLookup.GetDouble(280), ConstantLookup.GetDouble(170), ConstantLookup.GetDouble(281), ConstantLookup.GetDouble(282), _
                    ConstantLookup.GetDouble(57), ConstantLookup.GetDouble(283), ConstantLookup.GetDouble(3), ConstantLookup.GetDouble(234), ConstantLookup.GetDouble(31)}
            Case 46
                DPMat = New Object() {ConstantLookup.GetDouble(284), ConstantLookup.GetDouble(285), ConstantLookup.GetDouble(156), ConstantLookup.GetDouble(286), ConstantLookup.GetDouble(287), _
                    ConstantLookup.GetDouble(288), ConstantLookup.GetDouble(289), ConstantLookup.GetDouble(84), ConstantLookup.GetDouble(288), ConstantLookup.GetDouble(290)}
            Case 47
                DPMat = New Object() {ConstantLookup.GetDouble(279), ConstantLookup.GetDouble(279), ConstantLookup.GetDouble(291), ConstantLookup.GetDouble(254), ConstantLookup.GetDouble(170), _
                    ConstantLookup.GetDouble(224), ConstantLookup.GetDouble(292), ConstantLookup.GetDouble(3), ConstantLookup.GetDouble(84), ConstantLookup.GetDouble(293)}
            Case 48
                DPMat = New Object() {ConstantLookup.GetDouble(284), ConstantLookup.GetDouble(294), ConstantLookup.GetDouble(123), ConstantLookup.GetDouble(295), ConstantLookup.GetDouble(296), _
                    ConstantLookup.GetDouble(297), ConstantLookup.GetDouble(298), ConstantLookup.GetDouble(22), ConstantLookup.GetDouble(299), ConstantLookup.GetDouble(300)}
            Case 49
                DPMat = New Object() {ConstantLookup.GetDouble(301), ConstantLookup.GetDouble(302), ConstantLookup.GetDouble(70), ConstantLookup.GetDouble(303), ConstantLookup.GetDouble(303), _
                    ConstantLookup.GetDouble(303), ConstantLookup.GetDouble(302), ConstantLookup.GetDouble(70), ConstantLookup.GetDouble(303), ConstantLookup.GetDouble(45)}
            Case 50
                DPMat = New Object() {ConstantLookup.GetDouble(133), ConstantLookup.GetDouble(304), ConstantLookup.GetDouble(70), ConstantLookup.GetDouble(305), ConstantLookup.GetDouble(306), _
                    ConstantLookup.GetDouble(234), ConstantLookup.GetDouble(307), ConstantLookup.GetDouble(16), ConstantLookup.GetDouble(156), ConstantLookup.GetDouble(308)}
            Case 51
                DPMat = New Object() {ConstantLookup.GetDouble(233), ConstantLookup.GetDouble(309), ConstantLookup.GetDouble(42), ConstantLookup.GetDouble(128), ConstantLookup.GetDouble(40), _
                    ConstantLookup.GetDouble(123), ConstantLookup.GetDouble(310), ConstantLookup.GetDouble(15), ConstantLookup.GetDouble(123), ConstantLookup.GetDouble(311)}
            Case 52
                DPMat = New Object() {ConstantLookup.GetDouble(312), ConstantLookup.GetDouble(313), ConstantLookup.GetDouble(16), ConstantLookup.GetDouble(3), ConstantLookup.GetDouble(158), _
                    ConstantLookup.GetDouble(248), ConstantLookup.GetDouble(314), ConstantLookup.GetDouble(24), ConstantLookup.GetDouble(92), ConstantLookup.GetDouble(315)}
            Case 53
                DPMat = New Object() {ConstantLookup.GetDouble(168), ConstantLookup.GetDouble(316), ConstantLookup.GetDouble(251), ConstantLookup.GetDouble(317), ConstantLookup.GetDouble(123), _
                    ConstantLookup.GetDouble(318), ConstantLookup.GetDouble(319), ConstantLookup.GetDouble(11), ConstantLookup.GetDouble(92), ConstantLookup.GetDouble(320)}
            Case 54
                DPMat = New Object() {ConstantLookup.GetDouble(321), ConstantLookup.GetDouble(322), ConstantLookup.GetDouble(84), ConstantLookup.GetDouble(323), ConstantLookup.GetDouble(323), _
                    ConstantLookup.GetDouble(323), ConstantLookup.GetDouble(322), ConstantLookup.GetDouble(84), ConstantLookup.GetDouble(323), ConstantLookup.GetDouble(271)}
            Case 56
                DPMat = New Object() {ConstantLookup.GetDouble(324), ConstantLookup.GetDouble(136), ConstantLookup.GetDouble(67), ConstantLookup.GetDouble(325), ConstantLookup.GetDouble(326), _
                    ConstantLookup.GetDouble(295), ConstantLookup.GetDouble(327), ConstantLookup.GetDouble(70), ConstantLookup.GetDouble(163), ConstantLookup.GetDouble(328)}
            Case 57
                DPMat = New Object() {ConstantLookup.GetDouble(329), ConstantLookup.GetDouble(310), ConstantLookup.GetDouble(11), ConstantLookup.GetDouble(171), ConstantLookup.GetDouble(330), _
                    ConstantLookup.GetDouble(331), ConstantLookup.GetDouble(332), ConstantLookup.GetDouble(42), ConstantLookup.GetDouble(244), ConstantLookup.GetDouble(333)}
            Case 58
                DPMat = New Object() {ConstantLookup.GetDouble(334), ConstantLookup.GetDouble(335), ConstantLookup.GetDouble(84), ConstantLookup.GetDouble(336), ConstantLookup.GetDouble(4), _
                    ConstantLookup.GetDouble(337), ConstantLookup.GetDouble(253), ConstantLookup.GetDouble(219), ConstantLookup.GetDouble(5), ConstantLookup.GetDouble(338)}
            Case 59
                DPMat = New Object() {ConstantLookup.GetDouble(339), ConstantLookup.GetDouble(339), ConstantLookup.GetDouble(170), ConstantLookup.GetDouble(340), ConstantLookup.GetDouble(263), _
                    ConstantLookup.GetDouble(42), ConstantLookup.GetDouble(142), ConstantLookup.GetDouble(57), ConstantLookup.GetDouble(55), ConstantLookup.GetDouble(341)}
            Case 60
                DPMat = New Object() {ConstantLookup.GetDouble(53), ConstantLookup.GetDouble(342), ConstantLookup.GetDouble(60), ConstantLookup.GetDouble(343), ConstantLookup.GetDouble(344), _
                    ConstantLookup.GetDouble(287), ConstantLookup.GetDouble(345), ConstantLookup.GetDouble(170), ConstantLookup.GetDouble(346), ConstantLookup.GetDouble(347)}
            Case 61
                DPMat = New Object() {ConstantLookup.GetDouble(348), ConstantLookup.GetDouble(349), ConstantLookup.GetDouble(350), ConstantLookup.GetDouble(351), ConstantLookup.GetDouble(352), _
                    ConstantLookup.GetDouble(353), ConstantLookup.GetDouble(354), ConstantLookup.GetDouble(355), ConstantLookup.GetDouble(356), ConstantLookup.GetDouble(95)}
            Case 62
                DPMat = New Object() {ConstantLookup.GetDouble(357), ConstantLookup.GetDouble(358), ConstantLookup.GetDouble(359), ConstantLookup.GetDouble(360), ConstantLookup.GetDouble(352), _
                    ConstantLookup.GetDouble(361), ConstantLookup.GetDouble(362), ConstantLookup.GetDouble(326), ConstantLookup.GetDouble(356), ConstantLookup.GetDouble(363)}
            Case 63
                DPMat = New Object() {ConstantLookup.GetDouble(190), ConstantLookup.GetDouble(256), ConstantLookup.GetDouble(364), ConstantLookup.GetDouble(365), ConstantLookup.GetDouble(352), _
                    ConstantLookup.GetDouble(361), ConstantLookup.GetDouble(190), ConstantLookup.GetDouble(366), ConstantLookup.GetDouble(367), ConstantLookup.GetDouble(368)}
            Case 64
                DPMat = New Object() {ConstantLookup.GetDouble(369), ConstantLookup.GetDouble(370), ConstantLookup.GetDouble(207), ConstantLookup.GetDouble(225), ConstantLookup.GetDouble(371), _
                    ConstantLookup.GetDouble(281), ConstantLookup.GetDouble(372), ConstantLookup.GetDouble(373), ConstantLookup.GetDouble(374), ConstantLookup.GetDouble(375)}
            Case 65
                DPMat = New Object() {ConstantLookup.GetDouble(302), ConstantLookup.GetDouble(349), ConstantLookup.GetDouble(163), ConstantLookup.GetDouble(171), ConstantLookup.GetDouble(156), _
                    ConstantLookup.GetDouble(376), ConstantLookup.GetDouble(377), ConstantLookup.GetDouble(139), ConstantLookup.GetDouble(35), ConstantLookup.GetDouble(378)}
            Case 66
                DPMat = New Object() {ConstantLookup.GetDouble(379), ConstantLookup.GetDouble(200), ConstantLookup.GetDouble(380), ConstantLookup.GetDouble(381), ConstantLookup.GetDouble(382), _
                    ConstantLookup.GetDouble(383), ConstantLookup.GetDouble(384), ConstantLookup.GetDouble(385), ConstantLookup.GetDouble(351), ConstantLookup.GetDouble(386)}
            Case 67
                DPMat = New Object() {ConstantLookup.GetDouble(387), ConstantLookup.GetDouble(388), ConstantLookup.GetDouble(353), ConstantLookup.GetDouble(383), ConstantLookup.GetDouble(389), _
                    ConstantLookup.GetDouble(364), ConstantLookup.GetDouble(377), ConstantLookup.GetDouble(60), ConstantLookup.GetDouble(390), ConstantLookup.GetDouble(391)}
            Case 68
                DPMat = New Object() {ConstantLookup.GetDouble(392), ConstantLookup.GetDouble(393), ConstantLookup.GetDouble(353), ConstantLookup.GetDouble(394), ConstantLookup.GetDouble(395), _
                    ConstantLookup.GetDouble(359), ConstantLookup.GetDouble(393), ConstantLookup.GetDouble(156), ConstantLookup.GetDouble(396), ConstantLookup.GetDouble(397)}
            Case 69
                DPMat = New Object() {ConstantLookup.GetDouble(398), ConstantLookup.GetDouble(399), ConstantLookup.GetDouble(353), ConstantLookup.GetDouble(351), ConstantLookup.GetDouble(352), _
                    ConstantLookup.GetDouble(359), ConstantLookup.GetDouble(175), ConstantLookup.GetDouble(156), ConstantLookup.GetDouble(303), ConstantLookup.GetDouble(400)}
            Case 70
                DPMat = New Object() {ConstantLookup.GetDouble(401), ConstantLookup.GetDouble(402), ConstantLookup.GetDouble(234), ConstantLookup.GetDouble(343), ConstantLookup.GetDouble(403), _
                    ConstantLookup.GetDouble(404), ConstantLookup.GetDouble(405), ConstantLookup.GetDouble(406), ConstantLookup.GetDouble(346), ConstantLookup.GetDouble(407)}
            Case 71
                DPMat = New Object() {ConstantLookup.GetDouble(408), ConstantLookup.GetDouble(409), ConstantLookup.GetDouble(410), ConstantLookup.GetDouble(410), ConstantLookup.GetDouble(410), _
                    ConstantLookup.GetDouble(411), ConstantLookup.GetDouble(405), ConstantLookup.GetDouble(406), ConstantLookup.GetDouble(411), ConstantLookup.GetDouble(407)}
            Case 72
                DPMat = New Object() {ConstantLookup.GetDouble(401), ConstantLookup.GetDouble(402), ConstantLookup.GetDouble(234), ConstantLookup.GetDouble(412), ConstantLookup.GetDouble(412), _
                    ConstantLookup.GetDouble(184), ConstantLookup.GetDouble(405), ConstantLookup.GetDouble(406), ConstantLookup.GetDouble(184), ConstantLookup.GetDouble(407)}
            ' Seven-entry rows start here. Entry 4 is always GetDouble(417) or GetDouble(222)
            ' across this group and Case Else, so tE, the loadLimit passed to B7B8FSCritCalc1, is
            ' one of those two values for these ids.
            Case 100
                DPMat = New Object() {ConstantLookup.GetDouble(413), ConstantLookup.GetDouble(414), ConstantLookup.GetDouble(415), ConstantLookup.GetDouble(416), _
                    ConstantLookup.GetDouble(417), ConstantLookup.GetDouble(418), ConstantLookup.GetDouble(419)}
            Case 101, 120
                DPMat = New Object() {ConstantLookup.GetDouble(420), ConstantLookup.GetDouble(421), ConstantLookup.GetDouble(422), ConstantLookup.GetDouble(423), _
                    ConstantLookup.GetDouble(417), ConstantLookup.GetDouble(424), ConstantLookup.GetDouble(425)}
            Case 102
                DPMat = New Object() {ConstantLookup.GetDouble(426), ConstantLookup.GetDouble(427), ConstantLookup.GetDouble(428), ConstantLookup.GetDouble(429), _
                    ConstantLookup.GetDouble(417), ConstantLookup.GetDouble(430), ConstantLookup.GetDouble(431)}
            Case 103
                DPMat = New Object() {ConstantLookup.GetDouble(432), ConstantLookup.GetDouble(433), ConstantLookup.GetDouble(434), ConstantLookup.GetDouble(435), _
                    ConstantLookup.GetDouble(417), ConstantLookup.GetDouble(436), ConstantLookup.GetDouble(437)}
            Case 104
                DPMat = New Object() {ConstantLookup.GetDouble(438), ConstantLookup.GetDouble(439), ConstantLookup.GetDouble(438), ConstantLookup.GetDouble(440), _
                    ConstantLookup.GetDouble(222), ConstantLookup.GetDouble(441), ConstantLookup.GetDouble(442)}
            Case 105
                DPMat = New Object() {ConstantLookup.GetDouble(443), ConstantLookup.GetDouble(444), ConstantLookup.GetDouble(443), ConstantLookup.GetDouble(445), _
                    ConstantLookup.GetDouble(222), ConstantLookup.GetDouble(446), ConstantLookup.GetDouble(447)}
            Case 106
                DPMat = New Object() {ConstantLookup.GetDouble(448), ConstantLookup.GetDouble(449), ConstantLookup.GetDouble(448), ConstantLookup.GetDouble(450), _
                    ConstantLookup.GetDouble(222), ConstantLookup.GetDouble(451), ConstantLookup.GetDouble(452)}
            Case 107
                DPMat = New Object() {ConstantLookup.GetDouble(453), ConstantLookup.GetDouble(454), ConstantLookup.GetDouble(453), ConstantLookup.GetDouble(455), _
                    ConstantLookup.GetDouble(222), ConstantLookup.GetDouble(456), ConstantLookup.GetDouble(457)}
            Case 108
                DPMat = New Object() {ConstantLookup.GetDouble(458), ConstantLookup.GetDouble(459), ConstantLookup.GetDouble(458), ConstantLookup.GetDouble(460), _
                    ConstantLookup.GetDouble(222), ConstantLookup.GetDouble(461), ConstantLookup.GetDouble(462)}
            Case 109
                DPMat = New Object() {ConstantLookup.GetDouble(463), ConstantLookup.GetDouble(464), ConstantLookup.GetDouble(463), ConstantLookup.GetDouble(465), _
                    ConstantLookup.GetDouble(222), ConstantLookup.GetDouble(466), ConstantLookup.GetDouble(467)}
            Case 110
                DPMat = New Object() {ConstantLookup.GetDouble(443), ConstantLookup.GetDouble(468), ConstantLookup.GetDouble(443), ConstantLookup.GetDouble(469), _
                    ConstantLookup.GetDouble(222), ConstantLookup.GetDouble(470), ConstantLookup.GetDouble(471)}
            Case 111
                DPMat = New Object() {ConstantLookup.GetDouble(472), ConstantLookup.GetDouble(473), ConstantLookup.GetDouble(472), ConstantLookup.GetDouble(474), _
                    ConstantLookup.GetDouble(222), ConstantLookup.GetDouble(475), ConstantLookup.GetDouble(476)}
            Case 119
                DPMat = New Object() {ConstantLookup.GetDouble(477), ConstantLookup.GetDouble(478), ConstantLookup.GetDouble(477), ConstantLookup.GetDouble(478), _
                    ConstantLookup.GetDouble(222), ConstantLookup.GetDouble(479), ConstantLookup.GetDouble(480)}
            Case 112
                DPMat = New Object() {ConstantLookup.GetDouble(481), ConstantLookup.GetDouble(482), ConstantLookup.GetDouble(481), ConstantLookup.GetDouble(483), _
                    ConstantLookup.GetDouble(222), ConstantLookup.GetDouble(484), ConstantLookup.GetDouble(485)}
            Case 113
                DPMat = New Object() {ConstantLookup.GetDouble(486), ConstantLookup.GetDouble(487), ConstantLookup.GetDouble(486), ConstantLookup.GetDouble(488), _
                    ConstantLookup.GetDouble(222), ConstantLookup.GetDouble(489), ConstantLookup.GetDouble(490)}
            Case 114
                DPMat = New Object() {ConstantLookup.GetDouble(491), ConstantLookup.GetDouble(492), ConstantLookup.GetDouble(491), ConstantLookup.GetDouble(492), _
                    ConstantLookup.GetDouble(222), ConstantLookup.GetDouble(493), ConstantLookup.GetDouble(494)}
            Case 115, 125, 126
                DPMat = New Object() {ConstantLookup.GetDouble(495), ConstantLookup.GetDouble(496), ConstantLookup.GetDouble(495), ConstantLookup.GetDouble(497), _
                    ConstantLookup.GetDouble(222), ConstantLookup.GetDouble(498), ConstantLookup.GetDouble(499)}
            Case 116, 121, 122
                DPMat = New Object() {ConstantLookup.GetDouble(500), ConstantLookup.GetDouble(501), ConstantLookup.GetDouble(500), ConstantLookup.GetDouble(502), _
                    ConstantLookup.GetDouble(222), ConstantLookup.GetDouble(503), ConstantLookup.GetDouble(504)}
            Case 117, 123, 124
                DPMat = New Object() {ConstantLookup.GetDouble(505), ConstantLookup.GetDouble(506), ConstantLookup.GetDouble(505), ConstantLookup.GetDouble(507), _
                    ConstantLookup.GetDouble(222), ConstantLookup.GetDouble(508), ConstantLookup.GetDouble(509)}
            ' Any id not listed falls here and receives a seven-entry row. That includes zero,
            ' negative ids and gaps such as 73 to 75, 80 to 89, 93 to 99 and 118.
            Case Else
                DPMat = New Object() {ConstantLookup.GetDouble(510), ConstantLookup.GetDouble(511), ConstantLookup.GetDouble(510), ConstantLookup.GetDouble(512), _
                    ConstantLookup.GetDouble(417), ConstantLookup.GetDouble(513), ConstantLookup.GetDouble(514)}
        End Select

        ' This is the same threshold test used at the main branch below. Keeping both comparisons
        ' identical keeps the unpacked coefficients matched to the path that consumes them.
        If intDeviceID < ConstantLookup.GetInteger(12) Then
            dpA = CDbl(DPMat(0))
            dpB = CDbl(DPMat(1))
            dpC = CDbl(DPMat(2))
            dpD = CDbl(DPMat(3))
            dpE = CDbl(DPMat(4))
            dpF = CDbl(DPMat(5))
            dpG = CDbl(DPMat(6))
            dpH = CDbl(DPMat(7))
            dpI = CDbl(DPMat(8))
            dpJ = CDbl(DPMat(9))
        Else
            ' Only indices 0 to 6 are read here, which matches the seven-entry rows.
            tA = CDbl(DPMat(0))
            tB = CDbl(DPMat(1))
            tC = CDbl(DPMat(2))
            tD = CDbl(DPMat(3))
            tE = CDbl(DPMat(4))
            tF = CDbl(DPMat(5))
            tG = CDbl(DPMat(6))
        End If

#End Region

        ' Inputs are staged into fields before any helper runs, because FsValue and the helpers
        ' read the fields. pAreaFt2 and pPctFlood are ByRef and are written back at the end.
        mAreaFt2 = pAreaFt2
        mPctFlood = pPctFlood
        mLiqLoad = pLiqLoadGpmFt2
        mGasTot = pGasTotFt3s
        mLiqDens = pLiqDensLbFt3
        mVapDens = pVapDensLbFt3
        mSurfTen = pSurfTen

        ' Low-id path. It computes the critical F-factor from the TrayFunc correlation, then
        ' applies optional wash-tray scaling, then percent flood and per-device factors.
        If intDeviceID < ConstantLookup.GetInteger(12) Then
            ' dpD and dpI, together with the liquid density, vapor density and surface tension
            ' fields, produce fha, fa and fb through ByRef. isSigmaModel is passed straight
            ' through.
            mTrayFunc.B6B7New(dpD, dpI, mLiqDens, mVapDens, mSurfTen, fha, fa, fb, isSigmaModel)

            ' Base critical F-factor from fb, the liquid load, fha and fa. DryTrayPresDrop repeats
            ' this call pattern for its actual-fluid and reference-fluid values.
            mFSCrit = mTrayFunc.FSCritCalc(fb, mLiqLoad, fha, fa, ConstantLookup.GetDouble(222))
            'Considering Wash Tray Load Factor
            If mTrayFunc.isWashingOptionStyle(intDeviceID) Then
                ' The first wash table has five entries indexed by intWashOption - 1, so the
                ' option must be 1 to 5. A value of 0 or 6 would index outside the array and
                ' throw.
                DPMat = New Object() {ConstantLookup.GetDouble(515), ConstantLookup.GetDouble(516), ConstantLookup.GetDouble(517), _
                    ConstantLookup.GetDouble(518), ConstantLookup.GetDouble(519)}
                ' DPMat is Object, so this multiplication is resolved at run time on the boxed
                ' Double, and CDbl converts the result back.
                washFSCrit = CDbl(mFSCrit * DPMat(intWashOption - 1))
                ' A second factor, common to every washing style and option, is applied before the
                ' style-specific table.
                washFSCrit *= ConstantLookup.GetDouble(210)

                ' The style table is chosen by the id's offset from GetInteger(13), cases 0 to 7.
                ' An offset outside that range matches no case and leaves DPMat holding the first
                ' wash table. The assignment after this block then multiplies by that same option
                ' factor a second time.
                Select Case intDeviceID - ConstantLookup.GetInteger(13)
                    Case 0
                        DPMat = New Object() {ConstantLookup.GetDouble(520), ConstantLookup.GetDouble(521), ConstantLookup.GetDouble(522), _
                            ConstantLookup.GetDouble(521), ConstantLookup.GetDouble(523)}
                    Case 1
                        DPMat = New Object() {ConstantLookup.GetDouble(524), ConstantLookup.GetDouble(525), ConstantLookup.GetDouble(526), _
                            ConstantLookup.GetDouble(527), ConstantLookup.GetDouble(528)}
                    Case 2
                        DPMat = New Object() {ConstantLookup.GetDouble(529), ConstantLookup.GetDouble(530), ConstantLookup.GetDouble(531), _
                            ConstantLookup.GetDouble(532), ConstantLookup.GetDouble(533)}
                    Case 3
                        DPMat = New Object() {ConstantLookup.GetDouble(534), ConstantLookup.GetDouble(535), ConstantLookup.GetDouble(536), _
                            ConstantLookup.GetDouble(537), ConstantLookup.GetDouble(538)}
                    Case 4
                        DPMat = New Object() {ConstantLookup.GetDouble(539), ConstantLookup.GetDouble(540), ConstantLookup.GetDouble(541), _
                            ConstantLookup.GetDouble(542), ConstantLookup.GetDouble(543)}
                    Case 5
                        DPMat = New Object() {ConstantLookup.GetDouble(222), ConstantLookup.GetDouble(544), ConstantLookup.GetDouble(545), _
                            ConstantLookup.GetDouble(546), ConstantLookup.GetDouble(546)}
                    Case 6
                        DPMat = New Object() {ConstantLookup.GetDouble(547), ConstantLookup.GetDouble(547), ConstantLookup.GetDouble(548), _
                            ConstantLookup.GetDouble(536), ConstantLookup.GetDouble(537)}
                    Case 7
                        DPMat = New Object() {ConstantLookup.GetDouble(549), ConstantLookup.GetDouble(550), ConstantLookup.GetDouble(551), _
                            ConstantLookup.GetDouble(552), ConstantLookup.GetDouble(552)}
                End Select
                ' The result is the base critical F-factor times the option factor, the common
                ' factor and the style factor. For example, a base of 2.0 with option factor 0.9
                ' and style factor 1.1 gives 1.98 times the common factor.
                Me.mFSCrit = CDbl(washFSCrit * DPMat(intWashOption - 1))
            End If

            ' A zero or very small liquid load short-circuits the flood calculation. Percent flood
            ' is set to the GetDouble(492) value and the per-device factors are skipped, so
            ' mFSCrit stays unscaled on this branch. Or evaluates both comparisons, and either one
            ' being true selects this branch.
            If mLiqLoad <= ConstantLookup.GetDouble(492) Or mLiqLoad < ConstantLookup.GetDouble(553) Then
                mPctFlood = ConstantLookup.GetDouble(492)
            Else

                ' Per-device scaling of the critical F-factor. The case values come from lookups
                ' at run time, Select Case applies only the first matching case, and ids that
                ' match none keep mFSCrit unchanged.
                Select Case intDeviceID
                    Case ConstantLookup.GetInteger(15)
                        mFSCrit *= ConstantLookup.GetDouble(555)
                    ' Offsets added to a lookup base (+1, +2, +3, +4) reach neighbouring ids
                    ' without a separate lookup entry.
                    Case ConstantLookup.GetInteger(15) + 1
                        mFSCrit *= ConstantLookup.GetDouble(558)
                    Case ConstantLookup.GetInteger(15) + 4
                        mFSCrit *= ConstantLookup.GetDouble(559)
                    Case ConstantLookup.GetInteger(16)
                        mFSCrit *= ConstantLookup.GetDouble(210)
                    Case ConstantLookup.GetInteger(14)
                        mFSCrit *= ConstantLookup.GetDouble(557)
                    Case ConstantLookup.GetInteger(17)
                        mFSCrit *= ConstantLookup.GetDouble(210)
                    Case ConstantLookup.GetInteger(18)
                        mFSCrit *= ConstantLookup.GetDouble(554)
                    Case ConstantLookup.GetInteger(18) + 1
                        mFSCrit *= ConstantLookup.GetDouble(8)
                    Case ConstantLookup.GetInteger(18) + 2
                        mFSCrit *= ConstantLookup.GetDouble(554)
                    Case ConstantLookup.GetInteger(18) + 3
                        mFSCrit *= ConstantLookup.GetDouble(556)
                    Case ConstantLookup.GetInteger(19)
                        mFSCrit *= ConstantLookup.GetDouble(210)
                    Case ConstantLookup.GetInteger(19) + 1
                        mFSCrit *= ConstantLookup.GetDouble(210)
                    Case ConstantLookup.GetInteger(19) + 2
                        mFSCrit *= ConstantLookup.GetDouble(554)
                End Select

                ' Percent flood is the current F-factor over the critical one, scaled by
                ' GetDouble(560). With FsValue 1.2 and mFSCrit 2.0 the ratio is 0.6 before
                ' scaling. A zero mFSCrit yields Infinity or NaN under Double division rather than
                ' an exception.
                mPctFlood = FsValue / mFSCrit * ConstantLookup.GetDouble(560)

            End If
            ' A high liquid load replaces mFSCrit with the GetDouble(553) value after percent
            ' flood is already computed. The returned percent flood therefore reflects the scaled
            ' value, while pFSCrit reports the replacement. DryTrayPresDrop tests the same
            ' GetDouble(561) threshold.
            If mLiqLoad > ConstantLookup.GetDouble(561) Then
                mFSCrit = ConstantLookup.GetDouble(553)
            End If
        Else
            ' Other ids: tA to tE drive the power-law fit, which sets both mFSCrit and mPctFlood.
            ' The wash and device factors of the low-id path are not applied here.
            B7B8FSCritCalc1(intDeviceID, tA, tB, tC, tD, tE, isSigmaModel)
        End If

        'Dry Tray Pressure Drop
        dryDP = DryTrayPresDrop(dpA, dpB, dpC, dpE, dpF, dpG, dpH, dpJ, tF, tG, intDeviceID, isSigmaModel)
        'Considering Wash Tray Load Factor
        If mTrayFunc.isWashingOptionStyle(intDeviceID) Then
            ' The dry-drop wash table again has five entries indexed by intWashOption - 1, so the
            ' same 1 to 5 range applies. It runs for any washing-style id, after either critical
            ' F-factor path.
            DPMat = New Object() {ConstantLookup.GetDouble(562), ConstantLookup.GetDouble(563), ConstantLookup.GetDouble(564), _
                ConstantLookup.GetDouble(565), ConstantLookup.GetDouble(566)}
            washDP = CDbl(dryDP * DPMat(intWashOption - 1))
            ' Same offset from GetInteger(13) as the critical F-factor style tables. An unmatched
            ' offset again leaves the option table in DPMat for the second multiplication.
            Select Case intDeviceID - ConstantLookup.GetInteger(13)
                Case 0
                    DPMat = New Object() {ConstantLookup.GetDouble(567), ConstantLookup.GetDouble(568), ConstantLookup.GetDouble(71), _
                        ConstantLookup.GetDouble(569), ConstantLookup.GetDouble(570)}
                Case 1
                    DPMat = New Object() {ConstantLookup.GetDouble(571), ConstantLookup.GetDouble(572), ConstantLookup.GetDouble(572), _
                        ConstantLookup.GetDouble(573), ConstantLookup.GetDouble(574)}
                Case 2
                    DPMat = New Object() {ConstantLookup.GetDouble(575), ConstantLookup.GetDouble(576), ConstantLookup.GetDouble(577), _
                        ConstantLookup.GetDouble(407), ConstantLookup.GetDouble(578)}
                Case 3
                    DPMat = New Object() {ConstantLookup.GetDouble(579), ConstantLookup.GetDouble(580), ConstantLookup.GetDouble(38), _
                        ConstantLookup.GetDouble(581), ConstantLookup.GetDouble(582)}
                Case 4
                    DPMat = New Object() {ConstantLookup.GetDouble(583), ConstantLookup.GetDouble(584), ConstantLookup.GetDouble(585), _
                        ConstantLookup.GetDouble(586), ConstantLookup.GetDouble(587)}
                Case 5
                    DPMat = New Object() {ConstantLookup.GetDouble(222), ConstantLookup.GetDouble(588), ConstantLookup.GetDouble(589), _
                        ConstantLookup.GetDouble(590), ConstantLookup.GetDouble(591)}
                Case 6
                    DPMat = New Object() {ConstantLookup.GetDouble(592), ConstantLookup.GetDouble(593), ConstantLookup.GetDouble(594), _
                        ConstantLookup.GetDouble(595), ConstantLookup.GetDouble(596)}
                Case 7
                    DPMat = New Object() {ConstantLookup.GetDouble(597), ConstantLookup.GetDouble(581), ConstantLookup.GetDouble(598), _
                        ConstantLookup.GetDouble(576), ConstantLookup.GetDouble(599)}
            End Select
            ' dryDP becomes the drop from DryTrayPresDrop times the option factor and the style
            ' factor.
            dryDP = CDbl(washDP * DPMat(intWashOption - 1))
        End If

        ' Per-device dry-drop multipliers, applied after any wash scaling. Only the first matching
        ' case applies, ids matching none keep dryDP, and several ids share factors such as
        ' GetDouble(555), GetDouble(407) and GetDouble(51).
        Select Case intDeviceID
            Case ConstantLookup.GetInteger(21)
                dryDP *= ConstantLookup.GetDouble(557)
            Case ConstantLookup.GetInteger(18)
                dryDP *= ConstantLookup.GetDouble(407)
            Case ConstantLookup.GetInteger(18) + 1
                dryDP *= ConstantLookup.GetDouble(51)
            Case ConstantLookup.GetInteger(18) + 2
                dryDP *= ConstantLookup.GetDouble(51)
            Case ConstantLookup.GetInteger(18) + 3
                dryDP *= ConstantLookup.GetDouble(555)
            Case ConstantLookup.GetInteger(19)
                dryDP *= ConstantLookup.GetDouble(555)
            Case ConstantLookup.GetInteger(19) + 1
                dryDP *= ConstantLookup.GetDouble(555)
            Case ConstantLookup.GetInteger(19) + 2
                dryDP *= ConstantLookup.GetDouble(407)
            Case ConstantLookup.GetInteger(22)
                dryDP *= ConstantLookup.GetDouble(69)
            ' Offsets +9 to +16 from GetInteger(22) pick a run of neighbouring ids, each with its
            ' own multiplier.
            Case ConstantLookup.GetInteger(22) + 9
                dryDP *= ConstantLookup.GetDouble(417)
            Case ConstantLookup.GetInteger(22) + 10
                dryDP *= ConstantLookup.GetDouble(407)
            Case ConstantLookup.GetInteger(22) + 11
                dryDP *= ConstantLookup.GetDouble(417)
            Case ConstantLookup.GetInteger(22) + 12
                dryDP *= ConstantLookup.GetDouble(407)
            Case ConstantLookup.GetInteger(22) + 13
                dryDP *= ConstantLookup.GetDouble(407)
            Case ConstantLookup.GetInteger(22) + 14
                dryDP *= ConstantLookup.GetDouble(51)
            Case ConstantLookup.GetInteger(22) + 15
                dryDP *= ConstantLookup.GetDouble(51)
            Case ConstantLookup.GetInteger(22) + 16
                dryDP *= ConstantLookup.GetDouble(216)
        End Select

        'reset to org value
        pDPInH2O = dryDP
        ' pAreaFt2 receives its unchanged input value. The F-factor and both discharge
        ' coefficients are read from the properties only now, when the fields and mPctFlood hold
        ' their final values.
        pAreaFt2 = mAreaFt2
        pFS = FsValue
        pCv = CvValue
        ' CvMaxValue divides by the final mPctFlood, so it must be read after every flood
        ' assignment above. When flood is at or below GetDouble(492), it returns that value
        ' instead.
        pCVMax = CvMaxValue
        pPctFlood = mPctFlood
        pFSCrit = mFSCrit

    End Sub
#End Region

    ''' <summary>
    ''' Critical F-factor and percent flood for trays outside the tabulated sieve tray group
    ''' </summary>
    Private Sub B7B8FSCritCalc1(ByVal deviceId As Short, ByVal coefLow As Double, _
                ByVal expLow As Double, ByVal coefHigh As Double, _
                ByVal expHigh As Double, ByVal loadLimit As Double, _
                ByRef isSigmaModel As Boolean)

        ' coef and expo are the pair selected by liquid load; propFactor corrects the fit for
        ' fluid properties.
        Dim coef, expo, propFactor As Double

        ' A liquid load above loadLimit (tE) uses the high pair tC, tD; otherwise the low pair tA,
        ' tB is used. Equality falls on the low side.
        If mLiqLoad > loadLimit Then
            coef = coefHigh
            expo = expHigh
        Else
            coef = coefLow
            expo = expLow
        End If

        ' Surface-tension form: mSurfTen over GetDouble(600), times LiquidFactor over
        ' GetDouble(601), raised to GetDouble(602). expo does not enter this form.
        If isSigmaModel Then
            propFactor = Math.Pow(mSurfTen / ConstantLookup.GetDouble(600) * LiquidFactor / ConstantLookup.GetDouble(601), ConstantLookup.GetDouble(602))
        Else
            ' Density form: liquid density relative to GetDouble(603), and GetDouble(601) relative
            ' to LiquidFactor. Each is raised to a power built from expo, so the correction
            ' follows the chosen load regime.
            propFactor = Math.Pow(mLiqDens / ConstantLookup.GetDouble(603), expo / ConstantLookup.GetDouble(69)) * _
                Math.Pow(ConstantLookup.GetDouble(601) / LiquidFactor, expo / ConstantLookup.GetDouble(69) - ConstantLookup.GetDouble(216))
        End If
        ' Power law in liquid load. For coef 2, expo 0.5 and load 4 this gives 2 × 2 = 4 times
        ' propFactor. A zero load with positive expo gives zero, and a negative load with a
        ' fractional expo gives NaN from Math.Pow.
        mFSCrit = coef * Math.Pow(mLiqLoad, expo) * propFactor

        ' Device factors are keyed by offset from GetInteger(23). Offsets without a case leave
        ' mFSCrit as fitted.
        Select Case deviceId - ConstantLookup.GetInteger(23)
            Case 18
                mFSCrit *= ConstantLookup.GetDouble(554)
            Case 19
                mFSCrit *= ConstantLookup.GetDouble(210)
            Case 21
                mFSCrit *= ConstantLookup.GetDouble(45)
            Case 22
                mFSCrit *= ConstantLookup.GetDouble(604)
            Case 20
                mFSCrit *= ConstantLookup.GetDouble(554)
            Case 23
                mFSCrit *= ConstantLookup.GetDouble(605)
            Case 24
                mFSCrit *= ConstantLookup.GetDouble(555)
            Case 0
                mFSCrit *= ConstantLookup.GetDouble(606)
            Case 8
                mFSCrit *= ConstantLookup.GetDouble(210)
            Case 9
                mFSCrit *= ConstantLookup.GetDouble(51)
            Case 1
                mFSCrit *= ConstantLookup.GetDouble(61)
            Case 17
                mFSCrit *= ConstantLookup.GetDouble(607)
            Case 15
                mFSCrit *= ConstantLookup.GetDouble(216)
        End Select

        ' Flood is computed only when mFSCrit exceeds the GetDouble(492) value. Otherwise percent
        ' flood is set to that value, and this includes NaN, since any comparison with NaN is
        ' false.
        If mFSCrit > ConstantLookup.GetDouble(492) Then
            mPctFlood = FsValue / mFSCrit * ConstantLookup.GetDouble(560)
        Else
            mPctFlood = ConstantLookup.GetDouble(492)
        End If

    End Sub

    ''' <summary>
    ''' Dry tray pressure drop
    ''' </summary>
    Private Function DryTrayPresDrop(ByVal coefA As Double, ByVal coefB As Double, ByVal coefC As Double, _
                ByVal coefD As Double, ByVal coefE As Double, ByVal coefF As Double, ByVal coefG As Double, _
                ByVal coefH As Double, ByVal highExp As Double, ByVal highCoef As Double, _
                ByVal deviceId As Short, ByVal isSigmaModel As Boolean) As Double

        ' Local ByRef targets for B6B7New, filled twice below: once with the actual fluid and once
        ' with reference properties.
        Dim fha, fa, fb As Double

        ' Ids above GetInteger(24) use one power law in F-factor. For example, highCoef 0.5,
        ' highExp 2 and FsValue 2 give 0.5 × 4 = 2. tF and tG are nonzero only when the
        ' seven-entry row was unpacked.
        If deviceId > ConstantLookup.GetInteger(24) Then
            Return highCoef * Math.Pow(FsValue, highExp)
        Else
            ' A high liquid load returns a fixed drop. This check comes before the low-load case.
            If mLiqLoad > ConstantLookup.GetDouble(561) Then
                Return ConstantLookup.GetDouble(608)
            Else
                ' At or below the GetDouble(492) load, the drop is a pure power of FsValue, and
                ' the GetInteger(25) device has its own coefficient and exponent.
                If mLiqLoad <= ConstantLookup.GetDouble(492) Then
                    If deviceId = ConstantLookup.GetInteger(25) Then
                        Return ConstantLookup.GetDouble(194) * Math.Pow(FsValue, ConstantLookup.GetDouble(609))
                    Else
                        Return coefA * Math.Pow(FsValue, ConstantLookup.GetDouble(610))
                    End If
                Else
                    ' Critical F-factor for the actual fluid, using coefD and coefE, which are dpE
                    ' and dpF from the row.
                    mTrayFunc.B6B7New(coefD, coefE, mLiqDens, mVapDens, mSurfTen, fha, fa, fb, isSigmaModel)
                    Dim fsCritAct As Double = mTrayFunc.FSCritCalc(fb, mLiqLoad, fha, fa, ConstantLookup.GetDouble(222))
                    ' The same correlation with reference-fluid property constants, overwriting
                    ' fha, fa and fb from the first call. The ratio fsCritAct / fsCritRef later
                    ' rescales the breakpoint F-factor to the actual fluid.
                    mTrayFunc.B6B7New(coefD, coefE, ConstantLookup.GetDouble(603), ConstantLookup.GetDouble(611), ConstantLookup.GetDouble(600), fha, fa, fb, isSigmaModel)
                    Dim fsCritRef As Double = mTrayFunc.FSCritCalc(fb, mLiqLoad, fha, fa, ConstantLookup.GetDouble(222))
                    Dim termB, termF, slope, loadFactor, ratioBF, ratioCG, fsBreak, logRatio, scaleValue, dpBreak As Double
                    ' This device uses a fixed base curve and adds a load-dependent term only once
                    ' FsValue passes fsCritAct.
                    If deviceId = ConstantLookup.GetInteger(25) Then
                        dpBreak = ConstantLookup.GetDouble(471) * Math.Pow(FsValue, ConstantLookup.GetDouble(612))
                        If FsValue <= fsCritAct Then
                            Return dpBreak
                        Else
                            ' The extra drop grows with the excess of FsValue over fsCritAct and
                            ' with liquid load. This branch is reached only when the excess is
                            ' positive, so Math.Pow never gets a negative base here.
                            Return dpBreak + ConstantLookup.GetDouble(613) * Math.Pow(FsValue - fsCritAct, ConstantLookup.GetDouble(614)) * Math.Pow(mLiqLoad, ConstantLookup.GetDouble(615))
                        End If
                    Else
                        ' Same shape for the GetInteger(26) device, except the switch point is
                        ' fsCritAct scaled by GetDouble(555).
                        If deviceId = ConstantLookup.GetInteger(26) Then
                            dpBreak = ConstantLookup.GetDouble(616) * Math.Pow(FsValue, ConstantLookup.GetDouble(617))
                            If FsValue <= fsCritAct * ConstantLookup.GetDouble(555) Then
                                Return dpBreak
                            Else
                                ' The excess is measured from the scaled switch point, so the
                                ' added term starts at zero exactly where the base curve stops
                                ' being returned.
                                Return dpBreak + ConstantLookup.GetDouble(236) * Math.Pow(FsValue - fsCritAct * ConstantLookup.GetDouble(555), ConstantLookup.GetDouble(363))
                            End If
                        Else
                            ' These two lines force coefA < coefB < coefF by nudging with
                            ' GetDouble(618). For positive coefficients, coefA/coefB and
                            ' coefA/coefF then stay below one, and termB and termF come from
                            ' distinct ratios.
                            If coefB <= coefA Then coefB = coefA + ConstantLookup.GetDouble(618)
                            If coefF <= coefB Then coefF = coefB + ConstantLookup.GetDouble(618)
                            termB = ConstantLookup.GetDouble(222) - Math.Pow(coefA / coefB, ConstantLookup.GetDouble(619))
                            termF = ConstantLookup.GetDouble(222) - Math.Pow(coefA / coefF, ConstantLookup.GetDouble(619))
                            ' slope is the base-10 log of termB/termF divided by GetDouble(620).
                            ' It sets how quickly the liquid-load term loadFactor × load^slope
                            ' grows.
                            slope = Math.Log10(termB / termF) / ConstantLookup.GetDouble(620)
                            ' loadFactor equals termF divided by GetDouble(24) raised to slope. At
                            ' a liquid load of GetDouble(24), loadFactor × load^slope therefore
                            ' equals termF exactly.
                            loadFactor = (ConstantLookup.GetDouble(222) - Math.Pow(coefA / coefF, ConstantLookup.GetDouble(619))) / Math.Pow(ConstantLookup.GetDouble(24), slope)
                            ' ratioBF combines coefB/coefF with coefC/coefG raised to
                            ' GetDouble(610). ratioCG alone decides which breakpoint formula
                            ' applies.
                            ratioBF = coefB / coefF * Math.Pow(coefC / coefG, ConstantLookup.GetDouble(610))
                            ratioCG = coefC / coefG
                            ' When ratioCG is at most the GetDouble(222) value, the breakpoint is
                            ' coefC scaled by the actual-to-reference ratio. For example, coefC
                            ' 1.5 with fsCritAct 2.4 and fsCritRef 3.0 gives 1.2.
                            If ratioCG <= ConstantLookup.GetDouble(222) Then
                                fsBreak = coefC * fsCritAct / fsCritRef
                            Else
                                ' logRatio is the exponent that maps ratioCG onto ratioBF, so that
                                ' ratioCG^logRatio = ratioBF. It then shifts the F-factor exponent
                                ' in the next lines. Log10 of a non-positive ratioBF gives NaN or
                                ' negative infinity.
                                logRatio = Math.Log10(ratioBF) / Math.Log10(ratioCG)
                                scaleValue = coefF * Math.Pow(coefG, ConstantLookup.GetDouble(610) - logRatio)
                                fsBreak = scaleValue / coefA * Math.Pow(ConstantLookup.GetDouble(222) - loadFactor * Math.Pow(mLiqLoad, slope), ConstantLookup.GetDouble(24))
                                ' The raw breakpoint is raised to 1/(GetDouble(610) - logRatio),
                                ' which inverts the shifted exponent, and is then rescaled to the
                                ' actual fluid by fsCritAct / fsCritRef.
                                fsBreak = Math.Pow(fsBreak, ConstantLookup.GetDouble(222) / (ConstantLookup.GetDouble(610) - logRatio)) * fsCritAct / fsCritRef
                            End If
                            ' Drop at the breakpoint on the base curve: coefA ×
                            ' fsBreak^GetDouble(610) times the liquid-load correction. The same
                            ' expression with FsValue in place of fsBreak is the base-curve result
                            ' returned below.
                            dpBreak = coefA * Math.Pow(fsBreak, ConstantLookup.GetDouble(610)) * Math.Pow(ConstantLookup.GetDouble(222) - loadFactor * Math.Pow(mLiqLoad, slope), ConstantLookup.GetDouble(621))
                            ' Upper drop at fsCritAct, scaled by liquid density relative to the
                            ' GetDouble(603) reference. The listed ids replace it with fixed
                            ' values.
                            Dim dpLimit As Double = coefH * mLiqDens / ConstantLookup.GetDouble(603)
                            ' A single-line If with Or evaluates every comparison. Any match sets
                            ' the fixed limit, and the GetInteger(30) test below may still
                            ' override it.
                            If deviceId = ConstantLookup.GetInteger(27) Or deviceId = ConstantLookup.GetInteger(28) Or deviceId = ConstantLookup.GetInteger(15) Or deviceId = ConstantLookup.GetInteger(29) Then dpLimit = ConstantLookup.GetDouble(216)
                            If deviceId = ConstantLookup.GetInteger(30) Then dpLimit = ConstantLookup.GetDouble(236)
                            ' The base curve is used when FsValue has not reached the breakpoint,
                            ' or when the interpolation window is empty or inverted (fsCritAct not
                            ' above fsBreak, or dpLimit not above dpBreak). That also keeps the
                            ' log denominator below nonzero.
                            If FsValue <= fsBreak Or fsCritAct <= fsBreak Or dpLimit <= dpBreak Then
                                Return coefA * Math.Pow(FsValue, ConstantLookup.GetDouble(610)) * Math.Pow(ConstantLookup.GetDouble(222) - loadFactor * Math.Pow(mLiqLoad, slope), ConstantLookup.GetDouble(621))
                            Else
                                ' Linear interpolation in log-log space between (fsBreak, dpBreak)
                                ' and (fsCritAct, dpLimit). With fsBreak 1, fsCritAct 100, dpBreak
                                ' 1, dpLimit 10 and FsValue 10, the fraction is 1/2, so logDP = 0
                                ' + 0.5 × 1 = 0.5.
                                Dim logDP As Double = Math.Log10(dpBreak) + (Math.Log10(FsValue) - Math.Log10(fsBreak)) / (Math.Log10(fsCritAct) - Math.Log10(fsBreak)) * (Math.Log10(dpLimit) - Math.Log10(dpBreak))
                                ' logDP is turned back into a drop by raising GetDouble(622) to
                                ' it.
                                Return Math.Pow(ConstantLookup.GetDouble(622), logDP)
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Current F-factor from the staged fields: gas volume over area gives velocity, which is
    ''' multiplied by the square root of vapor density. For 20 ft3/s over 10 ft2 at 4 lb/ft3 this is
    ''' 2 × 2 = 4. An area at or below GetDouble(492) returns that value instead of dividing. It is
    ''' recomputed on each read.
    ''' </summary>
    Private ReadOnly Property FsValue() As Double
        Get
            If mAreaFt2 > ConstantLookup.GetDouble(492) Then
                Return mGasTot / mAreaFt2 * Math.Sqrt(mVapDens)
            Else
                Return ConstantLookup.GetDouble(492)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Scales CvValue by GetDouble(560) over the final percent flood. A non-positive flood returns
    ''' the GetDouble(492) value instead of dividing.
    ''' </summary>
    Private ReadOnly Property CvMaxValue() As Double
        Get
            If mPctFlood > ConstantLookup.GetDouble(492) Then
                Return CvValue / mPctFlood * ConstantLookup.GetDouble(560)
            Else
                Return ConstantLookup.GetDouble(492)
            End If
        End Get
    End Property

End Class
End Namespace
