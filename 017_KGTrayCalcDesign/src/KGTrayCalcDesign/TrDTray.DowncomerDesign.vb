Imports System.Math

Imports KGTrayObjects
Imports KGTrayCalcDcm
Imports KGTrayCalcFlood
Imports KGTrayCalcPDrop
Imports KGTrayCalcUF
Imports GarvoNor
Imports AlleRio
Imports VelteRio

Namespace KGTrayCalcDesign
    Partial Public Class TrDTray

#Region "Local Variables"
        '----------------calculation and validation----------------
#End Region

#Region "Private Subs and Functions"
        ''' <summary>
        ''' Designs every downcomer in a fixed order: the side downcomer (CenterDowncomer), the
        ''' center one when isCenterDcm(), Downcomer/SecondaryDowncomer when _trayType &gt; 2, then
        ''' LeftDowncomer/FourthDowncomer when _trayType &gt; 4. Each failure sets _calculationValid
        ''' to False and exits at once, so every section after it is left undesigned.
        ''' </summary>
        Private Sub ComputeDowncomerDesign()

            If _activatorAngleOverride Then
                'same spacing parameters for side downcomers   
                CenterDowncomer.SpacingAboveIn = Load1.SpacingIn
                CenterDowncomer.SpacingBelowIn = Load1.SpacingIn
                If isCenterDcm() Then
                    'same spacing parameters for center downcomer   
                    CenterDowncomer2.SpacingAboveIn = Load1.SpacingIn
                    CenterDowncomer2.SpacingBelowIn = Load1.SpacingIn
                End If
                If _trayType > 2 Then
                    'same spacing parameters for 3rd. side downcomers   
                    Downcomer.SpacingAboveIn = Load1.SpacingIn
                    SecondaryDowncomer.SpacingAboveIn = Load1.SpacingIn
                    Downcomer.SpacingBelowIn = Load1.SpacingIn
                    SecondaryDowncomer.SpacingBelowIn = Load1.SpacingIn
                End If
            Else
                UpdateDowncomerSpacings()
            End If
            '-----------------------------design side downcomers-----------------------------------------------------------
            With CenterDowncomer
                'design values when tray is designed for fractionation
                .BtmWdtFtSet = 0.0#
                .SFrReceiveWdtM = 0.0#
                .isClampingBarStraight = CBool(False) 'set false to calculate correct bottom side flow path width relation for BarcBarWdtRatio < 1
                If isSFrType3or4Trays Or .isSFTrays3T Then
                    'design parameters
                    If _activatorAngleOverride Then
                        .KickBackM = 0.0#
                        .BtmWdtM = 0.0#
                        .WeirHtM = 0.0#
                        .isWeirHtF = CBool(False)
                        .SetWeirHtIn = 5
                    End If
                    ' The default bottom width is set only when neither the bottom width nor the
                    ' kickback is fixed, unless the override forces it. For example, RingWdtIn = 2
                    ' and EnvelopeWdtIn = 0 give (2 + 16)/12 = 1.5 ft.
                    If _activatorAngleOverride Or (.isBtmWdtF = CBool(False) And .isKickBackF = CBool(False)) Then
                        'according to BUBBLE CAP, page 5-17           
                        .BtmWdtFtSet = ((RingWdtIn + 16) / 12 + EnvelopeWdtIn / 12)
                    End If
                    'top and bottom width; Buubel cap, page 5-17
                    Dim TempBtmWdtM As Double = .TopWdtIn - .BtmWdtIn
                    ' The top-minus-bottom width must be at least 63, or the design stops with
                    ' strErrMsg1119. This check also keeps the division and Asin below defined,
                    ' because TempBtmWdtM is then never zero.
                    If TempBtmWdtM < 63 Then
                        _errorMessage = frmErrMsgs.strErrMsg1119
                        _calculationValid = False
                        Exit Sub
                    End If
                    'segment length as measured on construction drawings with clamping bars
                    Dim ArcSgmtLgtIn As Double
                    Dim TempXM, TempYM, TempTetaRad As Double
                    Dim TempXDist As Double
                    ' This is half the top chord less the clamping bar width in inches and a third
                    ' of the hole offset in inches. For example, HoleOffsetMM = 30 removes
                    ' 30/3/25.4 ≈ 0.39 in.
                    TempYM = _trayFunc.SgmLgtCalc(TwrDiaIn, .TopWdtIn, 0) * 0.5 - PanelA.ClampingBarWdtM / _unitConverter.MtoInCFac - (HoleOffsetMM / 3 / 25.4)
                    'downcomer side flow path width and arc length of side downcomer 
                    ArcSgmtLgtIn = Sqrt(TempBtmWdtM * TempBtmWdtM + TempYM * TempYM)
                    ' TempYM is the half-chord and TempBtmWdtM the rise, so R = (y² + h²)/(2h).
                    ' For example, h = 3 and y = 4 give ArcSgmtLgtIn = 5 and BtmRadiusIn = 25/6 ≈
                    ' 4.17.
                    BtmRadiusIn = ArcSgmtLgtIn * ArcSgmtLgtIn / (2 * TempBtmWdtM)
                    ' The Asin argument never exceeds 1, because ArcSgmtLgtIn is the hypotenuse
                    ' over TempBtmWdtM.
                    TempTetaRad = Asin(TempBtmWdtM / ArcSgmtLgtIn)
                    TempXM = BtmRadiusIn * Cos(TempTetaRad * 0.5)
                    TempXDist = Sqrt(BtmRadiusIn * BtmRadiusIn - TempXM * TempXM)
                    ' The side area is kept divided by 2/3·π. The divided-wall branch multiplies
                    ' by the same factor before subtracting and divides again afterwards, so both
                    ' paths leave the same scaling.
                    Dim TempAreaSideInM2 As Double = (8 / 3 * TempXDist * TempXM - TempYM * (BtmRadiusIn - TempBtmWdtM)) / (2 / 3 * PI)
                    '------------------calc whole circle --------------------------
                    Dim TempPerCircleIn As Double = (2 * PI) * TempXDist
                    'dcm side chord length
                    Dim TempDcmSide As Double = _trayFunc.SgmLgtCalc(TwrDiaIn, .TopWdtIn, 0) - 2 * TempYM
                    'alternatively according to  Buubel cap, page 5-17 (only necessary when RingWdtIn > .TopWdtIn )
                    If isDividedWall = True And WallDistanceM > 0 Then
                        Dim TempWallDistM As Double
                        'if one downcomer outside the wall of divided downcomer 
                        Dim TempAreaSideInM2ExtWall As Double = 0
                        Dim TempXLenExtW As Double = 0
                        Dim TempYLenExtW As Double = 0
                        TempWallDistM = WallDistanceActM / _unitConverter.MtoInCFac
                        Dim TempXOutWM As Double = BtmRadiusIn * Sin(TempTetaRad)
                        Dim TempYInM As Double = TempYM - TempXOutWM
                        Dim TempXInM As Double = Sqrt(8 / 3 * TempXDist * TempXDist - TempYInM * TempYInM)
                        TempPerCircleIn = 0
                        ' When the wall lies past the tower center, the distance is measured from
                        ' the opposite side. The complement is then taken further down.
                        If WallDistanceActM > TowerDiameterM / 2 Then TempWallDistM = TwrDiaIn - WallDistanceActM / _unitConverter.MtoInCFac
                        Dim TempAngleRad As Double = Atan(TempXInM / TempYInM)
                        'calc if one dcm exists outside the wall
                        If (Not (TempWallDistM <= TwrDiaIn / 2 - TempXOutWM)) = False Then
                            TempXLenExtW = TempYM - (TwrDiaIn / 2 - TempWallDistM)
                            ' When TempXLenExtW is not positive, TempYLenExtW stays 0, so the
                            ' triangle adds no area.
                            If TempXLenExtW > 0 Then
                                TempYLenExtW = Tan(TempAngleRad) * TempXLenExtW
                            End If
                        Else 'if one dcm exists only inside the wall
                            TempXLenExtW = TempYInM
                            TempYLenExtW = TempXInM
                        End If
                        TempAreaSideInM2ExtWall = TempXLenExtW * TempYLenExtW / 2
                        TempPerCircleIn = Sqrt(TempXLenExtW * TempXLenExtW + TempYLenExtW * TempYLenExtW)
                        'dc outside dcwall
                        TempAngleRad = Atan((TempBtmWdtM - TempXInM) / TempXOutWM)
                        TempXLenExtW = TempYM - (TwrDiaIn / 2 - TempWallDistM) - TempYInM
                        TempYLenExtW = Tan(TempAngleRad) * TempXLenExtW
                        ' The outer part is a rectangle TempXLenExtW × TempXInM plus the triangle
                        ' on the next line, added to the inner triangle.
                        TempAreaSideInM2ExtWall += TempXLenExtW * TempXInM
                        TempAreaSideInM2ExtWall += TempXLenExtW * TempYLenExtW / 2
                        TempPerCircleIn += Sqrt(TempXLenExtW * TempXLenExtW + TempYLenExtW * TempYLenExtW)
                        ' With the wall past the center, the summed pieces lie on the far side, so
                        ' they are subtracted from the whole side area and the full circle
                        ' perimeter.
                        If WallDistanceActM > TowerDiameterM / 2 Then
                            '-------------- minus center flow path width
                            TempAreaSideInM2ExtWall = TempAreaSideInM2 * (2 / 3 * PI) - TempAreaSideInM2ExtWall
                            TempPerCircleIn = (2 * PI) * TempXDist - TempPerCircleIn
                        End If
                        'reduce side downcomer area
                        TempAreaSideInM2 = TempAreaSideInM2ExtWall / (2 / 3 * PI)
                        TempDcmSide /= 2
                    End If
                    ' The segment area is in ft², so the side area is converted with M2toFt2CFac
                    ' before subtracting.
                    Dim BtmAFt2 As Double = _trayFunc.SgmAreaCalc(TowerDiameterM, .TopWdtM, WallDistanceM) - TempAreaSideInM2 * _unitConverter.M2toFt2CFac
                    ' The chord and perimeter are in inches; dividing by 12 gives feet. For
                    ' example, 30 + 18 = 48 in gives 4 ft.
                    .BtmEfChordLgtFt = (TempDcmSide + TempPerCircleIn) / 12
                    .SFrReceiveWdtM = CalculateDowncomerArea(CenterDowncomer, BtmAFt2, False)
                    ' Both the width and the wall distance are reduced by EnvelopeWdtM so that the
                    ' bottom area excludes the envelope.
                    .SetBtmAreaM2 = _trayFunc.SgmAreaCalc(ChordLengthM, .TopWdtM - EnvelopeWdtM, WallDistanceM - EnvelopeWdtM) - TempAreaSideInM2 * _unitConverter.M2toFt2CFac
                Else
                    If _activatorAngleOverride Then
                        'generally standard values for downcomers  
                        If CenterDowncomer.isWeirHtF = CBool(False) Then .SetWeirHtIn = 2
                        If CenterDowncomer.isClearanceF = CBool(False) Then .ClearanceIn = 5
                    End If
                End If

                'all downcomer types
                If .isSFType2 Or .isSFTraysWithMF Or .isSFTrays3T Or isMaxFrac Then
                    .isPlateinDC = CBool(True)
                Else
                    .isPlateinDC = CBool(False)
                End If
                Dim TempPlateThkM As Double = PartitionPlateThkM
                'bottom side flow path width
                If .isSFTraysWithMF Then
                    Dim TempBtmAM2 As Double
                    ' This is the strip between the outer segment and the same segment shrunk by
                    ' one plate thickness, converted to a width.
                    TempBtmAM2 = _trayFunc.SgmAreaCalc(TowerDiameterM, .BtmWdtM, WallDistanceActM) _
                                - _trayFunc.SgmAreaCalc(TowerDiameterM - 2 * TempPlateThkM, .BtmWdtM - TempPlateThkM, WallDistanceActM)
                    .SFrReceiveWdtM = CalculateDowncomerArea(CenterDowncomer, TempBtmAM2, False)
                End If
                'top side flow path width
                If .isSFTrays3T Then
                    'at base of downcomer partition on plate
                    Dim TempTopAM2 As Double
                    ' When both isSFTraysWithMF and isSFTrays3T hold, this top value overwrites
                    ' the bottom value set above.
                    TempTopAM2 = _trayFunc.SgmAreaCalc(TowerDiameterM, .TopWdtM, WallDistanceActM) _
                                - _trayFunc.SgmAreaCalc(TowerDiameterM - 2 * TempPlateThkM, .TopWdtM - TempPlateThkM, WallDistanceActM)
                    .SFrReceiveWdtM = CalculateDowncomerArea(CenterDowncomer, TempTopAM2, False)
                End If
                'minus EnvelopeWdtM
                If EnvelopeWdtM > 0 Then
                    ' The condition reads EnvelopeWdtM >= .BtmWdtM. The design stops with an empty
                    ' _errorMessage, so an invalid result can carry no text.
                    If (Not (EnvelopeWdtM >= .BtmWdtM)) = False Then
                        _errorMessage = ""
                        _calculationValid = False
                        Exit Sub
                    End If
                    ' This is skipped for the tray types whose branch above already set
                    ' SetBtmAreaM2.
                    If isSFrType3or4Trays = CBool(False) And isSFTraysWithMFOr3T = CBool(False) Then .SetBtmAreaM2 = _trayFunc.SgmAreaCalc(ChordLengthM, .BtmWdtM - EnvelopeWdtM, WallDistanceActM - EnvelopeWdtM)
                End If
                'set default clamping bar width according to tower diameter
                PanelA.DefaultBarWdtIn = DefaultClampingBarWdtIn(CBool(True))
                .ClampingBarWdtM = PanelA.ClampingBarWdtM
                'design value of clamping bar offset if hole diameter is known
                PanelA.HoleOffsetM = HoleOffsetMM / 2.54 / 60
                'minimum downcomer depth; not used in tray layout and downcomer equipment size
                FlDpthCheck()  'store in .isMinDpthOK
                If .isNotchedWeir Then
                    'number of notches
                    .intNoOfNotchesCalc = intCalcNotches(.TopWeirLgtFt * 12)
                End If
            End With

            '-------------------------------------------design center downcomer ---------------------------------------------------------------
            If isCenterDcm() Then
                With CenterDowncomer2
                    'all downcomer types
                    If .isSFType2 Or .isSFTraysWithMF Or .isSFTrays3T Or isMaxFrac Then
                        .isPlateinDC = CBool(True)
                    Else
                        .isPlateinDC = CBool(False)
                    End If
                    'always calc default parameters fractionation or absorber
                    If isDesignSet = CBool(False) Then
                        .BtmWdtFtSet = 0.0#
                        .SFrReceiveWdtM = 0.0#
                    End If
                    'set default clamping bar type to straight
                    .isClampingBarStraight = isClampingBarStraight
                    'design value of clamping bar offset if hole diameter is known
                    .HoleOffsetM = HoleOffsetMM / 2.54 / 60
                    If isSFrType3or4Trays Then
                        If _activatorAngleOverride Then
                            'design parameters
                            .KickBackM = 0.0#
                            .BtmWdtM = 0.0#
                            .WeirHtM = 0.0#
                            .isWeirHtF = CBool(False)
                            .SetWeirHtIn = 5
                        End If
                        'according to buubel cap 
                        If .isBtmWdtF = CBool(False) And .isKickBackF = CBool(False) Then
                            ' The target bottom area is twice CenterDowncomer.ReceiveAreaM2,
                            ' turned into a width.
                            Dim TempBtmAM2 As Double = 2 * CenterDowncomer.ReceiveAreaM2
                            TempBtmAM2 = CalculateDowncomerArea(CenterDowncomer2, TempBtmAM2, False)
                            ' The bottom width is capped at the top width, so it never exceeds it.
                            If TempBtmAM2 < .TopWdtM Then
                                .BtmWdtFtSet = TempBtmAM2 / _unitConverter.MtoFtCFac
                                .SFrReceiveWdtM = TempBtmAM2
                            Else
                                .BtmWdtFtSet = .TopWdtFt
                                .SFrReceiveWdtM = .TopWdtM
                            End If
                        End If
                    Else
                        If _activatorAngleOverride Then
                            'generally standard values for downcomers  
                            If CenterDowncomer.isWeirHtF = CBool(False) Then .SetWeirHtIn = 2
                            If CenterDowncomer.isClearanceF = CBool(False) Then .ClearanceIn = 5
                        End If
                    End If
                    'according buubel cap, p. 5-18
                    If .isSFTrays3T Then
                        'top side flow path width distance measured in level with downcomer receive edge
                        If .isBtmWdtF = CBool(False) And .isKickBackF = CBool(False) And isDesignSet = CBool(False) Then
                            ' Without a positive MinBtmAreaSFFt2, a fixed cap per unit system
                            ' applies. If the top is not wider than that cap, BtmWdtFtSet keeps
                            ' the 0.0 set above, because this block runs only when isDesignSet is
                            ' False.
                            If .MinBtmAreaSFFt2 > 0 Then
                                Dim TempBtmFt2 As Double = .MinBtmAreaSFFt2
                                Dim TempBtmM2 As Double
                                TempBtmFt2 = CalculateDowncomerArea(CenterDowncomer2, TempBtmFt2, False)
                                TempBtmM2 = TempBtmFt2
                                If TempBtmM2 < .TopWdtM Then
                                    .BtmWdtFtSet = TempBtmM2 / _unitConverter.MtoFtCFac
                                Else
                                    .BtmWdtFtSet = .TopWdtFt
                                End If
                            Else
                                If _isInchUnits Then
                                    If .TopWdtM > 263 Then .BtmWdtFtSet = 263 / _unitConverter.MtoFtCFac
                                Else
                                    If .TopWdtFt > 0.5 Then .BtmWdtFtSet = 0.5
                                End If
                            End If
                            'SetSFrWdtIn in level with downcomer receive edge
                            .SFrReceiveWdtM = 274 + 2 * TrayThkM
                        End If
                    End If
                    'according to buuble cap, p. 5-17 minus EnvelopeWdtM
                    If EnvelopeWdtM > 0 Then .SetBtmAreaM2 = _trayFunc.TowerAreaCalc(ChordLengthM, WallDistanceActM - EnvelopeWdtM) _
                                - 2 * _trayFunc.SgmAreaCalc(ChordLengthM, (ChordLengthM - .BtmWdtM) / 2, WallDistanceActM - EnvelopeWdtM)
                    'design value of clamping bar offset if hole diameter is known
                    If _trayType < 5 Then
                        'set default clamping bar width
                        PanelB.DefaultBarWdtIn = DefaultClampingBarWdtIn(CBool(False))
                        .ClampingBarWdtM = PanelB.ClampingBarWdtM
                        'design value of clamping bar offset if hole diameter is known
                        PanelB.HoleOffsetM = HoleOffsetMM / 2.54 / 60
                    Else
                        'set default clamping bar width
                        PanelF.DefaultBarWdtIn = DefaultClampingBarWdtIn(CBool(False))
                        .ClampingBarWdtM = PanelF.ClampingBarWdtM
                        'design value of clamping bar offset if hole diameter is known
                        PanelF.HoleOffsetM = HoleOffsetMM / 2.54 / 60
                    End If
                    If .isNotchedWeir Then
                        'number of notches
                        .intNoOfNotchesCalc = intCalcNotches(.TopWeirLgtFt * 12)
                    End If
                End With
            End If

            '--------------design side downcomers 2, 3 and BB------------------------------------------------------------
            If _trayType > 2 Then
                With Downcomer
                    'design values when tray is designed for fractionation
                    If _activatorAngleOverride Then
                        If isSFrType3or4Trays Then
                            .KickBackM = 0.0#
                            .BtmWdtM = 0.0#
                            .WeirHtM = 0.0#
                            .isWeirHtF = CBool(False)
                            .SetWeirHtIn = 5
                        Else
                            If CenterDowncomer.isWeirHtF = CBool(False) Then .SetWeirHtIn = 2
                            If CenterDowncomer.isClearanceF = CBool(False) Then
                                .ClearanceIn = 5
                                SecondaryDowncomer.ClearanceIn = 5
                            End If
                        End If
                    End If
                    'design ChordalLossM
                    If .isChordalLossF Then
                        SecondaryDowncomer.ChordalLossM = .ChordalLossM
                    Else
                        If SecondaryDowncomer.isChordalLossF Then
                            .ChordalLossM = SecondaryDowncomer.ChordalLossM
                        End If
                    End If
                    If .isSFType2 Or .isSFTraysWithMF Or .isSFTrays3T Or isMaxFrac Then
                        .isPlateinDC = CBool(True)
                        SecondaryDowncomer.isPlateinDC = CBool(True)
                        ' The plate height is copied only when exactly one of the pair has it
                        ' fixed.
                        If .isPlateHtF And SecondaryDowncomer.isPlateHtF = CBool(False) Then SecondaryDowncomer.SetPlateHtM = .PlateHtM
                        If SecondaryDowncomer.isPlateHtF And .isPlateHtF = CBool(False) Then .SetPlateHtM = SecondaryDowncomer.PlateHtM
                    Else
                        .isPlateinDC = CBool(False)
                        SecondaryDowncomer.isPlateinDC = CBool(False)
                    End If
                    'set default clamping bar type to straight
                    .isClampingBarStraight = isClampingBarStraight
                    'design value of clamping bar offset if hole diameter is known
                    .HoleOffsetM = HoleOffsetMM / 2.54 / 60
                    'set default clamping bar type to straight
                    SecondaryDowncomer.isClampingBarStraight = isClampingBarStraight
                    'design value of clamping bar offset if hole diameter is known
                    SecondaryDowncomer.HoleOffsetM = HoleOffsetMM / 2.54 / 60
                End With

                'downcomer geometry ------
                CalculateDowncomerGeometry()

                If _calculationValid = CBool(False) Then Exit Sub

                With Downcomer
                    'minus EnvelopeWdtM
                    If EnvelopeWdtM > 0 Then
                        ' This is the area between two parallel chords at BtmCtoWDistM -
                        ' OffcOffsetToWM ± BtmWdtM/2, with the chords and the wall distance
                        ' shifted by EnvelopeWdtM.
                        .SetBtmAreaM2 = _trayFunc.SgmAreaCalc(ChordLengthM, .BtmCtoWDistM - .OffcOffsetToWM + .BtmWdtM / 2 - EnvelopeWdtM, WallDistanceActM - EnvelopeWdtM) _
                        - _trayFunc.SgmAreaCalc(ChordLengthM, .BtmCtoWDistM - .OffcOffsetToWM - .BtmWdtM / 2 - EnvelopeWdtM, WallDistanceActM - EnvelopeWdtM)
                    End If
                    'design value of clamping bar offset if hole diameter is known
                    If _trayType = 3 Then
                        'set default clamping bar widths
                        PanelB.DefaultBarWdtIn = DefaultClampingBarWdtIn(CBool(False))
                        PanelC.DefaultBarWdtIn = DefaultClampingBarWdtIn(CBool(False))
                        .ClampingBarWdtM = PanelC.ClampingBarWdtM
                        'design value of clamping bar offset if hole diameter is known
                        PanelC.HoleOffsetM = HoleOffsetMM / 2.54 / 60
                    ElseIf _trayType = 4 Then
                        'set default clamping bar widths
                        PanelD.DefaultBarWdtIn = DefaultClampingBarWdtIn(CBool(False))
                        PanelD.HoleOffsetM = HoleOffsetMM / 2.54 / 60
                        PanelC.DefaultBarWdtIn = DefaultClampingBarWdtIn(CBool(False))
                        PanelC.HoleOffsetM = HoleOffsetMM / 2.54 / 60
                        .ClampingBarWdtM = PanelC.ClampingBarWdtM
                    Else
                        'set default clamping bar widths
                        PanelB.DefaultBarWdtIn = DefaultClampingBarWdtIn(CBool(False))
                        PanelB.HoleOffsetM = HoleOffsetMM / 2.54 / 60
                        PanelC.DefaultBarWdtIn = DefaultClampingBarWdtIn(CBool(False))
                        PanelC.HoleOffsetM = HoleOffsetMM / 2.54 / 60
                        .ClampingBarWdtM = PanelB.ClampingBarWdtM
                    End If
                End With

                'copy same values from dcm B to dcm C
                With SecondaryDowncomer
                    .TopWdtM = Downcomer.TopWdtM
                    .BtmWdtM = Downcomer.BtmWdtM
                    .TopOffcCtoCDistM = Downcomer.TopOffcCtoCDistM
                    .ReceiveWdtM = Downcomer.ReceiveWdtM
                    .ClampingBarWdtM = Downcomer.ClampingBarWdtM
                    .RadiusM = Downcomer.RadiusM
                    .OffcOffsetToWM = Downcomer.OffcOffsetToWM
                End With

                If isBaffleTray Then
                    'copy same values from dcm B to dcm C
                    SecondaryDowncomer.WeirHtM = Downcomer.WeirHtM
                    'adjust dcm BB for coaleascer baffle
                    Select Case intPasses
                        ' Pass counts other than 3 and 4 leave the kickbacks unchanged.
                        Case 3 'correct dcm B borrows with coaleascer baffle
                            CenterDowncomer.KickBackIn = (DcmOffCenterToC.TopOffcCtoWDistM - DcmOffCenterToC.TopWdtM / 2) / _unitConverter.MtoInCFac
                            ' This reads CenterDowncomer.KickBackM after the assignment above;
                            ' keep this order. For example, 3.0 - 0.5 - 0.4 - 0.1 leaves 2.0 m
                            ' before conversion.
                            Downcomer.KickBackIn = (TowerDiameterM - CenterDowncomer.TopWdtM - Downcomer.TopWdtM - CenterDowncomer.KickBackM) / _unitConverter.MtoInCFac
                        Case 4
                            Downcomer.KickBackIn = (TowerDiameterM - 2 * CenterDowncomer.TopWdtM - CenterDowncomer2.TopWdtM) / 2 / _unitConverter.MtoInCFac
                            CenterDowncomer.KickBackIn = (DcmOffCenterToC.TopOffcCtoWDistM - DcmOffCenterToC.TopWdtM / 2) / _unitConverter.MtoInCFac
                            CenterDowncomer2.KickBackIn = (TowerDiameterM - 2 * DcmOffCenterToC.TopWdtM - 2 * DcmSide.KickBackM) / _unitConverter.MtoInCFac
                    End Select
                End If
                If Downcomer.isNotchedWeir Then
                    'number of notches for all type of baffle tray
                    Downcomer.intNoOfNotchesCalc = intCalcNotches(SecondaryDowncomer.TopWeirLgtFt * 12)
                End If
                'number of notches dcm C for all type of baffle tray
                SecondaryDowncomer.intNoOfNotchesCalc = Downcomer.intNumberOfNotches
            End If

            '--------------------------------design downcomers 4 + 5-------------------
            If _trayType > 4 Then
                'exit design if width of receive downcomer 4 is negative
                If _calculationValid = CBool(False) Then Exit Sub

                With LeftDowncomer
                    If .isChordalLossF Then
                        FourthDowncomer.ChordalLossM = .ChordalLossM
                    Else
                        If FourthDowncomer.isChordalLossF Then
                            .ChordalLossM = FourthDowncomer.ChordalLossM
                        End If
                    End If
                    If .isSFType2 Or .isSFTraysWithMF Or .isSFTrays3T Or isMaxFrac Then
                        .isPlateinDC = CBool(True)
                        FourthDowncomer.isPlateinDC = CBool(True)
                        If .isPlateHtF And FourthDowncomer.isPlateHtF = CBool(False) Then FourthDowncomer.SetPlateHtM = .PlateHtM
                        If FourthDowncomer.isPlateHtF And .isPlateHtF = CBool(False) Then .SetPlateHtM = FourthDowncomer.PlateHtM
                    Else
                        .isPlateinDC = CBool(False)
                        FourthDowncomer.isPlateinDC = CBool(False)
                    End If
                    '4.6.12 set default clamping bar type to straight
                    .isClampingBarStraight = isClampingBarStraight
                    'design value of clamping bar offset if hole diameter is known
                    .HoleOffsetM = HoleOffsetMM / 2.54 / 60
                    '4.6.12 set default clamping bar type to straight
                    FourthDowncomer.isClampingBarStraight = isClampingBarStraight
                    'design value of clamping bar offset if hole diameter is known
                    FourthDowncomer.HoleOffsetM = HoleOffsetMM / 2.54 / 60
                    'minus EnvelopeWdtM
                    If EnvelopeWdtM > 0 Then
                        .SetBtmAreaM2 = _trayFunc.SgmAreaCalc(ChordLengthM, .BtmCtoWDistM - .OffcOffsetToWM + .BtmWdtM / 2 - EnvelopeWdtM, WallDistanceActM - EnvelopeWdtM) _
                        - _trayFunc.SgmAreaCalc(ChordLengthM, .BtmCtoWDistM - .OffcOffsetToWM - .BtmWdtM / 2 - EnvelopeWdtM, WallDistanceActM - EnvelopeWdtM)
                    End If
                    'set default clamping bar widths
                    PanelD.DefaultBarWdtIn = DefaultClampingBarWdtIn(CBool(False))
                    PanelD.HoleOffsetM = HoleOffsetMM / 2.54 / 60
                    PanelE.DefaultBarWdtIn = DefaultClampingBarWdtIn(CBool(False))
                    PanelE.HoleOffsetM = HoleOffsetMM / 2.54 / 60
                    .ClampingBarWdtM = PanelD.ClampingBarWdtM
                End With

                'copy same values from dcm E to dcm F
                With FourthDowncomer
                    .TopWdtM = LeftDowncomer.TopWdtM
                    .BtmWdtM = LeftDowncomer.BtmWdtM
                    .ReceiveWdtM = LeftDowncomer.ReceiveWdtM
                    .TopOffcCtoCDistM = LeftDowncomer.TopOffcCtoCDistM
                    .ClampingBarWdtM = LeftDowncomer.ClampingBarWdtM
                    .RadiusM = LeftDowncomer.RadiusM
                    .OffcOffsetToWM = LeftDowncomer.OffcOffsetToWM
                End With
                ' LeftDowncomer's notch count is taken from FourthDowncomer's weir length.
                If LeftDowncomer.isNotchedWeir Then
                    'number of notches for all type of baffle tray
                    LeftDowncomer.intNoOfNotchesCalc = intCalcNotches(FourthDowncomer.TopWeirLgtFt * 12)
                End If
                'number of notches dcm Front Wall for all type of baffle tray
                FourthDowncomer.intNoOfNotchesCalc = LeftDowncomer.intNumberOfNotches
            End If
        End Sub
#End Region

    End Class

End Namespace
