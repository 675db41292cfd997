/*
 * Routes keyboard and focus events from the tray loading grid. The header boxes, the tray boxes
 * and the three downcomer columns (side, center and off-center) are each addressed by a field code
 * and an index. TrayFieldAction handles each event. It uses txtMyBoxTray to resolve the box being
 * typed in, and txtBoxTrayDown and txtBoxTrayUp to pick the next or previous usable box. Those two
 * methods call each other to wrap from one column to the next. The misChange flag, read and
 * written through isChange, controls whether arrow keys may move focus sideways. A set of density,
 * viscosity and surface tension checks flags valid packing load cases whose properties fall
 * outside fixed ranges, and isOneValidPackResult looks for any packing case that has a result.
 */
using System.Windows;
using System.Windows.Forms;

using AlleRio;
using KGLoadings;
using VelteRio;
using KGTrayCalcDesign;
using KGTrayObjects;
using QualaNex;
using EvviVio;
using AlleVan;
using KGTMeshMain54;



namespace DalroTia
{
    /// <summary>
    /// This code allows the user to input loadings for the multiple load cases.
    /// </summary>
    /// 
    public partial class LoadingsMain
    {
        /// <summary>
        /// Dispatches on the action code, and any other action code does nothing. KEYPRESS and
        /// KEYDOWN change focus or the edit flags. LOSTFOCUS on a header box stores its text. The
        /// field code and index together always name the box that raised the event.
        /// </summary>
        private void TrayFieldAction(short intActionCode, short intLoadFieldCode, short intIndex, short KeyCode)
        {
            switch (intActionCode)
            {
                case modGeneral.MC_ACTIONS.KEYPRESS:
                    if (intLoadFieldCode != modGeneral.MC_LOADFLDS.PROJ_HEADER)
                    {
                        // The flag is copied to a local because a property cannot be passed by
                        // ref. Writing the result back through isChange means a true result also
                        // raises isLoadChange.
                        bool blnChange = isChange;
                        System.Windows.Forms.TextBox txtBox = txtMyBoxTray(intLoadFieldCode, intIndex);
                        MySup.vbKeyPrs(ref blnChange, ref KeyCode, ref txtBox);
                        isChange = blnChange;
                    }
                    else
                    {
                        // Header keypresses write the backing field directly, so isLoadChange is
                        // not raised here. It is raised when the header box loses focus.
                        misChange = true;
                    }
                    break;

                case modGeneral.MC_ACTIONS.KEYDOWN:
                    switch (KeyCode)
                    {
                        case (short)KeyValue.F5:  // F5
                            SwitchUnits();
                            break;

                        case (short)KeyValue.F2:  // F2

                            // F2 sets the flags only when nothing is already pending. Once
                            // misChange is true, the LEFT and RIGHT cases below stop moving focus.
                            if (!misChange)
                            {
                                isChange = true;
                                isEditMode = true;
                            }

                            break;

                        case (short)KeyValue.BACKSPACE:  // BACKSPACE
                        case (short)KeyValue.DELETE:  // DELETE

                            isChange = true;
                            break;
                        // Enter and Down both move to the next usable box and end edit mode, while
                        // UP moves focus but leaves isEditMode as it was.
                        case (short)KeyValue.ENTER:  // ENTER
                        case (short)KeyValue.DOWN:  // DOWN

                            txtBoxTrayDown(intLoadFieldCode, intIndex).Focus();
                            isEditMode = false;
                            break;
                        case (short)KeyValue.UP:  // UP

                            txtBoxTrayUp(intLoadFieldCode, intIndex).Focus();
                            break;
                        case (short)KeyValue.RIGHT:  // RIGHT
                            // Sideways focus moves happen only while no change is pending. Only
                            // the field codes listed below react, and any other column ignores
                            // LEFT and RIGHT.
                            if (!isChange)
                            {
                                switch (intLoadFieldCode)
                                {
                                    case modGeneral.MC_LOADFLDS.DCM_SIDE:
                                        // With one pass nothing happens. Passing intIndex - 1 to
                                        // txtBoxTrayDown makes it scan from the same index onward.
                                        // For example, side box 3 on a two-pass tray calls
                                        // txtBoxTrayDown(DCM_CENTER, 2), which takes the first
                                        // usable center box from index 3 up.
                                        if (TrayStd.intPasses > 1)
                                        {
                                            if (TrayStd.intPasses == 2)
                                            {
                                                txtBoxTrayDown(modGeneral.MC_LOADFLDS.DCM_CENTER, (short)(intIndex - 1)).Focus();
                                            }
                                            else
                                            {
                                                txtBoxTrayDown(modGeneral.MC_LOADFLDS.DCM_2NDOFF, (short)(intIndex - 1)).Focus();
                                            }
                                        }

                                        break;
                                    case modGeneral.MC_LOADFLDS.DCM_2NDOFF:
                                        // Below index 33, a positive OffcIndex2 value names the
                                        // off-center box to jump to. Otherwise the center box at
                                        // the same index is used, but only on four-pass trays.
                                        // From index 33 up, a four-pass tray scans the center
                                        // column starting at OffcIndex2(intIndex).
                                        if (intIndex < 33)
                                        {
                                            if (mTrayMain.OffcIndex2(intIndex) > 0)
                                            {
                                                txtDcmOffCenter(mTrayMain.OffcIndex2(intIndex)).Focus();
                                            }
                                            else
                                            {
                                                if (TrayStd.intPasses == 4)
                                                {
                                                    txtDcmCenter(intIndex).Focus();
                                                }
                                            }
                                        }
                                        else
                                        {
                                            if (TrayStd.intPasses == 4)
                                            {
                                                txtBoxTrayDown(modGeneral.MC_LOADFLDS.DCM_CENTER, (short)(mTrayMain.OffcIndex2(intIndex) - 1)).Focus();
                                            }
                                        }

                                        break;
                                }
                            }

                            break;
                        case (short)KeyValue.LEFT:  // LEFT
                            if (!isChange)
                            {
                                switch (intLoadFieldCode)
                                {
                                    case modGeneral.MC_LOADFLDS.DCM_CENTER:
                                        // On two-pass trays LEFT returns to the side box at the
                                        // same index. On other trays it goes to the off-center box
                                        // at the same index when OffcIndex2 gives 0, and to the
                                        // box OffcIndex2 names otherwise.
                                        if (TrayStd.intPasses == 2)
                                        {
                                            txtDcmSide(intIndex).Focus();
                                        }
                                        else
                                        {
                                            if (mTrayMain.OffcIndex2(intIndex) == 0)
                                            {
                                                txtDcmOffCenter(intIndex).Focus();
                                            }
                                            else
                                            {
                                                txtDcmOffCenter(mTrayMain.OffcIndex2(intIndex)).Focus();
                                            }
                                        }
                                        break;
                                    case modGeneral.MC_LOADFLDS.DCM_2NDOFF:
                                        // Off-center boxes below 33 step left to the first usable
                                        // side box at or after the same index. Higher indexes jump
                                        // to the off-center box named by OffcIndex2.
                                        if (intIndex < 33)
                                        {
                                            txtBoxTrayDown(modGeneral.MC_LOADFLDS.DCM_SIDE, (short)(intIndex - 1)).Focus();
                                        }
                                        else
                                        {
                                            txtDcmOffCenter(mTrayMain.OffcIndex2(intIndex)).Focus();
                                        }
                                        break;
                                }
                            }

                            break;
                    }

                    break;
                case modGeneral.MC_ACTIONS.LOSTFOCUS:
                    // Only header boxes save anything on lost focus. An index outside 0 to 4
                    // stores no text but still sets both change flags and refreshes the headers.
                    if (intLoadFieldCode == modGeneral.MC_LOADFLDS.PROJ_HEADER)
                    {
                        switch (intIndex)
                        {
                            case 0:
                                strProjectName = txtHeaderTray(0).Text;
                                break;
                            case 1:
                                strTwrName = txtHeaderTray(1).Text;
                                break;
                            case 2:
                                strCaseName = txtHeaderTray(2).Text;
                                break;
                            case 3:
                                strUserID = txtHeaderTray(3).Text;
                                break;
                            case 4:
                                strRevision = txtHeaderTray(4).Text;
                                break;
                        }

                        isLoadChange = true;
                        isHeaderChange = true;
                        RefreshQuoteHeaders();
                    }

                    break;
            }
        }
        /// <summary>
        /// This function finds the sender textbox 
        /// with the input code and the input index
        /// </summary>

        private System.Windows.Forms.TextBox txtMyBoxTray(short intLoadCode, short intIndex)
        {
            // Any field code not listed, PROJ_HEADER included, resolves to a header box at the
            // given index.
            switch (intLoadCode)
            {
                case modGeneral.MC_LOADFLDS.VAPLOAD:
                    return txtTray(intIndex);

                case modGeneral.MC_LOADFLDS.DCM_SIDE:
                    return txtDcmSide(intIndex);

                case modGeneral.MC_LOADFLDS.DCM_CENTER:
                    return txtDcmCenter(intIndex);

                case modGeneral.MC_LOADFLDS.DCM_2NDOFF:
                    return txtDcmOffCenter(intIndex);

                default:
                    return txtHeaderTray(intIndex);
            }
        }

        /// <summary>
        /// These functions move the focus to the down or up textbox
        /// with the input code and the input index
        /// </summary>
        private System.Windows.Forms.TextBox txtBoxTrayDown(short intLoadCode, short intIndex)
        {
            // Stays null when no branch finds a target, so the check after the switch sends focus
            // to tray box 0.
            System.Windows.Forms.TextBox txtNext = default;
            short j;
            switch (intLoadCode)
            {
                case modGeneral.MC_LOADFLDS.VAPLOAD:
                    // Boxes 10 and 11 are spliced into the tray order when shown, giving 0, 11, 1
                    // and 4, 10, 5. These jumps test only Visible and not ReadOnly.
                    if (intIndex == 4 && txtTray(10).Visible)
                    {
                        txtNext = txtTray(10);
                    }
                    else if (intIndex == 10 && txtTray(5).Visible)
                    {
                        txtNext = txtTray(5);
                    }
                    else if (intIndex == 0 && txtTray(11).Visible)
                    {
                        txtNext = txtTray(11);
                    }
                    else if (intIndex == 11 && txtTray(1).Visible)
                    {
                        txtNext = txtTray(1);
                    }
                    else
                    {
                        // Boxes 10 and 11 are reached only through the order above, so j passing 9
                        // means no later tray box is usable and focus wraps to the first side
                        // downcomer box when it is shown, or else back to tray box 0.
                        for (j = (short)(intIndex + 1); j <= 12; j++)
                        {
                            if (j <= 9)
                            {
                                if (txtTray(j).Visible && !txtTray(j).ReadOnly)
                                {
                                    txtNext = txtTray(j);
                                    break;
                                }
                            }
                            else
                            {
                                if (txtDcmSide(0).Visible)
                                {
                                    txtNext = txtDcmSide(0);
                                }
                                else
                                {
                                    txtNext = txtTray(0);
                                }

                                break;
                            }
                        }
                    }

                    break;
                case modGeneral.MC_LOADFLDS.DCM_SIDE:
                    // Scans later side boxes up to index 22, skipping hidden or read-only ones. If
                    // none is found, focus wraps to center box 0 on two-pass trays or to
                    // off-center box 0 on trays with more passes. A one-pass tray keeps null, so
                    // focus falls back to tray box 0.
                    for (j = (short)(intIndex + 1); j <= 22; j++)
                    {
                        if (txtDcmSide(j).Visible && !txtDcmSide(j).ReadOnly)
                        {
                            txtNext = txtDcmSide(j);
                            break;
                        }
                    }

                    if (txtNext == null)
                    {
                        if (TrayStd.intPasses == 2)
                        {
                            txtNext = txtDcmCenter(0);
                        }
                        else if (TrayStd.intPasses > 2)
                        {
                            txtNext = txtDcmOffCenter(0);
                        }
                    }

                    break;
                case modGeneral.MC_LOADFLDS.DCM_CENTER:
                    // The center column has no wrap of its own. After the last usable center box,
                    // txtNext stays null and the fallback below picks tray box 0.
                    for (j = (short)(intIndex + 1); j <= 22; j++)
                    {
                        if (txtDcmCenter(j).Visible && !txtDcmCenter(j).ReadOnly)
                        {
                            {
                                txtNext = txtDcmCenter(j);
                                break;
                            }
                        }
                    }

                    break;
                case modGeneral.MC_LOADFLDS.DCM_2NDOFF:
                    for (j = (short)(intIndex + 1); j <= 44; j++)
                    {
                        // Past off-center index 43, focus wraps to the center column on four-pass
                        // trays and to tray box 0 otherwise. Indexes 25 to 32 have no box and are
                        // passed over.
                        if (j > 43)
                        {
                            if (TrayStd.intPasses == 4)
                            {
                                txtNext = txtDcmCenter(0);
                            }
                            else
                            {
                                txtNext = txtTray(0);
                            }

                            break;
                        }
                        else if (txtDcmOffCenter(j)?.Visible == true && !txtDcmOffCenter(j).ReadOnly)
                        {
                            {
                                txtNext = txtDcmOffCenter(j);
                                break;
                            }
                        }
                    }

                    break;
                case modGeneral.MC_LOADFLDS.PROJ_HEADER:
                    // Header boxes 0 to 3 step to the next header. Box 4 and beyond continue into
                    // tray box 0.
                    if (intIndex < 4)
                    {
                        txtNext = txtHeaderTray((short)(intIndex + 1));
                    }
                    else
                    {
                        txtNext = txtTray(0);
                    }

                    break;
                default:
                    {
                        txtNext = txtTray(0);
                        break;
                    }
            }

            // Catches every path that found no usable box, including a one-pass side column and
            // the end of the center column.
            if (txtNext == null)
            {
                txtNext = txtTray(0);
            }

            return txtNext;
        }

        private System.Windows.Forms.TextBox txtBoxTrayUp(short intLoadCode, short intIndex)
        {
            // Mirrors txtBoxTrayDown in reverse. At the top of a downcomer column, it reuses the
            // down search from index 0 to find the first usable box of the column before.
            System.Windows.Forms.TextBox txtNext = default;
            short j;
            switch (intLoadCode)
            {
                case modGeneral.MC_LOADFLDS.VAPLOAD:
                    // This reverses the splice in txtBoxTrayDown, giving 1, 11, 0 and 5, 10, 4.
                    if (intIndex == 10 && txtTray(4).Visible)
                    {
                        txtNext = txtTray(4);
                    }
                    else if (intIndex == 5 && txtTray(10).Visible)
                    {
                        txtNext = txtTray(10);
                    }
                    else if (intIndex == 11 && txtTray(0).Visible)
                    {
                        txtNext = txtTray(0);
                    }
                    else if (intIndex == 1 && txtTray(11).Visible)
                    {
                        txtNext = txtTray(11);
                    }
                    else
                    {
                        // Tray box 0 is taken without a visibility check once the scan reaches it.
                        // For intIndex 0 the loop does not run, and the fallback below keeps focus
                        // on tray box 0.
                        for (j = (short)(intIndex - 1); j >= 0; j--)
                        {
                            if (j > 0)
                            {
                                if (txtTray(j).Visible && !txtTray(j).ReadOnly)
                                {
                                    txtNext = txtTray(j);
                                    break;
                                }
                            }
                            else
                            {
                                {
                                    txtNext = txtTray(0);
                                    break;
                                }
                            }
                        }
                    }

                    break;
                case modGeneral.MC_LOADFLDS.DCM_SIDE:
                    for (j = (short)(intIndex - 1); j >= 0; j--)
                    {
                        if (txtDcmSide(j).Visible && !txtDcmSide(j).ReadOnly)
                        {
                            txtNext = txtDcmSide(j);
                            break;
                        }
                    }

                    // With no earlier side box, focus goes to whatever txtBoxTrayDown returns
                    // after tray box 11: tray box 1 when shown, else side box 0 when shown, else
                    // tray box 0.
                    if (txtNext == null)
                    {
                        txtNext = txtBoxTrayDown(modGeneral.MC_LOADFLDS.VAPLOAD, 11);
                    }

                    break;
                case modGeneral.MC_LOADFLDS.DCM_CENTER:
                    // j runs to -1 as a wrap marker. On two-pass trays the search resumes in the
                    // side column from index 1 up; on other trays it resumes in the off-center
                    // column from index 1 up. If those columns have no usable box, the wrap
                    // targets inside txtBoxTrayDown apply.
                    for (j = (short)(intIndex - 1); j >= -1; j--)
                    {
                        if (j < 0)
                        {
                            if (TrayStd.intPasses == 2)
                            {
                                txtNext = txtBoxTrayDown(modGeneral.MC_LOADFLDS.DCM_SIDE, 0);
                            }
                            else
                            {
                                txtNext = txtBoxTrayDown(modGeneral.MC_LOADFLDS.DCM_2NDOFF, 0);
                            }

                            break;
                        }
                        else if (txtDcmCenter(j).Visible && !txtDcmCenter(j).ReadOnly)
                        {
                            {
                                txtNext = txtDcmCenter(j);
                                break;
                            }
                        }
                    }

                    break;
                case modGeneral.MC_LOADFLDS.DCM_2NDOFF:
                    // Past the first off-center box, focus goes to the first usable side box from
                    // index 1 up. If there is none, txtBoxTrayDown falls back to its own wrap
                    // targets.
                    for (j = (short)(intIndex - 1); j >= -1; j--)
                    {
                        if (j < 0)
                        {
                            txtNext = txtBoxTrayDown(modGeneral.MC_LOADFLDS.DCM_SIDE, 0);
                            break;
                        }
                        else if (txtDcmOffCenter(j)?.Visible == true && !txtDcmOffCenter(j).ReadOnly)
                        {
                            {
                                txtNext = txtDcmOffCenter(j);
                                break;
                            }
                        }
                    }

                    break;
                default:
                    {
                        // Reached for header boxes and any other unlisted code. Index 0 moves down
                        // to header box 1 instead of staying put; every other index moves to the
                        // header above.
                        if (intIndex == 0)
                        {
                            txtNext = txtHeaderTray(1);
                        }
                        else
                        {
                            txtNext = txtHeaderTray((short)(intIndex - 1));
                        }

                        break;
                    }
            }

            if (txtNext == null)
            {
                txtNext = txtTray(0);
            }

            return txtNext;
        }

        /// <summary>
        /// Wraps misChange so that any true assignment also marks the loads as changed. Setting it
        /// false clears only misChange and never resets isLoadChange.
        /// </summary>
        private bool isChange
        {
            get
            {
                return misChange;
            }

            set
            {
                misChange = value;
                if (misChange)
                    isLoadChange = true;
            }
        }

        /// <summary>
        /// Flags a valid packing load case whose vapour density is above 8 lb/ft3.
        /// </summary>
        private bool get_isVapDensWarning(short intLoadIndex)
        {
            if (mLoading.get_VapDensLbFt3(intLoadIndex, "PACK") > 8d && mLoading.isValidLoad(intLoadIndex, "PACK"))
                return true;
            return false;
        }

        private bool get_isLiqDensWarning(short intLoadIndex)
        {
            // Warns when a valid packing case has a liquid density below 18 or above 100 lb/ft3.
            // The bounds themselves pass, so 18 gives no warning and 17.9 does.
            if ((mLoading.get_LiqDensLbFt3(intLoadIndex, "PACK") < 18d || mLoading.get_LiqDensLbFt3(intLoadIndex, "PACK") > 100d) && mLoading.isValidLoad(intLoadIndex, "PACK"))
                return true;
            return false;
        }

        private bool get_isDensRatioWarning(short intLoadIndex)
        {
            // Warns when liquid density divided by vapour density is below 8 for a valid packing
            // case. For example, 40 over 6 gives about 6.67 and warns, while 48 over 6 gives
            // exactly 8 and does not.
            if (mLoading.get_LiqDensLbFt3(intLoadIndex, "PACK") / mLoading.get_VapDensLbFt3(intLoadIndex, "PACK") < 8d && mLoading.isValidLoad(intLoadIndex, "PACK"))
                return true;
            return false;
        }

        private bool get_isLiqViscWarning(short intLoadIndex)
        {
            // Viscosity is read with the "TRAY" key while validity is tested with "PACK". A value
            // below 0.07 or above 5 warns, and the bounds themselves pass.
            if ((mLoading.get_LiqVisc(intLoadIndex, "TRAY") < 0.07d || mLoading.get_LiqVisc(intLoadIndex, "TRAY") > 5d) && mLoading.isValidLoad(intLoadIndex, "PACK"))
                return true;
            return false;
        }

        private bool get_isVapViscWarning(short intLoadIndex)
        {
            // Returns false for every load index, so no vapour viscosity warning is ever raised.
            return false;
        }

        private bool get_isSurfTensionWarning(short intLoadIndex)
        {
            // Surface tension, read with the "TRAY" key, warns below 3 or above 73 for a case that
            // is valid under "PACK".
            if ((mLoading.get_SurfTension(intLoadIndex, "TRAY") < 3d || mLoading.get_SurfTension(intLoadIndex, "TRAY") > 73d) && mLoading.isValidLoad(intLoadIndex, "PACK"))
                return true;
            return false;
        }

        private bool isOneValidPackResult()
        {
            bool isOneValid = false;
            // Scans load slots 0 through 4 and stops at the first match. A slot counts when it is
            // a valid packing load, has a positive packing ID, and has any positive diameter, jet
            // flood or system limit flood value. The non-short-circuit | evaluates all three
            // getters each time.
            for (short i = 0; i <= 4; i++)
            {
                if (mLoading.isValidLoad(i, "PACK") && (mLoading.get_TwrDiaM(i, "PACK") > 0d | mLoading.get_PctJetFloodDes(i) > 0d | mLoading.get_PctSystemLimitFlood(i) > 0d) && mLoading.get_intPackingID(i) > 0)
                {
                    isOneValid = true;
                    break;
                }
            }

            return isOneValid;
        }
    }
}
