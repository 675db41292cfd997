using AlleRio;
using KGTrayObjects;
using GarvoNor;
using System;


namespace GarvoNor
{
    public class LiquidLoadSolver
    {
        TrayFunc tfunc;
        public LiquidLoadSolver()
        {
            this.tfunc = new AlleRio.TrayFunc();
        }


        /// <summary>
        /// Iterates the liquid fraction plx until the weep balance converges, returning the result
        /// on a 0 to 15 scale; blnFWeepRateFlag is set when 12 passes end without convergence.
        /// </summary>
        internal double ComputeLiquidLoad(Panel panel_pf_pointer, wPnlRes pnl_res_pf_pointer, wTray tray_pf_pointer, double fFlowPrevPnl, ref bool blnFWeepRateFlag, bool isLastPanel = false)
        {


            double assumedweep;
            double wsv;
            double xh;
            double temlast;
            double a101;
            double a102;
            double tcsev;
            double vcsev;
            double w;
            double plx;
            double hroot1;
            double dhw;
            double howex;
            double h;
            double z;
            double sfact;
            double vflod;
            double liqflow;
            double loadpct;
            double iterx = 0;
            double itery = 0;

            double result = 0;
            double weep;

            double as7;

            double twomissidechord;
            short seven;
            short iter;
            wTray trayl = tray_pf_pointer;

            blnFWeepRateFlag = false;

            // Converts gpm to the units the later ratios use; 3780 gpm gives liqflow = 1.
            liqflow = pnl_res_pf_pointer.LiqRateGPM / 3780.0;
            seven = 0;
            h = .25;
            temlast = 10.0;
            // Starting guess for the iterated fraction; Iterate updates plx, h, seven, iterx and
            // itery between passes.
            plx = 0.1875;
            a101 = 0.411;
            a102 = 0.93;

            if (trayl.intValveTypeNum == (short)ValveTypes.ImprovedType2
                | trayl.intValveTypeNum == (short)ValveTypes.IFSeries
                | trayl.intValveTypeNum == (short)ValveTypes.NVFG5
                | trayl.intValveTypeNum == (short)ValveTypes.NVG5
                | trayl.intValveTypeNum == (short)ValveTypes.NVT2
                | trayl.intValveTypeNum == (short)ValveTypes.NFIMVT)
            {
                iter = 1;
                do
                {
                    // With constant liquid the weir-load factor is 1 instead of the current guess.
                    if (trayl.isConstLiq)
                    {
                        as7 = 1.0;
                    }
                    else
                    {
                        as7 = plx;
                    }

                    xh = pnl_res_pf_pointer.ParS6 * panel_pf_pointer.WeirHtIn + 1.24 * Math.Pow((1.0 - fFlowPrevPnl) * as7 * pnl_res_pf_pointer.LoadInWeirWithoutBypass, 0.5);

                    // A positive vapour viscosity selects the viscosity-based correlation;
                    // otherwise the ParK2 form is used.
                    if (trayl.VapVisc > 0.0)
                    {
                        vcsev = (12.0 * panel_pf_pointer.WeirHtIn + 2.0) / (panel_pf_pointer.WeirHtIn + 2.0);
                        w = pnl_res_pf_pointer.ParS6 * panel_pf_pointer.WeirHtIn + 1.24 * Math.Pow(as7 * pnl_res_pf_pointer.LoadInWeirWithoutBypass, 0.5);
                        wsv = 10.6 * Math.Pow(trayl.LiqVisc, 0.4) * Math.Pow(trayl.VapVisc, 0.42) * Math.Pow(trayl.DensDiffLbFt3, 0.61) * Math.Pow(trayl.VapDensLbFt3, 0.35) * Math.Pow(trayl.SurfTen, 0.62);
                        wsv = wsv * Math.Pow(panel_pf_pointer.pctOpenArea / 15.0, 0.18) * Math.Pow(w, 0.33) * Math.Pow(trayl.HoleDiaIn, 0.24) * Math.Pow(vcsev, 0.7) * Math.Pow(trayl.TrayThkIn, 0.1875);
                        hroot1 = wsv * panel_pf_pointer.OpenAreaSqFt;
                        sfact = 1.0;
                        // Above a previous-panel flow fraction of 0.253 the vapour-to-liquid ratio
                        // scales the weep rate; below it xh is replaced by w so the final height
                        // ratio is 1.
                        if (fFlowPrevPnl > 0.2530)
                        {
                            z = 10.1 - 5.6 * panel_pf_pointer.pctOpenArea / 15.0;
                            // z is floored at 0.8 and tcsev capped at 0.92, which keeps the power
                            // term of sfact bounded across open areas.
                            if (z < 0.8) z = 0.8;
                            tcsev = 0.15 + 0.52 * panel_pf_pointer.pctOpenArea / 15.0;
                            if (tcsev > 0.92) tcsev = 0.92;
                            howex = plx * pnl_res_pf_pointer.VapRateCFS / (fFlowPrevPnl * liqflow * as7) * Math.Sqrt(trayl.VapDensLbFt3 / trayl.LiqDensLbFt3);
                            dhw = Math.Pow(howex, z);
                            sfact = Math.Pow(dhw / (tcsev + dhw), 0.33);
                        }
                        else
                        {
                            xh = w;
                        }
                        weep = hroot1 * Math.Sqrt(trayl.VapDensFact) * sfact * Math.Pow(xh / w, 0.4);
                    }
                    else
                    {
                        // ParK2 of zero would divide by zero below, so the result stays 0.
                        if (pnl_res_pf_pointer.ParK2 == 0.0) return result;
                        vflod = Math.Exp(-21.0 * xh / (xh + 10.0));

                        sfact = 1.0;
                        if (fFlowPrevPnl > 0.2530)
                        {
                            sfact = plx * pnl_res_pf_pointer.VapRateCFS / (fFlowPrevPnl * liqflow * as7) * Math.Sqrt(trayl.VapDensLbFt3 / trayl.LiqDensLbFt3);
                            sfact = Math.Pow(sfact, 0.5);
                            sfact /= 1.0 + sfact;
                        }
                        weep = panel_pf_pointer.HoleAreaSqFt * Math.Pow(sfact, 0.5) * Math.Sqrt(xh * trayl.LiqDensLbFt3 / (pnl_res_pf_pointer.ParK2 * trayl.DensDiffLbFt3 * (2.0 - vflod * sfact)));
                    }

                    // With constant liquid this condition holds for any fFlowPrevPnl, so the loop
                    // ends after the first pass without calling Iterate.
                    if (trayl.isConstLiq & fFlowPrevPnl < 0.2530 | trayl.isConstLiq & fFlowPrevPnl > .05)
                    {
                        break;
                    }
                    // The residual compares the computed weep with the vapour load at the current
                    // plx; Iterate returning more than 1 means converged.
                    assumedweep = 1.0 - weep / (plx * pnl_res_pf_pointer.VapLoadCFS);
                    if (tfunc.Iterate(ref plx, assumedweep, ref h, temlast, a101, a102, ref seven, ref iterx, ref itery) > 1.0)
                    {
                        break;
                    }
                    // On the twelfth pass without convergence the weep is forced to zero and the
                    // flag is raised.
                    if (iter == 12)
                    {
                        weep = 0.0;
                        blnFWeepRateFlag = true;
                        break;
                    }
                    iter = (short)(iter + 1);
                } while (iter <= 12);
                // Example: weep 0.4 against a vapour load of 6 gives 15 × 0.4 / 6 = 1.
                result = 15.0 * weep / pnl_res_pf_pointer.VapLoadCFS;
            }

            // These two valve types are always reported with no weeping.
            if (trayl.intValveTypeNum == (short)ValveTypes.NMGV
                | trayl.intValveTypeNum == (short)ValveTypes.NVGV)
            {
                result = 0.0;
            }

            if (trayl.intValveTypeNum == (short)ValveTypes.FixedValve
                | trayl.intValveTypeNum == (short)ValveTypes.NVG14
                | trayl.intValveTypeNum == (short)ValveTypes.NVG38
                | trayl.intValveTypeNum == (short)ValveTypes.NVG516
                | trayl.intValveTypeNum == (short)ValveTypes.NVG58
                | trayl.intValveTypeNum == (short)ValveTypes.FourLVNVG516
                | trayl.intValveTypeNum == (short)ValveTypes.SMALL)
            {

                iter = 1;
                do
                {

                    // Example: pctHeavys of 0.4 leaves 0.9 of the hole area effective.
                    twomissidechord = 1.0 - .25 * panel_pf_pointer.pctHeavys;
                    w = panel_pf_pointer.WeirHtIn + 1.24 * Math.Pow((1.0 - fFlowPrevPnl) * plx * pnl_res_pf_pointer.LoadInWeirWithoutBypass, 0.5);
                    hroot1 = pnl_res_pf_pointer.VapLoadCFS * plx / (twomissidechord * panel_pf_pointer.HoleAreaSqFt);
                    // NVG14, NVG58 and trays thinner than 0.1875 in use the lighter constant set.
                    if (trayl.intValveTypeNum == (short)ValveTypes.NVG14
                        | trayl.intValveTypeNum == (short)ValveTypes.NVG58
                        | trayl.TrayThkIn < 0.1875)
                    {
                        xh = 1.245;
                        wsv = 85.0;
                        z = 3.0;
                    }
                    else
                    {
                        xh = 10.9;
                        wsv = 101.4;
                        z = 3.7;
                    }

                    if (w == 0.0) vflod = 0.0; else
                    {
                        // hroot1 above 10 bypasses the exponential, which would otherwise
                        // overflow, and uses a fixed 0.93.
                        if (hroot1 > 10.0) { vflod = 0.93; }
                        else
                        {
                            vflod = xh * w * Math.Pow(Math.Exp(hroot1), wsv * Math.Pow(w, z));
                        };
                        vflod = vflod * panel_pf_pointer.Units * twomissidechord;
                        if (trayl.intValveTypeNum == (short)ValveTypes.FixedValve
                            | trayl.intValveTypeNum == (short)ValveTypes.SMALL)
                        {
                            // Dimpled fixed or SMALL valves weep 3.3 times more.
                            if (trayl.isDimpledValve)
                                vflod = vflod * 3.3;
                        };
                    };

                    vcsev = fFlowPrevPnl - vflod / (pnl_res_pf_pointer.LiqRateGPM * plx);
                    if ((tfunc.Iterate(ref plx, vcsev, ref h, temlast, a101, a102, ref seven, ref iterx, ref itery) > 1.0))
                    {
                        break;
                    };

                    // Non-convergence here zeroes plx, so the returned load percentage is 0.
                    if (iter == 12)
                    {
                        plx = 0.0;
                        blnFWeepRateFlag = true;
                        break;
                    };

                    iter = (short)(iter + 1);
                } while (iter <= 12);

                // Example: a converged plx of 0.2 gives 3.
                loadpct = plx * 15.0;
                result = loadpct;

            }
            return result;
        }

        /// <summary>
        /// Percent of the liquid that weeps at the panel's present load (the weep model of
        /// TurnDownCalculator): the hole velocity short of the weep point, in percent of it.
        /// </summary>
        internal double GetSellavikWeepNDProValve(Panel panel_pf_pointer, wPnlRes pnl_res_pf_pointer, wTray tray_pf_pointer)
        {
            double holeVelFtS = pnl_res_pf_pointer.VapRateCFS / panel_pf_pointer.OpenAreaSqFt;
            return 100.0 * Math.Max(0.0, 1.0 - holeVelFtS / TurnDownCalculator.WeepPointHoleVelFtS(tray_pf_pointer, panel_pf_pointer, pnl_res_pf_pointer));
        }
    }
}
