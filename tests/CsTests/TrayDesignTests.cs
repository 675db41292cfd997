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
    /// 012 DalroTia with 007's tray design screen: a tray given on the screen is rated and kept
    /// with its case.
    /// </summary>
    public class TrayDesignTests
    {
        private readonly string strFolder = Path.Combine(Path.GetTempPath(), "traydesign-" + Guid.NewGuid().ToString("N"));
        private string strFile => Path.Combine(strFolder, "case.kgt");

        private LoadingsMain Open(bool isLargeFonts = false)
        {
            if (!File.Exists(strFile))
            {
                Directory.CreateDirectory(strFolder);
                string[] strLines = { "NMPX = Q-300", "ZONE = 0", "ZOID = Top", "WVXX = 20000", "DVXX = 3", "VLXX = 30000", "DLXX = 700", "XMUV = 0.01",
                    "LVIX = 0.3", "STNX = 20", "$ENDZONE", "ZONE = 1", "ZOID = Bottom", "WVXX = 12000", "DVXX = 2", "VLXX = 15000", "DLXX = 800",
                    "STNX = 25", "$ENDZONE", "$OUT", "$ENDF" };
                File.WriteAllLines(strFile, strLines.Select(s => "\"" + s + "\""));
            }
            LoadingsMain lm = new LoadingsMain { mGlobalInfo = new GlobalInfo { strActiveFileName = strFile, strVersionNumber = "5.4", isLargeFonts = isLargeFonts } };
            lm.InitializeMain(strFolder);
            (isLargeFonts ? Application.OpenForms.OfType<LoadsForm>().Last() : frmLoads).Menu.MenuItems.Cast<MenuItem>().SelectMany(m => m.MenuItems.Cast<MenuItem>()).First(m => m.Name == "mnuWindowTrayDesign").PerformClick();
            Application.DoEvents();
            return lm;
        }

        private static Form frmLoads => Application.OpenForms.OfType<frmLoadsKGT50>().Last();
        private static EvviVio.frmTrayDesign frmDesign => Application.OpenForms.OfType<EvviVio.frmTrayDesign>().Last();
        private static TrDTray Tray(LoadingsMain lm) => (TrDTray)typeof(LoadingsMain).GetProperty("TrayStd", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(lm);

        /// <summary>
        /// Types a value into a box of the design screen and leaves it, as a user does.
        /// </summary>
        private static void Type(string strBox, string strText, Form frm = null)
        {
            TextBox txt = (TextBox)(frm ?? frmDesign).Controls.Find(strBox, true)[0];
            txt.Focus();
            typeof(Control).GetMethod("OnKeyPress", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(txt, new object[] { new KeyPressEventArgs(strText[0]) });
            txt.Text = strText;
            typeof(Control).GetMethod("OnLeave", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(txt, new object[] { EventArgs.Empty });
        }

        /// <summary>
        /// Presses a key in a box of the design screen, as a user does.
        /// </summary>
        private static void Press(Control ctl, Keys intKey)
        {
            typeof(Control).GetMethod("OnKeyDown", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(ctl, new object[] { new KeyEventArgs(intKey) });
        }

        /// <summary>
        /// A one-pass valve tray with its side downcomer but no clearance, as the screen gives it.
        /// </summary>
        private void GiveTray()
        {
            Type("txtTray0", "2");
            Type("txtTray5", "0.6");
            frmDesign.cboPasses.SelectedIndex = 0;
            frmDesign.cboTrayType.SelectedIndex = 0;
            frmDesign.cboValveType.SelectedIndex = 1;
            Assert.Equal("8736", frmDesign.txtMessage.Text);
            Type("txtDcmSide0", "0.3");
            Type("txtDcmSide1", "0.3");
            Type("txtDcmSide7", "1.4");
            Type("txtDcmSide2", "0.05");
        }

        [Fact]
        public void ATrayGivenOnTheDesignScreenIsRated()
        {
            LoadingsMain lm = Open();
            GiveTray();
            TrDTray tray = Tray(lm);
            Assert.True(tray.isGeometryOK);
            Assert.Equal(0.3, tray.DcmSide.TopWdtM / lm.mUConv.LengthConversionFactor, 6);
            Assert.Equal(1, tray.intPasses);
            // The design stops on the valves of this valve type, and the screen says why.
            Assert.Equal(tray.strDesignMsg, frmDesign.txtMessage.Text);
            Assert.NotEqual("9214", frmDesign.txtMessage.Text);

            double dblClearanceM = tray.DcmSide.ClearanceM;
            frmDesign.mnuEstimateDowncomers.PerformClick();
            Assert.NotEqual(dblClearanceM, tray.DcmSide.ClearanceM);
            Assert.Equal(Microsoft.VisualBasic.Strings.Format(tray.DcmSide.ClearanceM / lm.mUConv.HeightConversionFactor, "0.000"), frmDesign.txtDcmSide16.Text);

            // The first valve type goes on into the hydraulics, where the hidden-value stand-in
            // stops the wet pressure drop (README).
            Exception e = Assert.Throws<IndexOutOfRangeException>(() => frmDesign.cboValveType.SelectedIndex = 0);
            Assert.Contains("TrayHydrCalc", e.StackTrace);
            // The geometry passed, so the valves' message of the other type is gone.
            Assert.Equal("", tray.strDesignMsg);

            frmDesign.Activate();
            frmDesign.cmdClose.PerformClick();
            Assert.False(frmDesign.Visible);
            Assert.True(frmLoads.Visible);
        }

        /// <summary>
        /// A TRITON tray picked on the design screen, in either font size, is still the one shown
        /// there once the packing screen has reset the menus.
        /// </summary>
        [Theory]
        [InlineData(false)]
        [InlineData(true)]
        public void AnHPTrayPickedStaysShownWhenTheMenusAreReset(bool isLargeFonts)
        {
            LoadingsMain lm = Open(isLargeFonts);
            Form frm = Application.OpenForms.Cast<Form>().Last(f => f.Visible && (f is EvviVio.frmTrayDesign || f is EvviVio.frmTrayDesignXL));
            ComboBox Combo(string strName) => (ComboBox)frm.Controls.Find(strName, true)[0];
            Type("txtTray0", "2", frm);
            Type("txtTray5", "0.6", frm);
            Combo("cboPasses").SelectedIndex = 0;
            Combo("cboValveType").SelectedIndex = 1;
            foreach (var (strBox, strText) in new[] { ("txtDcmSide0", "0.3"), ("txtDcmSide1", "0.3"), ("txtDcmSide7", "1.4"), ("txtDcmSide2", "0.05") })
                Type(strBox, strText, frm);
            Assert.Equal(5, Combo("cboTrayType").Items.Count);
            // Rating the HP tray stops in the hidden-value stand-in (README), after it is chosen.
            Assert.Throws<IndexOutOfRangeException>(() => Combo("cboTrayType").SelectedIndex = 2);
            typeof(LoadingsMain).GetMethod("ActivatePackings", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(lm, null);
            Assert.Equal("TRITON®", Combo("cboTrayType").Text);
        }

        [Fact]
        public void UpAndEnterOnAFourPassTrayPassTheOffCenterNumbersThatNoBoxHas()
        {
            Open();
            frmDesign.cboPasses.SelectedIndex = 3;
            foreach (var (strBox, intKey, strNext) in new[] { ("txtDcmOffcenter33", Keys.Up, "txtDcmOffcenter24"), ("txtDcmOffcenter43", Keys.Enter, "txtDcmCenter0") })
            {
                Control txt = frmDesign.Controls.Find(strBox, true)[0];
                txt.Focus();
                Press(txt, intKey);
                Assert.Equal(strNext, frmDesign.ActiveControl.Name);
            }
        }

        [Fact]
        public void EnterFromTheDiameterOnAOnePassTrayWalksTheTrayBoxesToTheSideDowncomer()
        {
            Open();
            frmDesign.cboPasses.SelectedIndex = 0;
            frmDesign.txtTray0.Focus();
            var strWalk = new System.Collections.Generic.List<string> { frmDesign.ActiveControl.Name };
            while (strWalk.Count < 15 && strWalk.Last().StartsWith("txtTray"))
            {
                Press(frmDesign.ActiveControl, Keys.Enter);
                strWalk.Add(frmDesign.ActiveControl.Name);
            }
            Assert.Equal("txtTray0 txtTray1 txtTray2 txtTray3 txtTray4 txtTray10 txtTray5 txtTray6 txtDcmSide0", string.Join(" ", strWalk));
        }

        [Fact]
        public void UpFromTheTopOfTheCenterAndOffCenterColumnsGoesToTheSideColumn()
        {
            Open();
            foreach (var (intPasses, strBox) in new[] { (1, "txtDcmCenter0"), (3, "txtDcmOffcenter0") })
            {
                frmDesign.cboPasses.SelectedIndex = intPasses;
                Control txt = frmDesign.Controls.Find(strBox, true)[0];
                txt.Focus();
                Press(txt, Keys.Up);
                Assert.StartsWith("txtDcmSide", frmDesign.ActiveControl.Name);
            }
        }

        [Fact]
        public void ATrayDesignIsKeptWithItsCase()
        {
            LoadingsMain lm = Open();
            GiveTray();
            Type("txtDcmSide16", "0.04");
            frmDesign.mnuSave.PerformClick();
            typeof(LoadingsMain).GetMethod("CloseLoadings", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(lm, new object[] { false });

            LoadingsMain lmAgain = Open();
            TrDTray tray = Tray(lmAgain);
            Assert.Equal(2, tray.TowerDiameterM / lmAgain.mUConv.TwrDiaConversionFactor, 6);
            Assert.Equal("0.300", frmDesign.txtDcmSide0.Text);
            Assert.Equal("1.400", frmDesign.txtDcmSide7.Text);
            Assert.Equal("0.040", frmDesign.txtDcmSide16.Text);
            Assert.Equal("0.60", frmDesign.txtTray5.Text);
            Assert.Equal(0, frmDesign.cboPasses.SelectedIndex);
            Assert.True(tray.isGeometryOK);

            // The tray design report shows the downcomer as the screen does; no center one.
            frmDesign.mnuPreviewTrayDesign.PerformClick();
            Assert.Equal(new[] { "0.300", "0.300", "0.050", "0.040", lmAgain.strLengthUnit, "" },
                new[] { lmAgain.strTop[1], lmAgain.strBottom[1], lmAgain.strWeirHt[1], lmAgain.strClearance[1], lmAgain.strL[1], lmAgain.strL[2] });
            // and the tray's own lines in the units shown, captioned as the screens caption them.
            Assert.Equal(new[] { "1.400", "Weir length", "Valves", "Valve Quantity", Microsoft.VisualBasic.Strings.Format(tray.FlowPathLgtFull, "0.000"),
                Microsoft.VisualBasic.Strings.Format(tray.ActiveArea, "0.000"), "CFactor" }, new[] { lmAgain.strWeirLengthValue, lmAgain.strWeirLengthName,
                lmAgain.strValveType, lmAgain.strValveCountName, lmAgain.strFlowPathValue, lmAgain.strActiveAreaValue, lmAgain.strCFactorName });
        }
    }
}
