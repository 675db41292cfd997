' Holds the tray hydraulics part of TrDTray: read-only accessors over the active section, the
' selected downcomer and its stored results, a backup unit conversion, and the RD result rule.
' CleanDesign resets the whole design state to defaults, clears every downcomer and panel, and
' rebuilds the geometry from the zeroed inputs. TrayHydrCalc runs the hydraulic pass in a fixed
' order. It first assigns liquid and vapour fractions per panel by pass count, then calls
' CalculateFlowDistribution, leakage, flooding, the Kittel-only models for panels A and B, and
' finally ComputeWeepResults. The calculators it drives (_weepageMain, _floodModel, _floodKittel,
' _backupCalculator, _kittelWeepage) are class fields shared with the other parts of TrDTray.
Option Strict Off
Option Explicit On

Imports KGTrayCalcUF.clsConstants
Imports KGTrayCalcUF.clsRateUF
Imports KGTrayCalcUF.basUF
Imports KGTrayCalcUF.basConverge
Imports KGTrayCalcUF.basChk
Imports KGTrayObjects.wPnlRes
Imports KGTrayObjects.wDcmRes
Imports KGTrayCalcFlood.clsFldKittel
Imports basTrayConverge = KGTrayCalcUF.basConverge
Imports KGTrayCalcWeepage.WpDMain
Imports KGTrayCalcWeepage.clsWpDKittel
Imports KGTrayCalcDesign.TrayDMsgClass

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region " Member Variables and Sub Classes "

    ' mech cleaner var

    'BigGap vars

    'thickness used by the tray design model

    'member variable for field isNewRDResult
    '----------------------------------------
#End Region


#Region " NEW Properties and Methods "
    '================================================================================================
    ' SUMMARY:  Exports properties and methods independent of the downcomer
    '================================================================================================
    '------------------------------------------------------------------------------------------------
    Public ReadOnly Property isPctHoleAreaF() As Boolean
        Get
            ' Returns the active section's IsFlagged value directly; nothing about hole area is
            ' computed here.
            Return _activeSection.IsFlagged
        End Get
    End Property
    Public ReadOnly Property DcmSelected() As KGTrayObjects.Downcomer
        Get
            Return Me.SelectedDowncomer
        End Get
    End Property
    Public ReadOnly Property DcmResSelected() As KGTrayObjects.wDcmRes
        Get
            ' Returns the stored downcomer result field as last filled in; nothing is recalculated
            ' on read.
            Return Me._dcmResults
        End Get
    End Property
    Public Function ConvertedBackup(ByVal BackupIn As Double) As Double
        ' Divides out the height display factor and applies the metre-to-inch factor. A zero
        ' HeightConversionFactor yields Infinity or NaN under Double division rather than raising
        ' an error.
        Return BackupIn * _unitConverter.MtoInCFac / _unitConverter.HeightConversionFactor
    End Function

    Public Property strDesignName() As String
        Get
            Return Me._designName
        End Get
        Set(ByVal value As String)
            Me._designName = value
        End Set
    End Property
    Public Property intZoneID() As Short
        Get
            Return _zoneId
        End Get
        Set(ByVal value As Short)
            _zoneId = value
        End Set
    End Property

    '====================================================================================================
    ' SUMMARY:  This attribute queries the current RD vs SF Result
    ' MEMBERS:  None: Property
    '====================================================================================================
    '----------------------------------------------------------------------------------------------------
    Public Property isNewRDResult() As Boolean
        Get
            '-----------------------------------------------------------
            ' NOTE:  This code snippet reads the new RD vs SF
            '-----------------------------------------------------------
            If Me.isDesignWithNewSFResult Then

                'check the valve type
                If Me.intValveTypeNum = KGTrayObjects.clsTrayConstants.CVALVECO1 Then
                    ' For the CVALVECO1 valve type the result is forced True, so the value stored
                    ' by the setter has no effect for that valve.
                    isNewRDResult = True
                Else
                    'return the stored result
                    isNewRDResult = _newRdResultOverride
                End If
            Else
                ' Without the new SF result, True needs both the activator angle override and a
                ' sieve tray; And on Booleans evaluates both operands.
                isNewRDResult = _activatorAngleOverride And isSieveTray
            End If
            '-----------------------------------------------------------
        End Get

        Set(ByVal value As Boolean)
            ' store the result
            _newRdResultOverride = value
        End Set
    End Property


    ' NOTE:  returns the side receive width for SF 4.8
    Public ReadOnly Property SFSideRecWdt() As Double
        Get
            ' The side receive width is the partition plate thickness in metres, divided by the
            ' length conversion factor to put it in display units.
            Return PartitionPlateThkM / _unitConverter.LengthConversionFactor
        End Get
    End Property

    'that the tray has one or more tunnels formed by top panels on one or more panel
    Public WriteOnly Property isVapTunnelSet() As Boolean
        Set(ByVal Incoming As Boolean)
            'Store the incoming data into the property variable
            _hasVapTunnel = Incoming
        End Set
    End Property

    '====================================================================================================
    ' SUMMARY:  Acts as interface for clsRateUF
    '====================================================================================================
    Public ReadOnly Property isTwrDiaUFWarning() As Boolean
        Get
            ' Delegates to the rate calculator using the tower diameter in inches.
            Return _rateCalc.isTwrDiaUFWarning(TwrDiaIn)
        End Get
    End Property

#End Region

#Region " Member routines "

    '================================================================================================
    ' SUMMARY:  Routine to clean up variables
    ' Hierarchy: Class\Public
    ' MEMBERS:
    '   Allowable input:
    '   Allowable output:
    '   Messages: NONE
    '   Errors:   NONE
    '================================================================================================
    '------------------------------------------------------------------------------------------------
    Public Sub CleanDesign()

        ' Short covers the 0 to 8 range of the comment and note loop below.
        Dim intIndex As Short

        _errorMessage = ""
        _stackHeight = CSHORT0
        ' Only a zero tray type is replaced, with 1; a nonzero type already set is kept.
        If _trayType = CSHORT0 Then
            _trayType = 1
        End If

        ' These values are reset through properties rather than fields, and SetDefaultTrayDetails
        ' is called with True before the flag fields below are reset.
        TowerDiameterM = CSINGLE0
        intValveTypeNum = CSHORT0
        SetTrayType = CSHORT0
        Call SetDefaultTrayDetails(CBOOLTRUE)
        _detailDesignFlag = CBOOLFALSE
        _isUnitsOK = CBOOLFALSE
        _isDrawnFd = CBOOLFALSE
        _defaultBubblePromoterType = 1
        _isBeOpen = CBOOLTRUE
        _dimpledValveOn = CBOOLTRUE
        _isBhSet = CBOOLFALSE
        _isBiSet = CBOOLFALSE
        _isThruBoltedFlag = CBOOLFALSE
        _isClampingBarStraight = CBOOLTRUE
        _isCfSet = CBOOLTRUE
        _isCnFlag = CBOOLTRUE
        _isCbSet = CBOOLFALSE
        _isChSet = CBOOLTRUE
        ' Both levels are reset to -1, not zero like most numeric fields here.
        _levelCo = -1
        _levelHt = -1
        _isCpSet = CBOOLFALSE
        _aUnitCodeF = CBOOLFALSE
        _hasDimpleOption = CBOOLFALSE
        _hasCapOption = CBOOLFALSE
        _dimpleFlag = CBOOLFALSE
        _hasAntiSpinOption = CBOOLFALSE
        _designSetFlag = CBOOLFALSE
        _isHrSet = CBOOLFALSE
        _isHxSet = CBOOLFALSE
        _isHySet = CBOOLFALSE
        _isHzSet = CBOOLFALSE
        _automaticSelectionFlag = CBOOLTRUE
        _ibValue = CSINGLE0
        _activatorAngleFlag = CBOOLFALSE
        SlotsDim.ZoneLoad = CSINGLE0
        ' The rule value is reset to 2 rather than zero.
        _ocRule = 2
        _bayCount = CSHORT0
        _bayWidthIndex = CSHORT0
        intTrayThkGa = CSHORT0
        RingWdtM = CSINGLE0
        EnvelopeWdtM = CSINGLE0
        RlvWeirSBM = CSINGLE0
        TrayThkM = CSINGLE0
        HoleDiaM = CSINGLE0
        ManholeDiaM = CSINGLE0
        OpenAreaM2 = CSINGLE0
        SetpctOpenArea = CSINGLE0
        UnitsSet = CSINGLE0
        UnitsDensPM2 = CSINGLE0
        PitchM = CSINGLE0
        RowPitchM = CSINGLE0
        ' Only the net rise of FirstPanel is cleared through the indexed property.
        NetRiseM(FirstPanel) = CSINGLE0
        Me.VG9NetRiseM = CSINGLE0
        Me.VG19NetRiseM = CSINGLE0
        Me.pctCoverageSet = CSINGLE0
        CapFlags = CSHORT0
        _hasVapTunnel = CBOOLFALSE
        _competitorDesign = CBOOLFALSE

        ' Each of the nine slots, 0 through 8, is emptied in both the comment and note arrays.
        For intIndex = CSHORT0 To 8
            DesignComment(intIndex) = ""
            DesignNote(intIndex) = ""
        Next

        _pushValveTypeValue = CSHORT0
        ValveMatDensKgM3 = CSINGLE0
        _capIdRaw = CSINGLE0
        CapIDM = CSINGLE0
        RiserIDM = CSINGLE0
        CapODM = CSINGLE0
        RiserODM = CSINGLE0
        CapHtM = CSINGLE0
        RiserHtM = CSINGLE0
        CapThkM = CSINGLE0
        RiserThkM = CSINGLE0
        SkirtClearanceM = CSINGLE0
        Me.ShroudRingHtM = CSINGLE0
        DCClearanceM = CSINGLE0
        SlotHtM = CSINGLE0
        NoOfSlotsSet = CSINGLE0
        SlotWdtTopM = CSINGLE0
        SlotWdtBtmM = CSINGLE0
        SlotAreaM2 = CSINGLE0
        _lambdaValue = CSINGLE0
        ActivatorAngleSet = CSINGLE0
        _isCaSet = CBOOLTRUE
        _newRdResultOverride = CBOOLFALSE
        _isCfSet = CBOOLTRUE
        _isCgSet = CBOOLFALSE
        _isClSet = CBOOLFALSE
        _bkIndex = CSHORT0
        _bubblePromotersTypeF = CBOOLFALSE
        SetPctHoleArea = CSINGLE0

        ' for the design
        CenterDowncomer.DeleteDesignParameters()
        CenterDowncomer2.DeleteDesignParameters()
        Downcomer.DeleteDesignParameters()
        SecondaryDowncomer.DeleteDesignParameters()
        LeftDowncomer.DeleteDesignParameters()
        FourthDowncomer.DeleteDesignParameters()
        ' Each of the six panel objects, like the six downcomer objects above, drops its design
        ' parameters, so no earlier design survives the reset.
        FirstPanel.DeleteDesignParameters()
        SecondPanel.DeleteDesignParameters()
        ThirdPanel.DeleteDesignParameters()
        FourthPanel.DeleteDesignParameters()
        FifthPanel.DeleteDesignParameters()
        SixthPanel.DeleteDesignParameters()
        _compUnitCodeF = CBOOLFALSE

        ' Geometry is rebuilt last so every derived value reflects the zeroed inputs set above.
        Call TrayGeomCalc(CSHORT0, CBOOLFALSE, CBOOLFALSE)

    End Sub

    '================================================================================================
    ' SUMMARY: Runs the hydraulic calculation for each panel of the tray
    '================================================================================================
    '------------------------------------------------------------------------------------------------
    Public Sub TrayHydrCalc(ByVal Tray As KGTrayObjects.wTray, _
   ByRef PnlARes As KGTrayObjects.wPnlRes, ByRef PnlBRes As KGTrayObjects.wPnlRes, _
   ByRef PnlCRes As KGTrayObjects.wPnlRes, ByRef PnlDRes As KGTrayObjects.wPnlRes, _
   ByRef PnlERes As KGTrayObjects.wPnlRes, ByRef PnlFRes As KGTrayObjects.wPnlRes, _
               ByRef isVLBalanceOK As Boolean, ByRef strWhyNotVLBalanceOK As String, _
                     Optional ByVal isEstimation As Boolean = False)

        ' These locals receive ByRef outputs from the Kittel models for panels A and B only.
        Dim PctVapAt10pctWeepPnlA As Double
        Dim PctVapAt10pctWeepPnlB As Double

        Dim PctEntPnlAA As Double
        Dim PctEntPnlAB As Double

        Dim PctWeepPnlA As Double
        Dim PctWeepPnlB As Double

        ' The flag starts True; CalculateFlowDistribution takes it ByRef and can clear it and fill
        ' in the reason string.
        isVLBalanceOK = CBOOLTRUE

        'select case Tray.intPasses
        Select Case Tray.intPasses
            ' There is no Case Else, so any other pass count leaves the fractions as they came in.
            Case CONE

                'one pass
                PnlARes.rtLiqFlow = CDIVVERT2TOT

            Case CTWO

                ' Kittel and disc-and-donut two-pass trays give both panels CDIVVERT2TOT; other
                ' two-pass trays give each panel CTHIRD.
                If Tray.isKittelTray Or Tray.isDiscAndDonutTray Then
                    PnlARes.rtLiqFlow = CDIVVERT2TOT
                    PnlBRes.rtLiqFlow = CDIVVERT2TOT
                Else
                    'two pass
                    PnlARes.rtLiqFlow = CTHIRD
                    PnlBRes.rtLiqFlow = CTHIRD
                End If

            Case CTHREE

                ' On three-pass trays each panel's liquid share is its own active area ratio.
                PnlARes.rtLiqFlow = PanelA.rtActiveArea
                PnlBRes.rtLiqFlow = PanelB.rtActiveArea
                PnlCRes.rtLiqFlow = PanelC.rtActiveArea

                'four pass
            Case CFOUR

                PnlARes.rtLiqFlow = PanelA.rtActiveArea
                PnlBRes.rtLiqFlow = PanelB.rtActiveArea
                ' On four-pass trays panels C and D mirror A and B.
                PnlCRes.rtLiqFlow = PnlARes.rtLiqFlow
                PnlDRes.rtLiqFlow = PnlBRes.rtLiqFlow

            Case CSIX
                'six pass
                PnlARes.rtLiqFlow = (PanelA.rtActiveArea + PanelD.rtActiveArea) / CTHREE
                PnlBRes.rtLiqFlow = (PanelB.rtActiveArea + PanelE.rtActiveArea) / CTHREE
                PnlCRes.rtLiqFlow = (PanelC.rtActiveArea + PanelF.rtActiveArea) / CTHREE
                PnlDRes.rtLiqFlow = PnlARes.rtLiqFlow
                PnlERes.rtLiqFlow = PnlBRes.rtLiqFlow
                PnlFRes.rtLiqFlow = PnlCRes.rtLiqFlow
        End Select

        'vapour flow is proportional to active area, so panel of equal area get equal
        '   vapour flow
        PnlARes.rtVapFlow = PnlARes.rtLiqFlow
        ' Vapour fractions are copied for all six results whatever the pass count, so every result
        ' object passed in must be non-Nothing even on a one-pass tray.
        PnlBRes.rtVapFlow = PnlBRes.rtLiqFlow
        PnlCRes.rtVapFlow = PnlCRes.rtLiqFlow
        PnlDRes.rtVapFlow = PnlDRes.rtLiqFlow
        PnlERes.rtVapFlow = PnlERes.rtLiqFlow
        PnlFRes.rtVapFlow = PnlFRes.rtLiqFlow

        'Initialisation of variables
        PctEntPnlAA = CSINGLE0
        ' These two locals are reused: first for entrainment, then overwritten by the jet flood
        ' outputs.
        PctEntPnlAB = CSINGLE0

        ' The distribution works from the fractions just assigned, so these must be set before
        ' this call.
        Call CalculateFlowDistribution(Tray, PnlARes, PnlBRes, PnlCRes, PnlDRes, PnlERes, PnlFRes, _
        isVLBalanceOK, strWhyNotVLBalanceOK, _
        isEstimation)

        '-------------------------------------
        ' construct the leakage model
        '-------------------------------------
        _weepageMain = New GarvoNor.WpDMain

        ' calculate the pctVapLoss
        _weepageMain.Leaking(PanelA, PnlARes, Tray)

        If Tray.isDesignSet = CBOOLFALSE Then
            ' When the tray has no design set, the hole counts found by the leakage model are
            ' written back onto the panel so the design picks them up.
            PanelA.SetNyeFaceHoles = PnlARes.NyeFaceHoles
            PanelA.SetNyeBtmHoles = PnlARes.NyeBtmHoles
        End If

        ' The pass-count gates are cumulative: a three-pass tray runs panels A, B and C here.
        If Tray.intPasses > CONE Then
            'calculate the pctVapLoss
            _weepageMain.Leaking(PanelB, PnlBRes, Tray)

            If Tray.isDesignSet = CBOOLFALSE Then
                PanelB.SetNyeFaceHoles = PnlBRes.NyeFaceHoles
                PanelB.SetNyeBtmHoles = PnlBRes.NyeBtmHoles
            End If
        End If

        If Tray.intPasses > CTWO Then
            'calculate the pctVapLoss
            _weepageMain.Leaking(PanelC, PnlCRes, Tray)

            If Tray.isDesignSet = CBOOLFALSE Then
                PanelC.SetNyeFaceHoles = PnlCRes.NyeFaceHoles
                PanelC.SetNyeBtmHoles = PnlCRes.NyeBtmHoles
            End If
        End If

        If Tray.intPasses > CTHREE Then
            'calculate the pctVapLoss
            _weepageMain.Leaking(PanelD, PnlDRes, Tray)

            If Tray.isDesignSet = CBOOLFALSE Then
                PanelD.SetNyeFaceHoles = PnlDRes.NyeFaceHoles
                PanelD.SetNyeBtmHoles = PnlDRes.NyeBtmHoles
            End If
        End If

        ' Panels E and F run only above four passes, and unlike A to D their hole counts are not
        ' copied back.
        If Tray.intPasses > CFOUR Then
            'calculate the pctVapLoss
            _weepageMain.Leaking(PanelE, PnlERes, Tray)
            _weepageMain.Leaking(PanelF, PnlFRes, Tray)
        End If
        '-----------------------------------------------------------------------------

        Call _floodModel.FloodsCalc(Tray, PanelA, PnlARes)

        ' Flooding runs for each active panel after all the leakage calls, using the same
        ' pass-count gating.
        If Tray.intPasses > CONE Then
            Call _floodModel.FloodsCalc(Tray, PanelB, PnlBRes)
        End If

        If Tray.intPasses > CTWO Then
            Call _floodModel.FloodsCalc(Tray, PanelC, PnlCRes)
        End If

        If Tray.intPasses > CTHREE Then
            Call _floodModel.FloodsCalc(Tray, PanelD, PnlDRes)
        End If

        If Tray.intPasses > CFOUR Then
            Call _floodModel.FloodsCalc(Tray, PanelE, PnlERes)
            Call _floodModel.FloodsCalc(Tray, PanelF, PnlFRes)
        End If

        'Entrainment and flood for Kittel Tray
        If Tray.isKittelTray Then
            ' calculate the percent entrainment
            _floodKittel.PctEntrainment(Tray.intValveTypeNum, PanelA.SpacingAboveIn, PanelB.SpacingAboveIn, PanelA.pctOpenArea, PanelB.pctOpenArea, _
             PnlARes.CFactorFtS, PnlBRes.CFactorFtS, PnlARes.LiqRateGPM / PanelA.GrossActiveAreaSqFt, _
             PnlBRes.LiqRateGPM / PanelB.GrossActiveAreaSqFt, PctEntPnlAA, PctEntPnlAB)

            ' set the results
            PnlARes.pctEntrainmentKittel = PctEntPnlAA / Tray.SystemFactor
            ' Both Kittel entrainment results are divided by the tray system factor before
            ' storage.
            PnlBRes.pctEntrainmentKittel = PctEntPnlAB / Tray.SystemFactor

            ' calculate the pct jet flooding
            _floodKittel.JetFloodKittel(Tray.intValveTypeNum, PanelA.SpacingAboveIn, PanelB.SpacingAboveIn, PanelA.pctOpenArea, PanelB.pctOpenArea, _
             PnlARes.CFactorFtS, PnlBRes.CFactorFtS, PnlARes.LiqRateGPM / PanelA.GrossActiveAreaSqFt, _
             PnlBRes.LiqRateGPM / PanelB.GrossActiveAreaSqFt, PctEntPnlAA, PctEntPnlAB)

            ' The jet flood outputs replace the entrainment values in the locals; the entrainment
            ' was already stored above.
            PnlARes.pctFldKittelSqr = PctEntPnlAA / Tray.SystemFactor
            PnlBRes.pctFldKittelSqr = PctEntPnlAB / Tray.SystemFactor

            ' for flood limit
            PnlARes.pctJetFldFinal = PctEntPnlAA / Tray.SystemFactor
            ' The OK flag compares the raw jet flood value, before division by SystemFactor,
            ' against CTHIRTY; below it the flag is False.
            If PctEntPnlAA < CTHIRTY Then
                PnlARes.isJetFldOK = CBOOLFALSE
            Else
                PnlARes.isJetFldOK = CBOOLTRUE
            End If

            ' for flood limit
            PnlBRes.pctJetFldFinal = PctEntPnlAB / Tray.SystemFactor
            If PctEntPnlAB < CTHIRTY Then
                PnlBRes.isJetFldOK = CBOOLFALSE
            Else
                PnlBRes.isJetFldOK = CBOOLTRUE
            End If

            ' initialise a weepage object
            _kittelWeepage = New GarvoNor.clsWpDKittel

            ' calculate the percent vapour at 10% weep
            _kittelWeepage.PctWeep(Tray.intValveTypeNum, PanelA.SpacingAboveIn, PanelB.SpacingAboveIn, PanelA.pctOpenArea, PanelB.pctOpenArea, _
               PnlARes.CFactorFtS, PnlBRes.CFactorFtS, PnlARes.LiqRateGPM / PanelA.GrossActiveAreaSqFt, _
               PnlBRes.LiqRateGPM / PanelB.GrossActiveAreaSqFt, PctVapAt10pctWeepPnlA, _
               PctVapAt10pctWeepPnlB)

            ' set the results
            PnlARes.pctVapAt10pctWeep = PctVapAt10pctWeepPnlA
            PnlBRes.pctVapAt10pctWeep = PctVapAt10pctWeepPnlB

            ' calculate the percent weepage
            _kittelWeepage.WeepFraction(Tray.intValveTypeNum, PanelA.SpacingAboveIn, PanelB.SpacingAboveIn, PanelA.pctOpenArea, PanelB.pctOpenArea, _
                PnlARes.CFactorFtS, PnlBRes.CFactorFtS, PnlARes.LiqRateGPM / PanelA.GrossActiveAreaSqFt, _
               PnlBRes.LiqRateGPM / PanelB.GrossActiveAreaSqFt, PctWeepPnlA, PctWeepPnlB)

            ' Weep fractions are capped at CTOTALWEEPLIMIT before being stored.
            If PctWeepPnlA > CTOTALWEEPLIMIT Then PctWeepPnlA = CTOTALWEEPLIMIT
            If PctWeepPnlB > CTOTALWEEPLIMIT Then PctWeepPnlB = CTOTALWEEPLIMIT

            ' for flood and weepage limit with SF
            PnlARes.pctWeepKittel = PctWeepPnlA

            ' for flood and weepage limit with SF
            PnlBRes.pctWeepKittel = PctWeepPnlB

            ' The capped weep is placed in the bypass field only while the backup calculations
            ' below run, then zeroed afterwards.
            PnlARes.MSDpctBypassW = PctWeepPnlA
            PnlBRes.MSDpctBypassW = PctWeepPnlB

            ' calculate the new SF pressure drop values
            _backupCalculator.BasicCalcNew(Tray, PanelA, PnlARes)
            ' Pressure drop is computed for both panels before either backup call, since each
            ' backup call takes both panels.
            _backupCalculator.BasicCalcNew(Tray, PanelB, PnlBRes)

            ' calculate the new SF backup values
            _backupCalculator.BackupCalcNew(Tray, PanelA, PanelB, _
                    PnlARes, PnlBRes)
            ' The second call swaps the roles so each panel is computed with the other as its
            ' partner.
            _backupCalculator.BackupCalcNew(Tray, PanelB, PanelA, _
                    PnlBRes, PnlARes)

            'store the overall data
            PnlBRes.BackupInFinal = PnlARes.BackupInBELLAVIA
            ' Final backup and head loss are crossed over: each panel's final values come from the
            ' opposite panel's computed results, here and in the lines below.
            PnlBRes.HeadLossInFinal = PnlARes.HeadLossInStd

            PnlARes.BackupInFinal = PnlBRes.BackupInBELLAVIA
            PnlARes.HeadLossInFinal = PnlBRes.HeadLossInStd

            ' insert this data for the report generator
            PnlBRes.DcmEscVelocFtSFinal = PnlARes.DcmEscVelocFtSStd
            ' Downcomer escape velocity is crossed over the same way for the report output.
            PnlARes.DcmEscVelocFtSFinal = PnlBRes.DcmEscVelocFtSStd

            PnlARes.MSDpctBypassW = CSINGLE0
            ' Clearing the bypass fields here keeps the weep value out of everything that reads
            ' them after the backup calculations.
            PnlBRes.MSDpctBypassW = CSINGLE0

            ' no longer needed
            _kittelWeepage = Nothing

        End If

        ' Weep results run last for every tray type, with the same cumulative pass-count gating as
        ' above.
        Call ComputeWeepResults(Tray, PnlARes)

        If Tray.intPasses > CONE Then
            Call ComputeWeepResults(Tray, PnlBRes)
        End If

        If Tray.intPasses > CTWO Then
            Call ComputeWeepResults(Tray, PnlCRes)
        End If

        If Tray.intPasses > CTHREE Then
            Call ComputeWeepResults(Tray, PnlDRes)
        End If

        If Tray.intPasses > CFOUR Then
            Call ComputeWeepResults(Tray, PnlERes)
            Call ComputeWeepResults(Tray, PnlFRes)
        End If

    End Sub

#End Region

End Class
End Namespace
