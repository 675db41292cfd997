/*
 * Drives the loadings hub through its real Windows Forms screens. Each test writes a two-zone case
 * file, in quoted lines, into its own temporary folder and opens it through
 * LoadingsMain.InitializeMain. It then acts on the newest loads screen as a user would: it focuses
 * boxes, raises their protected key handlers by reflection and clicks menu items. Results are read
 * back from the boxes, from the loadings object in stored units, and from the case file after a
 * save. A value typed in display units is checked against the stored value through the unit
 * conversion factor.
 */
using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using AlleRio;
using DalroTia;
using Xunit;

namespace CsTests
{
    /// <summary>
    /// 012 DalroTia: the loadings hub, its case file and its loads screens.
    /// </summary>
    public class LoadingsTests
    {
        /// <summary>
        /// xUnit builds a new instance for each test, so each test writes and reopens its cases in
        /// a fresh folder named by a new Guid, and no two tests share a case file.
        /// </summary>
        private readonly string strFolder = Path.Combine(Path.GetTempPath(), "loads-" + Guid.NewGuid().ToString("N"));

        /// <summary>
        /// A case with two zones, written as the generic import writes one.
        /// </summary>
        private string MakeCase(string strName)
        {
            Directory.CreateDirectory(strFolder);
            // Zone 0 carries the limit lines VSFX, LSFX, LMAX and LMIN, and zone 1 does not. Each
            // zone runs from its ZONE line to $ENDZONE.
            string[] strLines = {
                "VERSION = EVROVEL-DESIGN 4.8.2", "NMPX = Q-100", "NMZX = Acme", "NMUX = JD", "NMTX = C-101", "NMRX = A",
                "NMCX = Base", "NCQX = TRAY", "ZONE = 0", "ZOID = Top", "ZDSC = Rectifying", "ZTBN = 1-20", "WVXX = 10000",
                "DVXX = 2.5", "VLXX = 8000", "DLXX = 700", "XMUV = 0.01", "LVIX = 0.3", "STNX = 20", "VSFX = 110", "LSFX = 60",
                "LMAX = 110", "LMIN = 60", "$ENDZONE", "ZONE = 1", "ZOID = Bottom", "ZDSC = Stripping", "ZTBN = 21-40",
                "WVXX = 12000", "DVXX = 3", "VLXX = 15000", "DLXX = 800", "XMUV = 0.012", "LVIX = 0.25", "STNX = 25", "$ENDZONE", "$OUT", "$ENDF" };
            string strFile = Path.Combine(strFolder, strName);
            // Every line is stored inside double quotes, the form the save tests later look for in
            // the written file.
            File.WriteAllLines(strFile, strLines.Select(s => "\"" + s + "\""));
            return strFile;
        }

        private LoadingsMain Open(string strFile)
        {
            // GlobalInfo names the case and version before InitializeMain runs, and the screens
            // then show that file's zones.
            LoadingsMain lm = new LoadingsMain { mGlobalInfo = new GlobalInfo { strActiveFileName = strFile, strVersionNumber = "5.4" } };
            lm.InitializeMain(strFolder);
            // The screen is activated and pending window messages are run, so the focus changes
            // made by the helpers below take effect.
            Screen.Activate();
            Application.DoEvents();
            return lm;
        }

        /// <summary>
        /// Tests open several cases and earlier loads screens can stay open, so the last one in
        /// OpenForms is the one acted on.
        /// </summary>
        private static Form Screen => Application.OpenForms.OfType<frmLoadsKGT50>().Last();
        /// <summary>
        /// Searches nested containers and takes the first match. A name that is not found throws an
        /// index exception.
        /// </summary>
        private static TextBox Box(string strName) => (TextBox)Screen.Controls.Find(strName, true)[0];
        /// <summary>
        /// Looks only one level below the menu bar, at each top menu's own items and not at their
        /// submenus.
        /// </summary>
        private static MenuItem Menu(string strName) => Screen.Menu.MenuItems.Cast<MenuItem>().SelectMany(m => m.MenuItems.Cast<MenuItem>()).First(m => m.Name == strName);
        /// <summary>
        /// Uses the format the boxes show numbers in, with at least one and at most four decimals,
        /// so 25 gives "25.0" and 0.5 gives "0.5".
        /// </summary>
        private static string Shown(double dblValue) => dblValue.ToString("0.0###", CultureInfo.InvariantCulture);
        /// <summary>
        /// Reaches a non-public instance method by name alone, such as a control's protected
        /// OnKeyDown or LoadingsMain's private SaveCaseAs.
        /// </summary>
        private static object Call(object obj, string strMethod, params object[] args) =>
            obj.GetType().GetMethod(strMethod, BindingFlags.Instance | BindingFlags.NonPublic).Invoke(obj, args);

        /// <summary>
        /// Types into a box as a user does: focus, a key press, the text, then a key down.
        /// </summary>
        private static void Type(TextBox txt, string strText, Keys intKey)
        {
            // Focusing first and running messages lets the box's enter handling finish before any
            // key arrives.
            txt.Focus();
            Application.DoEvents();
            // The key press with the first character comes before the text is set, the order a
            // keyboard gives. The closing key down carries the navigation key that moves focus.
            Call(txt, "OnKeyPress", new KeyPressEventArgs(strText[0]));
            txt.Text = strText;
            Call(txt, "OnKeyDown", new KeyEventArgs(intKey));
            Application.DoEvents();
        }

        [Fact]
        public void OpeningACaseShowsEachZone()
        {
            LoadingsMain lm = Open(MakeCase("two.kgt"));
            Assert.Equal("Top", Box("txtZoneName0").Text);
            Assert.Equal("Stripping", Box("txtDescription1").Text);
            Assert.Equal("21-40", Box("txtTrayNumber1").Text);
            // Boxes show the stored rate divided by the unit factor, so the expected text is built
            // the same way rather than as a fixed number.
            Assert.Equal(Shown(10000 / lm.mUConv.MassRateConversionFactor), Box("txtVaporMassRate0").Text);
            Assert.Equal(Shown(800 / lm.mUConv.LiqDensityConversionFactor), Box("txtLiquidDensity1").Text);
            Assert.Equal("25.0", Box("txtSurfaceTension1").Text);
            // The screen has a third zone column, which stays empty because the case holds only
            // zones 0 and 1.
            Assert.Equal("", Box("txtZoneName2").Text);
            // The window caption carries the case's NMPX value.
            Assert.Contains("Q-100", Screen.Text);
        }

        [Fact]
        public void EditingLoadsStoresThemMovesOnAndWarns()
        {
            LoadingsMain lm = Open(MakeCase("edit.kgt"));
            // Enter moves down the zone's column to vapour density, and the typed 12000 is stored
            // multiplied by the mass-rate factor.
            Type(Box("txtVaporMassRate0"), "12000", Keys.Enter);
            Assert.Same(Box("txtVaporDensity0"), Screen.ActiveControl);
            Assert.Equal(12000 * lm.mUConv.MassRateConversionFactor, lm.mLoading.get_VapMassRateKgHr(0, ""), 6);

            // 100 kg/m3 is 6.2 lb/ft3, under the 18 lb/ft3 of the liquid density range.
            TextBox txt = Box("txtLiquidDensity1");
            // The text is 100 kg/m3 in display units, and Up moves to the field above in the same
            // zone.
            Type(txt, Shown(100 / lm.mUConv.LiqDensityConversionFactor), Keys.Up);
            Assert.Same(Box("txtLiquidMassRate1"), Screen.ActiveControl);
            Assert.Equal(100, lm.mLoading.get_LiqDensKgM3(1, ""), 2);
            // The out-of-range value is still stored, but it is marked by a bold font and a
            // tooltip, and only on the box that holds it.
            Assert.True(txt.Font.Bold);
            Assert.Equal("Value exceeds design limit.", ((LoadsScreen)Screen).ToolTip1.GetToolTip(txt));
            Assert.False(Box("txtLiquidDensity0").Font.Bold);

            Box("txtSurfaceTension0").Focus();
            // Right moves to the same field of the next zone, so the zones run across the screen
            // as columns.
            Call(Box("txtSurfaceTension0"), "OnKeyDown", new KeyEventArgs(Keys.Right));
            Assert.Same(Box("txtSurfaceTension1"), Screen.ActiveControl);
        }

        [Fact]
        public void SaveSaveAsReopenNewCaseAndRecentFiles()
        {
            string strFile = MakeCase("save.kgt");
            LoadingsMain lm = Open(strFile);
            Type(Box("txtLiquidViscosity1"), "0.5", Keys.Down);
            Menu("mnuSave").PerformClick();
            string strCopy = Path.Combine(strFolder, "copy.kgt");
            // SaveCaseAs takes a bare name and writes name.kgt into the case's folder, keeping the
            // header lines in their quoted form.
            Call(lm, "SaveCaseAs", "copy");
            Assert.True(File.Exists(strCopy));
            Assert.Contains("\"NMZX = Acme\"", File.ReadAllLines(strCopy));
            Assert.Contains("\"$ENDF\"", File.ReadAllLines(strCopy));

            // A new case empties the zone boxes.
            Menu("mnuNewCase").PerformClick();
            Assert.Equal("", Box("txtZoneName0").Text);
            Assert.Equal("", Box("txtVaporMassRate0").Text);

            // Reopening the first file shows the viscosity that mnuSave wrote before the save-as,
            // next to the zone data as read.
            LoadingsMain lmAgain = Open(strFile);
            Assert.Equal(0.5, lmAgain.mLoading.get_LiqVisc(1, ""), 9);
            Assert.Equal("0.5", Box("txtLiquidViscosity1").Text);
            Assert.Equal("Bottom", Box("txtZoneName1").Text);

            // Three more cases are opened in turn. The recent-files menu lists the latest first,
            // numbered with & access keys, which leaves save.kgt fourth.
            string[] strMore = { MakeCase("c.kgt"), MakeCase("d.kgt"), MakeCase("e.kgt") };
            foreach (string s in strMore) Call(lmAgain, "OpenCase", s);
            string[] strShown = Enumerable.Range(1, 4).Select(n => Menu("mnuSavedFile" + n).Text).ToArray();
            Assert.Equal(new[] { "&1 e.kgt", "&2 d.kgt", "&3 c.kgt", "&4 save.kgt" }, strShown);
            // Clicking a recent entry reopens that case.
            Menu("mnuSavedFile4").PerformClick();
            Assert.Equal("0.5", Box("txtLiquidViscosity1").Text);
        }

        [Fact]
        public void KeptLinesStayInTheirZoneAfterAnEmptyZone()
        {
            string strFile = MakeCase("gap.kgt");
            // Zone 1 is renumbered 2 and followed by a PKTY line the screens do not show, which
            // leaves zone 1 empty. Two open-and-save rounds then follow.
            File.WriteAllText(strFile, File.ReadAllText(strFile).Replace("ZONE = 1\"", "ZONE = 2\"\n\"PKTY = 9\""));
            Open(strFile);
            Menu("mnuSave").PerformClick();
            Open(strFile);
            Menu("mnuSave").PerformClick();
            string[] strLines = File.ReadAllLines(strFile);
            // Saved zone lines have no spaces around =, while the kept line keeps its own spacing
            // and still comes right after its zone line.
            Assert.Equal(Array.IndexOf(strLines, "\"ZONE=2\"") + 1, Array.IndexOf(strLines, "\"PKTY = 9\""));
        }

        [Fact]
        public void EnterThroughBoxesWithoutTypingKeepsTheSavedRates()
        {
            string strFile = MakeCase("enter.kgt");
            Open(strFile);
            TextBox txt = Box("txtTrayNumber0");
            txt.Focus();
            Application.DoEvents();
            // Enter moves on, and its key press comes after, to the box it was typed in.
            Call(txt, "OnKeyDown", new KeyEventArgs(Keys.Enter));
            // The carriage-return key press reaches the first box after focus has already left it,
            // and a second Enter follows on the box that is now active.
            Call(txt, "OnKeyPress", new KeyPressEventArgs('\r'));
            Call(Screen.ActiveControl, "OnKeyDown", new KeyEventArgs(Keys.Enter));
            Menu("mnuSave").PerformClick();
            // The rate is exactly 10000 after save and reopen, so passing through boxes without
            // typing writes nothing back from their shown text.
            Assert.Equal(10000, Open(strFile).mLoading.get_VapMassRateKgHr(0, ""));
        }

        [Fact]
        public void UnitsEnglishMetricAndCustomConvertTheLoads()
        {
            LoadingsMain lm = Open(MakeCase("units.kgt"));
            // After both the English and the metric switch, the box shows the stored 12000 divided
            // by the factor then in force.
            Menu("mnuUnitsEnglish").PerformClick();
            Assert.Equal(Shown(12000 / lm.mUConv.MassRateConversionFactor), Box("txtVaporMassRate1").Text);
            Menu("mnuUnitsMetric").PerformClick();
            string strMetric = Box("txtVaporMassRate1").Text;
            Assert.Equal(Shown(12000 / lm.mUConv.MassRateConversionFactor), strMetric);

            // UpdateCaseUnits opens the units dialog. Choosing another mass-rate unit there
            // changes only the shown text, and the stored kg/hr value stays 12000.
            Call(lm, "UpdateCaseUnits", (short)9, "PACK");
            VelteRio.frmUnits frm = Application.OpenForms.OfType<VelteRio.frmUnits>().Last();
            frm.cboMassRate.SelectedIndex = 3;
            frm.cmdOK.PerformClick();
            Assert.Equal(Shown(12000 / lm.mUConv.MassRateConversionFactor), Box("txtVaporMassRate1").Text);
            Assert.NotEqual(strMetric, Box("txtVaporMassRate1").Text);
            Assert.Equal(12000, lm.mLoading.get_VapMassRateKgHr(1, ""), 9);
        }

        [Fact]
        public void ClosingTheCaseReturnsToTheQuoteListOrExits()
        {
            LoadingsMain lm = Open(MakeCase("close.kgt"));
            short[] intReturn = null;
            string strReturned = null;
            // ModuleReturn reports the module and activation numbers and the case's file name
            // without its folder.
            lm.ModuleReturn += (intModule, intActivate, strFile) => { intReturn = new[] { intModule, intActivate }; strReturned = strFile; };
            Form frm = Screen;
            // Returning to the main window raises (0, 0) and disposes the loads screen.
            Menu("mnuWindowMain").PerformClick();
            Assert.Equal(new short[] { 0, 0 }, intReturn);
            Assert.Equal("close.kgt", strReturned);
            Assert.True(frm.IsDisposed);

            Open(MakeCase("exit.kgt")).ModuleReturn += (intModule, intActivate, strFile) => intReturn = new[] { intModule, intActivate };
            // Exit raises (0, 1) instead.
            Menu("mnuExit").PerformClick();
            Assert.Equal(new short[] { 0, 1 }, intReturn);
        }
    }
}
