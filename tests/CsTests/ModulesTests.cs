/*
 * Opens a two-zone case through LoadingsMain and drives the modules it launches for the selected
 * zone: tray design and results, gas density, comments, mesh pad, packing, load copying and print
 * previews. LoadingsMain's private objects (tray, loadings, unit conversion and modules) are
 * reached by reflection through Get and Call. Each form is found as the newest open form of its
 * type, and modal dialogs are answered from Application.Idle by OnModal. Values set in a module
 * are checked in the loadings object, on the module's screens, and after saving and reopening the
 * same case file. The reopening also shows which screens close together with the case.
 */
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using AlleRio;
using DalroTia;
using KGTrayCalcDesign;
using Xunit;

namespace CsTests
{
    /// <summary>
    /// 012 DalroTia: the design modules opened from the loadings for the current zone, and their
    /// results coming back.
    /// </summary>
    public class ModulesTests
    {
        /// <summary>
        /// xUnit makes a new instance for each test, so each test's case.kgt sits in a folder of
        /// its own.
        /// </summary>
        private readonly string strFolder = Path.Combine(Path.GetTempPath(), "modules-" + Guid.NewGuid().ToString("N"));

        /// <summary>
        /// A case with two zones: 0 "Top" and 1 "Bottom".
        /// </summary>
        private LoadingsMain Open(bool isReopen = false)
        {
            string strFile = Path.Combine(strFolder, "case.kgt");
            // With isReopen the existing case.kgt, including any saves made to it, is opened again
            // without being rewritten. Otherwise the file is written anew.
            if (isReopen) return Open(strFile);
            Directory.CreateDirectory(strFolder);
            // Zone 1 has no ZDSC description, no viscosity lines and none of the limit lines that
            // zone 0 carries.
            string[] strLines = {
                "NMPX = Q-200", "NMTX = C-201", "NMCX = Base", "NMUX = JD", "NMRX = B", "ZONE = 0", "ZOID = Top", "ZDSC = Rectifying",
                "ZTBN = 1-20", "WVXX = 20000", "DVXX = 3", "VLXX = 30000", "DLXX = 700", "XMUV = 0.01", "LVIX = 0.3", "STNX = 20",
                "VSFX = 120", "LSFX = 60", "LMAX = 120", "LMIN = 60", "$ENDZONE", "ZONE = 1", "ZOID = Bottom", "ZTBN = 21-40",
                "WVXX = 12000", "DVXX = 2", "VLXX = 15000", "DLXX = 800", "STNX = 25", "$ENDZONE", "$OUT", "$ENDF" };
            File.WriteAllLines(strFile, strLines.Select(s => "\"" + s + "\""));
            return Open(strFile);
        }

        private LoadingsMain Open(string strFile)
        {
            // Unlike the loads tests, the screen is not activated here; only pending messages are
            // run.
            LoadingsMain lm = new LoadingsMain { mGlobalInfo = new GlobalInfo { strActiveFileName = strFile, strVersionNumber = "5.4" } };
            lm.InitializeMain(strFolder);
            Application.DoEvents();
            return lm;
        }

        private static object Call(object obj, string strMethod, params object[] args) =>
            obj.GetType().GetMethod(strMethod, BindingFlags.Instance | BindingFlags.NonPublic).Invoke(obj, args);
        private const BindingFlags ANY = BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic;
        /// <summary>
        /// Tries a field first and then a property. A name that is neither throws, because
        /// GetProperty then returns null.
        /// </summary>
        private static object Get(object obj, string strName) =>
            obj.GetType().GetField(strName, ANY)?.GetValue(obj) ?? obj.GetType().GetProperty(strName, ANY).GetValue(obj);
        /// <summary>
        /// Modules can leave earlier forms open, so the newest form of type T is taken.
        /// </summary>
        private static T Last<T>() where T : Form => Application.OpenForms.OfType<T>().Last();
        private static Control Find(Form frm, string strName) => frm.Controls.Find(strName, true)[0];
        /// <summary>
        /// Searches two levels below the menu bar: each top menu's items and the items of their own
        /// submenus.
        /// </summary>
        private static MenuItem Menu(Form frm, string strName) => frm.Menu.MenuItems.Cast<MenuItem>().SelectMany(m => m.MenuItems.Cast<MenuItem>())
            .SelectMany(m => new[] { m }.Concat(m.MenuItems.Cast<MenuItem>())).First(m => m.Name == strName);

        /// <summary>
        /// Answers the next modal window (a dialog or a message box) with act once it shows.
        /// </summary>
        private static void OnModal(Action<Form> act)
        {
            // h is declared before it is assigned so that the handler can remove itself.
            EventHandler h = null;
            h = (s, e) =>
            {
                // Idle keeps firing while a modal dialog runs its own message loop. The handler
                // finds the dialog once it is shown and does nothing until then.
                Form frm = Application.OpenForms.Cast<Form>().LastOrDefault(f => f.Modal);
                if (frm == null) return;
                // The handler is removed before act runs, so only the first modal window is
                // answered, even if act opens another.
                Application.Idle -= h;
                act(frm);
            };
            // Must be registered before the click that shows the dialog, since that click does not
            // return while the dialog is open.
            Application.Idle += h;
        }

        /// <summary>
        /// Invokes the protected On&lt;Event&gt; handler whose single parameter has the exact type
        /// of e, for example OnLeave(EventArgs) or OnKeyPress(KeyPressEventArgs).
        /// </summary>
        private static void Raise(Control ctl, string strEvent, EventArgs e) =>
            ctl.GetType().GetMethod("On" + strEvent, BindingFlags.Instance | BindingFlags.NonPublic, null, new[] { e.GetType() }, null).Invoke(ctl, new object[] { e });

        [Fact]
        public void TraysDesignedForTheZonesShowTheirResultsAtEachRate()
        {
            LoadingsMain lm = Open();
            // The private TrayStd tray is changed in place, so the design screen and the
            // calculation work on the same object.
            TrDTray tray = (TrDTray)Get(lm, "TrayStd");
            // The one-pass valve tray and downcomer the screen's boxes would give.
            tray.intPasses = 1;
            tray.SpacingAboveM = 0.6;
            tray.SpacingBelowM = 0.6;
            tray.intValveTypeNum = (short)KGTrayObjects.TrayHelper.ValveType.ImprovedType2;
            tray.DcmSide.TopWdtM = 0.2;
            tray.DcmSide.BtmWdtM = 0.2;
            tray.DcmSide.TopWeirLgtM = 1.0;
            tray.DcmSide.ClearanceIn = 20;
            tray.DcmSide.SetWeirHtIn = 2;
            tray.UnitsSet = 100;
            tray.PanelA.rtActiveArea = 1;
            ((KGLoadings.clsLoadings)Get(lm, "mLoading")).set_SystemFactor(0, 1);
            // ActivateTrays(false) opens the design screen; ActivateTrays(true), used below, opens
            // the results screen.
            Call(lm, "ActivateTrays", false);
            EvviVio.frmTrayDesign frmDesign = Last<EvviVio.frmTrayDesign>();
            // Tray type 1 shows the punch check box, and type 0 is then set back for the
            // calculation.
            frmDesign.cboTrayType.SelectedIndex = 1;
            Assert.True(frmDesign.chkPunch.Visible);
            frmDesign.cboTrayType.SelectedIndex = 0;
            TextBox txtDia = frmDesign.txtTray0;
            // As in typing, a key press marks the box before its text changes and Leave commits
            // it. The diameter is stored in metres as 1.5 times the diameter factor.
            Raise(txtDia, "KeyPress", new KeyPressEventArgs('2'));
            txtDia.Text = "1.5";
            Raise(txtDia, "Leave", EventArgs.Empty);
            TextBox txtSpacing = frmDesign.txtTray5;
            Raise(txtSpacing, "KeyPress", new KeyPressEventArgs('6'));
            txtSpacing.Text = "0.6";
            Raise(txtSpacing, "Leave", EventArgs.Empty);
            Assert.Equal(1.5 * ((VelteRio.UConv)Get(lm, "mUConv")).TwrDiaConversionFactor, tray.TowerDiameterM, 6);

            Call(lm, "ActivateTrays", true);
            EvviVio.frmTrayResults frmResults = Last<EvviVio.frmTrayResults>();
            TrDZone zone = tray.get_LoadByNumber(0);
            // Each result label shows zone 0's final value in the format string of its label, for
            // example "0.0" for capacity and "#,##0.0" for turndown.
            Assert.Equal(Microsoft.VisualBasic.Strings.Format(zone.pctJetFldFinal, "0.0"), frmResults.lblCapacity0.Text);
            Assert.Equal(Microsoft.VisualBasic.Strings.Format(zone.PDropFinal, "0.00"), frmResults.lblPressureDrop0.Text);
            Assert.Equal(Microsoft.VisualBasic.Strings.Format(zone.BackupFinal, "0.00"), frmResults.lblDcmBackup0.Text);
            Assert.Equal(Microsoft.VisualBasic.Strings.Format(zone.DcmEscVelocFinalMax, "0.00"), frmResults.lblDcmExitVelocity0.Text);
            Assert.Equal(Microsoft.VisualBasic.Strings.Format(zone.pctTurnDown, "#,##0.0"), frmResults.lblTurndown0.Text);
            // The pressure-drop units label follows LoadingsMain's strDPUnit.
            Assert.Equal(lm.strDPUnit, frmResults.lblUnits5.Text);
            // After Max the rates type is 2 and the flood percent is higher than at Min. The label
            // is refreshed with the new value.
            frmResults.btnMin.PerformClick();
            double dblMin = zone.PctTNFFlood;
            frmResults.btnMax.PerformClick();
            Assert.Equal(2, tray.intRatesType);
            Assert.True(zone.PctTNFFlood > dblMin);
            Assert.Equal(Microsoft.VisualBasic.Strings.Format(zone.PctTNFFlood, "0.0"), frmResults.lblDcmFlood0.Text);
        }

        [Fact]
        public void TrayResultsKeepZoneNamesShowWarningsPicturesAndHPTraysAndLeaveTheCase()
        {
            LoadingsMain lm = Open();
            Call(lm, "ActivateTrays", true);
            EvviVio.frmTrayResults frm = Last<EvviVio.frmTrayResults>();
            // Renaming zone 1 on the results screen and saving from its menu writes ZOID=Bottoms,
            // with no spaces, into the case file.
            Raise(frm.txtZoneName1, "KeyPress", new KeyPressEventArgs('s'));
            frm.txtZoneName1.Text = "Bottoms";
            Raise(frm.txtZoneName1, "Leave", EventArgs.Empty);
            frm.mnuSave.PerformClick();
            Assert.Contains("\"ZOID=Bottoms\"", File.ReadAllLines(Path.Combine(strFolder, "case.kgt")));
            // A zone's warning button shows the warning frame with its lines numbered from "1. ".
            frm.btnWarning1.PerformClick();
            Assert.True(frm.fraWarn.Visible);
            Assert.StartsWith("1. ", frm.lblWarning0.Text);
            // For this case the regimes sketch shows picture frame 3 and hides frame 2.
            frm.cmdRegimes.PerformClick();
            Assert.True(Last<EvviVio.frmSketch>().fraPicTray3.Visible && !Last<EvviVio.frmSketch>().fraPicTray2.Visible);
            // btnSF opens the HPT results, which carry the renamed zone.
            frm.btnSF.PerformClick();
            Assert.True(Last<EvviVio.frmTrayHPTResults>().Visible);
            Assert.Equal("Bottoms", Last<EvviVio.frmTrayHPTResults>().txtZoneName1.Text);
            short intReturn = -1;
            lm.ModuleReturn += (intModule, intActivate, strFile) => intReturn = intActivate;
            // Open Case on the results screen returns to the hub with activation 0 and disposes
            // the results screen.
            frm.mnuOpenCase.PerformClick();
            Assert.Equal(0, intReturn);
            Assert.True(frm.IsDisposed);
        }

        [Fact]
        public void GasDensityCommentsAndMeshPadBringTheirResultsBack()
        {
            LoadingsMain lm = Open();
            KGLoadings.clsLoadings load = (KGLoadings.clsLoadings)Get(lm, "mLoading");

            // The gas density of zone 1 from the loads screen's menu, by the natural gas table:
            // a temperature outside the table is refused, and Close puts the density into zone 1.
            Form frmLoads = Last<frmLoadsKGT50>();
            // SetCursorIndex picks the zone that menus and modules act on, and 1 is Bottom.
            Call(lm, "SetCursorIndex", (short)1);
            Menu(frmLoads, "mnuGasDensity").PerformClick();
            GasDensity54.frmGasDensity frmGas = GasDensity54.frmGasDensity.DefInstance;
            Assert.Equal("Bottom", frmGas.lblZone.Text);
            frmGas.cboCalcModel.SelectedIndex = 1;
            frmGas.txtTemperature.Text = "600";
            Raise(frmGas.txtTemperature, "Leave", EventArgs.Empty);
            Assert.Contains("outside the natural gas table", frmGas.lblMessage.Text);
            frmGas.txtTemperature.Text = "150";
            Raise(frmGas.txtTemperature, "Leave", EventArgs.Empty);
            frmGas.btnClose.PerformClick();
            // The density computed on the private mGasDensity object becomes zone 1's vapour
            // density, and zone 0 keeps the 3 it read from DVXX.
            GasDensity54.GasDensityMain gas = (GasDensity54.GasDensityMain)Get(lm, "mGasDensity");
            Assert.True(gas.isDensityDefined);
            Assert.Equal(gas.dblVapDensKgM3, load.get_VapDensKgM3(1), 9);
            Assert.Equal(3, load.get_VapDensKgM3(0), 9);

            // A comment goes into the case and is saved with it.
            Call(lm, "DisplayComment");
            // The comment is typed into the comment form and confirmed. After MenuClick with 17
            // the case file holds it as CMMX(0).
            frmComments frmComment = frmComments.DefInstance;
            frmComment.txtComment(0).Text = "Checked by JD";
            frmComment.cmdOK.PerformClick();
            Call(lm, "MenuClick", (short)17, "");
            Assert.Contains("CMMX(0)=Checked by JD", File.ReadAllText(Path.Combine(strFolder, "case.kgt")));

            // The mesh pad of zone 0: its checks mark the zone.
            Call(lm, "SetCursorIndex", (short)0);
            // Opening the mesh pad sets the loadings' change flag.
            Call(lm, "ActivateMeshpad");
            KGTMeshMain54.frmMesh frmMesh = Last<KGTMeshMain54.frmMesh>();
            Assert.Contains("Top", frmMesh.lblZone.Text);
            Assert.True((bool)Get(lm, "isLoadChange"));
            KGTMeshMain54.MeshSupport mesh = (KGTMeshMain54.MeshSupport)Get(lm, "mMeshMain");
            // The over-limit result is rebuilt from the mesh calculation's five checks, with their
            // thresholds and small tolerances. The zone's demister flag must match it whichever
            // way it falls.
            bool isOver = mesh.mMeshCalc.get_DesignVelocityFtS(0) > 58 || load.get_PctFlood401ConstLV(0) > 80
                || mesh.mMeshCalc.get_DesignCFactorFtS(0) > mesh.mMeshCalc.LimitKValue(1) + 1e-4
                || mesh.mMeshCalc.get_PctLiqLoadCapacity(0) > 100.005 || mesh.mMeshCalc.get_PctDPCapacity(0) > 100.005;
            Assert.Equal(isOver, load.get_isDemisterOverLimitx(0));
            // The mesh screen shows each zone's description and name as read from the case.
            Assert.Equal("Rectifying", Find(frmMesh, "txtDescription0").Text);
            Assert.Equal("Bottom", Find(frmMesh, "txtZoneName1").Text);
            // The area calculator (ActivateAreaCalc, back through AreaExit) cannot be shown here:
            // 011's frmCalcArea makes its fonts from hidden values, and the stand-in's 1 is no
            // unit a font takes.
        }

        [Fact]
        public void PackingChosenThroughTheMenusShowsItsPictureAndIsSaved()
        {
            LoadingsMain lm = Open();
            Call(lm, "SetCursorIndex", (short)1);
            // The packing screen opens on the selected zone 1.
            Call(lm, "ActivatePackings");
            AlleVan.frmPack frmPack = Last<AlleVan.frmPack>();
            Assert.Equal("Bottom", frmPack.Controls.Find("txtZoneName1", true)[0].Text);
            // Pack type 3 is set, and the size button opens a menu on the private mfrmGlobalMenus
            // form. Its first size item gives zone 1 a packing ID above 0.
            frmPack.nudPackType.Value = 3;
            frmPack.cmdSize.PerformClick();
            frmGlobalMenus menus = (frmGlobalMenus)Get(lm, "mfrmGlobalMenus");
            menus.cmnuPSize1.PerformClick();
            KGLoadings.clsLoadings load = (KGLoadings.clsLoadings)Get(lm, "mLoading");
            short intID = load.get_intPackingID(1);
            Assert.True(intID > 0);
            Assert.Equal(intID.ToString(), frmPack.Controls.Find("txtPacking1", true)[0].Text);
            // The pictures form shows the frame for type 3 and hides frame 0.
            AlleVan.frmPictures frmPictures = Last<AlleVan.frmPictures>();
            Assert.True(frmPictures.fraPicPacking3.Visible);
            Assert.False(frmPictures.fraPicPacking0.Visible);

            // The case is saved, the loadings are closed and the case is reopened, and the packing
            // ID is still there.
            Call(lm, "MenuClick", (short)17, "");
            Call(lm, "CloseLoadings", false);
            LoadingsMain lmAgain = Open(true);
            Assert.Equal(intID, ((KGLoadings.clsLoadings)Get(lmAgain, "mLoading")).get_intPackingID(1));
        }

        [Fact]
        public void LoadsCopiedFromOneZoneToOthers()
        {
            LoadingsMain lm = Open();
            // The copy dialog is modal, so its answers are queued before the menu click. Zones are
            // numbered from 1 in the dialog: source 1 is zone 0, and 2 to 3 are zones 1 and 2.
            OnModal(f =>
            {
                frmLoadCopy frmCopy = (frmLoadCopy)f;
                frmCopy.medSource.Text = "1";
                frmCopy.medBetween.Text = "2";
                frmCopy.medAnd.Text = "3";
                frmCopy.chkDesign.Checked = false;
                frmCopy.cmdOK.PerformClick();
            });
            Menu(Last<frmLoadsKGT50>(), "mnuCopyLoads").PerformClick();
            KGLoadings.clsLoadings load = (KGLoadings.clsLoadings)Get(lm, "mLoading");
            // Zone 0's rates and densities reach both zones, while zone 1 keeps its own name.
            foreach (short z in new short[] { 1, 2 })
            {
                Assert.Equal(20000, load.get_VapMassRateKgHr(z), 9);
                Assert.Equal(700, load.get_LiqDensKgM3(z), 9);
            }
            Assert.Equal("Bottom", load.get_ZoneName(1));
            Assert.Equal(Last<frmLoadsKGT50>().Controls.Find("txtVaporMassRate0", true)[0].Text, Last<frmLoadsKGT50>().Controls.Find("txtVaporMassRate2", true)[0].Text);
            // The loads screen is usable again once the dialog is gone.
            Assert.True(Last<frmLoadsKGT50>().Enabled);
            // The loads copied into zone 2, which had no data before, are saved and still there
            // after a reopen.
            Menu(Last<frmLoadsKGT50>(), "mnuSave").PerformClick();
            Assert.Equal(20000, ((KGLoadings.clsLoadings)Get(Open(true), "mLoading")).get_VapMassRateKgHr(2), 9);
        }

        [Fact]
        public void ClosingTheCaseClosesItsScreens()
        {
            Open();
            Form frmLoads = Last<frmLoadsKGT50>();
            Menu(frmLoads, "mnuWindowTrayDesign").PerformClick();
            Menu(frmLoads, "mnuWindowMeshpad").PerformClick();
            Last<KGTMeshMain54.frmMesh>().cmdFeed.PerformClick();
            // Tray design, mesh pad and the feed screen opened from the mesh pad all belong to the
            // case.
            Form[] frmCase = { Last<EvviVio.frmTrayDesign>(), Last<KGTMeshMain54.frmMesh>(), Last<PelleTor.frmFeed>() };
            Menu(frmLoads, "mnuSave").PerformClick();
            // Returning to the main window disposes each of these screens.
            Menu(frmLoads, "mnuWindowMain").PerformClick();
            Assert.All(frmCase, f => Assert.True(f.IsDisposed));
            Open(true);
            // A reopened case opens a fresh mesh pad that shows zone 0's name again.
            Menu(Last<frmLoadsKGT50>(), "mnuWindowMeshpad").PerformClick();
            Assert.Equal("Top", Find(Last<KGTMeshMain54.frmMesh>(), "txtZoneName0").Text);
        }

        [Fact]
        public void TrayDetailsAndOffCenterScreensHideWhenClosedAndGoWithTheCase()
        {
            Open();
            Form frmLoads = Last<frmLoadsKGT50>();
            Menu(frmLoads, "mnuWindowTrayDesign").PerformClick();
            Button[] cmdOpen = { (Button)Find(Last<EvviVio.frmTrayDesign>(), "cmdTrayDet"), (Button)Find(Last<EvviVio.frmTrayDesign>(), "cmdOCPos") };
            foreach (Button cmd in cmdOpen) cmd.PerformClick();
            Form[] frmTools = { Last<EvviVio.frmTrayDetails>(), Last<EvviVio.frmOCPosition>() };
            // Closing the tray details and off-centre forms only hides them, and their buttons
            // show the same instances again. They are disposed only when the case closes.
            foreach (Form frm in frmTools) frm.Close();
            Assert.All(frmTools, f => Assert.False(f.Visible));
            foreach (Button cmd in cmdOpen) cmd.PerformClick();
            Assert.All(frmTools, f => Assert.True(f.Visible));
            Menu(frmLoads, "mnuSave").PerformClick();
            Menu(frmLoads, "mnuWindowMain").PerformClick();
            Assert.All(frmTools, f => Assert.True(f.IsDisposed));
        }

        [Fact]
        public void PrintPreviewsFillTheReportWithTheZonesAndAskForTheirReport()
        {
            LoadingsMain lm = Open();
            string strAsked = "";
            // Each report request is recorded as its id, P for a preview, and the report file
            // named on the main object.
            lm.ActivateReportNew += (id, isPreview, main) => strAsked += id + (isPreview ? "P" : "") + ":" + main.strReportFile + " ";
            Call(lm, "ActivatePackings");
            Form frmLoads = Last<frmLoadsKGT50>();
            foreach (string strMenu in new[] { "mnuPreviewTrayDesign", "mnuPreviewTrayResults", "mnuPreviewPacking", "mnuPreviewMeshpad" })
            {
                // Each preview menu item is enabled by hand before it is clicked.
                Menu(frmLoads, strMenu).Enabled = true;
                Menu(frmLoads, strMenu).PerformClick();
                // The report arrays start at index 1, so index 1 holds zone 0 and index 2 holds
                // zone 1. Every preview fills them the same way.
                Assert.Equal("Top", lm.strZoneName[1]);
                Assert.Equal("Bottom", lm.strZoneName[2]);
                Assert.Equal(frmLoads.Controls.Find("txtVaporMassRate0", true)[0].Text, lm.strVapRate[1]);
                Assert.Equal("21-40", lm.strTrayNum[2]);
            }
            // Four requests arrive in menu order, each a preview naming its own report file.
            Assert.Equal("11P:TrayReport.rpt 26P:TrayResults.rpt 1P:PackReport.rpt 15P:MeshReport.rpt ", strAsked);
            // strFileName holds the case name without its folder.
            Assert.Equal("case.kgt", lm.strFileName);
        }
    }
}
