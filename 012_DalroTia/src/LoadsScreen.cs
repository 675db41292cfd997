/*
 * Builds the loadings form at run time from its own strings and arrays, sizing everything from the
 * one font size that the subclass constructor passes in. The constructor turns MENUS and SUBMENUS
 * into the main menu through AddItems. It then lays out one label and five zone boxes for each
 * LOAD_SETS entry, adds the three option buttons and sets the client size to fit. Handlers are
 * never wired by name in code: Join looks up methods on the running subclass by name and connects
 * any it finds, so a correctly named and typed method is enough to hook one up. User actions leave
 * the form only through the events, which are raised from the protected delegate fields.
 */
using System;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;

namespace DalroTia
{
    /// <summary>
    /// What the two loadings screens share: the events their handlers raise, the menu items the
    /// hub sets, and a plain layout. Each zone (0 to 4) is a column and each load field a line of
    /// text boxes named txt&lt;Field&gt;&lt;zone&gt; with the zone as Tag; a box is joined to the
    /// form's &lt;Field&gt;_Enter, _KeyDown, _KeyPress and _Leave handlers, and a field the form
    /// has no key handlers for is read-only. Menu items and buttons are joined to &lt;name&gt;_Click.
    /// </summary>
    public class LoadsScreen : Form
    {
        #region Events

        public delegate void ActivateHelpEventHandler(short intCode, short intHelpIndex);
        public delegate void UpdateUnitsEventHandler(short intCode, string strEqType);
        public delegate void EditLoadsEventHandler();
        public delegate void DisplayCommentEventHandler();
        public delegate void ActivateTraysEventHandler(bool isResults);
        public delegate void ActivatePackingsEventHandler();
        public delegate void ActivateMeshpadEventHandler();
        public delegate void SetCursorEventHandler(short intIndex);
        public delegate void CloseApplicationEventHandler(bool isExit);
        public delegate void OptChangeEventHandler(short intOptCode, short intValue);
        public delegate void CalculateGasDensityEventHandler();
        public delegate void MenuClickEventHandler(short intMenuID, string strFileName);
        public delegate void UpdatePropertyEventHandler(short intLoadFieldCode, short intIndex);
        /// <summary>
        /// intActionCode takes one of the modGeneral.MC_ACTIONS codes and KeyCode the key, so one
        /// event serves every field and every kind of action.
        /// </summary>
        public delegate void LoadFieldActionEventHandler(short intActionCode, short intLoadFieldCode, short intIndex, short KeyCode);
        public delegate void PrintReportEventHandler(short intModuleID, bool isPreview);
        public delegate void ActivateReportEventHandler(short intModuleID, bool isPreview);

        /// <summary>
        /// The handlers live in protected fields rather than field-like events so that subclasses
        /// can raise them with ?.Invoke; each stays null until something subscribes, and raising it
        /// then does nothing.
        /// </summary>
        protected ActivateHelpEventHandler ActivateHelpEvent;
        protected UpdateUnitsEventHandler UpdateUnitsEvent;
        protected EditLoadsEventHandler EditLoadsEvent;
        protected DisplayCommentEventHandler DisplayCommentEvent;
        protected ActivateTraysEventHandler ActivateTraysEvent;
        protected ActivatePackingsEventHandler ActivatePackingsEvent;
        protected ActivateMeshpadEventHandler ActivateMeshpadEvent;
        protected SetCursorEventHandler SetCursorEvent;
        protected CloseApplicationEventHandler CloseApplicationEvent;
        protected OptChangeEventHandler OptChangeEvent;
        protected CalculateGasDensityEventHandler CalculateGasDensityEvent;
        protected MenuClickEventHandler MenuClickEvent;
        protected UpdatePropertyEventHandler UpdatePropertyEvent;
        protected LoadFieldActionEventHandler LoadFieldActionEvent;
        protected PrintReportEventHandler PrintReportEvent;
        protected ActivateReportEventHandler ActivateReportEvent;

        /// <summary>
        /// Each public event only forwards add and remove to its protected field, so outside code
        /// can subscribe and unsubscribe but cannot raise the event.
        /// </summary>
        public event ActivateHelpEventHandler ActivateHelp { add { ActivateHelpEvent += value; } remove { ActivateHelpEvent -= value; } }
        public event UpdateUnitsEventHandler UpdateUnits { add { UpdateUnitsEvent += value; } remove { UpdateUnitsEvent -= value; } }
        public event EditLoadsEventHandler EditLoads { add { EditLoadsEvent += value; } remove { EditLoadsEvent -= value; } }
        public event DisplayCommentEventHandler DisplayComment { add { DisplayCommentEvent += value; } remove { DisplayCommentEvent -= value; } }
        public event ActivateTraysEventHandler ActivateTrays { add { ActivateTraysEvent += value; } remove { ActivateTraysEvent -= value; } }
        public event ActivatePackingsEventHandler ActivatePackings { add { ActivatePackingsEvent += value; } remove { ActivatePackingsEvent -= value; } }
        public event ActivateMeshpadEventHandler ActivateMeshpad { add { ActivateMeshpadEvent += value; } remove { ActivateMeshpadEvent -= value; } }
        public event SetCursorEventHandler SetCursor { add { SetCursorEvent += value; } remove { SetCursorEvent -= value; } }
        public event CloseApplicationEventHandler CloseApplication { add { CloseApplicationEvent += value; } remove { CloseApplicationEvent -= value; } }
        public event OptChangeEventHandler OptChange { add { OptChangeEvent += value; } remove { OptChangeEvent -= value; } }
        public event CalculateGasDensityEventHandler CalculateGasDensity { add { CalculateGasDensityEvent += value; } remove { CalculateGasDensityEvent -= value; } }
        public event MenuClickEventHandler MenuClick { add { MenuClickEvent += value; } remove { MenuClickEvent -= value; } }
        public event UpdatePropertyEventHandler UpdateProperty { add { UpdatePropertyEvent += value; } remove { UpdatePropertyEvent -= value; } }
        public event LoadFieldActionEventHandler LoadFieldAction { add { LoadFieldActionEvent += value; } remove { LoadFieldActionEvent -= value; } }
        public event PrintReportEventHandler PrintReport { add { PrintReportEvent += value; } remove { PrintReportEvent -= value; } }
        public event ActivateReportEventHandler ActivateReport { add { ActivateReportEvent += value; } remove { ActivateReportEvent -= value; } }

        #endregion

        #region Controls

        /// <summary>
        /// AddItems finds these fields by name through reflection and stores the built items in
        /// them; a field renamed without its MENUS entry stays null.
        /// </summary>
        internal MenuItem mnuPrintPreview, mnuPrint, mnuPreviewPacking, mnuPrintPacking;
        internal MenuItem mnuPreviewTrayDesign, mnuPreviewTrayResults, mnuPrintTrayDesign, mnuPrintTrayResults;
        internal MenuItem mnuSavedFile1, mnuSavedFile2, mnuSavedFile3, mnuSavedFile4;
        internal ToolTip ToolTip1 = new ToolTip();

        /// <summary>
        /// The load fields in screen order: the field code the handlers send, the set name of their
        /// boxes (the name their handlers carry) and the caption of the line.
        /// </summary>
        internal static readonly short[] LOAD_CODES = { 1, 2, 92, 20, 21, 22, 23, 25, 26, 30, 31, 32, 33, 34, 35, 36 };
        /// <summary>
        /// The three arrays are read together by the index k, so they must keep the same length and
        /// order; LOAD_SETS also supplies the label, box and handler names, so renaming an entry
        /// disconnects that line's handlers.
        /// </summary>
        internal static readonly string[] LOAD_SETS = { "ZoneName", "Description", "TrayNumber", "VaporMassRate", "VaporDensity", "VaporVolumeRate", "VaporViscosity", "VapMax", "VapMin", "LiquidMassRate", "LiquidDensity", "LiquidVolumeRate", "LiquidViscosity", "SurfaceTension", "LiqMax", "LiqMin" };
        private static readonly string[] LOAD_CAPTIONS = { "Zone", "Description", "Tray / bed no.", "Vapour mass rate", "Vapour density", "Vapour volume rate", "Vapour viscosity", "Vapour max %", "Vapour min %", "Liquid mass rate", "Liquid density", "Liquid volume rate", "Liquid viscosity", "Surface tension", "Liquid max %", "Liquid min %" };

        /// <summary>
        /// The menus as caption:items, items as name=caption separated by "|" ("-" a separator,
        /// ">" before a caption opens the submenu of that item's name in SUBMENUS). An item is made
        /// only where the form holds its field or its _Click handler.
        /// </summary>
        private const string MENUS = "&File:mnuNewCase=&New Case|mnuOpenCase=&Open Case|mnuSave=&Save|mnuSaveCaseAs=Save Case &As...|-|mnuPrintPreview=>Print Pre&view|mnuPrint=>&Print|mnuPrinterSetup=Printer Set&up...|-|mnuSavedFile1=|mnuSavedFile2=|mnuSavedFile3=|mnuSavedFile4=|-|mnuExit=E&xit;"
            + "&Units:mnuUnitsEnglish=&English|mnuUnitsMetric=&Metric;"
            + "&Tools:mnuGasDensity=&Gas Density...|mnuCopyLoads=&Copy Loads...;"
            + "&Window:mnuWindowMain=&Main|mnuWindowTrayDesign=Tray &Design|mnuWindowTrayResults=Tray &Results|mnuWindowPacking=&Packing|mnuWindowMeshpad=Mesh Pa&d;"
            + "&Help:mnuHelpContents=&Contents|mnuHelpOffices=Sales &Offices|mnuHelpAssistance=Technical &Assistance|mnuSchool=Mass Transfer &School|mnuKGWebSite=&Web Site|mnuHelpAbout=A&bout";
        /// <summary>
        /// Each entry is parent:items, in the same item syntax as MENUS; mnuPreviewMeshpad and
        /// mnuPrintMeshpad have no field, so they appear only on a form that has their _Click
        /// handlers.
        /// </summary>
        private const string SUBMENUS = "mnuPrintPreview:mnuPreviewPacking=Packing|mnuPreviewTrayDesign=Tray Design|mnuPreviewTrayResults=Tray Results|mnuPreviewMeshpad=Mesh Pad;"
            + "mnuPrint:mnuPrintPacking=Packing|mnuPrintTrayDesign=Tray Design|mnuPrintTrayResults=Tray Results|mnuPrintMeshpad=Mesh Pad";

        #endregion

        protected LoadsScreen(float sngFontSize)
        {
            // Cell sizes scale with the font and are truncated to whole pixels: at 8.25, intW =
            // 107 (from 107.25) and intH = 24 (from 24.75); at 12 they are 156 and 36.
            int intW = (int)(sngFontSize * 13), intH = (int)(sngFontSize * 3);
            Font = new Font(Font.FontFamily, sngFontSize);
            Text = "Loadings";
            StartPosition = FormStartPosition.CenterScreen;

            Menu = new MainMenu();
            foreach (string strMenu in MENUS.Split(';'))
            {
                string[] strPart = strMenu.Split(':');
                MenuItem mnuTop = new MenuItem(strPart[0]);
                AddItems(mnuTop, strPart[1]);
                // A top menu whose items were all filtered out by AddItems is left off the bar.
                if (mnuTop.MenuItems.Count > 0) Menu.MenuItems.Add(mnuTop);
            }

            // One row per field: the label takes the first one and a half columns, and the boxes
            // for zones 0 to 4 follow one column each.
            for (int k = 0; k < LOAD_SETS.Length; k++)
            {
                Label lbl = new Label { Name = "lbl" + LOAD_SETS[k], Text = LOAD_CAPTIONS[k] };
                lbl.SetBounds(8, 8 + k * intH, intW + intW / 2, intH - 4);
                Controls.Add(lbl);
                // Only a _KeyDown method makes the line editable; the other three handlers are
                // joined whenever they exist, whatever this decides.
                bool isInput = GetType().GetMethod(LOAD_SETS[k] + "_KeyDown", BindingFlags.Instance | BindingFlags.NonPublic) != null;
                for (int z = 0; z <= 4; z++)
                {
                    // The name ends in the zone digit, so zone 3 of vapour density is
                    // txtVaporDensity3.
                    TextBox txt = new TextBox { Name = "txt" + LOAD_SETS[k] + z, Tag = z.ToString(), ReadOnly = !isInput };
                    // At 8.25 the zone 0 box starts at x = 16 + 107 + 53 = 176 and the zone 4 box
                    // at 604, each 103 wide, leaving 8 px after the 160-wide label that starts at
                    // x = 8.
                    txt.SetBounds(16 + intW + intW / 2 + z * intW, 8 + k * intH, intW - 4, intH - 4);
                    Controls.Add(txt);
                    // Join skips any handler that is missing, so a line can have any subset of the
                    // four.
                    foreach (string strEvent in new[] { "Enter", "KeyDown", "KeyPress", "Leave" })
                        Join(txt, strEvent, LOAD_SETS[k] + "_" + strEvent);
                }
            }

            string[] strOpt = { "btnDes=Design", "btnMin=Minimum", "btnMax=Maximum" };
            for (int i = 0; i < strOpt.Length; i++)
            {
                string[] strPart = strOpt[i].Split('=');
                Button btn = new Button { Name = strPart[0], Text = strPart[1] };
                // y = 16 + 16 × intH, which is 400 at 8.25, just below the bottom of the last row
                // at 8 + 15 × 24 + 20 = 388; the buttons sit in the columns of zones 0 to 2.
                btn.SetBounds(16 + intW + intW / 2 + i * intW, 16 + LOAD_SETS.Length * intH, intW - 4, intH + 2);
                Controls.Add(btn);
                // A button with no matching _Click method gets no handler.
                Join(btn, "Click", strPart[0] + "_Click");
            }
            // The width holds six columns plus the label's extra half column and the margins: at
            // 8.25 the client area is 719 by 440, with the last box ending at 707 and the buttons
            // at 426.
            ClientSize = new Size(24 + 6 * intW + intW / 2, 32 + (LOAD_SETS.Length + 1) * intH);
        }

        /// <summary>
        /// The cross in the title bar closes the case as Main in the Window menu does; the hub then
        /// disposes the screen.
        /// </summary>
        protected override void OnFormClosing(FormClosingEventArgs e)
        {
            // Only a user close becomes CloseApplication(false); other reasons, such as Windows
            // shutting down, are not cancelled here.
            if (e.CloseReason == CloseReason.UserClosing)
            {
                // Cancelling keeps the form open whatever the subscriber does, so with no
                // subscriber the cross does nothing.
                e.Cancel = true;
                CloseApplicationEvent?.Invoke(false);
            }
            // base still runs, so FormClosing subscribers see the event with Cancel already set.
            base.OnFormClosing(e);
        }

        /// <summary>
        /// Tools menu: the gas density calculator for the zone whose box had the cursor last, and
        /// copy loads from one zone to others.
        /// </summary>
        protected void mnuGasDensity_Click(object eventSender, EventArgs eventArgs)
        {
            CalculateGasDensityEvent?.Invoke();
        }

        /// <summary>
        /// Because both Tools handlers are protected, the GetMethod lookups in AddItems and Join
        /// find them on either subclass, so both screens get these two items.
        /// </summary>
        protected void mnuCopyLoads_Click(object eventSender, EventArgs eventArgs)
        {
            EditLoadsEvent?.Invoke();
        }

        /// <summary>
        /// A new array is built from the four fields on every get, in menu order, so index 0 is
        /// mnuSavedFile1.
        /// </summary>
        internal MenuItem[] mnuSavedFiles
        {
            get { return new[] { mnuSavedFile1, mnuSavedFile2, mnuSavedFile3, mnuSavedFile4 }; }
        }

        /// <summary>
        /// Adds the items of a '|' list to mnuParent, recursing once for each '&gt;' item to read
        /// that item's list from SUBMENUS.
        /// </summary>
        private void AddItems(MenuItem mnuParent, string strItems)
        {
            foreach (string strItem in strItems.Split('|'))
            {
                if (strItem == "-")
                {
                    // A separator is added only after at least one item, so a menu never begins
                    // with one even when the items before it were skipped.
                    if (mnuParent.MenuItems.Count > 0) mnuParent.MenuItems.Add("-");
                    continue;
                }
                // Splitting on '=' gives the name and the caption; mnuSavedFile1= gives an empty
                // caption, which makes the item hidden.
                string[] strPart = strItem.Split('=');
                // Fields are looked up on LoadsScreen itself, so only the menu fields declared
                // above can be filled; the _Click lookup uses the running subclass.
                FieldInfo fld = typeof(LoadsScreen).GetField(strPart[0], BindingFlags.Instance | BindingFlags.NonPublic);
                bool isSub = strPart[1].StartsWith(">");
                // An item is skipped when it has neither a field nor a handler.
                if (fld == null && GetType().GetMethod(strPart[0] + "_Click", BindingFlags.Instance | BindingFlags.NonPublic) == null) continue;
                MenuItem mnu = new MenuItem(strPart[1].TrimStart('>')) { Name = strPart[0], Visible = strPart[1] != "" };
                // The built item is stored in its field so that code holding the form can reach
                // it.
                fld?.SetValue(this, mnu);
                if (isSub)
                {
                    // The 'name:' prefix with its colon keeps mnuPrint from matching the entry
                    // that begins mnuPrintPreview; a submenu parent gets its children in place of
                    // a Click handler.
                    foreach (string strSub in SUBMENUS.Split(';'))
                        if (strSub.StartsWith(strPart[0] + ":")) AddItems(mnu, strSub.Substring(strPart[0].Length + 1));
                }
                else
                    Join(mnu, "Click", strPart[0] + "_Click");
                mnuParent.MenuItems.Add(mnu);
            }
        }

        /// <summary>
        /// Joins the form's handler strMethod, where it has one, to the event strEvent of obj.
        /// </summary>
        private void Join(object obj, string strEvent, string strMethod)
        {
            // The lookup runs on the running type, so both the subclass's handlers and the
            // protected ones here count.
            MethodInfo mth = GetType().GetMethod(strMethod, BindingFlags.Instance | BindingFlags.NonPublic);
            // No method by that name means no handler, not an error.
            if (mth == null) return;
            EventInfo evt = obj.GetType().GetEvent(strEvent);
            // CreateDelegate binds the method to this form and throws if its parameters do not fit
            // the event's handler type; a KeyDown handler, for example, must take (object,
            // KeyEventArgs).
            evt.AddEventHandler(obj, Delegate.CreateDelegate(evt.EventHandlerType, this, mth));
        }
    }

    /// <summary>
    /// The loadings screen in normal fonts.
    /// </summary>
    public partial class frmLoadsKGT50
    {
        /// <summary>
        /// 8.25 gives 107-pixel columns, 24-pixel rows and a 719 × 440 client area.
        /// </summary>
        public frmLoadsKGT50() : base(8.25f)
        {
        }
    }

    /// <summary>
    /// The loadings screen in large fonts.
    /// </summary>
    public partial class LoadsForm
    {
        /// <summary>
        /// 12 gives 156-pixel columns and 36-pixel rows, for a client area of 24 + 936 + 78 = 1038
        /// by 32 + 612 = 644.
        /// </summary>
        public LoadsForm() : base(12f)
        {
        }
    }
}
