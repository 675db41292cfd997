/*
 * Creates the report classes' text boxes from space-separated name lists, so each report holds
 * boxes that its loader can look up by name. Each tray design or results constructor passes
 * AddTextBoxes a shared header string joined to its own list: strTrayHeader for TrayReport and
 * TrayReportHPT, strResultsHeader for PackReport and TrayResults. MeshReport uses a single list of
 * its own. AddTextBoxes expands the name*first-last shorthand and adds one box per resulting name,
 * in list order.
 */
using System.Text.RegularExpressions;
using Telerik.Reporting;

namespace BravaRen.Reports
{
    /// <summary>
    /// The report layouts' text boxes, named as their loaders in BravaRen.Classes find them. A layout
    /// is written as a list of names; "name*1-5" stands for name1 to name5.
    /// </summary>
    internal static class ReportLayout
    {
        /// <summary> Header and loadings of the tray design reports (standard and HPT). </summary>
        internal const string strTrayHeader =
            "lblVersion lblRegistration lblRatings txtProjectName txtDate txtReportPageNumber " +
            "lblTower txtILE lblCase lblUser lblVersion1 lblZone*1-5 lblDescription*1-5 lblTray*0-4 " +
            "lblPctLoadingTitle lblPctLoading*1-5 lblFlowUnitVapor txtVaporRate*1-5 " +
            "lblDensityUnitVapor txtVaporDensity*1-5 lblFlowUnitVaporV txtVaporFlowRate*1-5 " +
            "txtVaporViscosity*1-5 txtViscosityAP*1-5 lblFlowUnitLiquidM txtLiquidRate*1-5 " +
            "lblDensityUnitLiquid txtLiquidDensity*1-5 lblFlowUnitLiquidV txtLiquidFlowRate*1-5 " +
            "lblSigmaUnit txtLiquidSigma*1-5 txtSigmaAP*1-5 txtLiquidViscosity*1-5 " +
            "txtViscosityAP*6-10 lblSpacingAssumed lblSpacingUnit txtSpacing*1-5 txtSystemFactor*1-5 " +
            "lblSystemType";

        /// <summary> Header and loadings of the packing and tray results reports. </summary>
        internal const string strResultsHeader =
            "fldVersion fldRego fldRating fldProjName fldDate fldPageNum fldTwrName fldFileName " +
            "fldCaseName fldUserName fldRev fldZoneName*1-5 fldDescription*1-5 fldTrayNum*1-5 " +
            "fldPctLoadTitle fldLiqScale*1-5 fldFlRateUnit fldVapRate*1-5 fldVapDensUnit " +
            "fldVapDens*1-5 fldVapVolUnit fldVapVolRate*1-5 fldVapVisc*1-5 fldVVAp*1-5 fldLiqRateUnit " +
            "fldLiqRate*1-5 fldLiqDensUnit fldLiqDens*1-5 fldLiqVolRateUnit fldLiqVolRate*1-5 " +
            "fldSurfTenUnit fldSurfTen*1-5 fldSTAp*1-5 fldLiqVisc*1-5 fldLVAp*1-5 fldCalculated";

        /// <summary> Adds to report one empty text box per name of strNames. </summary>
        internal static void AddTextBoxes(Report report, string strNames)
        {
            // Splitting on single spaces with empty entries removed tolerates the doubled or
            // trailing spaces that concatenating the pieces can leave.
            foreach (string strName in strNames.Split(new[] { ' ' }, System.StringSplitOptions.RemoveEmptyEntries))
            {
                // The greedy first group takes everything before a final '*' that is followed by
                // digits, a dash and digits; lblTray*0-4 gives the prefix lblTray and the bounds 0
                // and 4.
                Match range = Regex.Match(strName, @"^(.*)\*(\d+)-(\d+)$");
                // A name without a well-formed range, including one with a '*' in some other
                // shape, is added exactly as written.
                if (!range.Success)
                {
                    // Only Name is set, so the box keeps the Telerik defaults for everything else.
                    report.Items.Add(new TextBox { Name = strName });
                    continue;
                }
                // Both bounds are inclusive, so *6-10 gives five boxes; a first bound above the
                // last adds nothing.
                for (int n = int.Parse(range.Groups[2].Value); n <= int.Parse(range.Groups[3].Value); n++)
                {
                    // The number is appended with no separator: textBox20641*1-5 gives
                    // textBox206411 to textBox206415. Names are not checked against those already
                    // added, so each entry adds its own box.
                    report.Items.Add(new TextBox { Name = range.Groups[1].Value + n });
                }
            }
        }
    }

    /// <summary> Tray design output report (standard trays), filled by ClsTrayReport.LoadTrayReport. </summary>
    public class TrayReport : Report
    {
        public TrayReport()
        {
            // The joining space keeps the header's last name, lblSystemType, from running into
            // txtSystemFlood*1-5. txtViscosityAP1 to txtViscosityAP10 come from the two ranges in
            // strTrayHeader.
            ReportLayout.AddTextBoxes(this, ReportLayout.strTrayHeader + " " +
                "txtSystemFlood*1-5 txtDCMFlood*1-5 lblDCMBackup lbComma txtBackup*1-5 lblDCMFlUnitVel " +
                "txtDCMFlUnitVel*1-5 lblDryPressureDropUnit txtWetPressureDrop*1-5 " +
                "lblTotalPressureDropUnit txtArrTotalDP*1-5 lblDPHgUnit txtDPHg*1-5 lblCFactor lblCUnit " +
                "txtCFactor*1-5 lblWeirLoadUnit txtWeirLoad*1-5 txtCrestUnit txtCrest*1-5 lblDiaUnit " +
                "txtDiameter lblTraySctnUnit txtCrossSectnArea lblNoOfPasses txtNoOfPasses " +
                "lblFlowPathUnit lblUnitFPL txtFlowPathLength lblValveUnit txtValveUnit txtValve " +
                "lblWeirLengthUnit txtUnit4 txtWeirLength lblNoOfValveUnit txtNoOfValveFree txtNoOfValve " +
                "lblActiveAreaUnit txtActiveAreaUnit txtActiveArea txtUnit*26-29 txtDim01 txtDim02 " +
                "txtDim03 txtUnit*17-20 txtUnit9 txtUnit3 txtUnit0 txtDim*1-6 txtUnit14 txtUnit16 " +
                "txtUnit15 txtUnit12 txtUnit13 txtUnit10 txtUnit11 lblPitch txtUnit*6-8 txtUnit22 " +
                "txtUnit21 txtUnit24 txtDim04 txtDim05 txtDim06 txtDim07 txtDim08 lblArea txtUnit*38-40 " +
                "txtUnit*30-32 txtUnit23 txtDim*10-15 lblSweptBackUnit txtSweptBackUnit txtSweptBack " +
                "lblWeirHtUnit txtUnit67 txtUnit58 txtUnit59 txtUnit70 txtDim*16-18 lblClearanceUnit " +
                "txtUnit61 txtUnit63 txtUnit64 txtUnit66 txtDim*19-21 lblSumpWidth lblSumpWidthUnit " +
                "txtUnit50 txtUnit52 txtUnit53 txtUnit55 txtDim*22-24 lblSumpDepth lblSumpDepthUnit " +
                "txtDim*25-27 lblInletWeirHt lblInletWeirUnit txtDim*28-30 lblMDRadii lblMDRadiiUnit " +
                "txtMDRadii*1-3 lblPanel*1-4 lblPanelAreaUnit txtPanelArea*1-4 lblPanelFlowPathUnit " +
                "txtPanelFlowPath*1-4 lblCommentList txtComment*1-10 lblWarningFlag " +
                "lblWarningFlagTranslate lblFooter*1-6");
        }
    }

    /// <summary> Tray design output report for high-performance trays, filled by ClsTrayReport.LoadTrayReportHPT. </summary>
    public class TrayReportHPT : Report
    {
        public TrayReportHPT()
        {
            // Shares the header with TrayReport, so editing strTrayHeader changes both; this list
            // adds txtWarning1 to txtWarning14 and eight comment boxes where TrayReport has ten.
            ReportLayout.AddTextBoxes(this, ReportLayout.strTrayHeader + " " +
                "lblDCMBackup lbComma txtBackup*1-5 txtHPTMin lblTotalPressureDrop0 " +
                "lblTotalPressureDropUnit txtArrTotalDP*1-5 lblDPHgUnit txtDPHg*1-5 lblWarningFlag " +
                "txtWarningFlag*1-5 lblDiaUnit txtDiameter lblTraySctnUnit txtCrossSectnArea " +
                "lblNoOfPasses txtNoOfPasses lblWarning txtWarning*1-14 lblCommentList txtComment*1-8 " +
                "lblFooter*1-6");
        }
    }

    /// <summary> Packing design results, filled by ClsPackReport.LoadPackReport. </summary>
    public class PackReport : Report
    {
        public PackReport()
        {
            // The header ends in fldCalculated, which the joining space keeps apart from
            // fldSysFac1. The lone fldTotalDP and fldTotalDP1 to fldTotalDP5 are separate boxes.
            ReportLayout.AddTextBoxes(this, ReportLayout.strResultsHeader + " " +
                "fldSysFac*1-5 fldPrefixType*1-5 fldPackType*1-5 fldPackSize*1-5 fldPackGroup*1-5 " +
                "fldMaterial*1-5 fldDiaUnit fldTwrDia*1-5 fldTwrAreaUnit fldTwrArea*1-5 fldPackHtName " +
                "fldPackHtUnit fldPackHt*1-5 fldFsFactorUnit fldFsFactor*1-5 fldCFactorName " +
                "fldCFactorUnit fldCFactor*1-5 fldLiqLoadUnit fldLiqLoad*1-5 fldJetFloodName " +
                "fldJetFld*1-5 fldJetFldType fldTotalDPUnit fldTotalDP*1-5 fldTotalDPName " +
                "fldOverallDPUnit fldTotalDP fldOverallDPNote fldOverallDPNote2 fldOverallDPNote3 " +
                "fldWarningFlagName fldWarningFlag*1-5 fldCommentString fldComment*1-8 fldWarningString " +
                "fldWarning*1-7 fldFooter*1-6");
        }
    }

    /// <summary> Tray design results, filled by ClsPackReport.LoadTrayResults. </summary>
    public class TrayResults : Report
    {
        public TrayResults()
        {
            // Shares strResultsHeader with PackReport, so a change to that string alters both
            // reports' boxes.
            ReportLayout.AddTextBoxes(this, ReportLayout.strResultsHeader + " " +
                "fldSpacingUnit fldSpacing*1-5 fldSysFac*1-5 fldJetFloodName fldJetFld*1-5 fldDcmFld*1-5 " +
                "fldDcmBackupName fldDcmBackupUnit fldDcmBackup*1-5 fldDcmVelocUnit fldDcmVeloc*1-5 " +
                "fldDryDPUnit fldDryDP*1-5 fldDPUnit fldTotalDP*1-5 fldDPHgUnit fldDPHg*1-5 " +
                "fldCFactorName fldCFactorUnit fldCFactor*1-5 fldWeirLoadUnit fldWeirLoad*1-5 " +
                "fldCrestUnit fldCrest*1-5 fldPctBackupUnit fldPctBackup*1-5 fldHeadLossUnit " +
                "fldHeadLoss*1-5 fldResTime*1-5 fldDCLoadingUnit fldDCLoading*1-5 fldBlowName fldBlowUnit " +
                "fldBlow*1-5 fldSysLimit*1-5 fldTurndownName fldTurndown*1-5 fldUnitRefName " +
                "fldUnitRefUnit fldUnitRef*1-5 fldEq13FldName fldEq13FldUnit fldEq13Fld*1-5 " +
                "fldWarningFlagName fldWarningFlag*1-5 fldWarningString fldWarning*1-14 fldFooter*1-6");
        }
    }

    /// <summary> Mesh pad design results, filled by ClsMeshReport.LoadMeshReport. </summary>
    public class MeshReport : Report
    {
        public MeshReport()
        {
            // With no shared header, the numbered names are used exactly as they stand and
            // expanded like the others: textBox19980*1-8 gives eight boxes, and textBox17712*1-5
            // adds textBox177121 to textBox177125 beside the separate textBox17712.
            ReportLayout.AddTextBoxes(this,
                "textBox20601 textBox20603 textBox20602 textBox20654 textBox20655 textBox20656 " +
                "textBox20623 textBox20627 textBox20625 textBox20624 textBox20626 textBox20641*1-5 " +
                "textBox20643*1-5 textBox20645*1-5 textBox20646 textBox20661*1-5 textBox20659 " +
                "textBox20475*1-5 textBox20472 textBox20619*1-5 textBox20617 textBox20571*1-5 " +
                "textBox20511*1-5 textBox23191*1-5 textBox23192 textBox20409*1-5 textBox20979 " +
                "textBox20981*1-5 textBox20980 textBox20971*1-5 textBox21073 textBox21065*1-5 " +
                "textBox20812*1-5 textBox20814*1-5 textBox20836*1-5 textBox20842 textBox20833 " +
                "textBox20838*1-5 textBox22081 textBox22083*1-5 textBox22085 textBox21886*1-5 " +
                "textBox22106 textBox21887*1-5 textBox17820 textBox17818*1-5 textBox17712 textBox17710 " +
                "textBox17712*1-5 textBox17730 textBox19234 textBox20384*1-5 textBox20403 textBox20407 " +
                "textBox20405*1-5 textBox21057 textBox21059*1-5 textBox21061 textBox21063*1-5 " +
                "textBox21069 textBox21071 textBox21074*1-5 textBox21078 textBox21076 textBox21080*1-5 " +
                "textBox20251*1-5 textBox21236 textBox19991*1-5 textBox19983 textBox19980*1-8 " +
                "textBox19891 textBox19826*1-7 textBox20679*1-6");
        }
    }
}
