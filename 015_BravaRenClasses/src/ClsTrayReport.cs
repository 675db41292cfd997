/*
 * Fills one of two Telerik report layouts with text taken from a LoadingsMain object and shows the
 * result in a WinForms ReportViewer. Each load method creates a new report instance and finds
 * every text box by item name with a recursive search of the report's item tree. It copies a
 * LoadingsMain string field, or one element of a string array field, into that box's Value. It
 * then wraps the filled instance in an InstanceReportSource, gives that to the viewer and
 * refreshes it. Nothing is computed or formatted here, so every number, unit label and heading
 * must already be a finished string in LoadingsMain before either method runs.
 */
using BravaRen.Reports;
using DalroTia;
using Telerik.Reporting;
using Telerik.ReportViewer.WinForms;

namespace BravaRen.Classes
{
    /// <summary>
    /// Holds no fields, so the two load methods share no state and can be called in any order and
    /// any number of times. Each call builds its own report object and replaces whatever the given
    /// viewer was showing. The only shared inputs are the viewer and the LoadingsMain passed in by
    /// the caller. LoadTrayReport fills the TrayReport layout and LoadTrayReportHPT fills the
    /// TrayReportHPT layout.
    /// </summary>
    public class ClsTrayReport
    {
        /// <summary>
        /// Fills every text box of a TrayReport from LoadingsMain and shows it in the viewer. Each
        /// lookup takes element [0] of the Find result and casts it to TextBox, so every named item
        /// must exist in the layout and be a TextBox. A missing name throws at the indexer and a
        /// wrong item type throws at the cast, before the viewer is touched, so the viewer keeps
        /// its old report. Array indexes start at 1 and element 0 is never read. The per-zone
        /// arrays therefore need at least six elements, strDcmArea and strFooter at least seven,
        /// and strComments at least nine. Box names are offset from array indexes, for example
        /// lblTray0 takes strTrayNum[1] and lblTray4 takes strTrayNum[5].
        /// </summary>
        public void LoadTrayReport(ReportViewer reportViewer, LoadingsMain loadingsMain)
        {
            // Initialize report
            TrayReport report = new TrayReport();
            ((TextBox)report.Items.Find("lblVersion", true)[0]).Value = loadingsMain.strVersion;

            ((TextBox)report.Items.Find("lblRegistration", true)[0]).Value = loadingsMain.strRegistration;
            ((TextBox)report.Items.Find("lblRatings", true)[0]).Value = loadingsMain.strRatingData;
            ((TextBox)report.Items.Find("txtProjectName", true)[0]).Value = loadingsMain.strProjectName;
            ((TextBox)report.Items.Find("txtDate", true)[0]).Value = loadingsMain.strNewDate;
            ((TextBox)report.Items.Find("txtReportPageNumber", true)[0]).Value = loadingsMain.strPageNum;
            ((TextBox)report.Items.Find("lblTower", true)[0]).Value = loadingsMain.strTwrName;
            ((TextBox)report.Items.Find("txtILE", true)[0]).Value = loadingsMain.strFileName;
            ((TextBox)report.Items.Find("lblCase", true)[0]).Value = loadingsMain.strCaseName;
            ((TextBox)report.Items.Find("lblUser", true)[0]).Value = loadingsMain.strUserID;
            ((TextBox)report.Items.Find("lblVersion1", true)[0]).Value = loadingsMain.strRevision;
            ((TextBox)report.Items.Find("lblZone1", true)[0]).Value = loadingsMain.strZoneName[1];
            ((TextBox)report.Items.Find("lblZone2", true)[0]).Value = loadingsMain.strZoneName[2];
            ((TextBox)report.Items.Find("lblZone3", true)[0]).Value = loadingsMain.strZoneName[3];
            ((TextBox)report.Items.Find("lblZone4", true)[0]).Value = loadingsMain.strZoneName[4];
            ((TextBox)report.Items.Find("lblZone5", true)[0]).Value = loadingsMain.strZoneName[5];
            ((TextBox)report.Items.Find("lblDescription1", true)[0]).Value = loadingsMain.strDescription[1];
            ((TextBox)report.Items.Find("lblDescription2", true)[0]).Value = loadingsMain.strDescription[2];
            ((TextBox)report.Items.Find("lblDescription3", true)[0]).Value = loadingsMain.strDescription[3];
            ((TextBox)report.Items.Find("lblDescription4", true)[0]).Value = loadingsMain.strDescription[4];
            ((TextBox)report.Items.Find("lblDescription5", true)[0]).Value = loadingsMain.strDescription[5];
            ((TextBox)report.Items.Find("lblTray0", true)[0]).Value = loadingsMain.strTrayNum[1];
            ((TextBox)report.Items.Find("lblTray1", true)[0]).Value = loadingsMain.strTrayNum[2];
            ((TextBox)report.Items.Find("lblTray2", true)[0]).Value = loadingsMain.strTrayNum[3];
            ((TextBox)report.Items.Find("lblTray3", true)[0]).Value = loadingsMain.strTrayNum[4];
            ((TextBox)report.Items.Find("lblTray4", true)[0]).Value = loadingsMain.strTrayNum[5];
            ((TextBox)report.Items.Find("lblPctLoadingTitle", true)[0]).Value = loadingsMain.strPctLoadTitle;
            ((TextBox)report.Items.Find("lblPctLoading1", true)[0]).Value = loadingsMain.strLiqScale[1];
            ((TextBox)report.Items.Find("lblPctLoading2", true)[0]).Value = loadingsMain.strLiqScale[2];
            ((TextBox)report.Items.Find("lblPctLoading3", true)[0]).Value = loadingsMain.strLiqScale[3];
            ((TextBox)report.Items.Find("lblPctLoading4", true)[0]).Value = loadingsMain.strLiqScale[4];
            ((TextBox)report.Items.Find("lblPctLoading5", true)[0]).Value = loadingsMain.strLiqScale[5];
            ((TextBox)report.Items.Find("lblFlowUnitVapor", true)[0]).Value = loadingsMain.strMassRateUnit;
            ((TextBox)report.Items.Find("txtVaporRate1", true)[0]).Value = loadingsMain.strVapRate[1];
            ((TextBox)report.Items.Find("txtVaporRate2", true)[0]).Value = loadingsMain.strVapRate[2];
            ((TextBox)report.Items.Find("txtVaporRate3", true)[0]).Value = loadingsMain.strVapRate[3];
            ((TextBox)report.Items.Find("txtVaporRate4", true)[0]).Value = loadingsMain.strVapRate[4];
            ((TextBox)report.Items.Find("txtVaporRate5", true)[0]).Value = loadingsMain.strVapRate[5];
            ((TextBox)report.Items.Find("lblDensityUnitVapor", true)[0]).Value = loadingsMain.strVaporDensityUnit;
            ((TextBox)report.Items.Find("txtVaporDensity1", true)[0]).Value = loadingsMain.strVapDens[1];
            ((TextBox)report.Items.Find("txtVaporDensity2", true)[0]).Value = loadingsMain.strVapDens[2];
            ((TextBox)report.Items.Find("txtVaporDensity3", true)[0]).Value = loadingsMain.strVapDens[3];
            ((TextBox)report.Items.Find("txtVaporDensity4", true)[0]).Value = loadingsMain.strVapDens[4];
            ((TextBox)report.Items.Find("txtVaporDensity5", true)[0]).Value = loadingsMain.strVapDens[5];
            ((TextBox)report.Items.Find("lblFlowUnitVaporV", true)[0]).Value = loadingsMain.strVaporVolumeUnit;
            ((TextBox)report.Items.Find("txtVaporFlowRate1", true)[0]).Value = loadingsMain.strVapVolRate[1];
            ((TextBox)report.Items.Find("txtVaporFlowRate2", true)[0]).Value = loadingsMain.strVapVolRate[2];
            ((TextBox)report.Items.Find("txtVaporFlowRate3", true)[0]).Value = loadingsMain.strVapVolRate[3];
            ((TextBox)report.Items.Find("txtVaporFlowRate4", true)[0]).Value = loadingsMain.strVapVolRate[4];
            ((TextBox)report.Items.Find("txtVaporFlowRate5", true)[0]).Value = loadingsMain.strVapVolRate[5];
            ((TextBox)report.Items.Find("txtVaporViscosity1", true)[0]).Value = loadingsMain.strVapVisc[1];
            ((TextBox)report.Items.Find("txtVaporViscosity2", true)[0]).Value = loadingsMain.strVapVisc[2];
            ((TextBox)report.Items.Find("txtVaporViscosity3", true)[0]).Value = loadingsMain.strVapVisc[3];
            ((TextBox)report.Items.Find("txtVaporViscosity4", true)[0]).Value = loadingsMain.strVapVisc[4];
            ((TextBox)report.Items.Find("txtVaporViscosity5", true)[0]).Value = loadingsMain.strVapVisc[5];
            ((TextBox)report.Items.Find("txtViscosityAP1", true)[0]).Value = loadingsMain.strVVAp[1];
            ((TextBox)report.Items.Find("txtViscosityAP2", true)[0]).Value = loadingsMain.strVVAp[2];
            ((TextBox)report.Items.Find("txtViscosityAP3", true)[0]).Value = loadingsMain.strVVAp[3];
            ((TextBox)report.Items.Find("txtViscosityAP4", true)[0]).Value = loadingsMain.strVVAp[4];
            ((TextBox)report.Items.Find("txtViscosityAP5", true)[0]).Value = loadingsMain.strVVAp[5];
            ((TextBox)report.Items.Find("lblFlowUnitLiquidM", true)[0]).Value = loadingsMain.strMassRateUnit;
            ((TextBox)report.Items.Find("txtLiquidRate1", true)[0]).Value = loadingsMain.strLiqRate[1];
            ((TextBox)report.Items.Find("txtLiquidRate2", true)[0]).Value = loadingsMain.strLiqRate[2];
            ((TextBox)report.Items.Find("txtLiquidRate3", true)[0]).Value = loadingsMain.strLiqRate[3];
            ((TextBox)report.Items.Find("txtLiquidRate4", true)[0]).Value = loadingsMain.strLiqRate[4];
            ((TextBox)report.Items.Find("txtLiquidRate5", true)[0]).Value = loadingsMain.strLiqRate[5];
            ((TextBox)report.Items.Find("lblDensityUnitLiquid", true)[0]).Value = loadingsMain.strLiquidDensityUnit;
            ((TextBox)report.Items.Find("txtLiquidDensity1", true)[0]).Value = loadingsMain.strLiqDens[1];
            ((TextBox)report.Items.Find("txtLiquidDensity2", true)[0]).Value = loadingsMain.strLiqDens[2];
            ((TextBox)report.Items.Find("txtLiquidDensity3", true)[0]).Value = loadingsMain.strLiqDens[3];
            ((TextBox)report.Items.Find("txtLiquidDensity4", true)[0]).Value = loadingsMain.strLiqDens[4];
            ((TextBox)report.Items.Find("txtLiquidDensity5", true)[0]).Value = loadingsMain.strLiqDens[5];
            ((TextBox)report.Items.Find("lblFlowUnitLiquidV", true)[0]).Value = loadingsMain.strLiquidVolumeUnit;
            ((TextBox)report.Items.Find("txtLiquidFlowRate1", true)[0]).Value = loadingsMain.strLiqVolRate[1];
            ((TextBox)report.Items.Find("txtLiquidFlowRate2", true)[0]).Value = loadingsMain.strLiqVolRate[2];
            ((TextBox)report.Items.Find("txtLiquidFlowRate3", true)[0]).Value = loadingsMain.strLiqVolRate[3];
            ((TextBox)report.Items.Find("txtLiquidFlowRate4", true)[0]).Value = loadingsMain.strLiqVolRate[4];
            ((TextBox)report.Items.Find("txtLiquidFlowRate5", true)[0]).Value = loadingsMain.strLiqVolRate[5];
            ((TextBox)report.Items.Find("lblSigmaUnit", true)[0]).Value = loadingsMain.strSurfaceTensionUnit;
            ((TextBox)report.Items.Find("txtLiquidSigma1", true)[0]).Value = loadingsMain.strSurfTen[1];
            ((TextBox)report.Items.Find("txtLiquidSigma2", true)[0]).Value = loadingsMain.strSurfTen[2];
            ((TextBox)report.Items.Find("txtLiquidSigma3", true)[0]).Value = loadingsMain.strSurfTen[3];
            ((TextBox)report.Items.Find("txtLiquidSigma4", true)[0]).Value = loadingsMain.strSurfTen[4];
            ((TextBox)report.Items.Find("txtLiquidSigma5", true)[0]).Value = loadingsMain.strSurfTen[5];
            ((TextBox)report.Items.Find("txtSigmaAP1", true)[0]).Value = loadingsMain.strSTAp[1];
            ((TextBox)report.Items.Find("txtSigmaAP2", true)[0]).Value = loadingsMain.strSTAp[2];
            ((TextBox)report.Items.Find("txtSigmaAP3", true)[0]).Value = loadingsMain.strSTAp[3];
            ((TextBox)report.Items.Find("txtSigmaAP4", true)[0]).Value = loadingsMain.strSTAp[4];
            ((TextBox)report.Items.Find("txtSigmaAP5", true)[0]).Value = loadingsMain.strSTAp[5];
            ((TextBox)report.Items.Find("txtLiquidViscosity1", true)[0]).Value = loadingsMain.strLiqVisc[1];
            ((TextBox)report.Items.Find("txtLiquidViscosity2", true)[0]).Value = loadingsMain.strLiqVisc[2];
            ((TextBox)report.Items.Find("txtLiquidViscosity3", true)[0]).Value = loadingsMain.strLiqVisc[3];
            ((TextBox)report.Items.Find("txtLiquidViscosity4", true)[0]).Value = loadingsMain.strLiqVisc[4];
            ((TextBox)report.Items.Find("txtLiquidViscosity5", true)[0]).Value = loadingsMain.strLiqVisc[5];
            ((TextBox)report.Items.Find("txtViscosityAP6", true)[0]).Value = loadingsMain.strLVAp[1];
            ((TextBox)report.Items.Find("txtViscosityAP7", true)[0]).Value = loadingsMain.strLVAp[2];
            ((TextBox)report.Items.Find("txtViscosityAP8", true)[0]).Value = loadingsMain.strLVAp[3];
            ((TextBox)report.Items.Find("txtViscosityAP9", true)[0]).Value = loadingsMain.strLVAp[4];
            ((TextBox)report.Items.Find("txtViscosityAP10", true)[0]).Value = loadingsMain.strLVAp[5];
            ((TextBox)report.Items.Find("lblSpacingAssumed", true)[0]).Value = loadingsMain.strCalculated;
            ((TextBox)report.Items.Find("lblSpacingUnit", true)[0]).Value = loadingsMain.strSpacingUnit;
            ((TextBox)report.Items.Find("txtSpacing1", true)[0]).Value = loadingsMain.strSpacing[1];
            ((TextBox)report.Items.Find("txtSpacing2", true)[0]).Value = loadingsMain.strSpacing[2];
            ((TextBox)report.Items.Find("txtSpacing3", true)[0]).Value = loadingsMain.strSpacing[3];
            ((TextBox)report.Items.Find("txtSpacing4", true)[0]).Value = loadingsMain.strSpacing[4];
            ((TextBox)report.Items.Find("txtSpacing5", true)[0]).Value = loadingsMain.strSpacing[5];
            ((TextBox)report.Items.Find("txtSystemFactor1", true)[0]).Value = loadingsMain.strSysFac[1];
            ((TextBox)report.Items.Find("txtSystemFactor2", true)[0]).Value = loadingsMain.strSysFac[2];
            ((TextBox)report.Items.Find("txtSystemFactor3", true)[0]).Value = loadingsMain.strSysFac[3];
            ((TextBox)report.Items.Find("txtSystemFactor4", true)[0]).Value = loadingsMain.strSysFac[4];
            ((TextBox)report.Items.Find("txtSystemFactor5", true)[0]).Value = loadingsMain.strSysFac[5];
            ((TextBox)report.Items.Find("lblSystemType", true)[0]).Value = loadingsMain.strJetFloodName;
            ((TextBox)report.Items.Find("txtSystemFlood1", true)[0]).Value = loadingsMain.strJetFld[1];
            ((TextBox)report.Items.Find("txtSystemFlood2", true)[0]).Value = loadingsMain.strJetFld[2];
            ((TextBox)report.Items.Find("txtSystemFlood3", true)[0]).Value = loadingsMain.strJetFld[3];
            ((TextBox)report.Items.Find("txtSystemFlood4", true)[0]).Value = loadingsMain.strJetFld[4];
            ((TextBox)report.Items.Find("txtSystemFlood5", true)[0]).Value = loadingsMain.strJetFld[5];
            ((TextBox)report.Items.Find("txtDCMFlood1", true)[0]).Value = loadingsMain.strDcmFld[1];
            ((TextBox)report.Items.Find("txtDCMFlood2", true)[0]).Value = loadingsMain.strDcmFld[2];
            ((TextBox)report.Items.Find("txtDCMFlood3", true)[0]).Value = loadingsMain.strDcmFld[3];
            ((TextBox)report.Items.Find("txtDCMFlood4", true)[0]).Value = loadingsMain.strDcmFld[4];
            ((TextBox)report.Items.Find("txtDCMFlood5", true)[0]).Value = loadingsMain.strDcmFld[5];
            ((TextBox)report.Items.Find("lblDCMBackup", true)[0]).Value = loadingsMain.strDcmBackupName;
            ((TextBox)report.Items.Find("lbComma", true)[0]).Value = loadingsMain.strDcmBackupUnit;
            ((TextBox)report.Items.Find("txtBackup1", true)[0]).Value = loadingsMain.strDcmBackup[1];
            ((TextBox)report.Items.Find("txtBackup2", true)[0]).Value = loadingsMain.strDcmBackup[2];
            ((TextBox)report.Items.Find("txtBackup3", true)[0]).Value = loadingsMain.strDcmBackup[3];
            ((TextBox)report.Items.Find("txtBackup4", true)[0]).Value = loadingsMain.strDcmBackup[4];
            ((TextBox)report.Items.Find("txtBackup5", true)[0]).Value = loadingsMain.strDcmBackup[5];
            ((TextBox)report.Items.Find("lblDCMFlUnitVel", true)[0]).Value = loadingsMain.strDcmVelocUnit;
            ((TextBox)report.Items.Find("txtDCMFlUnitVel1", true)[0]).Value = loadingsMain.strDcmVeloc[1];
            ((TextBox)report.Items.Find("txtDCMFlUnitVel2", true)[0]).Value = loadingsMain.strDcmVeloc[2];
            ((TextBox)report.Items.Find("txtDCMFlUnitVel3", true)[0]).Value = loadingsMain.strDcmVeloc[3];
            ((TextBox)report.Items.Find("txtDCMFlUnitVel4", true)[0]).Value = loadingsMain.strDcmVeloc[4];
            ((TextBox)report.Items.Find("txtDCMFlUnitVel5", true)[0]).Value = loadingsMain.strDcmVeloc[5];
            ((TextBox)report.Items.Find("lblDryPressureDropUnit", true)[0]).Value = loadingsMain.strDryDPUnit;
            ((TextBox)report.Items.Find("txtWetPressureDrop1", true)[0]).Value = loadingsMain.strDryDP[1];
            ((TextBox)report.Items.Find("txtWetPressureDrop2", true)[0]).Value = loadingsMain.strDryDP[2];
            ((TextBox)report.Items.Find("txtWetPressureDrop3", true)[0]).Value = loadingsMain.strDryDP[3];
            ((TextBox)report.Items.Find("txtWetPressureDrop4", true)[0]).Value = loadingsMain.strDryDP[4];
            ((TextBox)report.Items.Find("txtWetPressureDrop5", true)[0]).Value = loadingsMain.strDryDP[5];
            ((TextBox)report.Items.Find("lblTotalPressureDropUnit", true)[0]).Value = loadingsMain.strDPUnit;
            ((TextBox)report.Items.Find("txtArrTotalDP1", true)[0]).Value = loadingsMain.strArrTotalDP[1];
            ((TextBox)report.Items.Find("txtArrTotalDP2", true)[0]).Value = loadingsMain.strArrTotalDP[2];
            ((TextBox)report.Items.Find("txtArrTotalDP3", true)[0]).Value = loadingsMain.strArrTotalDP[3];
            ((TextBox)report.Items.Find("txtArrTotalDP4", true)[0]).Value = loadingsMain.strArrTotalDP[4];
            ((TextBox)report.Items.Find("txtArrTotalDP5", true)[0]).Value = loadingsMain.strArrTotalDP[5];
            ((TextBox)report.Items.Find("lblDPHgUnit", true)[0]).Value = loadingsMain.strDPHgUnit;
            ((TextBox)report.Items.Find("txtDPHg1", true)[0]).Value = loadingsMain.strDPHg[1];
            ((TextBox)report.Items.Find("txtDPHg2", true)[0]).Value = loadingsMain.strDPHg[2];
            ((TextBox)report.Items.Find("txtDPHg3", true)[0]).Value = loadingsMain.strDPHg[3];
            ((TextBox)report.Items.Find("txtDPHg4", true)[0]).Value = loadingsMain.strDPHg[4];
            ((TextBox)report.Items.Find("txtDPHg5", true)[0]).Value = loadingsMain.strDPHg[5];
            ((TextBox)report.Items.Find("lblCFactor", true)[0]).Value = loadingsMain.strCFactorName;
            ((TextBox)report.Items.Find("lblCUnit", true)[0]).Value = loadingsMain.strCFactorUnit;
            ((TextBox)report.Items.Find("txtCFactor1", true)[0]).Value = loadingsMain.strCFactor[1];
            ((TextBox)report.Items.Find("txtCFactor2", true)[0]).Value = loadingsMain.strCFactor[2];
            ((TextBox)report.Items.Find("txtCFactor3", true)[0]).Value = loadingsMain.strCFactor[3];
            ((TextBox)report.Items.Find("txtCFactor4", true)[0]).Value = loadingsMain.strCFactor[4];
            ((TextBox)report.Items.Find("txtCFactor5", true)[0]).Value = loadingsMain.strCFactor[5];
            ((TextBox)report.Items.Find("lblWeirLoadUnit", true)[0]).Value = loadingsMain.strWeirLoadUnit;
            ((TextBox)report.Items.Find("txtWeirLoad1", true)[0]).Value = loadingsMain.strWeirLoad[1];
            ((TextBox)report.Items.Find("txtWeirLoad2", true)[0]).Value = loadingsMain.strWeirLoad[2];
            ((TextBox)report.Items.Find("txtWeirLoad3", true)[0]).Value = loadingsMain.strWeirLoad[3];
            ((TextBox)report.Items.Find("txtWeirLoad4", true)[0]).Value = loadingsMain.strWeirLoad[4];
            ((TextBox)report.Items.Find("txtWeirLoad5", true)[0]).Value = loadingsMain.strWeirLoad[5];
            ((TextBox)report.Items.Find("txtCrestUnit", true)[0]).Value = loadingsMain.strCrestUnit;
            ((TextBox)report.Items.Find("txtCrest1", true)[0]).Value = loadingsMain.strCrest[1];
            ((TextBox)report.Items.Find("txtCrest2", true)[0]).Value = loadingsMain.strCrest[2];
            ((TextBox)report.Items.Find("txtCrest3", true)[0]).Value = loadingsMain.strCrest[3];
            ((TextBox)report.Items.Find("txtCrest4", true)[0]).Value = loadingsMain.strCrest[4];
            ((TextBox)report.Items.Find("txtCrest5", true)[0]).Value = loadingsMain.strCrest[5];
            ((TextBox)report.Items.Find("lblDiaUnit", true)[0]).Value = loadingsMain.strTwrDiaUnit;
            ((TextBox)report.Items.Find("txtDiameter", true)[0]).Value = loadingsMain.strTwrDiaValue;
            ((TextBox)report.Items.Find("lblTraySctnUnit", true)[0]).Value = loadingsMain.strAreaUnit;
            ((TextBox)report.Items.Find("txtCrossSectnArea", true)[0]).Value = loadingsMain.strTwrAreaValue;
            ((TextBox)report.Items.Find("lblNoOfPasses", true)[0]).Value = loadingsMain.strPassesName;
            ((TextBox)report.Items.Find("txtNoOfPasses", true)[0]).Value = loadingsMain.strPassesCountValue;
            ((TextBox)report.Items.Find("lblFlowPathUnit", true)[0]).Value = loadingsMain.strFlowPathName;
            ((TextBox)report.Items.Find("lblUnitFPL", true)[0]).Value = loadingsMain.strLengthUnit;
            ((TextBox)report.Items.Find("txtFlowPathLength", true)[0]).Value = loadingsMain.strFlowPathValue;
            ((TextBox)report.Items.Find("lblValveUnit", true)[0]).Value = loadingsMain.strValveTypeName;
            ((TextBox)report.Items.Find("txtValveUnit", true)[0]).Value = loadingsMain.strValveTypeUnit;
            ((TextBox)report.Items.Find("txtValve", true)[0]).Value = loadingsMain.strValveType;
            ((TextBox)report.Items.Find("lblWeirLengthUnit", true)[0]).Value = loadingsMain.strWeirLengthName;
            ((TextBox)report.Items.Find("txtUnit4", true)[0]).Value = loadingsMain.strLengthUnit;
            ((TextBox)report.Items.Find("txtWeirLength", true)[0]).Value = loadingsMain.strWeirLengthValue;
            ((TextBox)report.Items.Find("lblNoOfValveUnit", true)[0]).Value = loadingsMain.strValveCountName;
            ((TextBox)report.Items.Find("txtNoOfValveFree", true)[0]).Value = loadingsMain.strValveCountUnit;
            ((TextBox)report.Items.Find("txtNoOfValve", true)[0]).Value = loadingsMain.strValveCountValue;
            ((TextBox)report.Items.Find("lblActiveAreaUnit", true)[0]).Value = loadingsMain.strActiveAreaName;
            ((TextBox)report.Items.Find("txtActiveAreaUnit", true)[0]).Value = loadingsMain.strActiveAreaUnit;
            ((TextBox)report.Items.Find("txtActiveArea", true)[0]).Value = loadingsMain.strActiveAreaValue;
            ((TextBox)report.Items.Find("txtUnit26", true)[0]).Value = loadingsMain.strL[1];
            ((TextBox)report.Items.Find("txtUnit27", true)[0]).Value = loadingsMain.strL[1];
            ((TextBox)report.Items.Find("txtUnit28", true)[0]).Value = loadingsMain.strL[2];
            ((TextBox)report.Items.Find("txtUnit29", true)[0]).Value = loadingsMain.strL[3];
            ((TextBox)report.Items.Find("txtDim01", true)[0]).Value = loadingsMain.strDcmName[1];
            ((TextBox)report.Items.Find("txtDim02", true)[0]).Value = loadingsMain.strDcmName[2];
            ((TextBox)report.Items.Find("txtDim03", true)[0]).Value = loadingsMain.strDcmName[3];
            ((TextBox)report.Items.Find("txtUnit17", true)[0]).Value = loadingsMain.strL[1];
            ((TextBox)report.Items.Find("txtUnit18", true)[0]).Value = loadingsMain.strL[1];
            ((TextBox)report.Items.Find("txtUnit19", true)[0]).Value = loadingsMain.strL[2];
            ((TextBox)report.Items.Find("txtUnit20", true)[0]).Value = loadingsMain.strL[3];
            ((TextBox)report.Items.Find("txtUnit9", true)[0]).Value = loadingsMain.strL[1];
            ((TextBox)report.Items.Find("txtUnit3", true)[0]).Value = loadingsMain.strL[2];
            ((TextBox)report.Items.Find("txtUnit0", true)[0]).Value = loadingsMain.strL[3];
            ((TextBox)report.Items.Find("txtDim1", true)[0]).Value = loadingsMain.strTop[1];
            ((TextBox)report.Items.Find("txtDim2", true)[0]).Value = loadingsMain.strTop[2];
            ((TextBox)report.Items.Find("txtDim3", true)[0]).Value = loadingsMain.strTop[3];
            ((TextBox)report.Items.Find("txtDim4", true)[0]).Value = loadingsMain.strBottom[1];
            ((TextBox)report.Items.Find("txtDim5", true)[0]).Value = loadingsMain.strBottom[2];
            ((TextBox)report.Items.Find("txtDim6", true)[0]).Value = loadingsMain.strBottom[3];
            ((TextBox)report.Items.Find("txtUnit14", true)[0]).Value = loadingsMain.strL[1];
            ((TextBox)report.Items.Find("txtUnit16", true)[0]).Value = loadingsMain.strL[1];
            ((TextBox)report.Items.Find("txtUnit15", true)[0]).Value = loadingsMain.strL[1];
            ((TextBox)report.Items.Find("txtUnit12", true)[0]).Value = loadingsMain.strL[2];
            ((TextBox)report.Items.Find("txtUnit13", true)[0]).Value = loadingsMain.strL[2];
            ((TextBox)report.Items.Find("txtUnit10", true)[0]).Value = loadingsMain.strL[3];
            ((TextBox)report.Items.Find("txtUnit11", true)[0]).Value = loadingsMain.strL[3];
            ((TextBox)report.Items.Find("lblPitch", true)[0]).Value = loadingsMain.strLengthUnit;
            ((TextBox)report.Items.Find("txtUnit6", true)[0]).Value = loadingsMain.strL[1];
            ((TextBox)report.Items.Find("txtUnit7", true)[0]).Value = loadingsMain.strL[1];
            ((TextBox)report.Items.Find("txtUnit8", true)[0]).Value = loadingsMain.strL[1];
            ((TextBox)report.Items.Find("txtUnit22", true)[0]).Value = loadingsMain.strL[2];
            ((TextBox)report.Items.Find("txtUnit21", true)[0]).Value = loadingsMain.strL[2];
            ((TextBox)report.Items.Find("txtUnit24", true)[0]).Value = loadingsMain.strL[3];
            ((TextBox)report.Items.Find("txtDim04", true)[0]).Value = loadingsMain.strDcmWidth[1];
            ((TextBox)report.Items.Find("txtDim05", true)[0]).Value = loadingsMain.strDcmWidth[2];
            ((TextBox)report.Items.Find("txtDim06", true)[0]).Value = loadingsMain.strDcmWidth[3];
            ((TextBox)report.Items.Find("txtDim07", true)[0]).Value = loadingsMain.strDcmWidth[4];
            ((TextBox)report.Items.Find("txtDim08", true)[0]).Value = loadingsMain.strDcmWidth[5];
            ((TextBox)report.Items.Find("lblArea", true)[0]).Value = loadingsMain.strActiveAreaUnit;
            ((TextBox)report.Items.Find("txtUnit38", true)[0]).Value = loadingsMain.strL[1];
            ((TextBox)report.Items.Find("txtUnit39", true)[0]).Value = loadingsMain.strL[1];
            ((TextBox)report.Items.Find("txtUnit40", true)[0]).Value = loadingsMain.strL[1];
            ((TextBox)report.Items.Find("txtUnit30", true)[0]).Value = loadingsMain.strL[2];
            ((TextBox)report.Items.Find("txtUnit31", true)[0]).Value = loadingsMain.strL[2];
            ((TextBox)report.Items.Find("txtUnit32", true)[0]).Value = loadingsMain.strL[3];
            ((TextBox)report.Items.Find("txtUnit23", true)[0]).Value = loadingsMain.strL[3];
            ((TextBox)report.Items.Find("txtDim10", true)[0]).Value = loadingsMain.strDcmArea[1];
            ((TextBox)report.Items.Find("txtDim11", true)[0]).Value = loadingsMain.strDcmArea[2];
            ((TextBox)report.Items.Find("txtDim12", true)[0]).Value = loadingsMain.strDcmArea[3];
            ((TextBox)report.Items.Find("txtDim13", true)[0]).Value = loadingsMain.strDcmArea[4];
            ((TextBox)report.Items.Find("txtDim14", true)[0]).Value = loadingsMain.strDcmArea[5];
            ((TextBox)report.Items.Find("txtDim15", true)[0]).Value = loadingsMain.strDcmArea[6];
            ((TextBox)report.Items.Find("lblSweptBackUnit", true)[0]).Value = loadingsMain.strSweptBackName;
            ((TextBox)report.Items.Find("txtSweptBackUnit", true)[0]).Value = loadingsMain.strSweptBackUnit;
            ((TextBox)report.Items.Find("txtSweptBack", true)[0]).Value = loadingsMain.strSweptBackValue;
            ((TextBox)report.Items.Find("lblWeirHtUnit", true)[0]).Value = loadingsMain.strWeirHtUnit;
            ((TextBox)report.Items.Find("txtUnit67", true)[0]).Value = loadingsMain.strL[1];
            ((TextBox)report.Items.Find("txtUnit58", true)[0]).Value = loadingsMain.strL[1];
            ((TextBox)report.Items.Find("txtUnit59", true)[0]).Value = loadingsMain.strL[2];
            ((TextBox)report.Items.Find("txtUnit70", true)[0]).Value = loadingsMain.strL[3];
            ((TextBox)report.Items.Find("txtDim16", true)[0]).Value = loadingsMain.strWeirHt[1];
            ((TextBox)report.Items.Find("txtDim17", true)[0]).Value = loadingsMain.strWeirHt[2];
            ((TextBox)report.Items.Find("txtDim18", true)[0]).Value = loadingsMain.strWeirHt[3];
            ((TextBox)report.Items.Find("lblClearanceUnit", true)[0]).Value = loadingsMain.strClearanceUnit;
            ((TextBox)report.Items.Find("txtUnit61", true)[0]).Value = loadingsMain.strL[1];
            ((TextBox)report.Items.Find("txtUnit63", true)[0]).Value = loadingsMain.strL[1];
            ((TextBox)report.Items.Find("txtUnit64", true)[0]).Value = loadingsMain.strL[2];
            ((TextBox)report.Items.Find("txtUnit66", true)[0]).Value = loadingsMain.strL[3];
            ((TextBox)report.Items.Find("txtDim19", true)[0]).Value = loadingsMain.strClearance[1];
            ((TextBox)report.Items.Find("txtDim20", true)[0]).Value = loadingsMain.strClearance[2];
            ((TextBox)report.Items.Find("txtDim21", true)[0]).Value = loadingsMain.strClearance[3];
            ((TextBox)report.Items.Find("lblSumpWidth", true)[0]).Value = loadingsMain.strSumpWidthName;
            ((TextBox)report.Items.Find("lblSumpWidthUnit", true)[0]).Value = loadingsMain.strSumpWidthUnit;
            ((TextBox)report.Items.Find("txtUnit50", true)[0]).Value = loadingsMain.strL[1];
            ((TextBox)report.Items.Find("txtUnit52", true)[0]).Value = loadingsMain.strL[1];
            ((TextBox)report.Items.Find("txtUnit53", true)[0]).Value = loadingsMain.strL[2];
            ((TextBox)report.Items.Find("txtUnit55", true)[0]).Value = loadingsMain.strL[3];
            ((TextBox)report.Items.Find("txtDim22", true)[0]).Value = loadingsMain.strSumpWidth[1];
            ((TextBox)report.Items.Find("txtDim23", true)[0]).Value = loadingsMain.strSumpWidth[2];
            ((TextBox)report.Items.Find("txtDim24", true)[0]).Value = loadingsMain.strSumpWidth[3];
            ((TextBox)report.Items.Find("lblSumpDepth", true)[0]).Value = loadingsMain.strSumpDepthName;
            ((TextBox)report.Items.Find("lblSumpDepthUnit", true)[0]).Value = loadingsMain.strSumpDepthUnit;
            ((TextBox)report.Items.Find("txtDim25", true)[0]).Value = loadingsMain.strSumpDepth[1];
            ((TextBox)report.Items.Find("txtDim26", true)[0]).Value = loadingsMain.strSumpDepth[2];
            ((TextBox)report.Items.Find("txtDim27", true)[0]).Value = loadingsMain.strSumpDepth[3];
            ((TextBox)report.Items.Find("lblInletWeirHt", true)[0]).Value = loadingsMain.strInletWeirName;
            ((TextBox)report.Items.Find("lblInletWeirUnit", true)[0]).Value = loadingsMain.strInletWeirUnit;
            ((TextBox)report.Items.Find("txtDim28", true)[0]).Value = loadingsMain.strInletWeir[1];
            ((TextBox)report.Items.Find("txtDim29", true)[0]).Value = loadingsMain.strInletWeir[2];
            ((TextBox)report.Items.Find("txtDim30", true)[0]).Value = loadingsMain.strInletWeir[3];
            ((TextBox)report.Items.Find("lblMDRadii", true)[0]).Value = loadingsMain.strRadiusName;
            ((TextBox)report.Items.Find("lblMDRadiiUnit", true)[0]).Value = loadingsMain.strRadiusUnit;
            ((TextBox)report.Items.Find("txtMDRadii1", true)[0]).Value = loadingsMain.strRadius[1];
            ((TextBox)report.Items.Find("txtMDRadii2", true)[0]).Value = loadingsMain.strRadius[2];
            ((TextBox)report.Items.Find("txtMDRadii3", true)[0]).Value = loadingsMain.strRadius[3];
            ((TextBox)report.Items.Find("lblPanel1", true)[0]).Value = loadingsMain.strPnlName[1];
            ((TextBox)report.Items.Find("lblPanel2", true)[0]).Value = loadingsMain.strPnlName[2];
            ((TextBox)report.Items.Find("lblPanel3", true)[0]).Value = loadingsMain.strPnlName[3];
            ((TextBox)report.Items.Find("lblPanel4", true)[0]).Value = loadingsMain.strPnlName[4];
            ((TextBox)report.Items.Find("lblPanelAreaUnit", true)[0]).Value = loadingsMain.strActiveAreaUnit;
            ((TextBox)report.Items.Find("txtPanelArea1", true)[0]).Value = loadingsMain.strAAPnl[1];
            ((TextBox)report.Items.Find("txtPanelArea2", true)[0]).Value = loadingsMain.strAAPnl[2];
            ((TextBox)report.Items.Find("txtPanelArea3", true)[0]).Value = loadingsMain.strAAPnl[3];
            ((TextBox)report.Items.Find("txtPanelArea4", true)[0]).Value = loadingsMain.strAAPnl[4];
            ((TextBox)report.Items.Find("lblPanelFlowPathUnit", true)[0]).Value = loadingsMain.strLengthUnit;
            ((TextBox)report.Items.Find("txtPanelFlowPath1", true)[0]).Value = loadingsMain.strFPLPnl[1];
            ((TextBox)report.Items.Find("txtPanelFlowPath2", true)[0]).Value = loadingsMain.strFPLPnl[2];
            ((TextBox)report.Items.Find("txtPanelFlowPath3", true)[0]).Value = loadingsMain.strFPLPnl[3];
            ((TextBox)report.Items.Find("txtPanelFlowPath4", true)[0]).Value = loadingsMain.strFPLPnl[4];
            ((TextBox)report.Items.Find("lblCommentList", true)[0]).Value = loadingsMain.strCommentName;
            ((TextBox)report.Items.Find("txtComment1", true)[0]).Value = loadingsMain.strComments[1];
            ((TextBox)report.Items.Find("txtComment2", true)[0]).Value = loadingsMain.strComments[2];
            ((TextBox)report.Items.Find("txtComment3", true)[0]).Value = loadingsMain.strComments[3];
            ((TextBox)report.Items.Find("txtComment4", true)[0]).Value = loadingsMain.strComments[4];
            ((TextBox)report.Items.Find("txtComment5", true)[0]).Value = loadingsMain.strComments[5];
            ((TextBox)report.Items.Find("txtComment6", true)[0]).Value = loadingsMain.strComments[6];
            ((TextBox)report.Items.Find("txtComment7", true)[0]).Value = loadingsMain.strComments[7];
            ((TextBox)report.Items.Find("txtComment8", true)[0]).Value = loadingsMain.strComments[8];
            ((TextBox)report.Items.Find("txtComment9", true)[0]).Value = loadingsMain.strSieveWarning1;
            ((TextBox)report.Items.Find("txtComment10", true)[0]).Value = loadingsMain.strSieveWarning2;
            ((TextBox)report.Items.Find("lblWarningFlag", true)[0]).Value = loadingsMain.strWarningName;
            ((TextBox)report.Items.Find("lblWarningFlagTranslate", true)[0]).Value = loadingsMain.strSingleWarning;
            ((TextBox)report.Items.Find("lblFooter1", true)[0]).Value = loadingsMain.strFooter[1];
            ((TextBox)report.Items.Find("lblFooter2", true)[0]).Value = loadingsMain.strFooter[2];
            ((TextBox)report.Items.Find("lblFooter3", true)[0]).Value = loadingsMain.strFooter[3];
            ((TextBox)report.Items.Find("lblFooter4", true)[0]).Value = loadingsMain.strFooter[4];
            ((TextBox)report.Items.Find("lblFooter5", true)[0]).Value = loadingsMain.strFooter[5];
            ((TextBox)report.Items.Find("lblFooter6", true)[0]).Value = loadingsMain.strFooter[6];

            // Wraps the already filled report object itself, not a type name or a report file, so
            // the viewer processes exactly the values assigned above. The source is built only
            // after all the fills have finished. If any lookup threw earlier, no source is created
            // and the viewer is left unchanged. A new source is made on each call, so text from an
            // earlier call does not carry into the new report through this object.
            InstanceReportSource reportSource = new InstanceReportSource();
            // Links the filled TrayReport to the source. From here on the viewer reaches the
            // report only through this source, so any report-level change made after this point
            // goes to the same instance the viewer will render.
            reportSource.ReportDocument = report;

            // Replaces whatever source the viewer held before, including one set by
            // LoadTrayReportHPT on the same viewer. After this assignment the viewer refers only
            // to the tray report built in this call.
            reportViewer.ReportSource = reportSource;
            // Asks the viewer to process and render the newly assigned source. It comes last so
            // that rendering sees every Value assigned above and the new ReportSource. If it is
            // moved before the assignment, the viewer would refresh its previous source and not
            // this report.
            reportViewer.RefreshReport();
        }

        /// <summary>
        /// Fills a TrayReportHPT layout the same way as LoadTrayReport, with the same rules. Each
        /// named item must exist and be a TextBox, and arrays are read from index 1. The header,
        /// zone, physical property, spacing, system factor, backup, total pressure drop, pressure
        /// drop in mercury, diameter, area, passes, comment and footer blocks use the same
        /// LoadingsMain fields. lblSystemType takes strHPTType instead of strJetFloodName.
        /// lblWarningFlag takes strWarningFlagName, and strWarningName goes to lblWarning. This
        /// method adds per-zone warning flags from strWarningFlag[1..5] and fourteen warning lines
        /// from strWarning[1..14], so strWarning needs at least fifteen elements. It writes no jet
        /// or downcomer flood, velocity, dry pressure drop, C-factor, weir, crest or tray geometry
        /// boxes, and no sieve warning lines.
        /// </summary>
        public void LoadTrayReportHPT(ReportViewer reportViewer, LoadingsMain loadingsMain)
        {
            // Initialize report
            TrayReportHPT report = new TrayReportHPT();

            ((TextBox)report.Items.Find("lblVersion", true)[0]).Value = loadingsMain.strVersion;
            ((TextBox)report.Items.Find("lblRegistration", true)[0]).Value = loadingsMain.strRegistration;
            ((TextBox)report.Items.Find("lblRatings", true)[0]).Value = loadingsMain.strRatingData;
            ((TextBox)report.Items.Find("txtProjectName", true)[0]).Value = loadingsMain.strProjectName;
            ((TextBox)report.Items.Find("txtDate", true)[0]).Value = loadingsMain.strNewDate;
            ((TextBox)report.Items.Find("txtReportPageNumber", true)[0]).Value = loadingsMain.strPageNum;
            ((TextBox)report.Items.Find("lblTower", true)[0]).Value = loadingsMain.strTwrName;
            ((TextBox)report.Items.Find("txtILE", true)[0]).Value = loadingsMain.strFileName;
            ((TextBox)report.Items.Find("lblCase", true)[0]).Value = loadingsMain.strCaseName;
            ((TextBox)report.Items.Find("lblUser", true)[0]).Value = loadingsMain.strUserID;
            ((TextBox)report.Items.Find("lblVersion1", true)[0]).Value = loadingsMain.strRevision;
            ((TextBox)report.Items.Find("lblZone1", true)[0]).Value = loadingsMain.strZoneName[1];
            ((TextBox)report.Items.Find("lblZone2", true)[0]).Value = loadingsMain.strZoneName[2];
            ((TextBox)report.Items.Find("lblZone3", true)[0]).Value = loadingsMain.strZoneName[3];
            ((TextBox)report.Items.Find("lblZone4", true)[0]).Value = loadingsMain.strZoneName[4];
            ((TextBox)report.Items.Find("lblZone5", true)[0]).Value = loadingsMain.strZoneName[5];
            ((TextBox)report.Items.Find("lblDescription1", true)[0]).Value = loadingsMain.strDescription[1];
            ((TextBox)report.Items.Find("lblDescription2", true)[0]).Value = loadingsMain.strDescription[2];
            ((TextBox)report.Items.Find("lblDescription3", true)[0]).Value = loadingsMain.strDescription[3];
            ((TextBox)report.Items.Find("lblDescription4", true)[0]).Value = loadingsMain.strDescription[4];
            ((TextBox)report.Items.Find("lblDescription5", true)[0]).Value = loadingsMain.strDescription[5];
            ((TextBox)report.Items.Find("lblTray0", true)[0]).Value = loadingsMain.strTrayNum[1];
            ((TextBox)report.Items.Find("lblTray1", true)[0]).Value = loadingsMain.strTrayNum[2];
            ((TextBox)report.Items.Find("lblTray2", true)[0]).Value = loadingsMain.strTrayNum[3];
            ((TextBox)report.Items.Find("lblTray3", true)[0]).Value = loadingsMain.strTrayNum[4];
            ((TextBox)report.Items.Find("lblTray4", true)[0]).Value = loadingsMain.strTrayNum[5];
            ((TextBox)report.Items.Find("lblPctLoadingTitle", true)[0]).Value = loadingsMain.strPctLoadTitle;
            ((TextBox)report.Items.Find("lblPctLoading1", true)[0]).Value = loadingsMain.strLiqScale[1];
            ((TextBox)report.Items.Find("lblPctLoading2", true)[0]).Value = loadingsMain.strLiqScale[2];
            ((TextBox)report.Items.Find("lblPctLoading3", true)[0]).Value = loadingsMain.strLiqScale[3];
            ((TextBox)report.Items.Find("lblPctLoading4", true)[0]).Value = loadingsMain.strLiqScale[4];
            ((TextBox)report.Items.Find("lblPctLoading5", true)[0]).Value = loadingsMain.strLiqScale[5];
            ((TextBox)report.Items.Find("lblFlowUnitVapor", true)[0]).Value = loadingsMain.strMassRateUnit;
            ((TextBox)report.Items.Find("txtVaporRate1", true)[0]).Value = loadingsMain.strVapRate[1];
            ((TextBox)report.Items.Find("txtVaporRate2", true)[0]).Value = loadingsMain.strVapRate[2];
            ((TextBox)report.Items.Find("txtVaporRate3", true)[0]).Value = loadingsMain.strVapRate[3];
            ((TextBox)report.Items.Find("txtVaporRate4", true)[0]).Value = loadingsMain.strVapRate[4];
            ((TextBox)report.Items.Find("txtVaporRate5", true)[0]).Value = loadingsMain.strVapRate[5];
            ((TextBox)report.Items.Find("lblDensityUnitVapor", true)[0]).Value = loadingsMain.strVaporDensityUnit;
            ((TextBox)report.Items.Find("txtVaporDensity1", true)[0]).Value = loadingsMain.strVapDens[1];
            ((TextBox)report.Items.Find("txtVaporDensity2", true)[0]).Value = loadingsMain.strVapDens[2];
            ((TextBox)report.Items.Find("txtVaporDensity3", true)[0]).Value = loadingsMain.strVapDens[3];
            ((TextBox)report.Items.Find("txtVaporDensity4", true)[0]).Value = loadingsMain.strVapDens[4];
            ((TextBox)report.Items.Find("txtVaporDensity5", true)[0]).Value = loadingsMain.strVapDens[5];
            ((TextBox)report.Items.Find("lblFlowUnitVaporV", true)[0]).Value = loadingsMain.strVaporVolumeUnit;
            ((TextBox)report.Items.Find("txtVaporFlowRate1", true)[0]).Value = loadingsMain.strVapVolRate[1];
            ((TextBox)report.Items.Find("txtVaporFlowRate2", true)[0]).Value = loadingsMain.strVapVolRate[2];
            ((TextBox)report.Items.Find("txtVaporFlowRate3", true)[0]).Value = loadingsMain.strVapVolRate[3];
            ((TextBox)report.Items.Find("txtVaporFlowRate4", true)[0]).Value = loadingsMain.strVapVolRate[4];
            ((TextBox)report.Items.Find("txtVaporFlowRate5", true)[0]).Value = loadingsMain.strVapVolRate[5];
            ((TextBox)report.Items.Find("txtVaporViscosity1", true)[0]).Value = loadingsMain.strVapVisc[1];
            ((TextBox)report.Items.Find("txtVaporViscosity2", true)[0]).Value = loadingsMain.strVapVisc[2];
            ((TextBox)report.Items.Find("txtVaporViscosity3", true)[0]).Value = loadingsMain.strVapVisc[3];
            ((TextBox)report.Items.Find("txtVaporViscosity4", true)[0]).Value = loadingsMain.strVapVisc[4];
            ((TextBox)report.Items.Find("txtVaporViscosity5", true)[0]).Value = loadingsMain.strVapVisc[5];
            ((TextBox)report.Items.Find("txtViscosityAP1", true)[0]).Value = loadingsMain.strVVAp[1];
            ((TextBox)report.Items.Find("txtViscosityAP2", true)[0]).Value = loadingsMain.strVVAp[2];
            ((TextBox)report.Items.Find("txtViscosityAP3", true)[0]).Value = loadingsMain.strVVAp[3];
            ((TextBox)report.Items.Find("txtViscosityAP4", true)[0]).Value = loadingsMain.strVVAp[4];
            ((TextBox)report.Items.Find("txtViscosityAP5", true)[0]).Value = loadingsMain.strVVAp[5];
            ((TextBox)report.Items.Find("lblFlowUnitLiquidM", true)[0]).Value = loadingsMain.strMassRateUnit;
            ((TextBox)report.Items.Find("txtLiquidRate1", true)[0]).Value = loadingsMain.strLiqRate[1];
            ((TextBox)report.Items.Find("txtLiquidRate2", true)[0]).Value = loadingsMain.strLiqRate[2];
            ((TextBox)report.Items.Find("txtLiquidRate3", true)[0]).Value = loadingsMain.strLiqRate[3];
            ((TextBox)report.Items.Find("txtLiquidRate4", true)[0]).Value = loadingsMain.strLiqRate[4];
            ((TextBox)report.Items.Find("txtLiquidRate5", true)[0]).Value = loadingsMain.strLiqRate[5];
            ((TextBox)report.Items.Find("lblDensityUnitLiquid", true)[0]).Value = loadingsMain.strLiquidDensityUnit;
            ((TextBox)report.Items.Find("txtLiquidDensity1", true)[0]).Value = loadingsMain.strLiqDens[1];
            ((TextBox)report.Items.Find("txtLiquidDensity2", true)[0]).Value = loadingsMain.strLiqDens[2];
            ((TextBox)report.Items.Find("txtLiquidDensity3", true)[0]).Value = loadingsMain.strLiqDens[3];
            ((TextBox)report.Items.Find("txtLiquidDensity4", true)[0]).Value = loadingsMain.strLiqDens[4];
            ((TextBox)report.Items.Find("txtLiquidDensity5", true)[0]).Value = loadingsMain.strLiqDens[5];
            ((TextBox)report.Items.Find("lblFlowUnitLiquidV", true)[0]).Value = loadingsMain.strLiquidVolumeUnit;
            ((TextBox)report.Items.Find("txtLiquidFlowRate1", true)[0]).Value = loadingsMain.strLiqVolRate[1];
            ((TextBox)report.Items.Find("txtLiquidFlowRate2", true)[0]).Value = loadingsMain.strLiqVolRate[2];
            ((TextBox)report.Items.Find("txtLiquidFlowRate3", true)[0]).Value = loadingsMain.strLiqVolRate[3];
            ((TextBox)report.Items.Find("txtLiquidFlowRate4", true)[0]).Value = loadingsMain.strLiqVolRate[4];
            ((TextBox)report.Items.Find("txtLiquidFlowRate5", true)[0]).Value = loadingsMain.strLiqVolRate[5];
            ((TextBox)report.Items.Find("lblSigmaUnit", true)[0]).Value = loadingsMain.strSurfaceTensionUnit;
            ((TextBox)report.Items.Find("txtLiquidSigma1", true)[0]).Value = loadingsMain.strSurfTen[1];
            ((TextBox)report.Items.Find("txtLiquidSigma2", true)[0]).Value = loadingsMain.strSurfTen[2];
            ((TextBox)report.Items.Find("txtLiquidSigma3", true)[0]).Value = loadingsMain.strSurfTen[3];
            ((TextBox)report.Items.Find("txtLiquidSigma4", true)[0]).Value = loadingsMain.strSurfTen[4];
            ((TextBox)report.Items.Find("txtLiquidSigma5", true)[0]).Value = loadingsMain.strSurfTen[5];
            ((TextBox)report.Items.Find("txtSigmaAP1", true)[0]).Value = loadingsMain.strSTAp[1];
            ((TextBox)report.Items.Find("txtSigmaAP2", true)[0]).Value = loadingsMain.strSTAp[2];
            ((TextBox)report.Items.Find("txtSigmaAP3", true)[0]).Value = loadingsMain.strSTAp[3];
            ((TextBox)report.Items.Find("txtSigmaAP4", true)[0]).Value = loadingsMain.strSTAp[4];
            ((TextBox)report.Items.Find("txtSigmaAP5", true)[0]).Value = loadingsMain.strSTAp[5];
            ((TextBox)report.Items.Find("txtLiquidViscosity1", true)[0]).Value = loadingsMain.strLiqVisc[1];
            ((TextBox)report.Items.Find("txtLiquidViscosity2", true)[0]).Value = loadingsMain.strLiqVisc[2];
            ((TextBox)report.Items.Find("txtLiquidViscosity3", true)[0]).Value = loadingsMain.strLiqVisc[3];
            ((TextBox)report.Items.Find("txtLiquidViscosity4", true)[0]).Value = loadingsMain.strLiqVisc[4];
            ((TextBox)report.Items.Find("txtLiquidViscosity5", true)[0]).Value = loadingsMain.strLiqVisc[5];
            ((TextBox)report.Items.Find("txtViscosityAP6", true)[0]).Value = loadingsMain.strLVAp[1];
            ((TextBox)report.Items.Find("txtViscosityAP7", true)[0]).Value = loadingsMain.strLVAp[2];
            ((TextBox)report.Items.Find("txtViscosityAP8", true)[0]).Value = loadingsMain.strLVAp[3];
            ((TextBox)report.Items.Find("txtViscosityAP9", true)[0]).Value = loadingsMain.strLVAp[4];
            ((TextBox)report.Items.Find("txtViscosityAP10", true)[0]).Value = loadingsMain.strLVAp[5];
            ((TextBox)report.Items.Find("lblSpacingAssumed", true)[0]).Value = loadingsMain.strCalculated;
            ((TextBox)report.Items.Find("lblSpacingUnit", true)[0]).Value = loadingsMain.strSpacingUnit;
            ((TextBox)report.Items.Find("txtSpacing1", true)[0]).Value = loadingsMain.strSpacing[1];
            ((TextBox)report.Items.Find("txtSpacing2", true)[0]).Value = loadingsMain.strSpacing[2];
            ((TextBox)report.Items.Find("txtSpacing3", true)[0]).Value = loadingsMain.strSpacing[3];
            ((TextBox)report.Items.Find("txtSpacing4", true)[0]).Value = loadingsMain.strSpacing[4];
            ((TextBox)report.Items.Find("txtSpacing5", true)[0]).Value = loadingsMain.strSpacing[5];
            ((TextBox)report.Items.Find("txtSystemFactor1", true)[0]).Value = loadingsMain.strSysFac[1];
            ((TextBox)report.Items.Find("txtSystemFactor2", true)[0]).Value = loadingsMain.strSysFac[2];
            ((TextBox)report.Items.Find("txtSystemFactor3", true)[0]).Value = loadingsMain.strSysFac[3];
            ((TextBox)report.Items.Find("txtSystemFactor4", true)[0]).Value = loadingsMain.strSysFac[4];
            ((TextBox)report.Items.Find("txtSystemFactor5", true)[0]).Value = loadingsMain.strSysFac[5];
            ((TextBox)report.Items.Find("lblSystemType", true)[0]).Value = loadingsMain.strHPTType;
            ((TextBox)report.Items.Find("lblDCMBackup", true)[0]).Value = loadingsMain.strDcmBackupName;
            ((TextBox)report.Items.Find("lbComma", true)[0]).Value = loadingsMain.strDcmBackupUnit;
            ((TextBox)report.Items.Find("txtBackup1", true)[0]).Value = loadingsMain.strDcmBackup[1];
            ((TextBox)report.Items.Find("txtBackup2", true)[0]).Value = loadingsMain.strDcmBackup[2];
            ((TextBox)report.Items.Find("txtBackup3", true)[0]).Value = loadingsMain.strDcmBackup[3];
            ((TextBox)report.Items.Find("txtBackup4", true)[0]).Value = loadingsMain.strDcmBackup[4];
            ((TextBox)report.Items.Find("txtBackup5", true)[0]).Value = loadingsMain.strDcmBackup[5];
            ((TextBox)report.Items.Find("txtHPTMin", true)[0]).Value = loadingsMain.strHPTMinText;
            ((TextBox)report.Items.Find("lblTotalPressureDrop0", true)[0]).Value = loadingsMain.strTotalDPName;
            ((TextBox)report.Items.Find("lblTotalPressureDropUnit", true)[0]).Value = loadingsMain.strDPUnit;
            ((TextBox)report.Items.Find("txtArrTotalDP1", true)[0]).Value = loadingsMain.strArrTotalDP[1];
            ((TextBox)report.Items.Find("txtArrTotalDP2", true)[0]).Value = loadingsMain.strArrTotalDP[2];
            ((TextBox)report.Items.Find("txtArrTotalDP3", true)[0]).Value = loadingsMain.strArrTotalDP[3];
            ((TextBox)report.Items.Find("txtArrTotalDP4", true)[0]).Value = loadingsMain.strArrTotalDP[4];
            ((TextBox)report.Items.Find("txtArrTotalDP5", true)[0]).Value = loadingsMain.strArrTotalDP[5];
            ((TextBox)report.Items.Find("lblTotalPressureDropUnit", true)[0]).Value = loadingsMain.strDPUnit;
            ((TextBox)report.Items.Find("txtArrTotalDP1", true)[0]).Value = loadingsMain.strArrTotalDP[1];
            ((TextBox)report.Items.Find("txtArrTotalDP2", true)[0]).Value = loadingsMain.strArrTotalDP[2];
            ((TextBox)report.Items.Find("txtArrTotalDP3", true)[0]).Value = loadingsMain.strArrTotalDP[3];
            ((TextBox)report.Items.Find("txtArrTotalDP4", true)[0]).Value = loadingsMain.strArrTotalDP[4];
            ((TextBox)report.Items.Find("txtArrTotalDP5", true)[0]).Value = loadingsMain.strArrTotalDP[5];
            ((TextBox)report.Items.Find("lblDPHgUnit", true)[0]).Value = loadingsMain.strDPHgUnit;
            ((TextBox)report.Items.Find("txtDPHg1", true)[0]).Value = loadingsMain.strDPHg[1];
            ((TextBox)report.Items.Find("txtDPHg2", true)[0]).Value = loadingsMain.strDPHg[2];
            ((TextBox)report.Items.Find("txtDPHg3", true)[0]).Value = loadingsMain.strDPHg[3];
            ((TextBox)report.Items.Find("txtDPHg4", true)[0]).Value = loadingsMain.strDPHg[4];
            ((TextBox)report.Items.Find("txtDPHg5", true)[0]).Value = loadingsMain.strDPHg[5];
            ((TextBox)report.Items.Find("lblWarningFlag", true)[0]).Value = loadingsMain.strWarningFlagName;
            ((TextBox)report.Items.Find("txtWarningFlag1", true)[0]).Value = loadingsMain.strWarningFlag[1];
            ((TextBox)report.Items.Find("txtWarningFlag2", true)[0]).Value = loadingsMain.strWarningFlag[2];
            ((TextBox)report.Items.Find("txtWarningFlag3", true)[0]).Value = loadingsMain.strWarningFlag[3];
            ((TextBox)report.Items.Find("txtWarningFlag4", true)[0]).Value = loadingsMain.strWarningFlag[4];
            ((TextBox)report.Items.Find("txtWarningFlag5", true)[0]).Value = loadingsMain.strWarningFlag[5];
            ((TextBox)report.Items.Find("lblDiaUnit", true)[0]).Value = loadingsMain.strTwrDiaUnit;
            ((TextBox)report.Items.Find("txtDiameter", true)[0]).Value = loadingsMain.strTwrDiaValue;
            ((TextBox)report.Items.Find("lblTraySctnUnit", true)[0]).Value = loadingsMain.strAreaUnit;
            ((TextBox)report.Items.Find("txtCrossSectnArea", true)[0]).Value = loadingsMain.strTwrAreaValue;
            ((TextBox)report.Items.Find("lblNoOfPasses", true)[0]).Value = loadingsMain.strPassesName;
            ((TextBox)report.Items.Find("txtNoOfPasses", true)[0]).Value = loadingsMain.strPassesCountValue;
            ((TextBox)report.Items.Find("lblWarning", true)[0]).Value = loadingsMain.strWarningName;
            ((TextBox)report.Items.Find("txtWarning1", true)[0]).Value = loadingsMain.strWarning[1];
            ((TextBox)report.Items.Find("txtWarning2", true)[0]).Value = loadingsMain.strWarning[2];
            ((TextBox)report.Items.Find("txtWarning3", true)[0]).Value = loadingsMain.strWarning[3];
            ((TextBox)report.Items.Find("txtWarning4", true)[0]).Value = loadingsMain.strWarning[4];
            ((TextBox)report.Items.Find("txtWarning5", true)[0]).Value = loadingsMain.strWarning[5];
            ((TextBox)report.Items.Find("txtWarning6", true)[0]).Value = loadingsMain.strWarning[6];
            ((TextBox)report.Items.Find("txtWarning7", true)[0]).Value = loadingsMain.strWarning[7];
            ((TextBox)report.Items.Find("txtWarning8", true)[0]).Value = loadingsMain.strWarning[8];
            ((TextBox)report.Items.Find("txtWarning9", true)[0]).Value = loadingsMain.strWarning[9];
            ((TextBox)report.Items.Find("txtWarning10", true)[0]).Value = loadingsMain.strWarning[10];
            ((TextBox)report.Items.Find("txtWarning11", true)[0]).Value = loadingsMain.strWarning[11];
            ((TextBox)report.Items.Find("txtWarning12", true)[0]).Value = loadingsMain.strWarning[12];
            ((TextBox)report.Items.Find("txtWarning13", true)[0]).Value = loadingsMain.strWarning[13];
            ((TextBox)report.Items.Find("txtWarning14", true)[0]).Value = loadingsMain.strWarning[14];
            ((TextBox)report.Items.Find("lblCommentList", true)[0]).Value = loadingsMain.strCommentName;
            ((TextBox)report.Items.Find("txtComment1", true)[0]).Value = loadingsMain.strComments[1];
            ((TextBox)report.Items.Find("txtComment2", true)[0]).Value = loadingsMain.strComments[2];
            ((TextBox)report.Items.Find("txtComment3", true)[0]).Value = loadingsMain.strComments[3];
            ((TextBox)report.Items.Find("txtComment4", true)[0]).Value = loadingsMain.strComments[4];
            ((TextBox)report.Items.Find("txtComment5", true)[0]).Value = loadingsMain.strComments[5];
            ((TextBox)report.Items.Find("txtComment6", true)[0]).Value = loadingsMain.strComments[6];
            ((TextBox)report.Items.Find("txtComment7", true)[0]).Value = loadingsMain.strComments[7];
            ((TextBox)report.Items.Find("txtComment8", true)[0]).Value = loadingsMain.strComments[8];
            ((TextBox)report.Items.Find("lblFooter1", true)[0]).Value = loadingsMain.strFooter[1];
            ((TextBox)report.Items.Find("lblFooter2", true)[0]).Value = loadingsMain.strFooter[2];
            ((TextBox)report.Items.Find("lblFooter3", true)[0]).Value = loadingsMain.strFooter[3];
            ((TextBox)report.Items.Find("lblFooter4", true)[0]).Value = loadingsMain.strFooter[4];
            ((TextBox)report.Items.Find("lblFooter5", true)[0]).Value = loadingsMain.strFooter[5];
            ((TextBox)report.Items.Find("lblFooter6", true)[0]).Value = loadingsMain.strFooter[6];

            // Builds the source around the filled HPT report instance, for the same reason as in
            // LoadTrayReport. The viewer shows this object's current values, and the source is
            // created only after every lookup and cast above has succeeded.
            InstanceReportSource reportSource = new InstanceReportSource();
            // Attaches the filled TrayReportHPT instance, so the viewer renders this layout rather
            // than the standard tray layout.
            reportSource.ReportDocument = report;

            // Replaces the viewer's current source, including one set earlier by LoadTrayReport.
            // Calling the two methods one after the other on the same viewer leaves only the later
            // report showing.
            reportViewer.ReportSource = reportSource;
            // Triggers processing and rendering of the HPT report just assigned. It runs after the
            // assignment so the refresh uses the new source and every text value written above.
            reportViewer.RefreshReport();
        }
    }
}
