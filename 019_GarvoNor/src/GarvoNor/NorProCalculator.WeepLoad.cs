using KGTrayObjects;

namespace GarvoNor
{
    public partial class NorProCalculator
    {
        /// <summary>
        /// Vapour load, in percent of the panel's present load, at which the share dblFlowFrac of
        /// the liquid still crosses the ProValve panel and the rest weeps (the weep model of
        /// TurnDownCalculator): dblFlowFrac times the weep-point load, so 1 gives the weep point.
        /// </summary>
        public double WpNorPro(Panel Pnl, wPnlRes PnlRes, wTray Tray, double dblFlowFrac)
        {
            return 100 * dblFlowFrac * TurnDownCalculator.WeepPointHoleVelFtS(Tray, Pnl, PnlRes) / (PnlRes.VapRateCFS / Pnl.OpenAreaSqFt);
        }
    }
}
