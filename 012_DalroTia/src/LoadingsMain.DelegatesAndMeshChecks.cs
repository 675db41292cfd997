/*
 * Declares handler signatures for help, report, module-return, quote-refresh and printer events,
 * handles leaving the area editor, and checks one zone's mesh results against limits. AreaExit
 * asks the area calculator whether the loading changed, applies the changes to mLoading if the
 * user agrees, then refreshes every zone and refocuses the current area box. Each check returns
 * false only when its zone's value exceeds its limit.
 */
using Microsoft.VisualBasic;
using System.Windows.Forms;
using DalroTia;
using KGLoadings;

namespace DalroTia
{
    public partial class LoadingsMain
    {

        public delegate void ActivateHelpEventHandler(short intCode, short intHelpIndex);

        public delegate void ActivateReportNewEventHandler(short intModuleID, bool isPreview, LoadingsMain loadingsMain);

        public delegate void ModuleReturnEventHandler(short intModuleID, short intModuleActivate, string strFileName);

        public delegate void RefreshQuotesEventHandler(string strFileName);

        public delegate void SelectPrinterEventHandler();

        private void AreaExit(bool isClosed)
        {
            // isAreaChange takes the loading by ref, so whatever it leaves there is written back
            // to mLoading.
            KGLoadings.clsLoadings loading = mLoading;
            bool isChanged = mAreaCalc.isAreaChange(ref loading, intLoadIndex);
            mLoading = loading;
            if (isChanged)
            {
                if (Interaction.MsgBox("Save changes?", MsgBoxStyle.YesNo) == MsgBoxResult.Yes)
                {
                    loading = mLoading;
                    // Changes are applied only on a Yes answer; isLoadChange then records that the
                    // loading was modified.
                    mAreaCalc.ApplyChanges(ref loading, intLoadIndex);
                    mLoading = loading;
                    isLoadChange = true;
                }
            }
            if (isClosed)
            {
                // The calculator is released only when the area screen was closed.
                mAreaCalc = null;
            }
            RefreshAllZones(true);
            txtAreaMesh(mintScreenIndex).Focus();
        }

        private bool isMeshCapacityOK(short intZ)
        {
            bool isMeshCapacityOKRet = true;
            // Flooding above 80 percent fails the zone.
            if (mLoading.get_PctFlood401ConstLV(intZ) > 80d)
                isMeshCapacityOKRet = false;
            return isMeshCapacityOKRet;
        }

        private bool isMeshVelocityOK(short intZ)
        {
            bool isMeshVelocityOKRet = true;
            if (mMeshMain.mMeshCalc.get_DesignVelocityFtS(intZ) > 58d)
                isMeshVelocityOKRet = false;
            return isMeshVelocityOKRet;
        }

        private bool isMeshKValueOK(short intZ)
        {
            bool isMeshKValueOKRet = true;
            // The limit is looked up at intZ + 1; checked makes a short overflow throw instead of
            // wrapping. The 1e-4 tolerance lets a value equal to the limit pass despite rounding.
            if (mMeshMain.mMeshCalc.get_DesignCFactorFtS(intZ) > mMeshMain.mMeshCalc.LimitKValue(checked((short)(intZ + 1))) + 1e-4)
                isMeshKValueOKRet = false;
            return isMeshKValueOKRet;
        }

        private bool isLiqLoadOK(short intZ)
        {
            bool isLiqLoadOKRet = true;
            // 100.005 allows for rounding: 100.004 passes, 100.01 fails.
            if (mMeshMain.mMeshCalc.get_PctLiqLoadCapacity(intZ) > 100.005)
                isLiqLoadOKRet = false;
            return isLiqLoadOKRet;
        }

        private bool isPressureDropOK(short intZ)
        {
            bool isPressureDropOKRet = true;
            if (mMeshMain.mMeshCalc.get_PctDPCapacity(intZ) > 100.005)
                isPressureDropOKRet = false;
            return isPressureDropOKRet;
        }
    }
}
