using System.Linq;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using KGTrayCalcDesign;
using VelteRio;

namespace DalroTia
{
    /// <summary>
    /// The tray results screens (standard and HP): their result lines and units, the zone's
    /// warnings, the zone boxes typed in there, the HP tray chosen there, their pictures, and
    /// leaving the case from them.
    /// </summary>
    public partial class LoadingsMain
    {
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
            if (intActionCode == modGeneral.MC_ACTIONS.GOTFOCUS || (intActionCode == modGeneral.MC_ACTIONS.KEYDOWN && KeyCode == (short)KeyValue.DELETE))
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

        #region Shared with the tray design screens

        /// <summary>
        /// Shows tray picture intPictureIndex (the sketch screen's frame of that number); a click
        /// on it closes it.
        /// </summary>
        private void DisplayPicture(short intPictureIndex)
        {
            if (!isTraySketchDefined || _mfrmSketch.IsDisposed)
            {
                _mfrmSketch = new EvviVio.frmSketch();
                WireEvents(null, _mfrmSketch, "ClosePicture=CloseTrayPicture");
                isTraySketchDefined = true;
            }
            for (int i = 0; i <= 19; i++)
            {
                Control fra = ctlOn(_mfrmSketch, "fraPicTray" + i);
                if (fra != null) fra.Visible = i == intPictureIndex;
            }
            _mfrmSketch.Show();
            _mfrmSketch.BringToFront();
        }

        private void CloseTrayPicture()
        {
            _mfrmSketch.Hide();
        }

        /// <summary>
        /// Open Case, Window > Main (isExit false) and Exit (true) on a tray screen: the case is
        /// closed as from the loadings, and when it is, the tray screens go with it.
        /// </summary>
        private void CloseApplication(bool isExit)
        {
            CloseLoadings(isExit);
            if (!mfrmLoadings.IsDisposed) return;
            foreach (Form frm in new Form[] { _mfrmTrayDesign, _mfrmTrayDesignXL, _mfrmTrayResults, _mfrmTrayResultsXL, _mfrmTrayHPTResults, _mfrmTrayHPTResultsXL, _mfrmTrayDetails, _mfrmSketch })
                frm?.Dispose();
        }

        #endregion
    }
}
