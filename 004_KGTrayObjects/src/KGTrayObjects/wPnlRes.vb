' Holds the results of one tray hydraulic calculation, one private field per result, with
' properties that convert between storage and the caller's units. Calculation code writes most
' values through the In, FtS or other US-unit setters, which scale them onto a metric basis
' through the shared mUConv. Display code reads them back through unsuffixed getters that divide
' by a display factor from mUConv, or through M and MS getters that return the stored number. Some
' read-only properties derive a value from others, such as dry plus wet pressure drop, inlet
' height minus gradient, or liquid rate times a weep percentage. ResetResults clears a chosen
' subset of fields between trials and, like every converting member, needs mUConv assigned first.
Option Strict Off
Option Explicit On
Imports System.Math
Imports VelteRio
Namespace KGTrayObjects
''' <summary>
''' Class variables for calculation results.
''' </summary>
Partial Public Class wPnlRes

    ''' <summary>
    ''' Results are stored in fields on a metric basis, apart from the few noted as raw. Properties
    ''' ending in In multiply by MtoInCFac when set and divide by it when read. Properties ending in
    ''' M or MS return the field unchanged. Read-only properties without a suffix divide by one of
    ''' the display factors held in mUConv. Every converting getter and setter dereferences mUConv, so it
    ''' must refer to a UConv before any of them is used.
    ''' </summary>
    Private mUConv As UConv
    ''' <summary>
    ''' Head over the weir, including bypass, on the metric basis. It is written only through
    ''' HtOverWeirIn, whose setter keeps a negative input negative, and read unscaled by
    ''' HtOverWeirM.
    ''' </summary>
    Private mHtOverWeir As Double 'height of liquid over weir (m)
    ''' <summary>
    ''' Head over the weir without the bypass baffle values, in metres. HtOverWeirInWithoutBypass
    ''' stores zero for any input at or below zero, so a value set through it is never negative.
    ''' </summary>
    Private mHtOverWeirW As Double 'height of liquid over weir (m)
    ''' <summary>
    ''' Stored unscaled. ClearLiqHtInTR123 returns exactly what was set, without going through
    ''' mUConv.
    ''' </summary>
    Private mClearLiqHtInTR123 As Double 'clear liquid TR 123 (in)
    ''' <summary>
    ''' Standard dry pressure drop in metres. PDropMStd adds the floored standard wet drop to it,
    ''' and PDropDryStd, PDropDryInStd and PDropDryMStd read it for display, in inches and in
    ''' metres.
    ''' </summary>
    Private mPDropDryStd As Double
    ''' <summary>
    ''' The PV dry and wet drops are reached only through their In properties, so callers always see
    ''' inches while the fields hold metres.
    ''' </summary>
    Private mPDropDryInPV As Double
    Private mPDropWetInPV As Double
    ''' <summary>
    ''' Final dry pressure drop in metres. PDropMFinal builds on it through PDropDryMFinal, and
    ''' PDropInFinal adds the inch forms of the dry and wet final drops.
    ''' </summary>
    Private mPDropDryFinal As Double
    ''' <summary>
    ''' Final dry drop kept separately from mPDropDryFinal and read in display units, inches and
    ''' metres. ResetResults clears it together with the final dry drop.
    ''' </summary>
    Private mPDropDryFinalNoWeep As Double
    ''' <summary>
    ''' Reference final dry drop in metres, read in display units, inches and metres. ResetResults
    ''' does not clear it.
    ''' </summary>
    Private mPDropDryFinalRef As Double
    ''' <summary>
    ''' SF dry pressure drop in metres. PDropDrySF, PDropDryInSF and PDropDryMSF read it, and
    ''' PDropMSF adds mPDropWetInSF to it.
    ''' </summary>
    Private mPDropSF As Double
    ''' <summary>
    ''' TR123 dry drop in metres. PDropMTR123 adds the TR123 wet drop to it before any display
    ''' scaling.
    ''' </summary>
    Private mPDropTR123 As Double
    ''' <summary>
    ''' Held unscaled through PDropDryForLimitIn, so it keeps whatever number the caller supplied.
    ''' </summary>
    Private mPDropDryLimit As Double
    ''' <summary>
    ''' Stored and returned unscaled by FullSpacingIn.
    ''' </summary>
    Private mFullSpacingIn As Double
    Private mIsPDropFinalOK As Boolean
    ''' <summary>
    ''' Zero-seal pressure drop in metres, read in display units through the pressure-drop factor
    ''' and in inches through ZeroSealPDropIn.
    ''' </summary>
    Private mZeroSealPDrop As Double
    ''' <summary>
    ''' Hydraulic gradient in metres. OutletClearLiqHt subtracts its display form from the display
    ''' inlet height.
    ''' </summary>
    Private mHydraulicGradient As Double
    Private mPctTrayActivity As Double
    ''' <summary>
    ''' Slot seal in metres. Its display getter uses the tray pressure-drop factor rather than the
    ''' height factor.
    ''' </summary>
    Private mSlotSealFRI As Double
    Private mDumpHt As Double 'clear liq ht. rise required for liquid to dump (m liq.)
    ''' <summary>
    ''' Despite the In in these wet-drop names, each field holds metres, because its In setter
    ''' multiplies by MtoInCFac and its getter divides back.
    ''' </summary>
    Private mPDropWetInStd As Double
    Private mPDropWetInFinal As Double
    Private mPDropWetInFinalRef As Double
    Private mPDropWetInSF As Double
    Private mPDropWetInTR123 As Double
    ''' <summary>
    ''' Set only through the write-only PDropUDFCIn, which scales inches to metres. It is read in
    ''' metres or display units.
    ''' </summary>
    Private mPDropUDFC As Double
    ''' <summary>
    ''' ParS5, ParS6 and ParK2 keep their fields unscaled, so these values never depend on mUConv.
    ''' </summary>
    Private mS5 As Double
    Private mS6 As Double
    Private mK2 As Double
    Private mChForVibration As Double
    Private mClearLiqHtInStd As Double
    ''' <summary>
    ''' The four head-loss fields hold metres. Each has its own In property, and only the final one
    ''' has display and metre getters.
    ''' </summary>
    Private mHeadLossFinal As Double
    Private mHeadLossSF As Double
    Private mHeadLossTR123 As Double
    Private mHeadLossStd As Double
    Private mVH2DVL As Double
    ''' <summary>
    ''' Read raw by FSValveMS, display-scaled by FSValve, and on the ft/s basis by FSValveFtS.
    ''' </summary>
    Private mFSValve As Double
    ''' <summary>
    ''' Design velocity on the metric basis. No setter is declared in this class part, and DesVeloc
    ''' and VapDesVelocM read it scaled and raw.
    ''' </summary>
    Private mDesVeloc As Double
    Private mUnitRefLights As Double
    ''' <summary>
    ''' A Double that holds CInt of a Boolean, -1 for True and 0 for False, read back by
    ''' isUnitRefLightsOK.
    ''' </summary>
    Private mUnitRefLightsInt As Double
    Private mUnitRefHeavys As Double
    ''' <summary>
    ''' Final downcomer backup in metres. BackupFinal scales it for display, and BackupInFinal
    ''' round-trips it in inches.
    ''' </summary>
    Private mBackupFinal As Double
    ''' <summary>
    ''' Holds the SF backup in metres. BackupInSF is the member here that reads and writes it.
    ''' </summary>
    Private mLiqDraw As Double
    Private mBackupInTR123 As Double
    Private mBackupInTR101 As Double
    Private mBackupBELLAVIA As Double
    Private mBackupNorPro As Double
    ''' <summary>
    ''' Both backups hold metres despite the In in their names, because their In setters multiply by
    ''' MtoInCFac.
    ''' </summary>
    Private mSellavikBackupIn As Double
    Private mBU4900BackupIn As Double
    Private mPctFldBackup As Double
    Private mPctBackupNorPro As Double
    Private mIsFinalBackupOK As Boolean
    Private mIsFinalBackupStdOK As Boolean
    Private mLiqRate As Double 'current trial liquid rate (m3/s)
    ''' <summary>
    ''' Vapour rate stored as given by rtVapFlow, with no clamp, unlike the liquid rate.
    ''' </summary>
    Private mVapRate As Double
    ''' <summary>
    ''' Held unscaled in gpm. LiqRateWithoutMSDGPM and the weep-rate properties multiply it by
    ''' percentages.
    ''' </summary>
    Private mLiqRateGPM As Double
    ''' <summary>
    ''' Total vapour rate in raw cfs. VapRatePnlOnlyCFS subtracts the Nye insert cfs from it.
    ''' </summary>
    Private mVapRateCFS As Double
    ''' <summary>
    ''' Holds the metric volume rate despite its CFS name, because VapLoadCFS multiplies by
    ''' M3toFt3CFac when storing.
    ''' </summary>
    Private mVapRateWCFS As Double
    ''' <summary>
    ''' Filled from VapRateCFMPerValve1 and read only through VapLoadPerValveAirBasis.
    ''' </summary>
    Private mVapLoadPerValve As Double
    ''' <summary>
    ''' Filled and read back by VapRateCFMPerValve2 through M3HrtoCFMCFac.
    ''' </summary>
    Private mVapRateValveM3Hr As Double
    ''' <summary>
    ''' Final C-factor in m/s via CFactorFtS. ResetResults zeroes this field directly.
    ''' </summary>
    Private mCFactorFinal As Double
    ''' <summary>
    ''' The C-factor and Cb fields that follow hold metric values, set through FtS properties that
    ''' multiply by MtoFtCFac.
    ''' </summary>
    Private mCbAt10Pctent_SFNew As Double
    Private mCbAt50Pctent_SFNew As Double
    Private mCbAtDCFlood As Double
    Private mCbAtWeepPointFinal As Double
    ''' <summary>
    ''' Both hole velocities hold m/s despite the FtS in their names, because their setters multiply
    ''' by MtoFtCFac.
    ''' </summary>
    Private mHoleVelocityFtS As Double
    Private mCriticalHoleVelocityFtS As Double
    ''' <summary>
    ''' Holds the gpm/ft2 input multiplied by GalMinFt_PerM3hrM, and is read back by dividing by it.
    ''' </summary>
    Private mLLoadAtDCFlood As Double
    Private mRtDcmVapFlow As Double
    Private mRtDcmLiqFlow As Double
    ''' <summary>
    ''' Stored unscaled through LiqLoadAAM3HrM2. LiqLoadAA divides it by the liquid-load display
    ''' factor.
    ''' </summary>
    Private mLiqLoadAA As Double
    Private mPctFldEq13 As Double
    Private mPctFldFRI112 As Double
    Private mPctFldFRI138 As Double
    Private mPctFldGTF As Double
    Private mPctFldBrandX As Double
    Private mPctFldBaffleTR76 As Double
    Private mPctFldBaffleTR102 As Double
    Private mPctFldDualflowOld As Double
    Private mEfficDualflowVapDens As Double
    Private mEfficDualflowTwoFilm As Double
    Private mPctFldBellavia As Double
    Private mPctFldKRendabex960 As Double
    Private mPctFldFan As Double
    Private mPctFldGfc As Double
    Private mPctFldKER As Double
    Private mPctFldKERUncorrected As Double
    Private mPctFldSieve As Double
    Private mPctFldProValve As Double
    Private mPctFldTriton As Double
    Private mPctFldVtray As Double
    Private mPctFldKittelSqr As Double
    Private mPctFldBCapTR78S As Double
    Private mPctFldBCapTR150 As Double
    ''' <summary>
    ''' Final jet flood percentage, kept apart from the current-trial figure in mPctJetFldFinalCurr.
    ''' ResetResults clears both.
    ''' </summary>
    Private mPctJetFldFinal As Double
    Private mPctJetFldFinalCurr As Double
    ''' <summary>
    ''' Spray height in metres, read in display units and inches.
    ''' </summary>
    Private mSprayHt As Double
    ''' <summary>
    ''' Like mUnitRefLightsInt, a Double holding CInt of a Boolean, so -1 stands for True.
    ''' </summary>
    Private mFinalResultSFTROK As Double
    Private mSFResultOK As Double
    Private mAvgFrothDensFinal As Double
    Private mAvgFrothDensSF As Double
    Private mAvgFrothDensTR123 As Double
    Private mBtmFrothDensSF As Double
    Private mBtmFrothDensTR123 As Double
    Private mBtmFrothDensFinal As Double
    ''' <summary>
    ''' Total froth heights in metres, each round-tripped in inches through its In property.
    ''' </summary>
    Private mTotalFrothHtFinal As Double
    Private mTotalFrothHtSF As Double
    Private mTotalFrothHtTR123 As Double
    Private mTotalFrothHtNorPro As Double
    ''' <summary>
    ''' Read and written through pctFroth.
    ''' </summary>
    Private mPctWeep As Double
    Private mPctFldWithoutBaffles As Double
    ''' <summary>
    ''' Stored uncapped. pctEntrainmentFRI112 limits only what it returns.
    ''' </summary>
    Private mPctEntrainFRI112 As Double
    Private mPctEntrainFRI138 As Double
    Private mPctEntrainGTF As Double
    Private mPctEntrainSieve As Double
    Private mPctEntrainKittel As Double
    Private mPctEntrainBCap As Double
    ''' <summary>
    ''' Holds the lb/hr ft2 input times Lb_HrFt2PerKg_SFt2.
    ''' </summary>
    Private mEntrainBCap As Double
    ''' <summary>
    ''' Read through pctWeepW only. No setter is declared in this class part.
    ''' </summary>
    Private mPctWeepW As Double
    ''' <summary>
    ''' Always within 0 to 100 when written through pctWeepFinal, which clamps its input.
    ''' </summary>
    Private mPctWeepFinal As Double
    Private mPctWeepFinalCurr As Double
    Private mPctWeepNorPro1 As Double
    Private mPctWeepFRIKER As Double
    Private mPctWeepBiFrac As Double
    Private mPctWeepKittel As Double
    Private mPctWeepSF As Double
    ''' <summary>
    ''' The SF New weep percentage that WeepRateSFNewGPM applies to the gpm liquid rate.
    ''' </summary>
    Private mPctWeepSFNewX As Double
    Private mPctWeepTR123 As Double
    Private mPctVapAt10pctWeep As Double
    Private mPctWeepSellavik As Double
    Private mPctLoadsAtWeepPointW As Double
    Private mPctLoadsAtWeepPointFinal As Double
    Private mPctLoadsAtWeepPointFRIKER As Double
    Private mPctLoadsAtWeepPointSF As Double
    Private mPctLoadsAtWeepPointTR123 As Double
    Private mPctLoadsAtWeepPointSellavik As Double
    Private mPctLoadsAtWeepPointNorPro As Double
    Private mPctLeak25Final As Double
    Private mPctLeak25Sellavik As Double
    Private mPctLeak25TR123 As Double
    Private mPctDumpFinal As Double
    Private mPctDumpSellavik As Double
    Private mPctDumpTR123 As Double
    Private mPctBlowRate As Double
    Private mTurnDown As Double
    Private mWeepTurnDown As Double
    Private mWeepSafFact As Double
    Private mDumpSafFact As Double
    Private mDcmEscVelocFinal As Double
    Private mDcmEscVelocStd As Double
    Private mDcmEscVelocSF As Double
    Private mDcmEscVelocTR123 As Double
    ''' <summary>
    ''' Holds LoadInWeirWithoutBypass input times Ft3MinPerM3Min_SMM3_HrMMin. Every weir-load getter
    ''' divides this one field.
    ''' </summary>
    Private mWeirLoadLMinMM As Double
    ''' <summary>
    ''' Bottom chord load, stored from LoadInBtmChord the same way as the weir load.
    ''' </summary>
    Private mBtmChordLoadLMinMM As Double
    Private mNyeFaceHoles As Double
    Private mNyeBtmHoles As Double
    Private mpctNyeBalFlow As Double
    ''' <summary>
    ''' Held unscaled as inches. NyeInsertHt converts it to metres and then to display units.
    ''' </summary>
    Private mNyeInsertHt As Double
    Private mIsNyeInsertHtOK As Boolean
    Private mUnitRatio As Double
    ''' <summary>
    ''' Ratio used by VapLoadPnlOnlyCFS, which divides the total load by one plus this value.
    ''' </summary>
    Private mVapFlowNyeIns As Double
    ''' <summary>
    ''' Raw cfs through the insert, subtracted from the total in VapRatePnlOnlyCFS and multiplied by
    ''' 60 in NyeInsVapVolRate.
    ''' </summary>
    Private mNyeInsVapRateCFS As Double
    ''' <summary>
    ''' Holds the lb/s input times 3600 and Lb_HrPerLbS.
    ''' </summary>
    Private mNyeInsVapRateLbS As Double
    Private mNyeFacePDropStd As Double
    Private mNyeBtmPDropStd As Double
    Private mNyeInsPDrop As Double
    Private mNyeWeirInsBackPres As Double
    Private mHtOverInlWeir As Double
    Private mNyeInsGapOverCrest As Double
    Private mNyeSealDiffStd As Double
    Private mWeirLoadNyeInsertLMinMM As Double
    ''' <summary>
    ''' Nye face and bottom velocities in m/s, set from ft/s by the write-only FpS properties.
    ''' </summary>
    Private mNyeFaceVelocMS As Double
    Private mNyeFaceVH2DVL As Double
    Private mNyeBtmVelocMS As Double
    Private mNyeBtmVH2DVL As Double
    ''' <summary>
    ''' The final MSD height holds metres through MSDHtInFinal, while the SF and TR123 heights are
    ''' stored unscaled.
    ''' </summary>
    Private mMSDHtFinal As Double
    Private mMSDHtSF As Double
    Private mMSDHtTR123 As Double
    Private mMSDBackupFinal As Double
    Private mMSDBackupSF As Double
    Private mMSDBackupTR123 As Double
    Private mMSDHeadLossFinal As Double
    Private mMSDHeadLossSF As Double
    Private mMSDHeadLossTR123 As Double
    Private mMSDFrothDensFinal As Double
    Private mMSDFrothDensSF As Double
    Private mMSDFrothDensTR123 As Double
    Private mMSDBtmDensFinal As Double
    Private mMSDBtmDensSF As Double
    Private mMSDBtmDensTR123 As Double
    ''' <summary>
    ''' The bypass percentage that LiqRateWithoutMSDGPM removes from the gpm liquid rate.
    ''' </summary>
    Private mMSDpctBypassW As Double
    Private mMSDpctBypassFinal As Double
    Private mMSDpctBypassSF As Double
    Private mMSDpctBypassTR123 As Double
    Private mPctDcmChokeFloodSF As Double
    Private mPctDcmAerFloodTR123 As Double
    ''' <summary>
    ''' Returned by intStartUpSpouts.
    ''' </summary>
    Private mStartUpSpoutsInt As Int16
    Private mPctDcmAerFloodSF As Double
    Private mLiqDcmVelocityMS As Double
    Private mIsFRIOK As Boolean
    Private mIsGTFOK As Boolean
    Private mIsFANOK As Boolean
    Private mIsKERFldOK As Boolean
    Private mIsKERFldOKUncorrected As Boolean
    Private mIsGFCFldOK As Boolean
    Private mIsSieveFldOK As Boolean
    Private mIsJetFldOK As Boolean
    Private mIsNyePDropOK As Boolean
    Private mIsSFrPDropOK As Boolean
    Private mPctWeepFinalOK As Boolean
    Private mPctWeepSellavikOK As Boolean
    Private mIsMSDHtOKFinal As Boolean
    Private mIsMSDHtSFOK As Boolean
    Private mIsMSDHtTR123OK As Boolean
    Private mIsTR123ResultOK As Boolean
    Private mIsPDropSFOK As Boolean
    Private mIsPDropTR123OK As Boolean
    Private mIsSFDcmFloodOK As Boolean
    Private mIsTR123DcmFloodOK As Boolean
    Private mIsDcmAerFloodSFOK As Boolean
    Private mIsDcmAerFloodTR123OK As Boolean
    Private mIsDcmEscAreaOK As Boolean
    ''' <summary>
    ''' Straight outlet length in metres, read in display units, metres and inches.
    ''' </summary>
    Private mDcmOutStraightLgtM As Double
    Private mBtmSlopeAngle As Double
    Private mPctDcmChokeFloodTR123 As Double
    ''' <summary>
    ''' Held in raw square feet. AreaUDM2 converts it for the metric form.
    ''' </summary>
    Private mAreaUDSqFt As Double
    Private mClearanceIn As Double
    ''' <summary>
    ''' Stored unscaled. mPDropVSH adds it after scaling by col58 / col57, and ResetResults zeroes
    ''' the field directly.
    ''' </summary>
    Private mVapStaticHeadIn As Double
    ''' <summary>
    ''' Both FH fields hold the metric value, set through FtS properties and displayed with the
    ''' C-factor display factor.
    ''' </summary>
    Private mFHFactor As Double
    ''' <summary>
    ''' Inlet clear liquid height in metres. OutletClearLiqHt and DumpSafetyFactorBCap both read it.
    ''' </summary>
    Private mHtInletClearLiq As Double
    ''' <summary>
    ''' Set unscaled by the write-only DepressionIn. DumpSafetyFactorBCap adds it to an inch value.
    ''' </summary>
    Private mDepressionIn As Double
    Private mFHSafeDesign As Double
    Private mPctFloodSFNew10Ent As Double
    Private mPctFloodSFNew95Ent As Double
    Private mPctEntSFNew As Double
    ''' <summary>
    ''' SF New dry, no-weep dry and wet drops in metres, each with display, metre and inch
    ''' accessors.
    ''' </summary>
    Private mPDropDryInSFNew As Double
    Private mPDropDryInSFNewNoWeep As Double
    Private mPDropWetInSFNew As Double
    Private mPctDCChokeFloodSFNew As Double
    Private mPctTSDCChokeSFNew As Double
    Private mPctLoadAtWeepPointSFNew As Double
    Private mPctDcmFrothSFNew As Double
    ''' <summary>
    ''' Stored and returned unscaled by FrothGravity.
    ''' </summary>
    Private mFrothGravitySFNew As Double
    Private mIsBlowbackOK As Boolean
    Private mLiquidContactTime As Double
    Private mVaporContactTime As Double
    Private mLiquidSchmidtNumber As Double
    Private mVaporSchmidtNumber As Double
    Private mIsBalancedDryDropLH As Boolean
    Private mIsClearLiqHtOK As Boolean



#Region "General"
#Region "Common"
    ''' <summary>
    ''' These getters and setters store and return the value unchanged, so they work before mUConv
    ''' is assigned.
    ''' </summary>
    Public Property ParS6() As Double
        Get
            Return mS6
        End Get
        Set(value As Double)
            mS6 = Value
        End Set
    End Property

    Public Property ParS5() As Double
        Get
            Return mS5
        End Get
        Set(value As Double)
            mS5 = Value
        End Set
    End Property

    Public Property ParK2() As Double
        Get
            Return mK2
        End Get
        Set(value As Double)
            mK2 = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored and returned unscaled.
    ''' </summary>
    Public Property ChForVibration() As Double
        Get
            Return mChForVibration
        End Get
        Set(value As Double)
            mChForVibration = Value
        End Set
    End Property

    ''' <summary>
    ''' Get clear liquid height std in input ht units.
    ''' </summary>
    ''' <value></value>
    ''' <returns>Double</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ClearLiqHtStd() As Double
        Get
            ' mClearLiqHtInStd holds inches, so it is first multiplied by MtoInCFac onto the
            ' metric basis and then divided by the display height factor. With MtoInCFac = 0.0254
            ' and HeightConversionFactor = 1, a stored 4 reads back as 0.1016.
            Return mClearLiqHtInStd * Me.mUConv.MtoInCFac / Me.mUConv.HeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Property clearLiqHtInStd as double.
    ''' </summary>
    ''' <value></value>
    ''' <returns>Double</returns>
    ''' <remarks></remarks>
    Public Property ClearLiqHtInStd() As Double
        Get
            ' Round-trips the unscaled inch field without touching mUConv.
            Return mClearLiqHtInStd
        End Get
        Set(value As Double)
            mClearLiqHtInStd = Value
        End Set
    End Property

    ''' <summary>
    ''' Get the final head loss in input height units.
    ''' <para>
    ''' The mHeadLoss is stored in metric (m).
    ''' </para>
    ''' </summary>
    ''' <value></value>
    ''' <returns>Double</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property HeadLossFinal() As Double
        Get
            ' Divides the metric head loss by the display height factor. HeadLossInFinal and
            ' HeadLossMFinal read the same field as inches and as metres.
            Return mHeadLossFinal / Me.mUConv.HeightConversionFactor
        End Get
    End Property

    Public Property HeadLossInFinal() As Double
        Get
            ' Divides by the same factor the setter multiplies by, so a value written here reads
            ' back unchanged apart from floating-point rounding.
            Return mHeadLossFinal / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mHeadLossFinal = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    ''' <summary>
    ''' The standard, SF and TR123 head losses follow the same inch-to-metric round trip, each in
    ''' its own field.
    ''' </summary>
    Public Property HeadLossInStd() As Double
        Get
            Return mHeadLossStd / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mHeadLossStd = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property HeadLossInSF() As Double
        Get
            Return mHeadLossSF / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mHeadLossSF = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property HeadLossInTR123() As Double
        Get
            Return mHeadLossTR123 / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mHeadLossTR123 = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    ''' <summary>
    ''' Get head loss in final in m.
    ''' </summary>
    ''' <value></value>
    ''' <returns>Double</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property HeadLossMFinal() As Double
        Get
            ' Returns the metric field unscaled, so it needs no mUConv.
            Return mHeadLossFinal
        End Get
    End Property

    ''' <summary>
    ''' Get the last head over the weir calc'ed minus bypass baffle values.
    ''' </summary>
    ''' <value>property variables value as double.</value>
    ''' <returns>Double</returns>
    ''' <remarks>Height over the weir without bypass is stored in metric and returned in input units.</remarks>
    Public ReadOnly Property HtOverWeirWithoutBypass() As Double
        Get
            ' Display form of the without-bypass head. HtOverWeirMWithoutBypass returns the same
            ' field unscaled.
            Return mHtOverWeirW / Me.mUConv.HeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Height over the weir stored in m.
    ''' </summary>
    ''' <value></value>
    ''' <returns>Double</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property HtOverWeirMWithoutBypass() As Double
        Get
            Return mHtOverWeirW
        End Get
    End Property

    ''' <summary>
    ''' Height of liq stored in meter. (Property variable.)
    ''' </summary>
    ''' <value></value>
    ''' <returns>Double.</returns>
    ''' <remarks></remarks>
    Public Property HtOverWeirInWithoutBypass() As Double
        Get
            HtOverWeirInWithoutBypass = mHtOverWeirW / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            ' Zero and negative inputs store zero instead of a negative head. For example, -0.3
            ' stores 0, while 1.2 stores 1.2 times MtoInCFac.
            If Value > 0.0# Then
                mHtOverWeirW = Value * Me.mUConv.MtoInCFac
            Else
                mHtOverWeirW = 0.0#
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns the with-bypass head in metres, unscaled.
    ''' </summary>
    Public ReadOnly Property HtOverWeirM() As Double
        Get
            Return mHtOverWeir
        End Get
    End Property

    Public Property HtOverWeirIn() As Double
        Get
            Return mHtOverWeir / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            ' No clamp here, so a negative inch value is stored negative, unlike in
            ' HtOverWeirInWithoutBypass.
            mHtOverWeir = Value * Me.mUConv.MtoInCFac
        End Set
    End Property
#End Region
#End Region

#Region "Crosscalcs"
    Public Property ClearLiqHtInTR123() As Double
        Get
            ' Returned exactly as set.
            Return mClearLiqHtInTR123
        End Get
        Set(value As Double)
            mClearLiqHtInTR123 = Value
        End Set
    End Property
#End Region

    Public ReadOnly Property FSValve() As Double
        Get
            ' Divides the stored metric F-factor by the F-factor display factor.
            Return mFSValve / Me.mUConv.FFactorConversionFactor
        End Get
    End Property

    Public ReadOnly Property FSValveMS() As Double
        Get
            Return mFSValve
        End Get
    End Property

    Public Property FSValveFtS() As Double
        Get
            ' Inverse of the setter, so a value written on the ft/s basis reads back unchanged.
            ' Both directions read mUConv twice.
            Return mFSValve / (Me.mUConv.MtoFtCFac * Sqrt(Me.mUConv.KgM3toLbFt3CFac))
        End Get
        Set(value As Double)
            ' ft/s times the root of lb/ft3 is held as m/s times the root of kg/m3, the basis
            ' FSValveMS returns and FSValve converts for display.
            mFSValve = Value * Me.mUConv.MtoFtCFac * Sqrt(Me.mUConv.KgM3toLbFt3CFac)
        End Set
    End Property

    ''' <summary>
    ''' Stored unscaled. ResetResults clears it.
    ''' </summary>
    Public Property VH2DVL() As Double
        Get
            Return mVH2DVL
        End Get
        Set(value As Double)
            mVH2DVL = Value
        End Set
    End Property

    Public ReadOnly Property DesVeloc() As Double
        Get
            ' Divides the metric design velocity by its own display factor.
            Return mDesVeloc / Me.mUConv.DesVelocityConversionFactor
        End Get
    End Property

    Public ReadOnly Property VapDesVelocM() As Double
        Get
            Return mDesVeloc
        End Get
    End Property

    Public Property UnitRefLights() As Double
        Get
            Return mUnitRefLights
        End Get
        Set(value As Double)
            mUnitRefLights = Value
        End Set
    End Property

    Public Property isUnitRefLightsOK() As Boolean
        Get
            ' Any nonzero stored value reads as True. The setter stores CInt(True), which is -1,
            ' so True is kept as -1.0 in the Double field.
            Return mUnitRefLightsInt <> 0
        End Get
        Set(value As Boolean)
            mUnitRefLightsInt = CInt(Value)
        End Set
    End Property

    Public Property UnitRefHeavys() As Double
        Get
            Return mUnitRefHeavys
        End Get
        Set(value As Double)
            mUnitRefHeavys = Value
        End Set
    End Property

    Public ReadOnly Property PDropDryStd() As Double
        Get
            ' Scaled by the tray pressure-drop display factor, while PDropDryInStd reads the same
            ' field in inches and PDropDryMStd in metres.
            Return mPDropDryStd / Me.mUConv.TrayPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property PDropDryFinalRef() As Double
        Get
            Return mPDropDryFinalRef / Me.mUConv.TrayPDropConversionFactor
        End Get
    End Property

    Public Property PDropDryInFinalRef() As Double
        Get
            ' Inch form of the reference final dry drop. It divides by the factor its setter
            ' multiplies by.
            Return mPDropDryFinalRef / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mPDropDryFinalRef = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property PDropDryInFinalNoWeep() As Double
        Get
            ' Inch form of the no-weep final dry drop, cleared by ResetResults.
            Return mPDropDryFinalNoWeep / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mPDropDryFinalNoWeep = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property PDropDryFinalNoWeep() As Double
        Get
            Return mPDropDryFinalNoWeep / Me.mUConv.TrayPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property PDropDryFinal() As Double
        Get
            ' Display form of the final dry drop. The In and M properties expose the same field.
            Return mPDropDryFinal / Me.mUConv.TrayPDropConversionFactor
        End Get
    End Property

    Public Property PDropDryInFinal() As Double
        Get
            ' ResetResults writes zero through this setter, which clears mPDropDryFinal.
            Return mPDropDryFinal / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mPDropDryFinal = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property PDropDryInStd() As Double
        Get
            Return mPDropDryStd / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mPDropDryStd = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property PDropDryMStd() As Double
        Get
            Return mPDropDryStd
        End Get
    End Property

    Public ReadOnly Property PDropDryMFinalNoWeep() As Double
        Get
            Return mPDropDryFinalNoWeep
        End Get
    End Property

    Public ReadOnly Property PDropDryMFinal() As Double
        Get
            Return mPDropDryFinal
        End Get
    End Property

    Public ReadOnly Property PDropDryMFinalRef() As Double
        Get
            Return mPDropDryFinalRef
        End Get
    End Property

    Public Property PDropDryInPV() As Double
        Get
            ' The PV drops have only In properties, so no display or metre getter exists for them
            ' here.
            Return mPDropDryInPV / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mPDropDryInPV = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property PDropWetInPV() As Double
        Get
            Return mPDropWetInPV / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mPDropWetInPV = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property PDropDryForLimitIn() As Double
        Get
            ' Stored and returned unscaled, so unlike the other In properties it neither reads
            ' mUConv nor converts.
            Return mPDropDryLimit
        End Get
        Set(value As Double)
            mPDropDryLimit = Value
        End Set
    End Property

    Public ReadOnly Property PDropDrySF() As Double
        Get
            ' Display form of the SF dry drop, using the pressure-drop factor.
            Return mPDropSF / Me.mUConv.TrayPDropConversionFactor
        End Get
    End Property

    Public Property PDropDryInSF() As Double
        Get
            Return mPDropSF / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mPDropSF = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property PDropDryMSF() As Double
        Get
            Return mPDropSF
        End Get
    End Property

    Public ReadOnly Property PDropDryTR123() As Double
        Get
            ' Display form of the TR123 dry drop. PDropDryTR123M returns the same field in metres.
            Return mPDropTR123 / Me.mUConv.TrayPDropConversionFactor
        End Get
    End Property

    Public Property PDropDryInTR123() As Double
        Get
            Return mPDropTR123 / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mPDropTR123 = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property PDropDryTR123M() As Double
        Get
            Return mPDropTR123
        End Get
    End Property

    Public Property isPDropFinalOK() As Boolean
        Get
            ' Plain flag, stored as set. ResetResults sets it to False.
            Return mIsPDropFinalOK
        End Get
        Set(value As Boolean)
            mIsPDropFinalOK = Value
        End Set
    End Property

    Public Property FullSpacingIn() As Double
        Get
            Return mFullSpacingIn
        End Get
        Set(value As Double)
            mFullSpacingIn = Value
        End Set
    End Property

    ''' <summary>
    ''' get the zero seal pressure drop in inches using m zero seal pd.
    ''' </summary>
    ''' <returns>Double</returns>
    ''' <remarks></remarks>
    Public Property ZeroSealPDropIn() As Double
        Get
            ' Inch form of the zero-seal drop. The field itself holds metres.
            Return mZeroSealPDrop / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mZeroSealPDrop = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property ZeroSealPDrop() As Double
        Get
            ' Uses the pressure-drop display factor, not the height factor.
            Return mZeroSealPDrop / Me.mUConv.TrayPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property ZeroSealPDropM() As Double
        Get
            Return mZeroSealPDrop
        End Get
    End Property

    Public Property HydraulicGradientIn() As Double
        Get
            ' Round-trips the gradient in inches over a metric field. ResetResults does not clear
            ' it.
            Return mHydraulicGradient / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mHydraulicGradient = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property HydraulicGradient() As Double
        Get
            ' Display height form of the gradient. OutletClearLiqHt subtracts this value.
            Return mHydraulicGradient / Me.mUConv.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property HydraulicGradientM() As Double
        Get
            Return mHydraulicGradient
        End Get
    End Property

    Public WriteOnly Property DepressionIn() As Double
        Set(value As Double)
            ' Write-only and unscaled. DumpSafetyFactorBCap is its reader here, adding it to the
            ' inch inlet height.
            mDepressionIn = Value
        End Set
    End Property

    Public Property InletClearLiqHtIn() As Double
        Get
            ' Inch form of the inlet clear liquid height. ResetResults clears it through this
            ' setter.
            Return mHtInletClearLiq / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mHtInletClearLiq = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property InletClearLiqHt() As Double
        Get
            Return mHtInletClearLiq / Me.mUConv.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property InletClearLiqHtM() As Double
        Get
            Return mHtInletClearLiq
        End Get
    End Property

    Public ReadOnly Property OutletClearLiqHt() As Double
        Get
            ' Both terms are already in display height units, so the difference is too. For
            ' example, inlet 0.05 and gradient 0.01 give 0.04. A gradient above the inlet height
            ' gives a negative outlet height.
            Return InletClearLiqHt - HydraulicGradient
        End Get
    End Property

    Public Property SlotSealFRIIn() As Double
        Get
            ' Inch form of the FRI slot seal over a metric field.
            Return mSlotSealFRI / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mSlotSealFRI = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property SlotSealFRI() As Double
        Get
            ' Scaled with the pressure-drop display factor, whereas DumpHt uses the height factor.
            Return mSlotSealFRI / Me.mUConv.TrayPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property SlotSealFRIM() As Double
        Get
            Return mSlotSealFRI
        End Get
    End Property

    ''' <summary>
    ''' Get the clear liq ht rise required for liquid to dump in input units.
    ''' </summary>
    ''' <value></value>
    ''' <returns>Double</returns>
    ''' <remarks></remarks>
    Public Property DumpHtIn() As Double
        Get
            ' Inch form of the dump height. DumpSafetyFactorBCap divides by this value.
            Return mDumpHt / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mDumpHt = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    ''' <summary>
    ''' Get the clear liq ht rise required for liquid to dump in input height units.
    ''' </summary>
    ''' <value></value>
    ''' <returns>Double</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property DumpHt() As Double
        Get
            ' Divides the metric dump height by the display height factor.
            Return mDumpHt / Me.mUConv.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property DumpHtM() As Double
        Get
            Return mDumpHt
        End Get
    End Property

    Public ReadOnly Property DumpSafetyFactorBCap() As Double
        Get
            ' Divides the inch dump height by inlet clear liquid plus depression, for example 2.0
            ' / (1.5 + 0.5) = 1.0. Because these are Doubles, a zero denominator yields Infinity,
            ' or NaN when the dump height is also zero, instead of an exception.
            Return DumpHtIn / (InletClearLiqHtIn + mDepressionIn)
        End Get
    End Property

    Public Property PDropWetInFinal() As Double
        Get
            ' Inch form of the final wet drop. PDropInFinal adds it to the inch dry drop.
            Return mPDropWetInFinal / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mPDropWetInFinal = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property PDropWetInFinalRef() As Double
        Get
            ' Non-positive stored values read back as zero, so a negative reference wet drop never
            ' shows. The setter still stores negatives as given.
            If mPDropWetInFinalRef > 0.0# Then
                Return mPDropWetInFinalRef / Me.mUConv.MtoInCFac
            Else
                Return 0.0#
            End If
        End Get
        Set(value As Double)
            mPDropWetInFinalRef = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property PDropWetInStd() As Double
        Get
            ' Inch round trip for the standard wet drop. PDropInStd adds this unfloored value.
            Return mPDropWetInStd / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mPDropWetInStd = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property PctTrayActivity() As Double
        Get
            Return mPctTrayActivity
        End Get
        Set(value As Double)
            mPctTrayActivity = Value
        End Set
    End Property

    ''' <summary>
    ''' Metric standard wet drop with anything at or below zero read as zero. PDropMStd adds it so a
    ''' negative wet result cannot lower the total.
    ''' </summary>
    Private ReadOnly Property mPDropWetStd() As Double
        Get
            If mPDropWetInStd > 0.0# Then
                Return mPDropWetInStd
            Else
                Return 0.0#
            End If
        End Get
    End Property

    ''' <summary>
    ''' Same floor for the reference final wet drop, used by PDropMFinalRef.
    ''' </summary>
    Private ReadOnly Property mPDropWetFinalRef() As Double
        Get
            If mPDropWetInFinalRef > 0.0# Then
                Return mPDropWetInFinalRef
            Else
                Return 0.0#
            End If
        End Get
    End Property

    Public Property PDropWetInSF() As Double
        Get
            ' Inch form of the SF wet drop. Its metric field is added unfloored in PDropMSF.
            Return mPDropWetInSF / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mPDropWetInSF = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property PDropWetInTR123() As Double
        Get
            ' Inch form of the TR123 wet drop, added unfloored in PDropMTR123.
            Return mPDropWetInTR123 / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mPDropWetInTR123 = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    ''' <summary>
    ''' PDropUDFC can be set only in inches through PDropUDFCIn. PDropUDFCM and this property read
    ''' it raw and display-scaled.
    ''' </summary>
    Public ReadOnly Property PDropUDFC() As Double
        Get
            Return mPDropUDFC / Me.mUConv.TrayPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property PDropUDFCM() As Double
        Get
            Return mPDropUDFC
        End Get
    End Property

    Public WriteOnly Property PDropUDFCIn() As Double
        Set(value As Double)
            mPDropUDFC = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property BackupFinal() As Double
        Get
            ' Display height form of the final backup.
            Return mBackupFinal / Me.mUConv.HeightConversionFactor
        End Get
    End Property

    Public Property BackupInFinal() As Double
        Get
            ' ResetResults clears the final backup through this setter. The other backup fields
            ' keep their values.
            Return mBackupFinal / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mBackupFinal = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property isFinalBackupOK() As Boolean
        Get
            ' Plain flag. ResetResults sets it to False.
            Return mIsFinalBackupOK
        End Get
        Set(value As Boolean)
            mIsFinalBackupOK = Value
        End Set
    End Property

    Public Property isFinalBackupStdOK() As Boolean
        Get
            ' Plain flag, separate from isFinalBackupOK and not cleared by ResetResults.
            Return mIsFinalBackupStdOK
        End Get
        Set(value As Boolean)
            mIsFinalBackupStdOK = Value
        End Set
    End Property

    Public ReadOnly Property BackupTR123() As Double
        Get
            ' TR123 and TR101 backups each hold metres and are displayed with the height factor.
            Return mBackupInTR123 / Me.mUConv.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property BackupTR101() As Double
        Get
            Return mBackupInTR101 / Me.mUConv.HeightConversionFactor
        End Get
    End Property

    Public Property BackupInTR123() As Double
        Get
            Return mBackupInTR123 / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mBackupInTR123 = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property BackupInTR101() As Double
        Get
            Return mBackupInTR101 / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mBackupInTR101 = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property BackupBELLAVIA() As Double
        Get
            ' Display height form of the BELLAVIA backup.
            Return mBackupBELLAVIA / Me.mUConv.HeightConversionFactor
        End Get
    End Property

    Public Property BackupInBELLAVIA() As Double
        Get
            Return mBackupBELLAVIA / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mBackupBELLAVIA = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property BackupInSellavik() As Double
        Get
            ' Inch round trip over the metric Sellavik backup field.
            Return mSellavikBackupIn / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mSellavikBackupIn = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property BackupBU4900In() As Double
        Get
            ' Inch round trip over the metric BU4900 backup field.
            Return mBU4900BackupIn / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mBU4900BackupIn = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property BackupNorPro() As Double
        Get
            ' Display height form of the NorPro backup.
            Return mBackupNorPro / Me.mUConv.HeightConversionFactor
        End Get
    End Property

    Public Property BackupInNorPro() As Double
        Get
            Return mBackupNorPro / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mBackupNorPro = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property BackupInSF() As Double
        Get
            ' Reads and writes mLiqDraw, so the SF backup shares no field with the other backup
            ' properties.
            Return mLiqDraw / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mLiqDraw = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property pctBackupNorPro() As Double
        Get
            ' Percentages stored as given, with no clamp.
            Return mPctBackupNorPro
        End Get
        Set(value As Double)
            mPctBackupNorPro = Value
        End Set
    End Property

    Public Property pctBackup() As Double
        Get
            Return mPctFldBackup
        End Get
        Set(value As Double)
            mPctFldBackup = Value
        End Set
    End Property

    Public ReadOnly Property PDropInStd() As Double
        Get
            ' Sums the inch forms of the standard dry and wet drops. Unlike PDropMStd, it does not
            ' floor a negative wet drop at zero.
            Return PDropDryInStd + PDropWetInStd
        End Get
    End Property

    Public ReadOnly Property PDropMStd() As Double
        Get
            ' Metric dry drop plus the floored wet drop. For example, 0.03 m dry with a stored wet
            ' drop of -0.001 m gives 0.03, and PDropStd divides this sum for display.
            Return PDropDryMStd + mPDropWetStd
        End Get
    End Property

    Public ReadOnly Property PDropMFinal() As Double
        Get
            ' PDropFinal, PDropAbsFinal and PDropVSHFinal all start from this metric final total.
            Return PDropDryMFinal + mPDropWetFinal
        End Get
    End Property

    Public ReadOnly Property PDropMFinalRef() As Double
        Get
            ' Metric reference total. The wet part comes through mPDropWetFinalRef, so a negative
            ' stored wet value adds nothing.
            Return PDropDryMFinalRef + mPDropWetFinalRef
        End Get
    End Property

    Public ReadOnly Property PDropInFinal() As Double
        Get
            ' Inch final total built from the two In getters, each of which divides by MtoInCFac.
            Return PDropDryInFinal + PDropWetInFinal
        End Get
    End Property

    Public ReadOnly Property PDropStd() As Double
        Get
            ' Each display total divides its metric sum once, so dry and wet parts are never
            ' scaled separately.
            Return PDropMStd / Me.mUConv.TrayPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property PDropFinal() As Double
        Get
            Return PDropMFinal / Me.mUConv.TrayPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property PDropFinalRef() As Double
        Get
            Return PDropMFinalRef / Me.mUConv.TrayPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property PDropInSF() As Double
        Get
            ' Inch SF total from the two In getters. It matches PDropMSF divided by MtoInCFac.
            Return PDropDryInSF + PDropWetInSF
        End Get
    End Property

    Public ReadOnly Property PDropMSF() As Double
        Get
            ' Adds the two SF metric fields directly. Neither term is floored.
            Return mPDropSF + mPDropWetInSF
        End Get
    End Property

    Public ReadOnly Property PDropSF() As Double
        Get
            Return PDropMSF / Me.mUConv.TrayPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property PDropMTR123() As Double
        Get
            ' Adds the TR123 dry and wet metric fields directly. PDropTR123 scales the sum for
            ' display.
            Return mPDropTR123 + mPDropWetInTR123
        End Get
    End Property

    Public ReadOnly Property PDropTR123() As Double
        Get
            Return PDropMTR123 / Me.mUConv.TrayPDropConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Declared Default, so indexing the object with a liquid density, for example res(850.0), also
    ''' reads it. The metric final drop is divided by PDropmmHgCfac for that density and then by the
    ''' absolute pressure-drop display factor.
    ''' </summary>
    Default Public ReadOnly Property PDropAbsFinal(ByVal LiqDensKgM3 As Double) As Double
        Get
            Return PDropMFinal / Me.mUConv.PDropmmHgCfac(LiqDensKgM3) / Me.mUConv.AbsPDropConversionFactor
        End Get
    End Property

    Public Property isBalancedDryDropLH() As Boolean
        Get
            ' Plain flags stored as set.
            Return mIsBalancedDryDropLH
        End Get
        Set(value As Boolean)
            mIsBalancedDryDropLH = Value
        End Set
    End Property

    Public Property isClearLiqHtOK() As Boolean
        Get
            Return mIsClearLiqHtOK
        End Get
        Set(value As Boolean)
            mIsClearLiqHtOK = Value
        End Set
    End Property

    Public Property rtDcmVapFlow() As Double
        Get
            ' Downcomer vapour and liquid rates are stored unscaled with no clamp.
            Return mRtDcmVapFlow
        End Get
        Set(value As Double)
            mRtDcmVapFlow = Value
        End Set
    End Property

    Public Property rtDcmLiqFlow() As Double
        Get
            Return mRtDcmLiqFlow
        End Get
        Set(value As Double)
            mRtDcmLiqFlow = Value
        End Set
    End Property

    Public Property rtLiqFlow() As Double
        Get
            Return mLiqRate
        End Get
        Set(value As Double)
            ' Rates below 0.000001 m3/s, including zero and negatives, are stored as 0.000001, so
            ' the stored rate is always positive. For example, 0 stores 0.000001 and 0.002 is
            ' kept.
            If Value < 0.000001 Then
                mLiqRate = 0.000001
            Else
                mLiqRate = Value
            End If
        End Set
    End Property

    Public Property rtVapFlow() As Double
        Get
            ' Stored as given, with no lower bound.
            Return mVapRate
        End Get
        Set(ByVal Value As Double)
            mVapRate = Value
        End Set
    End Property

    Public Property LiqRateGPM() As Double
        Get
            ' Raw gpm. WeepRateGPM, WeepRateSFNewGPM and LiqRateWithoutMSDGPM multiply it by
            ' percentages.
            Return mLiqRateGPM
        End Get
        Set(value As Double)
            mLiqRateGPM = Value
        End Set
    End Property

    Public ReadOnly Property LiqRateWithoutMSDGPM() As Double
        Get
            ' Removes the MSD bypass percentage from the gpm rate. For example, 200 gpm with
            ' MSDpctBypassW = 15 gives 200 times 0.85 = 170. A bypass above 100 gives a negative
            ' rate.
            Return (mLiqRateGPM * (1 - MSDpctBypassW * 0.01))
        End Get
    End Property

    Public Property VapRateCFS() As Double
        Get
            ' Raw cfs total, kept separately from the metric field behind VapLoadCFS.
            Return mVapRateCFS
        End Get
        Set(value As Double)
            mVapRateCFS = Value
        End Set
    End Property

    Public ReadOnly Property VapRatePnlOnlyM3S() As Double
        Get
            ' Turns the panel-only cfs into the metric rate by multiplying by M3toFt3CFac, the
            ' same direction VapLoadCFS uses when storing.
            Return VapRatePnlOnlyCFS * Me.mUConv.M3toFt3CFac
        End Get
    End Property

    Public ReadOnly Property VapRatePnlOnlyCFS() As Double
        Get
            ' Total vapour cfs less the cfs through the Nye insert, for example 120 - 20 = 100.
            ' Both values are raw and need no mUConv.
            Return mVapRateCFS - mNyeInsVapRateCFS
        End Get
    End Property

    Public ReadOnly Property VapLoadPnl() As Double
        Get
            ' The stored rate is per second, so multiplying by 60 makes it per minute before the
            ' display volume-rate factor divides it.
            Return mVapRateWCFS * 60 / Me.mUConv.VapVolRateConversionFactor
        End Get
    End Property

    Public Property VapLoadCFS() As Double
        Get
            ' Inch-style round trip in volume. The setter multiplies by M3toFt3CFac, and the
            ' getter divides it back.
            Return mVapRateWCFS / Me.mUConv.M3toFt3CFac
        End Get
        Set(value As Double)
            mVapRateWCFS = Value * Me.mUConv.M3toFt3CFac
        End Set
    End Property

    Public ReadOnly Property VapLoadPnlOnlyCFS() As Double
        Get
            ' Divides the total by one plus the insert flow ratio to take the panel share. For
            ' example, 100 cfs with rtVapFlowNyeIns = 0.25 gives 80.
            Return mVapRateWCFS / Me.mUConv.M3toFt3CFac / (1 + rtVapFlowNyeIns)
        End Get
    End Property

    Public ReadOnly Property CFactor() As Double
        Get
            ' Display form of the final C-factor, divided by the C-factor display factor.
            Return mCFactorFinal / Me.mUConv.CFactorConversionFactor
        End Get
    End Property

    Public ReadOnly Property CFactorMS() As Double
        Get
            Return mCFactorFinal
        End Get
    End Property

    Public Property CFactorFtS() As Double
        Get
            ' Returns ft/s by dividing the metric field by the factor the setter multiplied by.
            Return mCFactorFinal / Me.mUConv.MtoFtCFac
        End Get
        Set(value As Double)
            mCFactorFinal = Value * Me.mUConv.MtoFtCFac
        End Set
    End Property

#Region "pctFlooding"
    ''' <summary>
    ''' The percent flooding results by method are stored and returned as given, with no clamp or
    ''' conversion. ResetResults clears only some of them.
    ''' </summary>
    Public Property pctFldEq13() As Double
        Get
            ' Assigning to the property name inside the getter sets its return value, the same as
            ' Return, and several getters here use this form.
            pctFldEq13 = mPctFldEq13
        End Get
        Set(value As Double)
            mPctFldEq13 = Value
        End Set
    End Property

    Public Property pctFldFRI112() As Double
        Get
            pctFldFRI112 = mPctFldFRI112
        End Get
        Set(value As Double)
            mPctFldFRI112 = Value
        End Set
    End Property

    Public Property pctFldFRI138() As Double
        Get
            Return mPctFldFRI138
        End Get
        Set(value As Double)
            mPctFldFRI138 = Value
        End Set
    End Property

    Public Property pctFldGTF() As Double
        Get
            pctFldGTF = mPctFldGtf
        End Get
        Set(value As Double)
            mPctFldGtf = Value
        End Set
    End Property

    Public Property pctFldBrandX() As Double
        Get
            pctFldBrandX = mPctFldBrandX
        End Get
        Set(value As Double)
            mPctFldBrandX = Value
        End Set
    End Property

    Public Property pctFldBaffleTR102() As Double
        Get
            pctFldBaffleTR102 = mPctFldBaffleTR102
        End Get
        Set(value As Double)
            mPctFldBaffleTR102 = Value
        End Set
    End Property

    Public Property pctFldBaffleTR76() As Double
        Get
            pctFldBaffleTR76 = mPctFldBaffleTR76
        End Get
        Set(value As Double)
            mPctFldBaffleTR76 = Value
        End Set
    End Property

    Public Property pctFldDualflowOld() As Double
        Get
            pctFldDualflowOld = mPctFldDualflowOld
        End Get
        Set(value As Double)
            mPctFldDualflowOld = Value
        End Set
    End Property

    ''' <summary>
    ''' The two dualflow efficiency results are stored unscaled.
    ''' </summary>
    Public Property EfficDualflowVapDens() As Double
        Get
            EfficDualflowVapDens = mEfficDualflowVapDens
        End Get
        Set(value As Double)
            mEfficDualflowVapDens = Value
        End Set
    End Property

    Public Property EfficDualflowTwoFilm() As Double
        Get
            EfficDualflowTwoFilm = mEfficDualflowTwoFilm
        End Get
        Set(value As Double)
            mEfficDualflowTwoFilm = Value
        End Set
    End Property

    Public Property pctFldBELLAVIA() As Double
        Get
            pctFldBELLAVIA = mPctFldBellavia
        End Get
        Set(value As Double)
            mPctFldBellavia = Value
        End Set
    End Property

    Public Property pctFldKRendabex960() As Double
        Get
            Return mPctFldKRendabex960
        End Get
        Set(value As Double)
            mPctFldKRendabex960 = Value
        End Set
    End Property

    Public Property pctFldFan() As Double
        Get
            pctFldFan = mPctFldFan
        End Get
        Set(value As Double)
            mPctFldFan = Value
        End Set
    End Property

    Public Property pctFldGFC() As Double
        Get
            pctFldGFC = mPctFldGfc
        End Get
        Set(value As Double)
            mPctFldGfc = Value
        End Set
    End Property

    ''' <summary>
    ''' The corrected and uncorrected KER results use separate fields. ResetResults clears only the
    ''' corrected one.
    ''' </summary>
    Public Property pctFldKER() As Double
        Get
            pctFldKER = mPctFldKER
        End Get
        Set(value As Double)
            mPctFldKER = Value
        End Set
    End Property

    Public Property pctFldKERUncorrected() As Double
        Get
            pctFldKERUncorrected = mPctFldKERUncorrected
        End Get
        Set(value As Double)
            mPctFldKERUncorrected = Value
        End Set
    End Property

    Public Property pctFldSieve() As Double
        Get
            Return mPctFldSieve
        End Get
        Set(value As Double)
            mPctFldSieve = Value
        End Set
    End Property

    Public Property pctFldProValve() As Double
        Get
            Return mPctFldProValve
        End Get
        Set(value As Double)
            mPctFldProValve = Value
        End Set
    End Property

    Public Property pctFldTriton() As Double
        Get
            Return mPctFldTriton
        End Get
        Set(value As Double)
            mPctFldTriton = Value
        End Set
    End Property

    Public Property pctFldBCapTR78S() As Double
        Get
            Return mPctFldBCapTR78S
        End Get
        Set(value As Double)
            mPctFldBCapTR78S = Value
        End Set
    End Property

    Public Property pctFldBCapTR150() As Double
        Get
            Return mPctFldBCapTR150
        End Get
        Set(value As Double)
            mPctFldBCapTR150 = Value
        End Set
    End Property

    Public Property pctFldVtray() As Double
        Get
            Return mPctFldVTray
        End Get
        Set(value As Double)
            mPctFldVTray = Value
        End Set
    End Property

    Public Property pctFldKittelSqr() As Double
        Get
            Return mPctFldKittelSqr
        End Get
        Set(value As Double)
            mPctFldKittelSqr = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Final and current-trial jet flood percentages are independent fields. ResetResults zeroes
    ''' both.
    ''' </summary>
    Public Property pctJetFldFinal() As Double
        Get
            Return mPctJetFldFinal
        End Get
        Set(value As Double)
            mPctJetFldFinal = Value
        End Set
    End Property

    Public Property pctJetFldFinalCurr() As Double
        Get
            Return mPctJetFldFinalCurr
        End Get
        Set(value As Double)
            mPctJetFldFinalCurr = Value
        End Set
    End Property

    Public ReadOnly Property SprayHt() As Double
        Get
            ' Display height form of the spray height.
            Return mSprayHt / Me.mUConv.HeightConversionFactor
        End Get
    End Property

    Public Property SprayHtIn() As Double
        Get
            ' Inch round trip over the metric spray height.
            Return mSprayHt / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mSprayHt = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property isFinalResultSFTROK() As Boolean
        Get
            ' Stored as CInt of the flag in a Double, so True is kept as -1, and any nonzero value
            ' reads back as True.
            Return mFinalResultSFTROK <> 0
        End Get
        Set(value As Boolean)
            mFinalResultSFTROK = CInt(Value)
        End Set
    End Property

    Public Property isSFResultOK() As Boolean
        Get
            ' Same Double-backed flag scheme. ResetResults stores CInt(False), which is 0.
            Return mSFResultOK <> 0
        End Get
        Set(value As Boolean)
            mSFResultOK = CInt(Value)
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes mPctWeep. ResetResults clears it through this property.
    ''' </summary>
    Public Property pctFroth() As Double
        Get
            Return mPctWeep
        End Get
        Set(value As Double)
            mPctWeep = Value
        End Set
    End Property

    ''' <summary>
    ''' Froth densities are stored unscaled. ResetResults clears only the final average and bottom
    ''' densities.
    ''' </summary>
    Public Property AvgFrothDensFinal() As Double
        Get
            Return mAvgFrothDensFinal
        End Get
        Set(value As Double)
            mAvgFrothDensFinal = Value
        End Set
    End Property

    Public Property AvgFrothDensSF() As Double
        Get
            Return mAvgFrothDensSF
        End Get
        Set(value As Double)
            mAvgFrothDensSF = Value
        End Set
    End Property

    Public Property AvgFrothDensTR123() As Double
        Get
            Return mAvgFrothDensTR123
        End Get
        Set(value As Double)
            mAvgFrothDensTR123 = Value
        End Set
    End Property

    Public Property BtmFrothDensFinal() As Double
        Get
            Return mBtmFrothDensFinal
        End Get
        Set(value As Double)
            mBtmFrothDensFinal = Value
        End Set
    End Property

    Public Property BtmFrothDensSF() As Double
        Get
            Return mBtmFrothDensSF
        End Get
        Set(value As Double)
            mBtmFrothDensSF = Value
        End Set
    End Property

    Public Property BtmFrothDensTR123() As Double
        Get
            Return mBtmFrothDensTR123
        End Get
        Set(value As Double)
            mBtmFrothDensTR123 = Value
        End Set
    End Property

    Public ReadOnly Property TotalFrothHtFinal() As Double
        Get
            ' Display height form of the final total froth height.
            Return mTotalFrothHtFinal / Me.mUConv.HeightConversionFactor
        End Get
    End Property

    Public Property TotalFrothHtInFinal() As Double
        Get
            ' ResetResults clears the final froth height through this setter, while the SF, TR123
            ' and NorPro heights keep their values.
            Return mTotalFrothHtFinal / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mTotalFrothHtFinal = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property TotalFrothHtInNorPro() As Double
        Get
            Return mTotalFrothHtNorPro / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mTotalFrothHtNorPro = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property TotalFrothHtInSF() As Double
        Get
            Return mTotalFrothHtSF / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mTotalFrothHtSF = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property TotalFrothHtInTR123() As Double
        Get
            Return mTotalFrothHtTR123 / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mTotalFrothHtTR123 = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property pctFldWithoutBaffles() As Double
        Get
            Return mPctFldWithoutBaffles
        End Get
        Set(value As Double)
            mPctFldWithoutBaffles = Value
        End Set
    End Property

    ''' <summary>
    ''' Get and set percent entrainment for FRI 112, limited to 100%.
    ''' </summary>
    ''' <value></value>
    ''' <returns>Double</returns>
    ''' <remarks></remarks>
    Public Property pctEntrainmentFRI112() As Double
        Get
            ' Caps only the reading at 100, while the field keeps the raw value. A stored 135
            ' reads as 100 and 40 reads as 40. Values below zero are returned as stored.
            If mPctEntrainFRI112 > 100 Then
                Return 100
            Else
                Return mPctEntrainFRI112
            End If
        End Get
        Set(value As Double)
            mPctEntrainFRI112 = Value
        End Set
    End Property

    ''' <summary>
    ''' Set percent entrainment for FRI 138.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public WriteOnly Property pctEntrainmentFRI138() As Double
        Set(value As Double)
            ' Write-only, so the FRI 138 entrainment has no getter here and no cap.
            mPctEntrainFRI138 = Value
        End Set
    End Property

    Public Property pctEntrainmentGTF() As Double
        Get
            ' Same read-side cap at 100 as FRI 112, with the raw value kept in the field.
            If mPctEntrainGTF > 100 Then
                Return 100
            Else
                Return mPctEntrainGTF
            End If
        End Get
        Set(value As Double)
            mPctEntrainGTF = Value
        End Set
    End Property

    Public Property pctEntrainmentSieve() As Double
        Get
            ' Stored and returned unscaled, with no cap.
            Return mPctEntrainSieve
        End Get
        Set(value As Double)
            mPctEntrainSieve = Value
        End Set
    End Property

    Public Property pctEntrainmentBCap() As Double
        Get
            Return mPctEntrainBCap
        End Get
        Set(value As Double)
            mPctEntrainBCap = Value
        End Set
    End Property

    Public Property pctEntrainmentKittel() As Double
        Get
            Return mPctEntrainKittel
        End Get
        Set(ByVal Value As Double)
            mPctEntrainKittel = Value
        End Set
    End Property

    Public ReadOnly Property EntrainmentBCap() As Double
        Get
            ' Divides by the mass-rate-per-area display factor a value stored from lb/hr ft2
            ' through Lb_HrFt2PerKg_SFt2.
            Return mEntrainBCap / Me.mUConv.MassRatePerAreaConversionFactor
        End Get
    End Property

    Public WriteOnly Property EntrainmentBCapLbHrFt2() As Double
        Set(value As Double)
            ' Scales through a named constant rather than mUConv, so this write works even before
            ' mUConv is assigned.
            mEntrainBCap = Value * Lb_HrFt2PerKg_SFt2
        End Set
    End Property

    Public Property isFRIFldOK() As Boolean
        Get
            ' The pass and fail flags for each method are stored as set. ResetResults clears only
            ' isJetFldOK among them.
            Return mIsFRIOK
        End Get
        Set(value As Boolean)
            mIsFRIOK = Value
        End Set
    End Property

    Public Property isGTFFldOK() As Boolean
        Get
            Return mIsGTFOK
        End Get
        Set(value As Boolean)
            mIsGTFOK = Value
        End Set
    End Property

    Public Property isKERFldOK() As Boolean
        Get
            Return mIsKERFldOK
        End Get
        Set(value As Boolean)
            mIsKERFldOK = Value
        End Set
    End Property

    Public Property isKERFldUncorrectedOK() As Boolean
        Get
            Return mIsKERFldOKUncorrected
        End Get
        Set(value As Boolean)
            mIsKERFldOKUncorrected = Value
        End Set
    End Property

    Public Property isSieveFldOK() As Boolean
        Get
            Return mIsSieveFldOK
        End Get
        Set(value As Boolean)
            mIsSieveFldOK = Value
        End Set
    End Property

    Public Property isFANFldOK() As Boolean
        Get
            Return mIsFANOK
        End Get
        Set(value As Boolean)
            mIsFANOK = Value
        End Set
    End Property

    Public Property isGFCFldOK() As Boolean
        Get
            Return mIsGFCFldOK
        End Get
        Set(value As Boolean)
            mIsGFCFldOK = Value
        End Set
    End Property

    Public Property isJetFldOK() As Boolean
        Get
            Return mIsJetFldOK
        End Get
        Set(value As Boolean)
            mIsJetFldOK = Value
        End Set
    End Property

    Public ReadOnly Property pctWeepW() As Double
        Get
            ' Read-only here, with no setter declared in this class part.
            Return mPctWeepW
        End Get
    End Property

    Public Property pctWeepFinal() As Double
        Get
            Return mPctWeepFinal
        End Get
        Set(value As Double)
            ' Clamps into 0 to 100, so -5 stores 0, 42 stores 42, and both 100 and 150 store 100.
            ' This keeps WeepRateGPM at or below LiqRateGPM for a non-negative rate.
            If Value < 0.0 Then
                mPctWeepFinal = 0.0
            ElseIf Value < 100 Then
                mPctWeepFinal = Value
            Else
                mPctWeepFinal = 100
            End If
        End Set
    End Property

    Public Property pctWeepFinalCurr() As Double
        Get
            Return mPctWeepFinalCurr
        End Get
        Set(ByVal Value As Double)
            ' Stored as given, with none of the clamping applied to pctWeepFinal.
            mPctWeepFinalCurr = Value
        End Set
    End Property

    Public Property pctWeepFRIKER() As Double
        Get
            Return mPctWeepFRIKER
        End Get
        Set(ByVal Value As Double)
            mPctWeepFRIKER = Value
        End Set
    End Property

    Public Property pctWeepBiFrac() As Double
        Get
            Return mPctWeepBiFrac
        End Get
        Set(ByVal Value As Double)
            mPctWeepBiFrac = Value
        End Set
    End Property

    Public Property pctWeepNorPro1() As Double
        Get
            Return mPctWeepNorPro1
        End Get
        Set(ByVal Value As Double)
            mPctWeepNorPro1 = Value
        End Set
    End Property

    Public Property pctWeepKittel() As Double
        Get
            Return mPctWeepKittel
        End Get
        Set(ByVal Value As Double)
            mPctWeepKittel = Value
        End Set
    End Property

    Public ReadOnly Property pctWeepSF() As Double
        Get
            ' Read-only here, returning the SF weep percentage unscaled.
            Return mPctWeepSF
        End Get
    End Property

    Public Property pctWeepSFNewX() As Double
        Get
            Return mPctWeepSFNewX
        End Get
        Set(ByVal Value As Double)
            mPctWeepSFNewX = Value
        End Set
    End Property

    Public ReadOnly Property WeepRateSFNew() As Double
        Get
            ' Scales the gpm weep rate by m3StoFt3HrCFac and then by the liquid volume-rate
            ' display factor.
            Return WeepRateSFNewGPM * m3StoFt3HrCFac / Me.mUConv.LiqVolRateConversionFactor
        End Get
    End Property

    Public ReadOnly Property WeepRateSFNewGPM() As Double
        Get
            ' Applies the SF New weep percentage to the gpm rate without the 0 to 100 clamp used
            ' by pctWeepFinal. For example, 200 gpm at 7.5 gives 15.
            Return LiqRateGPM * pctWeepSFNewX / 100
        End Get
    End Property

    Public ReadOnly Property pctWeepTR123() As Double
        Get
            Return mPctWeepTR123
        End Get
    End Property

    Public Property pctVapAt10pctWeep() As Double
        Get
            pctVapAt10pctWeep = mPctVapAt10pctWeep
        End Get
        Set(value As Double)
            mPctVapAt10pctWeep = Value
        End Set
    End Property

    Public Property pctWeepSellavik() As Double
        Get
            Return mPctWeepSellavik
        End Get
        Set(value As Double)
            mPctWeepSellavik = Value
        End Set
    End Property

    Public ReadOnly Property WeepRateF() As Double
        Get
            ' Same two-step scaling as WeepRateSFNew, applied to the final weep rate.
            Return WeepRateGPM * m3StoFt3HrCFac / Me.mUConv.LiqVolRateConversionFactor
        End Get
    End Property

    Public ReadOnly Property WeepRateGPM() As Double
        Get
            ' For example, 200 gpm with pctWeepFinal = 12 gives 24 gpm. Because pctWeepFinal is
            ' clamped, the result lies between zero and LiqRateGPM when the rate is non-negative.
            Return LiqRateGPM * pctWeepFinal / 100
        End Get
    End Property

    Public Property pctLoadsAtWeepPointW() As Double
        Get
            ' The loads-at-weep-point results are stored as given. ResetResults clears only the
            ' final one.
            pctLoadsAtWeepPointW = mPctLoadsAtWeepPointW
        End Get
        Set(value As Double)
            mPctLoadsAtWeepPointW = Value
        End Set
    End Property

    Public Property pctLoadsAtWeepPointFinal() As Double
        Get
            pctLoadsAtWeepPointFinal = mPctLoadsAtWeepPointFinal
        End Get
        Set(value As Double)
            mPctLoadsAtWeepPointFinal = Value
        End Set
    End Property

    Public Property pctLoadsAtWeepPointFRIKER() As Double
        Get
            pctLoadsAtWeepPointFRIKER = mPctLoadsAtWeepPointFRIKER
        End Get
        Set(value As Double)
            mPctLoadsAtWeepPointFRIKER = Value
        End Set
    End Property

    Public Property pctLoadsAtWeepPointSF() As Double
        Get
            pctLoadsAtWeepPointSF = mPctLoadsAtWeepPointSF
        End Get
        Set(value As Double)
            mPctLoadsAtWeepPointSF = Value
        End Set
    End Property

    Public Property pctLoadsAtWeepPointTR123() As Double
        Get
            pctLoadsAtWeepPointTR123 = mPctLoadsAtWeepPointTR123
        End Get
        Set(value As Double)
            mPctLoadsAtWeepPointTR123 = Value
        End Set
    End Property

    Public Property pctLoadsAtWeepPointSellavik() As Double
        Get
            pctLoadsAtWeepPointSellavik = mPctLoadsAtWeepPointSellavik
        End Get
        Set(value As Double)
            mPctLoadsAtWeepPointSellavik = Value
        End Set
    End Property

    Public Property pctLoadsAtWeepPointNorPro() As Double
        Get
            pctLoadsAtWeepPointNorPro = mPctLoadsAtWeepPointNorPro
        End Get
        Set(value As Double)
            mPctLoadsAtWeepPointNorPro = Value
        End Set
    End Property

    Public Property pctLeak25Final() As Double
        Get
            ' Leak and dump percentages are stored unscaled, with no range check.
            pctLeak25Final = mPctLeak25Final
        End Get
        Set(value As Double)
            mPctLeak25Final = Value
        End Set
    End Property

    Public Property pctLeak25Sellavik() As Double
        Get
            pctLeak25Sellavik = mPctLeak25Sellavik
        End Get
        Set(value As Double)
            mPctLeak25Sellavik = Value
        End Set
    End Property

    Public Property pctLeak25TR123() As Double
        Get
            pctLeak25TR123 = mPctLeak25TR123
        End Get
        Set(value As Double)
            mPctLeak25TR123 = Value
        End Set
    End Property

    Public Property pctDumpFinal() As Double
        Get
            pctDumpFinal = mPctDumpFinal
        End Get
        Set(value As Double)
            mPctDumpFinal = Value
        End Set
    End Property

    Public Property pctDumpTR123() As Double
        Get
            pctDumpTR123 = mPctDumpTR123
        End Get
        Set(value As Double)
            mPctDumpTR123 = Value
        End Set
    End Property

    Public Property pctDumpSellavik() As Double
        Get
            pctDumpSellavik = mPctDumpSellavik
        End Get
        Set(value As Double)
            mPctDumpSellavik = Value
        End Set
    End Property

    Public Property pctBlowRate() As Double
        Get
            ' Stored unscaled. ResetResults clears it.
            Return mPctBlowRate
        End Get
        Set(value As Double)
            mPctBlowRate = Value
        End Set
    End Property

    Public Property TurnDown() As Double
        Get
            ' Turn-down values and safety factors are stored as given. ResetResults clears only
            ' TurnDown.
            Return mTurnDown
        End Get
        Set(value As Double)
            mTurnDown = Value
        End Set
    End Property

    Public Property WeepTurnDown() As Double
        Get
            Return mWeepTurnDown
        End Get
        Set(value As Double)
            mWeepTurnDown = Value
        End Set
    End Property

    Public Property WeepSafFact() As Double
        Get
            Return mWeepSafFact
        End Get
        Set(value As Double)
            mWeepSafFact = Value
        End Set
    End Property

    Public Property DumpSafFact() As Double
        Get
            Return mDumpSafFact
        End Get
        Set(value As Double)
            mDumpSafFact = Value
        End Set
    End Property

    Public Property DcmEscVelocFtSStd() As Double
        Get
            ' The standard escape velocity is kept in m/s. The getter divides back to ft/s.
            Return mDcmEscVelocStd / Me.mUConv.MtoFtCFac
        End Get
        Set(value As Double)
            mDcmEscVelocStd = Value * Me.mUConv.MtoFtCFac
        End Set
    End Property

    Public Property DcmEscVelocFtSFinal() As Double
        Get
            ' DcmEscVelocMSFinal writes the same field with no scaling, so whichever setter runs
            ' last wins.
            Return mDcmEscVelocFinal / Me.mUConv.MtoFtCFac
        End Get
        Set(value As Double)
            mDcmEscVelocFinal = Value * Me.mUConv.MtoFtCFac
        End Set
    End Property

    Public Property DcmEscVelocMSFinal() As Double
        Get
            ' Metric access to the final escape velocity, with no conversion and no need for
            ' mUConv.
            Return mDcmEscVelocFinal
        End Get
        Set(value As Double)
            mDcmEscVelocFinal = Value
        End Set
    End Property

    Public Property DcmEscVelocMSSF() As Double
        Get
            Return mDcmEscVelocSF
        End Get
        Set(value As Double)
            mDcmEscVelocSF = Value
        End Set
    End Property

    Public Property DcmEscVelocMSTR123() As Double
        Get
            Return mDcmEscVelocTR123
        End Get
        Set(value As Double)
            mDcmEscVelocTR123 = Value
        End Set
    End Property

    Public ReadOnly Property DcmEscVelocFinal() As Double
        Get
            ' Divides the metric escape velocity by the velocity display factor.
            Return mDcmEscVelocFinal / Me.mUConv.VelocityConversionFactor
        End Get
    End Property

    Public Property LiqLoadAAM3HrM2() As Double
        Get
            ' Stored unscaled in the units its name gives.
            Return mLiqLoadAA
        End Get
        Set(value As Double)
            mLiqLoadAA = Value
        End Set
    End Property

    Public ReadOnly Property LiqLoadAA() As Double
        Get
            ' Divides the stored liquid load by the liquid-load display factor.
            Return mLiqLoadAA / Me.mUConv.LiqLoadConversionFactor
        End Get
    End Property

    Public WriteOnly Property NyeFaceVapVelFpS() As Double
        Set(value As Double)
            ' Write-only. A ft/s velocity is multiplied by MtoFtCFac into m/s, then read back raw
            ' by NyeFaceVapVelMS or display-scaled by NyeFaceVapVel.
            mNyeFaceVelocMS = Value * Me.mUConv.MtoFtCFac
        End Set
    End Property

    Public ReadOnly Property NyeFaceVapVel() As Double
        Get
            Return mNyeFaceVelocMS / Me.mUConv.VelocityConversionFactor
        End Get
    End Property

    Public ReadOnly Property NyeFaceVapVelMS() As Double
        Get
            Return mNyeFaceVelocMS
        End Get
    End Property

    Public WriteOnly Property NyeFaceVH2DVLFpS() As Double
        Set(value As Double)
            ' Scaled with M2toFt2CFac on the way in and the design-velocity display factor on the
            ' way out.
            mNyeFaceVH2DVL = Value * Me.mUConv.M2toFt2CFac
        End Set
    End Property

    Public ReadOnly Property NyeFaceVH2DVL() As Double
        Get
            Return mNyeFaceVH2DVL / Me.mUConv.DesVelocityConversionFactor
        End Get
    End Property

    Public ReadOnly Property NyeFaceVH2DVLMS() As Double
        Get
            Return mNyeFaceVH2DVL
        End Get
    End Property

    Public WriteOnly Property NyeBtmVapVelFpS() As Double
        Set(value As Double)
            ' Bottom velocity mirrors the face velocity, in its own field.
            mNyeBtmVelocMS = Value * Me.mUConv.MtoFtCFac
        End Set
    End Property

    Public ReadOnly Property NyeBtmVapVel() As Double
        Get
            Return mNyeBtmVelocMS / Me.mUConv.VelocityConversionFactor
        End Get
    End Property

    Public ReadOnly Property NyeBtmVapVelMS() As Double
        Get
            Return mNyeBtmVelocMS
        End Get
    End Property

    Public WriteOnly Property NyeBtmVH2DVLFpS() As Double
        Set(value As Double)
            mNyeBtmVH2DVL = Value * Me.mUConv.M2toFt2CFac
        End Set
    End Property

    Public ReadOnly Property NyeBtmVH2DVL() As Double
        Get
            Return mNyeBtmVH2DVL / Me.mUConv.DesVelocityConversionFactor
        End Get
    End Property

    Public ReadOnly Property NyeBtmVH2DVLMS() As Double
        Get
            Return mNyeBtmVH2DVL
        End Get
    End Property

    Public Property VapRateCFMPerValve2() As Double
        Get
            ' Both per-valve setters take CFM and multiply by M3HrtoCFMCFac but fill different
            ' fields. Only VapRateCFMPerValve2 can read its value back, and ResetResults clears
            ' only that one.
            Return mVapRateValveM3Hr / Me.mUConv.M3HrtoCFMCFac
        End Get
        Set(value As Double)
            mVapRateValveM3Hr = Value * Me.mUConv.M3HrtoCFMCFac
        End Set
    End Property

    Public ReadOnly Property VapLoadPerValveAirBasis() As Double
        Get
            ' Reads the field filled by VapRateCFMPerValve1 and divides by the vapour-load display
            ' factor.
            Return mVapLoadPerValve / Me.mUConv.VapLoadConversionFactor
        End Get
    End Property

    Public WriteOnly Property VapRateCFMPerValve1() As Double
        Set(value As Double)
            mVapLoadPerValve = Value * Me.mUConv.M3HrtoCFMCFac
        End Set
    End Property

    Public Property LoadInWeirWithoutBypass() As Double
        Get
            Return mWeirLoadLMinMM / Ft3MinPerM3Min_SMM3_HrMMin
        End Get
        Set(value As Double)
            ' Scales through a named constant rather than mUConv. ResetResults clears the weir
            ' load through this setter.
            mWeirLoadLMinMM = Value * Ft3MinPerM3Min_SMM3_HrMMin
        End Set
    End Property

    Public ReadOnly Property LoadFtWeirWithoutBypass() As Double
        Get
            ' Multiplies the per-inch load by 12 to give a per-foot figure, so 0.5 becomes 6.
            Return LoadInWeirWithoutBypass * 12
        End Get
    End Property

    Public ReadOnly Property WeirLoadLMinMM() As Double
        Get
            ' WeirLoadLMinMM and WeirLoadLMinMMWithoutBypass return the same field, as do WeirLoad
            ' and WeirLoadWithoutBypass, so each pair always agrees.
            Return mWeirLoadLMinMM
        End Get
    End Property

    Public ReadOnly Property WeirLoadLMinMMWithoutBypass() As Double
        Get
            Return mWeirLoadLMinMM
        End Get
    End Property

    Public ReadOnly Property WeirLoadGpmFtWithoutBypass() As Double
        Get
            ' Divides the one weir-load field by a named constant, with no mUConv involved.
            Return mWeirLoadLMinMM / GalMinFt_PerM3hrM
        End Get
    End Property

    Public ReadOnly Property WeirLoadM3HrM() As Double
        Get
            Return mWeirLoadLMinMM / M3hrMPerM3minMM
        End Get
    End Property

    Public ReadOnly Property WeirLoad() As Double
        Get
            Return mWeirLoadLMinMM / Me.mUConv.WeirLoadConversionFactor
        End Get
    End Property

    Public ReadOnly Property WeirLoadWithoutBypass() As Double
        Get
            Return mWeirLoadLMinMM / Me.mUConv.WeirLoadConversionFactor
        End Get
    End Property

    Public ReadOnly Property BtmChordLoadLMinMM() As Double
        Get
            Return mBtmChordLoadLMinMM
        End Get
    End Property

    Public ReadOnly Property BtmChordLoad() As Double
        Get
            ' Bottom chord load uses the same weir-load display factor as the weir itself.
            Return mBtmChordLoadLMinMM / Me.mUConv.WeirLoadConversionFactor
        End Get
    End Property

    Public Property LoadInBtmChord() As Double
        Get
            ' Round-trips the bottom chord load through Ft3MinPerM3Min_SMM3_HrMMin, the same
            ' scheme as LoadInWeirWithoutBypass.
            Return mBtmChordLoadLMinMM / Ft3MinPerM3Min_SMM3_HrMMin
        End Get
        Set(value As Double)
            mBtmChordLoadLMinMM = Value * Ft3MinPerM3Min_SMM3_HrMMin
        End Set
    End Property

    Public ReadOnly Property LoadNyeInsertLMinMM() As Double
        Get
            Return mWeirLoadNyeInsertLMinMM
        End Get
    End Property

    Public ReadOnly Property LoadNyeInsert() As Double
        Get
            ' The Nye insert load is written only through LoadInNyeInsert and read raw or
            ' display-scaled.
            Return mWeirLoadNyeInsertLMinMM / Me.mUConv.WeirLoadConversionFactor
        End Get
    End Property

    Public WriteOnly Property LoadInNyeInsert() As Double
        Set(value As Double)
            mWeirLoadNyeInsertLMinMM = Value * Ft3MinPerM3Min_SMM3_HrMMin
        End Set
    End Property

    Public Property NyeFaceHoles() As Double
        Get
            ' Hole counts and the balanced-flow percentage are stored unscaled.
            Return mNyeFaceHoles
        End Get
        Set(value As Double)
            mNyeFaceHoles = Value
        End Set
    End Property

    Public Property NyeBtmHoles() As Double
        Get
            Return mNyeBtmHoles
        End Get
        Set(value As Double)
            mNyeBtmHoles = Value
        End Set
    End Property

    Public Property pctNyeBalFlow() As Double
        Get
            Return mpctNyeBalFlow
        End Get
        Set(value As Double)
            mpctNyeBalFlow = Value
        End Set
    End Property

    Public Property rtVapFlowNyeIns() As Double
        Get
            ' Ratio of insert flow stored unscaled. ResetResults clears it together with
            ' NyeInsVapRateCFS.
            Return mVapFlowNyeIns
        End Get
        Set(value As Double)
            mVapFlowNyeIns = Value
        End Set
    End Property

    Public ReadOnly Property NyeInsVapVolRate() As Double
        Get
            ' Multiplies the raw insert cfs by 60 to give a per-minute figure, then divides by the
            ' display volume-rate factor. For example, 2 cfs is 120 before scaling.
            Return NyeInsVapRateCFS * 60 / Me.mUConv.VapVolRateConversionFactor
        End Get
    End Property

    Public Property NyeInsVapRateCFS() As Double
        Get
            Return mNyeInsVapRateCFS
        End Get
        Set(value As Double)
            mNyeInsVapRateCFS = Value
        End Set
    End Property

    Public ReadOnly Property NyeInsVapRate() As Double
        Get
            ' Divides the stored mass rate by the mass-rate display factor. The field is written
            ' only by NyeInsVapRateLbS.
            Return mNyeInsVapRateLbS / Me.mUConv.MassRateConversionFactor
        End Get
    End Property

    Public WriteOnly Property NyeInsVapRateLbS() As Double
        Set(value As Double)
            ' The lb/s input is multiplied by 3600 and then by Lb_HrPerLbS before storage.
            mNyeInsVapRateLbS = Value * 3600 * Lb_HrPerLbS
        End Set
    End Property

    Public ReadOnly Property NyeInsertHt() As Double
        Get
            ' mNyeInsertHt holds inches, so MtoInCFac puts it on the metric basis before the
            ' display height factor divides it, as in ClearLiqHtStd.
            Return mNyeInsertHt * Me.mUConv.MtoInCFac / Me.mUConv.HeightConversionFactor
        End Get
    End Property

    Public Property NyeInsertHtIn() As Double
        Get
            ' Unscaled inch access to the same field NyeInsertHt converts.
            Return mNyeInsertHt
        End Get
        Set(value As Double)
            mNyeInsertHt = Value
        End Set
    End Property

    ''' <summary>
    ''' Is calculated nye insert ht ok (yes it is, no its not).
    ''' </summary>
    ''' <value></value>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Property isNyeInsertHtOK() As Boolean
        Get
            Return mIsNyeInsertHtOK
        End Get
        Set(value As Boolean)
            mIsNyeInsertHtOK = Value
        End Set
    End Property

    Public ReadOnly Property NyeFacePDropDry() As Double
        Get
            ' Face and bottom dry drops each hold metres and are displayed with the pressure-drop
            ' factor.
            Return mNyeFacePDropStd / Me.mUConv.TrayPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property NyeFacePDropDryM() As Double
        Get
            Return mNyeFacePDropStd
        End Get
    End Property

    Public Property NyeFacePDropDryIn() As Double
        Get
            Return mNyeFacePDropStd / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mNyeFacePDropStd = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property NyeBtmPDropDry() As Double
        Get
            Return mNyeBtmPDropStd / Me.mUConv.TrayPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property NyeBtmPDropDryM() As Double
        Get
            Return mNyeBtmPDropStd
        End Get
    End Property

    Public Property NyeBtmPDropDryIn() As Double
        Get
            Return mNyeBtmPDropStd / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mNyeBtmPDropStd = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property NyeInsPDropDry() As Double
        Get
            ' Sum of the bottom and face dry drops in display units, for example 0.4 + 0.6 = 1.0.
            Return NyeBtmPDropDry + NyeFacePDropDry
        End Get
    End Property

    Public ReadOnly Property NyeInsPDropWet() As Double
        Get
            ' The wet part is what remains of the total insert drop after the dry sum. For
            ' example, a total of 1.5 with 1.0 dry leaves 0.5. A total below the dry sum gives a
            ' negative wet drop.
            Return NyeInsPDrop - NyeInsPDropDry
        End Get
    End Property

    Public ReadOnly Property NyeInsPDrop() As Double
        Get
            ' Display form of the total insert drop, set through NyeInsPDropIn.
            Return mNyeInsPDrop / Me.mUConv.TrayPDropConversionFactor
        End Get
    End Property

    Public Property NyeInsPDropIn() As Double
        Get
            Return mNyeInsPDrop / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mNyeInsPDrop = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property isNyePDropOK() As Boolean
        Get
            Return mIsNyePDropOK
        End Get
        Set(value As Boolean)
            mIsNyePDropOK = Value
        End Set
    End Property

    Public Property isSFrPDropOK() As Boolean
        Get
            Return mIsSFrPDropOK
        End Get
        Set(value As Boolean)
            mIsSFrPDropOK = Value
        End Set
    End Property

    Public Property ispctWeepFinalOK() As Boolean
        Get
            Return mPctWeepFinalOK
        End Get
        Set(value As Boolean)
            mPctWeepFinalOK = Value
        End Set
    End Property

    Public Property ispctWeepSellavikOK() As Boolean
        Get
            Return mPctWeepSellavikOK
        End Get
        Set(value As Boolean)
            mPctWeepSellavikOK = Value
        End Set
    End Property

    Public ReadOnly Property NyeWeirInsBackPres() As Double
        Get
            ' Back pressure is kept in metres and displayed with the height factor.
            Return mNyeWeirInsBackPres / Me.mUConv.HeightConversionFactor
        End Get
    End Property

    Public Property NyeWeirInsBackPresIn() As Double
        Get
            Return mNyeWeirInsBackPres / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mNyeWeirInsBackPres = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property NyeWeirInsBackPresM() As Double
        Get
            Return mNyeWeirInsBackPres
        End Get
    End Property

    Public ReadOnly Property HtOverInlWeir() As Double
        Get
            Return mHtOverInlWeir / Me.mUConv.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property HtOverInlWeirM() As Double
        Get
            Return mHtOverInlWeir
        End Get
    End Property

    Public WriteOnly Property HtOverInlWeirIn() As Double
        Set(value As Double)
            ' Write-only inch input, scaled to metres for HtOverInlWeir and HtOverInlWeirM.
            mHtOverInlWeir = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property NyeInsGapOverCrest() As Double
        Get
            Return mNyeInsGapOverCrest / Me.mUConv.HeightConversionFactor
        End Get
    End Property

    Public Property NyeInsGapOverCrestIn() As Double
        Get
            ' Inch round trip over the metric gap field.
            Return mNyeInsGapOverCrest / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mNyeInsGapOverCrest = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property NyeInsGapOverCrestM() As Double
        Get
            Return mNyeInsGapOverCrest
        End Get
    End Property

    Public ReadOnly Property NyeSealDiff() As Double
        Get
            Return mNyeSealDiffStd / Me.mUConv.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property NyeSealDiffM() As Double
        Get
            Return mNyeSealDiffStd
        End Get
    End Property

    Public WriteOnly Property NyeSealDiffIn() As Double
        Set(value As Double)
            ' Write-only inch input. NyeSealDiff and NyeSealDiffM read the metric field.
            mNyeSealDiffStd = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property NyeRatio() As Double
        Get
            ' Reads and writes mUnitRatio unscaled.
            Return mUnitRatio
        End Get
        Set(value As Double)
            mUnitRatio = Value
        End Set
    End Property

    Public Property MSDHtInFinal() As Double
        Get
            ' Only the final MSD height is converted. MSDHtInSF and MSDHtInTR123 store their
            ' values unscaled.
            Return mMSDHtFinal / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mMSDHtFinal = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property MSDHtInSF() As Double
        Get
            Return mMSDHtSF
        End Get
        Set(value As Double)
            mMSDHtSF = Value
        End Set
    End Property

    Public Property MSDHtInTR123() As Double
        Get
            Return mMSDHtTR123
        End Get
        Set(value As Double)
            mMSDHtTR123 = Value
        End Set
    End Property

    Public ReadOnly Property MSDHt() As Double
        Get
            ' Display height form of the metric final MSD height.
            Return mMSDHtFinal / Me.mUConv.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property MSDBackup() As Double
        Get
            ' Divides the final MSD backup, stored unscaled through MSDBackupMFinal, by the
            ' display height factor.
            Return mMSDBackupFinal / Me.mUConv.HeightConversionFactor
        End Get
    End Property

    Public Property MSDBackupMFinal() As Double
        Get
            Return mMSDBackupFinal
        End Get
        Set(value As Double)
            mMSDBackupFinal = Value
        End Set
    End Property

    Public Property MSDBackupMSF() As Double
        Get
            Return mMSDBackupSF
        End Get
        Set(value As Double)
            mMSDBackupSF = Value
        End Set
    End Property

    Public Property MSDBackupMTR123() As Double
        Get
            Return mMSDBackupTR123
        End Get
        Set(value As Double)
            mMSDBackupTR123 = Value
        End Set
    End Property

    Public ReadOnly Property MSDHeadLoss() As Double
        Get
            ' Same display scaling for the final MSD head loss, stored unscaled through
            ' MSDHeadLossMFinal.
            Return mMSDHeadLossFinal / Me.mUConv.HeightConversionFactor
        End Get
    End Property

    Public Property MSDHeadLossMFinal() As Double
        Get
            Return mMSDHeadLossFinal
        End Get
        Set(value As Double)
            mMSDHeadLossFinal = Value
        End Set
    End Property

    Public Property MSDHeadLossMSF() As Double
        Get
            Return mMSDHeadLossSF
        End Get
        Set(value As Double)
            mMSDHeadLossSF = Value
        End Set
    End Property

    Public Property MSDHeadLossMTR123() As Double
        Get
            Return mMSDHeadLossTR123
        End Get
        Set(value As Double)
            mMSDHeadLossTR123 = Value
        End Set
    End Property

    Public Property MSDFrothDensFinal() As Double
        Get
            Return mMSDFrothDensFinal
        End Get
        Set(value As Double)
            mMSDFrothDensFinal = Value
        End Set
    End Property

    Public Property MSDFrothDensSF() As Double
        Get
            Return mMSDFrothDensSF
        End Get
        Set(value As Double)
            mMSDFrothDensSF = Value
        End Set
    End Property

    Public Property MSDFrothDensTR123() As Double
        Get
            Return mMSDFrothDensTR123
        End Get
        Set(value As Double)
            mMSDFrothDensTR123 = Value
        End Set
    End Property

    Public Property MSDBtmDensFinal() As Double
        Get
            Return mMSDBtmDensFinal
        End Get
        Set(value As Double)
            mMSDBtmDensFinal = Value
        End Set
    End Property

    Public Property MSDBtmDensSF() As Double
        Get
            Return mMSDBtmDensSF
        End Get
        Set(value As Double)
            mMSDBtmDensSF = Value
        End Set
    End Property

    Public Property MSDBtmDensTR123() As Double
        Get
            Return mMSDBtmDensTR123
        End Get
        Set(value As Double)
            mMSDBtmDensTR123 = Value
        End Set
    End Property

    Public Property MSDpctBypassFinal() As Double
        Get
            Return mMSDpctBypassFinal
        End Get
        Set(value As Double)
            mMSDpctBypassFinal = Value
        End Set
    End Property

    Public Property MSDpctBypassW() As Double
        Get
            Return mMSDpctBypassW
        End Get
        Set(value As Double)
            mMSDpctBypassW = Value
        End Set
    End Property

    Public Property MSDpctBypassSF() As Double
        Get
            Return mMSDpctBypassSF
        End Get
        Set(value As Double)
            mMSDpctBypassSF = Value
        End Set
    End Property

    Public Property MSDpctBypassTR123() As Double
        Get
            Return mMSDpctBypassTR123
        End Get
        Set(value As Double)
            mMSDpctBypassTR123 = Value
        End Set
    End Property

    ''' <summary>
    ''' Get and set the percent Dcm choke flood for SF.
    ''' </summary>
    ''' <value>Double</value>
    ''' <returns>Double</returns>
    ''' <remarks></remarks>
    Public Property pctDcmChokeFloodSF() As Double
        Get
            ' Downcomer flood percentages are stored unscaled. ResetResults clears the TR123
            ' aeration and choke values but not the SF ones.
            Return mPctDcmChokeFloodSF
        End Get
        Set(value As Double)
            mPctDcmChokeFloodSF = Value
        End Set
    End Property

    ''' <summary>
    ''' Get and set the pctDcmAerFloodTR123 of the Dcm.
    ''' </summary>
    ''' <value></value>
    ''' <returns>Double</returns>
    ''' <remarks></remarks>
    Public Property pctDcmAerFloodTR123() As Double
        Get
            Return mPctDcmAerFloodTR123
        End Get
        Set(value As Double)
            mPctDcmAerFloodTR123 = Value
        End Set
    End Property

    ''' <summary>
    ''' Get and set the pctDcmAerFloodSF for the Dcm.
    ''' </summary>
    ''' <value></value>
    ''' <returns>Double</returns>
    ''' <remarks></remarks>
    Public Property pctDcmAerFloodSF() As Double
        Get
            Return mPctDcmAerFloodSF
        End Get
        Set(value As Double)
            mPctDcmAerFloodSF = Value
        End Set
    End Property

    ''' <summary>
    ''' Get and set the dcm velocity in meters per second.
    ''' </summary>
    ''' <value></value>
    ''' <returns>Double</returns>
    ''' <remarks></remarks>
    Public Property LiqDcmVelocityMS() As Double
        Get
            ' Stored as given, in m/s.
            Return mLiqDcmVelocityMS
        End Get
        Set(value As Double)
            mLiqDcmVelocityMS = Value
        End Set
    End Property

    Public Property isMSDHtOKFinal() As Boolean
        Get
            ' The MSD and downcomer pass and fail flags are plain Booleans stored as set.
            Return mIsMSDHtOKFinal
        End Get
        Set(value As Boolean)
            mIsMSDHtOKFinal = Value
        End Set
    End Property

    Public Property isMSDHtSFOK() As Boolean
        Get
            Return mIsMSDHtSFOK
        End Get
        Set(value As Boolean)
            mIsMSDHtSFOK = Value
        End Set
    End Property

    Public Property isMSDHtTR123OK() As Boolean
        Get
            Return mIsMSDHtTR123OK
        End Get
        Set(value As Boolean)
            mIsMSDHtTR123OK = Value
        End Set
    End Property

    'tr/sf check message
    Public Property isTR123ResultOK() As Boolean
        Get
            Return mIsTR123ResultOK
        End Get
        Set(value As Boolean)
            mIsTR123ResultOK = Value
        End Set
    End Property

    Public Property isPDropSFOK() As Boolean
        Get
            Return mIsPDropSFOK
        End Get
        Set(value As Boolean)
            mIsPDropSFOK = Value
        End Set
    End Property

    Public Property isPDropTR123OK() As Boolean
        Get
            Return mIsPDropTR123OK
        End Get
        Set(value As Boolean)
            mIsPDropTR123OK = Value
        End Set
    End Property

    Public Property isSFDcmFloodOK() As Boolean
        Get
            Return mIsSFDcmFloodOK
        End Get
        Set(value As Boolean)
            mIsSFDcmFloodOK = Value
        End Set
    End Property

    Public Property isTR123DcmFloodOK() As Boolean
        Get
            Return mIsTR123DcmFloodOK
        End Get
        Set(value As Boolean)
            mIsTR123DcmFloodOK = Value
        End Set
    End Property

    Public Property isDcmAerFloodSFOK() As Boolean
        Get
            Return mIsDcmAerFloodSFOK
        End Get
        Set(value As Boolean)
            mIsDcmAerFloodSFOK = Value
        End Set
    End Property

    Public Property isDcmAerFloodTR123OK() As Boolean
        Get
            Return mIsDcmAerFloodTR123OK
        End Get
        Set(value As Boolean)
            mIsDcmAerFloodTR123OK = Value
        End Set
    End Property

    Public Property isEscAreaOK() As Boolean
        Get
            Return mIsDcmEscAreaOK
        End Get
        Set(value As Boolean)
            mIsDcmEscAreaOK = Value
        End Set
    End Property

    Public ReadOnly Property DcmOutStraightLgt() As Double
        Get
            ' Display height form of the straight outlet length.
            Return mDcmOutStraightLgtM / Me.mUConv.HeightConversionFactor
        End Get
    End Property

    Public ReadOnly Property DcmOutStraightLgtM() As Double
        Get
            Return mDcmOutStraightLgtM
        End Get
    End Property

    Public Property DcmOutStraightLgtIn() As Double
        Get
            ' Inch round trip over the metric outlet length.
            Return mDcmOutStraightLgtM / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mDcmOutStraightLgtM = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property BtmSlopeAngleFinal() As Double
        Get
            ' Stored unscaled. ResetResults clears it.
            Return mBtmSlopeAngle
        End Get
        Set(value As Double)
            mBtmSlopeAngle = Value
        End Set
    End Property

    Public Property pctDcmChokeFloodTR123() As Double
        Get
            Return mPctDcmChokeFloodTR123
        End Get
        Set(value As Double)
            mPctDcmChokeFloodTR123 = Value
        End Set
    End Property

    Public ReadOnly Property AreaUDM2() As Double
        Get
            ' Multiplies the raw square feet by M2toFt2CFac to give square metres, the same
            ' direction the Nye VH2DVL setters use.
            Return AreaUDSqFt * Me.mUConv.M2toFt2CFac
        End Get
    End Property

    Public Property AreaUDSqFt() As Double
        Get
            Return mAreaUDSqFt
        End Get
        Set(value As Double)
            mAreaUDSqFt = Value
        End Set
    End Property

    Public Property ClearanceIn() As Double
        Get
            ' Stored and returned unscaled.
            Return mClearanceIn
        End Get
        Set(value As Double)
            mClearanceIn = Value
        End Set
    End Property

    Public Property VapStaticHeadIn() As Double
        Get
            Return mVapStaticHeadIn
        End Get
        Set(value As Double)
            mVapStaticHeadIn = Value
        End Set
    End Property

    Private Function mPDropVSH(ByVal PDropM As Double, ByVal LiqDensKgM3 As Double) As Double
        ' Converts a metric drop to the absolute basis with PDropmmHgCfac at the given liquid
        ' density, then adds the unscaled vapour static head scaled by col58 / col57.
        Return PDropM / Me.mUConv.PDropmmHgCfac(LiqDensKgM3) + mVapStaticHeadIn * col58 / col57
    End Function

    Public ReadOnly Property PDropVSHFinal(ByVal LiqDensKgM3 As Double) As Double
        Get
            ' Divides the head-corrected total once by the absolute display factor. With
            ' mVapStaticHeadIn = 0, as after ResetResults, it equals PDropAbsFinal for the same
            ' density.
            Return mPDropVSH(PDropMFinal, LiqDensKgM3) / Me.mUConv.AbsPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property FHFactor() As Double
        Get
            ' Both FH values are displayed with the C-factor display factor and round-trip in ft/s
            ' through MtoFtCFac.
            Return mFHFactor / Me.mUConv.CFactorConversionFactor
        End Get
    End Property

    Public Property FHFactorFtS() As Double
        Get
            Return mFHFactor / Me.mUConv.MtoFtCFac
        End Get
        Set(value As Double)
            mFHFactor = Value * Me.mUConv.MtoFtCFac
        End Set
    End Property

    Public ReadOnly Property FHSafeDesign() As Double
        Get
            Return mFHSafeDesign / Me.mUConv.CFactorConversionFactor
        End Get
    End Property

    Public Property FHSafeDesignFtS() As Double
        Get
            Return mFHSafeDesign / Me.mUConv.MtoFtCFac
        End Get
        Set(value As Double)
            mFHSafeDesign = Value * Me.mUConv.MtoFtCFac
        End Set
    End Property

    Public Property PctFloodSFNew10Ent() As Double
        Get
            ' SF New flood, entrainment and choke percentages are stored unscaled. ResetResults
            ' clears all of them except the froth percentage and load at the weep point.
            Return mPctFloodSFNew10Ent
        End Get
        Set(value As Double)
            mPctFloodSFNew10Ent = Value
        End Set
    End Property

    Public Property PctFloodSFNew95Ent() As Double
        Get
            Return mPctFloodSFNew95Ent
        End Get
        Set(value As Double)
            mPctFloodSFNew95Ent = Value
        End Set
    End Property

    Public Property PctEntSFNew() As Double
        Get
            Return mPctEntSFNew
        End Get
        Set(value As Double)
            mPctEntSFNew = Value
        End Set
    End Property

    Public Property PctTSDCChokeSFNew() As Double
        Get
            Return mPctTSDCChokeSFNew
        End Get
        Set(value As Double)
            mPctTSDCChokeSFNew = Value
        End Set
    End Property

    Public Property PctDCChokeFloodSFNew() As Double
        Get
            Return mPctDCChokeFloodSFNew
        End Get
        Set(value As Double)
            mPctDCChokeFloodSFNew = Value
        End Set
    End Property

    Public Property PctDcmFrothSFNew() As Double
        Get
            Return mPctDcmFrothSFNew
        End Get
        Set(value As Double)
            mPctDcmFrothSFNew = Value
        End Set
    End Property

    Public Property FrothGravity() As Double
        Get
            ' Uses the assign-to-name form of return over the unscaled froth gravity field.
            FrothGravity = mFrothGravitySFNew
        End Get
        Set(value As Double)
            mFrothGravitySFNew = Value
        End Set
    End Property

    ''' <summary>
    ''' Get and set Panel at weep point or cb @ top of slot Final.
    ''' </summary>
    ''' <value></value>
    ''' <returns>Double</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CbAtWeepPoint() As Double
        Get
            ' Display form of the Cb at the weep point, set through CbAtWeepPointFtS.
            Return mCbAtWeepPointFinal / Me.mUConv.CFactorConversionFactor
        End Get
    End Property

    Public Property CbAtWeepPointFtS() As Double
        Get
            Return mCbAtWeepPointFinal / Me.mUConv.MtoFtCFac
        End Get
        Set(value As Double)
            mCbAtWeepPointFinal = Value * Me.mUConv.MtoFtCFac
        End Set
    End Property

    Public Property PctLoadAtWeepPointSFNew() As Double
        Get
            Return mPctLoadAtWeepPointSFNew
        End Get
        Set(value As Double)
            mPctLoadAtWeepPointSFNew = Value
        End Set
    End Property

    ''' <summary>
    ''' Get the dry pressure at the slot opening SF (pv).
    ''' </summary>
    ''' <value>Double</value>
    ''' <returns>Double</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property DryDPSFNew() As Double
        Get
            ' Display form of the SF New dry drop, using the pressure-drop factor.
            Return mPDropDryInSFNew / Me.mUConv.TrayPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property DryDPSFNewNoWeep() As Double
        Get
            Return mPDropDryInSFNewNoWeep / Me.mUConv.TrayPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property DryDPSFNewNoWeepM() As Double
        Get
                ' Metric access to the no-weep SF New dry drop, with no conversion.
                Return mPDropDryInSFNewNoWeep
        End Get
    End Property

    Public ReadOnly Property DryDPSFNewM() As Double
        Get
                Return mPDropDryInSFNew
        End Get
    End Property

    Public Property DryDPSFNewNoWeepIn() As Double
        Get
            Return mPDropDryInSFNewNoWeep / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mPDropDryInSFNewNoWeep = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property DryDPSFNewIn() As Double
        Get
            ' ResetResults clears the SF New dry drop through this setter, but leaves the no-weep
            ' value.
            Return mPDropDryInSFNew / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mPDropDryInSFNew = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public Property WetDPSFNewIn() As Double
        Get
            ' ResetResults clears the SF New wet drop through this setter.
            Return mPDropWetInSFNew / Me.mUConv.MtoInCFac
        End Get
        Set(value As Double)
            mPDropWetInSFNew = Value * Me.mUConv.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property WetDPSFNewM() As Double
        Get
                Return mPDropWetInSFNew
        End Get
    End Property

    Public ReadOnly Property WetDPSFNew() As Double
        Get
            Return mPDropWetInSFNew / Me.mUConv.TrayPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property CbAt10SFNew() As Double
        Get
            ' The Cb at 10 and 50 percent entrainment are set in ft/s, stored in metric form, and
            ' displayed with the C-factor display factor.
            Return mCbAt10Pctent_SFNew / Me.mUConv.CFactorConversionFactor
        End Get
    End Property

    Public ReadOnly Property CbAt10SFNewMS() As Double
        Get
            Return mCbAt10Pctent_SFNew
        End Get
    End Property

    Public Property CbAt10SFNewFtS() As Double
        Get
            Return mCbAt10Pctent_SFNew / Me.mUConv.MtoFtCFac
        End Get
        Set(value As Double)
            mCbAt10Pctent_SFNew = Value * Me.mUConv.MtoFtCFac
        End Set
    End Property

    Public ReadOnly Property CbAt50SFNew() As Double
        Get
            Return mCbAt50Pctent_SFNew / Me.mUConv.CFactorConversionFactor
        End Get
    End Property

    Public Property CbAt50SFNewFtS() As Double
        Get
            Return mCbAt50Pctent_SFNew / Me.mUConv.MtoFtCFac
        End Get
        Set(value As Double)
            mCbAt50Pctent_SFNew = Value * Me.mUConv.MtoFtCFac
        End Set
    End Property

    Public Property CbAtDCFloodFtS() As Double
        Get
            ' Round trip in ft/s over the metric Cb at downcomer flood.
            Return mCbAtDCFlood / Me.mUConv.MtoFtCFac
        End Get
        Set(value As Double)
            mCbAtDCFlood = Value * Me.mUConv.MtoFtCFac
        End Set
    End Property

    Public ReadOnly Property CbAtDCFlood() As Double
        Get
            Return mCbAtDCFlood / Me.mUConv.CFactorConversionFactor
        End Get
    End Property

    Public Property LLoadAtDCFloodGPMFt2() As Double
        Get
            ' Multiplies gpm/ft2 by GalMinFt_PerM3hrM on write and divides by it on read, so
            ' values round-trip. LLoadAtDCFlood instead divides the stored value by the
            ' liquid-load display factor.
            Return mLLoadAtDCFlood / GalMinFt_PerM3hrM
        End Get
        Set(value As Double)
            mLLoadAtDCFlood = Value * GalMinFt_PerM3hrM
        End Set
    End Property

    Public ReadOnly Property LLoadAtDCFlood() As Double
        Get
            Return mLLoadAtDCFlood / Me.mUConv.LiqLoadConversionFactor
        End Get
    End Property

    Public Property isBlowBackOK() As Boolean
        Get
            ' Plain flag stored as set.
            Return mIsBlowbackOK
        End Get
        Set(value As Boolean)
            mIsBlowbackOK = Value
        End Set
    End Property

    Public ReadOnly Property intStartUpSpouts() As Short
        Get
            ' Int16 and Short are the same type, so the field is returned without conversion.
            Return mStartUpSpoutsInt
        End Get
    End Property

    Public Property HoleVelocityFtS() As Double
        Get
            ' The field holds m/s despite its FtS name, because the setter multiplies by
            ' MtoFtCFac. HoleVelocity scales the same field for display.
            Return mHoleVelocityFtS / Me.mUConv.MtoFtCFac
        End Get
        Set(value As Double)
            mHoleVelocityFtS = Value * Me.mUConv.MtoFtCFac
        End Set
    End Property

    Public ReadOnly Property HoleVelocity() As Double
        Get
            Return mHoleVelocityFtS / Me.mUConv.VelocityConversionFactor
        End Get
    End Property

    Public Property CriticalHoleVelocityFtS() As Double
        Get
            ' Same ft/s round trip for the critical hole velocity. CriticalHoleVelocity divides by
            ' the velocity display factor.
            Return mCriticalHoleVelocityFtS / Me.mUConv.MtoFtCFac
        End Get
        Set(value As Double)
            mCriticalHoleVelocityFtS = Value * Me.mUConv.MtoFtCFac
        End Set
    End Property

    Public ReadOnly Property CriticalHoleVelocity() As Double
        Get
            Return mCriticalHoleVelocityFtS / Me.mUConv.VelocityConversionFactor
        End Get
    End Property

    Public Property LiquidContactTime() As Double
        Get
            ' Contact times and Schmidt numbers are stored as given, with no unit conversion.
            Return mLiquidContactTime
        End Get
        Set(value As Double)
            mLiquidContactTime = Value
        End Set
    End Property

    Public Property VaporContactTime() As Double
        Get
            Return mVaporContactTime
        End Get
        Set(value As Double)
            mVaporContactTime = Value
        End Set
    End Property

    Public Property LiquidSchmidtNumber() As Double
        Get
            Return mLiquidSchmidtNumber
        End Get
        Set(value As Double)
            mLiquidSchmidtNumber = Value
        End Set
    End Property

    Public Property VaporSchmidtNumber() As Double
        Get
            Return mVaporSchmidtNumber
        End Get
        Set(value As Double)
            mVaporSchmidtNumber = Value
        End Set
    End Property

    Public Sub ResetResults()
        ' ResetResults zeroes only the results listed here. Every other field keeps its value from
        ' the previous trial, including the SF and TR123 pressure drops, the Nye insert values and
        ' the backups other than the final one. Most lines go through property setters that read
        ' mUConv, so mUConv must refer to a UConv before this is called. Otherwise the first conversion
        ' throws a NullReferenceException.
        pctDcmAerFloodTR123 = 0.0#
        ' Going through the In setter multiplies zero by MtoInCFac, still zero, but still
        ' dereferences mUConv.
        HtOverWeirIn = 0.0#
        ' Zero takes the clamp's else branch and stores zero.
        HtOverWeirInWithoutBypass = 0.0#
        pctFldKER = 0.0#
        pctFldKRendabex960 = 0.0#
        ' Clearing both insert values makes VapRatePnlOnlyCFS equal the raw total cfs until they
        ' are set again.
        NyeInsVapRateCFS = 0.0#
        rtVapFlowNyeIns = 0.0#
        VH2DVL = 0.0#
        pctDcmChokeFloodTR123 = 0.0#
        pctDumpFinal = 0.0#
        ' Clears the final and no-weep final dry drops. The reference final dry drop keeps its
        ' value.
        PDropDryInFinal = 0.0#
        PDropDryInFinalNoWeep = 0.0#
        PDropWetInStd = 0.0#
        PDropWetInFinal = 0.0#
        DryDPSFNewIn = 0.0#
        ' This setter scales through a named constant, so this line does not touch mUConv.
        LoadInWeirWithoutBypass = 0.0#
        WetDPSFNewIn = 0.0#
        ' Clears only the field behind VapRateCFMPerValve2. The field filled by
        ' VapRateCFMPerValve1 keeps its value.
        VapRateCFMPerValve2 = 0.0#
        UnitRefLights = 0.0#
        HoleVelocityFtS = 0.0#
        HeadLossInFinal = 0.0#
        PctFloodSFNew10Ent = 0.0#
        PctEntSFNew = 0.0#
        PctTSDCChokeSFNew = 0.0#
        pctBlowRate = 0.0#
        PctDCChokeFloodSFNew = 0.0#
        pctFldBrandX = 0.0#
        pctFldEq13 = 0.0#
        pctFldGTF = 0.0#
        pctFldBELLAVIA = 0.0#
        pctFldSieve = 0.0#
        pctFroth = 0.0#
        ' Only the final backup is cleared. The TR123, TR101, BELLAVIA, Sellavik, BU4900, NorPro
        ' and SF backups keep their values.
        BackupInFinal = 0.0#
        TotalFrothHtInFinal = 0.0#
        AvgFrothDensFinal = 0.0#
        BtmFrothDensFinal = 0.0#
        TurnDown = 0.0#
        BtmSlopeAngleFinal = 0.0#
        ' CBool(0.0) is False, so each flag line here clears its flag.
        isPDropFinalOK = CBool(0.0)
        isSFResultOK = CBool(0.0)
        ' Zero passes the 0 to 100 clamp unchanged.
        pctWeepFinal = 0.0#
        DcmEscVelocFtSFinal = 0.0#
        PctFloodSFNew95Ent = 0.0#
        pctJetFldFinal = 0.0#
        pctJetFldFinalCurr = 0.0#
        ' With the inlet height cleared while the gradient is not, OutletClearLiqHt reads as minus
        ' the display gradient until the inlet is set again.
        InletClearLiqHtIn = 0.0#
        pctLoadsAtWeepPointFinal = 0.0#
        isFinalBackupOK = CBool(0.0)
        isJetFldOK = CBool(0.0)
        isTR123ResultOK = CBool(0.0)
        ' Stores CInt(False), which is 0, so isUnitRefLightsOK reads False.
        isUnitRefLightsOK = CBool(0.0)
        pctBackup = 0.0#
        ' Clears the zero-seal drop through its In setter, so ZeroSealPDrop and ZeroSealPDropM
        ' also read zero.
        ZeroSealPDropIn = 0.0#
        ' Written to the field directly. After this, PDropVSHFinal matches PDropAbsFinal for any
        ' density.
        mVapStaticHeadIn = 0.0#
        ' Cleared at the field, so CFactor, CFactorMS and CFactorFtS all read zero without a
        ' conversion.
        mCFactorFinal = 0.0#
    End Sub

End Class
End Namespace
