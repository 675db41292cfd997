/*
 * Estimates a panel's weep and the load at its weep point, writing both into PnlRes. Valve-type
 * constants are picked first. An open fraction and an equivalent hole diameter follow, taken
 * directly for ImprovedType2, or else from a valve lift estimated from the vapour rate per unit.
 * TrayFunc.HLKER supplies fmif for a dry coefficient. The open-area vapour velocity is then tested
 * against two thresholds: beyond the first no weep is reported, beyond the second a fixed 15, and
 * otherwise the weep comes from a circulation term.
 */
using AlleRio;
using KGTrayObjects;
using GarvoNor;
using VelteRio;
using System;

namespace GarvoNor
{
    public class WpDFRIC
    {
        /// <summary>
        /// Created per instance; udisp supplies Pi.
        /// </summary>
        TrayFunc tfunc = new TrayFunc();
        UConv udisp = new UConv();
        internal void ComputeWeepFriction(wTray Tray, Panel Pnl, ref wPnlRes PnlRes)
        {
            double fmif = 0;
            double Kli;
            double cdry;
            double areaholesfri;
            double fracOpen;
            double fmi;
            double holeDiaIn;
            double fritemp;
            double unitsPerSqFt;
            double pctload;
            double vflod;
            double fflod;
            double fliq;
            double fcir;
            bool fhtr = false;
            double cirbootop = 0;
            double a83;
            double a91;
            double a92;
            double cir;
            double cirx;
            double cirsq;
            double vroot;
            double d;
            double dnow;
            double hnow;
            double vtot;
            double hltot;

            // NVG5, IFSeries and NVFG5 average the two rise values and count full lift area; other
            // types use the low-unit rise and 0.8 of it.
            if (Tray.intValveTypeNum == (short)ValveTypes.NVG5
                | Tray.intValveTypeNum == (short)ValveTypes.IFSeries
                | Tray.intValveTypeNum == (short)ValveTypes.NVFG5)
            {
                hltot = (Tray.LUnitNetRiseIn + Tray.HUnitNetRiseIn) / 2.0;
                Kli = 2.2;
                a91 = .93;
                a92 = 12.0;
                pctload = 1.0;
            }
            else
            {
                hltot = Tray.LUnitNetRiseIn;
                Kli = 2.0;
                a91 = .89;
                a92 = 13.0;
                pctload = .8;
            }

            // ImprovedType2 takes its open fraction from open area and skips the lift estimate,
            // with its own a91 and a92.
            if (Tray.intValveTypeNum == (short)ValveTypes.ImprovedType2)
            {
                fracOpen = Pnl.pctOpenArea / 15.0;
                holeDiaIn = Tray.HoleDiaIn;
                a91 = .9;
                a92 = 10.0;
            }
            else
            {
                // Vapour rate per unit, scaled by 8.
                fritemp = PnlRes.VapRateCFS * 8.0 / Pnl.UnitsRev;
                unitsPerSqFt = Pnl.UnitsRev / Pnl.GrossActiveAreaSqFt;

                fmi = fritemp * Math.Sqrt(Tray.VapDensLbFt3 / 0.075);

                // Lift multiple clamped to [1, 8]; fmi / Kli of 1.1 gives 1.1^10.1 ≈ 2.62.
                hnow = Math.Pow(fmi / Kli, 10.1);

                if (hnow > 8.0)
                {
                    hnow = 8.0;
                }

                if (hnow < 1.0)
                {
                    hnow = 1.0;
                }

                dnow = hnow * hltot;
                holeDiaIn = tfunc.EqValveDiaCalc(dnow, Tray.intValveTypeNum, Tray.HoleDiaIn, Tray.ValveDiaIn);
                // Valve circumference times lift and units per square foot, divided by 144 to turn
                // square inches into square feet.
                fracOpen = udisp.Pi * Tray.ValveDiaIn * dnow * pctload * unitsPerSqFt / 144.0;
            }
            // HLKER writes fmif through ref, and cdry is built from it.
            tfunc.HLKER(Tray.intValveTypeNum, Tray.LiqDensLbFt3, Tray.VapDensLbFt3, PnlRes.VapRateCFS, PnlRes.LoadFtWeirWithoutBypass, Pnl.GrossActiveAreaSqFt, fracOpen, Pnl.WeirHtIn, ref fmif, ref cirbootop, ref fhtr, 0);
            cdry = Math.Pow(fmif / 50.0, 0.5) / Math.Pow(holeDiaIn / 50.0, 3.3);
            // A zero fracOpen or active area makes vflod infinite, so inputs are expected to be
            // positive.
            vflod = PnlRes.VapRateCFS / (fracOpen * Pnl.GrossActiveAreaSqFt);
            a83 = Math.Sqrt(Tray.VapDensLbFt3 / (tfunc.Gc * cdry * Tray.DensDiffLbFt3));
            d = Math.Sqrt(Tray.LiqDensLbFt3 / (tfunc.Gc * cdry * Tray.DensDiffLbFt3));

            // a92 squared serves as the velocity limit beyond which no weep is reported.
            areaholesfri = a92 * a92;
            fflod = vflod / (areaholesfri / a83);
            fliq = Math.Sqrt((PnlRes.LiqRateGPM / (fracOpen * Pnl.GrossActiveAreaSqFt * 8.0 * 15.0)) * d);
            cir = a92 - fliq * a91;
            // A negative cir is clamped, and fcir is set below 1 so the computed-weep branch runs.
            if (cir < 0.0)
            {
                cir = 0.0;
                fcir = 0.93;
            }
            else
            {
                fcir = vflod / (cir * cir / a83);
            }

            if (fflod > 1.0)
            {
                PnlRes.pctWeepFRIKER = 0.0;
            }
            else
            {
                if (fcir > 1.0)
                {
                    PnlRes.pctWeepFRIKER = 15.0;
                }
                else
                {
                    vroot = Math.Sqrt(vflod * a83);
                    cirx = a92 / a91 - vroot / a91;

                    if (cirx < 0.0)
                    {
                        cirx = 0.0;
                    };

                    cirsq = cirx * cirx;

                    // Weeping volume rebuilt from the clamped circulation term over the open area.
                    vtot = cirsq / d * fracOpen * Pnl.GrossActiveAreaSqFt * 8.0 * 15.0;

                    PnlRes.pctWeepFRIKER = vtot * 15.0 / PnlRes.LiqRateGPM;

                }
            };
            // For example, fflod of 0.5 gives 30.
            PnlRes.pctLoadsAtWeepPointFRIKER = 15.0 / fflod;
        }
    }
}
