using System;
using System.Reflection;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using AlleRio;
using KGTrayCalcDesign;
using KGTrayObjects;
using KGDefinitions;

namespace DalroTia
{
    /// <summary>
    /// The design modules the loadings open for the current zone (intLoadIndex): trays, packing,
    /// mesh pad, gas density, area, comments and copy loads, how their results come back into the
    /// zone, and the reports.
    /// </summary>
    public partial class LoadingsMain
    {
        #region Module screens and their events

        private const string TRAY_DESIGN_EVENTS = "LoadFieldAction=TrayFieldAction InputFromTray OptChange=TrayOptChange ActivateTrays ActivateReport=ActivateReportModules "
            + "InputFromDcm CloseApplication DisplayPicture UpdateProperty ActivateNetRiseField ActivateOCPosition EraseTrays SetCursor=SetCursorIndex "
            + "ActivateLoadings ActivatePackings ActivateMeshpad DisplayComment MenuClick UpdateUnits=UpdateCaseUnits ActivateHelp=ActivateHelpModules ActivateTrayDetails";
        private const string TRAY_RESULTS_EVENTS = "OptChange=TrayOptChange ActivateTrays=ShowTrayDesign ActivateReport=ActivateReportModules ActivateLoadings ActivatePackings "
            + "ActivateMeshpad DisplayComment MenuClick UpdateUnits=UpdateCaseUnits ActivateHelp=ActivateHelpModules SetCursor=SetCursorIndex "
            + "SelectHPTResult DisplayWarning DisplayPicture CloseApplication LoadFieldAction=ResultsFieldAction EraseResults";
        private const string PACKING_EVENTS = "ActivateReport=ActivateReportModules ChooseSize=ChoosePackingSize";

        /// <summary>
        /// Parts the screen objOld from the hub and joins objNew: each "Event=Handler" pair of
        /// strEvents (a lone name is both) joins the screen's event to the hub's handler. A screen
        /// without one of the events is passed over for it.
        /// </summary>
        private void WireEvents(object objOld, object objNew, string strEvents)
        {
            foreach (string strPair in strEvents.Split(' '))
            {
                string[] strPart = strPair.Split('=');
                foreach (object obj in new[] { objOld, objNew })
                {
                    EventInfo evt = obj?.GetType().GetEvent(strPart[0]);
                    if (evt == null) continue;
                    Delegate dlg = Delegate.CreateDelegate(evt.EventHandlerType, this, strPart[strPart.Length - 1]);
                    if (obj == objOld) evt.RemoveEventHandler(obj, dlg); else evt.AddEventHandler(obj, dlg);
                }
            }
        }

        private AlleVan.frmPictures mfrmPictures
        {
            get { return _mfrmPictures; }
            set { WireEvents(_mfrmPictures, value, "ClosePicture=ClosePackingPicture"); _mfrmPictures = value; }
        }

        private EvviVio.frmTrayDetails mfrmTrayDetails
        {
            get { return _mfrmTrayDetails; }
            set { WireEvents(_mfrmTrayDetails, value, TRAY_DETAILS_EVENTS); _mfrmTrayDetails = value; }
        }

        #endregion

        #region Trays

        /// <summary>
        /// The tray type chosen last on the design screen: 0 valve, 1 sieve, 2 to 4 the HP trays
        /// (TRITON, SUPERFRAC, ULTRA-FRAC), which are rated on TrayHP and shown on the HPT results.
        /// </summary>
        private short mintTrayTypeIndex;

        private bool isHPTChosen { get { return mintTrayTypeIndex >= 2; } }

        /// <summary>
        /// Opens the tray design screen (isResults false) or the results screen for the loads of
        /// the case; the screens are made the first time.
        /// </summary>
        private void ActivateTrays(bool isResults)
        {
            bool isUser = isUsersInput, isNew = !isTrayDefined;
            isUsersInput = false;
            if (isNew)
            {
                mfrmTrayDesign = new EvviVio.frmTrayDesign();
                mfrmTrayDesignXL = new EvviVio.frmTrayDesignXL();
                isTrayDefined = true;
                ResetTrayType(TrayStd.intDesTrayIndex);
            }
            if (isResults && !isTrayResultsDefined)
            {
                mfrmTrayResults = new EvviVio.frmTrayResults();
                mfrmTrayResultsXL = new EvviVio.frmTrayResultsXL();
                mfrmTrayHPTResults = new EvviVio.frmTrayHPTResults();
                mfrmTrayHPTResultsXL = new EvviVio.frmTrayHPTResultsXL();
                isTrayResultsDefined = true;
                isTrayHPTResultsDefined = true;
            }
            RefreshZoneHeaders();
            RefreshQuoteHeaders();
            RefreshLoadsOnAllForms(intLoadIndex);
            txtTray(0).Text = Strings.Format(TrayStd.TowerDiameterM / mUConv.TwrDiaConversionFactor, "0.000");
            CalculateTrays(isNew);
            ResetMenuOptions();
            isUsersInput = isUser;
            Form frm = frmTray;
            if (isResults)
            {
                frm = isHPTChosen ? frmTrayHPT : frmTrayRes;
                if (!isHPTChosen)
                {
                    ResetTrayResFields();
                    ShowResultUnits();
                }
            }
            frm.Show();
            frm.BringToFront();
        }

        private void ShowTrayDesign()
        {
            ActivateTrays(false);
        }

        /// <summary>
        /// Puts the loads to the trays and rates each zone present on the standard tray (and on
        /// the HP tray when an HP type is chosen) at the rates chosen, the tray's geometry worked
        /// out again first when isGeometry, then shows the tray and the results; there is nothing
        /// to rate before the tower has a diameter.
        /// </summary>
        private void CalculateTrays(bool isGeometry)
        {
            PutAllLoadsToTray();
            if (TrayStd.TowerDiameterM <= 0)
            {
                RefreshTrayDesign();
                return;
            }
            foreach (TrDTray pTray in isHPTChosen ? new[] { TrayStd, TrayHP } : new[] { TrayStd })
            {
                if (isGeometry) pTray.Recalculate(1, misTwrDiaEstimation);
                pTray.isCalculationNeed = true;
                for (short z = 0; z <= 4; z++)
                {
                    TrDZone pLoad = pTray.get_LoadByNumber(z);
                    if (pLoad.isLoadPresent) pTray.HydrCalcForLoad(ref pLoad);
                }
            }
            RefreshTrayDesign();
            DisplayTrayResults();
        }

        /// <summary>
        /// Shows the flood, pressure drop and downcomer results of each zone present on the
        /// results screen that is open, in the units chosen.
        /// </summary>
        private void DisplayTrayResults()
        {
            if (!isTrayResultsActivated) return;
            ShowResultUnits();
            for (short z = 0; z <= 4; z++)
            {
                TrDZone pLoad = TrayStd.get_LoadByNumber(z);
                RefreshTrayResultsFields(z, pLoad.isLoadPresent);
                if (!pLoad.isLoadPresent) continue;
                string[] strR = strTrayResults(pLoad);
                for (int k = 0; k < strR.Length; k += 2)
                    ctlOn(frmTrayRes, "lbl" + strR[k] + z).Text = strR[k + 1];
                if (isHPTChosen) DisplayHPTResults(z, TrayHP.get_LoadByNumber(z));
            }
        }

        /// <summary>
        /// Leaving a box of the tray page after typing: 0 the tower diameter, 5 to 9 the tray
        /// spacing of zones 0 to 4 (kept with the zone), in the units shown.
        /// </summary>
        private void InputFromTray(short intFieldIndex)
        {
            if (!isChange) return;
            isChange = false;
            double dblValue = Conversion.Val(txtTray(intFieldIndex).Text);
            if (intFieldIndex == 0)
            {
                TrayStd.TowerDiameterM = dblValue * mUConv.TwrDiaConversionFactor;
                TrayHP.TowerDiameterM = TrayStd.TowerDiameterM;
            }
            else if (intFieldIndex >= 5 && intFieldIndex <= 9)
            {
                mLoading.set_TraySpacingM((short)(intFieldIndex - 5), dblValue * mUConv.HeightConversionFactor);
                mLoading.set_isTraySpacingF((short)(intFieldIndex - 5), true);
            }
            isTrayDesignChange = true;
            CalculateTrays(intFieldIndex == 0);
            ResetMenuOptions();
        }

        /// <summary>
        /// The option lists of the tray screens: 104 to 106 design, minimum and maximum rates,
        /// 107 the tray type, 108 the valve type, 110 the number of passes.
        /// </summary>
        private void TrayOptChange(short intCode, short intValue)
        {
            if (!isUsersInput) return;
            switch (intCode)
            {
                case 104:
                case 105:
                case 106:
                    OptChange(intCode, intValue);
                    TrayStd.intRatesType = (short)(intCode - 104);
                    TrayHP.intRatesType = TrayStd.intRatesType;
                    break;
                case 107:
                    if (intValue < 0) return;
                    mintTrayTypeIndex = intValue;
                    if (isHPTChosen) TrayHP.SetTrayType = intValue; else TrayStd.SetTrayType = intValue;
                    ResetTrayType((short)Math.Min((int)intValue, 2));
                    break;
                case 108:
                    if (intValue < 0) return;
                    TrayStd.SetValveTypeFromIndexObdeFen(intValue);
                    break;
                case 110:
                    TrayStd.intPasses = intValue;
                    TrayHP.intPasses = intValue;
                    break;
                default:
                    return;
            }
            isTrayDesignChange = true;
            CalculateTrays(intCode > 106);
            if (intCode != 107) ResetMenuOptions();
        }

        private void ActivateLoadings()
        {
            frmLoads.Show();
            frmLoads.BringToFront();
        }

        private void ActivateTrayDetails()
        {
            if (!isTrayDetailsDefined) mfrmTrayDetails = new EvviVio.frmTrayDetails();
            isTrayDetailsDefined = true;
            ResetTrayDetails();
            mfrmTrayDetails.Show();
        }

        /// <summary>
        /// Shows the valve of the tray and whether it has heavy valves on the tray details screen,
        /// when that is open.
        /// </summary>
        private void ResetTrayDetails()
        {
            if (!isTrayDetailsDefined) return;
            mfrmTrayDetails.lblValveStyle.Text = mTrayMain.strValveTypeName(false, TrayStd.intValveTypeNum);
            mfrmTrayDetails.chkHeavy.Checked = TrayStd.PnlA.pctHeavys > 0;
        }

        /// <summary>
        /// Shows or hides downcomer line intIndex of the tray page: its name, its side, center and
        /// off-center boxes (with the off-center partner) and its units.
        /// </summary>
        private void ShowDCField(short intIndex, bool isVisible)
        {
            string[] strNames = { "lblDcm", "txtDcmSide", "txtDcmCenter", "txtDcmOffcenter", "lblDcmUnits" };
            foreach (string strName in strNames)
            {
                Control ctl = ctlOn(frmTray, strName + intIndex);
                if (ctl != null) ctl.Visible = isVisible;
            }
            if (mTrayMain.OffcIndex2(intIndex) > 0) txtDcmOffCenter(mTrayMain.OffcIndex2(intIndex)).Visible = isVisible;
        }

        /// <summary>
        /// The HP flood of a zone in percent, as a text; the limit is 1, so the value itself is
        /// judged against 85 %.
        /// </summary>
        private string strFloodRange(TrDZone pLoad, ref double dblFloodVal, ref double dblFloodLimit)
        {
            dblFloodVal = pLoad.PctTNFFlood;
            dblFloodLimit = 1;
            return Strings.Format(dblFloodVal, "0.0");
        }

        private string strHPTPDrop(TrDZone pLoad)
        {
            return Strings.Format(pLoad.PDropFinal, "0.00");
        }

        private string strHPTPDropAbs(TrDZone pLoad)
        {
            return Strings.Format(pLoad.PDropAbsFinal, "0.00");
        }

        #endregion

        #region Valve types

        private bool isProValves() { return TrayStd.intValveTypeNum == (short)TrayHelper.ValveType.ProValve2001; }
        private bool isATypeValve() { return TrayStd.intValveTypeNum == (short)TrayHelper.ValveType.A10; }
        private bool isA1TypeValve() { return TrayStd.intValveTypeNum == KGConst.VavTypA1; }
        private bool isTTypeValve() { return TrayStd.intValveTypeNum == KGConst.VavTypT1 || TrayStd.intValveTypeNum == KGConst.VavTypT2; }
        private bool isT0TypeValve() { return TrayStd.intValveTypeNum == KGConst.VavTypTS; }
        private bool isMV1TypeValve() { return TrayStd.intValveTypeNum == (short)TrayHelper.ValveType.NFIMVT; }
        private bool isVG10TypeValve() { return TrayStd.intValveTypeNum == KGConst.VavTypVG1; }

        private bool isVGValveType()
        {
            switch (TrayStd.intValveTypeNum)
            {
                case (short)TrayHelper.ValveType.FourLVNVG516: case (short)TrayHelper.ValveType.NVFG5: case (short)TrayHelper.ValveType.NVG14:
                case (short)TrayHelper.ValveType.NVG38: case (short)TrayHelper.ValveType.NVG5: case (short)TrayHelper.ValveType.NVG516:
                case (short)TrayHelper.ValveType.NVG58: case (short)TrayHelper.ValveType.NVGV: case KGConst.VavTypVG4:
                    return true;
            }
            return false;
        }

        /// <summary>
        /// Valve type 6, which the report heads "Bi-FRAC".
        /// </summary>
        private bool isBiFracTrays() { return TrayStd.intValveTypeNum == 6; }

        #endregion

        #region Packing

        /// <summary>
        /// Opens the packing screen for the zones of the case.
        /// </summary>
        private void ActivatePackings()
        {
            if (!isPackingDefined)
            {
                mfrmPacking = new AlleVan.frmPack();
                mfrmPackingXL = new AlleVan.frmPackXL();
                isPackingDefined = true;
            }
            RefreshZoneHeaders();
            UpdatePackingDesignAndResults();
            ResetMenuOptions();
            frmPack.Show();
            frmPack.BringToFront();
        }

        /// <summary>
        /// The Size button: the sizes of packing type intPackType drop down from frmGlobalMenus; a
        /// size picked there comes back as SetPackingStyle.
        /// </summary>
        private void ChoosePackingSize(short intPackType)
        {
            if (mfrmGlobalMenus == null) mfrmGlobalMenus = new frmGlobalMenus();
            intPackPictIndex = intPackType;
            mfrmGlobalMenus.SetPackSizes(intPackType, "METAL", false, false, true);
            Button cmdSize = (mGlobalInfo.isLargeFonts ? mfrmPackingXL : mfrmPacking).cmdSize;
            mfrmGlobalMenus.cmnuPSize.Show(cmdSize, new System.Drawing.Point(0, cmdSize.Height));
        }

        /// <summary>
        /// The packing picked (a style and size code) becomes the packing of the current zone.
        /// </summary>
        private void SetPackingID(short intPackingStyle)
        {
            mLoading.set_intPackingID(intLoadIndex, intPackingStyle);
            isPackDesignChange = true;
            isLoadChange = true;
        }

        /// <summary>
        /// Shows the picture of the packing type picked and the packing on the packing screen.
        /// </summary>
        private void SetPackingStyle(short intPackingStyle)
        {
            if (!isPackPicturesDefined) mfrmPictures = new AlleVan.frmPictures();
            isPackPicturesDefined = true;
            for (int i = 0; i <= 24; i++)
                ctlOn(mfrmPictures, "fraPicPacking" + i).Visible = i == intPackPictIndex;
            mfrmPictures.Show();
            UpdatePackingDesignAndResults();
            ResetMenuOptions();
        }

        private void ClosePackingPicture()
        {
            mfrmPictures.Hide();
        }

        /// <summary>
        /// Shows the packing of each zone on the packing screen; nothing while it is not open.
        /// </summary>
        private void UpdatePackingDesignAndResults()
        {
            if (!isPackingActivated) return;
            for (short z = 0; z <= 4; z++)
                ctlOn(frmPack, "txtPacking" + z).Text = mLoading.get_intPackingID(z) > 0 ? mLoading.get_intPackingID(z).ToString() : "";
        }

        #endregion

        #region Mesh pad, gas density, area and comments

        /// <summary>
        /// Opens the mesh-pad module on the current zone; its results come back by UpdateLoadings.
        /// </summary>
        private void ActivateMeshpad()
        {
            if (mMeshMain == null) mMeshMain = new KGTMeshMain54.MeshSupport();
            if (mfrmGlobalMenus == null) mfrmGlobalMenus = new frmGlobalMenus();
            KGLoadings.clsLoadings loading = mLoading;
            mMeshMain.ShowMesh(ref loading, intLoadIndex, new Quote { strQuoteNumber = strProjectName, strRevision = strRevision }, mGlobalInfo, mfrmGlobalMenus);
            // The screen's area boxes open the area calculator on their zone.
            if (mMeshMain.frmMeshScreen != frmMesh) WireEvents(frmMesh, mMeshMain.frmMeshScreen, "SetCursor=SetCursorIndex ActivateAreaCalc");
            if (mGlobalInfo.isLargeFonts) _mfrmMeshXL = (KGTMeshMain54.frmMeshXL)mMeshMain.frmMeshScreen; else _mfrmMesh = mMeshMain.frmMeshScreen;
            isMeshDefined = true;
            RefreshZoneHeaders();
        }

        /// <summary>
        /// The mesh pad of zone intLIndex was calculated: the zone is marked over its limit when one
        /// of the mesh checks fails, and the loads are shown again.
        /// </summary>
        private void MeshUpdateLoadings(short intLIndex)
        {
            bool isOK = isMeshCapacityOK(intLIndex) && isMeshVelocityOK(intLIndex) && isMeshKValueOK(intLIndex) && isLiqLoadOK(intLIndex) && isPressureDropOK(intLIndex);
            mLoading.set_isDemisterOverLimitx(intLIndex, !isOK);
            isLoadChange = true;
        }

        private void PrintMeshReport(bool isPreview)
        {
            ActivateReportModules(15, isPreview);
        }

        /// <summary>
        /// Calculates the open mesh pad again with the loads as they stand; nothing while the module
        /// is not open.
        /// </summary>
        private void UpdateMeshDesignAndResults()
        {
            if (!isMeshActivated) return;
            mMeshMain.Calculate();
        }

        /// <summary>
        /// Opens the gas density calculator for the current zone; the density comes back when it
        /// closes.
        /// </summary>
        private void CalculateGasDensity()
        {
            if (mGasDensity == null) mGasDensity = new GasDensity54.GasDensityMain();
            mGasDensity.ActivateGasDensity(mLoading.get_ZoneName(intLoadIndex));
        }

        /// <summary>
        /// A density worked out by the calculator becomes the vapour density of the current zone.
        /// </summary>
        private void ApplyGasDensityResults(bool isDensityDefined, double dblVapDensKgM3)
        {
            isGasDensityDefined = isDensityDefined;
            if (!isDensityDefined) return;
            mLoading.set_VapDensKgM3(intLoadIndex, "", dblVapDensKgM3);
            isLoadChange = true;
            RefreshAllZones(true);
        }

        private void mGasDens_ActivateHelp(short intCode)
        {
            ActivateHelp?.Invoke(intCode, 28);
        }

        /// <summary>
        /// Opens the area calculator on the current zone; its tower area comes back by AreaExit.
        /// </summary>
        private void ActivateAreaCalc()
        {
            if (mAreaCalc == null) mAreaCalc = new PelleTor.AreaCalc();
            KGLoadings.clsLoadings loading = mLoading;
            mAreaCalc.InitializeAreaForm(ref loading, intLoadIndex);
        }

        /// <summary>
        /// The eight comment lines of the case, which are saved with it (CMMX) and printed on the
        /// reports.
        /// </summary>
        private string[] mstrComments = new string[8];

        private void DisplayComment()
        {
            mfrmComment = frmComments.DefInstance;
            for (short i = 0; i <= 7; i++) mfrmComment.txtComment(i).Text = mstrComments[i];
            mfrmComment.Show();
        }

        private void RefreshComment()
        {
            for (short i = 0; i <= 7; i++) mstrComments[i] = mfrmComment.txtComment(i).Text;
            isLoadChange = true;
        }

        #endregion

        #region Copy loads

        private void EditLoads()
        {
            mfrmEditLoads = frmCVEditLoads.DefInstance;
            mfrmEditLoads.OpenForCopy();
        }

        /// <summary>
        /// Copies the loads of the source column to each column from strFrom to strTo (columns 1
        /// to 5 are zones 0 to 4); with isDesign the zone's design (packing, tray spacing, tower
        /// diameter) goes too. "Cancel" in strTo copies nothing.
        /// </summary>
        private void ResponseToCopyLoads(string strSource, string strFrom, string strTo, bool isDesign)
        {
            if (strTo == "Cancel") return;
            short intSourceZone = (short)(Conversion.Val(strSource) - 1);
            int intFrom = (int)Conversion.Val(strFrom) - 1, intTo = (int)Conversion.Val(strTo) - 1;
            KGLoadings.clsLoadings p = mLoading;
            if (intSourceZone < 0 || intSourceZone > 4) return;
            for (short intZone = (short)Math.Max(Math.Min(intFrom, intTo), 0); intZone <= Math.Min(Math.Max(intFrom, intTo), 4); intZone++)
            {
                if (intZone == intSourceZone) continue;
                p.set_VapMassRateKgHr(intZone, "", p.get_VapMassRateKgHr(intSourceZone));
                p.set_VapDensKgM3(intZone, "", p.get_VapDensKgM3(intSourceZone));
                p.set_VapVisc(intZone, "", p.get_VapVisc(intSourceZone));
                p.set_LiqMassRateKgHr(intZone, "", p.get_LiqMassRateKgHr(intSourceZone));
                p.set_LiqDensKgM3(intZone, "", p.get_LiqDensKgM3(intSourceZone));
                p.set_LiqVisc(intZone, "", p.get_LiqVisc(intSourceZone));
                p.set_SurfTension(intZone, "", p.get_SurfTension(intSourceZone));
                p.set_pctMinLoadVap(intZone, p.get_pctMinLoadVap(intSourceZone));
                p.set_pctMaxLoadVap(intZone, p.get_pctMaxLoadVap(intSourceZone));
                p.set_pctMinLoadLiq(intZone, p.get_pctMinLoadLiq(intSourceZone));
                p.set_pctMaxLoadLiq(intZone, p.get_pctMaxLoadLiq(intSourceZone));
                if (!isDesign) continue;
                p.set_intPackingID(intZone, p.get_intPackingID(intSourceZone));
                p.set_TraySpacingM(intZone, p.get_TraySpacingM(intSourceZone));
                p.set_isTraySpacingF(intZone, p.get_isTraySpacingF(intSourceZone));
                p.set_TwrDiaM(intZone, "", p.get_TwrDiaM(intSourceZone));
                p.set_isTwrDiaF(intZone, p.get_isTwrDiaF(intSourceZone));
            }
            isLoadChange = true;
            RefreshAllZones(true);
        }

        #endregion

        #region Reports

        /// <summary>
        /// Fills the report strings for report intModuleID (1 packing, 11 tray design, 26 tray
        /// results, 27 HP tray results, 15 mesh pad), names its layout in strReportFile and asks
        /// the program to show it. A tray report's result lines are captioned as the results
        /// screen's lines.
        /// </summary>
        private void PrintMILATRAReport2(short intModuleID, bool isPreview)
        {
            string[] strHeader = { strProjectName, strTwrName, strCaseName, strUserID, strRevision, mstrTextFilesPath };
            ClearAllValuesTelerikReportVariables();
            strProjectName = strHeader[0]; strTwrName = strHeader[1]; strCaseName = strHeader[2];
            strUserID = strHeader[3]; strRevision = strHeader[4]; mstrTextFilesPath = strHeader[5];
            bool isHPT = intModuleID == 27 || (intModuleID == 11 && isHPTChosen);
            switch (intModuleID)
            {
                case 1: strReportFile = "PackReport.rpt"; break;
                case 11: strReportFile = isHPT ? "TrayReportHPT.rpt" : "TrayReport.rpt"; break;
                case 26: strReportFile = "TrayResults.rpt"; break;
                case 27: strReportFile = "TrayReportHPT.rpt"; break;
                case 15: strReportFile = "MeshReport.rpt"; break;
                default: return;
            }
            bool isTrays = intModuleID != 1 && intModuleID != 15;
            FillUnitCaptions();
            strNewDate = DateTime.Today.ToShortDateString();
            for (short i = 1; i <= 8; i++) strComments[i] = mstrComments[i - 1];
            for (short n = 1; n <= 5; n++)
            {
                short z = (short)(n - 1);
                strZoneName[n] = mLoading.get_ZoneName(z);
                strDescription[n] = mLoading.get_Description(z);
                strTrayNum[n] = mLoading.get_TrayBedNo(z);
                short[] intFields = { 20, 21, 22, 30, 31, 32, 33, 34, 23 };
                string[][] strArrays = { strVapRate, strVapDens, strVapVolRate, strLiqRate, strLiqDens, strLiqVolRate, strLiqVisc, strSurfTen, strVapVisc };
                for (int k = 0; k < intFields.Length; k++) strArrays[k][n] = Strings.Format(dblLoadField(intFields[k], z), "0.0###");
                strSysFac[n] = Strings.Format(mLoading.get_SystemFactor(z), "0.00");
                if (isTrays && TrayStd.get_LoadByNumber(z).isLoadPresent)
                {
                    TrDZone pLoad = (isHPT ? TrayHP : TrayStd).get_LoadByNumber(z);
                    strSpacing[n] = Strings.Format(TraySpacing(z), "0.00");
                    string[] strR = strTrayResults(pLoad);
                    string[][] strLines = strReportLines();
                    for (int k = 0; k < strLines.Length; k++) strLines[k][n] = strR[2 * k + 1];
                    strJetFloodName = strR[0]; strDcmBackupName = strR[4]; strTotalDPName = strR[10]; strCFactorName = strR[14];
                }
                if (intModuleID == 1)
                {
                    strPackType[n] = mLoading.get_intPackingID(z) > 0 ? mLoading.get_intPackingID(z).ToString() : "";
                    strTwrDia[n] = Strings.Format(mLoading.get_TwrDiaM(z, "PACK") / mUConv.TwrDiaConversionFactor, "0.000");
                }
                if (intModuleID == 15 && isMeshActivated)
                {
                    strStyle[n] = mMeshMain.mMeshCalc.get_intDeviceIDx(n).ToString();
                    strVeloc[n] = Strings.Format(mMeshMain.mMeshCalc.get_DesignVelocityFtS(z), "0.000");
                    strKMax[n] = Strings.Format(mMeshMain.mMeshCalc.LimitKValue(n), "0.0000");
                }
            }
            if (isTrays)
            {
                strTwrDiaValue = Strings.Format(TrayStd.TowerDiameterM / mUConv.TwrDiaConversionFactor, "0.000");
                strPassesCountValue = TrayStd.intPasses.ToString();
                strTwrAreaValue = Strings.Format(TrayStd.TwrAreaM2 / mUConv.AreaConversionFactor, "0.000");
                FillTrayGeometry(isHPT ? TrayHP : TrayStd);
                FillTrayValues(isHPT ? TrayHP : TrayStd);
                if (isHPT) strHPTMinText = strHPTMinRatesTxt();
            }
            short intF = 0;
            MakePrint2(isTrays, intModuleID == 1, intModuleID == 11, isHPT, false, false, false, isPreview, new short[16], 0, ref intF);
            ActivateReportNew?.Invoke(intModuleID, isPreview, this);
        }

        #endregion
    }
}
