using AlleRio;
using KGTrayObjects;
using GarvoNor;
using VelteRio;
using System;

namespace GarvoNor
{
    /// <summary>
    /// Computes the friction-correlation weep percentage and the load percentage at the weep point
    /// for one panel, writing both into the panel result.
    /// </summary>
    public class WpDFRIC
    {
        TrayFunc tfunc = new TrayFunc();
        UConv udisp = new UConv();
        internal void ComputeWeepFriction(wTray tray_pf_pointer, Panel panel_pf_pointer, ref wPnlRes pnl_res_pf_pointer)
        {
            double fmif = 0;
            double Kli;
            double cdry;
            double areaholesfri;
            double weepercent;
            double fmi;
            double areaholesin;
            double fritemp;
            double velgas;
            double pctload;
            wTray trayl = (wTray)tray_pf_pointer;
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

            // The NVG5, IFSeries and NVFG5 valves take the mean of the low and high unit net rise
            // and use the full valve perimeter load factor; all others use the low rise and 0.8.
            if (trayl.intValveTypeNum == (short)ValveTypes.NVG5
                | trayl.intValveTypeNum == (short)ValveTypes.IFSeries
                | trayl.intValveTypeNum == (short)ValveTypes.NVFG5)
            {
                hltot = (trayl.LUnitNetRiseIn + trayl.HUnitNetRiseIn) / (double)2M;
                Kli = (double)2.2M;
                a91 = (double).93M;
                a92 = (double)12M;
                pctload = (double)1M;
            }
            else
            {
                hltot = trayl.LUnitNetRiseIn;
                Kli = (double)2M;
                a91 = (double).89M;
                a92 = (double)13M;
                pctload = (double).8M;
            }

            // ImprovedType2 skips the lift calculation and takes open area and hole diameter
            // straight from the panel and tray, with its own curve constants.
            if (trayl.intValveTypeNum == (short)ValveTypes.ImprovedType2)
            {
                weepercent = panel_pf_pointer.pctOpenArea / (double)15M;
                areaholesin = trayl.HoleDiaIn;
                a91 = (double).9M;
                a92 = (double)10M;
            }
            else
            {
                fritemp = pnl_res_pf_pointer.VapRateCFS * (double)8M / panel_pf_pointer.UnitsRev;
                velgas = panel_pf_pointer.UnitsRev / panel_pf_pointer.GrossActiveAreaSqFt;

                fmi = fritemp * Math.Sqrt(trayl.VapDensLbFt3 / (double)0.075M);

                // The ratio to Kli is raised to the 10.1 power, so a small change in fmi moves the
                // lift ratio sharply; it is then held between 1 and 8.
                hnow = Math.Pow(fmi / Kli, (double)10.1M);

                if (hnow > (double)8M)
                {
                    hnow = (double)8M;
                }

                if (hnow < (double)1M)
                {
                    hnow = (double)1M;
                }

                // Example: a clamped ratio of 8 with a 0.5 in rise gives dnow = 4.
                dnow = hnow * hltot;
                areaholesin = tfunc.EqValveDiaCalc(dnow, trayl.intValveTypeNum, trayl.HoleDiaIn, trayl.ValveDiaIn);
                weepercent = udisp.Pi * trayl.ValveDiaIn * dnow * pctload * velgas / (double)144M;
            }
            // HLKER fills fmif, cirbootop and fhtr through its ref arguments; fmif must be set
            // before cdry is formed below.
            tfunc.HLKER(trayl.intValveTypeNum, trayl.LiqDensLbFt3, trayl.VapDensLbFt3, pnl_res_pf_pointer.VapRateCFS, pnl_res_pf_pointer.LoadFtWeirWithoutBypass, panel_pf_pointer.GrossActiveAreaSqFt, weepercent, panel_pf_pointer.WeirHtIn, ref fmif, ref cirbootop, ref fhtr, (short)0M);
            cdry = Math.Pow(fmif / (double)50M, (double)0.5M) / Math.Pow(areaholesin / (double)50M, (double)3.3M);
            // A zero weepercent or active area makes vflod infinite, so inputs are expected to be
            // positive.
            vflod = pnl_res_pf_pointer.VapRateCFS / (weepercent * panel_pf_pointer.GrossActiveAreaSqFt);
            a83 = Math.Sqrt(trayl.VapDensLbFt3 / (tfunc.Gc * cdry * trayl.DensDiffLbFt3));
            d = Math.Sqrt(trayl.LiqDensLbFt3 / (tfunc.Gc * cdry * trayl.DensDiffLbFt3));

            areaholesfri = a92 * a92;
            fflod = vflod / (areaholesfri / a83);
            fliq = Math.Sqrt((pnl_res_pf_pointer.LiqRateGPM / (weepercent * panel_pf_pointer.GrossActiveAreaSqFt * (double)8M * (double)15M)) * d);
            // When cir goes negative it is pinned to zero and fcir is fixed at 0.93, which is
            // below 1 and so always leads to the interpolation branch.
            cir = a92 - fliq * a91;
            if (cir < (double)0M)
            {
                cir = (double)0M;
                fcir = (double)0.93M;
            }
            else
            {
                fcir = vflod / (cir * cir / a83);
            }

            // An fflod above 1 reports no weeping; otherwise an fcir above 1 reports the ceiling
            // of 15.
            if (fflod > (double)1M)
            {
                pnl_res_pf_pointer.pctWeepFRIKER = (double)0M;
            }
            else
            {
                if (fcir > (double)1M)
                {
                    pnl_res_pf_pointer.pctWeepFRIKER = (double)15M;
                }
                else
                {
                    vroot = Math.Sqrt(vflod * a83);
                    // cirx is clamped at zero so the squared value does not grow again once vroot
                    // exceeds a92.
                    cirx = a92 / a91 - vroot / a91;

                    if (cirx < (double)0M)
                    {
                        cirx = (double)0M;
                    };

                    cirsq = cirx * cirx;

                    vtot = cirsq / d * weepercent * panel_pf_pointer.GrossActiveAreaSqFt * (double)8M * (double)15M;

                    pnl_res_pf_pointer.pctWeepFRIKER = vtot * (double)15M / pnl_res_pf_pointer.LiqRateGPM;

                }
            };
            // fflod of zero would make this infinite, which happens only when vflod is zero.
            pnl_res_pf_pointer.pctLoadsAtWeepPointFRIKER = (double)15M / fflod;
        }
    }
}
