/*
 * Keeps the five loading zones' names, descriptions, tray numbers, tray spacings and load data in
 * step across the main loadings form and whichever tray, packing and mesh forms are activated.
 * Edits are stored in the mLoading model first, and RefreshZoneHeaders then copies them out to the
 * forms. PutAllLoadsToTray and FillTrayLoad copy each valid load into both the standard (TrayStd)
 * and HP (TrayHP) tray designs. ResetMenuOptions builds the tray-type list and sets the print and
 * save menus from two checks: the standard tray's four readiness flags, and whether any packing
 * result is valid. Other routines write downcomer inputs as KEY(n)=value lines to an open file and
 * blank the report fields before a report is built.
 */
using System;
using System.Windows.Forms;

namespace DalroTia
{
	public partial class LoadingsMain
	{
		
        /// <summary>
        /// The attribute asks the runtime not to inline or optimize the method. It writes one
        /// downcomer's inputs to a file that the caller must already have opened under intFileNum,
        /// one line per value, in the form KEY(index)=value. The top width is always written. Every
        /// other value is written only when its is...F flag is set, so an unset value leaves no
        /// line at all. Lengths use seven decimals and the two percentages use two.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)]
		private void WriteDcmInput(ref KGTrayObjects.Downcomer Dcm, short intFileNum, short intIndex)
		{
			// Conversion.Str puts a leading space before a non-negative number, so Trim is needed
			// to turn index 2 into "2" rather than " 2".
			string strID = Microsoft.VisualBasic.Strings.Trim(Microsoft.VisualBasic.Conversion.Str(intIndex));
			// Example: index 2 with TopWdtM 0.25 gives DCWT(2)=0.2500000. FileSystem.WriteLine
			// writes a string argument wrapped in quotation marks and then ends the line.
			Microsoft.VisualBasic.FileSystem.WriteLine(intFileNum, "DCWT(" + strID + ")=" + Microsoft.VisualBasic.Strings.Format(Dcm.TopWdtM, "0.0000000"));
			if (Dcm.isBtmWdtF)
				Microsoft.VisualBasic.FileSystem.WriteLine(intFileNum, "DCWB(" + strID + ")=" + Microsoft.VisualBasic.Strings.Format(Dcm.BtmWdtM, "0.0000000"));
			if (Dcm.isKickBackF)
				Microsoft.VisualBasic.FileSystem.WriteLine(intFileNum, "DCKB(" + strID + ")=" + Microsoft.VisualBasic.Strings.Format(Dcm.KickBackM, "0.0000000"));
			if (Dcm.isTopWeirLgtF)
				Microsoft.VisualBasic.FileSystem.WriteLine(intFileNum, "WLOR(" + strID + ")=" + Microsoft.VisualBasic.Strings.Format(Dcm.TopWeirLgtM, "0.0000000"));
			// The percentage keys use the format "0.00", so 37.5 is written as 37.50.
			if (Dcm.ispctBlTopWeirF)
				Microsoft.VisualBasic.FileSystem.WriteLine(intFileNum, "WTBL(" + strID + ")=" + Microsoft.VisualBasic.Strings.Format(Dcm.PctBlTopWeir, "0.00"));
			if (Dcm.isRadiusF)
				Microsoft.VisualBasic.FileSystem.WriteLine(intFileNum, "DCRX(" + strID + ")=" + Microsoft.VisualBasic.Strings.Format(Dcm.RadiusM, "0.0000000"));
			if (Dcm.isReceiveWdtF)
				Microsoft.VisualBasic.FileSystem.WriteLine(intFileNum, "DCWS(" + strID + ")=" + Microsoft.VisualBasic.Strings.Format(Dcm.ReceiveWdtM, "0.0000000"));
			if (Dcm.isBtmEfChordLgtF)
				Microsoft.VisualBasic.FileSystem.WriteLine(intFileNum, "WLBE(" + strID + ")=" + Microsoft.VisualBasic.Strings.Format(Dcm.BtmEfChordLgtM, "0.0000000"));
			if (Dcm.ispctBlBtmChordF)
				Microsoft.VisualBasic.FileSystem.WriteLine(intFileNum, "WBBL(" + strID + ")=" + Microsoft.VisualBasic.Strings.Format(Dcm.PctBlBtmChord, "0.00"));
			if (Dcm.isWeirHtF)
				Microsoft.VisualBasic.FileSystem.WriteLine(intFileNum, "HWOT(" + strID + ")=" + Microsoft.VisualBasic.Strings.Format(Dcm.WeirHtM, "0.0000000"));
			if (Dcm.isClearanceF)
				Microsoft.VisualBasic.FileSystem.WriteLine(intFileNum, "DCLX(" + strID + ")=" + Microsoft.VisualBasic.Strings.Format(Dcm.ClearanceM, "0.0000000"));
			if (Dcm.isInlWeirHtF)
				Microsoft.VisualBasic.FileSystem.WriteLine(intFileNum, "INLW(" + strID + ")=" + Microsoft.VisualBasic.Strings.Format(Dcm.InlWeirHtM, "0.0000000"));
			if (Dcm.isSmpDepthF)
				Microsoft.VisualBasic.FileSystem.WriteLine(intFileNum, "DSUM(" + strID + ")=" + Microsoft.VisualBasic.Strings.Format(Dcm.SmpDepthM, "0.0000000"));
		}
		
		/// <summary>
		/// Copies each of the five zones' name, description and tray/bed number from mLoading into
		/// the main form's text boxes. It then mirrors those boxes onto each form whose
		/// is...Activated flag is set. The mesh forms take no tray number, and the tray design form
		/// takes only the tray number, shown as a label.
		/// </summary>
		private void RefreshZoneHeaders()
		{
			
			short intCtr;
			
			for (intCtr = 0; intCtr <= 4; intCtr++)
			{
				// The main form's boxes are filled first because every copy below reads from them
				// rather than from mLoading.
				txtZoneName(intCtr).Text = mLoading.get_ZoneName(intCtr);
				txtDescription(intCtr).Text = mLoading.get_Description(intCtr);
				txtTrayNumber(intCtr).Text = mLoading.get_TrayBedNo(intCtr);
				
				// Forms that are not activated are skipped and their controls are left as they
				// were; they only get the current values from a later call.
				if (isPackingActivated)
				{
					txtZoneNamePack(intCtr).Text = txtZoneName(intCtr).Text;
					txtDescriptionPack(intCtr).Text = txtDescription(intCtr).Text;
					txtTrayNumberPack(intCtr).Text = txtTrayNumber(intCtr).Text;
				}
				if (isMeshActivated)
				{
					txtZoneNameMesh(intCtr).Text = txtZoneName(intCtr).Text;
					txtDescriptionMesh(intCtr).Text = txtDescription(intCtr).Text;
				}

				if (isTrayResultsActivated)
				{
					txtZoneNameTray(intCtr).Text = txtZoneName(intCtr).Text;
					txtDescriptionTray(intCtr).Text = txtDescription(intCtr).Text;
					txtTrayNumberTray(intCtr).Text = txtTrayNumber(intCtr).Text;
				}

				if (isTrayHPTResultsActivated)
				{
					txtZoneNameTrayHPT(intCtr).Text = txtZoneName(intCtr).Text;
					txtDescriptionTrayHPT(intCtr).Text = txtDescription(intCtr).Text;
					txtTrayNumberTrayHPT(intCtr).Text = txtTrayNumber(intCtr).Text;
				}

				if (isTrayDesignActivated)
					lblTrayNum(intCtr).Text = txtTrayNumber(intCtr).Text;
			}
		}
		
		/// <summary>
		/// Each Modify method stores the new text in mLoading for the given zone and then rereads
		/// all five zones onto every activated form. All copies therefore show the model's value,
		/// not just the box that was edited.
		/// </summary>
		private void ModifyZoneName(short Index, string strTxNew)
		{
			mLoading.set_ZoneName(Index, strTxNew);
			RefreshZoneHeaders();
		}
		
		private void ModifyDescription(short Index, string strTxNew)
		{
			mLoading.set_Description(Index, strTxNew);
			RefreshZoneHeaders();
		}
		
		private void ModifyTrayBedNo(short Index, string strTxNew)
		{
			mLoading.set_TrayBedNo(Index, strTxNew);
			RefreshZoneHeaders();
		}
		
		/// <summary>
		/// The four checks listed below are combined with a non-short-circuit &amp;, so every one
		/// of TrayStd's flags is read even after one is false.
		/// </summary>
		private void ResetMenuOptions()
		{
			// This procedure is used to set form menu options.
			// It resets main form options for PRINT and for TRAY DESIGN respectively
			// It also enables or disables the printing of packing
			// It notes that TRAY DESIGN can not be opened unless:
			// 1. Loading Geometry tab has been filled, AND
			// 2. Loading Units tab has been filled, AND
			// 3. Loading Case tab has been filled, AND
			// 4. Loading Esc tab has been filled.
			
			bool blnHoldUsersInput;
			bool isTrayDesignOK;
			// Holds the result of isOneValidPackResult and gates the packing print and preview
			// menus.
			bool isPackReady;
			
			// The caller's isUsersInput is saved and cleared so that the Items.Clear and
			// SelectedIndex changes below run with the flag false. The saved value is put back at
			// the end.
			blnHoldUsersInput = isUsersInput;
			isUsersInput = false;
			
			// SET TRAY DESIGN MENU LOGIC ****************************************	
			
			isTrayDesignOK = TrayStd.isGeometryOK & TrayStd.isUnitsOK & TrayStd.isTrayParamOK & TrayStd.isEscAreaOK;
			
			// This runs only while the tray design form is active. The large-font and normal
			// variants get identical treatment, chosen by mGlobalInfo.isLargeFonts.
			if (isTrayDesignActivated)
			{
                if (mGlobalInfo.isLargeFonts)
                {
                    // The list is rebuilt from scratch each time: VALVE at 0 and SIEVE at 1, with
                    // the three further types at 2 to 4 only while the design inputs are complete.
                    // When the inputs are incomplete, the activated tray results forms are hidden
                    // as well.
                    mfrmTrayDesignXL.cboTrayType.Items.Clear();
                    mfrmTrayDesignXL.cboTrayType.Items.Add("VALVE");
                    mfrmTrayDesignXL.cboTrayType.Items.Add("SIEVE");
                    if (isTrayDesignOK)
                    {
                        mfrmTrayDesignXL.cboTrayType.Items.Add("TRITON®");
                        mfrmTrayDesignXL.cboTrayType.Items.Add("SUPERFRAC®");
                        mfrmTrayDesignXL.cboTrayType.Items.Add("ULTRA-FRAC®");
                    }
                    else
                        RemoveTrayResults();
                    // The tray type is selected once the HP types are in the list: the HP tray
                    // chosen while they are offered, else the standard tray's VALVE or SIEVE.
                    mfrmTrayDesignXL.cboTrayType.SelectedIndex = isTrayDesignOK && isHPTChosen ? mintTrayTypeIndex : TrayStd.intDesTrayIndex;

                    // With only two items in the list, TrayStd.intDesTrayIndex must be 0 or 1, or
                    // setting SelectedIndex throws ArgumentOutOfRangeException. The results
                    // button, the results window menu and both save menus all follow
                    // isTrayDesignOK.
                    mfrmTrayDesignXL.cmdResults.Enabled = isTrayDesignOK;
                    mfrmTrayDesignXL.mnuWindowTrayResults.Enabled = isTrayDesignOK;
                    mfrmTrayDesignXL.mnuSave.Enabled = isTrayDesignOK;
                    mfrmTrayDesignXL.mnuSaveCaseAs.Enabled = isTrayDesignOK;
                }
                else
                {
                    mfrmTrayDesign.cboTrayType.Items.Clear();
                    mfrmTrayDesign.cboTrayType.Items.Add("VALVE");
                    mfrmTrayDesign.cboTrayType.Items.Add("SIEVE");
                    if (isTrayDesignOK)
                    {
                        mfrmTrayDesign.cboTrayType.Items.Add("TRITON®");
                        mfrmTrayDesign.cboTrayType.Items.Add("SUPERFRAC®");
                        mfrmTrayDesign.cboTrayType.Items.Add("ULTRA-FRAC®");
                    }
                    else
                        RemoveTrayResults();
                    mfrmTrayDesign.cboTrayType.SelectedIndex = isTrayDesignOK && isHPTChosen ? mintTrayTypeIndex : TrayStd.intDesTrayIndex;

                    mfrmTrayDesign.cmdResults.Enabled = isTrayDesignOK;
                    mfrmTrayDesign.mnuWindowTrayResults.Enabled = isTrayDesignOK;
                    mfrmTrayDesign.mnuSave.Enabled = isTrayDesignOK;
                    mfrmTrayDesign.mnuSaveCaseAs.Enabled = isTrayDesignOK;
                }
			}
            
			// SET PACKING MENU LOGIC *******************************************
			isPackReady = isOneValidPackResult();
			// Both the normal and the large-font packing forms are updated whenever packing is
			// activated, whichever of the two is in use.
			if (isPackingActivated)
			{
                mfrmPacking.cmdPrint.Enabled = isPackReady;
                mfrmPacking.mnuPrintPreview.Enabled = isPackReady;
                mfrmPacking.mnuPrint.Enabled = isPackReady;

                mfrmPackingXL.cmdPrint.Enabled = isPackReady;
                mfrmPackingXL.mnuPrintPreview.Enabled = isPackReady;
                mfrmPackingXL.mnuPrint.Enabled = isPackReady;
			}
            // The general print and preview menus stay enabled when either tray design or packing
            // output is available, while the per-module menus follow only their own flag. Both
            // loadings form variants are always updated.
            mfrmLoadings.mnuPrintPreview.Enabled = isTrayDesignOK | isPackReady;
            mfrmLoadings.mnuPrint.Enabled = isTrayDesignOK | isPackReady;
			mfrmLoadings.mnuPreviewTrayDesign.Enabled = isTrayDesignOK;
			mfrmLoadings.mnuPreviewTrayResults.Enabled = isTrayDesignOK;
			mfrmLoadings.mnuPrintTrayDesign.Enabled = isTrayDesignOK;
			mfrmLoadings.mnuPrintTrayResults.Enabled = isTrayDesignOK;
			mfrmLoadings.mnuPreviewPacking.Enabled = isPackReady;
			mfrmLoadings.mnuPrintPacking.Enabled = isPackReady;
			
            mfrmLoadingsXL.mnuPrintPreview.Enabled = isTrayDesignOK | isPackReady;
            mfrmLoadingsXL.mnuPrint.Enabled = isTrayDesignOK | isPackReady;
			mfrmLoadingsXL.mnuPreviewTrayDesign.Enabled = isTrayDesignOK;
			mfrmLoadingsXL.mnuPreviewTrayResults.Enabled = isTrayDesignOK;
			mfrmLoadingsXL.mnuPrintTrayDesign.Enabled = isTrayDesignOK;
			mfrmLoadingsXL.mnuPrintTrayResults.Enabled = isTrayDesignOK;
			mfrmLoadingsXL.mnuPreviewPacking.Enabled = isPackReady;
			mfrmLoadingsXL.mnuPrintPacking.Enabled = isPackReady;
			
			// Puts back the value saved at the start, so a caller that had isUsersInput true sees
			// it true again.
			isUsersInput = blnHoldUsersInput;
		}
		
		/// <summary>
		/// Hides, without closing, both variants of each results form that is activated.
		/// ResetMenuOptions calls this when the tray design inputs are incomplete.
		/// </summary>
		private void RemoveTrayResults()
		{
			// Hides the tray results forms if no longer required
			if (isTrayResultsActivated)
			{
				mfrmTrayResults.Hide();
				mfrmTrayResultsXL.Hide();
			}
			if (isTrayHPTResultsActivated)
			{
				mfrmTrayHPTResults.Hide();
				mfrmTrayHPTResultsXL.Hide();
			}
		}
		
		/// <summary>
		/// For each of the five loads, one that mLoading reports valid under "PACK" is shown on the
		/// tray design form and marked present in both TrayStd and TrayHP. An invalid load is
		/// hidden and marked absent. Packing and mesh results are then updated whether or not the
		/// tray design form is active.
		/// </summary>
		private void RefreshLoadsOnAllForms(short intLIndex)
		{
			
			// This procedure updates the tray geometry and pressure drop results
			if (isTrayDesignActivated)
			{
				
				bool isThere;
				short Index;
				
				for (Index = 0; Index <= 4; Index++)
				{
					
					isThere = mLoading.isValidLoad(Index, "PACK");
					lblLoad(Index).Visible = isThere;
					lblTrayNum(Index).Visible = isThere;
                    // The tray text boxes at indices 5 to 9 hold the spacing of loads 0 to 4, so
                    // load 2 uses txtTray(7). The spacing is written in display units with two
                    // decimals, even when the box is hidden.
                    txtTray((short)(Index + 5)).Visible = isThere;
                    txtTray((short)(Index + 5)).Text = Microsoft.VisualBasic.Strings.Format(TraySpacing(Index), "0.00");
					
					// Here isLoadPresent follows validity alone. FillTrayLoad differs: it also
					// needs positive vapour and liquid rates.
					TrayStd.get_LoadByNumber(Index).isLoadPresent = isThere;
					TrayHP.get_LoadByNumber(Index).isLoadPresent = isThere;
					RefreshTrayResultsFields(Index, isThere);
					
				}
				
			}
            
			UpdatePackingDesignAndResults();
			UpdateMeshDesignAndResults();
		}
		
        /// <summary>
        /// Shows or hides one load's panel on each activated results form. The HP form also toggles
        /// its capacity box and its two pressure drop boxes.
        /// </summary>
        private void RefreshTrayResultsFields(short intLoadIndex, bool isThere)
        {

            if (isTrayResultsActivated)
                pnlLoadTray(intLoadIndex).Visible = isThere;

            if (isTrayHPTResultsActivated)
            {
                pnlLoadTrayHPT(intLoadIndex).Visible = isThere;
                txtCapacityTrayHPT(intLoadIndex).Visible = isThere;
                txtPressureDropTrayHPT(intLoadIndex).Visible = isThere;
                txtPressureDropAbsTrayHPT(intLoadIndex).Visible = isThere;
            }
        }
        
        /// <summary>
        /// Converts the spacing from metres to display units by dividing by the height factor. With
        /// a factor of 0.5, for example, 0.6 m shows as 1.20.
        /// </summary>
        private double TraySpacing(short intIndex)
        {
            return TraySpacingM(intIndex) / mUConv.HeightConversionFactor;
        }

        /// <summary>
        /// A load without its own spacing flag takes load 0's spacing, so load 0 acts as the
        /// default for all five. Example: if only load 0 has 0.6 m set, load 3 also gets 0.6 m.
        /// </summary>
        private double TraySpacingM(short intIndex)
        {
            if (mLoading.get_isTraySpacingF(intIndex))
                return mLoading.get_TraySpacingM(intIndex);
            else
            {
                return mLoading.get_TraySpacingM(0);
            }
        }

        /// <summary>
        /// Copies every load into both tray designs. Each design's isCalculationNeed is cleared and
        /// every load's isLoadPresent is reset to false first, so a load that has become invalid no
        /// longer counts. Only valid loads are then filled, and FillTrayLoad decides whether each
        /// one is present.
        /// </summary>
        private void PutAllLoadsToTray()
        {
            short Index;
            KGTrayCalcDesign.TrDZone DesignLoad;
            
            TrayStd.isCalculationNeed = false;
            for (Index = 0; Index <= 4; Index++)
            {
                TrayStd.get_LoadByNumber(Index).isLoadPresent = false;
                if (mLoading.isValidLoad(Index, "PACK"))
                {
                    DesignLoad = TrayStd.get_LoadByNumber(Index);
                    FillTrayLoad(Index, ref DesignLoad);
                }
            }
            
            
            TrayHP.isCalculationNeed = false;
            for (Index = 0; Index <= 4; Index++)
            {
                TrayHP.get_LoadByNumber(Index).isLoadPresent = false;
                if (mLoading.isValidLoad(Index, "PACK"))
                {
                    DesignLoad = TrayHP.get_LoadByNumber(Index);
                    FillTrayLoad(Index, ref DesignLoad);
                }
            }
            
        }

        /// <summary>
        /// Rates and densities are read with the "PACK" selector, while viscosities and surface
        /// tension use "TRAY". The system factor always comes from index 0, whatever the load.
        /// Spacing goes through TraySpacingM, so a missing value falls back to load 0's.
        /// </summary>
        private void FillTrayLoad(short intLoadIndex, ref KGTrayCalcDesign.TrDZone DesignLoad)
        {
            DesignLoad.VapRateKgHr = mLoading.get_VapMassRateKgHr(intLoadIndex, "PACK");
            DesignLoad.VapDensKgM3 = mLoading.get_VapDensKgM3(intLoadIndex, "PACK");
            DesignLoad.VapVisc = mLoading.get_VapVisc(intLoadIndex, "TRAY");
            DesignLoad.LiqRateKgHr = mLoading.get_LiqMassRateKgHr(intLoadIndex, "PACK");
            DesignLoad.LiqDensKgM3 = mLoading.get_LiqDensKgM3(intLoadIndex, "PACK");
            DesignLoad.LiqVisc = mLoading.get_LiqVisc(intLoadIndex, "TRAY");
            DesignLoad.SurfTen = mLoading.get_SurfTension(intLoadIndex, "TRAY");
            DesignLoad.SystemFactor = mLoading.get_SystemFactor(0);
            DesignLoad.SpacingM = TraySpacingM(intLoadIndex);
            DesignLoad.PctMinVapRate = mLoading.get_pctMinLoadVap(intLoadIndex);
            DesignLoad.PctMaxVapRate = mLoading.get_pctMaxLoadVap(intLoadIndex);
            DesignLoad.PctMinLiqRate = mLoading.get_pctMinLoadLiq(intLoadIndex);
            DesignLoad.PctMaxLiqRate = mLoading.get_pctMaxLoadLiq(intLoadIndex);

            // This is the only place isLoadPresent is set to true. A load with a zero vapour or
            // liquid rate keeps its earlier value, which PutAllLoadsToTray has just set to false.
            // Both comparisons are always evaluated because & does not short-circuit.
            if (DesignLoad.VapRateKgHr > 0 & DesignLoad.LiqRateKgHr > 0)
                DesignLoad.isLoadPresent = true;
        }
		
		private void PrintReport(short intModuleID, bool isPreview)
		{
		}
		
		/// <summary>
		/// The current case is saved before the report routine runs. The module ID and preview flag
		/// are passed on unchanged.
		/// </summary>
		private void ActivateReportModules(short intModuleID, bool isPreview)
		{
			SaveTheCurrentCase();
			
			PrintMILATRAReport2(intModuleID, isPreview);
		}
		
		/// <summary>
		/// Resets every report string to empty and the three total pressure drop flags to false
		/// before a new report is built. Array.Clear sets each element of the string arrays to null
		/// rather than to an empty string and keeps each array's length. Each array must already
		/// exist, because its Length is read.
		/// </summary>
		private void ClearAllValuesTelerikReportVariables()
		{
			
			strProjectName = string.Empty;
			strTwrName = string.Empty;
			strCaseName = string.Empty;
			strUserID = string.Empty;
			strRevision = string.Empty;
			mstrTextFilesPath = string.Empty;
			strPctLoadTitle = string.Empty;
			strReportFile = string.Empty;
			strSurfaceTensionUnit = string.Empty;
			strCFactorName = string.Empty;
			strJetFloodName = string.Empty;
			strJetFloodType = string.Empty;
			strRatingData = string.Empty;
			strOverDPUnit = string.Empty;
			strTotalDP = string.Empty;
			strCalculated = string.Empty;
			strTotalDPMin = string.Empty;
			strTotalDPMax = string.Empty;
			strCommentName = string.Empty;
            strWarningFlagName = string.Empty;
            strWarningName = string.Empty;
			strVersion = string.Empty;
			strRegistration = string.Empty;
			strPageNum = string.Empty;
			strFileName = string.Empty;
			strSpacingUnit = string.Empty;
			strDcmBackupName = string.Empty;
			strDcmBackupUnit = string.Empty;
			strDcmVelocUnit = string.Empty;
			strDryDPUnit = string.Empty;
			strTotalDPUnit = string.Empty;
			strDPHgUnit = string.Empty;
			strCFactorUnit = string.Empty;
			strWeirLoadUnit = string.Empty;
			strCrestUnit = string.Empty;
			strTwrDiaUnit = string.Empty;
			strTwrDiaValue = string.Empty;
			strPassesName = string.Empty;
			strPassesCountValue = string.Empty;
			strTwrAreaUnit = string.Empty;
			strTwrAreaValue = string.Empty;
			strFlowPathName = string.Empty;
			strLengthUnit = string.Empty;
			strFlowPathValue = string.Empty;
			strValveTypeName = string.Empty;
			strValveTypeUnit = string.Empty;
			strValveType = string.Empty;
			strWeirLengthName = string.Empty;
			strWeirLengthValue = string.Empty;
			strValveCountName = string.Empty;
			strValveCountUnit = string.Empty;
			strValveCountValue = string.Empty;
			strActiveAreaName = string.Empty;
			strActiveAreaUnit = string.Empty;
			strActiveAreaValue = string.Empty;
			strSweptBackName = string.Empty;
			strSweptBackUnit = string.Empty;
			strSweptBackValue = string.Empty;
			strWeirHtUnit = string.Empty;
			strClearanceUnit = string.Empty;
			strSumpWidthName = string.Empty;
			strSumpWidthUnit = string.Empty;
			strLiquidDensityUnit = string.Empty;
			strSumpDepthName = string.Empty;
			strSumpDepthUnit = string.Empty;
			strInletWeirName = string.Empty;
			strInletWeirUnit = string.Empty;
			strRadiusName = string.Empty;
			strRadiusUnit = string.Empty;
			strVaporVolumeUnit = string.Empty;
			strSingleWarning = string.Empty;
			strSieveWarning1 = string.Empty;
			strSieveWarning2 = string.Empty;
			strDPUnit = string.Empty;
			strAreaUnit = string.Empty;
			strNewDate = string.Empty;
			strMassRateUnit = string.Empty;
			strVaporDensityUnit = string.Empty;
			strLiquidVolumeUnit = string.Empty;
			strPctBackupUnit = string.Empty;
			strHeadLossUnit = string.Empty;
			strDCLoadingUnit = string.Empty;
			strBlowName = string.Empty;
			strBlowUnit = string.Empty;
			strTurndownName = string.Empty;
			strUnitRefName = string.Empty;
			strUnitRefUnit = string.Empty;
			strEq13FldName = string.Empty;
			strEq13FldUnit = string.Empty;
			strStyleName = string.Empty;
			strMeshThkUnit = string.Empty;
			strEntrainmentUnit = string.Empty;
			strLiqLoadName = string.Empty;
			strFsFactorName = string.Empty;
			strFsFactorUnit = string.Empty;
			strPercentUnit = string.Empty;
			strTotalDPName = string.Empty;
			strLiqLoadUnit = string.Empty;
			strHPTType = string.Empty;
			strHPTMinText = string.Empty;
			strPackHtName = string.Empty;
			strPackHtUnit = string.Empty;
			strOverallDPName = string.Empty;
			strTotalDPNote = string.Empty;
			
			isTotalDPDesOK = false;
			isTotalDPMinOK = false;
			isTotalDPMaxOK = false;
			
			System.Array.Clear(strComments, 0, strComments.Length);
			System.Array.Clear(strZoneName, 0, strZoneName.Length);
			System.Array.Clear(strDescription, 0, strDescription.Length);
			System.Array.Clear(strTrayNum, 0, strTrayNum.Length);
			System.Array.Clear(strLiqScale, 0, strLiqScale.Length);
			System.Array.Clear(strDcmFld, 0, strDcmFld.Length);
			System.Array.Clear(strDcmBackup, 0, strDcmBackup.Length);
			System.Array.Clear(strVapRate, 0, strVapRate.Length);
			System.Array.Clear(strVapDens, 0, strVapDens.Length);
			System.Array.Clear(strVapVolRate, 0, strVapVolRate.Length);
			System.Array.Clear(strLiqRate, 0, strLiqRate.Length);
			System.Array.Clear(strLiqDens, 0, strLiqDens.Length);
			System.Array.Clear(strLiqVolRate, 0, strLiqVolRate.Length);
			System.Array.Clear(strSurfTen, 0, strSurfTen.Length);
			System.Array.Clear(strVapVisc, 0, strVapVisc.Length);
			System.Array.Clear(strLiqVisc, 0, strLiqVisc.Length);
			System.Array.Clear(strSTAp, 0, strSTAp.Length);
			System.Array.Clear(strLVAp, 0, strLVAp.Length);
			System.Array.Clear(strVVAp, 0, strVVAp.Length);
			System.Array.Clear(strSysFac, 0, strSysFac.Length);
			System.Array.Clear(strArrTotalDP, 0, strArrTotalDP.Length);
			System.Array.Clear(strFooter, 0, strFooter.Length);
			System.Array.Clear(strWarningFlag, 0, strWarningFlag.Length);
			System.Array.Clear(strPackHt, 0, strPackHt.Length);
			System.Array.Clear(strCFactor, 0, strCFactor.Length);
			System.Array.Clear(strPrefixType, 0, strPrefixType.Length);
			System.Array.Clear(strPackType, 0, strPackType.Length);
			System.Array.Clear(strPackSize, 0, strPackSize.Length);
			System.Array.Clear(strWarning, 0, strWarning.Length);
			System.Array.Clear(strPackGroup, 0, strPackGroup.Length);
			System.Array.Clear(strMaterial, 0, strMaterial.Length);
			System.Array.Clear(strTwrDia, 0, strTwrDia.Length);
			System.Array.Clear(strTwrArea, 0, strTwrArea.Length);
			System.Array.Clear(strFsFactor, 0, strFsFactor.Length);
			System.Array.Clear(strLiqLoad, 0, strLiqLoad.Length);
			System.Array.Clear(strJetFld, 0, strJetFld.Length);
			System.Array.Clear(strSpacing, 0, strSpacing.Length);
			System.Array.Clear(strDcmVeloc, 0, strDcmVeloc.Length);
			System.Array.Clear(strDryDP, 0, strDryDP.Length);
			System.Array.Clear(strDPHg, 0, strDPHg.Length);
			System.Array.Clear(strWeirLoad, 0, strWeirLoad.Length);
			System.Array.Clear(strCrest, 0, strCrest.Length);
			System.Array.Clear(strDcmName, 0, strDcmName.Length);
			System.Array.Clear(strL, 0, strL.Length);
			System.Array.Clear(strTop, 0, strTop.Length);
			System.Array.Clear(strBottom, 0, strBottom.Length);
			System.Array.Clear(strDcmWidth, 0, strDcmWidth.Length);
			System.Array.Clear(strDcmArea, 0, strDcmArea.Length);
			System.Array.Clear(strWeirHt, 0, strWeirHt.Length);
			System.Array.Clear(strClearance, 0, strClearance.Length);
			System.Array.Clear(strSumpWidth, 0, strSumpWidth.Length);
			System.Array.Clear(strSumpDepth, 0, strSumpDepth.Length);
			System.Array.Clear(strInletWeir, 0, strInletWeir.Length);
			System.Array.Clear(strRadius, 0, strRadius.Length);
			System.Array.Clear(strPnlName, 0, strPnlName.Length);
			System.Array.Clear(strAAPnl, 0, strAAPnl.Length);
			System.Array.Clear(strFPLPnl, 0, strFPLPnl.Length);
			System.Array.Clear(strPctBackup, 0, strPctBackup.Length);
			System.Array.Clear(strHeadLoss, 0, strHeadLoss.Length);
			System.Array.Clear(strResTime, 0, strResTime.Length);
			System.Array.Clear(strDCLoading, 0, strDCLoading.Length);
			System.Array.Clear(strBlow, 0, strBlow.Length);
			System.Array.Clear(strSysLimit, 0, strSysLimit.Length);
			System.Array.Clear(strTurnDown, 0, strTurnDown.Length);
			System.Array.Clear(strUnitRef, 0, strUnitRef.Length);
			System.Array.Clear(strEq13Fld, 0, strEq13Fld.Length);
			System.Array.Clear(strStyle, 0, strStyle.Length);
			System.Array.Clear(strMeshThk, 0, strMeshThk.Length);
			System.Array.Clear(strEntrainment, 0, strEntrainment.Length);
			System.Array.Clear(strKMax, 0, strKMax.Length);
			System.Array.Clear(strVeloc, 0, strVeloc.Length);
			System.Array.Clear(strDropSize, 0, strDropSize.Length);
		}
	}
	
	 
}
