using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using AlleRio;

namespace DalroTia
{
    /// <summary>
    /// The core of an open case: start-up, the case file, the recent files and the handlers of the
    /// loadings screens.
    /// </summary>
    public partial class LoadingsMain
    {
        #region Start-up

        /// <summary>
        /// The report arrays are read and written by index 1 to 15, so each one is made here, before
        /// anything fills or clears it.
        /// </summary>
        public LoadingsMain()
        {
            foreach (FieldInfo fld in typeof(LoadingsMain).GetFields(BindingFlags.Instance | BindingFlags.Public))
                if (fld.FieldType == typeof(string[])) fld.SetValue(this, new string[16]);
        }

        /// <summary>
        /// Opens the case named in mGlobalInfo.strActiveFileName (a new case when none is named) in
        /// the folder of case files, and shows the loadings screen for the font size chosen.
        /// </summary>
        public void InitializeMain(string strTextFilesPath)
        {
            mstrTextFilesPath = strTextFilesPath;
            if (mGlobalInfo == null) mGlobalInfo = new GlobalInfo();
            MySup = new UtType();
            mUConv = new VelteRio.UConv();
            mLoading = new KGLoadings.clsLoadings();
            mfrmLoadings = new frmLoadsKGT50();
            mfrmLoadingsXL = new LoadsForm();
            mTrayMain = new EvviVio.TraySupport();
            mPackMain = new AlleVan.PackSupport();
            for (int n = 0; n <= 3; n++)
                mstrRecentFiles[n] = Interaction.GetSetting("KGHPCV", "Param", "SavedFile" + (n + 1), "");
            RefreshRecentMenus();
            UpdateCaseUnits((short)(mGlobalInfo.isMetricDefaultUnits ? 8 : 7), "PACK");
            if (string.IsNullOrEmpty(strActiveFileName))
                NewCase();
            else
                OpenCase(strActiveFileName);
            ResetMenuOptions();
            isUsersInput = true;
            frmLoads.Show();
        }

        #endregion

        #region Case file

        /// <summary>
        /// Lines of the case file that the hub does not read (equipment type, order, customer, the
        /// module inputs...), kept by zone so that a save writes them back unchanged. Lines before
        /// the first zone count as zone 0's.
        /// </summary>
        private List<string>[] mstrOtherLines = NewOtherLines();
        private string[] mstrRecentFiles = { "", "", "", "" };
        /// <summary>
        /// The UpdateUnits code of the units shown: 7 English, 8 metric, 9 custom, 10 default.
        /// </summary>
        private short mintUnitCode;

        private static List<string>[] NewOtherLines()
        {
            List<string>[] strLines = new List<string>[5];
            for (int z = 0; z <= 4; z++) strLines[z] = new List<string>();
            return strLines;
        }

        /// <summary>
        /// A file name without a folder is taken from the folder of case files, and one without an
        /// extension gets .kgt.
        /// </summary>
        private string strCasePath(string strFileName)
        {
            if (!Path.HasExtension(strFileName)) strFileName += ".kgt";
            return Path.IsPathRooted(strFileName) ? strFileName : Path.Combine(mstrTextFilesPath ?? "", strFileName);
        }

        /// <summary>
        /// Reads a case file, one KEY(n)=value line each: the header, then the zones, each ended by
        /// $ENDZONE (ZONE=n names a zone's index), the file by $OUT and $ENDF. Rates, densities,
        /// viscosities and surface tension are in kg/hr, kg/m3, cP and dyn/cm, the min and max
        /// rates in percent of design. The tray design (diameter, passes, type, valve, the
        /// downcomers' keys WriteDcmInput writes, each zone's tray spacing) comes back on a new
        /// standard and HP tray. A file that does not exist yet gives an empty case.
        /// </summary>
        private void ReadCase(string strFile)
        {
            KGLoadings.clsLoadings pLoad = new KGLoadings.clsLoadings();
            short intZ = 0;
            strProjectName = strTwrName = strCaseName = strUserID = strRevision = "";
            mDayCreated = mMonthCreated = mYearCreated = 0;
            mstrOtherLines = NewOtherLines();
            mstrComments = new string[8];
            TrayStd = new KGTrayCalcDesign.TrDTray();
            TrayHP = new KGTrayCalcDesign.TrDTray();
            TrayStd.isObdeFenCall = true;
            TrayHP.isObdeFenCall = true;
            mintTrayTypeIndex = 0;
            string[] strLines = File.Exists(strFile) ? File.ReadAllLines(strFile) : new string[0];
            foreach (string strLine in strLines)
            {
                string strText = strLine.Trim().Trim('"');
                if (strText == "") continue;
                if (strText == "$OUT" || strText == "$ENDF") break;
                if (strText == "$ENDZONE")
                {
                    intZ++;
                    continue;
                }
                string strKey = "", strValue = "";
                short intI = 0, intValue = 0;
                double dblValue = 0;
                MySup.GetLineInfo(strLine, ref strKey, ref intI, ref intValue, ref dblValue, ref strValue);
                if (strKey == "ZONE") intZ = intValue;
                if (intZ < 0 || intZ > 4) continue;
                switch (strKey)
                {
                    case "NMPX": strProjectName = strValue; break;
                    case "NMTX": strTwrName = strValue; break;
                    case "NMCX": strCaseName = strValue; break;
                    case "NMUX": strUserID = strValue; break;
                    case "NMRX": strRevision = strValue; break;
                    case "NCDD": mDayCreated = intValue; break;
                    case "NCDM": mMonthCreated = intValue; break;
                    case "NCDY": mYearCreated = intValue; break;
                    case "ZOID": pLoad.set_ZoneName(intZ, strValue); break;
                    case "ZDSC": pLoad.set_Description(intZ, strValue); break;
                    case "ZTBN": pLoad.set_TrayBedNo(intZ, strValue); break;
                    case "WVXX": pLoad.set_VapMassRateKgHr(intZ, "", dblValue); break;
                    case "DVXX": pLoad.set_VapDensKgM3(intZ, "", dblValue); break;
                    case "VLXX": pLoad.set_LiqMassRateKgHr(intZ, "", dblValue); break;
                    case "DLXX": pLoad.set_LiqDensKgM3(intZ, "", dblValue); break;
                    case "XMUV": pLoad.set_VapVisc(intZ, "", dblValue); break;
                    case "LVIX": pLoad.set_LiqVisc(intZ, "", dblValue); break;
                    case "STNX": pLoad.set_SurfTension(intZ, "", dblValue); break;
                    case "VSFX": pLoad.set_pctMaxLoadVap(intZ, dblValue); break;
                    case "LSFX": pLoad.set_pctMinLoadVap(intZ, dblValue); break;
                    case "LMAX": pLoad.set_pctMaxLoadLiq(intZ, dblValue); break;
                    case "LMIN": pLoad.set_pctMinLoadLiq(intZ, dblValue); break;
                    case "ZPID": pLoad.set_intPackingID(intZ, intValue); break;
                    case "CMMX": if (intI >= 0 && intI <= 7) mstrComments[intI] = strValue; break;
                    case "TSPX":
                        pLoad.set_TraySpacingM(intZ, dblValue);
                        pLoad.set_isTraySpacingF(intZ, true);
                        break;
                    case "DTWX": TrayStd.TowerDiameterM = TrayHP.TowerDiameterM = dblValue; break;
                    case "NPAS": TrayStd.intPasses = TrayHP.intPasses = intValue; break;
                    case "TTYX":
                        mintTrayTypeIndex = intValue;
                        if (isHPTChosen) TrayHP.SetTrayType = intValue; else TrayStd.SetTrayType = intValue;
                        break;
                    case "VTYX": TrayStd.intValveTypeNum = TrayHP.intValveTypeNum = intValue; break;
                    case "DCWT": case "DCWB": case "DCKB": case "WLOR": case "WTBL": case "DCRX": case "DCWS":
                    case "WLBE": case "WBBL": case "HWOT": case "DCLX": case "INLW": case "DSUM":
                        foreach (string strField in DCM_FIELDS)
                            if (strField.StartsWith(strKey) && intI >= 0 && intI <= 5)
                                foreach (KGTrayCalcDesign.TrDTray pTray in new[] { TrayStd, TrayHP })
                                    SetDcmValue(Downcomers(pTray)[intI], strField.Split(new[] { ' ' }, 5), dblValue);
                        break;
                    case "ZONE": case "VERS": case "NDDD": case "NDDM": case "NDDY": break;
                    default: mstrOtherLines[intZ].Add(strText); break;
                }
            }
            mLoading = pLoad;
        }

        /// <summary>
        /// Writes the case in the form ReadCase reads, with today as the modified date; a zone is
        /// written when it holds a name or a load; the tray design once one is given.
        /// </summary>
        private void WriteCase(string strFile)
        {
            KGLoadings.clsLoadings p = mLoading;
            if (mYearCreated == 0)
            {
                mDayCreated = (short)DateTime.Today.Day;
                mMonthCreated = (short)DateTime.Today.Month;
                mYearCreated = (short)DateTime.Today.Year;
            }
            short intFile = (short)FileSystem.FreeFile();
            FileSystem.FileOpen(intFile, strFile, OpenMode.Output);
            WriteKey(intFile, "VERSION", strVersionNumber);
            WriteKey(intFile, "NMPX", strProjectName);
            WriteKey(intFile, "NMTX", strTwrName);
            WriteKey(intFile, "NMCX", strCaseName);
            WriteKey(intFile, "NMUX", strUserID);
            WriteKey(intFile, "NMRX", strRevision);
            WriteKey(intFile, "NCDD", mDayCreated);
            WriteKey(intFile, "NCDM", mMonthCreated);
            WriteKey(intFile, "NCDY", mYearCreated);
            WriteKey(intFile, "NDDD", DateTime.Today.Day);
            WriteKey(intFile, "NDDM", DateTime.Today.Month);
            WriteKey(intFile, "NDDY", DateTime.Today.Year);
            for (int i = 0; i <= 7; i++)
                if (!string.IsNullOrEmpty(mstrComments[i])) WriteKey(intFile, "CMMX(" + i + ")", mstrComments[i]);
            if (isTrayDefined || TrayStd.TowerDiameterM > 0)
            {
                // The tray design: its diameter (m), passes, type, valve and downcomers.
                WriteKey(intFile, "DTWX", TrayStd.TowerDiameterM);
                WriteKey(intFile, "NPAS", TrayStd.intPasses);
                WriteKey(intFile, "TTYX", mintTrayTypeIndex);
                WriteKey(intFile, "VTYX", TrayStd.intValveTypeNum);
                KGTrayObjects.Downcomer[] dcms = Downcomers(TrayStd);
                for (short i = 0; i < dcms.Length; i++) WriteDcmInput(ref dcms[i], intFile, i);
            }
            for (short z = 0; z <= 4; z++)
            {
                bool isUsed = (p.get_ZoneName(z) ?? "") + p.get_Description(z) + p.get_TrayBedNo(z) != ""
                    || p.get_VapMassRateKgHr(z) > 0 || p.get_LiqMassRateKgHr(z) > 0 || p.get_VapDensKgM3(z) > 0 || p.get_LiqDensKgM3(z) > 0;
                if (isUsed) WriteKey(intFile, "ZONE", z);
                if (z == 0 || isUsed)
                    foreach (string strLine in mstrOtherLines[z]) FileSystem.WriteLine(intFile, strLine);
                if (!isUsed) continue;
                WriteKey(intFile, "ZOID", p.get_ZoneName(z));
                WriteKey(intFile, "ZDSC", p.get_Description(z));
                WriteKey(intFile, "ZTBN", p.get_TrayBedNo(z));
                WriteKey(intFile, "WVXX", p.get_VapMassRateKgHr(z));
                WriteKey(intFile, "DVXX", p.get_VapDensKgM3(z));
                WriteKey(intFile, "VLXX", p.get_LiqMassRateKgHr(z));
                WriteKey(intFile, "DLXX", p.get_LiqDensKgM3(z));
                WriteKey(intFile, "XMUV", p.get_VapVisc(z));
                WriteKey(intFile, "LVIX", p.get_LiqVisc(z));
                WriteKey(intFile, "STNX", p.get_SurfTension(z));
                WriteKey(intFile, "VSFX", p.get_pctMaxLoadVap(z));
                WriteKey(intFile, "LSFX", p.get_pctMinLoadVap(z));
                WriteKey(intFile, "LMAX", p.get_pctMaxLoadLiq(z));
                WriteKey(intFile, "LMIN", p.get_pctMinLoadLiq(z));
                WriteKey(intFile, "ZPID", p.get_intPackingID(z));
                if (p.get_isTraySpacingF(z)) WriteKey(intFile, "TSPX", p.get_TraySpacingM(z));
                FileSystem.WriteLine(intFile, "$ENDZONE");
            }
            FileSystem.WriteLine(intFile, "$OUT");
            FileSystem.WriteLine(intFile, "$ENDF");
            FileSystem.FileClose(intFile);
        }

        /// <summary>
        /// Numbers are written with a decimal point, as Val reads them back.
        /// </summary>
        private void WriteKey(short intFile, string strKey, object objValue)
        {
            string strValue = objValue is double ? ((double)objValue).ToString("R", CultureInfo.InvariantCulture) : Convert.ToString(objValue);
            FileSystem.WriteLine(intFile, strKey + "=" + strValue);
        }

        /// <summary>
        /// Offers to save a changed case before it is left; false when the user cancels.
        /// </summary>
        private bool isCaseLeft()
        {
            if (!isLoadChange) return true;
            MsgBoxResult intAnswer = Interaction.MsgBox("Save changes to the current case?", MsgBoxStyle.YesNoCancel);
            if (intAnswer == MsgBoxResult.Cancel) return false;
            if (intAnswer == MsgBoxResult.Yes) SaveTheCurrentCase();
            return true;
        }

        private void OpenCase(string strFileName)
        {
            if (!isCaseLeft()) return;
            strActiveFileName = strCasePath(strFileName);
            ReadCase(strActiveFileName);
            isLoadChange = false;
            isHeaderChange = false;
            AddRecentFile(strActiveFileName);
            RefreshAllZones(true);
        }

        /// <summary>
        /// Starts an empty case, created today; its file is named at its first save.
        /// </summary>
        private void NewCase()
        {
            if (!isCaseLeft()) return;
            strActiveFileName = "";
            ReadCase("");
            mDayCreated = (short)DateTime.Today.Day;
            mMonthCreated = (short)DateTime.Today.Month;
            mYearCreated = (short)DateTime.Today.Year;
            isLoadChange = false;
            isHeaderChange = false;
            RefreshAllZones(true);
        }

        /// <summary>
        /// Saves the case under its file name (asking for one if it has none yet) and tells the
        /// quote list, which shows the file.
        /// </summary>
        private void SaveTheCurrentCase()
        {
            if (string.IsNullOrEmpty(strActiveFileName))
            {
                SaveCaseAs(strAskFileName());
                return;
            }
            WriteCase(strActiveFileName);
            isLoadChange = false;
            isHeaderChange = false;
            AddRecentFile(strActiveFileName);
            RefreshQuoteHeaders();
            RefreshQuotes?.Invoke(Path.GetFileName(strActiveFileName));
        }

        /// <summary>
        /// Saves the case under a new file name; an empty name (a cancelled dialog) saves nothing.
        /// </summary>
        private void SaveCaseAs(string strFileName)
        {
            if (string.IsNullOrEmpty(strFileName)) return;
            strActiveFileName = strCasePath(strFileName);
            SaveTheCurrentCase();
        }

        private string strAskFileName()
        {
            using (SaveFileDialog dlg = new SaveFileDialog { InitialDirectory = mstrTextFilesPath, Filter = "Case files (*.kgt)|*.kgt", DefaultExt = "kgt" })
                return dlg.ShowDialog() == DialogResult.OK ? dlg.FileName : "";
        }

        /// <summary>
        /// Puts a file first in the list of the four last cases, which the File menus show and the
        /// user settings keep.
        /// </summary>
        private void AddRecentFile(string strFile)
        {
            List<string> strFiles = new List<string>(mstrRecentFiles);
            strFiles.RemoveAll(s => string.Equals(s, strFile, StringComparison.OrdinalIgnoreCase));
            strFiles.Insert(0, strFile);
            for (int n = 0; n <= 3; n++)
            {
                mstrRecentFiles[n] = strFiles[n];
                Interaction.SaveSetting("KGHPCV", "Param", "SavedFile" + (n + 1), strFiles[n]);
            }
            RefreshRecentMenus();
        }

        private void RefreshRecentMenus()
        {
            foreach (LoadsScreen frm in new LoadsScreen[] { mfrmLoadings, mfrmLoadingsXL })
                for (int n = 0; n <= 3; n++)
                {
                    frm.mnuSavedFiles[n].Text = "&" + (n + 1) + " " + Path.GetFileName(mstrRecentFiles[n]);
                    frm.mnuSavedFiles[n].Visible = mstrRecentFiles[n] != "";
                }
        }

        #endregion

        #region Loadings screen handlers

        /// <summary>
        /// File menu: 12 opens a new case (no name), a recent case ("1" to "4") or the named file;
        /// 14 and 15 (the module screens' Save Case As) save as, 17 saves, 18 asks the quote list
        /// for the printer setup; the tray design's Tools: 40 Estimate Diameter, 41 Estimate
        /// Downcomers.
        /// </summary>
        private void MenuClick(short intMenuID, string strFileName)
        {
            switch (intMenuID)
            {
                case 12:
                    if (strFileName == "")
                        NewCase();
                    else if (strFileName.Length == 1 && "1234".Contains(strFileName))
                    {
                        if (mstrRecentFiles[int.Parse(strFileName) - 1] != "") OpenCase(mstrRecentFiles[int.Parse(strFileName) - 1]);
                    }
                    else
                        OpenCase(strFileName);
                    break;
                case 14:
                case 15:
                    SaveCaseAs(strAskFileName());
                    break;
                case 17:
                    SaveTheCurrentCase();
                    break;
                case 18:
                    SelectPrinter?.Invoke();
                    break;
                case 40:
                case 41:
                    EstimateDowncomers(intMenuID == 40);
                    break;
            }
        }

        /// <summary>
        /// Units: 7 English, 8 metric, 10 the default units, 9 the custom units dialog (whose OK
        /// raises ChangeUnits and so ResetUnits).
        /// </summary>
        private void UpdateCaseUnits(short intCode, string strEqType)
        {
            switch (intCode)
            {
                case 7: mUConv.UpdateUnitsForCase(70, strEqType); break;
                case 8: mUConv.UpdateUnitsForCase(81, strEqType); break;
                case 9: mintUnitCode = intCode; mUConv.ActivateCustomUnitsForm(strEqType); return;
                case 10: mUConv.UpdateUnitsForCase(87, strEqType); break;
                default: return;
            }
            mintUnitCode = intCode;
            ResetUnits();
        }

        /// <summary>
        /// F5 switches between English and metric units.
        /// </summary>
        private void SwitchUnits()
        {
            UpdateCaseUnits((short)(mintUnitCode == 8 ? 7 : 8), "PACK");
        }

        /// <summary>
        /// Shows every zone again in the units now chosen.
        /// </summary>
        private void ResetUnits()
        {
            RefreshAllZones(true);
        }

        /// <summary>
        /// Design (104), minimum (105) or maximum (106) rates on the loadings screen.
        /// </summary>
        private void OptChange(short intOptCode, short intValue)
        {
            if (intOptCode < 104 || intOptCode > 106) return;
            isMinRate = intOptCode == 105;
            isMaxRate = intOptCode == 106;
            RefreshAllZones(false);
        }

        private void ActivateHelpModules(short intCode, short intHelpIndex)
        {
            ActivateHelp?.Invoke(intCode, intHelpIndex);
        }

        /// <summary>
        /// A box of zone intIndex has the cursor: that zone is the one the modules open for.
        /// </summary>
        private void SetCursorIndex(short intIndex)
        {
            intLoadIndex = intIndex;
            mintScreenIndex = intIndex;
        }

        private void SetCursorToWait()
        {
            Cursor.Current = Cursors.WaitCursor;
        }

        private void SetCursorToDefault()
        {
            Cursor.Current = Cursors.Default;
        }

        /// <summary>
        /// Closes the case (offering to save it) and hands back to the quote list, or to the end of
        /// the program when isExit: ModuleReturn(0, 1 to exit or 0 to return, the case file name).
        /// </summary>
        private void CloseLoadings(bool isExit)
        {
            if (!isCaseLeft()) return;
            // The case's screens close with it; the gas density calculator is parted from the
            // hub first.
            if (mGasDensity != null)
            {
                mGasDensity = null;
                GasDensity54.frmGasDensity.DefInstance.Dispose();
            }
            foreach (Form frm in new Form[] { mfrmLoadings, mfrmLoadingsXL, _mfrmTrayDesign, _mfrmTrayDesignXL, _mfrmTrayResults, _mfrmTrayResultsXL,
                _mfrmTrayHPTResults, _mfrmTrayHPTResultsXL, _mfrmTrayDetails, _mfrmOCPosition, _mfrmPacking, _mfrmPackingXL, _mfrmPictures, _mfrmMesh, _mfrmMeshXL, _mfrmComment })
                frm?.Dispose();
            ModuleReturn?.Invoke(0, (short)(isExit ? 1 : 0), Path.GetFileName(strActiveFileName ?? ""));
        }

        /// <summary>
        /// Key press (screened as on the tray page; the name and text fields take any key but
        /// Enter), key down (F5 units, F2 edit, Enter and the arrows move: up and down through the
        /// fields of a zone, left and right through the zones while nothing is typed) and leaving a
        /// box, which stores what was typed.
        /// </summary>
        private void LoadingFieldAction(short intActionCode, short intLoadFieldCode, short intIndex, short KeyCode)
        {
            TextBox txtBox = txtLoadField(intLoadFieldCode, intIndex);
            switch (intActionCode)
            {
                case modGeneral.MC_ACTIONS.KEYPRESS:
                    if (intLoadFieldCode == 1 || intLoadFieldCode == 2 || intLoadFieldCode == 92)
                    {
                        if (KeyCode != (short)KeyValue.ENTER) isChange = true;
                    }
                    else
                    {
                        bool blnChange = isChange;
                        MySup.vbKeyPrs(ref blnChange, ref KeyCode, ref txtBox);
                        isChange = blnChange;
                    }
                    break;
                case modGeneral.MC_ACTIONS.KEYDOWN:
                    switch (KeyCode)
                    {
                        case (short)KeyValue.F5:
                            if (isChange) UpdateProperty(intLoadFieldCode, intIndex);
                            SwitchUnits();
                            break;
                        case (short)KeyValue.F2:
                            if (!misChange)
                            {
                                isChange = true;
                                isEditMode = true;
                            }
                            break;
                        case (short)KeyValue.BACKSPACE:
                        case (short)KeyValue.DELETE:
                            isChange = true;
                            break;
                        case (short)KeyValue.ENTER:
                        case (short)KeyValue.DOWN:
                            txtLoadNext(intLoadFieldCode, intIndex, 1, false).Focus();
                            isEditMode = false;
                            break;
                        case (short)KeyValue.UP:
                            txtLoadNext(intLoadFieldCode, intIndex, -1, false).Focus();
                            break;
                        case (short)KeyValue.RIGHT:
                            if (!isChange) txtLoadNext(intLoadFieldCode, intIndex, 1, true).Focus();
                            break;
                        case (short)KeyValue.LEFT:
                            if (!isChange) txtLoadNext(intLoadFieldCode, intIndex, -1, true).Focus();
                            break;
                    }
                    break;
                case modGeneral.MC_ACTIONS.LOSTFOCUS:
                    if (isChange) UpdateProperty(intLoadFieldCode, intIndex);
                    break;
            }
        }

        /// <summary>
        /// The next box from field intField of zone intZ, one step (1 or -1) through the fields of
        /// the zone or, when isZone, through the zones; read-only and disabled boxes are passed.
        /// </summary>
        private TextBox txtLoadNext(short intField, short intZ, int intStep, bool isZone)
        {
            int n = LoadsScreen.LOAD_CODES.Length;
            int k = Array.IndexOf(LoadsScreen.LOAD_CODES, intField);
            int z = intZ;
            for (int j = 0; j < 5 * n; j++)
            {
                if (isZone) z = (z + intStep + 5) % 5; else k = (k + intStep + n) % n;
                TextBox txt = txtLoadField(LoadsScreen.LOAD_CODES[k], (short)z);
                if (txt.Enabled && !txt.ReadOnly) return txt;
            }
            return txtLoadField(intField, intZ);
        }

        /// <summary>
        /// Stores what the box of field intLoadFieldCode of zone intIndex holds, in the units shown,
        /// and shows the case again.
        /// </summary>
        private void UpdateProperty(short intLoadFieldCode, short intIndex)
        {
            string strText = txtLoadField(intLoadFieldCode, intIndex).Text;
            isChange = false;
            switch (intLoadFieldCode)
            {
                case 1: ModifyZoneName(intIndex, strText); break;
                case 2: ModifyDescription(intIndex, strText); break;
                case 92: ModifyTrayBedNo(intIndex, strText); break;
                default: SetLoadField(intLoadFieldCode, intIndex, Conversion.Val(strText)); break;
            }
            UpdateAndCalculateLoad(intIndex);
        }

        private void UpdateAndCalculateLoad(short intLIndex)
        {
            RefreshAllZones(true);
        }

        #endregion

        #region Loads shown

        /// <summary>
        /// Shows every zone on the loadings screen, its warnings marked, and when isModules hands
        /// the loads to the open modules.
        /// </summary>
        private void RefreshAllZones(bool isModules)
        {
            bool isUser = isUsersInput;
            isUsersInput = false;
            RefreshZoneHeaders();
            for (short z = 0; z <= 4; z++)
                for (int k = 3; k < LoadsScreen.LOAD_CODES.Length; k++)
                {
                    short intField = LoadsScreen.LOAD_CODES[k];
                    TextBox txt = txtLoadField(intField, z);
                    double dblValue = dblLoadField(intField, z);
                    bool isRate = intField == 20 || intField == 22 || intField == 30 || intField == 32;
                    string strTip = "";
                    MySup.SetLoadingField(txt, dblValue == 0 ? "" : dblValue.ToString("0.0###", CultureInfo.InvariantCulture), false, isRate && (isMinRate || isMaxRate));
                    MySup.SetFieldFlag(ref strTip, ref txt, isLoadFieldWarning(intField, z));
                    frmLoads.ToolTip1.SetToolTip(txt, strTip);
                }
            RefreshQuoteHeaders();
            if (isModules) RefreshLoadsOnAllForms(intLoadIndex);
            isUsersInput = isUser;
        }

        /// <summary>
        /// Shows the project, tower, case, user and revision on the tray page and in the title of
        /// the loadings screens.
        /// </summary>
        private void RefreshQuoteHeaders()
        {
            string[] strHeader = { strProjectName, strTwrName, strCaseName, strUserID, strRevision };
            if (isTrayDesignActivated)
                for (short i = 0; i <= 4; i++) txtHeaderTray(i).Text = strHeader[i];
            string strTitle = "Loadings - " + string.Join(" / ", strHeader) + " [" + Path.GetFileName(strActiveFileName ?? "") + "]";
            mfrmLoadings.Text = strTitle;
            mfrmLoadingsXL.Text = strTitle;
        }

        /// <summary>
        /// A load field of zone intZ in the units shown; while Min or Max is chosen the rates are
        /// those of that case.
        /// </summary>
        private double dblLoadField(short intField, short intZ)
        {
            KGLoadings.clsLoadings p = mLoading;
            double rtVap = p.get_rtVapRate(intZ, isMinRate, isMaxRate);
            double rtLiq = p.get_rtLiqRate(intZ, isMinRate, isMaxRate);
            double dblVapDens = p.get_VapDensKgM3(intZ), dblLiqDens = p.get_LiqDensKgM3(intZ);
            switch (intField)
            {
                case 20: return p.get_VapMassRateKgHr(intZ) * rtVap / mUConv.MassRateConversionFactor;
                case 21: return dblVapDens / mUConv.VapDensityConversionFactor;
                case 22: return dblVapDens > 0 ? p.get_VapMassRateKgHr(intZ) * rtVap / dblVapDens / mUConv.VapVolRateConversionFactor : 0;
                case 23: return p.get_VapVisc(intZ);
                case 25: return p.get_pctMaxLoadVap(intZ);
                case 26: return p.get_pctMinLoadVap(intZ);
                case 30: return p.get_LiqMassRateKgHr(intZ) * rtLiq / mUConv.MassRateConversionFactor;
                case 31: return dblLiqDens / mUConv.LiqDensityConversionFactor;
                case 32: return dblLiqDens > 0 ? p.get_LiqMassRateKgHr(intZ) * rtLiq / dblLiqDens / mUConv.LiqVolRateConversionFactor : 0;
                case 33: return p.get_LiqVisc(intZ);
                case 34: return p.get_SurfTension(intZ);
                case 35: return p.get_pctMaxLoadLiq(intZ);
                case 36: return p.get_pctMinLoadLiq(intZ);
            }
            return 0;
        }

        /// <summary>
        /// Stores a design value given in the units shown; a volume rate sets the mass rate
        /// through the density.
        /// </summary>
        private void SetLoadField(short intField, short intZ, double dblValue)
        {
            KGLoadings.clsLoadings p = mLoading;
            switch (intField)
            {
                case 20: p.set_VapMassRateKgHr(intZ, "", dblValue * mUConv.MassRateConversionFactor); break;
                case 21: p.set_VapDensKgM3(intZ, "", dblValue * mUConv.VapDensityConversionFactor); break;
                case 22: p.set_VapMassRateKgHr(intZ, "", dblValue * mUConv.VapVolRateConversionFactor * p.get_VapDensKgM3(intZ)); break;
                case 23: p.set_VapVisc(intZ, "", dblValue); break;
                case 25: p.set_pctMaxLoadVap(intZ, dblValue); break;
                case 26: p.set_pctMinLoadVap(intZ, dblValue); break;
                case 30: p.set_LiqMassRateKgHr(intZ, "", dblValue * mUConv.MassRateConversionFactor); break;
                case 31: p.set_LiqDensKgM3(intZ, "", dblValue * mUConv.LiqDensityConversionFactor); break;
                case 32: p.set_LiqMassRateKgHr(intZ, "", dblValue * mUConv.LiqVolRateConversionFactor * p.get_LiqDensKgM3(intZ)); break;
                case 33: p.set_LiqVisc(intZ, "", dblValue); break;
                case 34: p.set_SurfTension(intZ, "", dblValue); break;
                case 35: p.set_pctMaxLoadLiq(intZ, dblValue); break;
                case 36: p.set_pctMinLoadLiq(intZ, dblValue); break;
            }
        }

        /// <summary>
        /// The property warnings: the densities (and their ratio), the viscosities and the surface
        /// tension outside the ranges the packing data cover.
        /// </summary>
        private bool isLoadFieldWarning(short intField, short intZ)
        {
            switch (intField)
            {
                case 21: return get_isVapDensWarning(intZ) || get_isDensRatioWarning(intZ);
                case 23: return get_isVapViscWarning(intZ);
                case 31: return get_isLiqDensWarning(intZ) || get_isDensRatioWarning(intZ);
                case 33: return get_isLiqViscWarning(intZ);
                case 34: return get_isSurfTensionWarning(intZ);
            }
            return false;
        }

        #endregion
    }
}
