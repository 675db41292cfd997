/*
 * Holds the shared state of the LoadingsMain partial class: the linked calculation objects and
 * forms it works with, the flags that track edits and calculation modes, and the public string
 * fields and arrays that hold report text. Each linked object that raises events sits behind a
 * property whose setter first detaches this class's handlers from the old instance and then
 * attaches them to the new one. Assigning a new object, or null, is therefore the way to switch or
 * release one. The two kinds of main loadings form, frmLoadsKGT50 and LoadsForm, route the same
 * sixteen events to the same handler methods, so the rest of the class reacts alike whichever one
 * is in use. Unit changes from both the unit converter and the gas density module end in
 * ResetUnits, and five public events at the end are offered to subscribers outside the class.
 */
using System.Drawing.Printing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

using AlleRio;
namespace DalroTia
{
    public partial class LoadingsMain
    {

        #region Class Variables

        /// <summary>
        /// No access modifier is given, so this field is private by default, and it has no wrapper
        /// property, so assigning it attaches no handlers.
        /// </summary>
        TrayFunc TrayFunctions;
        /// <summary>
        /// Backing field for mLoading. Assign through the property rather than directly, or the
        /// UpdateAndCalculate handler is neither moved nor removed.
        /// </summary>
        private KGLoadings.clsLoadings _mLoading;

        /// <summary>
        /// Public and virtual, so a derived class may override it. The event wiring in this setter
        /// then runs only if the override calls the base setter.
        /// </summary>
        public virtual KGLoadings.clsLoadings mLoading
        {
            get
            {
                return _mLoading;
            }

            // Synchronized on an instance member locks on this object for the whole swap, so two
            // threads setting the property at once cannot interleave the detach and attach steps.
            // The getter takes no lock.
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // A fresh delegate built on each set still removes the one added on an earlier
                // set, because delegates compare equal when they wrap the same method on the same
                // target.
                KGLoadings.clsLoadings.UpdateAndCalculateEventHandler UpdateAndCalculateEvent = UpdateAndCalculateLoad;
                // Detaching from the old object first stops it from calling UpdateAndCalculateLoad
                // after it has been replaced. Without this step, a swapped-out loadings object
                // would still drive this class and stay reachable through its event list.
                if (_mLoading != null)
                {
                    _mLoading.UpdateAndCalculate -= UpdateAndCalculateEvent;
                }

                // Null is accepted: the old object is detached and nothing new is attached, which
                // is how the link is dropped.
                _mLoading = value;
                if (_mLoading != null)
                {
                    // Subscribing is guarded by the null check because adding a handler to an
                    // event on a null reference throws NullReferenceException.
                    _mLoading.UpdateAndCalculate += UpdateAndCalculateEvent;
                }
            }
        }
        public AlleRio.UtType MySup;

        /// <summary>
        /// Backing field for mUConv. Its ChangeUnits event feeds ResetUnits once it is assigned
        /// through the property.
        /// </summary>
        private VelteRio.UConv _mUConv;

        /// <summary>
        /// Same detach-then-attach pattern as mLoading, here for a single ChangeUnits handler.
        /// </summary>
        public virtual VelteRio.UConv mUConv
        {
            get
            {
                return _mUConv;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // ResetUnits also handles ChangeUnits from the gas density module, so a unit
                // change from either source runs the same reset.
                VelteRio.UConv.ChangeUnitsEventHandler ChangeUnitsEvent = ResetUnits;
                if (_mUConv != null)
                {
                    _mUConv.ChangeUnits -= ChangeUnitsEvent;
                }

                _mUConv = value;
                if (_mUConv != null)
                {
                    _mUConv.ChangeUnits += ChangeUnitsEvent;
                }
            }
        }
        /// <summary>
        /// Backing field for mfrmGlobalMenus. It is only wired when it is set through the private
        /// property below.
        /// </summary>
        private frmGlobalMenus _mfrmGlobalMenus;

        private frmGlobalMenus mfrmGlobalMenus
        {
            get
            {
                return _mfrmGlobalMenus;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Both this delegate and the next subscribe to the same SetPackingStyle event.
                // Each raise of it runs SetPackingID and then SetPackingStyle, in the order they
                // were added.
                frmGlobalMenus.SetPackingStyleEventHandler SetPackingIDEvent = SetPackingID;
                frmGlobalMenus.SetPackingStyleEventHandler SetPackingStyleEvent = SetPackingStyle;
                if (_mfrmGlobalMenus != null)
                {
                    // Each removal takes off one matching handler, so the pair of removals undoes
                    // the pair of additions made when this form was assigned.
                    _mfrmGlobalMenus.SetPackingStyle -= SetPackingIDEvent;
                    _mfrmGlobalMenus.SetPackingStyle -= SetPackingStyleEvent;
                }

                _mfrmGlobalMenus = value;
                if (_mfrmGlobalMenus != null)
                {
                    _mfrmGlobalMenus.SetPackingStyle += SetPackingIDEvent;
                    _mfrmGlobalMenus.SetPackingStyle += SetPackingStyleEvent;
                }
            }
        }
        /// <summary>
        /// Public field with no wrapper, so assigning it attaches no events.
        /// </summary>
        public AlleRio.GlobalInfo mGlobalInfo;

        /// <summary>
        /// Backing field for the gas density module. Its three events are wired only through the
        /// mGasDensity property.
        /// </summary>
        private GasDensity54.GasDensityMain _mGasDensity;

        private GasDensity54.GasDensityMain mGasDensity
        {
            get
            {
                return _mGasDensity;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The module reports a help request, its closing, and unit changes. Closing is
                // handled by ApplyGasDensityResults, and unit changes share ResetUnits with the
                // unit converter.
                GasDensity54.GasDensityMain.ActivateHelpEventHandler ActivateHelpEvent = mGasDens_ActivateHelp;
                GasDensity54.GasDensityMain.CloseGasDensityEventHandler CloseGasDensityEvent = ApplyGasDensityResults;
                GasDensity54.GasDensityMain.ChangeUnitsEventHandler ChangeUnitsEvent = ResetUnits;
                if (_mGasDensity != null)
                {
                    _mGasDensity.ActivateHelp -= ActivateHelpEvent;
                    _mGasDensity.CloseGasDensity -= CloseGasDensityEvent;
                    // All three handlers are removed before the field changes, so a closed or
                    // replaced module cannot call back into this class.
                    _mGasDensity.ChangeUnits -= ChangeUnitsEvent;
                }

                _mGasDensity = value;
                if (_mGasDensity != null)
                {
                    _mGasDensity.ActivateHelp += ActivateHelpEvent;
                    _mGasDensity.CloseGasDensity += CloseGasDensityEvent;
                    _mGasDensity.ChangeUnits += ChangeUnitsEvent;
                }
            }
        }
        /// <summary>
        /// Backing field for the comments form, wired only through mfrmComment.
        /// </summary>
        private frmComments _mfrmComment;

        private frmComments mfrmComment
        {
            get
            {
                return _mfrmComment;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The form's RefreshComment event is handled by this class's method of the same
                // name.
                frmComments.RefreshCommentEventHandler RefreshCommentEvent = RefreshComment;
                if (_mfrmComment != null)
                {
                    _mfrmComment.RefreshComment -= RefreshCommentEvent;
                }

                _mfrmComment = value;
                if (_mfrmComment != null)
                {
                    _mfrmComment.RefreshComment += RefreshCommentEvent;
                }
            }
        }
        /// <summary>
        /// Backing field for the frmLoadsKGT50 loadings form. Its sixteen events are wired only
        /// when it is set through mfrmLoadings.
        /// </summary>
        private frmLoadsKGT50 _mfrmLoadings;

        private frmLoadsKGT50 mfrmLoadings
        {
            get
            {
                return _mfrmLoadings;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Sixteen handler delegates are built here. The mfrmLoadingsXL setter builds the
                // same sixteen from the same methods, so a change to one list must be mirrored in
                // the other, or the two form kinds will behave differently.
                frmLoadsKGT50.ActivateHelpEventHandler HelpEvent = ActivateHelpModules;
                frmLoadsKGT50.UpdateUnitsEventHandler UpdateUnitEvent = UpdateCaseUnits;
                frmLoadsKGT50.EditLoadsEventHandler EditLoadsEvent = EditLoads;
                frmLoadsKGT50.DisplayCommentEventHandler DisplayCommentEvent = DisplayComment;
                frmLoadsKGT50.ActivateTraysEventHandler ActivateTraysEvent = ActivateTrays;
                frmLoadsKGT50.ActivatePackingsEventHandler ActivatePackingsEvent = ActivatePackings;
                frmLoadsKGT50.ActivateMeshpadEventHandler ActivateMeshEvent = ActivateMeshpad;
                // Some event and handler names differ: SetCursor goes to SetCursorIndex,
                // CloseApplication to CloseLoadings, LoadFieldAction to LoadingFieldAction, and
                // ActivateReport to ActivateReportModules.
                frmLoadsKGT50.SetCursorEventHandler SetCursorEvent = SetCursorIndex;
                frmLoadsKGT50.CloseApplicationEventHandler CloseAppEvent = CloseLoadings;
                frmLoadsKGT50.OptChangeEventHandler OptChangeEvent = OptChange;
                frmLoadsKGT50.CalculateGasDensityEventHandler CalcGasDensityEvent = CalculateGasDensity;
                frmLoadsKGT50.MenuClickEventHandler MenuClickEvent = MenuClick;
                frmLoadsKGT50.UpdatePropertyEventHandler UpdatePropertyEvent = UpdateProperty;
                frmLoadsKGT50.LoadFieldActionEventHandler LoadFieldActionEvent = LoadingFieldAction;
                frmLoadsKGT50.PrintReportEventHandler PrintReportEvent = PrintReport;
                frmLoadsKGT50.ActivateReportEventHandler ActivateReportEvent = ActivateReportModules;
                // Each removal must match an addition below, one for one. A handler left attached
                // to a discarded form would still fire if that form raised the event.
                if (_mfrmLoadings != null)
                {
                    _mfrmLoadings.ActivateHelp -= HelpEvent;
                    _mfrmLoadings.UpdateUnits -= UpdateUnitEvent;
                    _mfrmLoadings.EditLoads -= EditLoadsEvent;
                    _mfrmLoadings.DisplayComment -= DisplayCommentEvent;
                    _mfrmLoadings.ActivateTrays -= ActivateTraysEvent;
                    _mfrmLoadings.ActivatePackings -= ActivatePackingsEvent;
                    _mfrmLoadings.ActivateMeshpad -= ActivateMeshEvent;
                    _mfrmLoadings.SetCursor -= SetCursorEvent;
                    _mfrmLoadings.CloseApplication -= CloseAppEvent;
                    _mfrmLoadings.OptChange -= OptChangeEvent;
                    _mfrmLoadings.CalculateGasDensity -= CalcGasDensityEvent;
                    _mfrmLoadings.MenuClick -= MenuClickEvent;
                    _mfrmLoadings.UpdateProperty -= UpdatePropertyEvent;
                    _mfrmLoadings.LoadFieldAction -= LoadFieldActionEvent;
                    _mfrmLoadings.PrintReport -= PrintReportEvent;
                    _mfrmLoadings.ActivateReport -= ActivateReportEvent;
                }

                // Assigning null here detaches all sixteen handlers and leaves no frmLoadsKGT50
                // wired.
                _mfrmLoadings = value;
                if (_mfrmLoadings != null)
                {
                    _mfrmLoadings.ActivateHelp += HelpEvent;
                    _mfrmLoadings.UpdateUnits += UpdateUnitEvent;
                    _mfrmLoadings.EditLoads += EditLoadsEvent;
                    _mfrmLoadings.DisplayComment += DisplayCommentEvent;
                    _mfrmLoadings.ActivateTrays += ActivateTraysEvent;
                    _mfrmLoadings.ActivatePackings += ActivatePackingsEvent;
                    _mfrmLoadings.ActivateMeshpad += ActivateMeshEvent;
                    _mfrmLoadings.SetCursor += SetCursorEvent;
                    _mfrmLoadings.CloseApplication += CloseAppEvent;
                    _mfrmLoadings.OptChange += OptChangeEvent;
                    _mfrmLoadings.CalculateGasDensity += CalcGasDensityEvent;
                    _mfrmLoadings.MenuClick += MenuClickEvent;
                    _mfrmLoadings.UpdateProperty += UpdatePropertyEvent;
                    _mfrmLoadings.LoadFieldAction += LoadFieldActionEvent;
                    _mfrmLoadings.PrintReport += PrintReportEvent;
                    _mfrmLoadings.ActivateReport += ActivateReportEvent;
                }
            }
        }
        /// <summary>
        /// Backing field for the LoadsForm kind of loadings form, which is wired to exactly the
        /// same handlers as mfrmLoadings.
        /// </summary>
        private LoadsForm _mfrmLoadingsXL;

        private LoadsForm mfrmLoadingsXL
        {
            get
            {
                return _mfrmLoadingsXL;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // If both loadings fields hold forms at once, events from either form reach the
                // same methods and act on the same state of this class.
                LoadsForm.ActivateHelpEventHandler HelpEvent = ActivateHelpModules;
                LoadsForm.UpdateUnitsEventHandler UpdateUnitEvent = UpdateCaseUnits;
                LoadsForm.EditLoadsEventHandler EditLoadsEvent = EditLoads;
                LoadsForm.DisplayCommentEventHandler DisplayCommentEvent = DisplayComment;
                LoadsForm.ActivateTraysEventHandler ActivateTraysEvent = ActivateTrays;
                LoadsForm.ActivatePackingsEventHandler ActivatePackingsEvent = ActivatePackings;
                LoadsForm.ActivateMeshpadEventHandler ActivateMeshEvent = ActivateMeshpad;
                LoadsForm.SetCursorEventHandler SetCursorEvent = SetCursorIndex;
                LoadsForm.CloseApplicationEventHandler CloseAppEvent = CloseLoadings;
                LoadsForm.OptChangeEventHandler OptChangeEvent = OptChange;
                LoadsForm.CalculateGasDensityEventHandler CalcGasDensityEvent = CalculateGasDensity;
                LoadsForm.MenuClickEventHandler MenuClickEvent = MenuClick;
                LoadsForm.UpdatePropertyEventHandler UpdatePropertyEvent = UpdateProperty;
                LoadsForm.LoadFieldActionEventHandler LoadFieldActionEvent = LoadingFieldAction;
                LoadsForm.PrintReportEventHandler PrintReportEvent = PrintReport;
                LoadsForm.ActivateReportEventHandler ActivateReportEvent = ActivateReportModules;
                if (_mfrmLoadingsXL != null)
                {
                    _mfrmLoadingsXL.ActivateHelp -= HelpEvent;
                    _mfrmLoadingsXL.UpdateUnits -= UpdateUnitEvent;
                    _mfrmLoadingsXL.EditLoads -= EditLoadsEvent;
                    _mfrmLoadingsXL.DisplayComment -= DisplayCommentEvent;
                    _mfrmLoadingsXL.ActivateTrays -= ActivateTraysEvent;
                    _mfrmLoadingsXL.ActivatePackings -= ActivatePackingsEvent;
                    _mfrmLoadingsXL.ActivateMeshpad -= ActivateMeshEvent;
                    _mfrmLoadingsXL.SetCursor -= SetCursorEvent;
                    _mfrmLoadingsXL.CloseApplication -= CloseAppEvent;
                    _mfrmLoadingsXL.OptChange -= OptChangeEvent;
                    _mfrmLoadingsXL.CalculateGasDensity -= CalcGasDensityEvent;
                    _mfrmLoadingsXL.MenuClick -= MenuClickEvent;
                    _mfrmLoadingsXL.UpdateProperty -= UpdatePropertyEvent;
                    _mfrmLoadingsXL.LoadFieldAction -= LoadFieldActionEvent;
                    _mfrmLoadingsXL.PrintReport -= PrintReportEvent;
                    _mfrmLoadingsXL.ActivateReport -= ActivateReportEvent;
                }

                // As with the other form kind, the old form is fully detached before the new one
                // is stored and wired.
                _mfrmLoadingsXL = value;
                if (_mfrmLoadingsXL != null)
                {
                    _mfrmLoadingsXL.ActivateHelp += HelpEvent;
                    _mfrmLoadingsXL.UpdateUnits += UpdateUnitEvent;
                    _mfrmLoadingsXL.EditLoads += EditLoadsEvent;
                    _mfrmLoadingsXL.DisplayComment += DisplayCommentEvent;
                    _mfrmLoadingsXL.ActivateTrays += ActivateTraysEvent;
                    _mfrmLoadingsXL.ActivatePackings += ActivatePackingsEvent;
                    _mfrmLoadingsXL.ActivateMeshpad += ActivateMeshEvent;
                    _mfrmLoadingsXL.SetCursor += SetCursorEvent;
                    _mfrmLoadingsXL.CloseApplication += CloseAppEvent;
                    _mfrmLoadingsXL.OptChange += OptChangeEvent;
                    _mfrmLoadingsXL.CalculateGasDensity += CalcGasDensityEvent;
                    _mfrmLoadingsXL.MenuClick += MenuClickEvent;
                    _mfrmLoadingsXL.UpdateProperty += UpdatePropertyEvent;
                    _mfrmLoadingsXL.LoadFieldAction += LoadFieldActionEvent;
                    _mfrmLoadingsXL.PrintReport += PrintReportEvent;
                    _mfrmLoadingsXL.ActivateReport += ActivateReportEvent;
                }
            }
        }
        /// <summary>
        /// Backing field for the edit-loads form, wired only through mfrmEditLoads.
        /// </summary>
        private frmCVEditLoads _mfrmEditLoads;

        private frmCVEditLoads mfrmEditLoads
        {
            get
            {
                return _mfrmEditLoads;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The form's only handled event is ReturnFromCopy, which goes to
                // ResponseToCopyLoads.
                frmCVEditLoads.ReturnFromCopyEventHandler ReturnFromCopyEvent = ResponseToCopyLoads;
                if (_mfrmEditLoads != null)
                {
                    _mfrmEditLoads.ReturnFromCopy -= ReturnFromCopyEvent;
                }

                _mfrmEditLoads = value;
                if (_mfrmEditLoads != null)
                {
                    _mfrmEditLoads.ReturnFromCopy += ReturnFromCopyEvent;
                }
            }
        }
        /// <summary>
        /// Unlike the properties above, these are plain fields, so assigning one does not by itself
        /// attach or detach any handler.
        /// </summary>
        private EvviVio.TraySupport mTrayMain;
        private AlleVan.PackSupport _mPackMain;
        private KGTMeshMain54.MeshSupport _mMeshMain;
        private EvviVio.frmOCPosition _mfrmOCPosition;
        private EvviVio.frmOpt _mfrmOpt;

        private EvviVio.frmTrayDesign _mfrmTrayDesign;
        private EvviVio.frmTrayDesignXL _mfrmTrayDesignXL;
        private EvviVio.frmTrayResults _mfrmTrayResults;
        private EvviVio.frmTrayHPTResults _mfrmTrayHPTResults;
        private EvviVio.frmTrayResultsXL _mfrmTrayResultsXL;
        private EvviVio.frmTrayHPTResultsXL _mfrmTrayHPTResultsXL;
        private EvviVio.frmTrayDetails _mfrmTrayDetails;
        private AlleVan.frmPack _mfrmPacking;
        private AlleVan.frmPackXL _mfrmPackingXL;
        private KGTMeshMain54.frmMesh _mfrmMesh;
        private KGTMeshMain54.frmMeshXL _mfrmMeshXL;
        private PelleTor.AreaCalc _mAreaCalc;
        private AlleVan.frmEffPack _mfrmEffPack;
        private AlleVan.frmPictures _mfrmPictures;
        /// <summary>
        /// A short index that starts at 0 and holds values up to 32767.
        /// </summary>
        private short intPackPictIndex = 0; // index of picture to display
        private EvviVio.frmSketch _mfrmSketch;
        /// <summary>
        /// _TrayStd and _TrayHP are two separate objects of the same TrDTray type, so each can hold
        /// its own tray state.
        /// </summary>
        private KGTrayCalcDesign.TrDTray _TrayStd;
        private KGTrayCalcDesign.TrDTray _TrayHP;

        /// <summary>
        /// Fields without initializers take default values, so mintMenuID starts at 0 and every
        /// flag from here down to isEditMode starts false until code sets it.
        /// </summary>
        private short mintMenuID;
        private bool isUsersInput;
        private bool misChange;
        private bool misOptimization;
        private bool isLoadChange;
        private bool isHeaderChange;
        private bool isPackDesignChange;
        private bool isTrayDesignChange;
        private bool isGasDensityDefined;
        private bool isEditMode;

        // Variables used during traydesign calculations
        private bool misOptFloods = false;      // flag specifying that we're determining sys. limit floods only so a
                                                // few things may require different attention when this flag is set
        private bool misOptStraightDC = false;  // used when IsOptimization is called to show whether the user wants to do
                                                // a straight downcomer search to flood
        private bool misTwrDiaEstimation = false;       // used to determine if a session is calculating the tower diameter estimation,
                                                        // since this calculation requires slightly different settings

        private bool misPackSelectionOn = false; // used for when Dialog frm is still executing

        /// <summary>
        /// A double field with no initializer starts at 0.0, the same value that the explicit
        /// initializers below give.
        /// </summary>
        private double mPctDCSlope;
        private double MaxJetFlood = 0;               // points to B76 in transfer sheet for jet flood
        private double MaxDcmFlood = 0;               // points to B77 in transfer sheet for dcm flood

        /// <summary>
        /// The explicit zero here matches the default for a double field, so removing it changes
        /// nothing.
        /// </summary>
        private double mPctDCArea = 0;
        /// <summary>
        /// This holds the texts of warnings 1 to 3; warning 3 is slots 2 and 3 together.
        /// </summary>
        private string[] msgWarning = new string[4];

        // messaging flags
        private short mintScreenIndex;           // used for determining where to display user messages

        /// <summary>
        /// Starts at 0, like mintScreenIndex, until code sets it.
        /// </summary>
        private short mintLeftIndex;             // used for determining where to display user messages

        /// <summary>
        /// These three flags start false because bool fields default to false.
        /// </summary>
        private bool isMinRate;
        private bool isMaxRate;
        private bool isQuestionOver;

        #region Report and Variables

        /// <summary>
        /// Every is...Defined flag in this group has no initializer, so each starts false.
        /// </summary>
        private bool isPackingDefined; // pack defined
        private bool isMeshDefined;
        private bool isTrayDefined;
        private bool isTrayResultsDefined;
        private bool isTrayHPTResultsDefined;
        private bool isPackEffDefined;
        private bool isPackPicturesDefined;
        private bool isTraySketchDefined;
        private bool isTrayDetailsDefined;
        private bool isOCPositionDefined;
        private bool isOptimizationDefined;

        /// <summary>
        /// The creation year, month and day are held as three separate shorts, so each part must be
        /// set and read on its own.
        /// </summary>
        private short mYearCreated;
        private short mMonthCreated;
        private short mDayCreated;
        /// <summary>
        /// Public string fields start null, not empty. Concatenation treats null as empty, but
        /// calling a member such as Length on one before it is set throws.
        /// </summary>
        public string strProjectName;
        public string strTwrName;
        public string strCaseName;
        public string strUserID;
        public string strRevision;
        /// <summary>
        /// This path field is private, unlike the public report strings around it.
        /// </summary>
        private string mstrTextFilesPath;
        public string strPctLoadTitle;
        public string strReportFile;
        public string strSurfaceTensionUnit;
        public string strCFactorName;
        public string strJetFloodName;
        public string strJetFloodType;
        public string strRatingData;
        public string strOverDPUnit;
        public string strTotalDP;
        public string strCalculated;
        public string strTotalDPMin;
        public string strTotalDPMax;
        public string strCommentName;
        public string strWarningFlagName;
        public string strWarningName;
        public string strVersion;
        public string strRegistration;
        public string strPageNum;
        public string strFileName;
        public string strSpacingUnit;
        public string strDcmBackupName;
        public string strDcmBackupUnit;
        public string strDcmVelocUnit;
        public string strDryDPUnit;
        public string strTotalDPUnit;
        public string strDPHgUnit;
        public string strCFactorUnit;
        public string strWeirLoadUnit;
        public string strCrestUnit;
        public string strTwrDiaUnit;
        public string strTwrDiaValue;
        public string strPassesName;
        public string strPassesCountValue;
        public string strTwrAreaUnit;
        public string strTwrAreaValue;
        public string strFlowPathName;
        public string strLengthUnit;
        public string strFlowPathValue;
        public string strValveTypeName;
        public string strValveTypeUnit;
        public string strValveType;
        public string strWeirLengthName;
        public string strWeirLengthValue;
        public string strValveCountName;
        public string strValveCountUnit;
        public string strValveCountValue;
        public string strActiveAreaName;
        public string strActiveAreaUnit;
        public string strActiveAreaValue;
        public string strSweptBackName;
        public string strSweptBackUnit;
        public string strSweptBackValue;
        public string strWeirHtUnit;
        public string strClearanceUnit;
        public string strSumpWidthName;
        public string strSumpWidthUnit;
        public string strLiquidDensityUnit;
        public string strSumpDepthName;
        public string strSumpDepthUnit;
        public string strInletWeirName;
        public string strInletWeirUnit;
        public string strRadiusName;
        public string strRadiusUnit;
        public string strVaporVolumeUnit;
        public string strSingleWarning;
        public string strSieveWarning1;
        public string strSieveWarning2;
        public string strDPUnit;
        public string strAreaUnit;
        public string strNewDate;
        public string strMassRateUnit;
        public string strVaporDensityUnit;
        public string strLiquidVolumeUnit;
        public string strPctBackupUnit;
        public string strHeadLossUnit;
        public string strDCLoadingUnit;
        public string strBlowName;
        public string strBlowUnit;
        public string strTurndownName;
        public string strUnitRefName;
        public string strUnitRefUnit;
        public string strEq13FldName;
        public string strEq13FldUnit;
        public string strStyleName;
        public string strMeshThkUnit;
        public string strEntrainmentUnit;
        public string strLiqLoadName;
        public string strFsFactorName;
        public string strFsFactorUnit;
        public string strPercentUnit;
        public string strTotalDPName;
        public string strLiqLoadUnit;
        public string strHPTType;
        public string strHPTMinText;
        public string strPackHtName;
        public string strPackHtUnit;
        public string strOverallDPName;
        public string strTotalDPNote;
        /// <summary>
        /// The per-row report arrays are made by the constructor, 16 slots each, as the reports
        /// use index 1 to 15.
        /// </summary>
        public string[] strComments;
        /// <summary>
        /// Like strComments, these arrays are null until assigned, so indexing any of them before
        /// the constructor has run throws NullReferenceException.
        /// </summary>
        public string[] strZoneName;
        public string[] strDescription;
        public string[] strTrayNum;
        public string[] strLiqScale;
        public string[] strDcmFld;
        public string[] strDcmBackup;
        public string[] strVapRate;
        public string[] strVapDens;
        public string[] strVapVolRate;
        public string[] strLiqRate;
        public string[] strLiqDens;
        public string[] strLiqVolRate;
        public string[] strSurfTen;
        public string[] strVapVisc;
        public string[] strLiqVisc;
        public string[] strSTAp;
        public string[] strLVAp;
        public string[] strVVAp;
        public string[] strSysFac;
        public string[] strArrTotalDP;
        public string[] strFooter;
        public string[] strWarningFlag;
        public string[] strPackHt;
        public string[] strCFactor;
        public string[] strPrefixType;
        public string[] strPackType;
        public string[] strPackSize;
        public string[] strWarning;
        public string[] strPackGroup;
        public string[] strMaterial;
        public string[] strTwrDia;
        public string[] strTwrArea;
        public string[] strFsFactor;
        public string[] strLiqLoad;
        public string[] strJetFld;
        public string[] strSpacing;
        public string[] strDcmVeloc;
        public string[] strDryDP;
        public string[] strDPHg;
        public string[] strWeirLoad;
        public string[] strCrest;
        public string[] strDcmName;
        public string[] strL;
        public string[] strTop;
        public string[] strBottom;
        public string[] strDcmWidth;
        public string[] strDcmArea;
        public string[] strWeirHt;
        public string[] strClearance;
        public string[] strSumpWidth;
        public string[] strSumpDepth;
        public string[] strInletWeir;
        public string[] strRadius;
        public string[] strPnlName;
        public string[] strAAPnl;
        public string[] strFPLPnl;
        public string[] strPctBackup;
        public string[] strHeadLoss;
        public string[] strResTime;
        public string[] strDCLoading;
        public string[] strBlow;
        public string[] strSysLimit;
        public string[] strTurnDown;
        public string[] strUnitRef;
        public string[] strEq13Fld;
        public string[] strStyle;
        public string[] strMeshThk;
        public string[] strEntrainment;
        public string[] strKMax;
        public string[] strVeloc;
        public string[] strDropSize;

        #endregion
        // used in the calculation of the low and high rates for turndown runs
        public bool isTotalDPDesOK = false;
        /// <summary>
        /// Like isTotalDPDesOK, this flag starts false, so it reads as not OK until code sets it.
        /// </summary>
        public bool isTotalDPMinOK = false;

        public bool isTotalDPMaxOK = false;
        #endregion

        #region Events

        /// <summary>
        /// The delegate types are the ones in LoadingsMain.DelegatesAndMeshChecks.cs, which the
        /// callers use. The events carry the plain names, so a Visual Basic Handles clause such as
        /// mLoadings.ActivateReportNew binds.
        /// </summary>
        public event ActivateHelpEventHandler ActivateHelp;
        /// <summary>
        /// An event with no subscribers is null, so any code that raises one of these must check
        /// for null first.
        /// </summary>
        public event ActivateReportNewEventHandler ActivateReportNew;
        public event SelectPrinterEventHandler SelectPrinter;
        public event RefreshQuotesEventHandler RefreshQuotes;
        /// <summary>
        /// This is the last of the five public events, and it is available to callers outside the
        /// class like the other four.
        /// </summary>
        public event ModuleReturnEventHandler ModuleReturn;

        #endregion

    }
}
