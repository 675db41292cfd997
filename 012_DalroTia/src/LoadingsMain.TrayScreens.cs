using System;
using System.Linq;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using KGTrayCalcDesign;
using VelteRio;

namespace DalroTia
{
    /// <summary>
    /// The tray design screen's downcomer boxes, tools, pictures and close, the tray details
    /// screen, and the design message that says why the geometry or the design of the tray stopped;
    /// the tray results screens (standard and HP): their result lines and units, the zone's
    /// warnings, the zone boxes typed in there and the HP tray chosen there.
    /// </summary>
    public partial class LoadingsMain
    {
        #region Downcomers

        /// <summary>
        /// The downcomer dimensions, each as "key row property unit caption": the case file's key
        /// (the keys WriteDcmInput writes), the row of the design screen's downcomer boxes, the
        /// downcomer's property in metres (a percent is written through its Set property), the
        /// units it is shown in (L length, H height, S small dimension, P percent) and the row's
        /// caption.
        /// </summary>
        private static readonly string[] DCM_FIELDS = { "DCWT 0 TopWdtM L Top width", "DCWB 1 BtmWdtM L Bottom width", "HWOT 2 WeirHtM H Weir height",
            "INLW 3 InlWeirHtM H Inlet weir height", "DCKB 5 KickBackM L Kick-back", "DCRX 6 RadiusM S Radius", "WLOR 7 TopWeirLgtM L Weir length",
            "WTBL 8 PctBlTopWeir P Weir blocked %", "WLBE 9 BtmEfChordLgtM L Bottom chord", "DCLX 16 ClearanceM H Clearance",
            "DCWS 17 ReceiveWdtM L Receiving width", "WBBL 19 PctBlBtmChord P Chord blocked %", "DSUM 20 SmpDepthM H Sump depth" };

        /// <summary>
        /// The six downcomers of a tray in the order of the case file's index: side, center, the
        /// off-center downcomer's faces to the center and to the side, the 3-pass off-side ones.
        /// </summary>
        private static KGTrayObjects.Downcomer[] Downcomers(TrDTray pTray)
        {
            return new[] { pTray.DcmSide, pTray.DcmCenter, pTray.DcmOffCenterToC, pTray.DcmOffCenterToS, pTray.DcmOffSideToC, pTray.DcmOffSideToS };
        }

        private string[] DcmField(short intRow)
        {
            foreach (string strField in DCM_FIELDS)
                if (strField.Split(' ')[1] == intRow.ToString()) return strField.Split(new[] { ' ' }, 5);
            return null;
        }

        private double DcmFactor(string strUnit)
        {
            switch (strUnit)
            {
                case "L": return mUConv.LengthConversionFactor;
                case "H": return mUConv.HeightConversionFactor;
                case "S": return mUConv.SmallDimConversionFactor;
            }
            return 1;
        }

        /// <summary>
        /// Stores a dimension in metres (a percent as it is) in the downcomer, as the user's value.
        /// </summary>
        private static void SetDcmValue(KGTrayObjects.Downcomer Dcm, string[] strField, double dblValue)
        {
            Interaction.CallByName(Dcm, strField[2] + (strField[3] == "P" ? "Set" : ""), CallType.Let, dblValue);
        }

        /// <summary>
        /// Leaving a downcomer box after typing: intDCType 1 side, 2 center, 3 off-center; the
        /// off-center box of a row faces the center, its partner box (33 on, TraySupport.OffcIndex2)
        /// the side, and a row without a partner is both faces. The value, in the units shown, goes
        /// to the downcomer of the standard and the HP tray, and the trays are rated again.
        /// </summary>
        private void InputFromDcm(short intDCType, short intFieldIndex)
        {
            if (!isChange) return;
            isChange = false;
            short intRow = intFieldIndex < 33 ? intFieldIndex : mTrayMain.OffcIndex2(intFieldIndex);
            string[] strField = DcmField(intRow);
            if (strField == null) return;
            TextBox txtBox = intDCType == 1 ? txtDcmSide(intFieldIndex) : intDCType == 2 ? txtDcmCenter(intFieldIndex) : txtDcmOffCenter(intFieldIndex);
            double dblValue = Conversion.Val(txtBox.Text) * DcmFactor(strField[3]);
            foreach (TrDTray pTray in new[] { TrayStd, TrayHP })
            {
                if (intDCType == 1) SetDcmValue(pTray.DcmSide, strField, dblValue);
                if (intDCType == 2) SetDcmValue(pTray.DcmCenter, strField, dblValue);
                if (intDCType == 3 && intFieldIndex < 33) SetDcmValue(pTray.DcmOffCenterToC, strField, dblValue);
                if (intDCType == 3 && (intFieldIndex >= 33 || mTrayMain.OffcIndex2(intFieldIndex) == 0)) SetDcmValue(pTray.DcmOffCenterToS, strField, dblValue);
            }
            isTrayDesignChange = true;
            CalculateTrays(true);
            ResetMenuOptions();
        }

        /// <summary>
        /// Shows the tray on the design screen: its diameter and passes, its downcomers (each row
        /// captioned) in the units shown, and the tray's design message, which says where the
        /// geometry or the design stopped, with the design checks that fail as the warning lines.
        /// </summary>
        private void RefreshTrayDesign()
        {
            if (!isTrayDesignActivated) return;
            bool isUser = isUsersInput;
            isUsersInput = false;
            TrDTray pTray = isHPTChosen ? TrayHP : TrayStd;
            txtTray(0).Text = Strings.Format(TrayStd.TowerDiameterM / mUConv.TwrDiaConversionFactor, "0.000");
            ((ComboBox)ctlOn(frmTray, "cboPasses")).SelectedIndex = pTray.intPasses >= 1 && pTray.intPasses <= 4 ? pTray.intPasses - 1 : -1;
            foreach (string strLine in DCM_FIELDS)
            {
                string[] strField = strLine.Split(new[] { ' ' }, 5);
                short intRow = short.Parse(strField[1]);
                ctlOn(frmTray, "lblDcm" + intRow).Text = strField[4];
                string strGet = strField[2];
                double dblFactor = DcmFactor(strField[3]);
                txtDcmSide(intRow).Text = strDcmValue(pTray.DcmSide, strGet, dblFactor);
                txtDcmCenter(intRow).Text = strDcmValue(pTray.DcmCenter, strGet, dblFactor);
                txtDcmOffCenter(intRow).Text = strDcmValue(pTray.DcmOffCenterToC, strGet, dblFactor);
                if (mTrayMain.OffcIndex2(intRow) > 0) txtDcmOffCenter(mTrayMain.OffcIndex2(intRow)).Text = strDcmValue(pTray.DcmOffCenterToS, strGet, dblFactor);
            }
            ctlOn(frmTray, "txtMessage").Text = pTray.strDesignMsg;
            bool[] isOK = { pTray.isTopSideChordOK, pTray.isBtmSideChordOK, pTray.isFlowPathOK, pTray.isPctOpenAreaOK, pTray.isValveDensityObdeFenOK };
            string[] strWarning = { "Side downcomer top chord is not valid.", "Side downcomer bottom chord is not valid.", "Flow path length is not valid.",
                "Open area is not valid.", "Valve density is not valid." };
            short intLine = 0;
            for (int k = 0; k < isOK.Length; k++)
                if (!isOK[k]) ctlOn(frmTray, "lblWarning" + intLine++).Text = strWarning[k];
            while (intLine <= 7) ctlOn(frmTray, "lblWarning" + intLine++).Text = "";
            ctlOn(frmTray, "cmdWarning").Visible = pTray.isDesignWarning;
            isUsersInput = isUser;
        }

        private static string strDcmValue(object Dcm, string strProperty, double dblFactor)
        {
            double dblValue = Convert.ToDouble(Interaction.CallByName(Dcm, strProperty, CallType.Get)) / dblFactor;
            return dblValue == 0 ? "" : Strings.Format(dblValue, "0.000");
        }

        /// <summary>
        /// The tray's downcomers and panels on the tray design report, in the units shown, as the
        /// design screen's downcomer boxes show them: each row for the side, center and off-center
        /// (to the center) downcomers, captioned as the screen's rows, with the units of a column
        /// only where its downcomer has a top width; the top widths (the design screen's row with
        /// the off-center's partner) and the areas over the tray's downcomers in the case file's
        /// order; the active area and flow path of panels A to D. A value the tray does not have
        /// is left empty, as on the screen.
        /// </summary>
        private void FillTrayGeometry(TrDTray pTray)
        {
            KGTrayObjects.Downcomer[] Dcm = Downcomers(pTray);
            string[] strColumns = { "Side", "Center", "O/C" };
            string[][] strRows = { strTop, strBottom, strWeirHt, strClearance, strSumpWidth, strSumpDepth, strInletWeir, strRadius };
            short[] intRows = { 0, 1, 2, 16, 17, 20, 3, 6 };
            for (int k = 1; k <= 6; k++)
            {
                if (k <= 5) strDcmWidth[k] = strDcmValue(Dcm[k - 1], "TopWdtM", mUConv.LengthConversionFactor);
                strDcmArea[k] = strDcmValue(Dcm[k - 1], "TopNetAreaM2", mUConv.AreaConversionFactor);
                if (k > 3) continue;
                strDcmName[k] = strColumns[k - 1];
                for (int r = 0; r < intRows.Length; r++)
                {
                    string[] strField = DcmField(intRows[r]);
                    strRows[r][k] = strDcmValue(Dcm[k - 1], strField[2], DcmFactor(strField[3]));
                }
                strL[k] = strTop[k] == "" ? "" : strLengthUnit;
            }
            KGTrayObjects.Panel[] Pnl = { pTray.PanelA, pTray.PanelB, pTray.PanelC, pTray.PanelD };
            for (int k = 1; k <= 4; k++)
            {
                strPnlName[k] = "Panel " + "ABCD"[k - 1];
                strAAPnl[k] = strDcmValue(Pnl[k - 1], "GrossActiveAreaM2", mUConv.AreaConversionFactor);
                strFPLPnl[k] = strDcmValue(Pnl[k - 1], "FlowPathLgtM", mUConv.LengthConversionFactor);
            }
            strWeirHtUnit = strClearanceUnit = strSumpDepthUnit = strInletWeirUnit = strUnit(UConv.UnitCodesEnum.HEIGHTID);
            strSumpWidthUnit = strLengthUnit;
            strRadiusUnit = strUnit(UConv.UnitCodesEnum.SMALLDIMID);
            strSumpWidthName = DcmField(17)[4];
            strSumpDepthName = DcmField(20)[4];
            strInletWeirName = DcmField(3)[4];
            strRadiusName = DcmField(6)[4];
        }

        /// <summary>
        /// The tray's own values on the tray design report, in the units shown: its flow path, its
        /// weir length (captioned as the design screen's weir length row), its valve type as the
        /// tray details screen names it, its valve count (captioned as the design screen's
        /// quantity row, where that screen is open) and its active area. Nothing in the code gives
        /// a swept-back value or captions the flow path, active area and swept-back lines.
        /// </summary>
        private void FillTrayValues(TrDTray pTray)
        {
            strFlowPathValue = strDcmValue(pTray, "FlowPathLgtMFull", mUConv.LengthConversionFactor);
            strWeirLengthValue = strDcmValue(pTray.PanelA, "WeirLgtOutletM", mUConv.LengthConversionFactor);
            strWeirLengthName = DcmField(7)[4];
            strValveType = mTrayMain.strValveTypeName(false, pTray.intValveTypeNum);
            strValveCountValue = pTray.Units > 0 ? Strings.Format(pTray.Units, "0") : "";
            if (isTrayDefined) strValveCountName = ctlOn(frmTray, "lblTray3").Text;
            strActiveAreaValue = strDcmValue(pTray, "ActiveAreaSqFt", mUConv.AreaConversionFactor / mUConv.M2toFt2CFac);
        }

        #endregion

        #region Tools, pictures and close

        /// <summary>
        /// Tools > Estimate Diameter (40, a tower diameter estimation, which the geometry is worked
        /// out for) and Estimate Downcomers (41): the center downcomer from the net panel areas
        /// where the tray has one, the clearance from the largest liquid rate of the zones at its
        /// spacing, and the weirs; then the trays are rated again.
        /// </summary>
        private void EstimateDowncomers(bool isDiameter)
        {
            misTwrDiaEstimation = isDiameter;
            PutAllLoadsToTray();
            foreach (TrDTray pTray in isHPTChosen ? new[] { TrayStd, TrayHP } : new[] { TrayStd })
            {
                if (pTray.TowerDiameterM <= 0) continue;
                pTray.Recalculate(1, misTwrDiaEstimation);
                TrDZone pMax = null;
                for (short z = 0; z <= 4; z++)
                {
                    TrDZone pLoad = pTray.get_LoadByNumber(z);
                    if (pLoad.isLoadPresent && (pMax == null || pLoad.LiqRateGPM > pMax.LiqRateGPM)) pMax = pLoad;
                }
                if (pMax == null) continue;
                if (pTray.intPasses > 1) pTray.EstimateCenterDcmNew(true, false);
                pTray.EstimateClearanceObdeFen(pMax.LiqRateGPM, pMax.SpacingIn, false);
                pTray.EstimateWeirs();
            }
            isTrayDesignChange = true;
            CalculateTrays(true);
            misTwrDiaEstimation = false;
            ResetMenuOptions();
        }

        /// <summary>
        /// Close, File > Exit, Open Case and Window > Main of the tray screens send isExit false;
        /// the design screen's close box sends true, and EraseTrays follows. The tray screens are
        /// put away; from the design screen (the one holding the cursor) the loadings come back,
        /// from a results screen shown the case is closed to the quote list, as the loadings' own
        /// Close does.
        /// </summary>
        private void CloseApplication(bool isExit)
        {
            bool isResults = !(isTrayDesignActivated && frmTray.ContainsFocus)
                && ((isTrayResultsActivated && frmTrayRes.Visible) || (isTrayHPTResultsActivated && frmTrayHPT.Visible));
            RemoveTrayResults();
            if (isExit) return;
            if (isTrayDesignActivated) frmTray.Hide();
            if (isResults)
                CloseLoadings(false);
            else
                ActivateLoadings();
        }

        /// <summary>
        /// The design screen was closed: both its forms go, and the next Tray Design makes them
        /// again; the tray itself stays with the case.
        /// </summary>
        private void EraseTrays()
        {
            Form frmOther = mGlobalInfo.isLargeFonts ? (Form)mfrmTrayDesign : mfrmTrayDesignXL;
            frmOther.Dispose();
            mfrmTrayDesign = null;
            mfrmTrayDesignXL = null;
            isTrayDefined = false;
        }

        private EvviVio.frmSketch mfrmSketch
        {
            get { return _mfrmSketch; }
            set { WireEvents(_mfrmSketch, value, "ClosePicture=CloseTrayPicture"); _mfrmSketch = value; }
        }

        /// <summary>
        /// Shows picture intPictureIndex of the tray pictures: 3 the regimes, 4 the sketch, 8 to 10
        /// the tray types, 11 to 18 the valves.
        /// </summary>
        private void DisplayPicture(short intPictureIndex)
        {
            if (!isTraySketchDefined || mfrmSketch.IsDisposed) mfrmSketch = new EvviVio.frmSketch();
            isTraySketchDefined = true;
            for (int i = 0; i <= 19; i++)
            {
                Control fra = ctlOn(mfrmSketch, "fraPicTray" + i);
                if (fra != null) fra.Visible = i == intPictureIndex;
            }
            mfrmSketch.Show();
            mfrmSketch.BringToFront();
        }

        private void CloseTrayPicture()
        {
            mfrmSketch.Hide();
        }

        /// <summary>
        /// A check box of the design screen: 21 the sieve holes punched down.
        /// </summary>
        private void UpdateProperty(short intCode, bool isValue)
        {
            if (!isUsersInput || intCode != 21) return;
            TrayStd.isPunchDown = isValue;
            TrayHP.isPunchDown = isValue;
            isTrayDesignChange = true;
            CalculateTrays(true);
        }

        /// <summary>
        /// The net rise button gives way to its list while the list has the cursor.
        /// </summary>
        private void ActivateNetRiseField()
        {
            ctlOn(frmTray, "cmdNetRise").Visible = false;
            Control cboNetRise = ctlOn(frmTray, "cboNetRise");
            cboNetRise.Visible = true;
            cboNetRise.Focus();
        }

        private EvviVio.frmOCPosition mfrmOCPosition
        {
            get { return _mfrmOCPosition; }
            set { WireEvents(_mfrmOCPosition, value, "SetOCRule"); _mfrmOCPosition = value; }
        }

        /// <summary>
        /// Opens the off-center position screen on the tray's rule.
        /// </summary>
        private void ActivateOCPosition()
        {
            if (!isOCPositionDefined) mfrmOCPosition = new EvviVio.frmOCPosition();
            isOCPositionDefined = true;
            bool isUser = isUsersInput;
            isUsersInput = false;
            mfrmOCPosition.cboOCDPosition.SelectedIndex = TrayStd.intOCRule < mfrmOCPosition.cboOCDPosition.Items.Count ? TrayStd.intOCRule : -1;
            isUsersInput = isUser;
            mfrmOCPosition.Show();
        }

        /// <summary>
        /// The off-center downcomers' position rule picked: 0 above, 1 below the hypotenuse, 2
        /// above the flange.
        /// </summary>
        private void SetOCRule(short intRuleCode)
        {
            if (!isUsersInput || intRuleCode < 0) return;
            TrayStd.SetOCRule = intRuleCode;
            TrayHP.SetOCRule = intRuleCode;
            isTrayDesignChange = true;
            CalculateTrays(true);
        }

        #endregion

        #region Tray details

        private const string TRAY_DETAILS_EVENTS = "ChangeMaterial SetTrayThickness SetHeavies SetNorproType LoadFieldAction=TrayDetailsFieldAction";

        /// <summary>
        /// A box of the tray details screen (its Tag is intIndex): keys are screened as in the
        /// tray page's boxes, and leaving the box ends the entry.
        /// </summary>
        private void TrayDetailsFieldAction(short intActionCode, short intLoadFieldCode, short intIndex, short KeyCode)
        {
            if (intActionCode == modGeneral.MC_ACTIONS.LOSTFOCUS) isChange = false;
            if (intActionCode != modGeneral.MC_ACTIONS.KEYPRESS) return;
            foreach (TextBox txt in new[] { mfrmTrayDetails.txtDetails0, mfrmTrayDetails.txtDetails1, mfrmTrayDetails.txtDetails2, mfrmTrayDetails.txtDetails3, mfrmTrayDetails.txtDetails4 })
            {
                if (Convert.ToString(txt.Tag) != intIndex.ToString()) continue;
                TextBox txtBox = txt;
                bool blnChange = isChange;
                MySup.vbKeyPrs(ref blnChange, ref KeyCode, ref txtBox);
                isChange = blnChange;
            }
        }

        /// <summary>
        /// The valve material picked: its index in the material list.
        /// </summary>
        private void ChangeMaterial(short Index)
        {
            if (Index < 0) return;
            TrayStd.intMatDensIndex = Index;
            TrayHP.intMatDensIndex = Index;
            isTrayDesignChange = true;
        }

        /// <summary>
        /// The deck thickness picked, in inches.
        /// </summary>
        private void SetTrayThickness(string strTxt)
        {
            TrayStd.TrayThkM = Conversion.Val(strTxt) * mUConv.MtoInCFac;
            TrayHP.TrayThkM = TrayStd.TrayThkM;
            isTrayDesignChange = true;
            CalculateTrays(true);
        }

        /// <summary>
        /// Heavy valves on the panels or not: with them each panel takes the heavies' share the
        /// tray's valve gauge gives, without them none.
        /// </summary>
        private void SetHeavies(bool isThere)
        {
            foreach (KGTrayObjects.Panel pnl in new[] { TrayStd.PanelA, TrayStd.PanelB, TrayStd.PanelC, TrayStd.PanelD, TrayStd.PanelE, TrayStd.PanelF })
            {
                KGTrayObjects.Panel pPanel = pnl;
                if (isThere) TrayStd.UpdateHeavyPct(ref pPanel); else pPanel.pctHeavysSet = 0;
            }
            isTrayDesignChange = true;
            CalculateTrays(true);
        }

        /// <summary>
        /// The NOR-PRO style picked: 0 LowDP, 1 Standard.
        /// </summary>
        private void SetNorproType(short intIndex)
        {
            TrayStd.isLowDPStyleSet = intIndex == 0;
            TrayHP.isLowDPStyleSet = intIndex == 0;
            isTrayDesignChange = true;
            CalculateTrays(true);
        }

        #endregion

        #region Tray results lines

        /// <summary>
        /// The report array of each result line, in the order of strTrayResults.
        /// </summary>
        private string[][] strReportLines()
        {
            return new[] { strJetFld, strDcmFld, strDcmBackup, strDcmVeloc, strDryDP, strArrTotalDP, strDPHg, strCFactor, strWeirLoad, strCrest,
                strPctBackup, strHeadLoss, strResTime, strBlow, strSysLimit, strDCLoading, strTurnDown, strUnitRef, strEq13Fld };
        }

        /// <summary>
        /// The result lines of a zone as pairs of the line's name on the results screen and its
        /// value in the units shown, in the order of the screen's lines; turndown, unit reference
        /// and equation 13 are empty where the tray has no such line.
        /// </summary>
        private string[] strTrayResults(TrDZone pLoad)
        {
            string[] strLast = strLastResults(pLoad, false);
            double dblBlow = new[] { pLoad.PnlA, pLoad.PnlB, pLoad.PnlC, pLoad.PnlD, pLoad.PnlE, pLoad.PnlF }.Max(r => r.pctBlowRate);
            return new[] { "Capacity", Strings.Format(pLoad.pctJetFldFinal, "0.0"), "DcmFlood", Strings.Format(pLoad.PctTNFFlood, "0.0"),
                "DcmBackup", Strings.Format(pLoad.BackupFinal, "0.00"), "DcmExitVelocity", Strings.Format(pLoad.DcmEscVelocFinalMax, "0.00"),
                "DryDP", Strings.Format(pLoad.PDropDryFinal, "0.00"), "PressureDrop", Strings.Format(pLoad.PDropFinal, "0.00"),
                "PressureDropAbs", Strings.Format(pLoad.PDropAbsFinal, "0.00"), "CFactor", Strings.Format(pLoad.OverallCFactor, "0.000"),
                "WeirLoad", Strings.Format(pLoad.WeirLoad, "0.00"), "Crest", Strings.Format(pLoad.HtOverWeir, "0.00"),
                "PctDcmBackup", Strings.Format(pLoad.DcmSide.pctBackup, "0.0"), "HeadLoss", Strings.Format(pLoad.HeadLossFinal, "0.00"),
                "ResidenceTime", Strings.Format(pLoad.DcmSide.ResidenceTime, "0.0"), "BlowRating", Strings.Format(dblBlow, "0.0"),
                "SystemLimit", Strings.Format(pLoad.SystemLimit, "0.0"), "MaxDcmLoading", Strings.Format(pLoad.DcmSide.DcmVelocity, "0.0"),
                "Turndown", strLast[0], "UnitReference", strLast[1], "Eq13Flood", strLast[2] };
        }

        /// <summary>
        /// The names (isNames) or the values of zone pLoad of the turndown, unit reference and
        /// equation 13 lines, which TraySupport gives in the order the screen shows them; a line
        /// the tray does not have is empty.
        /// </summary>
        private string[] strLastResults(TrDZone pLoad, bool isNames)
        {
            string[] strSlot = new string[3];
            bool isHeavies = TrayStd.PnlA.pctHeavys > 0;
            if (isNames)
                mTrayMain.LastResultsTexts(isTurndownHere, isUnitRefHere, isHeavies, ref strSlot[0], ref strSlot[1], ref strSlot[2]);
            else
                mTrayMain.LastResultsValues(pLoad, isTurndownHere, isUnitRefHere, isHeavies, ref strSlot[0], ref strSlot[1], ref strSlot[2]);
            int k = 0;
            return new[] { isTurndownHere ? strSlot[k++] : "", isUnitRefHere ? strSlot[k++] : "", strSlot[k] };
        }

        private string strUnit(UConv.UnitCodesEnum intUnitID)
        {
            return mUConv.strCurUnitName((short)intUnitID, true);
        }

        /// <summary>
        /// The unit captions of the reports, in the units chosen for the case; the results screen
        /// shows the same.
        /// </summary>
        private void FillUnitCaptions()
        {
            strMassRateUnit = strUnit(UConv.UnitCodesEnum.MASSRATEID);
            strVaporDensityUnit = strUnit(UConv.UnitCodesEnum.VAPDENSITYID);
            strVaporVolumeUnit = strUnit(UConv.UnitCodesEnum.VAPVOLUMERATEID);
            strLiquidDensityUnit = strUnit(UConv.UnitCodesEnum.LIQDENSITYID);
            strLiquidVolumeUnit = strUnit(UConv.UnitCodesEnum.LIQVOLUMERATEID);
            strSurfaceTensionUnit = strUnit(UConv.UnitCodesEnum.SURFACETENSIONID);
            strSpacingUnit = strDcmBackupUnit = strCrestUnit = strHeadLossUnit = strUnit(UConv.UnitCodesEnum.HEIGHTID);
            strDcmVelocUnit = strUnit(UConv.UnitCodesEnum.VELOCITYID);
            strDryDPUnit = strDPUnit = strUnit(UConv.UnitCodesEnum.PDROPTRAYID);
            strDPHgUnit = strUnit(UConv.UnitCodesEnum.PDROPABSID);
            strCFactorUnit = strUnit(UConv.UnitCodesEnum.CVFACTORID);
            strWeirLoadUnit = strUnit(UConv.UnitCodesEnum.WEIRLOADID);
            strDCLoadingUnit = strUnit(UConv.UnitCodesEnum.LIQLOADID);
            strTwrDiaUnit = strUnit(UConv.UnitCodesEnum.TWRDIAID);
            strAreaUnit = strActiveAreaUnit = strUnit(UConv.UnitCodesEnum.AREAID);
            strLengthUnit = strUnit(UConv.UnitCodesEnum.LENGTHID);
            strPctBackupUnit = strBlowUnit = strEq13FldUnit = "%";
            string[] strNames = strLastResults(TrayStd.get_LoadByNumber(0), true);
            strTurndownName = strNames[0];
            strUnitRefName = strNames[1];
            strEq13FldName = strNames[2];
        }

        /// <summary>
        /// The units column of the results screen: one caption a result line, the last three in
        /// the order the screen shows turndown, unit reference and equation 13. The screens have
        /// no units label for the downcomer loading line (15).
        /// </summary>
        private void ShowResultUnits()
        {
            FillUnitCaptions();
            string[] strUnits = { "%", "%", strDcmBackupUnit, strDcmVelocUnit, strDryDPUnit, strDPUnit, strDPHgUnit, strCFactorUnit, strWeirLoadUnit,
                strCrestUnit, strPctBackupUnit, strHeadLossUnit, "sec", strBlowUnit, "%", strDCLoadingUnit, "" };
            string[] strLast = ((isTurndownHere ? "%," : "") + (isUnitRefHere ? "," : "") + "%").Split(',');
            for (short i = 0; i <= 19; i++)
                if (i != 15) lblUnitsTrayResults(i).Text = i < strUnits.Length ? strUnits[i] : i - 17 < strLast.Length ? strLast[i - 17] : "";
        }

        #endregion

        #region Tray results screen events

        /// <summary>
        /// A warning button of the results screen: the warnings of zone intIndex as the report
        /// numbers them (the zone's failed checks, then the tray's own), in the warning frame.
        /// </summary>
        private void DisplayWarning(short intIndex)
        {
            TrDZone pLoad = TrayStd.get_LoadByNumber(intIndex);
            bool[] isWar = new bool[16];
            isWar[5] = !pLoad.isPctJetFldOK;
            isWar[6] = !pLoad.isPctDcmFldOK;
            isWar[7] = !pLoad.isWeirLoadOK;
            isWar[8] = !pLoad.DcmSide.isFinalBackupOK;
            isWar[9] = !pLoad.ispctBlowRateOK;
            isWar[10] = !pLoad.get_isPDropDryOK(isPreferredVersion);
            isWar[13] = isUnitRefHere && !pLoad.isUnitRefLightsOK;
            isWar[14] = TraySpacingM(intIndex) < 0.3;
            short[] intWarning = new short[16];
            short intWarnings = 0, intF = 0;
            for (int i = 1; i <= 15; i++)
                if (isWar[i]) intWarning[i] = ++intWarnings;
            System.Array.Clear(strWarning, 0, strWarning.Length);
            MakePrint2(true, false, false, false, true, false, false, false, intWarning, intWarnings, ref intF);
            ctlOn(frmTrayRes, "txtTitleBar").Text = "Warnings: " + mLoading.get_ZoneName(intIndex);
            for (int i = 0; i <= 7; i++) ctlOn(frmTrayRes, "lblWarning" + i).Text = strWarning[i + 1];
            ctlOn(frmTrayRes, "fraWarn").BringToFront();
            ctlOn(frmTrayRes, "fraWarn").Visible = true;
        }

        /// <summary>
        /// The HP tray buttons: 3 SUPERFRAC, 4 ULTRA-FRAC and 6 TRITON become the tray type chosen
        /// (the design screen's types 3, 4 and 2), rated and shown on the HP results screen.
        /// </summary>
        private void SelectHPTResult(short intType)
        {
            TrayOptChange(107, (short)(intType == 6 ? 2 : intType));
            ActivateTrays(true);
        }

        /// <summary>
        /// A zone's name (field 1), description (2) or tray numbers (92) typed on a results
        /// screen goes into the zone as the loads screen's boxes do: the box typed in is the one
        /// that no longer shows what the zone holds.
        /// </summary>
        private void ResultsFieldAction(short intActionCode, short intLoadFieldCode, short intIndex, short KeyCode)
        {
            if (intActionCode == modGeneral.MC_ACTIONS.KEYPRESS || (intActionCode == modGeneral.MC_ACTIONS.KEYDOWN && KeyCode == (short)KeyValue.DELETE))
                isChange = true;
            if (intActionCode != modGeneral.MC_ACTIONS.LOSTFOCUS || !isChange) return;
            TextBox txtLoads = txtLoadField(intLoadFieldCode, intIndex);
            foreach (Form frm in new[] { isTrayResultsActivated ? frmTrayRes : null, isTrayHPTResultsActivated ? frmTrayHPT : null })
            {
                Control txt = frm == null ? null : ctlOn(frm, txtLoads.Name);
                if (txt == null || txt.Text == txtLoads.Text) continue;
                txtLoads.Text = txt.Text;
                UpdateProperty(intLoadFieldCode, intIndex);
                return;
            }
            isChange = false;
        }

        /// <summary>
        /// A results screen is closed: the results screens are put away and made again when
        /// results are next asked for.
        /// </summary>
        private void EraseResults()
        {
            foreach (Form frm in new Form[] { mfrmTrayResults, mfrmTrayResultsXL, mfrmTrayHPTResults, mfrmTrayHPTResultsXL }) frm.Hide();
            mfrmTrayResults = null;
            mfrmTrayResultsXL = null;
            mfrmTrayHPTResults = null;
            mfrmTrayHPTResultsXL = null;
            isTrayResultsDefined = false;
            isTrayHPTResultsDefined = false;
        }

        #endregion
    }
}
