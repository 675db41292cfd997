/*
 * Fills two Telerik report layouts, a packing report and a tray results report, with text from a
 * DalroTia.LoadingsMain object, then shows the filled report in a WinForms ReportViewer. Each
 * method creates its own report instance and finds each text box it fills by name, searching
 * through nested report items. It copies either one string field or one element of a string array
 * into that box's Value. Column values come from arrays at indexes 1 through 5, so index 0 of
 * those arrays is never read here. The class keeps no state between calls, and every value is
 * assigned before the report is handed to the viewer and refreshed.
 */
using Telerik.Reporting;
using Telerik.ReportViewer.WinForms;
using Units = Telerik.Reporting.Drawing.Unit;

namespace BravaRen.Classes
{
    /// <summary>
    /// Stateless helper with no fields. Both methods read only from the LoadingsMain argument and
    /// write only into a report they create themselves, so they can be called in any order and
    /// repeated calls do not interfere.
    /// </summary>
    public class ClsPackReport
    {
        /// <summary>
        /// Builds a PackReport and fills its header, five result columns, unit labels, comments,
        /// warnings and footers, then displays it. The layout must contain a text box with each
        /// name used below; otherwise the method throws partway through, and the viewer keeps
        /// whatever report it showed before. A null loadingsMain fails at the first field read,
        /// before anything is shown.
        /// </summary>
        public void LoadPackReport(ReportViewer reportViewer, DalroTia.LoadingsMain loadingsMain)
        {
            // A new report instance is created on every call, so values written here never leak
            // into an earlier report still held by the viewer.
            BravaRen.Reports.PackReport report = new BravaRen.Reports.PackReport();

            TextBox txtValue = new TextBox();

            // Items.Find with recursive set to true searches child containers as well as top-level
            // items, so a box nested inside a section or panel is still found. Only the first
            // match is used. If no item has the name, the returned array is empty and indexing [0]
            // throws IndexOutOfRangeException. If the item is not a TextBox, the cast throws
            // InvalidCastException.
            txtValue = (TextBox)report.Items.Find("fldVersion", true)[0];
            // The header block copies plain string fields one to one; none of these values are
            // formatted or checked before they reach the report.
            txtValue.Value = loadingsMain.strVersion;

            txtValue = (TextBox)report.Items.Find("fldRego", true)[0];
            txtValue.Value = loadingsMain.strRegistration;

            txtValue = (TextBox)report.Items.Find("fldRating", true)[0];
            txtValue.Value = loadingsMain.strRatingData;

            txtValue = (TextBox)report.Items.Find("fldProjName", true)[0];
            txtValue.Value = loadingsMain.strProjectName;

            txtValue = (TextBox)report.Items.Find("fldDate", true)[0];
            txtValue.Value = loadingsMain.strNewDate;

            txtValue = (TextBox)report.Items.Find("fldPageNum", true)[0];
            txtValue.Value = loadingsMain.strPageNum;

            txtValue = (TextBox)report.Items.Find("fldTwrName", true)[0];
            txtValue.Value = loadingsMain.strTwrName;

            txtValue = (TextBox)report.Items.Find("fldFileName", true)[0];
            txtValue.Value = loadingsMain.strFileName;

            txtValue = (TextBox)report.Items.Find("fldCaseName", true)[0];
            txtValue.Value = loadingsMain.strCaseName;

            txtValue = (TextBox)report.Items.Find("fldUserName", true)[0];
            txtValue.Value = loadingsMain.strUserID;

            txtValue = (TextBox)report.Items.Find("fldRev", true)[0];
            txtValue.Value = loadingsMain.strRevision;

            // Each loop fills one row of the five result columns. The box name is built by
            // appending the column number, and the same number indexes the array. For example, i =
            // 3 writes strZoneName[3] into "fldZoneName3". Each array read here needs at least six
            // elements, or the loop throws IndexOutOfRangeException.
            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldZoneName" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strZoneName[i];
            }

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldDescription" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strDescription[i];
            }

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldTrayNum" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strTrayNum[i];
            }

            // A single title box sits above the liquid scale column values; it is filled from its
            // own field, not from the array.
            txtValue = (TextBox)report.Items.Find("fldPctLoadTitle", true)[0];
            txtValue.Value = loadingsMain.strPctLoadTitle;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldLiqScale" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strLiqScale[i];
            }

            // The vapour rate unit label takes strMassRateUnit, the same field that later fills
            // the liquid rate unit label, so both rate columns always show one shared mass rate
            // unit.
            txtValue = (TextBox)report.Items.Find("fldFlRateUnit", true)[0];
            txtValue.Value = loadingsMain.strMassRateUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldVapRate" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strVapRate[i];
            }

            // The pattern from here on is a unit label box followed by the five numbered value
            // boxes it heads. The label and the values come from separate LoadingsMain members, so
            // changing one does not update the other.
            txtValue = (TextBox)report.Items.Find("fldVapDensUnit", true)[0];
            txtValue.Value = loadingsMain.strVaporDensityUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldVapDens" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strVapDens[i];
            }

            txtValue = (TextBox)report.Items.Find("fldVapVolUnit", true)[0];
            txtValue.Value = loadingsMain.strVaporVolumeUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldVapVolRate" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strVapVolRate[i];
            }

            // Vapour viscosity and the following numbered rows are filled without a unit label box
            // of their own in this method.
            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldVapVisc" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strVapVisc[i];
            }

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldVVAp" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strVVAp[i];
            }

            // Liquid rate reuses strMassRateUnit. Changing the vapour rate unit source above
            // without changing this line would make the two rate columns disagree.
            txtValue = (TextBox)report.Items.Find("fldLiqRateUnit", true)[0];
            txtValue.Value = loadingsMain.strMassRateUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldLiqRate" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strLiqRate[i];
            }

            txtValue = (TextBox)report.Items.Find("fldLiqDensUnit", true)[0];
            txtValue.Value = loadingsMain.strLiquidDensityUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldLiqDens" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strLiqDens[i];
            }

            txtValue = (TextBox)report.Items.Find("fldLiqVolRateUnit", true)[0];
            txtValue.Value = loadingsMain.strLiquidVolumeUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldLiqVolRate" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strLiqVolRate[i];
            }

            txtValue = (TextBox)report.Items.Find("fldSurfTenUnit", true)[0];
            txtValue.Value = loadingsMain.strSurfaceTensionUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldSurfTen" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strSurfTen[i];
            }

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldSTAp" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strSTAp[i];
            }

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldLiqVisc" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strLiqVisc[i];
            }

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldLVAp" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strLVAp[i];
            }

            // strCalculated is a single string written once, not a per-column array.
            txtValue = (TextBox)report.Items.Find("fldCalculated", true)[0];
            txtValue.Value = loadingsMain.strCalculated;

            for (int i = 1; i <= 5; i++)
            {
                // The rows from system factor through material are text-only column rows with no
                // unit label of their own; each reads indexes 1 to 5 of its array.
                txtValue = (TextBox)report.Items.Find("fldSysFac" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strSysFac[i];
            }

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldPrefixType" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strPrefixType[i];
            }

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldPackType" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strPackType[i];
            }

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldPackSize" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strPackSize[i];
            }

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldPackGroup" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strPackGroup[i];
            }

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldMaterial" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strMaterial[i];
            }

            // The box named fldDiaUnit is filled from strTwrDiaUnit, and the five diameter values
            // come from strTwrDia.
            txtValue = (TextBox)report.Items.Find("fldDiaUnit", true)[0];
            txtValue.Value = loadingsMain.strTwrDiaUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldTwrDia" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strTwrDia[i];
            }

            txtValue = (TextBox)report.Items.Find("fldTwrAreaUnit", true)[0];
            txtValue.Value = loadingsMain.strTwrAreaUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldTwrArea" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strTwrArea[i];
            }

            // Packing height has both a row name box and a unit box, each filled from its own
            // string field, before the five values.
            txtValue = (TextBox)report.Items.Find("fldPackHtName", true)[0];
            txtValue.Value = loadingsMain.strPackHtName;

            txtValue = (TextBox)report.Items.Find("fldPackHtUnit", true)[0];
            txtValue.Value = loadingsMain.strPackHtUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldPackHt" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strPackHt[i];
            }

            txtValue = (TextBox)report.Items.Find("fldFsFactorUnit", true)[0];
            txtValue.Value = loadingsMain.strFsFactorUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldFsFactor" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strFsFactor[i];
            }

            // The C-factor row name and unit are set separately from the five values. The tray
            // method repeats this exact name-and-unit-then-values sequence.
            txtValue = (TextBox)report.Items.Find("fldCFactorName", true)[0];
            txtValue.Value = loadingsMain.strCFactorName;

            txtValue = (TextBox)report.Items.Find("fldCFactorUnit", true)[0];
            txtValue.Value = loadingsMain.strCFactorUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldCFactor" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strCFactor[i];
            }

            txtValue = (TextBox)report.Items.Find("fldLiqLoadUnit", true)[0];
            txtValue.Value = loadingsMain.strLiqLoadUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldLiqLoad" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strLiqLoad[i];
            }

            // Jet flood gets a row name and five values, then a separate type box after the loop.
            // The order does not matter to the report because each box is addressed by name.
            txtValue = (TextBox)report.Items.Find("fldJetFloodName", true)[0];
            txtValue.Value = loadingsMain.strJetFloodName;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldJetFld" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strJetFld[i];
            }

            txtValue = (TextBox)report.Items.Find("fldJetFldType", true)[0];
            txtValue.Value = loadingsMain.strJetFloodType;

            txtValue = (TextBox)report.Items.Find("fldTotalDPUnit", true)[0];
            txtValue.Value = loadingsMain.strTotalDPUnit;

            // The five per-column pressure drop boxes read the array strArrTotalDP. The single box
            // "fldTotalDP" filled further down reads the scalar strTotalDP; the two are separate
            // members of LoadingsMain.
            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldTotalDP" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strArrTotalDP[i];
            }

            // The box named fldTotalDPName receives strOverallDPName, and fldOverallDPUnit
            // receives strOverDPUnit. The box names and field names do not match word for word, so
            // the mapping has to be read from these lines.
            txtValue = (TextBox)report.Items.Find("fldTotalDPName", true)[0];
            txtValue.Value = loadingsMain.strOverallDPName;

            txtValue = (TextBox)report.Items.Find("fldOverallDPUnit", true)[0];
            txtValue.Value = loadingsMain.strOverDPUnit;

            txtValue = (TextBox)report.Items.Find("fldTotalDP", true)[0];
            txtValue.Value = loadingsMain.strTotalDP;

            // The three note boxes are filled in order from strTotalDPMin, strTotalDPMax and
            // strTotalDPNote, so Note holds the minimum, Note2 the maximum and Note3 the free
            // note.
            txtValue = (TextBox)report.Items.Find("fldOverallDPNote", true)[0];
            txtValue.Value = loadingsMain.strTotalDPMin;

            txtValue = (TextBox)report.Items.Find("fldOverallDPNote2", true)[0];
            txtValue.Value = loadingsMain.strTotalDPMax;

            txtValue = (TextBox)report.Items.Find("fldOverallDPNote3", true)[0];
            txtValue.Value = loadingsMain.strTotalDPNote;

            // Warning flags use a row name box plus five column values, like the other result
            // rows.
            txtValue = (TextBox)report.Items.Find("fldWarningFlagName", true)[0];
            txtValue.Value = loadingsMain.strWarningFlagName;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldWarningFlag" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strWarningFlag[i];
            }

            txtValue = (TextBox)report.Items.Find("fldCommentString", true)[0];
            txtValue.Value = loadingsMain.strCommentName;

            // Comments run past the five columns: the bound 5 + 3 fills fldComment1 to
            // fldComment8. strComments must therefore have at least nine elements, with index 0
            // unread.
            for (int i = 1; i <= 5 + 3; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldComment" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strComments[i];
            }

            txtValue = (TextBox)report.Items.Find("fldWarningString", true)[0];
            txtValue.Value = loadingsMain.strWarningName;

            // Warnings fill fldWarning1 to fldWarning7 (bound 5 + 2), so strWarning needs at least
            // eight elements for this report.
            for (int i = 1; i <= 5 + 2; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldWarning" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strWarning[i];
            }

            // Footers fill fldFooter1 to fldFooter6 (bound 5 + 1). The blank line between the for
            // header and its brace does not change the loop body.
            for (int i = 1; i <= 5 + 1; i++)

            {
                txtValue = (TextBox)report.Items.Find("fldFooter" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strFooter[i];
            }

            // InstanceReportSource wraps the report object already in memory, so the viewer
            // renders the values set above rather than loading a fresh copy of the layout.
            var instanceReportSource = new Telerik.Reporting.InstanceReportSource();
            instanceReportSource.ReportDocument = report;
            reportViewer.ReportSource = instanceReportSource;
            // RefreshReport makes the viewer process and render the newly assigned source. Every
            // text box must be filled before this point for the values to appear in the output.
            reportViewer.RefreshReport();
          
        }
        /// <summary>
        /// Builds a TrayResults report the same way as the packing report. It fills the same header
        /// and shared fluid property rows, then tray-specific rows such as spacing, downcomer,
        /// weir, crest, head loss and turndown, and then warnings and footers. The same lookup
        /// rules apply: each named box must exist and be a TextBox, or the method throws before the
        /// viewer is updated.
        /// </summary>
        public void LoadTrayResults(ReportViewer reportViewer, DalroTia.LoadingsMain loadingsMain)
        {
            // A fresh TrayResults instance per call keeps this report independent of any
            // PackReport built earlier.
            BravaRen.Reports.TrayResults report = new BravaRen.Reports.TrayResults();
            TextBox txtValue = new TextBox();

            // This header block and the fluid property rows down to fldCalculated use the same box
            // names and fields as the packing report. A change to a shared field affects both
            // reports.
            txtValue = (TextBox)report.Items.Find("fldVersion", true)[0];
            txtValue.Value = loadingsMain.strVersion;

            txtValue = (TextBox)report.Items.Find("fldRego", true)[0];
            txtValue.Value = loadingsMain.strRegistration;

            txtValue = (TextBox)report.Items.Find("fldRating", true)[0];
            txtValue.Value = loadingsMain.strRatingData;

            txtValue = (TextBox)report.Items.Find("fldProjName", true)[0];
            txtValue.Value = loadingsMain.strProjectName;

            txtValue = (TextBox)report.Items.Find("fldDate", true)[0];
            txtValue.Value = loadingsMain.strNewDate;

            txtValue = (TextBox)report.Items.Find("fldPageNum", true)[0];
            txtValue.Value = loadingsMain.strPageNum;

            txtValue = (TextBox)report.Items.Find("fldTwrName", true)[0];
            txtValue.Value = loadingsMain.strTwrName;

            txtValue = (TextBox)report.Items.Find("fldFileName", true)[0];
            txtValue.Value = loadingsMain.strFileName;

            txtValue = (TextBox)report.Items.Find("fldCaseName", true)[0];
            txtValue.Value = loadingsMain.strCaseName;

            txtValue = (TextBox)report.Items.Find("fldUserName", true)[0];
            txtValue.Value = loadingsMain.strUserID;

            txtValue = (TextBox)report.Items.Find("fldRev", true)[0];
            txtValue.Value = loadingsMain.strRevision;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldZoneName" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strZoneName[i];
            }

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldDescription" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strDescription[i];
            }

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldTrayNum" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strTrayNum[i];
            }

            txtValue = (TextBox)report.Items.Find("fldPctLoadTitle", true)[0];
            txtValue.Value = loadingsMain.strPctLoadTitle;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldLiqScale" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strLiqScale[i];
            }

            // As in the packing report, the vapour rate unit label takes strMassRateUnit, which
            // also fills the liquid rate unit label below.
            txtValue = (TextBox)report.Items.Find("fldFlRateUnit", true)[0];
            txtValue.Value = loadingsMain.strMassRateUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldVapRate" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strVapRate[i];
            }

            txtValue = (TextBox)report.Items.Find("fldVapDensUnit", true)[0];
            txtValue.Value = loadingsMain.strVaporDensityUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldVapDens" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strVapDens[i];
            }

            txtValue = (TextBox)report.Items.Find("fldVapVolUnit", true)[0];
            txtValue.Value = loadingsMain.strVaporVolumeUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldVapVolRate" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strVapVolRate[i];
            }

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldVapVisc" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strVapVisc[i];
            }

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldVVAp" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strVVAp[i];
            }

            // The liquid rate unit reuses strMassRateUnit here too, keeping the two rate columns
            // on one unit.
            txtValue = (TextBox)report.Items.Find("fldLiqRateUnit", true)[0];
            txtValue.Value = loadingsMain.strMassRateUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldLiqRate" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strLiqRate[i];
            }

            txtValue = (TextBox)report.Items.Find("fldLiqDensUnit", true)[0];
            txtValue.Value = loadingsMain.strLiquidDensityUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldLiqDens" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strLiqDens[i];
            }

            txtValue = (TextBox)report.Items.Find("fldLiqVolRateUnit", true)[0];
            txtValue.Value = loadingsMain.strLiquidVolumeUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldLiqVolRate" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strLiqVolRate[i];
            }

            txtValue = (TextBox)report.Items.Find("fldSurfTenUnit", true)[0];
            txtValue.Value = loadingsMain.strSurfaceTensionUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldSurfTen" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strSurfTen[i];
            }

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldSTAp" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strSTAp[i];
            }

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldLiqVisc" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strLiqVisc[i];
            }

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldLVAp" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strLVAp[i];
            }

            txtValue = (TextBox)report.Items.Find("fldCalculated", true)[0];
            txtValue.Value = loadingsMain.strCalculated;

            // Tray spacing is filled only by this method: a unit label from strSpacingUnit, then
            // five values from strSpacing.
            txtValue = (TextBox)report.Items.Find("fldSpacingUnit", true)[0];
            txtValue.Value = loadingsMain.strSpacingUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldSpacing" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strSpacing[i];
            }

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldSysFac" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strSysFac[i];
            }

            // The jet flood row matches the packing report, but this method writes no jet flood
            // type box.
            txtValue = (TextBox)report.Items.Find("fldJetFloodName", true)[0];
            txtValue.Value = loadingsMain.strJetFloodName;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldJetFld" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strJetFld[i];
            }

            // Downcomer flood values fill five boxes with no row name or unit label of their own
            // in this method.
            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldDcmFld" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strDcmFld[i];
            }

            // The downcomer backup row has its own name and unit boxes, filled before its five
            // values.
            txtValue = (TextBox)report.Items.Find("fldDcmBackupName", true)[0];
            txtValue.Value = loadingsMain.strDcmBackupName;

            txtValue = (TextBox)report.Items.Find("fldDcmBackupUnit", true)[0];
            txtValue.Value = loadingsMain.strDcmBackupUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldDcmBackup" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strDcmBackup[i];
            }

            txtValue = (TextBox)report.Items.Find("fldDcmVelocUnit", true)[0];
            txtValue.Value = loadingsMain.strDcmVelocUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldDcmVeloc" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strDcmVeloc[i];
            }

            txtValue = (TextBox)report.Items.Find("fldDryDPUnit", true)[0];
            txtValue.Value = loadingsMain.strDryDPUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldDryDP" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strDryDP[i];
            }

            // The pressure drop unit label here comes from strDPUnit, while the five values read
            // strArrTotalDP, the same array the packing report uses under fldTotalDPUnit.
            txtValue = (TextBox)report.Items.Find("fldDPUnit", true)[0];
            txtValue.Value = loadingsMain.strDPUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldTotalDP" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strArrTotalDP[i];
            }

            // A second pressure drop row has its own unit label and its own array, strDPHg,
            // separate from strArrTotalDP.
            txtValue = (TextBox)report.Items.Find("fldDPHgUnit", true)[0];
            txtValue.Value = loadingsMain.strDPHgUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldDPHg" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strDPHg[i];
            }

            txtValue = (TextBox)report.Items.Find("fldCFactorName", true)[0];
            txtValue.Value = loadingsMain.strCFactorName;

            txtValue = (TextBox)report.Items.Find("fldCFactorUnit", true)[0];
            txtValue.Value = loadingsMain.strCFactorUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldCFactor" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strCFactor[i];
            }

            txtValue = (TextBox)report.Items.Find("fldWeirLoadUnit", true)[0];
            txtValue.Value = loadingsMain.strWeirLoadUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldWeirLoad" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strWeirLoad[i];
            }

            txtValue = (TextBox)report.Items.Find("fldCrestUnit", true)[0];
            txtValue.Value = loadingsMain.strCrestUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldCrest" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strCrest[i];
            }

            // The percent backup unit label and values come from strPctBackupUnit and
            // strPctBackup; this is a separate row from the downcomer backup row above.
            txtValue = (TextBox)report.Items.Find("fldPctBackupUnit", true)[0];
            txtValue.Value = loadingsMain.strPctBackupUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldPctBackup" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strPctBackup[i];
            }

            txtValue = (TextBox)report.Items.Find("fldHeadLossUnit", true)[0];
            txtValue.Value = loadingsMain.strHeadLossUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldHeadLoss" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strHeadLoss[i];
            }

            // Residence time values are written with no unit label box filled in this method.
            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldResTime" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strResTime[i];
            }

            txtValue = (TextBox)report.Items.Find("fldDCLoadingUnit", true)[0];
            txtValue.Value = loadingsMain.strDCLoadingUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldDCLoading" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strDCLoading[i];
            }

            // The blow row has a name and a unit box, followed by five values. The system limit
            // row after it has values only.
            txtValue = (TextBox)report.Items.Find("fldBlowName", true)[0];
            txtValue.Value = loadingsMain.strBlowName;

            txtValue = (TextBox)report.Items.Find("fldBlowUnit", true)[0];
            txtValue.Value = loadingsMain.strBlowUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldBlow" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strBlow[i];
            }

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldSysLimit" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strSysLimit[i];
            }

            // The turndown boxes are named fldTurndown, but their values come from the array
            // spelled strTurnDown.
            txtValue = (TextBox)report.Items.Find("fldTurndownName", true)[0];
            txtValue.Value = loadingsMain.strTurndownName;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldTurndown" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strTurnDown[i];
            }

            txtValue = (TextBox)report.Items.Find("fldUnitRefName", true)[0];
            txtValue.Value = loadingsMain.strUnitRefName;

            txtValue = (TextBox)report.Items.Find("fldUnitRefUnit", true)[0];
            txtValue.Value = loadingsMain.strUnitRefUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldUnitRef" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strUnitRef[i];
            }

            // The Eq13 flood row follows the name, unit, then five values pattern; each part reads
            // its own LoadingsMain member.
            txtValue = (TextBox)report.Items.Find("fldEq13FldName", true)[0];
            txtValue.Value = loadingsMain.strEq13FldName;

            txtValue = (TextBox)report.Items.Find("fldEq13FldUnit", true)[0];
            txtValue.Value = loadingsMain.strEq13FldUnit;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldEq13Fld" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strEq13Fld[i];
            }

            // The warning flag row is the same as in the packing report: a name box and five
            // column values.
            txtValue = (TextBox)report.Items.Find("fldWarningFlagName", true)[0];
            txtValue.Value = loadingsMain.strWarningFlagName;

            for (int i = 1; i <= 5; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldWarningFlag" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strWarningFlag[i];
            }

            txtValue = (TextBox)report.Items.Find("fldWarningString", true)[0];
            txtValue.Value = loadingsMain.strWarningName;

            // The tray report has more warning lines than the packing report: the bound 5 + 9
            // fills fldWarning1 to fldWarning14. strWarning must have at least fifteen elements
            // when this method runs.
            for (int i = 1; i <= 5 + 9; i++)
            {
                txtValue = (TextBox)report.Items.Find("fldWarning" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strWarning[i];
            }

            // Footers fill fldFooter1 to fldFooter6, the same count as the packing report, so
            // strFooter needs at least seven elements.
            for (int i = 1; i <= 5 + 1; i++)

            {
                txtValue = (TextBox)report.Items.Find("fldFooter" + i.ToString(), true)[0];
                txtValue.Value = loadingsMain.strFooter[i];
            }

            // The filled tray report replaces whatever source the viewer held, and the refresh
            // renders it with the values just assigned.
            var instanceReportSource = new Telerik.Reporting.InstanceReportSource();
            instanceReportSource.ReportDocument = report;
            reportViewer.ReportSource = instanceReportSource;
            reportViewer.RefreshReport();
        }
    }
}
