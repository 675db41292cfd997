using System;
using AlleRio;
using KGTrayObjects;

namespace GarvoNor
{
    /// <summary>
    /// Weep point of a panel: the hole velocity whose velocity head, in inches of liquid, equals
    /// the clear liquid on the deck (weir height plus the Francis crest, TrayFunc.HLKER). Below it
    /// the weeping share of the liquid grows in proportion to the velocity lost, to all of it at
    /// no vapour.
    /// </summary>
    public class TurnDownCalculator
    {
        /// <summary>TurnDown: the vapour load at the weep point, in percent of the present load.</summary>
        public void Main_Weepage(wTray Tray, Panel Pnl, ref wPnlRes PnlRes)
        {
            PnlRes.TurnDown = 100 * WeepPointHoleVelFtS(Tray, Pnl, PnlRes) / (PnlRes.VapRateCFS / Pnl.OpenAreaSqFt);
        }

        /// <summary>Hole velocity, ft/s, at the weep point.</summary>
        internal static double WeepPointHoleVelFtS(wTray Tray, Panel Pnl, wPnlRes PnlRes)
        {
            TrayFunc tfunc = new TrayFunc();
            double dblFOpen = 0, dblCrestIn = 0;
            bool isWeeping = false;
            double dblClearLiqIn = tfunc.HLKER(Tray.intValveTypeNum, Tray.LiqDensLbFt3, Tray.VapDensLbFt3, PnlRes.VapRateCFS, PnlRes.LoadFtWeirWithoutBypass,
                Pnl.GrossActiveAreaSqFt, Pnl.pctOpenArea / 100, Pnl.WeirHtIn, ref dblFOpen, ref dblCrestIn, ref isWeeping, 0);
            return Math.Sqrt(2 * tfunc.Gc * dblClearLiqIn / 12 * Tray.LiqDensLbFt3 / Tray.VapDensLbFt3);
        }
    }
}
