using System;

namespace GarvoNor
{
    /// <summary>
    /// Kittel weeping for the CT and RT sections of a tray, from each section's C-factor (ft/s),
    /// liquid load on the active area (gpm/ft2) and percent open area. A section weeps below the
    /// C-factor whose velocity head through the open area, in inches of liquid, equals the liquid
    /// head of its load (the Francis crest of the load taken per foot of flow width); below it the
    /// weeping share grows in proportion to the C-factor lost, to all of it at no vapour. Kittel
    /// type and spacing do not enter.
    /// </summary>
    public class clsWpDKittel
    {
        /// <summary>Vapour load at which 10 % of the liquid weeps, in percent of the present load.</summary>
        public void PctWeep(short intKittelType, double TSInCT, double TSInRT, double PctOpenCT, double PctOpenRT,
                            double CFactorCTFtS, double CFactorRTFtS, double LiqLoadAACTGpmFt2, double LiqLoadAARTGpmFt2,
                            ref double PctVapCT, ref double PctVapRT)
        {
            PctVapCT = 100 * 0.9 * WeepCFactorFtS(PctOpenCT, LiqLoadAACTGpmFt2) / CFactorCTFtS;
            PctVapRT = 100 * 0.9 * WeepCFactorFtS(PctOpenRT, LiqLoadAARTGpmFt2) / CFactorRTFtS;
        }

        /// <summary>Percent of the liquid that weeps at the present load.</summary>
        public void WeepFraction(short intKittelType, double TSInCT, double TSInRT, double PctOpenCT, double PctOpenRT,
                                 double CFactorCTFtS, double CFactorRTFtS, double LiqLoadAACTGpmFt2, double LiqLoadAARTGpmFt2,
                                 ref double PctWeepCT, ref double PctWeepRT)
        {
            PctWeepCT = 100 * Math.Max(0, 1 - CFactorCTFtS / WeepCFactorFtS(PctOpenCT, LiqLoadAACTGpmFt2));
            PctWeepRT = 100 * Math.Max(0, 1 - CFactorRTFtS / WeepCFactorFtS(PctOpenRT, LiqLoadAARTGpmFt2));
        }

        /// <summary>C-factor, ft/s, at the weep point of a section.</summary>
        private double WeepCFactorFtS(double dblPctOpen, double dblLiqLoadGpmFt2)
        {
            double dblLiqHtIn = 12 * Math.Pow(dblLiqLoadGpmFt2 / 448.831 / 3.33, 2.0 / 3.0);
            return dblPctOpen / 100 * Math.Sqrt(2 * new AlleRio.TrayFunc().Gc * dblLiqHtIn / 12);
        }
    }
}
