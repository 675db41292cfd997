/*
 * Fills a MeshReport layout with string values from a LoadingsMain object and shows the result in
 * a WinForms report viewer. Each value goes into a text box found by name through a recursive
 * Items.Find search, so data moves one way, from the loadings object's fields into the report's
 * controls. Per-column values come from arrays read at indexes 1 through 5. Each control name is a
 * fixed stem with that index appended. Comments, warnings and footer lines use longer runs. Only
 * after every box is set is the report wrapped in an instance source, attached to the viewer and
 * refreshed.
 */
using BravaRen.Reports;
using DalroTia;
using Telerik.Reporting;
using Telerik.ReportViewer.WinForms;

namespace BravaRen.Classes
{
    /// <summary>
    /// Holds no state, and each call to LoadMeshReport builds a fresh report, so calls do not
    /// depend on one another.
    /// </summary>
    public class ClsMeshReport
    {
        /// <summary>
        /// Both arguments must be non-null, and each array field read here must be long enough for
        /// the highest index used (5, 7 or 8); for example, strComments needs at least nine
        /// elements. A missing control name makes Find return an empty array, and indexing [0]
        /// throws IndexOutOfRangeException. A control that exists but is not a TextBox gives null
        /// from the as cast, which throws NullReferenceException on Value.
        /// </summary>
        public void LoadMeshReport(ReportViewer reportViewer, LoadingsMain loadingsMain)
        {
            // A new report instance is created on each call, so values set here do not carry over
            // from a report the viewer showed earlier.
            BravaRen.Reports.MeshReport objrep = new BravaRen.Reports.MeshReport();

            //Header
            (objrep.Items.Find("textBox20601", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strVersion;
            (objrep.Items.Find("textBox20603", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strRegistration;
            (objrep.Items.Find("textBox20602", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strRatingData;
            (objrep.Items.Find("textBox20654", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strProjectName;
            (objrep.Items.Find("textBox20655", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strNewDate;
            (objrep.Items.Find("textBox20656", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strPageNum;
            (objrep.Items.Find("textBox20623", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strTwrName;
            (objrep.Items.Find("textBox20627", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strFileName;
            (objrep.Items.Find("textBox20625", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strCaseName;
            (objrep.Items.Find("textBox20624", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strUserID;
            (objrep.Items.Find("textBox20626", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strRevision;
            // Control names are the stem plus the loop index as text: n = 3 yields textBox206413,
            // which receives strZoneName[3]. This method never reads element 0 of any array, so
            // the report columns map to indexes 1 to 5.
            for (int n = 1; n <= 5; n++)
            {
                (objrep.Items.Find("textBox20641" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strZoneName[n];
            }
            // Uses the same stem-plus-index pattern for the description row, so the five values
            // line up under the same columns as the zone names.
            for (int n = 1; n <= 5; n++)
            {
                (objrep.Items.Find("textBox20643" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strDescription[n];
            }
            for(int n=1; n <= 5; n++)
            {
                (objrep.Items.Find("textBox20645" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strTrayNum[n];
            }
            (objrep.Items.Find("textBox20646", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strPctLoadTitle;
            // Liquid scale values go to textBox206611 through textBox206615, and the percent-load
            // title box set just above heads this row.
            for (int n = 1; n <= 5; n++)
            {
                (objrep.Items.Find("textBox20661" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strLiqScale[n];
            }
            (objrep.Items.Find("textBox20659", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strMassRateUnit;
            for (int n = 1; n <= 5; n++)
            {
                (objrep.Items.Find("textBox20475" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strVapRate[n];
            }
            (objrep.Items.Find("textBox20472", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strVaporDensityUnit;
            for (int n = 1; n <= 5; n++)
            {
                (objrep.Items.Find("textBox20619" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strVapDens[n];
            }
            (objrep.Items.Find("textBox20617", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strVaporVolumeUnit;
            for (int n = 1; n <= 5; n++)
            {
                (objrep.Items.Find("textBox20571" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strVapVolRate[n];
            }
            for (int n = 1; n <= 5; n++)
            {
                (objrep.Items.Find("textBox20511" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strVapVisc[n];
            }
            // The row textBox231911 to textBox231915 is followed by the unit box textBox23192.
            // That box takes strMassRateUnit, the same unit string already written to
            // textBox20659.
            for (int n = 1; n <= 5; n++)
            {
                (objrep.Items.Find("textBox23191" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strVVAp[n];
            }
            (objrep.Items.Find("textBox23192", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strMassRateUnit;
            for (int n = 1; n <= 5; n++)
            {
                (objrep.Items.Find("textBox20409" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strLiqRate[n];
            }
            (objrep.Items.Find("textBox20979", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strLiquidDensityUnit;
            for (int n = 1; n <= 5; n++)
            {
                (objrep.Items.Find("textBox20981" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strLiqDens[n];
            }
            (objrep.Items.Find("textBox20980", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strLiquidVolumeUnit;
            for (int n = 1; n <= 5; n++)
            {
                (objrep.Items.Find("textBox20971" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strLiqVolRate[n];
            }
            (objrep.Items.Find("textBox21073", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strSurfaceTensionUnit;
            for (int n = 1; n <= 5; n++)
            {
                (objrep.Items.Find("textBox21065" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strSurfTen[n];
            }
            for(int n = 1; n <= 5; n++)
            {
                (objrep.Items.Find("textBox20812" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strSTAp[n];
            }
            for (int n = 1; n <= 5; n++)
            {
                (objrep.Items.Find("textBox20814" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strLiqVisc[n];
            }
            for (int n = 1; n <= 5; n++)
            {
                (objrep.Items.Find("textBox20836" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strLVAp[n];
            }
            (objrep.Items.Find("textBox20842", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strCalculated;
            (objrep.Items.Find("textBox20833", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strStyleName;
            // Fills the style value for each column, and the strCalculated and strStyleName boxes
            // set just above label this block.
            for (int n = 1; n <= 5; n++)
            {
                (objrep.Items.Find("textBox20838" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strStyle[n];
            }
            (objrep.Items.Find("textBox22081", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strMeshThkUnit;
            for (int n = 1; n <= 5; n++)
            {
                (objrep.Items.Find("textBox22083" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strMeshThk[n];
            }
            (objrep.Items.Find("textBox22085", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strTwrDiaUnit;
            for (int n = 1; n <= 5; n++)
            {
                (objrep.Items.Find("textBox21886" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strTwrDia[n];
            }
            (objrep.Items.Find("textBox22106", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strTwrAreaUnit;
            for (int n = 1; n <= 5; n++)
            {
                (objrep.Items.Find("textBox21887" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strTwrArea[n];
            }
            (objrep.Items.Find("textBox17820", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strEntrainmentUnit;
            // Writes entrainment values into textBox178181 to textBox178185, under the unit box
            // textBox17820.
            for(int n = 1; n <= 5; n++)
            {
                (objrep.Items.Find("textBox17818" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strEntrainment[n];
            }
            (objrep.Items.Find("textBox17712", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strLiqLoadName;
            (objrep.Items.Find("textBox17710", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strLiqLoadUnit;
            // The stem textBox17712 is also the full name of the liquid load title box set two
            // lines earlier. Appending n gives distinct names such as textBox177121, so the title
            // box and the five value boxes are different controls.
            for(int n = 1;n <= 5; n++)
            {
                (objrep.Items.Find("textBox17712" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strLiqLoad[n];
            }
            (objrep.Items.Find("textBox17730", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strFsFactorName;
            (objrep.Items.Find("textBox19234", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strFsFactorUnit;
            for(int n = 1; n <=5; n++)
            {
                (objrep.Items.Find("textBox20384" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strFsFactor[n];
            }
            (objrep.Items.Find("textBox20403", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strCFactorName;
            (objrep.Items.Find("textBox20407", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strCFactorUnit;
            for(int n = 1; n <= 5; n++)
            {
                (objrep.Items.Find("textBox20405" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strCFactor[n];
            }
            (objrep.Items.Find("textBox21057", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strCFactorUnit;
            // Maximum K values fill textBox210591 to textBox210595, under a unit box that is given
            // strCFactorUnit.
            for(int n = 1; n <= 5; n++)
            {
                (objrep.Items.Find("textBox21059" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strKMax[n];
            }
            (objrep.Items.Find("textBox21061", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strCFactorUnit;
            for(int n = 1; n <= 5; n++)
            {
                (objrep.Items.Find("textBox21063" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strVeloc[n];
            }
            (objrep.Items.Find("textBox21069", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strJetFloodName;
            (objrep.Items.Find("textBox21071", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strPercentUnit;
            // Jet flood values go to textBox210741 to textBox210745, with the name and percent
            // unit boxes set just above.
            for(int n=1; n<=  5; n++)
            {
                (objrep.Items.Find("textBox21074" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strJetFld[n];
            }
            (objrep.Items.Find("textBox21078", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strTotalDPName;
            (objrep.Items.Find("textBox21076", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strTotalDPUnit;
            for(int n=1; n<=5; n++)
            {
                (objrep.Items.Find("textBox21080" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strArrTotalDP[n];
            }
            // Drop sizes fill textBox202511 to textBox202515, and no separate name or unit box is
            // set for this row here.
            for(int n =1;n<=5; n++)
            {
                (objrep.Items.Find("textBox20251" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strDropSize[n];
            }
            (objrep.Items.Find("textBox21236", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strWarningFlagName;
            // Writes one warning flag per column, from strWarningFlag[1] to strWarningFlag[5],
            // under the strWarningFlagName label.
            for(int n =1;n<=5; n++)
            {
                (objrep.Items.Find("textBox19991" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strWarningFlag[n];
            }
            (objrep.Items.Find("textBox19983", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strCommentName;
            // Comments run to eight lines rather than five; for example, n = 8 writes
            // strComments[8] to textBox199808.
            for(int n=1;n<=8;n++)
            {
                (objrep.Items.Find("textBox19980" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strComments[n];
            }
            (objrep.Items.Find("textBox19891", true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strWarningName;
            // Seven warning lines, textBox198261 to textBox198267, read strWarning[1] to
            // strWarning[7].
            for(int n = 1; n <= 7; n++)
            {
                (objrep.Items.Find("textBox19826" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strWarning[n];
            }
            // Six footer lines read strFooter[1] to strFooter[6] into textBox206791 to
            // textBox206796.
            for(int n =1;n<=6; n++)
            {
                (objrep.Items.Find("textBox20679" + n.ToString(), true)[0] as Telerik.Reporting.TextBox).Value = loadingsMain.strFooter[n];
            }

            // InstanceReportSource hands the already populated report object to the viewer, so
            // every text box value must be set before this point.
            InstanceReportSource instanceReportSource = new InstanceReportSource { ReportDocument = objrep };
            reportViewer.ReportSource = instanceReportSource;
            // RefreshReport asks the viewer to process and render the source just assigned.
            reportViewer.RefreshReport();
        }
    }
}
