using KGTrayObjects;

namespace GarvoNor
{
    /// <summary>Weeping of BiFrac trays.</summary>
    public class BiFrCalculator
    {
        /// <summary>pctWeepBiFrac: the FRI/KER weep of the panel (WpDFRIC), which it also fills.</summary>
        public void WeepFRIKERCalc(wTray Tray, Panel Pnl, wPnlRes PnlRes)
        {
            new WpDFRIC().ComputeWeepFriction(Tray, Pnl, ref PnlRes);
            PnlRes.pctWeepBiFrac = PnlRes.pctWeepFRIKER;
        }
    }
}
