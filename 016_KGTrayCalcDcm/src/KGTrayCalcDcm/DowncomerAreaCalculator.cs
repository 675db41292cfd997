/*
 * Estimates the liquid a downcomer holds as a sum of zone areas times filled heights.
 * ComputeFreeArea scales a liquid level and the downcomer dimensions, caps the level at the
 * overflow point and keeps the excess as a crest limited by WeirHtIn, then fills zones from the
 * bottom up: sump, clearance, tapered section, upper section. Straight zones multiply a stored
 * area by their height. The taper is integrated slice by slice through the TrayFunc helper in
 * clsTray, with the geometry chosen by intType.
 */
using App.Resources;
using AlleRio;
using KGTrayObjects;

namespace KGTrayCalcDcm
{
    public class DowncomerAreaCalculator
    {
        /// <summary>
        /// Shared geometry helper; its SgmAreaCalc and TowerAreaCalc supply the cross sections
        /// summed in the taper loop.
        /// </summary>
        private TrayFunc clsTray;

        public DowncomerAreaCalculator()
        {
            clsTray = new TrayFunc();
        }

        /// <summary>
        /// Returns area times height summed over the filled zones, plus the crest term; WaterLiquid
        /// is divided by q(39), like the dimensions ending in In.
        /// </summary>
        internal double ComputeFreeArea(
          wTray wuTray,
          Downcomer wuDcm,
          ref wDcmRes wuDcmRes,
          double WaterLiquid)
        {
            double envelopeWidth = wuTray.EnvelopeWdtIn / TrayConstants.q(39);
            // Effective diameter for the segment calls: TwrDiaFt less q(40) envelope widths.
            double diameterM = wuTray.TwrDiaFt - TrayConstants.q(40) * envelopeWidth;
            double taperHeight = TrayConstants.q(0);
            double upperHeight = TrayConstants.q(0);
            double crestHeight = TrayConstants.q(0);
            double taperLength = 0.0;
            double liquidHeight = WaterLiquid / TrayConstants.q(39);
            double netLengthBelow = wuDcm.DcmNetLgtBelowIn / TrayConstants.q(39);
            double wallDistance = wuDcm.WallDistanceM / TrayConstants.q(41);
            double wallWidthM = wallDistance - envelopeWidth;
            // Liquid above this level spills over. For example, scaled liquid 5 with overflow 4
            // gives crest 1, if WeirHtIn allows, and a working level of 4.
            double overflowLevel = netLengthBelow + wuDcm.SmpDepthIn / TrayConstants.q(39);
            if (liquidHeight > overflowLevel)
            {
                crestHeight = liquidHeight - overflowLevel;
                if (crestHeight > wuDcm.WeirHtIn / TrayConstants.q(39))
                    crestHeight = wuDcm.WeirHtIn / TrayConstants.q(39);
                liquidHeight = overflowLevel;
            }
            double sumpHeight = (wuDcm.SmpDepthIn + wuDcm.InlWeirHtIn) / TrayConstants.q(39);
            // Clearance counts only the part of ClearanceIn above the sump, floored at q(0).
            double clearanceHeight = wuDcm.ClearanceIn / TrayConstants.q(39) - sumpHeight;
            if (clearanceHeight < TrayConstants.q(0))
                clearanceHeight = TrayConstants.q(0);
            // Zones fill from the bottom up, and each branch trims the first zone that reaches the
            // level. In the example, sump 1 and clearance 0.5 leave 2.5 for the zones above.
            if (sumpHeight > liquidHeight)
                sumpHeight = liquidHeight;
            else if (sumpHeight + clearanceHeight > liquidHeight)
            {
                clearanceHeight = liquidHeight - sumpHeight;
            }
            else
            {
                // When the top net area is smaller than the bottom one beyond the q(42) margin, no
                // taper is integrated and all remaining height uses TopNetAreaSqFt.
                if (wuDcm.TopNetAreaSqFt < wuDcm.BtmNetAreaSqFt - TrayConstants.q(42))
                    upperHeight = liquidHeight - sumpHeight - clearanceHeight;
                else
                {
                    double straightLength = wuDcm.StraightLgtIn / TrayConstants.q(39);
                    // The taper spans what is left of the net length below after the straight
                    // part, sump and clearance. With taperLength 1.5 the example gets taperHeight
                    // 1.5 and upperHeight 1.
                    taperLength = netLengthBelow - straightLength - sumpHeight - clearanceHeight;
                    if (sumpHeight + clearanceHeight + taperLength > liquidHeight)
                        taperHeight = liquidHeight - sumpHeight - clearanceHeight;
                    else
                    {
                        taperHeight = taperLength;
                        upperHeight = liquidHeight - sumpHeight - clearanceHeight - taperLength;
                    }
                }
            }

            double area = TrayConstants.q(0);
            if (sumpHeight > TrayConstants.q(0))
                area += wuDcm.ReceiveAreaSqFt * sumpHeight;
            if (clearanceHeight > TrayConstants.q(0))
                area += clearanceHeight * wuDcm.BtmNetAreaSqFt;
            // Neither branch above makes taperHeight exceed taperLength, so the divisions by
            // taperLength in this block use a length at least as large as a positive taperHeight.
            if (taperHeight > TrayConstants.q(0))
            {
                // Width at the filled top of the taper, interpolated linearly between BtmWdtFt and
                // TopWdtFt by taperHeight over taperLength.
                double taperTopWidth = wuDcm.BtmWdtFt + taperHeight * (wuDcm.TopWdtFt - wuDcm.BtmWdtFt) / taperLength;
                // Width and height are split into q(31) equal steps, one per slice.
                double widthStep = (taperTopWidth - wuDcm.BtmWdtFt) / TrayConstants.q(31);
                double sliceHeight = taperHeight / TrayConstants.q(31);
                double centerDistance;
                // Slices run from index l(5) through l(6); each slice width is taken at index
                // steps plus a q(36) step above the bottom width.
                short index = (short)TrayConstants.l(5);
                do
                {
                    double sliceWidth = wuDcm.BtmWdtFt + index * widthStep + widthStep * TrayConstants.q(36);
                    // The geometry case is intType less l(1); values that match no case add
                    // nothing for that slice.
                    switch (wuDcm.intType - TrayConstants.l(1))
                    {
                        case 0:
                            area += sliceHeight * clsTray.SgmAreaCalc(diameterM, sliceWidth, wallWidthM);
                            break;
                        case 1:
                            // With a positive wall distance the outer bound is a segment at
                            // wallWidthM, otherwise TowerAreaCalc; q(40) side segments at
                            // (diameterM - sliceWidth)/q(40) are subtracted from it.
                            if (wallDistance > TrayConstants.q(0))
                            {
                                area += sliceHeight * (clsTray.SgmAreaCalc(diameterM, wallWidthM, TrayConstants.q(0)) - TrayConstants.q(40) * clsTray.SgmAreaCalc(diameterM, (diameterM - sliceWidth) / TrayConstants.q(40), wallWidthM));
                            }
                            else
                            {
                                area += sliceHeight * (clsTray.TowerAreaCalc(diameterM, wallWidthM) - TrayConstants.q(40) * clsTray.SgmAreaCalc(diameterM, (diameterM - sliceWidth) / TrayConstants.q(40), wallWidthM));
                            }
                            break;
                        case 2:
                            // Cases 2 and 4 share this form: a band of sliceWidth centred on a
                            // distance interpolated from BtmCtoWDistFt toward TopCtoWDistFt, found
                            // as the difference of two segments.
                            centerDistance = wuDcm.BtmCtoWDistFt + index * sliceHeight * (wuDcm.TopCtoWDistFt - wuDcm.BtmCtoWDistFt) / taperLength;
                            area += sliceHeight * (clsTray.SgmAreaCalc(diameterM, centerDistance + TrayConstants.q(36) * sliceWidth, wallWidthM) - clsTray.SgmAreaCalc(diameterM, centerDistance - TrayConstants.q(36) * sliceWidth, wallWidthM));
                            break;
                        case 4:
                            centerDistance = wuDcm.BtmCtoWDistFt + index * sliceHeight * (wuDcm.TopCtoWDistFt - wuDcm.BtmCtoWDistFt) / taperLength;
                            area += sliceHeight * (clsTray.SgmAreaCalc(diameterM, centerDistance + TrayConstants.q(36) * sliceWidth, wallWidthM) - clsTray.SgmAreaCalc(diameterM, centerDistance - TrayConstants.q(36) * sliceWidth, wallWidthM));
                            break;
                    }
                    // The checked cast throws OverflowException instead of wrapping if the index
                    // leaves the short range.
                    index = checked((short)(index + TrayConstants.l(1)));
                } while (index <= TrayConstants.l(6));
            }

            // The upper zone uses the top net area, and the crest above the overflow uses the top
            // gross area.
            double netArea = area + upperHeight * wuDcm.TopNetAreaSqFt;
            double totalArea = netArea + crestHeight * wuDcm.TopGrossAreaSqFt;
            return totalArea;
        }
    }
}
