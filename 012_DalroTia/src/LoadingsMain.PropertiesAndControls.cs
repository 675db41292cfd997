/*
 * Exposes the module objects and screens of LoadingsMain through properties, and finds the boxes
 * and labels of each screen by a name built from a prefix and a zone or row index. The setters for
 * the mesh module and the tray, packing and results forms pass the old instance, the new instance
 * and an event list to WireEvents before the field changes. The area-calculator setter moves its
 * AreaExit handler itself. Each screen lookup first picks the large-font or normal form from
 * mGlobalInfo.isLargeFonts, then ctlOn resolves the name on that form.
 */
using System.Windows.Forms;

namespace DalroTia
{
    /// <summary>
    /// The properties over the module fields and the lookups of the boxes and labels of the
    /// screens by their index.
    /// </summary>
    public partial class LoadingsMain
    {
        #region Properties

        private KGTrayCalcDesign.TrDTray TrayStd { get { return _TrayStd; } set { _TrayStd = value; } }
        private KGTrayCalcDesign.TrDTray TrayHP { get { return _TrayHP; } set { _TrayHP = value; } }
        private AlleVan.PackSupport mPackMain { get { return _mPackMain; } set { _mPackMain = value; } }
        /// <summary>
        /// The mesh module's event list is written inline here, while the forms share the
        /// TRAY_DESIGN_EVENTS, TRAY_RESULTS_EVENTS and PACKING_EVENTS constants.
        /// </summary>
        private KGTMeshMain54.MeshSupport mMeshMain { get { return _mMeshMain; } set { WireEvents(_mMeshMain, value, "UpdateLoadings=MeshUpdateLoadings PrintMeshReport"); _mMeshMain = value; } }
        private EvviVio.frmTrayDesign mfrmTrayDesign { get { return _mfrmTrayDesign; } set { WireEvents(_mfrmTrayDesign, value, TRAY_DESIGN_EVENTS); _mfrmTrayDesign = value; } }
        private EvviVio.frmTrayDesignXL mfrmTrayDesignXL { get { return _mfrmTrayDesignXL; } set { WireEvents(_mfrmTrayDesignXL, value, TRAY_DESIGN_EVENTS); _mfrmTrayDesignXL = value; } }
        private EvviVio.frmTrayResults mfrmTrayResults { get { return _mfrmTrayResults; } set { WireEvents(_mfrmTrayResults, value, TRAY_RESULTS_EVENTS); _mfrmTrayResults = value; } }
        private EvviVio.frmTrayResultsXL mfrmTrayResultsXL { get { return _mfrmTrayResultsXL; } set { WireEvents(_mfrmTrayResultsXL, value, TRAY_RESULTS_EVENTS); _mfrmTrayResultsXL = value; } }
        private EvviVio.frmTrayHPTResults mfrmTrayHPTResults { get { return _mfrmTrayHPTResults; } set { WireEvents(_mfrmTrayHPTResults, value, TRAY_RESULTS_EVENTS); _mfrmTrayHPTResults = value; } }
        private EvviVio.frmTrayHPTResultsXL mfrmTrayHPTResultsXL { get { return _mfrmTrayHPTResultsXL; } set { WireEvents(_mfrmTrayHPTResultsXL, value, TRAY_RESULTS_EVENTS); _mfrmTrayHPTResultsXL = value; } }
        private AlleVan.frmPack mfrmPacking { get { return _mfrmPacking; } set { WireEvents(_mfrmPacking, value, PACKING_EVENTS); _mfrmPacking = value; } }
        private AlleVan.frmPackXL mfrmPackingXL { get { return _mfrmPackingXL; } set { WireEvents(_mfrmPackingXL, value, PACKING_EVENTS); _mfrmPackingXL = value; } }

        /// <summary>
        /// AreaExit takes the area calculator's result back into the zone when it is closed.
        /// </summary>
        private PelleTor.AreaCalc mAreaCalc
        {
            get
            {
                return _mAreaCalc;
            }

            set
            {
                // A new delegate is made on each set, but removing it still works because
                // delegates to the same method on the same target compare equal.
                PelleTor.AreaCalc.AreaExitEventHandler AreaExitEvent = AreaExit;
                if (_mAreaCalc != null)
                {
                    // Detaching before replacing stops a discarded calculator from still calling
                    // AreaExit on this object.
                    _mAreaCalc.AreaExit -= AreaExitEvent;
                }

                _mAreaCalc = value;
                if (_mAreaCalc != null)
                {
                    _mAreaCalc.AreaExit += AreaExitEvent;
                }
            }
        }

        /// <summary>
        /// A module's screens are activated once they have been made (the Defined flags).
        /// </summary>
        private bool isTrayDesignActivated { get { return isTrayDefined; } }
        /// <summary>
        /// Each activated flag only mirrors its Defined flag and keeps no state of its own.
        /// </summary>
        private bool isTrayResultsActivated { get { return isTrayResultsDefined; } }
        private bool isTrayHPTResultsActivated { get { return isTrayHPTResultsDefined; } }
        private bool isPackingActivated { get { return isPackingDefined; } }
        private bool isMeshActivated { get { return isMeshDefined; } }

        /// <summary>
        /// The zone (0 to 4) whose box last had the cursor, for which the modules open.
        /// </summary>
        private short intLoadIndex;

        private string strVersionNumber { get { return mGlobalInfo.strVersionNumber; } }

        /// <summary>
        /// The case file open, with its folder.
        /// </summary>
        private string strActiveFileName
        {
            get { return mGlobalInfo.strActiveFileName; }
            // The name is written to the shared mGlobalInfo, so every reader of
            // mGlobalInfo.strActiveFileName sees the change.
            set { mGlobalInfo.strActiveFileName = value; }
        }

        #endregion

        #region Control lookups

        /// <summary>
        /// The cast gives the conditional a common type, so both the large-font and normal loads
        /// screens must be LoadsScreen instances.
        /// </summary>
        private LoadsScreen frmLoads { get { return mGlobalInfo.isLargeFonts ? (LoadsScreen)mfrmLoadingsXL : mfrmLoadings; } }
        private Form frmTray { get { return mGlobalInfo.isLargeFonts ? (Form)mfrmTrayDesignXL : mfrmTrayDesign; } }
        private Form frmTrayRes { get { return mGlobalInfo.isLargeFonts ? (Form)mfrmTrayResultsXL : mfrmTrayResults; } }
        private Form frmTrayHPT { get { return mGlobalInfo.isLargeFonts ? (Form)mfrmTrayHPTResultsXL : mfrmTrayHPTResults; } }
        private Form frmPack { get { return mGlobalInfo.isLargeFonts ? (Form)mfrmPackingXL : mfrmPacking; } }
        /// <summary>
        /// The mesh forms are read from their backing fields directly, because no properties are
        /// declared for them here.
        /// </summary>
        private Form frmMesh { get { return mGlobalInfo.isLargeFonts ? (Form)_mfrmMeshXL : _mfrmMesh; } }

        /// <summary>
        /// The control the form holds under the member strName (its designer names some controls
        /// through hidden strings), else the control of that name on the form, or null where it
        /// has none.
        /// </summary>
        private static Control ctlOn(Form frm, string strName)
        {
            // Public and non-public instance properties are both searched, so a designer member
            // exposed only privately is still found.
            System.Reflection.PropertyInfo prp = frm.GetType().GetProperty(strName, System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic);
            // A property that holds null or a non-Control value falls through to the name search
            // below.
            if (prp != null && prp.GetValue(frm, null) is Control ctl) return ctl;
            // Passing true searches nested containers as well; if several controls share the name,
            // the first one found is returned.
            Control[] ctlFound = frm.Controls.Find(strName, true);
            return ctlFound.Length > 0 ? ctlFound[0] : null;
        }

        /// <summary>
        /// The box of load field intLoadFieldCode (LoadsScreen.LOAD_CODES) of zone intIndex.
        /// </summary>
        private TextBox txtLoadField(short intLoadFieldCode, short intIndex)
        {
            // If the code is not in LOAD_CODES, IndexOf returns -1 and the array access throws.
            // For example, if code 2 sits at position k, zone 3 resolves to "txt" + LOAD_SETS[k] +
            // "3".
            return (TextBox)ctlOn(frmLoads, "txt" + LoadsScreen.LOAD_SETS[System.Array.IndexOf(LoadsScreen.LOAD_CODES, intLoadFieldCode)] + intIndex);
        }

        /// <summary>
        /// Codes 1, 2 and 92 must each appear in LOAD_CODES for these three boxes to resolve.
        /// </summary>
        private TextBox txtZoneName(short i) { return txtLoadField(1, i); }
        private TextBox txtDescription(short i) { return txtLoadField(2, i); }
        private TextBox txtTrayNumber(short i) { return txtLoadField(92, i); }

        /// <summary>
        /// The TextBox casts yield null when ctlOn finds nothing, but throw InvalidCastException
        /// when the control found is not a TextBox.
        /// </summary>
        private TextBox txtTray(short i) { return (TextBox)ctlOn(frmTray, "txtTray" + i); }
        private TextBox txtDcmSide(short i) { return (TextBox)ctlOn(frmTray, "txtDcmSide" + i); }
        private TextBox txtDcmCenter(short i) { return (TextBox)ctlOn(frmTray, "txtDcmCenter" + i); }
        private TextBox txtDcmOffCenter(short i) { return (TextBox)ctlOn(frmTray, "txtDcmOffcenter" + i); }
        private TextBox txtHeaderTray(short i) { return (TextBox)ctlOn(frmTray, "txtHeader" + i); }
        /// <summary>
        /// Labels and panels are returned as plain Control, so no cast can fail whatever type the
        /// form uses.
        /// </summary>
        private Control lblTrayNum(short i) { return ctlOn(frmTray, "lblTrayNum" + i); }
        private Control lblLoad(short i) { return ctlOn(frmTray, "lblLoad" + i); }

        private TextBox txtZoneNameTray(short i) { return (TextBox)ctlOn(frmTrayRes, "txtZoneName" + i); }
        private TextBox txtDescriptionTray(short i) { return (TextBox)ctlOn(frmTrayRes, "txtDescription" + i); }
        private TextBox txtTrayNumberTray(short i) { return (TextBox)ctlOn(frmTrayRes, "txtTrayNumber" + i); }
        private Control pnlLoadTray(short i) { return ctlOn(frmTrayRes, "pnlLoad" + i); }
        private Control lblLineName(short i) { return ctlOn(frmTrayRes, "lblLineName" + i); }
        /// <summary>
        /// ResetTrayResFields passes the row number minus three, so rows 20 to 22 reach units
        /// labels 17 to 19.
        /// </summary>
        private Control lblUnitsTrayResults(short i) { return ctlOn(frmTrayRes, "lblUnits" + i); }
        private Control lblTurndown(short i) { return ctlOn(frmTrayRes, "lblTurndown" + i); }
        private Control lblUnitReference(short i) { return ctlOn(frmTrayRes, "lblUnitReference" + i); }
        private Control lblEq13Flood(short i) { return ctlOn(frmTrayRes, "lblEq13Flood" + i); }

        /// <summary>
        /// These names repeat the prefixes of the tray-results lookups; only the form chosen by
        /// frmTrayHPT tells them apart.
        /// </summary>
        private TextBox txtZoneNameTrayHPT(short i) { return (TextBox)ctlOn(frmTrayHPT, "txtZoneName" + i); }
        private TextBox txtDescriptionTrayHPT(short i) { return (TextBox)ctlOn(frmTrayHPT, "txtDescription" + i); }
        private TextBox txtTrayNumberTrayHPT(short i) { return (TextBox)ctlOn(frmTrayHPT, "txtTrayNumber" + i); }
        private Control pnlLoadTrayHPT(short i) { return ctlOn(frmTrayHPT, "pnlLoad" + i); }
        private TextBox txtCapacityTrayHPT(short i) { return (TextBox)ctlOn(frmTrayHPT, "txtCapacity" + i); }
        private TextBox txtPressureDropTrayHPT(short i) { return (TextBox)ctlOn(frmTrayHPT, "txtPressureDrop" + i); }
        private TextBox txtPressureDropAbsTrayHPT(short i) { return (TextBox)ctlOn(frmTrayHPT, "txtPressureDropAbs" + i); }
        /// <summary>
        /// DisplayHPTResults only ever shows this button, and the caller is left to hide it.
        /// </summary>
        private Control btnWarningTrayHPT(short i) { return ctlOn(frmTrayHPT, "btnWarning" + i); }

        private TextBox txtZoneNamePack(short i) { return (TextBox)ctlOn(frmPack, "txtZoneName" + i); }
        private TextBox txtDescriptionPack(short i) { return (TextBox)ctlOn(frmPack, "txtDescription" + i); }
        private TextBox txtTrayNumberPack(short i) { return (TextBox)ctlOn(frmPack, "txtTrayNumber" + i); }
        /// <summary>
        /// The mesh lookups go through frmMesh, which reads the mesh form fields rather than
        /// properties with wired events.
        /// </summary>
        private TextBox txtZoneNameMesh(short i) { return (TextBox)ctlOn(frmMesh, "txtZoneName" + i); }
        private TextBox txtDescriptionMesh(short i) { return (TextBox)ctlOn(frmMesh, "txtDescription" + i); }
        private TextBox txtAreaMesh(short i) { return (TextBox)ctlOn(frmMesh, "txtArea" + i); }

        #endregion
    }
}
