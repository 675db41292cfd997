/*
 * Forwards user input on the loadings form to listeners as events and does no processing itself.
 * Each textbox handler reads its control's Tag as a row index. It pairs that index with a fixed
 * numeric code for the field and raises LoadFieldActionEvent for key down, key press and focus
 * loss, or SetCursorEvent when focus enters. Menu items and the Design, Minimum and Maximum
 * buttons raise MenuClickEvent, ActivateReportEvent, the window-activation events,
 * CloseApplicationEvent or OptChangeEvent with fixed arguments. Every raise uses the
 * null-conditional operator, so input is dropped without error when nothing is subscribed.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
namespace DalroTia
{
	// This form is used to report the loadings and the gas density and to enter gas and liq.
	//  properties that are not database-dependent or that are manually overridden.
	public partial class LoadsForm : LoadsScreen
	{

		#region "Events"

		// LOADINGS FORM EVENTS

		#region "Loading Action Events (Raised by cells on this form)"

		// loading action events
		// raised by various labels and text boxes on the Loadings form
		// this allows key handling for these cells
		private void Description_KeyDown(object eventSender, KeyEventArgs eventArgs)
		{
			// The sender is cast to TextBox, so these handlers may only be wired to TextBox
			// controls. Its Tag must hold something Conversions.ToShort can read as a number. That
			// number is the index that tells the listener which of the repeated boxes fired.
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			// KeyCode is the Keys value with the Shift, Control and Alt flags stripped, so the
			// plain key number fits in a short.
			short KeyCode = (short)eventArgs.KeyCode;
			// Code 2 identifies the description field. The KeyPress and Leave handlers below
			// repeat it, so all three literals must change together. Description boxes forward
			// only key and leave actions and never raise SetCursorEvent, unlike every other field
			// in this region.
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 2, Index, KeyCode);
		}

		private void Description_KeyPress(object eventSender, KeyPressEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			// Strings.Asc turns the typed character into its character code, so typing '5' sends
			// 53 as the key value rather than the digit itself.
			short KeyAscii = (short)Strings.Asc(eventArgs.KeyChar);
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 2, Index, KeyAscii);
		}

		private void Description_Leave(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			// Focus loss passes 0 as the key value because no key is involved. The LOSTFOCUS
			// action, not the value, marks this call.
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 2, Index, 0);
		}

		private void TrayNumber_Enter(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			// SetCursorEvent carries only the Tag index and no field code, so two fields that
			// share an index raise identical cursor events.
			SetCursorEvent?.Invoke(Index);
		}

		private void TrayNumber_KeyDown(object eventSender, KeyEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyCode = (short)eventArgs.KeyCode;
			// Tray number fields use code 92. KeyDown, KeyPress and Leave all pass the same code,
			// and only the action and the key value differ between them.
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 92, Index, KeyCode);
		}

		private void TrayNumber_KeyPress(object eventSender, KeyPressEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			// Same conversion as the description key-press handler: the character code of the
			// typed key, cast to short.
			short KeyAscii = (short)Strings.Asc(eventArgs.KeyChar);
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 92, Index, KeyAscii);
		}

		private void TrayNumber_Leave(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			// Zero stands in as the key value for focus loss, as in every Leave handler on this
			// form.
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 92, Index, 0);
		}

		private void VaporMassRate_Enter(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			// Entering a vapor mass rate box reports only its index; the field code 20 is passed
			// only with key and leave actions.
			SetCursorEvent?.Invoke(Index);
		}

		private void VaporMassRate_KeyDown(object eventSender, KeyEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyCode = (short)eventArgs.KeyCode;
			// The vapor property fields use codes from 20 upward: mass rate 20, density 21, volume
			// rate 22 and viscosity 23.
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 20, Index, KeyCode);
		}

		private void VaporMassRate_KeyPress(object eventSender, KeyPressEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyAscii = (short)Strings.Asc(eventArgs.KeyChar);
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 20, Index, KeyAscii);
		}

		private void VaporMassRate_Leave(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 20, Index, 0);
		}

		private void VaporDensity_Enter(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			SetCursorEvent?.Invoke(Index);
		}

		private void VaporDensity_KeyDown(object eventSender, KeyEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyCode = (short)eventArgs.KeyCode;
			// Code 21 marks vapor density for all three of its key and focus-loss handlers.
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 21, Index, KeyCode);
		}

		private void VaporDensity_KeyPress(object eventSender, KeyPressEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyAscii = (short)Strings.Asc(eventArgs.KeyChar);
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 21, Index, KeyAscii);
		}

		private void VaporDensity_Leave(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 21, Index, 0);
		}

		private void VaporVolumeRate_Enter(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			SetCursorEvent?.Invoke(Index);
		}

		private void VaporVolumeRate_KeyDown(object eventSender, KeyEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyCode = (short)eventArgs.KeyCode;
			// Code 22 marks vapor volume rate, one above density, following the order of the vapor
			// fields.
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 22, Index, KeyCode);
		}

		private void VaporVolumeRate_KeyPress(object eventSender, KeyPressEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyAscii = (short)Strings.Asc(eventArgs.KeyChar);
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 22, Index, KeyAscii);
		}

		private void VaporVolumeRate_Leave(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 22, Index, 0);
		}

		private void VaporViscosity_Enter(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			SetCursorEvent?.Invoke(Index);
		}

		private void VaporViscosity_KeyDown(object eventSender, KeyEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyCode = (short)eventArgs.KeyCode;
			// Code 23 marks vapor viscosity, the last of the four consecutive vapor property
			// codes.
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 23, Index, KeyCode);
		}

		private void VaporViscosity_KeyPress(object eventSender, KeyPressEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyAscii = (short)Strings.Asc(eventArgs.KeyChar);
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 23, Index, KeyAscii);
		}

		private void VaporViscosity_Leave(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 23, Index, 0);
		}

		private void VapMin_Enter(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			SetCursorEvent?.Invoke(Index);
		}

		private void VapMin_KeyDown(object eventSender, KeyEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyCode = (short)eventArgs.KeyCode;
			// The vapor minimum uses 26 while the vapor maximum below uses 25, so the codes run
			// opposite to the Min/Max naming. Copy them exactly when adding or moving a field.
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 26, Index, KeyCode);
		}

		private void VapMin_KeyPress(object eventSender, KeyPressEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyAscii = (short)Strings.Asc(eventArgs.KeyChar);
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 26, Index, KeyAscii);
		}

		private void VapMin_Leave(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 26, Index, 0);
		}

		private void VapMax_Enter(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			SetCursorEvent?.Invoke(Index);
		}

		private void VapMax_KeyDown(object eventSender, KeyEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyCode = (short)eventArgs.KeyCode;
			// Code 25 belongs to the vapor maximum, one below the minimum's 26.
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 25, Index, KeyCode);
		}

		private void VapMax_KeyPress(object eventSender, KeyPressEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyAscii = (short)Strings.Asc(eventArgs.KeyChar);
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 25, Index, KeyAscii);
		}

		private void VapMax_Leave(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 25, Index, 0);
		}

		private void LiquidMassRate_Enter(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			SetCursorEvent?.Invoke(Index);
		}

		private void LiquidMassRate_KeyDown(object eventSender, KeyEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyCode = (short)eventArgs.KeyCode;
			// The liquid fields use codes from 30 upward: mass rate 30, density 31 and volume rate
			// 32, mirroring the vapor block's 20, 21 and 22.
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 30, Index, KeyCode);
		}

		private void LiquidMassRate_KeyPress(object eventSender, KeyPressEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyAscii = (short)Strings.Asc(eventArgs.KeyChar);
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 30, Index, KeyAscii);
		}

		private void LiquidMassRate_Leave(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 30, Index, 0);
		}

		private void LiquidDensity_Enter(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			SetCursorEvent?.Invoke(Index);
		}

		private void LiquidDensity_KeyDown(object eventSender, KeyEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyCode = (short)eventArgs.KeyCode;
			// Code 31 marks liquid density, matching vapor density's 21 with ten added.
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 31, Index, KeyCode);
		}

		private void LiquidDensity_KeyPress(object eventSender, KeyPressEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyAscii = (short)Strings.Asc(eventArgs.KeyChar);
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 31, Index, KeyAscii);
		}

		private void LiquidDensity_Leave(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 31, Index, 0);
		}

		private void LiquidVolumeRate_Enter(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			SetCursorEvent?.Invoke(Index);
		}

		private void LiquidVolumeRate_KeyDown(object eventSender, KeyEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyCode = (short)eventArgs.KeyCode;
			// Code 32 marks liquid volume rate, paired with the vapor volume rate's 22.
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 32, Index, KeyCode);
		}

		private void LiquidVolumeRate_KeyPress(object eventSender, KeyPressEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyAscii = (short)Strings.Asc(eventArgs.KeyChar);
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 32, Index, KeyAscii);
		}

		private void LiquidVolumeRate_Leave(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 32, Index, 0);
		}

		private void SurfaceTension_Enter(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			SetCursorEvent?.Invoke(Index);
		}

		private void SurfaceTension_KeyDown(object eventSender, KeyEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyCode = (short)eventArgs.KeyCode;
			// Surface tension takes 34 and liquid viscosity below takes 33, so these two codes are
			// not in the order the handlers appear. Liquid viscosity still matches vapor
			// viscosity's 23 plus ten.
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 34, Index, KeyCode);
		}

		private void SurfaceTension_KeyPress(object eventSender, KeyPressEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyAscii = (short)Strings.Asc(eventArgs.KeyChar);
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 34, Index, KeyAscii);
		}

		private void SurfaceTension_Leave(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 34, Index, 0);
		}

		private void LiquidViscosity_Enter(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			SetCursorEvent?.Invoke(Index);
		}

		private void LiquidViscosity_KeyDown(object eventSender, KeyEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyCode = (short)eventArgs.KeyCode;
			// Code 33 marks liquid viscosity, matching vapor viscosity's 23 with ten added.
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 33, Index, KeyCode);
		}

		private void LiquidViscosity_KeyPress(object eventSender, KeyPressEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyAscii = (short)Strings.Asc(eventArgs.KeyChar);
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 33, Index, KeyAscii);
		}

		private void LiquidViscosity_Leave(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 33, Index, 0);
		}

		private void LiqMin_Enter(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			SetCursorEvent?.Invoke(Index);
		}

		private void LiqMin_KeyDown(object eventSender, KeyEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyCode = (short)eventArgs.KeyCode;
			// As with the vapor pair, the liquid minimum uses 36 and the liquid maximum uses 35,
			// the higher code going to the minimum.
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 36, Index, KeyCode);
		}

		private void LiqMin_KeyPress(object eventSender, KeyPressEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyAscii = (short)Strings.Asc(eventArgs.KeyChar);
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 36, Index, KeyAscii);
		}

		private void LiqMin_Leave(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 36, Index, 0);
		}

		private void LiqMax_Enter(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			SetCursorEvent?.Invoke(Index);
		}

		private void LiqMax_KeyDown(object eventSender, KeyEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyCode = (short)eventArgs.KeyCode;
			// Code 35 belongs to the liquid maximum, one below the minimum's 36 and ten above the
			// vapor maximum's 25.
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYDOWN, 35, Index, KeyCode);
		}

		private void LiqMax_KeyPress(object eventSender, KeyPressEventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			short KeyAscii = (short)Strings.Asc(eventArgs.KeyChar);
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.KEYPRESS, 35, Index, KeyAscii);
		}

		private void LiqMax_Leave(object eventSender, System.EventArgs eventArgs)
		{
			short Index = Conversions.ToShort((((System.Windows.Forms.TextBox)eventSender).Tag));
			LoadFieldActionEvent?.Invoke(modGeneral.MC_ACTIONS.LOSTFOCUS, 35, Index, 0);
		}
		#endregion

		#region "Main Event Handlers (Raised by menu items, form buttons)"

		// menu click events - tell the main process to handle the event
		private void mnuNewCase_Click(object sender, System.EventArgs e)
		{
			// Menu code 12 with an empty string starts a new case. The recent-file items below
			// raise the same code 12 and differ only in the slot string they pass.
			MenuClickEvent?.Invoke(12, "");
		}

		// open the packing reports

		private void mnuPreviewPacking_Click(object sender, System.EventArgs e)
		{
			// Report number 1 selects the packing report. The boolean picks preview when true and
			// printing when false, as the matching print handler shows.
			ActivateReportEvent?.Invoke(1, true);
		}

		private void mnuPrintPacking_Click(object sender, System.EventArgs e)
		{
			// Same packing report number as the preview item, with false to send it to the
			// printer.
			ActivateReportEvent?.Invoke(1, false);
		}

		// open the mesh pad reports

		private void mnuPreviewMeshpad_Click(object sender, System.EventArgs e)
		{
			// Report number 15 selects the mesh pad report, shown as a preview.
			ActivateReportEvent?.Invoke(15, true);
		}

		private void mnuPrintMeshpad_Click(object sender, System.EventArgs e)
		{
			// Mesh pad report 15 again, with false so it is printed rather than previewed.
			ActivateReportEvent?.Invoke(15, false);
		}

		// open the tray reports

		private void mnuPreviewTrayDesign_Click(object sender, System.EventArgs e)
		{
			// Tray design and tray results are separate reports, numbered 11 and 26. Each has a
			// preview item passing true and a print item passing false.
			ActivateReportEvent?.Invoke(11, true);
		}

		private void mnuPreviewTrayResults_Click(object sender, System.EventArgs e)
		{
			// Report 26 previews the tray results.
			ActivateReportEvent?.Invoke(26, true);
		}

		private void mnuPrintTrayDesign_Click(object sender, System.EventArgs e)
		{
			// Report 11 printed, the counterpart of the tray design preview above.
			ActivateReportEvent?.Invoke(11, false);
		}

		private void mnuPrintTrayResults_Click(object sender, System.EventArgs e)
		{
			// Report 26 printed, the counterpart of the tray results preview above.
			ActivateReportEvent?.Invoke(26, false);
		}

		// open the requested tray window

		private void mnuWindowTrayDesign_Click(object sender, System.EventArgs e)
		{
			// ActivateTraysEvent takes one flag: false asks for the tray design view and true for
			// the tray results view.
			ActivateTraysEvent?.Invoke(false);
		}

		private void mnuWindowTrayResults_Click(object sender, System.EventArgs e)
		{
			// Passing true selects the tray results view.
			ActivateTraysEvent?.Invoke(true);
		}

		// open the packing window

		private void mnuWindowPacking_Click(object sender, System.EventArgs e)
		{
			// The packing window event carries no arguments, so the listener decides what it
			// shows.
			ActivatePackingsEvent?.Invoke();
		}

		// open the mesh pad window

		private void mnuWindowMeshpad_Click(object sender, System.EventArgs e)
		{
			// Like the packing item, this raises a parameterless event and leaves the choice of
			// content to the listener.
			ActivateMeshpadEvent?.Invoke();
		}

		// open the main tray input window

		private void mnuWindowMain_Click(object sender, System.EventArgs e)
		{
			// The main-window item raises CloseApplicationEvent with false, exactly as Open Case
			// does. Exit passes true, so the flag separates leaving this form from quitting.
			CloseApplicationEvent?.Invoke(false);
		}

		#endregion

		#region "Optimization Event Delegates, AddHandlers, RemoveHandlers"

		// loadings events dealing with the Design, Minimum, and Maximum options
		private void btnDes_Click(object sender, System.EventArgs e)
		{
			// The three option buttons all raise OptChangeEvent with a second argument of 0. Only
			// the first argument differs: 104 for Design, 105 for Minimum and 106 for Maximum.
			OptChangeEvent?.Invoke(104, 0);
		}

		private void btnMin_Click(object sender, System.EventArgs e)
		{
			// Code 105 selects the Minimum option.
			OptChangeEvent?.Invoke(105, 0);
		}

		private void btnMax_Click(object sender, System.EventArgs e)
		{
			// Code 106 selects the Maximum option, the last of the three consecutive option codes.
			OptChangeEvent?.Invoke(106, 0);
		}
		#endregion

		#region "Menu for saved case events (these events handle the last four cases)"
		private void mnuSaveCaseAs_Click(object sender, System.EventArgs e)
		{
			// Menu code 14 asks for Save Case As. The listener receives an empty string because no
			// saved-file slot applies.
			MenuClickEvent?.Invoke(14, "");
		}

		private void mnuOpenCase_Click(object sender, System.EventArgs e)
		{
			// Open Case raises CloseApplicationEvent with false, the same call the main-window
			// item makes, rather than a MenuClickEvent code.
			CloseApplicationEvent?.Invoke(false);
		}

		private void mnuSave_Click(object sender, System.EventArgs e)
		{
			// Menu code 17 is the plain Save command, again with no slot string.
			MenuClickEvent?.Invoke(17, "");
		}

		private void mnuPrinterSetup_Click(object sender, System.EventArgs e)
		{
			// Menu code 18 opens printer setup; the empty string is passed only to fill the second
			// argument.
			MenuClickEvent?.Invoke(18, "");
		}

		private void mnuSavedFile1_Click(object sender, System.EventArgs e)
		{
			// Recent-file slots reuse menu code 12, the new-case code, and pass the slot as text
			// "1" to "4". An empty string means a new case and a digit means that numbered saved
			// file.
			MenuClickEvent?.Invoke(12, "1");
		}

		private void mnuSavedFile2_Click(object sender, System.EventArgs e)
		{
			// Slot "2" of the recent-file list, same code 12.
			MenuClickEvent?.Invoke(12, "2");
		}

		private void mnuSavedFile3_Click(object sender, System.EventArgs e)
		{
			// Slot "3" of the recent-file list.
			MenuClickEvent?.Invoke(12, "3");
		}

		private void mnuSavedFile4_Click(object sender, System.EventArgs e)
		{
			// Slot "4" is the last of the four recent-file items handled here.
			MenuClickEvent?.Invoke(12, "4");
		}

		private void mnuExit_Click(object sender, System.EventArgs e)
		{
			// Exit passes true to CloseApplicationEvent. This is the only handler in this file
			// that does so; Open Case and the main-window item pass false.
			CloseApplicationEvent?.Invoke(true);
		}
		#endregion
		#endregion
	}
}
