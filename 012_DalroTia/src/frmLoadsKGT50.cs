/*
 * Relays input from a loads entry form's TextBoxes, menu items and buttons to subscribers of the
 * form's events, and does no calculation itself. Each TextBox family has four handlers. Enter
 * raises SetCursorEvent with the box's Tag, while KeyDown, KeyPress and Leave raise
 * LoadFieldActionEvent with an action kind, a fixed number for the family, the Tag as a short and
 * a key value. Menu and button handlers each raise one event with fixed arguments, so the meaning
 * of every number rests with whoever handles the event. Every raise uses ?.Invoke, so with no
 * subscriber attached a keystroke or click does nothing here, and since the handlers keep no state
 * they can fire in any order.
 */
using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DalroTia
{
    public partial class frmLoadsKGT50 : LoadsScreen
    {
        /// <summary>
        /// Tells subscribers which box now has focus. Conversions.ToShort turns a missing Tag into
        /// 0 and throws on an empty or non-numeric one, so each box needs a numeric Tag. Every
        /// Enter handler below works this way and sends no family number, so the Tag alone reaches
        /// SetCursorEvent.
        /// </summary>
        private void TrayNumber_Enter(System.Object eventSender, System.EventArgs eventArgs)
        {
            SetCursorEvent?.Invoke(Conversions.ToShort(((TextBox)eventSender).Tag));
        }

        private void TrayNumber_KeyDown(System.Object eventSender, System.Windows.Forms.KeyEventArgs eventArgs)
        {
            // KeyCode has the Shift, Ctrl and Alt flags masked off, so ordinary keys fit in a
            // short. The checked cast throws OverflowException for anything above 32767 rather
            // than wrapping to a negative code.
            short KeyCode = checked((short)eventArgs.KeyCode);
            // The action kind tells the subscriber which input stage this is, 92 is shared by the
            // three TrayNumber handlers that raise this event, and the Tag picks the box. For
            // example, pressing Tab in a box tagged 2 sends KEYDOWN, 92, 2, 9.
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 92, Conversions.ToShort(((TextBox)eventSender).Tag), KeyCode);
        }

        private void TrayNumber_KeyPress(System.Object eventSender, System.Windows.Forms.KeyPressEventArgs eventArgs)
        {
            // Strings.Asc turns the typed character into its code, so typing '5' gives 53. Handled
            // is never set and the subscriber gets only a copy of the code, so the TextBox still
            // receives the character unchanged.
            short KeyAscii = checked((short)Strings.Asc(eventArgs.KeyChar));
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 92, Conversions.ToShort(((TextBox)eventSender).Tag), KeyAscii);
        }

        private void TrayNumber_Leave(System.Object eventSender, System.EventArgs eventArgs)
        {
            // Leave has no key, so 0 fills the key slot. The kind sent is LOSTFOCUS even though it
            // comes from the Leave event.
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 92, Conversions.ToShort(((TextBox)eventSender).Tag), 0);
        }

        private void VaporMassRate_Enter(System.Object eventSender, System.EventArgs eventArgs)
        {
            SetCursorEvent?.Invoke(Conversions.ToShort(((TextBox)eventSender).Tag));
        }

        private void VaporMassRate_KeyDown(System.Object eventSender, System.Windows.Forms.KeyEventArgs eventArgs)
        {
            short KeyCode = checked((short)eventArgs.KeyCode);
            // VaporMassRate follows the TrayNumber pattern with 20. The vapour families then take
            // 20 to 23 in the order they appear here. All three calls in a family must use the
            // same number, or the subscriber sees that keystroke under another family's number.
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 20, Conversions.ToShort(((TextBox)eventSender).Tag), KeyCode);
        }

        private void VaporMassRate_KeyPress(System.Object eventSender, System.Windows.Forms.KeyPressEventArgs eventArgs)
        {
            short KeyAscii = checked((short)Strings.Asc(eventArgs.KeyChar));
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 20, Conversions.ToShort(((TextBox)eventSender).Tag), KeyAscii);
        }

        private void VaporMassRate_Leave(System.Object eventSender, System.EventArgs eventArgs)
        {
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 20, Conversions.ToShort(((TextBox)eventSender).Tag), 0);
        }

        private void VaporDensity_Enter(System.Object eventSender, System.EventArgs eventArgs)
        {
            SetCursorEvent?.Invoke(Conversions.ToShort(((TextBox)eventSender).Tag));
        }

        private void VaporDensity_KeyDown(System.Object eventSender, System.Windows.Forms.KeyEventArgs eventArgs)
        {
            short KeyCode = checked((short)eventArgs.KeyCode);
            // VaporDensity uses 21. Copying a handler set to add a field means changing this
            // number in all three of its LoadFieldActionEvent calls, not just one.
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 21, Conversions.ToShort(((TextBox)eventSender).Tag), KeyCode);
        }

        private void VaporDensity_KeyPress(System.Object eventSender, System.Windows.Forms.KeyPressEventArgs eventArgs)
        {
            short KeyAscii = checked((short)Strings.Asc(eventArgs.KeyChar));
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 21, Conversions.ToShort(((TextBox)eventSender).Tag), KeyAscii);
        }

        private void VaporDensity_Leave(System.Object eventSender, System.EventArgs eventArgs)
        {
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 21, Conversions.ToShort(((TextBox)eventSender).Tag), 0);
        }

        private void VaporVolumeRate_Enter(System.Object eventSender, System.EventArgs eventArgs)
        {
            SetCursorEvent?.Invoke(Conversions.ToShort(((TextBox)eventSender).Tag));
        }

        private void VaporVolumeRate_KeyDown(System.Object eventSender, System.Windows.Forms.KeyEventArgs eventArgs)
        {
            short KeyCode = checked((short)eventArgs.KeyCode);
            // Typing 'a' in the VaporVolumeRate box tagged 0 raises KEYDOWN with 22, 0, 65 and
            // then KEYPRESS with 22, 0, 97. KeyCode reports the key, while KeyPress reports the
            // character.
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 22, Conversions.ToShort(((TextBox)eventSender).Tag), KeyCode);
        }

        private void VaporVolumeRate_KeyPress(System.Object eventSender, System.Windows.Forms.KeyPressEventArgs eventArgs)
        {
            short KeyAscii = checked((short)Strings.Asc(eventArgs.KeyChar));
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 22, Conversions.ToShort(((TextBox)eventSender).Tag), KeyAscii);
        }

        private void VaporVolumeRate_Leave(System.Object eventSender, System.EventArgs eventArgs)
        {
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 22, Conversions.ToShort(((TextBox)eventSender).Tag), 0);
        }

        private void VaporViscosity_Enter(System.Object eventSender, System.EventArgs eventArgs)
        {
            SetCursorEvent?.Invoke(Conversions.ToShort(((TextBox)eventSender).Tag));
        }

        private void VaporViscosity_KeyDown(System.Object eventSender, System.Windows.Forms.KeyEventArgs eventArgs)
        {
            short KeyCode = checked((short)eventArgs.KeyCode);
            // VaporViscosity ends the 20 to 23 run; no handler in this form sends 24.
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 23, Conversions.ToShort(((TextBox)eventSender).Tag), KeyCode);
        }

        private void VaporViscosity_KeyPress(System.Object eventSender, System.Windows.Forms.KeyPressEventArgs eventArgs)
        {
            short KeyAscii = checked((short)Strings.Asc(eventArgs.KeyChar));
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 23, Conversions.ToShort(((TextBox)eventSender).Tag), KeyAscii);
        }

        private void VaporViscosity_Leave(System.Object eventSender, System.EventArgs eventArgs)
        {
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 23, Conversions.ToShort(((TextBox)eventSender).Tag), 0);
        }

        private void VapMin_Enter(System.Object eventSender, System.EventArgs eventArgs)
        {
            SetCursorEvent?.Invoke(Conversions.ToShort(((TextBox)eventSender).Tag));
        }

        private void VapMin_KeyDown(System.Object eventSender, System.Windows.Forms.KeyEventArgs eventArgs)
        {
            short KeyCode = checked((short)eventArgs.KeyCode);
            // VapMin sends 26 while VapMax below sends 25, so the numbers run opposite to the
            // min/max order of the names. Keep each pair as written rather than renumbering by
            // position.
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 26, Conversions.ToShort(((TextBox)eventSender).Tag), KeyCode);
        }

        private void VapMin_KeyPress(System.Object eventSender, System.Windows.Forms.KeyPressEventArgs eventArgs)
        {
            short KeyAscii = checked((short)Strings.Asc(eventArgs.KeyChar));
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 26, Conversions.ToShort(((TextBox)eventSender).Tag), KeyAscii);
        }

        private void VapMin_Leave(System.Object eventSender, System.EventArgs eventArgs)
        {
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 26, Conversions.ToShort(((TextBox)eventSender).Tag), 0);
        }

        private void VapMax_Enter(System.Object eventSender, System.EventArgs eventArgs)
        {
            SetCursorEvent?.Invoke(Conversions.ToShort(((TextBox)eventSender).Tag));
        }

        private void VapMax_KeyDown(System.Object eventSender, System.Windows.Forms.KeyEventArgs eventArgs)
        {
            short KeyCode = checked((short)eventArgs.KeyCode);
            // VapMax uses 25. As in every family here, its Enter handler sends only the Tag, so
            // boxes in different families that share a Tag raise identical SetCursorEvent calls.
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 25, Conversions.ToShort(((TextBox)eventSender).Tag), KeyCode);
        }

        private void VapMax_KeyPress(System.Object eventSender, System.Windows.Forms.KeyPressEventArgs eventArgs)
        {
            short KeyAscii = checked((short)Strings.Asc(eventArgs.KeyChar));
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 25, Conversions.ToShort(((TextBox)eventSender).Tag), KeyAscii);
        }

        private void VapMax_Leave(System.Object eventSender, System.EventArgs eventArgs)
        {
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 25, Conversions.ToShort(((TextBox)eventSender).Tag), 0);
        }

        private void LiquidMassRate_Enter(System.Object eventSender, System.EventArgs eventArgs)
        {
            SetCursorEvent?.Invoke(Conversions.ToShort(((TextBox)eventSender).Tag));
        }

        private void LiquidMassRate_KeyDown(System.Object eventSender, System.Windows.Forms.KeyEventArgs eventArgs)
        {
            short KeyCode = checked((short)eventArgs.KeyCode);
            // The liquid families use 30 to 36 and mirror the vapour numbers ten higher: mass rate
            // 30, density 31 and volume rate 32 match 20, 21 and 22.
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 30, Conversions.ToShort(((TextBox)eventSender).Tag), KeyCode);
        }

        private void LiquidMassRate_KeyPress(System.Object eventSender, System.Windows.Forms.KeyPressEventArgs eventArgs)
        {
            short KeyAscii = checked((short)Strings.Asc(eventArgs.KeyChar));
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 30, Conversions.ToShort(((TextBox)eventSender).Tag), KeyAscii);
        }

        private void LiquidMassRate_Leave(System.Object eventSender, System.EventArgs eventArgs)
        {
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 30, Conversions.ToShort(((TextBox)eventSender).Tag), 0);
        }

        private void LiquidDensity_Enter(System.Object eventSender, System.EventArgs eventArgs)
        {
            SetCursorEvent?.Invoke(Conversions.ToShort(((TextBox)eventSender).Tag));
        }

        private void LiquidDensity_KeyDown(System.Object eventSender, System.Windows.Forms.KeyEventArgs eventArgs)
        {
            short KeyCode = checked((short)eventArgs.KeyCode);
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 31, Conversions.ToShort(((TextBox)eventSender).Tag), KeyCode);
        }

        private void LiquidDensity_KeyPress(System.Object eventSender, System.Windows.Forms.KeyPressEventArgs eventArgs)
        {
            short KeyAscii = checked((short)Strings.Asc(eventArgs.KeyChar));
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 31, Conversions.ToShort(((TextBox)eventSender).Tag), KeyAscii);
        }

        private void LiquidDensity_Leave(System.Object eventSender, System.EventArgs eventArgs)
        {
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 31, Conversions.ToShort(((TextBox)eventSender).Tag), 0);
        }

        private void LiquidVolumeRate_Enter(System.Object eventSender, System.EventArgs eventArgs)
        {
            SetCursorEvent?.Invoke(Conversions.ToShort(((TextBox)eventSender).Tag));
        }

        private void LiquidVolumeRate_KeyDown(System.Object eventSender, System.Windows.Forms.KeyEventArgs eventArgs)
        {
            short KeyCode = checked((short)eventArgs.KeyCode);
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 32, Conversions.ToShort(((TextBox)eventSender).Tag), KeyCode);
        }

        private void LiquidVolumeRate_KeyPress(System.Object eventSender, System.Windows.Forms.KeyPressEventArgs eventArgs)
        {
            short KeyAscii = checked((short)Strings.Asc(eventArgs.KeyChar));
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 32, Conversions.ToShort(((TextBox)eventSender).Tag), KeyAscii);
        }

        private void LiquidVolumeRate_Leave(System.Object eventSender, System.EventArgs eventArgs)
        {
            // As in every Leave handler, the key slot is 0, which is also what a KEYDOWN for
            // Keys.None would carry. Subscribers tell the two apart only by the action kind.
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 32, Conversions.ToShort(((TextBox)eventSender).Tag), 0);
        }

        private void SurfaceTension_Enter(System.Object eventSender, System.EventArgs eventArgs)
        {
            SetCursorEvent?.Invoke(Conversions.ToShort(((TextBox)eventSender).Tag));
        }

        private void SurfaceTension_KeyDown(System.Object eventSender, System.Windows.Forms.KeyEventArgs eventArgs)
        {
            short KeyCode = checked((short)eventArgs.KeyCode);
            // SurfaceTension takes 34, the one liquid number with no vapour counterpart ten lower,
            // which fits 24 being unused.
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 34, Conversions.ToShort(((TextBox)eventSender).Tag), KeyCode);
        }

        private void SurfaceTension_KeyPress(System.Object eventSender, System.Windows.Forms.KeyPressEventArgs eventArgs)
        {
            short KeyAscii = checked((short)Strings.Asc(eventArgs.KeyChar));
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 34, Conversions.ToShort(((TextBox)eventSender).Tag), KeyAscii);
        }

        private void SurfaceTension_Leave(System.Object eventSender, System.EventArgs eventArgs)
        {
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 34, Conversions.ToShort(((TextBox)eventSender).Tag), 0);
        }

        private void LiquidViscosity_Enter(System.Object eventSender, System.EventArgs eventArgs)
        {
            SetCursorEvent?.Invoke(Conversions.ToShort(((TextBox)eventSender).Tag));
        }

        private void LiquidViscosity_KeyDown(System.Object eventSender, System.Windows.Forms.KeyEventArgs eventArgs)
        {
            short KeyCode = checked((short)eventArgs.KeyCode);
            // LiquidViscosity is declared after SurfaceTension but uses 33, one below it, matching
            // VaporViscosity's 23.
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 33, Conversions.ToShort(((TextBox)eventSender).Tag), KeyCode);
        }

        private void LiquidViscosity_KeyPress(System.Object eventSender, System.Windows.Forms.KeyPressEventArgs eventArgs)
        {
            short KeyAscii = checked((short)Strings.Asc(eventArgs.KeyChar));
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 33, Conversions.ToShort(((TextBox)eventSender).Tag), KeyAscii);
        }

        private void LiquidViscosity_Leave(System.Object eventSender, System.EventArgs eventArgs)
        {
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 33, Conversions.ToShort(((TextBox)eventSender).Tag), 0);
        }

        private void LiqMin_Enter(System.Object eventSender, System.EventArgs eventArgs)
        {
            SetCursorEvent?.Invoke(Conversions.ToShort(((TextBox)eventSender).Tag));
        }

        private void LiqMin_KeyDown(System.Object eventSender, System.Windows.Forms.KeyEventArgs eventArgs)
        {
            short KeyCode = checked((short)eventArgs.KeyCode);
            // LiqMin's 36 and LiqMax's 35 repeat the reversed order of VapMin and VapMax.
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 36, Conversions.ToShort(((TextBox)eventSender).Tag), KeyCode);
        }

        private void LiqMin_KeyPress(System.Object eventSender, System.Windows.Forms.KeyPressEventArgs eventArgs)
        {
            short KeyAscii = checked((short)Strings.Asc(eventArgs.KeyChar));
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 36, Conversions.ToShort(((TextBox)eventSender).Tag), KeyAscii);
        }

        private void LiqMin_Leave(System.Object eventSender, System.EventArgs eventArgs)
        {
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 36, Conversions.ToShort(((TextBox)eventSender).Tag), 0);
        }

        private void LiqMax_Enter(System.Object eventSender, System.EventArgs eventArgs)
        {
            SetCursorEvent?.Invoke(Conversions.ToShort(((TextBox)eventSender).Tag));
        }

        private void LiqMax_KeyDown(System.Object eventSender, System.Windows.Forms.KeyEventArgs eventArgs)
        {
            short KeyCode = checked((short)eventArgs.KeyCode);
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 35, Conversions.ToShort(((TextBox)eventSender).Tag), KeyCode);
        }

        private void LiqMax_KeyPress(System.Object eventSender, System.Windows.Forms.KeyPressEventArgs eventArgs)
        {
            short KeyAscii = checked((short)Strings.Asc(eventArgs.KeyChar));
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 35, Conversions.ToShort(((TextBox)eventSender).Tag), KeyAscii);
        }

        private void LiqMax_Leave(System.Object eventSender, System.EventArgs eventArgs)
        {
            LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 35, Conversions.ToShort(((TextBox)eventSender).Tag), 0);
        }

        private void mnuNewCase_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            // MenuClickEvent takes a command number and a string. New Case sends 12 with an empty
            // string, and the recent-file items further down send the same 12 with "1" to "4", so
            // only the string tells them apart.
            MenuClickEvent?.Invoke(12, "");
        }

        private void mnuPreviewPacking_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            // Preview and print handlers come in pairs that send the same report number, true for
            // preview and false for print. Packing uses 1.
            ActivateReportEvent?.Invoke(1, true);
        }

        private void mnuPrintPacking_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            ActivateReportEvent?.Invoke(1, false);
        }

        private void mnuPreviewMeshpad_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            // Meshpad reports use 15 for both preview and print.
            ActivateReportEvent?.Invoke(15, true);
        }

        private void mnuPrintMeshpad_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            ActivateReportEvent?.Invoke(15, false);
        }

        private void mnuPreviewTrayDesign_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            // Tray design uses 11 and tray results 26. The two print handlers below repeat those
            // numbers with false.
            ActivateReportEvent?.Invoke(11, true);
        }

        private void mnuPreviewTrayResults_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            ActivateReportEvent?.Invoke(26, true);
        }

        private void mnuPrintTrayDesign_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            ActivateReportEvent?.Invoke(11, false);
        }

        private void mnuPrintTrayResults_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            ActivateReportEvent?.Invoke(26, false);
        }

        private void mnuWindowTrayDesign_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            // ActivateTraysEvent takes only a flag: false for the design window and true for
            // results, the same design/results split as the reports above.
            ActivateTraysEvent?.Invoke(false);
        }

        private void mnuWindowTrayResults_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            ActivateTraysEvent?.Invoke(true);
        }

        private void mnuWindowPacking_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            // Packing and meshpad windows each have their own event with no arguments, while both
            // tray windows share one event.
            ActivatePackingsEvent?.Invoke();
        }

        private void mnuWindowMeshpad_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            ActivateMeshpadEvent?.Invoke();
        }

        private void mnuWindowMain_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            // Main sends CloseApplicationEvent with false, exactly as Open Case does below, so a
            // subscriber cannot tell which of the two was chosen. Exit alone sends true.
            CloseApplicationEvent?.Invoke(false);
        }

        private void btnDes_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            // The three buttons send 104, 105 and 106 through OptChangeEvent, each with 0 as the
            // second value. What those numbers select is decided by the subscriber.
            OptChangeEvent?.Invoke(104, 0);
        }

        private void btnMin_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            OptChangeEvent?.Invoke(105, 0);
        }

        private void btnMax_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            OptChangeEvent?.Invoke(106, 0);
        }

        private void mnuSaveCaseAs_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            // Save As sends 14 and Save sends 17 through the same MenuClickEvent as New Case, each
            // with an empty string.
            MenuClickEvent?.Invoke(14, "");
        }

        private void mnuOpenCase_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            // This raises the same close call as the Main window item, not a MenuClickEvent,
            // despite sitting among the file commands.
            CloseApplicationEvent?.Invoke(false);
        }

        private void mnuSave_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            MenuClickEvent?.Invoke(17, "");
        }

        private void mnuPrinterSetup_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            MenuClickEvent?.Invoke(18, "");
        }

        private void mnuSavedFile1_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            MenuClickEvent?.Invoke(12, "1");
        }

        private void mnuSavedFile2_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            MenuClickEvent?.Invoke(12, "2");
        }

        private void mnuSavedFile3_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            MenuClickEvent?.Invoke(12, "3");
        }

        private void mnuSavedFile4_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            // Slot 4 is the last. Nothing here builds these items from a list, so a fifth slot
            // would need its own handler passing "5".
            MenuClickEvent?.Invoke(12, "4");
        }

        private void mnuExit_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            CloseApplicationEvent?.Invoke(true);
        }

        private void mnuHelpContents_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            // Every help item sends 28 as the second value and its own first value: contents 115,
            // about 116, offices 117, assistance 118, and the two items below 242 and 241.
            ActivateHelpEvent?.Invoke(115, 28);
        }

        private void mnuHelpOffices_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            ActivateHelpEvent?.Invoke(117, 28);
        }

        private void mnuHelpAssistance_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            ActivateHelpEvent?.Invoke(118, 28);
        }

        private void mnuHelpAbout_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            ActivateHelpEvent?.Invoke(116, 28);
        }

        private void mnuSchool_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            ActivateHelpEvent?.Invoke(242, 28);
        }

        private void mnuKGWebSite_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            ActivateHelpEvent?.Invoke(241, 28);
        }

        private void mnuUnitsEnglish_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            // English units send 7 and metric 8, both with the string "PACK". The two handlers
            // differ only in that number.
            UpdateUnitsEvent?.Invoke(7, "PACK");
        }

        private void mnuUnitsMetric_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            UpdateUnitsEvent?.Invoke(8, "PACK");
        }
    }
}
