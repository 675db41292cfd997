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
            liqflow = pnl_res_pf_pointer.LiqRateGPM / (double)3780M;
            seven = 0;
            h = (double).25M;
            temlast = (double)10.0M;
            // Starting guess for the iterated fraction; Iterate updates plx, h, seven, iterx and
            // itery between passes.
            plx = (double)0.1875M;
            a101 = (double)0.411M;
            a102 = (double)0.93M;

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
                        as7 = (double)1M;
                    }
                    else
                    {
                        as7 = plx;
                    }

                    xh = pnl_res_pf_pointer.ParS6 * panel_pf_pointer.WeirHtIn + (double)1.24M * Math.Pow(((double)1M - fFlowPrevPnl) * as7 * pnl_res_pf_pointer.LoadInWeirWithoutBypass, (double)0.5M);

                    // A positive vapour viscosity selects the viscosity-based correlation;
                    // otherwise the ParK2 form is used.
                    if (trayl.VapVisc > (double)0M)
                    {
                        vcsev = ((double)12M * panel_pf_pointer.WeirHtIn + (double)2M) / (panel_pf_pointer.WeirHtIn + (double)2M);
                        w = pnl_res_pf_pointer.ParS6 * panel_pf_pointer.WeirHtIn + (double)1.24M * Math.Pow(as7 * pnl_res_pf_pointer.LoadInWeirWithoutBypass, (double)0.5M);
                        wsv = (double)10.6M * Math.Pow(trayl.LiqVisc, (double)0.4M) * Math.Pow(trayl.VapVisc, (double)0.42M) * Math.Pow(trayl.DensDiffLbFt3, (double)0.61M) * Math.Pow(trayl.VapDensLbFt3, (double)0.35M) * Math.Pow(trayl.SurfTen, (double)0.62M);
                        wsv = wsv * Math.Pow(panel_pf_pointer.pctOpenArea / (double)15M, (double)0.18M) * Math.Pow(w, (double)0.33M) * Math.Pow(trayl.HoleDiaIn, (double)0.24M) * Math.Pow(vcsev, (double)0.7M) * Math.Pow(trayl.TrayThkIn, (double)0.1875M);
                        hroot1 = wsv * panel_pf_pointer.OpenAreaSqFt;
                        sfact = (double)1M;
                        // Above a previous-panel flow fraction of 0.253 the vapour-to-liquid ratio
                        // scales the weep rate; below it xh is replaced by w so the final height
                        // ratio is 1.
                        if (fFlowPrevPnl > (double)0.2530M)
                        {
                            z = (double)10.1M - (double)5.6M * panel_pf_pointer.pctOpenArea / (double)15M;
                            // z is floored at 0.8 and tcsev capped at 0.92, which keeps the power
                            // term of sfact bounded across open areas.
                            if (z < (double)0.8M) z = (double)0.8M;
                            tcsev = (double)0.15M + (double)0.52M * panel_pf_pointer.pctOpenArea / (double)15M;
                            if (tcsev > (double)0.92M) tcsev = (double)0.92M;
                            howex = plx * pnl_res_pf_pointer.VapRateCFS / (fFlowPrevPnl * liqflow * as7) * Math.Sqrt(trayl.VapDensLbFt3 / trayl.LiqDensLbFt3);
                            dhw = Math.Pow(howex, z);
                            sfact = Math.Pow(dhw / (tcsev + dhw), (double)0.33M);
                        }
                        else
                        {
                            xh = w;
                        }
                        weep = hroot1 * Math.Sqrt(trayl.VapDensFact) * sfact * Math.Pow(xh / w, (double)0.4M);
                    }
                    else
                    {
                        // ParK2 of zero would divide by zero below, so the result stays 0.
                        if (pnl_res_pf_pointer.ParK2 == (double)0M) return result;
                        vflod = Math.Exp(-(double)21M * xh / (xh + (double)10M));

                        sfact = (double)1M;
                        if (fFlowPrevPnl > (double)0.2530M)
                        {
                            sfact = plx * pnl_res_pf_pointer.VapRateCFS / (fFlowPrevPnl * liqflow * as7) * Math.Sqrt(trayl.VapDensLbFt3 / trayl.LiqDensLbFt3);
                            sfact = Math.Pow(sfact, (double)0.5M);
                            sfact /= (double)1M + sfact;
                        }
                        weep = panel_pf_pointer.HoleAreaSqFt * Math.Pow(sfact, (double)0.5M) * Math.Sqrt(xh * trayl.LiqDensLbFt3 / (pnl_res_pf_pointer.ParK2 * trayl.DensDiffLbFt3 * ((double)2M - vflod * sfact)));
                    }

                    // With constant liquid this condition holds for any fFlowPrevPnl, so the loop
                    // ends after the first pass without calling Iterate.
                    if (trayl.isConstLiq & fFlowPrevPnl < (double)0.2530M | trayl.isConstLiq & fFlowPrevPnl > (double).05M)
                    {
                        break;
                    }
                    // The residual compares the computed weep with the vapour load at the current
                    // plx; Iterate returning more than 1 means converged.
                    assumedweep = (double)1M - weep / (plx * pnl_res_pf_pointer.VapLoadCFS);
                    if (tfunc.Iterate(ref plx, assumedweep, ref h, temlast, a101, a102, ref seven, ref iterx, ref itery) > (double)1M)
                    {
                        break;
                    }
                    // On the twelfth pass without convergence the weep is forced to zero and the
                    // flag is raised.
                    if (iter == 12)
                    {
                        weep = (double)0M;
                        blnFWeepRateFlag = true;
                        break;
                    }
                    iter = (short)(iter + 1);
                } while (iter <= 12);
                // Example: weep 0.4 against a vapour load of 6 gives 15 × 0.4 / 6 = 1.
                result = (double)15M * weep / pnl_res_pf_pointer.VapLoadCFS;
            }

            // These two valve types are always reported with no weeping.
            if (trayl.intValveTypeNum == (short)ValveTypes.NMGV
                | trayl.intValveTypeNum == (short)ValveTypes.NVGV)
            {
                result = (double)0M;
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
                    twomissidechord = (double)1M - (double).25M * panel_pf_pointer.pctHeavys;
                    w = panel_pf_pointer.WeirHtIn + (double)1.24M * Math.Pow(((double)1M - fFlowPrevPnl) * plx * pnl_res_pf_pointer.LoadInWeirWithoutBypass, (double)0.5M);
                    hroot1 = pnl_res_pf_pointer.VapLoadCFS * plx / (twomissidechord * panel_pf_pointer.HoleAreaSqFt);
                    // NVG14, NVG58 and trays thinner than 0.1875 in use the lighter constant set.
                    if (trayl.intValveTypeNum == (short)ValveTypes.NVG14
                        | trayl.intValveTypeNum == (short)ValveTypes.NVG58
                        | trayl.TrayThkIn < (double)0.1875M)
                    {
                        xh = (double)1.245M;
                        wsv = (double)85M;
                        z = (double)3M;
                    }
                    else
                    {
                        xh = (double)10.9M;
                        wsv = (double)101.4M;
                        z = (double)3.7M;
                    }

                    if (w == (double)0M) vflod = (double)0M; else
                    {
                        // hroot1 above 10 bypasses the exponential, which would otherwise
                        // overflow, and uses a fixed 0.93.
                        if (hroot1 > (double)10M) { vflod = (double)0.93M; }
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
                                vflod = vflod * (double)3.3M;
                        };
                    };

                    vcsev = fFlowPrevPnl - vflod / (pnl_res_pf_pointer.LiqRateGPM * plx);
                    if ((tfunc.Iterate(ref plx, vcsev, ref h, temlast, a101, a102, ref seven, ref iterx, ref itery) > (double)1M))
                    {
                        break;
                    };

                    // Non-convergence here zeroes plx, so the returned load percentage is 0.
                    if (iter == 12)
                    {
                        plx = (double)0M;
                        blnFWeepRateFlag = true;
                        break;
                    };

                    iter = (short)(iter + 1);
                } while (iter <= 12);

                // Example: a converged plx of 0.2 gives 3.
                loadpct = plx * (double)15M;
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
            return (double)100M * Math.Max((double)0M, (double)1M - holeVelFtS / TurnDownCalculator.WeepPointHoleVelFtS(tray_pf_pointer, panel_pf_pointer, pnl_res_pf_pointer));
        }
    }
}
