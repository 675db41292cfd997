/*
 * Estimates how much of a tray panel's liquid weeps through the deck, scaled by 15.
 * ComputeLiquidLoad chooses a model by valve type. One group iterates a weep flow, two types give
 * zero, and a further group iterates a weeping-liquid fraction. In both iterated models
 * TrayFunc.Iterate refines the guessed fraction plx over at most 12 passes, and the ref flag is
 * raised when a model stops at the pass limit. GetSellavikWeepNDProValve instead compares the
 * panel's hole velocity with the weep-point velocity from TurnDownCalculator.
 */
using AlleRio;
using KGTrayObjects;
using GarvoNor;
using System;


namespace GarvoNor
{
    public class LiquidLoadSolver
    {
        /// <summary>
        /// Created once in the constructor and reused by every call for the Iterate step.
        /// </summary>
        TrayFunc tfunc;
        public LiquidLoadSolver()
        {
            this.tfunc = new AlleRio.TrayFunc();
        }


        /// <summary>
        /// Returns 0 when the valve type falls in no group, or early when ParK2 is zero in the
        /// model without vapour viscosity. blnFWeepRateFlag is cleared on entry and set only when
        /// an iterated model reaches its twelfth pass.
        /// </summary>
        internal double ComputeLiquidLoad(Panel Pnl, wPnlRes PnlRes, wTray Tray, double fFlowPrevPnl, ref bool blnFWeepRateFlag, bool isLastPanel = false)
        {


            double assumedweep;
            double wsv;
            double xh;
            double tol;
            double a101;
            double a102;
            double tcsev;
            double vcsev;
            double w;
            double plx;
            double hroot1;
            double dhw;
            double howex;
            double step;
            double z;
            double sfact;
            double vflod;
            double liqflow;
            double iterx = 0;
            double itery = 0;

            double result = 0;
            double weep;

            double as7;

            double holeAreaFrac;
            short iterSwitch;
            short iter;

            blnFWeepRateFlag = false;

            // Scaled liquid rate used only in the ratio terms that apply when fFlowPrevPnl exceeds
            // 0.2530.
            liqflow = PnlRes.LiqRateGPM / 3780.0;
            iterSwitch = 0;
            step = .25;
            tol = 10.0;
            // Starting guess for the iterated fraction; Iterate updates plx, step, iterSwitch, iterx and
            // itery between passes.
            plx = 0.1875;
            // These, step and tol go to Iterate unchanged on every pass.
            a101 = 0.411;
            a102 = 0.93;

            // The non-short-circuit | on bools gives the same result as ||, and all six
            // comparisons are evaluated.
            if (Tray.intValveTypeNum == (short)ValveTypes.ImprovedType2
                | Tray.intValveTypeNum == (short)ValveTypes.IFSeries
                | Tray.intValveTypeNum == (short)ValveTypes.NVFG5
                | Tray.intValveTypeNum == (short)ValveTypes.NVG5
                | Tray.intValveTypeNum == (short)ValveTypes.NVT2
                | Tray.intValveTypeNum == (short)ValveTypes.NFIMVT)
            {
                iter = 1;
                do
                {
                    // With isConstLiq set, the liquid-load terms use a fixed factor of 1 and do
                    // not follow plx.
                    if (Tray.isConstLiq)
                    {
                        as7 = 1.0;
                    }
                    else
                    {
                        as7 = plx;
                    }

                    // Liquid crest reduced by the share already taken by the previous panel; with
                    // fFlowPrevPnl 0.2, as7 1 and a load of 16, the root term is 1.24 * sqrt(12.8)
                    // ≈ 4.44.
                    xh = PnlRes.ParS6 * Pnl.WeirHtIn + 1.24 * Math.Pow((1.0 - fFlowPrevPnl) * as7 * PnlRes.LoadInWeirWithoutBypass, 0.5);

                    // A positive vapour viscosity selects the viscosity-based correlation;
                    // otherwise the ParK2 model runs.
                    if (Tray.VapVisc > 0.0)
                    {
                        vcsev = (12.0 * Pnl.WeirHtIn + 2.0) / (Pnl.WeirHtIn + 2.0);
                        w = PnlRes.ParS6 * Pnl.WeirHtIn + 1.24 * Math.Pow(as7 * PnlRes.LoadInWeirWithoutBypass, 0.5);
                        wsv = 10.6 * Math.Pow(Tray.LiqVisc, 0.4) * Math.Pow(Tray.VapVisc, 0.42) * Math.Pow(Tray.DensDiffLbFt3, 0.61) * Math.Pow(Tray.VapDensLbFt3, 0.35) * Math.Pow(Tray.SurfTen, 0.62);
                        wsv = wsv * Math.Pow(Pnl.pctOpenArea / 15.0, 0.18) * Math.Pow(w, 0.33) * Math.Pow(Tray.HoleDiaIn, 0.24) * Math.Pow(vcsev, 0.7) * Math.Pow(Tray.TrayThkIn, 0.1875);
                        hroot1 = wsv * Pnl.OpenAreaSqFt;
                        sfact = 1.0;
                        // Above 0.2530 a flow-ratio factor reduces the weep. Otherwise xh is set
                        // equal to w, so the final (xh / w)^0.4 term becomes 1.
                        if (fFlowPrevPnl > 0.2530)
                        {
                            z = 10.1 - 5.6 * Pnl.pctOpenArea / 15.0;
                            // z is kept at 0.8 or above, and tcsev below at most 0.92; at 15
                            // percent open area z = 4.5 and tcsev = 0.67.
                            if (z < 0.8) z = 0.8;
                            tcsev = 0.15 + 0.52 * Pnl.pctOpenArea / 15.0;
                            if (tcsev > 0.92) tcsev = 0.92;
                            howex = plx * PnlRes.VapRateCFS / (fFlowPrevPnl * liqflow * as7) * Math.Sqrt(Tray.VapDensLbFt3 / Tray.LiqDensLbFt3);
                            dhw = Math.Pow(howex, z);
                            // For positive dhw the ratio lies between 0 and 1, so sfact can only
                            // reduce the weep.
                            sfact = Math.Pow(dhw / (tcsev + dhw), 0.33);
                        }
                        else
                        {
                            xh = w;
                        }
                        weep = hroot1 * Math.Sqrt(Tray.VapDensFact) * sfact * Math.Pow(xh / w, 0.4);
                    }
                    else
                    {
                        // Leaves result at 0 and the flag false.
                        if (PnlRes.ParK2 == 0.0) return result;
                        // Since xh / (xh + 10) lies in [0, 1) for non-negative xh, vflod lies
                        // between e^-21 and 1.
                        vflod = Math.Exp(-21.0 * xh / (xh + 10.0));

                        sfact = 1.0;
                        if (fFlowPrevPnl > 0.2530)
                        {
                            sfact = plx * PnlRes.VapRateCFS / (fFlowPrevPnl * liqflow * as7) * Math.Sqrt(Tray.VapDensLbFt3 / Tray.LiqDensLbFt3);
                            sfact = Math.Pow(sfact, 0.5);
                            // Maps the root onto [0, 1), so sfact again only reduces the weep.
                            sfact /= 1.0 + sfact;
                        }
                        weep = Pnl.HoleAreaSqFt * Math.Pow(sfact, 0.5) * Math.Sqrt(xh * Tray.LiqDensLbFt3 / (PnlRes.ParK2 * Tray.DensDiffLbFt3 * (2.0 - vflod * sfact)));
                    }

                    // & binds tighter than |, and any finite fFlowPrevPnl passes one of the two
                    // tests. With isConstLiq set, the loop therefore ends after the first pass
                    // using that weep.
                    if (Tray.isConstLiq & fFlowPrevPnl < 0.2530 | Tray.isConstLiq & fFlowPrevPnl > .05)
                    {
                        break;
                    }
                    // Residual that is zero when the weep equals the plx share of the vapour load.
                    assumedweep = 1.0 - weep / (plx * PnlRes.VapLoadCFS);
                    // The loop ends as soon as Iterate returns more than 1.0, keeping this pass's
                    // weep.
                    if (tfunc.Iterate(ref plx, assumedweep, ref step, tol, a101, a102, ref iterSwitch, ref iterx, ref itery) > 1.0)
                    {
                        break;
                    }
                    // The twelfth pass always exits here, so the while bound never ends the loop
                    // itself.
                    if (iter == 12)
                    {
                        weep = 0.0;
                        blnFWeepRateFlag = true;
                        break;
                    }
                    iter = (short)(iter + 1);
                } while (iter <= 12);
                // For example, a weep of 0.2 and VapLoadCFS of 2 give 1.5.
                result = 15.0 * weep / PnlRes.VapLoadCFS;
            }

            // These two types report no weep and skip iteration.
            if (Tray.intValveTypeNum == (short)ValveTypes.NMGV
                | Tray.intValveTypeNum == (short)ValveTypes.NVGV)
            {
                result = 0.0;
            }

            if (Tray.intValveTypeNum == (short)ValveTypes.FixedValve
                | Tray.intValveTypeNum == (short)ValveTypes.NVG14
                | Tray.intValveTypeNum == (short)ValveTypes.NVG38
                | Tray.intValveTypeNum == (short)ValveTypes.NVG516
                | Tray.intValveTypeNum == (short)ValveTypes.NVG58
                | Tray.intValveTypeNum == (short)ValveTypes.FourLVNVG516
                | Tray.intValveTypeNum == (short)ValveTypes.SMALL)
            {

                iter = 1;
                do
                {

                    // pctHeavys of 1 leaves 0.75 of the hole area.
                    holeAreaFrac = 1.0 - .25 * Pnl.pctHeavys;
                    w = Pnl.WeirHtIn + 1.24 * Math.Pow((1.0 - fFlowPrevPnl) * plx * PnlRes.LoadInWeirWithoutBypass, 0.5);
                    // Vapour load of the plx share per effective hole area.
                    hroot1 = PnlRes.VapLoadCFS * plx / (holeAreaFrac * Pnl.HoleAreaSqFt);
                    if (Tray.intValveTypeNum == (short)ValveTypes.NVG14
                        | Tray.intValveTypeNum == (short)ValveTypes.NVG58
                        | Tray.TrayThkIn < 0.1875)
                    {
                        // NVG14, NVG58 or any tray thinner than 0.1875 use the first constant set.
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
                        // When hroot1 exceeds 10, vflod is fixed at 0.93 before scaling by units
                        // and hole fraction.
                        if (hroot1 > 10.0) { vflod = 0.93; }
                        else
                        {
                            // Math.Pow(Math.Exp(h), k) equals exp(h * k).
                            vflod = xh * w * Math.Pow(Math.Exp(hroot1), wsv * Math.Pow(w, z));
                        };
                        vflod = vflod * Pnl.Units * holeAreaFrac;
                        if (Tray.intValveTypeNum == (short)ValveTypes.FixedValve
                            | Tray.intValveTypeNum == (short)ValveTypes.SMALL)
                        {
                            // The 3.3 multiplier applies only to dimpled FixedValve or SMALL
                            // trays.
                            if (Tray.isDimpledValve)
                                vflod = vflod * 3.3;
                        };
                    };

                    // Residual between the previous panel's fraction and the weeping flow as a
                    // share of the plx part of the liquid rate.
                    vcsev = fFlowPrevPnl - vflod / (PnlRes.LiqRateGPM * plx);
                    if ((tfunc.Iterate(ref plx, vcsev, ref step, tol, a101, a102, ref iterSwitch, ref iterx, ref itery) > 1.0))
                    {
                        break;
                    };

                    if (iter == 12)
                    {
                        // Zeroing plx makes the result 0.
                        plx = 0.0;
                        blnFWeepRateFlag = true;
                        break;
                    };

                    iter = (short)(iter + 1);
                } while (iter <= 12);

                // For example, plx at its start value 0.1875 gives 2.8125.
                result = plx * 15.0;

            }
            return result;
        }

        /// <summary>
        /// Percent of the liquid that weeps at the panel's present load (the weep model of
        /// TurnDownCalculator): the hole velocity short of the weep point, in percent of it.
        /// </summary>
        internal double GetSellavikWeepNDProValve(Panel Pnl, wPnlRes PnlRes, wTray Tray)
        {
            // Vapour velocity through the panel's open area.
            double holeVelFtS = PnlRes.VapRateCFS / Pnl.OpenAreaSqFt;
            // Clamped at 0 once the hole velocity reaches the weep point; 3 ft/s against a weep
            // point of 4 ft/s gives 25.
            return 100.0 * Math.Max(0.0, 1.0 - holeVelFtS / TurnDownCalculator.WeepPointHoleVelFtS(Tray, Pnl, PnlRes));
        }
    }
}
