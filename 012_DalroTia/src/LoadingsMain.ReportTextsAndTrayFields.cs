/*
 * Builds the report text fields and lays out the tray-result and tray-design screens for the
 * active design. MakePrint2 fills shared string fields (headings, numbered warning lines, footer)
 * and raises the caller's intF counter once for each field it fills. The small predicate
 * properties classify the current TrayStd valve or tray kind. ResetTrayResFields and ResetTrayType
 * use those predicates to show, hide and reposition labels. Nearly every branch picks between the
 * large-font (XL) form and the normal form and applies the same layout to whichever one is active.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using AlleRio;
using KGTrayCalcDesign;
using EvviVio;
using AlleVan;

namespace DalroTia
{
	public partial class LoadingsMain
	{
		/// <summary>
		/// Fills the report strings for one of three product kinds: trays when isTrays, packing
		/// when isPack, otherwise the third kind. Warnings come from intWarning, which is indexed
		/// by warning kind (1 up to 15) and holds the order number in which that warning should be
		/// printed. The method writes them into strWarning from index 1 upward as "n. text" lines.
		/// intF is passed by reference, and the method adds one to it for each field it fills, so
		/// the caller receives the running total.
		/// </summary>
		private void MakePrint2(bool isTrays, bool isPack, bool isFinal, bool isHPT, bool isWarningFlag, bool isCalculatedFlag, bool isMinMaxFlag, bool isPreview, short[] intWarning, short intWarnings, ref short intF)
		{
			string strW = "";
			string strErr = "";
			short i;
			short intL;
			short intLast = 0;
			short intZ;
			string strL;
		
			if (isTrays) {
				// Warning text is built for non-final reports, or for any HP-tray report, and only
				// when a warning flag or the active tray's design-warning flag is set. The extra
				// intF increment on the next line counts the warning heading line.
				if ((!isFinal | isHPT) && (isWarningFlag | (!isHPT & TrayStd.isDesignWarning) | (isHPT & TrayHP.isDesignWarning))) {
					intF = checked((short)(intF + 1));
				
					// intZ is the next free strWarning slot; the first slot used is 1.
					intZ = 0;
				
					if (isWarningFlag) {
						intL = 1;
					
						// The outer loop walks order numbers 1 to 11 and the inner loop scans
						// every warning kind for that number, so lines come out sorted by their
						// assigned number. For example, intWarning[5]=1 and intWarning[2]=2 gives
						// "1. Jet flood exceeds design limit." and then "2. " followed by
						// msgWarning[1].
						do {
							strL = Strings.Trim(Conversion.Str(intL));
						
							i = 1;
						
							do {
								if (intWarning[i] == intL) {
									switch (i) {
										case 1:
											strW = msgWarning[0];
											break;
										case 2:
											strW = msgWarning[1];
											break;
										case 3:
											if (!isHPT) {
												strW = msgWarning[2] + " " + msgWarning[3];
											} else {
												strW = msgWarning[2] + " De-rating is required.";
											}
											break;
										case 4:
											strW = "Error in Jet Flood calculation.";
											break;
										case 5:
											strW = "Jet flood exceeds design limit.";
											break;
										case 6:
											strW = "Downcomer flood exceeds design limit.";
											break;
										case 7:
											strW = "Weir load is under design limit. Please contact Rendabex-Sellavik.";
											break;
										case 8:
											strW = "Excessive downcomer backup. Try increased downcomer clearance, lower weir height,";
											break;
										case 9:
											strW = "Blow rating exceeds design limit. Above 100% requires special designs";
											break;
										case 10:
											strW = "Excessive dry tray pressure drop. Try increased valve quantity, more open area or increased tray spacing.";
											break;
										case 13:
											strW = "Error in unit reference calculation.";
											break;
										case 14:
											strW = "For tray spacing less than 300mm (12\"), design for less than 65% jet flood.";
											break;
										case 15:
											if (isPreferredVersion) {
												strW = "Excessive head loss. Try increased downcomer clearance.";
											} else {
												strW = "Excessive downcomer exit velocity. Try increased downcomer clearance.";
											}
											break;
									} // i
								
									// One main line is counted in intF and stored at the next
									// strWarning slot.
									intF = checked((short)(intF + 1));
									intZ = checked((short)(intZ + 1));
								
									strWarning[intZ] = strL + ". " + strW;
								
									// Kinds 8 and 9 need a second, indented continuation line, but
									// it is only added while intZ is below 15, which caps how far
									// these extras can extend the list.
									if (i == 8 & intZ < 15) {
										intF = checked((short)(intF + 1));
										intZ = checked((short)(intZ + 1));
									
										strWarning[intZ] = "    increased % open area Or " + "increased quantity Of valves.";
									}
								
									if (i == 9 & intZ < 15) {
										intF = checked((short)(intF + 1));
										intZ = checked((short)(intZ + 1));
									
										strWarning[intZ] = "    due to extremely low liquid rates. Please contact Rendabex-Sellavik.";
									}
								
									// intLast remembers the highest order number printed, so the
									// geometry checks below carry on numbering from there.
									intLast = intL;
								}
							
								i = checked((short)(i + 1));
							} while (!(i > 15));
						
							intL = checked((short)(intL + 1));
						} while (!(intL > 11));
					}
				
					// Runs the geometry and diameter checks 1 to 9 against the HP or standard
					// tray. Index values with no case leave isWar false, so they never produce a
					// line.
					i = 1;
				
					do {
						bool isWar = false;
					
						if (isHPT) {
							switch (i) {
								case 1:
									isWar = !TrayHP.isTopSideChordOK;
									strErr = "Top side downcomer chord length is less than 55% of diameter.";
								
									if (!isHPT) {
										strErr = strErr + " Use a larger side downcomer.";
									}
									break;
								case 2:
									isWar = !TrayHP.isBtmSideChordOK;
									strErr = "Bottom side downcomer edge length is less than 55% of diameter.";
								
									if (!isHPT) {
										strErr = strErr + " Tray efficiency may be affected.";
									}
									break;
								case 4:
									isWar = !TrayHP.isFlowPathOK;
									strErr = "Flow path length is less than design limit of 406 mm (16\").";
								
									if (!isHPT) {
										strErr = strErr + " There is inadequate space for tray manway access.";
									}
									break;
								case 5:
									isWar = TrayHP.TwrDiaM < 0.3;
									strErr = "For tower diameter less than 300mm (12\"), design for less than 65% jet flood.";
									break;
								case 6:
									// Cases 5 and 6 split the diameter into exclusive bands: below
									// 0.3 m only case 5 fires, and from 0.3 up to 0.9 m only case
									// 6 fires. A 0.5 m tower therefore gets only the 75% message.
									isWar = TrayHP.TwrDiaM < 0.9 && TrayHP.TwrDiaM >= 0.3;
									strErr = "For tower diameter less than 900mm (35.5\"), design for less than 75% jet flood.";
									break;
								case 7:
									isWar = TrayHP.isUFTrays && TrayHP.TwrDiaM < 1.5;
									strErr = "ULTRA-FRAC® Tray designs under 1500mm (59\") diameter require special considerations.";
									break;
							} // i
						} else {
							switch (i) {
								case 1:
									isWar = !TrayStd.isTopSideChordOK;
									strErr = "Top side downcomer chord length is less than 55% of diameter.";
								
									if (!isHPT) {
										strErr = strErr + " Use a larger side downcomer.";
									}
									break;
								case 2:
									isWar = !TrayStd.isBtmSideChordOK;
									strErr = "Bottom side downcomer edge length is less than 55% of diameter.";
								
									if (!isHPT) {
										strErr = strErr + " Tray efficiency may be affected.";
									}
									break;
								case 3:
									isWar = !TrayStd.isPctOpenAreaOK;
									strErr = "Percent open area greater than 20% is not recommended.";
									break;
								case 4:
									isWar = !TrayStd.isFlowPathOK;
									strErr = "Flow path length is less than design limit of 406 mm (16\").";
								
									if (!isHPT) {
										strErr = strErr + " There is inadequate space for tray manway access.";
									}
									break;
								case 5:
									isWar = TrayStd.TwrDiaM < 0.3;
									strErr = "For tower diameter less than 300mm (12\"), design for less than 65% jet flood.";
									break;
								case 6:
									isWar = TrayStd.TwrDiaM < 0.9 && TrayStd.TwrDiaM >= 0.3;
									strErr = "For tower diameter less than 900mm (35.5\"), design for less than 75% jet flood.";
									break;
								case 9:
									isWar = !TrayStd.isValveDensityObdeFenOK;
									strErr = "Specified valve quantity may not be achievable - confirm with Rendabex-Sellavik.";
									break;
							} // i
						}
					
						// Each failed check takes the next number after intLast. The slot limit is
						// 15 for standard trays and 6 for HP trays. Once intZ reaches that limit,
						// the line is not written.
						if (isWar) {
							intLast = checked((short)(intLast + 1));
						
							intZ = checked((short)(intZ + 1));
						
							if ((!isHPT & intZ < 15) | (isHPT & intZ < 6)) {
								strL = Strings.Trim(Conversion.Str(intLast));
							
								intF = checked((short)(intF + 1));
								strWarning[intZ] = strL + ". " + strErr;
							
								// Checks 4 and 7 add an indented advice line under the same limit.
								// Check 4 gets the downcomer advice and check 7 gets the contact
								// line.
								if (i == 4 | i == 7) {
									intZ = checked((short)(intZ + 1));
								
									if ((!isHPT & intZ < 15) | (isHPT & intZ < 6)) {
										intF = checked((short)(intF + 1));
									
										if (i == 4) {
											strWarning[intZ] = "    Try sloping the downcomers, or use a larger diameter.";
										} else {
											strWarning[intZ] = "    Please contact Rendabex-Sellavik.";
										}
									}
								}
							}
						}
					
						i = checked((short)(i + 1));
					} while (!(i > 9));
				}
			
				// This increment counts the rating-data heading, which is always set on the tray
				// path.
				intF = checked((short)(intF + 1));
			
				// Picks the heading and the HPT type label. isSuperFracTrays is checked first,
				// then valve type number 25, and any other HP tray gets the remaining heading.
				// Each choice counts one extra field for strHPTType.
				if (isHPT) {
					if (TrayHP.isSuperFracTrays) {
						strRatingData = "SUPERFRAC® TRAY RATING DATA";
					
						intF = checked((short)(intF + 1));
					
						strHPTType = "SUPERFRAC® TRAYS:";
					} else if (TrayHP.intValveTypeNum == 25) {
						strRatingData = "TRITON® TRAY RATING DATA";
					
						intF = checked((short)(intF + 1));
					
						strHPTType = "TRITON® TRAYS :";
					} else {
						strRatingData = "ULTRA-FRAC® TRAY RATING DATA";
					
						intF = checked((short)(intF + 1));
					
						strHPTType = "ULTRA-FRAC® TRAYS:";
					}
					// Final reports replace the detailed list with a single pointer to the results
					// printout. It appears only when a warning flag or the design-warning flag is
					// set.
					if (isFinal) {
						if (isWarningFlag | TrayHP.isDesignWarning) {
							intF = checked((short)(intF + 1));
							strWarningName = "WARNINGS:";
						
							intF = checked((short)(intF + 1));
							strSingleWarning = "Certain Design issues exist with the current design. " + "Please refer to the RESULTS printout for details.";
						}
					}
				} else {
					// Standard trays take their heading from the tray kind: sieve first, then
					// valve type number 6, otherwise the generic valve heading.
					if (isSieveTray()) {
						strRatingData = "SIEVE TRAY RATING DATA";
					} else {
						if (TrayStd.intValveTypeNum == 6) {
							strRatingData = "Bi-FRAC® TRAY RATING DATA";
						} else {
							strRatingData = "VALVE TRAY RATING DATA";
						}
					}
				
					if (isFinal) {
						if (isWarningFlag | TrayStd.isDesignWarning) {
							intF = checked((short)(intF + 1));
							strWarningName = "WARNING:";
						
							intF = checked((short)(intF + 1));
							strSingleWarning = "Certain Design issues exist with the current design. " + "Please refer to the RESULTS printout for details.";
						}
					}
				}
			} else if (isPack) {
				// The packing path skips the tray flags entirely and runs only when the caller's
				// intWarnings count is positive. It scans order numbers 1 to 7 and warning kinds 1
				// to 13.
				if (intWarnings > 0) {
					intF = checked((short)(intF + 1));
					strWarningName = "WARNINGS:";
				
					intZ = 0;
				
					intL = 1;
				
					do {
						strL = Strings.Trim(Conversion.Str(intL));
					
						i = 1;
					
						do {
							if (intWarning[i] == intL) {
								switch (i) {
									case 1:
										strW = msgWarning[0];
										break;
									case 2:
										strW = msgWarning[1];
										break;
									case 3:
										strW = msgWarning[2] + " " + msgWarning[3];
										break;
									case 4:
										strW = "Confirm if the pressure drop is in line with your design criteria.";
										break;
									case 5:
										strW = "The percentage of capacity is above the recommended maximum.";
										break;
									case 6:
										strW = "The % of capacity is too high, please select larger column diameter or different packing type.";
										break;
									case 7:
										strW = "Capacity and pressure drop may be controlled by a system limitation.";
										break;
									case 8:
										strW = "The liquid load is above the maximum recommendation for this type of packing.";
										break;
									case 9:
										strW = "Pressure drop may be controlled by a system limitation.";
										break;
									case 10:
									case 11:
										strW = "Liquid physical properties are outside of the measured data range.";
										break;
									case 12:
										strW = "Packing is operating above flood point so pressure drop cannot be reliably determined.";
										break;
									case 13:
										strW = "The liquid rate is greater than experimental data for this " + "packing. Pressure drop cannot be reliably determined.";
										break;
								} // i
							
								intF = checked((short)(intF + 1));
								intZ = checked((short)(intZ + 1));
							
								strWarning[intZ] = strL + ". " + strW;
							
								// Kind 8 always adds an indented follow-up line here, with no slot
								// limit.
								if (i == 8) {
									intF = checked((short)(intF + 1));
									intZ = checked((short)(intZ + 1));
								
									strWarning[intZ] = "   The packing performance may be lower than expected!";
								}
							
								intLast = intL;
							}
						
							i = checked((short)(i + 1));
						} while (!(i > 13));
					
						intL = checked((short)(intL + 1));
					} while (!(intL > 7));
				
					// After the numbered lines, a closing contact line takes the next slot.
					intF = checked((short)(intF + 1));
					intZ = checked((short)(intZ + 1));
				
					strWarning[intZ] = "Please contact Rendabex-Sellavik for further details.";
				}
			} else {
				// The remaining product kind uses the same numbering scan as packing, with its own
				// message set. Kind 4 is followed by a capacity-limit line.
				if (intWarnings > 0) {
					intF = checked((short)(intF + 1));
					strWarningName = "WARNINGS:";
				
					intZ = 0;
				
					intL = 1;
				
					do {
						strL = Strings.Trim(Conversion.Str(intL));
					
						i = 1;
					
						do {
							if (intWarning[i] == intL) {
								switch (i) {
									case 1:
										strW = msgWarning[0];
										break;
									case 2:
										strW = msgWarning[1];
										break;
									case 3:
										strW = msgWarning[2] + " " + msgWarning[3];
										break;
									case 4:
										strW = "Pressure drop calculations are out of range.";
										break;
									case 6:
										strW = "Mist Eliminator is running at an inoperable condition.";
										break;
									case 7:
										strW = "The velocity exceeds design limit.";
										break;
									case 8:
										strW = "Lioquid load exceeds design limit.";
										break;
									case 9:
										strW = "Pressure drop exceeds design limit.";
										break;
								} // i
							
								intF = checked((short)(intF + 1));
								intZ = checked((short)(intZ + 1));
							
								strWarning[intZ] = strL + ". " + strW;
							
								if (i == 4) {
									intF = checked((short)(intF + 1));
									intZ = checked((short)(intZ + 1));
								
									strWarning[intZ] = "The design selected exceeds normal capacity limits " + "for this type of application.";
								}
							
								intLast = intL;
							}
						
							i = checked((short)(i + 1));
						} while (!(i > 13));
					
						intL = checked((short)(intL + 1));
					} while (!(intL > 7));
				
					intF = checked((short)(intF + 1));
					intZ = checked((short)(intZ + 1));
				
					strWarning[intZ] = "Please contact Rendabex-Sellavik for further details.";
				}
			}
		
			// These optional fields are counted only when their flag is set, so intF reflects how
			// many footnote fields exist.
			if (isCalculatedFlag) {
				intF = checked((short)(intF + 1));
				strCalculated = "* Calculated from other physical properties.";
			}
		
			if (isMinMaxFlag) {
				intF = checked((short)(intF + 1));
				strPctLoadTitle = "(%V/%L)";
			}
		
			intF = checked((short)(intF + 1));
			strVersion = "KG-TOWER® Software v " + strVersionNumber;
		
			// Reads the registration name and company from the application's stored settings, with
			// empty strings as defaults. The registration line is built before GetName overwrites
			// both variables with values for the active file. Only the overwritten strComp is then
			// used as the report's file name.
			string strName = Interaction.GetSetting("KGHPCV", "Param", "UserName", "");
			string strComp = Interaction.GetSetting("KGHPCV", "Param", "CompanyName", "");
			intF = checked((short)(intF + 1));
		
			strRegistration = "Registered To: " + strName + ", " + strComp;
			mPackMain.GetName(strActiveFileName, ref strName, ref strComp);
		
			intF = checked((short)(intF + 1));
			strFileName = strComp;
		
			// The six footer lines fill strFooter slots 1 to 6 and count one field each.
			intF = checked((short)(intF + 1));
			strFooter[1] = "The information contained herein is the confidential and " + "proprietary property of Rendabex-Sellavik, LP and/or its affiliates " + "(\"Rendabex-Sellavik\").";
		
			intF = checked((short)(intF + 1));
			strFooter[2] = "This information and any derivatives thereof are the exclusive " + "property of Rendabex-Sellavik. This information is believed to be " + "accurate and reliable";
		
			intF = checked((short)(intF + 1));
			strFooter[3] = "but is not to be as implying any warranty or guarantee of " + "performance. The KG-TOWER® Software that generated this report may " + "not be used by";
		
			intF = checked((short)(intF + 1));
			strFooter[4] = "or exported or re-exported to any U.S. embargoed country " + "(currently Cuba, Iran, Syria and North Korea) or regions of Ukraine " + "(currently, Crimea, ";
		
			intF = checked((short)(intF + 1));
			strFooter[5] = "Donetsk and Luhansk), a national or resident of such countries, or on the U.S. " + "Treasury Department''s list of Specially Designated Nationals. ";
		
			intF = checked((short)(intF + 1));
			strFooter[6] = "You are solely responsible for compliance with U.S. economic and trade sanctions. " + "Refer to the License Agreement for additional information.";
		}
		
		/// <summary>
		/// Returns true as soon as any of load indices 0 to 4 is a valid TRAY load whose tray
		/// spacing is below SpacingLimitM. It returns false when no load qualifies.
		/// </summary>
		private bool isSpacingSmall(double SpacingLimitM)
		{
			short intZ;
		
			intZ = 0;
		
			do {
				if (mLoading.isValidLoad(intZ, "TRAY") & TraySpacingM(intZ) < SpacingLimitM) return true;
			
				intZ = checked((short)(intZ + 1));
			} while (!(intZ > 4));
		
			return false;
		}
		
		/// <summary>
		/// Reassigns result rows 20 to 22 so that the optional Turndown row comes first, Unit
		/// Reference comes next, and "Equation 13" takes the next free row. Any rows after that are
		/// hidden. Each row's units label sits at index row minus 3, so rows 20 to 22 pair with
		/// units labels 17 to 19.
		/// </summary>
		private void ResetTrayResFields()
		{
			short i;
			short intY = 20;
		
			// All three rows are made visible first, so only the rows unused this time are hidden
			// afterwards.
			i = 20;
		
			do {
				lblUnitsTrayResults(checked((short)(i - 3))).Visible = true;
			
				lblLineName(i).Visible = true;
			
				i = checked((short)(i + 1));
			} while (!(i > 22));
		
			if (isTurndownHere) {
				lblLineName(20).Text = "Turndown";
			
				intY = 21;
			}
		
			if (isUnitRefHere) {
				if (TrayStd.PnlA.pctHeavys > 0.0) {
					lblLineName(intY).Text = "Unit Reference (Lt/Hvy)";
				} else {
					lblLineName(intY).Text = "Unit Reference";
				}
				intY = checked((short)(intY + 1));
			}
		
			// Examples: with turndown only, intY is 21, so Equation 13 lands on row 21 and row 22
			// is hidden. With neither optional row, Equation 13 is on row 20 and rows 21 and 22
			// are hidden. With both, intY is 22 and nothing is hidden.
			lblLineName(intY).Text = "Equation 13";
		
			if (intY < 22) {
				i = checked((short)(intY + 1));
			
				do {
					lblUnitsTrayResults(checked((short)(i - 3))).Visible = false;
				
					lblLineName(i).Visible = false;
				
					i = checked((short)(i + 1));
				} while (!(i > 22));
			}
		
			// For each of the five load columns (0 to 4), the value labels are moved to the Top of
			// fixed template labels lblT320, lblT336 and lblT352. This stacks them in the same
			// order as the row names above.
			if (mGlobalInfo.isLargeFonts) {
				frmTrayResultsXL myForm = mfrmTrayResultsXL;
			
				i = 0;
			
				do {
					lblTurndown(i).Visible = isTurndownHere;
				
					lblUnitReference(i).Visible = isUnitRefHere;
				
					if (isTurndownHere) {
						if (isUnitRefHere) {
							lblUnitReference(i).Top = myForm.lblT336.Top;
						
							lblEq13Flood(i).Top = myForm.lblT352.Top;
						} else {
							lblEq13Flood(i).Top = myForm.lblT336.Top;
						}
					} else {
						if (isUnitRefHere) {
							lblUnitReference(i).Top = myForm.lblT320.Top;
						
							lblEq13Flood(i).Top = myForm.lblT336.Top;
						} else {
							lblEq13Flood(i).Top = myForm.lblT320.Top;
						}
					}
				
					i = checked((short)(i + 1));
				} while (!(i > 4));
			
				// The disclaimer box appears only for sieve trays and is brought to the front so
				// other controls don't cover it.
				if (isSieveTray()) {
					myForm.txtDisclaimer.Visible = true;
					myForm.txtDisclaimer.BringToFront();
				} else {
					myForm.txtDisclaimer.Visible = false;
				}
			} else {
				frmTrayResults myForm = mfrmTrayResults;
			
				i = 0;
			
				do {
					lblTurndown(i).Visible = isTurndownHere;
				
					lblUnitReference(i).Visible = isUnitRefHere;
				
					if (isTurndownHere) {
						if (isUnitRefHere) {
							lblUnitReference(i).Top = myForm.lblT336.Top;
						
							lblEq13Flood(i).Top = myForm.lblT352.Top;
						} else {
							lblEq13Flood(i).Top = myForm.lblT336.Top;
						}
					} else {
						if (isUnitRefHere) {
							lblUnitReference(i).Top = myForm.lblT320.Top;
						
							lblEq13Flood(i).Top = myForm.lblT336.Top;
						} else {
							lblEq13Flood(i).Top = myForm.lblT320.Top;
						}
					}
				
					i = checked((short)(i + 1));
				} while (!(i > 4));
			
				if (isSieveTray()) {
					myForm.txtDisclaimer.Visible = true;
					myForm.txtDisclaimer.BringToFront();
				} else {
					myForm.txtDisclaimer.Visible = false;
				}
			}
		}
		
		/// <summary>
		/// Fills the three HP-tray result boxes for one load column. Pass 3 shows flood, pass 4
		/// shows pressure drop, and pass 5 (the default case) shows absolute pressure drop. Flood
		/// is the only quantity that can be flagged as a warning.
		/// </summary>
		private void DisplayHPTResults(short intLoadIndex, TrDZone pLoad)
		{
			short i = 3;
		
			string strR;
		
			bool isWar;
		
			TextBox txtF;
		
			double dblFloodVal = default(double);
			double dblFloodLimit = default(double);
		
			do {
				strR = "None";
				isWar = false;
			
				switch (i) {
					case 3:
						strR = strFloodRange(pLoad, ref dblFloodVal, ref dblFloodLimit);
					
						// The flood warning fires when dblFloodVal divided by dblFloodLimit, both
						// returned by strFloodRange, exceeds 85.
						if (dblFloodVal / dblFloodLimit > 85.0) isWar = true;
					
						txtF = txtCapacityTrayHPT(intLoadIndex);
						break;
					case 4:
						strR = strHPTPDrop(pLoad);
					
						txtF = txtPressureDropTrayHPT(intLoadIndex);
						break;
					default:
						strR = strHPTPDropAbs(pLoad);
					
						txtF = txtPressureDropAbsTrayHPT(intLoadIndex);
						break;
				}
			
				// The load's warning button is only ever made visible here, never hidden.
				if (isWar) btnWarningTrayHPT(intLoadIndex).Visible = true;
			
				// A result of "None" leaves the box's text, color and tooltip exactly as they
				// were. Otherwise a warning value is shown in DarkOrchid with the second
				// SetTextBoxFont argument true and a limit tooltip. A normal value goes back to
				// black with the tooltip cleared.
				if (Operators.CompareString(strR, "None", false) != 0) {
					if (isWar) {
						txtF.ForeColor = System.Drawing.Color.DarkOrchid;
					
						MySup.SetTextBoxFont(ref txtF, true);
					
						if (mGlobalInfo.isLargeFonts) {
							if (isWar) {
								mfrmTrayHPTResultsXL.ToolTip1.SetToolTip(txtF, "Value exceeds design limit.");
							} else {
								mfrmTrayHPTResultsXL.ToolTip1.SetToolTip(txtF, "Method failed to calculate.");
							}
						} else {
							if (isWar) {
								mfrmTrayHPTResults.ToolTip1.SetToolTip(txtF, "Value exceeds design limit.");
							} else {
								mfrmTrayHPTResults.ToolTip1.SetToolTip(txtF, "Method failed to calculate.");
							}
						}
					} else {
						txtF.ForeColor = System.Drawing.Color.Black;
					
						if (mGlobalInfo.isLargeFonts) {
							mfrmTrayHPTResultsXL.ToolTip1.SetToolTip(txtF, "");
						} else {
							mfrmTrayHPTResults.ToolTip1.SetToolTip(txtF, "");
						}
						MySup.SetTextBoxFont(ref txtF, false);
					}
				
					txtF.Text = strR;
				}
			
				i = checked((short)(i + 1));
			} while (!(i > 5));
		
			// The minimum-rates note is refreshed on whichever HP results form matches the font
			// mode.
			if (mGlobalInfo.isLargeFonts) {
				mfrmTrayHPTResultsXL.lblMinRates.Text = strHPTMinRatesTxt();
			} else {
				mfrmTrayHPTResults.lblMinRates.Text = strHPTMinRatesTxt();
			}
		}
		
		/// <summary>
		/// Returns the approximate minimum-rate range text for the HP tray. When isUFTrays is set
		/// the range is always 45-55. Otherwise it depends on the pass count, and for one or four
		/// passes also on whether the valve type number is 25. For example, four passes with type
		/// 25 give " Approx. 55-65%, based on the final design rates." A pass count outside 1 to 4
		/// leaves the range empty.
		/// </summary>
		private string strHPTMinRatesTxt()
		{
			string strM;
		
			string strMinAr = "";
		
			TrDTray pTray = TrayHP;
		
			if (pTray.isUFTrays) {
				strMinAr = "45-55";
			} else {
				switch (pTray.intPasses) {
					case 1:
						if (pTray.intValveTypeNum == 25) {
							strMinAr = "40-50";
						} else {
							strMinAr = "25-35";
						}
						break;
					case 2:
						strMinAr = "40-50";
						break;
					case 3:
						strMinAr = "45-55";
						break;
					case 4:
						if (pTray.intValveTypeNum == 25) {
							strMinAr = "55-65";
						} else {
							strMinAr = "50-60";
						}
						break;
				} // intPasses
			}
		
			strM = " Approx. " + strMinAr + "%, based on the final design rates.";
		
			pTray = null;
		
			return strM;
		}
		
		/// <summary>
		/// Chooses which wording MakePrint2 uses for tray warning kind 15.
		/// </summary>
		private bool isPreferredVersion
		{
			get { return mGlobalInfo.isKGHPAccess; }
		}
		
		/// <summary>
		/// False when the current tray is any of the listed kinds (sieve, VG, VG10, Bi-Frac or pro
		/// valves), otherwise true.
		/// </summary>
		private bool isMaterialHere
		{
			get {
				bool isMat = true;
			
				if (isSieveTray()) isMat = false;
				if (isVGValveType()) isMat = false;
				if (isVG10TypeValve()) isMat = false;
				if (isBiFracTrays()) isMat = false;
				if (isProValves()) isMat = false;
			
				return isMat;
			}
		}
		
		/// <summary>
		/// True when the valve is any of the A, T, T0, MV1 or A1 types. Several other properties
		/// build on this.
		/// </summary>
		private bool isLValveHere
		{
			get {
				bool isLValveType = false;
			
				if (isATypeValve()) isLValveType = true;
				if (isTTypeValve() | isT0TypeValve()) isLValveType = true;
				if (isMV1TypeValve()) isLValveType = true;
				if (isA1TypeValve()) isLValveType = true;
			
				return isLValveType;
			}
		}
		
		/// <summary>
		/// True only when the tray is none of sieve, mini valve, Bi-Frac or pro valves.
		/// ResetTrayResFields uses it to decide whether the Turndown row exists.
		/// </summary>
		private bool isTurndownHere
		{
			get {
				if (!isSieveTray() & !TrayStd.isMiniValve() && !isBiFracTrays() && !isProValves()) {
					return true;
				} else {
					return false;
				}
			}
		}
		
		/// <summary>
		/// The Unit Reference row applies to the isLValveHere types except when pro valves are in
		/// use.
		/// </summary>
		private bool isUnitRefHere
		{
			get {
				if (isLValveHere && !isProValves()) {
					return true;
				} else {
					return false;
				}
			}
		}
		
		/// <summary>
		/// Requires isLValveHere and a TrayStd.intLUnitGa value of 14, 16 or 18. A value of 14 is
		/// excluded for the MV1 type, and any other value gives false.
		/// </summary>
		private bool isHValveFieldHere
		{
			get {
				bool isPropHere = false;
			
				if (isLValveHere) {
					switch (TrayStd.intLUnitGa) {
						case 14:
							if (!isMV1TypeValve()) isPropHere = true;
							break;
						case 16:
							isPropHere = true;
							break;
						case 18:
							isPropHere = true;
							break;
					} // TrayStd.intLUnitGa
				}
			
				return isPropHere;
			}
		}
		
		/// <summary>
		/// Narrows isHValveFieldHere to designs whose panel A has a positive pctHeavys.
		/// </summary>
		private bool isHValveHere
		{
			get {
				bool isPropHere = false;
			
				if (isHValveFieldHere) {
					if (TrayStd.PnlA.pctHeavys > 0.0) isPropHere = true;
				}
			
				return isPropHere;
			}
		}
		
		private bool isNetRiseHere
		{
			get {
				bool isPropHere = false;
			
				if (isVGValveType()) isPropHere = true;
			
				return isPropHere;
			}
		}
		
		private bool isLegLgtHere
		{
			get {
				bool isPropHere = false;
			
				if (isATypeValve()) isPropHere = true;
				if (isTTypeValve() | isT0TypeValve()) isPropHere = true;
			
				return isPropHere;
			}
		}
		
		/// <summary>
		/// A tray counts as sieve when either its tray type number is 1 or its valve type number is
		/// 11.
		/// </summary>
		private bool isSieveTray()
		{
			if (TrayStd.intTrayTypeN == 1 | TrayStd.intValveTypeNum == 11) return true;
		
			return false;
		}
		
		/// <summary>
		/// Reconfigures the tray-design form for tray type 0, type 1 (hole-based), or any other
		/// type, which gets a fixed "Type-T" valve and hides the downcomer fields. Negative values
		/// return before the cursor or any control is touched.
		/// </summary>
		private void ResetTrayType(short intTrayType)
		{
			if (intTrayType < 0) return;
		
			SetCursorToWait();
		
			// isUsersInput is cleared while controls are changed in code and restored at the end.
			// This keeps the programmatic SelectedIndex and CheckState changes from being handled
			// as user edits.
			bool isUser = isUsersInput;
		
			isUsersInput = false;
		
			// Every downcomer field is shown first, so only the default tray-type branch needs to
			// hide them again.
			ShowDCField(5, true);
			ShowDCField(6, true);
			ShowDCField(8, true);
			ShowDCField(9, true);
			
			ShowDCField(13, true);
			ShowDCField(14, true);
			ShowDCField(19, true);
			ShowDCField(20, true);
		
			ShowDCField(21, true);
			ShowDCField(22, true);
		
			short intT;
			
			if (mGlobalInfo.isLargeFonts) {
				frmTrayDesignXL myForm = mfrmTrayDesignXL;
			
				myForm.lblTray9.Visible = true;
				myForm.lblTray3.Text = "Valve Quantity";
				myForm.lblTray4.Text = "Valve Density";
				
				myForm.lblInletWeirs.Visible = true;
				
				myForm.btnTrayType0.Visible = false;
				myForm.btnTrayType1.Visible = false;
				myForm.btnTrayType2.Visible = false;
				// Only one tray-type button stays visible. Type 0 shows btnTrayType0, type 1 shows
				// btnTrayType2, and other types show none.
				switch (intTrayType) {
					case 0:
						myForm.btnTrayType0.Visible = true;
						break;
					case 1:
						myForm.btnTrayType2.Visible = true;
						break;
				} // intTrayType
				
				myForm.lblHoleDia.Visible = false;
				myForm.txtTray11.Visible = false;
				myForm.lblTray9.Visible = true;
				myForm.lblTrayUnits8.Visible = false;
				
				myForm.lblPunch.Visible = false;
				myForm.chkPunch.Visible = false;
				
				switch (intTrayType) {
					case 0:
						myForm.cboValveType.Visible = true;
						myForm.cboValveType.SelectedIndex = TrayStd.intValveTypeIndexObdeFen(-1);
					
						// The A unit code is saved before the valve type is set from the combo
						// index and written back afterwards, so the selected valve type keeps the
						// current unit code.
						intT = TrayStd.intAUnitCode;
					
						TrayStd.SetValveTypeFromIndexObdeFen(checked((short)myForm.cboValveType.SelectedIndex));
					
						TrayStd.intAUnitCodeSet = intT;
					
						myForm.txtValveType.Visible = false;
						break;
					case 1:
						myForm.lblHoleDia.Visible = true;
						myForm.lblTrayUnits8.Visible = true;
						myForm.txtTray11.Visible = true;
						myForm.lblPunch.Visible = true;
						myForm.chkPunch.Visible = true;
						
						myForm.txtValveType.Visible = false;
						myForm.cboValveType.Visible = false;
						myForm.lblTray3.Text = "Hole Quantity";
						myForm.lblTray4.Text = "Hole Density";
						myForm.lblTray9.Visible = false;
						
						if (TrayStd.isPunchDown) {
							myForm.chkPunch.CheckState = CheckState.Checked;
						} else {
							myForm.chkPunch.CheckState = CheckState.Unchecked;
						}
						break;
					default:
						myForm.cboValveType.Visible = false;
					
						myForm.txtValveType.Visible = true;
						myForm.txtValveType.Text = "Type-T";
					
						ShowDCField(5, false);
						ShowDCField(6, false);
						ShowDCField(8, false);
						ShowDCField(9, false);
						
						ShowDCField(13, false);
						ShowDCField(14, false);
						ShowDCField(19, false);
						ShowDCField(20, false);
						
						ShowDCField(21, false);
						ShowDCField(22, false);
					
						myForm.lblInletWeirs.Visible = false;
						break;
				} // intTrayType
			} else {
				frmTrayDesign myForm = mfrmTrayDesign;
			
				myForm.lblTray9.Visible = true;
				myForm.lblTray3.Text = "Valve Quantity";
				myForm.lblTray4.Text = "Valve Density";
			
				myForm.lblInletWeirs.Visible = true;
			
				myForm.btnTrayType0.Visible = false;
				myForm.btnTrayType1.Visible = false;
				myForm.btnTrayType2.Visible = false;
				switch (intTrayType) {
					case 0:
						myForm.btnTrayType0.Visible = true;
						break;
					case 1:
						myForm.btnTrayType2.Visible = true;
						break;
				} // intTrayType
			
				myForm.lblHoleDia.Visible = false;
				txtTray(11).Visible = false;
				myForm.lblTray9.Visible = true;
				myForm.lblTrayUnits8.Visible = false;
			
				myForm.lblPunch.Visible = false;
				myForm.chkPunch.Visible = false;
			
				myForm.txtValveType.Visible = false;
				myForm.cboValveType.Visible = false;
				// On the normal form, both valve-type controls are hidden before the switch. Types
				// 0 and 1 then re-show only what they need.
				switch (intTrayType) {
					case 0:
						myForm.txtValveType.Visible = true;
						myForm.cboValveType.Visible = true;
						myForm.cboValveType.SelectedIndex = TrayStd.intValveTypeIndexObdeFen(-1);
					
						intT = TrayStd.intAUnitCode;
					
						TrayStd.SetValveTypeFromIndexObdeFen(checked((short)myForm.cboValveType.SelectedIndex));
					
						TrayStd.intAUnitCodeSet = intT;
					
						myForm.txtValveType.Visible = false;
						break;
					case 1:
						myForm.lblHoleDia.Visible = true;
						myForm.lblTrayUnits8.Visible = true;
						txtTray(11).Visible = true;
						myForm.lblPunch.Visible = true;
						myForm.chkPunch.Visible = true;
						myForm.lblTray3.Text = "Hole Quantity";
						myForm.lblTray4.Text = "Hole Density";
						myForm.lblTray9.Visible = false;
						
						if (TrayStd.isPunchDown) {
							myForm.chkPunch.CheckState = CheckState.Checked;
						} else {
							myForm.chkPunch.CheckState = CheckState.Unchecked;
						}
						break;
					default:
						myForm.cboValveType.Visible = false;
					
						ShowDCField(5, false);
						ShowDCField(6, false);
						ShowDCField(8, false);
						ShowDCField(9, false);
						
						ShowDCField(13, false);
						ShowDCField(14, false);
						ShowDCField(19, false);
						ShowDCField(20, false);
					
						ShowDCField(21, false);
						ShowDCField(22, false);
					
						myForm.lblInletWeirs.Visible = false;
						break;
				} // intTrayType
			}
		
			// ResetTrayDetails runs while isUsersInput is still false. After that the saved flag
			// is restored and the wait cursor is cleared.
			ResetTrayDetails();
		
			isUsersInput = isUser;
		
			SetCursorToDefault();
		}
	}
}
