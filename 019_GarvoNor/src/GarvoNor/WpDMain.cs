/*
 * Computes a panel's turndown, weep, leak and dump results and writes them into the ref PnlRes. An
 * early exit on the outlet weir length comes first. Turndown is then set, and the weep path is
 * chosen by valve type. BiFrCalculator handles one type and returns. Pro valves use
 * NorProCalculator. Other panels use LiquidLoadSolver and then WpDFRIC. Both iterative paths look
 * for the load offset through TrayFunc.Iterate, passing the search state by ref on each pass.
 */
using AlleRio;
using KGTrayObjects;
using static Utilities.Constants;
namespace GarvoNor
{
    public class WpDMain
    {
        //--- Objects ---
        public WpDMain()
        {
            fWpDFunc = new TrayFunc();
        }

        //--- Private fields for Objects ---
        private LiquidLoadSolver fWpDGli; 
        private TurnDownCalculator fWpDTDwn; 
        private WpDFRIC fWpDFRIC; 
        private BiFrCalculator fWpDBiFr; 
        private NorProCalculator fWpDNorPro;
        /// <summary>
        /// Created once in the constructor and reused by every Leaking call. The iteration state
        /// lives in locals passed by ref, not in this object.
        /// </summary>
        private TrayFunc fWpDFunc; 

        //--- Methods ---
        public void Leaking(KGTrayObjects.Panel Pnl, ref wPnlRes PnlRes, wTray Tray)
        {
            bool isWorking = default;
            bool isOK;
            double Load = 0;
            double LoadPerc = 0;
            double offLoad = 0;
            double tol = 0;
            double prevOffLoad = 0;
            double prevOP = 0;
            double Load25 = default;
            double CombLoad = default;
            short iterSwitch = default;
            short i = default;
            double OP = 0;

            //Sellavik paper - p.18
            if ((Pnl.WeirLgtOutletIn <= t(10) ? 0 : 1) == p(4))
            {
                isOK = p(4) != 0;
                PnlRes.pctLeak25Sellavik = t(10);
                PnlRes.pctDumpSellavik = t(10);
                return;
            }
            
            //Determines if TurnDown valves scale to liquid
            if (Tray.intValveTypeNum == p(3)) 
            {
                // This valve type gets a constant turndown. Every other type has turndown written
                // by TurnDownCalculator through the ref PnlRes.
                PnlRes.TurnDown = t(10);
            }else
            {
                fWpDTDwn = new TurnDownCalculator();
                fWpDTDwn.Main_Weepage(Tray, Pnl, ref PnlRes);
            }

            //Weepage for FRI 
            if (Tray.intValveTypeNum == p(22))
            {
                // This valve type takes its weep only from BiFrCalculator and returns before the
                // pro-valve, Sellavik and friction steps.
                fWpDBiFr = new BiFrCalculator();
                fWpDBiFr.WeepFRIKERCalc(Tray, Pnl, PnlRes);
                fWpDBiFr = null;
                return;
            }
            if (Tray.isProValve)
            {
                fWpDNorPro = new NorProCalculator();
                PnlRes.pctLoadsAtWeepPointNorPro = fWpDNorPro.WpNorPro(Pnl, PnlRes, Tray, t(9));
                // The two bracket checks come before any search. The result at the t(9) load can
                // fix the weep at one limit, and the result at the t(38) load at the other. The
                // search runs only when neither check fixes it.
                if ((PnlRes.pctLoadsAtWeepPointNorPro <= t(15) ? 0 : 1) == p(4))
                {
                    PnlRes.pctWeepNorPro1 = t(10);
                }
                else
                {
                    LoadPerc = fWpDNorPro.WpNorPro(Pnl, PnlRes, Tray, t(38));
                    if ((LoadPerc >= t(15) ? 0 : 1) == p(4))
                    {
                        PnlRes.pctWeepNorPro1 = t(15);
                    }
                    else
                    {
                        // Seeds the search state. prevOffLoad and prevOP start at 0 from their
                        // declarations, and Iterate carries them, iterSwitch and Load between
                        // passes.
                        iterSwitch = (short)p(0);
                        Load = t(35);
                        tol = t(36);
                        offLoad = t(30);
                        CombLoad = t(38);
                        Load25 = t(9);
                        // At most p(11) passes are made. The checked increment throws
                        // OverflowException if the short counter overflows.
                        for (i = (short)p(4); i <= p(11); i = checked((short)(i + p(0))))
                        {
                            LoadPerc = fWpDNorPro.WpNorPro(Pnl, PnlRes, Tray, t(9) - offLoad);
                            // Turns the percentage the calculator returns into the value Iterate
                            // compares, and evaluates it at the load t(9) minus the current
                            // offLoad. A return from Iterate above p(4) ends the search.
                            OP = t(9) - LoadPerc / t(15);
                            if (fWpDFunc.Iterate(ref offLoad, OP, ref Load, tol, CombLoad, Load25, ref iterSwitch, ref prevOffLoad, ref prevOP) > p(4))
                            {
                                break;
                            }
                            // On the last pass the offset is clamped to a limit when it lies
                            // outside the range. Only when it is inside the range is the Sellavik
                            // OK flag set here.
                            if (i == p(11))
                            {
                                //attempt at catching non-converge
                                if (offLoad > t(128))
                                {
                                    offLoad = t(9);
                                    break;
                                }
                                if (offLoad < t(35))
                                {
                                    offLoad = t(10);
                                    break;
                                }
                                PnlRes.ispctWeepSellavikOK = p(4) != 0;
                                break;
                            }
                        }
                        // This path scales offLoad itself, while the Sellavik path scales t(9)
                        // minus offLoad.
                        PnlRes.pctWeepNorPro1 = offLoad * t(15);
                    }
                }
                fWpDNorPro = null;
            }
            else
            {
                // The non-short-circuit | evaluates both operands. Returning here skips the
                // Sellavik and friction steps and leaves ispctWeepSellavikOK unchanged.
                if (Tray.isSFrType3or4Trays | Pnl.intSFType == p(18))
                {
                    return;
                }
                
                fWpDGli = new LiquidLoadSolver();
                // Leak, dump and weep are only computed further when the solver leaves isWorking
                // false. The flag as left by the dump call decides the second check.
                PnlRes.pctLoadsAtWeepPointSellavik = fWpDGli.ComputeLiquidLoad(Pnl, PnlRes, Tray, t(129), ref isWorking, p(4) != 0);
                isOK = p(4) != 0;
                if (!isWorking)
                {
                    PnlRes.pctLeak25Sellavik = fWpDGli.ComputeLiquidLoad(Pnl, PnlRes, Tray, t(37), ref isWorking, p(4) != 0);
                    PnlRes.pctDumpSellavik = fWpDGli.ComputeLiquidLoad(Pnl, PnlRes, Tray, t(9), ref isWorking, p(4) != 0);
                    if (!isWorking)
                    {
                        isOK = p(0) != 0;
                        if ((PnlRes.pctLoadsAtWeepPointSellavik <= t(15) ? 0 : 1) == p(4))
                        {
                            PnlRes.pctWeepSellavik = t(10);
                        }
                        else if ((PnlRes.pctDumpSellavik >= t(15) ? 0 : 1) == p(4))
                        {
                            PnlRes.pctWeepSellavik = t(15);
                        }
                        else
                        {
                            if (Tray.intValveTypeNum == p(4) | Tray.intValveTypeNum == p(5) | Tray.intValveTypeNum == p(15) | Tray.intValveTypeNum == p(14) | Tray.intValveTypeNum == p(17) | Tray.intValveTypeNum == p(16) | Tray.intValveTypeNum == p(18))
                            {
                                // M1-CF1, M2-CF2, F22/F25, F32/F36, M21/M24
                                PnlRes.pctWeepSellavik = fWpDGli.GetSellavikWeepNDProValve(Pnl, PnlRes, Tray);
                            }
                            else
                            {
                                //Standard
                                iterSwitch = (short)p(0); //-intIterSwitch-
                                Load = t(35); //-btnValveOpenPcnt and sngCatchPcnt
                                tol = t(36); //-sizeSngRange and sngCatchCalc
                                offLoad = t(30);
                                CombLoad = t(51);
                                Load25 = t(9);
                                // Same search as the pro-valve path, but with a different
                                // CombLoad. On the last pass both clamps are tried before the
                                // break, and the OK flag is not touched.
                                for (i = (short)p(4); i <= p(11); i = checked((short)(i + p(0))))
                                {
                                    LoadPerc = fWpDGli.ComputeLiquidLoad(Pnl, PnlRes, Tray, t(9) - offLoad, ref isWorking, p(4) != 0);
                                    OP = t(9) - LoadPerc / t(15);
                                    if (fWpDFunc.Iterate(ref offLoad, OP, ref Load, tol, CombLoad, Load25, ref iterSwitch, ref prevOffLoad, ref prevOP) > p(4))
                                    {
                                        break;
                                    }
                                    if (i == p(11))
                                    {
                                        //attempt at catching non-converge
                                        if (offLoad > t(128))
                                        {
                                            offLoad = t(9);
                                        }
                                        if (offLoad < t(35))
                                        {
                                            offLoad = t(10);
                                        }
                                        break;
                                    }
                                }
                                PnlRes.pctWeepSellavik = (t(9) - offLoad) * t(15);
                            }
                        }
                    }
                }
                // Written on every path that reaches this point, including the ones where
                // isWorking stopped further calculation.
                PnlRes.ispctWeepSellavikOK = isOK;
                
                //FRI
                fWpDFRIC = new WpDFRIC();
                // Friction weep is computed for every panel that reaches this branch, whatever the
                // Sellavik outcome.
                fWpDFRIC.ComputeWeepFriction(Tray, Pnl, ref PnlRes);
                fWpDFRIC = null;
            }
        }
    }
}
