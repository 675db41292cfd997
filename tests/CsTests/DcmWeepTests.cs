using System;
using KGTrayObjects;
using static KGTrayObjects.TrayHelper;
using Xunit;

namespace CsTests
{
    /// <summary>
    /// 016 downcomer calculation and 019 weeping. The hidden constants answer 1 here, so these
    /// check which results come back and how they move, not their values.
    /// </summary>
    public class DcmWeepTests
    {
        private static wTray NewTray(short intValveType)
        {
            var tray = new wTray();
            tray.intValveTypeNum = intValveType;
            tray.TwrDiaFt = 6;
            tray.LiqDensLbFt3 = 45;
            tray.VapDensLbFt3 = 0.3;
            tray.SystemFactor = 1;
            tray.SurfTen = 20;
            tray.HoleDiaIn = 0.5;
            tray.ValveDiaIn = 1.9;
            tray.LUnitNetRiseIn = 0.35;
            tray.HUnitNetRiseIn = 0.45;
            tray.TrayThkIn = 0.134;
            return tray;
        }

        /// <summary>Runs DcmCalc on a downcomer fed 200 gpm with 8 in of backup, or 400 gpm with 11 in.</summary>
        private static wDcmRes DcmAt(short intType, bool isHighLoad)
        {
            var dcm = new Downcomer();
            dcm.intType = intType;
            dcm.SpacingBelowIn = 24;
            dcm.SetWeirHtIn = 2;
            dcm.ClearanceIn = 1.5;
            dcm.TopNetAreaM2 = 0.3;
            dcm.BtmNetAreaM2 = 0.2;
            dcm.BtmWdtM = 0.2;
            dcm.TopWdtIn = 12;
            var res = new wDcmRes();
            res.LiqRateGPM = isHighLoad ? 400 : 200;
            res.BackupInFinal = isHighLoad ? 11 : 8;
            new KGTrayCalcDcm.DcFMain().DcmCalc(NewTray(0), dcm, res);
            return res;
        }

        [Fact]
        public void DcmCalcSideAndCentreGrowWithLoad()
        {
            foreach (short intType in new short[] { 1, 2 })
            {
                wDcmRes low = DcmAt(intType, false), high = DcmAt(intType, true);
                Assert.True(low.LiqVolume > 0 && high.LiqVolume > low.LiqVolume, "liquid volume, type " + intType);
                Assert.True(low.pctVolume > 0 && high.pctVolume > low.pctVolume && high.pctVolume <= 100, "pct volume, type " + intType);
                Assert.True(high.FldAer > low.FldAer && low.FldAer > 0, "aerated flood, type " + intType);
                Assert.True(high.PctDCChokeFloodKGDC1 > low.PctDCChokeFloodKGDC1 && low.PctDCChokeFloodKGDC1 > 0, "choke flood, type " + intType);
                // Twice the liquid with less than twice the volume held stays a shorter time.
                Assert.True(low.ResidenceTime > high.ResidenceTime && high.ResidenceTime > 0, "residence time, type " + intType);
                Assert.True(low.ResidenceTimeMax > low.ResidenceTime, "full-downcomer residence time, type " + intType);
            }
        }

        /// <summary>
        /// Leaking on one panel at the given vapour rate. The stand-in constants make Leaking stop
        /// at once for an outlet weir longer than 1 in, so the panel's weir is shorter and its
        /// weir load is given directly.
        /// </summary>
        private static wPnlRes LeakAt(short intValveType, bool isProValve, double dblVapCFS, double dblParK2 = 0)
        {
            wTray tray = NewTray(intValveType);
            tray.isProValve = isProValve;
            var pnl = new Panel();
            pnl.SetGrossActiveAreaM2 = 2.0;
            pnl.OpenAreaM2 = 0.2;
            pnl.pctOpenAreaSet = 10;
            pnl.HoleAreaSqFt = 2.15;
            pnl.UnitsRev = 120;
            pnl.WeirHtM = 0.05;
            pnl.WeirLgtOutletFt = 0.05;
            var res = new wPnlRes();
            res.VapRateCFS = dblVapCFS;
            res.VapLoadCFS = dblVapCFS * 0.08;
            res.LiqRateGPM = 300;
            res.LoadInWeirWithoutBypass = 5;
            res.ParK2 = dblParK2;
            res.ParS6 = 0.5;
            new GarvoNor.WpDMain().Leaking(pnl, ref res, tray);
            return res;
        }

        [Fact]
        public void LeakingSieveValveProValveAndKittel()
        {
            foreach (var kind in new[] { (ValveType.Sieve, false), (ValveType.FixedValve, false), (ValveType.ProValve2001, true) })
            {
                wPnlRes full = LeakAt((short)kind.Item1, kind.Item2, 150), half = LeakAt((short)kind.Item1, kind.Item2, 75);
                // The weep point is a fixed vapour load, so at half the load it is twice the percent.
                Assert.True(full.TurnDown > 0 && full.TurnDown < 100 && half.TurnDown > 100, "turndown, " + kind.Item1);
                Assert.Equal(2 * full.TurnDown, half.TurnDown, 6);
                if (kind.Item2)
                {
                    Assert.Equal(full.TurnDown, full.pctLoadsAtWeepPointNorPro, 6);
                    Assert.False(double.IsNaN(full.pctWeepNorPro1));
                }
                else
                {
                    Assert.True(full.pctLoadsAtWeepPointFRIKER > 0 && full.pctWeepFRIKER >= 0 && !double.IsInfinity(full.pctWeepFRIKER), "FRI weep, " + kind.Item1);
                    Assert.True(full.ispctWeepSellavikOK, "Sellavik, " + kind.Item1);
                }
            }
            // The fixed valve's weep point converges, so its leak-25 and dump loads follow.
            wPnlRes fixedValve = LeakAt((short)ValveType.FixedValve, false, 150);
            Assert.True(fixedValve.pctLoadsAtWeepPointSellavik > 0 && fixedValve.pctLeak25Sellavik > 0 && fixedValve.pctDumpSellavik > 0);
            // So does an improved valve's, given the dry-drop factor K2 that the pressure drop sets.
            wPnlRes improved = LeakAt((short)ValveType.ImprovedType2, false, 150, 1.5);
            Assert.True(improved.pctLoadsAtWeepPointSellavik > 0 && improved.pctDumpSellavik > 0);

            // Kittel: at the same C-factor and liquid load the RT section, with more open area,
            // weeps above 10 % and the CT section not at all.
            double pctVapCT = 0, pctVapRT = 0, pctWeepCT = 0, pctWeepRT = 0;
            var kittel = new GarvoNor.clsWpDKittel();
            kittel.PctWeep((short)ValveType.VT_9B, 24, 24, 10, 14, 0.2, 0.2, 20, 20, ref pctVapCT, ref pctVapRT);
            kittel.WeepFraction((short)ValveType.VT_9B, 24, 24, 10, 14, 0.2, 0.2, 20, 20, ref pctWeepCT, ref pctWeepRT);
            Assert.Equal(0, pctWeepCT);
            Assert.True(pctWeepRT > 10 && pctWeepRT < 100);
            Assert.True(pctVapCT < 100 && pctVapRT > 100);
        }

        public static T GenericEcho<T>(T value) => value;

        public static string GenericName<T>(int n) => typeof(T).Name + n;

        /// <summary>An internal binder (016's or 003's) for a return type and the type arguments of a generic method.</summary>
        private static System.Reflection.Binder GenericBinder(Type binderType, Type returnType, params Type[] typeArguments) =>
            (System.Reflection.Binder)Activator.CreateInstance(binderType, System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic, null, new object[] { returnType, typeArguments }, null);

        /// <summary>
        /// A generic method invoked through GenericMethodBinder or TypeMatchBinder with its type arguments runs as the
        /// method made with them, whether its parameters use the type argument or not.
        /// </summary>
        [Fact]
        public void GenericMethodBinderInvokesTheConstructedMethod()
        {
            const System.Reflection.BindingFlags flags = System.Reflection.BindingFlags.InvokeMethod | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.Static;
            foreach (var binderType in new[] { typeof(KGTrayCalcDcm.DcFMain).Assembly.GetType("App.Resources.GenericMethodBinder", true), typeof(VelteRio.UConv).Assembly.GetType("App.Binding.TypeMatchBinder", true) })
            {
                var echo = GenericBinder(binderType, typeof(string), typeof(string));
                Assert.Equal("abc", typeof(DcmWeepTests).InvokeMember(nameof(GenericEcho), flags, echo, null, new object[] { "abc" }));
                var name = GenericBinder(binderType, typeof(string), typeof(double));
                Assert.Equal("Double3", typeof(DcmWeepTests).InvokeMember(nameof(GenericName), flags, name, null, new object[] { 3 }));
            }
        }
    }
}
