using System;
using KGTrayObjects;

namespace KGTrayCalcDcm
{
    /// <summary>
    /// Downcomer calculation of one downcomer. The caller puts the downcomer's liquid rate
    /// (LiqRateGPM) and the clear-liquid backup of the panel that feeds it (BackupInFinal) on the
    /// result first; DcmCalc adds the liquid held, its residence times, the aerated (froth) backup
    /// flood and the choke flood.
    /// </summary>
    public class DcFMain
    {
        private DowncomerAreaCalculator fDcmArea = new DowncomerAreaCalculator();

        /// <summary>
        /// Fills LiqVolume (ft3 of clear liquid up to the backup), pctVolume (of the downcomer
        /// full up to the weir), ResidenceTime and ResidenceTimeMax (s, clear liquid and full
        /// downcomer over the liquid rate), AerationFact (liquid fraction of the downcomer froth:
        /// 0.5 times the system factor), FldAer (froth backup, backup / AerationFact, in percent
        /// of the downcomer height plus weir) and PctDCChokeFloodKGDC1 (velocity at the top of
        /// the downcomer in percent of the design velocity, the least of 250, 41 (rhoL - rhoV)^0.5
        /// and 7.5 (spacing below in)^0.5 (rhoL - rhoV)^0.5 gpm/ft2, each times the system factor).
        /// </summary>
        public void DcmCalc(wTray Tray, Downcomer Dcm, wDcmRes DcmRes)
        {
            double dblLiqCFS = DcmRes.LiqRateGPM / 448.831;
            double dblFullVolume = fDcmArea.ComputeFreeArea(Tray, Dcm, ref DcmRes, Dcm.SmpDepthIn + Dcm.DcmNetLgtBelowPlusWeirIn);

            DcmRes.LiqVolume = fDcmArea.ComputeFreeArea(Tray, Dcm, ref DcmRes, Dcm.SmpDepthIn + DcmRes.BackupInFinal);
            DcmRes.pctVolume = 100 * DcmRes.LiqVolume / dblFullVolume;
            DcmRes.ResidenceTime = DcmRes.LiqVolume / dblLiqCFS;
            DcmRes.ResidenceTimeMax = dblFullVolume / dblLiqCFS;

            DcmRes.AerationFact = 0.5 * Tray.SystemFactor;
            DcmRes.FldAer = 100 * DcmRes.BackupInFinal / DcmRes.AerationFact / Dcm.DcmNetLgtBelowPlusWeirIn;

            double dblDensRoot = Math.Sqrt(Tray.DensDiffLbFt3);
            double dblDesignVelGPMFt2 = Math.Min(250, Math.Min(41 * dblDensRoot, 7.5 * Math.Sqrt(Dcm.SpacingBelowIn) * dblDensRoot)) * Tray.SystemFactor;
            DcmRes.PctDCChokeFloodKGDC1 = 100 * DcmRes.LiqRateGPM / Dcm.TopNetAreaSqFt / dblDesignVelGPMFt2;
        }
    }
}
