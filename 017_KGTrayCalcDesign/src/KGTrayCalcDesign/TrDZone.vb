' Holds one tray zone's physical properties, design inputs and hydraulic results, and reports them
' in display units. Most values sit in private fields, and read-only display properties divide a
' field by a factor read from dm at the moment of the call, so one stored number is reported in
' whatever unit those factors give. Some unit-suffixed setters (FtS, CFS, CFM, Gpm, MMHg, and
' GlobalDPForBaffleTraysIn) multiply the incoming value by a factor before storing, while plain
' property pairs store and return the value unchanged. Several pressure-drop conversions read the
' current liquid density through dm.PDropmmHgCfac, so LiqDensKgM3 must be set before those setters
' and left unchanged until the matching getters are read. isErrorInResults and isWarning fold
' several Boolean checks of the class into one flag each.
Imports System.Math
Imports KGTrayObjects
Imports AlleRio
Imports KGTrayCalcFlood
Imports VelteRio
Imports KGTrayCalcDcm


Namespace KGTrayCalcDesign
Partial Public Class TrDZone
    Public Event UpdHydraulics()
    ''' <summary>
    ''' Every conversion in this class reads its factor from this field when the property is
    ''' evaluated, not when the value is stored, so the same stored number can report differently if
    ''' the factors change between reads.
    ''' </summary>
    Dim dm As UConv
    Dim intPassesCount As Int16
    Dim dblSurfTen As Double
    Dim dblSystemFactor As Double
    ''' <summary>
    ''' Backs isConstLiq as a Double rather than a Boolean: CDbl(True) stores -1 and CDbl(False)
    ''' stores 0, and on read any nonzero value comes back as True.
    ''' </summary>
    Dim dblConstLiq As Double
    Dim booDistributionWarning As Boolean
    Dim booLiquidTightConstruction As Boolean
    Dim dblSystemLimit As Double
    Dim dblSystemLimitTR125 As Double
    Dim dblSystemLimitTR136 As Double
    Dim dblOverallCFactor As Double
    Dim dblOverallFFactor As Double
    ''' <summary>
    ''' These three fields hold values already multiplied by dm.PDropmmHgCfac of the liquid density
    ''' current when they were set (see PDropUFM, PDrop15UFM, PDrop35UFM and PDropUFMMHg), not the
    ''' raw values passed to the setters.
    ''' </summary>
    Dim dblPDropUFVSHAbs As Double
    Dim dblPDrop15UFVSHAbs As Double
    Dim dblPDrop35UFVSHAbs As Double
    ''' <summary>
    ''' The three weep C-factors are kept exactly as passed to their FtS setters; the conversion to
    ''' display units happens only in the matching read-only getters.
    ''' </summary>
    Dim dblCsWeepUFFtS As Double
    Dim dblCsWeepUF15FtS As Double
    Dim dblCsWeepUF35FtS As Double
    Dim dblVapRateKgHr As Double
    Dim dblLiqRateKgHr As Double
    ''' <summary>
    ''' The liquid density here is also the argument to dm.PDropmmHgCfac in every mmHg-based setter
    ''' and getter, so changing it changes how already-stored pressure drops convert on read.
    ''' </summary>
    Dim dblVapDensKgM3 As Double
    Dim dblLiqDensKgM3 As Double
    Dim dblVapVisc As Double
    Dim dblLiqVisc As Double
    Dim dblLiqLoadUFMHr As Double
    Dim dblLiqLoadCylUFM3Hr As Double
    Dim dblLiqLoadLouverUFM3Hr As Double
    Dim dblAnnularFFactorMS As Double
    Dim dblPrjWeirQM3HrM As Double
    Dim dblMaxQM3HrM As Double
    Dim dblVapLoadCylUFM3Hr As Double
    ''' <summary>
    ''' The percentage results from here down are stored and returned unchanged by their property
    ''' pairs; no setter checks the range or applies a conversion.
    ''' </summary>
    Dim dblPctFloodUFVNIFT As Double
    Dim dblPctFloodUFVNIFT15 As Double
    Dim dblPctFloodUFVNIFT35 As Double
    Dim dblPctFloodUFVNIFTMod As Double
    Dim dblPctFloodUFVNIFTMod15 As Double
    Dim dblPctFloodUFVNIFTMod35 As Double
    Dim dblPctFloodLowLiq As Double
    Dim dblPctFloodUF2 As Double
    Dim dblPctFloodUF215 As Double
    Dim dblPctFloodUF235 As Double
    Dim dblPctTurnDownUF As Double
    Dim dblPctTurnDownUF15 As Double
    Dim dblPctTurnDownUF35 As Double
    Dim dblPctFloodUFDRC As Double
    Dim dblPctFloodUFDRC15 As Double
    Dim dblPctFloodUFDRC35 As Double
    Dim dblPctWeepLowLiq As Double
    Dim dblPctWeepUF As Double
    Dim dblPctWeepUF15 As Double
    Dim dblPctWeepUF35 As Double
    Dim dblPctBlowUF As Double
    Dim dblPctBlowVNIFT As Double
    Dim dblPctDCFloodUF As Double
    Dim dblClearLiqHtMUF As Double
    Dim dblClearLiqHtMUF15 As Double
    Dim dblClearLiqHtMUF35 As Double
    ''' <summary>
    ''' A zero in any of these four fields means the value was never set, and the matching
    ''' Pct...Rate getter returns the table entry ts(14) in its place.
    ''' </summary>
    Dim dblPctVpRtMin As Double
    Dim dblPctVpRtMax As Double
    Dim dblPctLiqRtMin As Double
    Dim dblPctLiqRtMax As Double
    Dim booHydraulicsOK As Boolean
    Dim sWhyBalancesNotOK As String
    Dim sWhyHydraulicsNotOK As String
    Dim sWhyLoadNotOK As String
    Dim sWhyKTDWarning As String
    Dim dblRefLights As Double
    Dim dblRefHeavys As Double
    ''' <summary>
    ''' Holds the wet pressure drop after scaling by dm.PDropmmHgCfac; PDropWetUFmmHg undoes that
    ''' scaling on read, but PDropWetUFM returns the scaled value.
    ''' </summary>
    Dim dblPDropWetUFMmhg As Double
    Dim dblVapStaticHeadSpring As Double
    Dim dblPctSystemLimit As Double
    Dim dblSpacingM As Double
    Dim dblVuDCUFMS As Double
    Dim dblDCInletVelocityMS As Double
    Dim dblZone1LiqHeadIn As Double
    Dim dblZone2LiqHeadIn As Double
    Dim dblZone3LiqHeadIn As Double
    Dim dblVapLoadPerValveAirBasis As Double
    Dim dblVapLoadPerValve As Double
    ''' <summary>
    ''' Holds the value that VapLoadM3H returns unconverted; the VapLoadCFS setter multiplies its
    ''' input by dm.M3HtoFt3SCFac before storing it here.
    ''' </summary>
    Dim dblVapLoadCFS As Double
    Dim dblPctShowerLiqRate As Double
    ''' <summary>
    ''' Holds Value * dm.M3HrtoGPMCFac from the ShowerLiqRateGpm setter, and ShowerLiqRate then
    ''' divides it by the liquid volume-rate display factor.
    ''' </summary>
    Dim dblShowerLiqRateGPM As Double
    ''' <summary>
    ''' Holds Value * dm.MtoInCFac from GlobalDPForBaffleTraysIn; the four GlobalDPForBaffleTrays
    ''' getters read it through different conversion chains.
    ''' </summary>
    Dim dblGlobalDPForBaffleTraysM As Double
    Dim dblVapStaticHeadForBaffleTraysIn As Double
    Dim dblCFactorSepFtS As Double
    Dim dblPctFloodUF As Double
    ''' <summary>
    ''' Six panel results, exposed in property order as PanelA to PanelF: PanelD maps to PnlDDmtr,
    ''' PanelE to PnlDDraw and PanelF to PnlIDDraw, so the property letters do not match the field
    ''' names.
    ''' </summary>
    Dim PnlWiedA As wPnlRes
    Dim PnlWiedB As wPnlRes
    Dim PnlWiedC As wPnlRes
    Dim PnlDDmtr As wPnlRes
    Dim PnlDDraw As wPnlRes
    Dim PnlIDDraw As wPnlRes
    ''' <summary>
    ''' Four downcomer results: DcmSide maps to DcmWied, DcmCenter to DcmWiedCenter, DcmOffCenter to
    ''' DcmWiedOffCenter and DcmOffSide to DcmWiedOffside.
    ''' </summary>
    Dim DcmWied As wDcmRes
    Dim DcmWiedCenter As wDcmRes
    Dim DcmWiedOffCenter As wDcmRes
    Dim DcmWiedOffside As wDcmRes
    Dim booIsLoadPresent As Boolean
    Dim bIsDistributionError As Boolean
    Public Property intPasses() As Int16
        Get
            Return intPassesCount
        End Get
        Set(ByVal Value As Int16)
            intPassesCount = Value
        End Set
    End Property
    'FldSys
    Public Property SurfTen() As Double
        Get
            Return dblSurfTen
        End Get
        Set(ByVal Value As Double)
            dblSurfTen = Value
        End Set
    End Property
    ''' <summary>
    ''' Writes the same field as the SurfTen setter, so a value assigned through either one is what
    ''' SurfTen returns.
    ''' </summary>
    Public WriteOnly Property SetSurfTen() As Double
        Set(ByVal Value As Double)
            dblSurfTen = Value
        End Set
    End Property
    ''' <summary>
    ''' The Boolean round-trips through a Double field: setting True stores -1.0 and reads back
    ''' True, and setting False stores 0.0 and reads back False.
    ''' </summary>
    Public Property isConstLiq() As Boolean
        Get
            Return CBool(dblConstLiq)
        End Get
        Set(ByVal Value As Boolean)
            dblConstLiq = CDbl(Value)
        End Set
    End Property

    Public Property SystemFactor() As Double
        Get
            Return dblSystemFactor
        End Get
        Set(ByVal Value As Double)
            dblSystemFactor = Value
        End Set
    End Property
    Public Property isDistributionWarning() As Boolean
        Get
            Return booDistributionWarning
        End Get
        Set(ByVal Value As Boolean)
            booDistributionWarning = Value
        End Set
    End Property
    Public Property isLiquidTightConstruction() As Boolean
        Get
            Return booLiquidTightConstruction
        End Get
        Set(ByVal Value As Boolean)
            booLiquidTightConstruction = Value
        End Set
    End Property
    ''' <summary>
    ''' Converts the stored backup height using the height display factor current at read time, so
    ''' this value moves with any change in those factors.
    ''' </summary>
    Public ReadOnly Property BackupFinal() As Double
        Get
            Return BackupMFinal / dm.HeightConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' The FtS variant divides by dm.MtoFtCFac, a fixed metre-to-foot factor, while
    ''' DcmEscVelocFinalMax divides the same stored value by the velocity display factor.
    ''' </summary>
    Public ReadOnly Property DcmEscVelocFtSFinalMax() As Double
        Get
            Return DcmEscVelocMSFinalMax / dm.MtoFtCFac
        End Get
    End Property
    Public ReadOnly Property DcmEscVelocFinalMax() As Double
        Get
            Return DcmEscVelocMSFinalMax / dm.VelocityConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Same pair of conversions as the maximum escape velocity, applied to the minimum value.
    ''' </summary>
    Public ReadOnly Property DcmEscVelocFtSFinalMin() As Double
        Get
            Return DcmEscVelocMSFinalMin / dm.MtoFtCFac
        End Get
    End Property
    Public ReadOnly Property DcmEscVelocFinalMin() As Double
        Get
            Return DcmEscVelocMSFinalMin / dm.VelocityConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Both weir-load getters divide by the weir-load display factor; the second uses the load
    ''' computed without the bypass.
    ''' </summary>
    Public ReadOnly Property WeirLoad() As Double
        Get
            Return WeirLoadLMinMM / dm.WeirLoadConversionFactor
        End Get
    End Property
    Public ReadOnly Property WeirLoadWithoutBypass() As Double
        Get
            Return WeirLoadLMinMMWithoutBypass / dm.WeirLoadConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Divides by the table entry ts(475) rather than a dm factor, so this result does not follow
    ''' the display-unit factors.
    ''' </summary>
    Public ReadOnly Property LoadFtWeir() As Double
        Get
            Return WeirLoadLMinMM / Bootstrap.ConstantTable.ts(475)
        End Get
    End Property
    Public ReadOnly Property LoadFtWeirWithoutBypass() As Double
        Get
            Return WeirLoadLMinMMWithoutBypass / Bootstrap.ConstantTable.ts(475)
        End Get
    End Property
    ''' <summary>
    ''' Uses the same ts(475) divisor as LoadFtWeir, applied to the minimum weir load without the
    ''' bypass.
    ''' </summary>
    Public ReadOnly Property MinLoadFtWeirWithoutBypass() As Double
        Get
            Return MinWeirLoadLMinMMWithoutBypass / Bootstrap.ConstantTable.ts(475)
        End Get
    End Property
    ''' <summary>
    ''' Uses the same source value and the same ts(475) divisor as LoadFtWeirWithoutBypass, so both
    ''' return the same number.
    ''' </summary>
    Public ReadOnly Property WeirLoadGPMFtWithoutBypass() As Double
        Get
            Return WeirLoadLMinMMWithoutBypass / Bootstrap.ConstantTable.ts(475)
        End Get
    End Property
#Region "{compatibility}"
    ''' <summary>
    ''' Reads the field written by LoadInPrjWeir1, but the write multiplies by ts(476) while this
    ''' read divides by dm.WeirLoadConversionFactor, so the two conversions are not inverses of each
    ''' other.
    ''' </summary>
    Public ReadOnly Property PrjWeirLoad1() As Double
        Get
            Return dblPrjWeirQM3HrM / dm.WeirLoadConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Write-only, so the stored value can only be read back through PrjWeirLoad1 in display units.
    ''' </summary>
    Public WriteOnly Property LoadInPrjWeir1() As Double
        Set(ByVal Value As Double)
            dblPrjWeirQM3HrM = Value * Bootstrap.ConstantTable.ts(476)
        End Set
    End Property
    ''' <summary>
    ''' Reads the same field as MaxLoadInBtmChord but converts it with the weir-load display factor
    ''' rather than the table entry.
    ''' </summary>
    Public ReadOnly Property MaxBtmChordLoad() As Double
        Get
            Return dblMaxQM3HrM / dm.WeirLoadConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Round-trips through ts(476): setting 10 stores 10 * ts(476), and the getter divides by the
    ''' same entry and returns 10 while that entry is nonzero.
    ''' </summary>
    Public Property MaxLoadInBtmChord() As Double
        Get
            Return dblMaxQM3HrM / Bootstrap.ConstantTable.ts(476)
        End Get
        Set(ByVal Value As Double)
            dblMaxQM3HrM = Value * Bootstrap.ConstantTable.ts(476)
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Both weir-crest heights use the height display factor; the second uses the value computed
    ''' without the bypass.
    ''' </summary>
    Public ReadOnly Property HtOverWeir() As Double
        Get
            Return HtOverWeirM / dm.HeightConversionFactor
        End Get
    End Property
    Public ReadOnly Property HtOverWeirWithoutBypass() As Double
        Get
            Return HtOverWeirMWithoutBypass / dm.HeightConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' HeadLossFinal uses the height display factor, while HeadLossInFinal divides the same stored
    ''' value by dm.MtoInCFac.
    ''' </summary>
    Public ReadOnly Property HeadLossFinal() As Double
        Get
            Return HeadLossMFinal / dm.HeightConversionFactor
        End Get
    End Property
    Public ReadOnly Property HeadLossInFinal() As Double
        Get
            Return HeadLossMFinal / dm.MtoInCFac
        End Get
    End Property
    ''' <summary>
    ''' Same two conversions as HeadLossFinal and HeadLossInFinal, applied to the minimum head loss.
    ''' </summary>
    Public ReadOnly Property MinHeadLossFinal() As Double
        Get
            Return MinHeadLossMFinal / dm.HeightConversionFactor
        End Get
    End Property
    Public ReadOnly Property MinHeadLossInFinal() As Double
        Get
            Return MinHeadLossMFinal / dm.MtoInCFac
        End Get
    End Property
    ''' <summary>
    ''' The hydraulic gradient, dump height and inlet clear-liquid height all divide by the height
    ''' display factor at read time.
    ''' </summary>
    Public ReadOnly Property HydraulicGradient() As Double
        Get
            Return HydraulicGradientM / dm.HeightConversionFactor
        End Get
    End Property
    Public ReadOnly Property DumpHt() As Double
        Get
            Return DumpHtM / dm.HeightConversionFactor
        End Get
    End Property
    Public ReadOnly Property InletClearLiqHt() As Double
        Get
            Return InletClearLiqHtM / dm.HeightConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' The dry, dry-without-weep and wet pressure drops divide by the tray pressure-drop display
    ''' factor.
    ''' </summary>
    Public ReadOnly Property DryDPSFNewNoWeep() As Double
        Get
            Return DryDPSFNewNoWeepM / dm.TrayPDropConversionFactor
        End Get
    End Property
    Public ReadOnly Property DryDPSFNew() As Double
        Get
            Return DryDPSFNewM / dm.TrayPDropConversionFactor
        End Get
    End Property
    Public ReadOnly Property WetDPSFNew() As Double
        Get
            Return WetDPSFNewM / dm.TrayPDropConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Sums two values that were each divided by the same tray factor, so it equals (WetDPSFNewM +
    ''' DryDPSFNewM) / dm.TrayPDropConversionFactor.
    ''' </summary>
    Public ReadOnly Property TotalDPSFNew() As Double
        Get
            Return WetDPSFNew + DryDPSFNew
        End Get
    End Property
    ''' <summary>
    ''' Two-step conversion: dividing by dm.PDropmmHgCfac at the current liquid density, then by the
    ''' absolute pressure-drop display factor.
    ''' </summary>
    Public ReadOnly Property PDropDryAbsFinal() As Double
        Get
            Return PDropDryMFinalNoWeep / dm.PDropmmHgCfac(dblLiqDensKgM3) / dm.AbsPDropConversionFactor
        End Get
    End Property
    Public ReadOnly Property PDropDryFinalNoWeep() As Double
        Get
            Return PDropDryMFinalNoWeep / dm.TrayPDropConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' SpacingIn divides the metre value by dm.MtoInCFac; SpacingM stores and returns the value as
    ''' given.
    ''' </summary>
    Public ReadOnly Property SpacingIn() As Double
        Get
            Return dblSpacingM / dm.MtoInCFac
        End Get
    End Property
    Public Property SpacingM() As Double
        Get
            Return dblSpacingM
        End Get
        Set(ByVal Value As Double)
            dblSpacingM = Value
        End Set
    End Property
    ''' <summary>
    ''' The pressure drops from here to PDropUDFC each divide their source value by the tray
    ''' pressure-drop display factor.
    ''' </summary>
    Public ReadOnly Property PDropDryFinal() As Double
        Get
            Return PDropDryMFinal / dm.TrayPDropConversionFactor
        End Get
    End Property
    Public ReadOnly Property PDropDryFinalRef() As Double
        Get
            Return PDropDryMFinalRef / dm.TrayPDropConversionFactor
        End Get
    End Property
    Public ReadOnly Property PDropDryStd() As Double
        Get
            Return PDropDryMStd / dm.TrayPDropConversionFactor
        End Get
    End Property
    Public ReadOnly Property SlotSealFRI() As Double
        Get
            Return SlotSealFRIM / dm.TrayPDropConversionFactor
        End Get
    End Property
    Public ReadOnly Property ZeroSealPDrop() As Double
        Get
            Return ZeroSealPDropM / dm.TrayPDropConversionFactor
        End Get
    End Property
    Public ReadOnly Property PDropUDFC() As Double
        Get
            Return PDropUDFCM / dm.TrayPDropConversionFactor
        End Get
    End Property
    Public ReadOnly Property PDropFinalRef() As Double
        Get
            Return PDropMFinalRef / dm.TrayPDropConversionFactor
        End Get
    End Property
    Public ReadOnly Property PDropFinal() As Double
        Get
            Return PDropMFinal / dm.TrayPDropConversionFactor
        End Get
    End Property
    Public ReadOnly Property PDropSF() As Double
        Get
            Return PDropMSF / dm.TrayPDropConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' PDropSFAbs, PDropAbs and PDropAbsFinal follow the same two-step chain as PDropDryAbsFinal;
    ''' PDropAbs and PDropAbsFinal read the same source value.
    ''' </summary>
    Public ReadOnly Property PDropSFAbs() As Double
        Get
            Return PDropMSF / dm.PDropmmHgCfac(dblLiqDensKgM3) / dm.AbsPDropConversionFactor
        End Get
    End Property
    Public ReadOnly Property PDropAbs() As Double
        Get
            Return PDropMFinal / dm.PDropmmHgCfac(dblLiqDensKgM3) / dm.AbsPDropConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Uses the tray pressure-drop display factor, like the other tray pressure-drop values.
    ''' </summary>
    Public ReadOnly Property PDropTR123() As Double
        Get
            Return PDropMTR123 / dm.TrayPDropConversionFactor
        End Get
    End Property
    Public ReadOnly Property PDropUFAbs() As Double
        Get
            ' The stored value was multiplied by dm.PDropmmHgCfac when set, and this divides by
            ' the same call, so the two cancel only if LiqDensKgM3 is unchanged: after setting
            ' PDropUFM to 4 at density 800 and reading at 800, this returns 4 /
            ' dm.AbsPDropConversionFactor.
            Return dblPDropUFVSHAbs / dm.PDropmmHgCfac(dblLiqDensKgM3) / dm.AbsPDropConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Same chain as PDropUFAbs, each reading its own stored field.
    ''' </summary>
    Public ReadOnly Property PDrop15UFAbs() As Double
        Get
            Return dblPDrop15UFVSHAbs / dm.PDropmmHgCfac(dblLiqDensKgM3) / dm.AbsPDropConversionFactor
        End Get
    End Property
    Public ReadOnly Property PDrop35UFAbs() As Double
        Get
            Return dblPDrop35UFVSHAbs / dm.PDropmmHgCfac(dblLiqDensKgM3) / dm.AbsPDropConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Write-only; stores the value unchanged.
    ''' </summary>
    Public WriteOnly Property VapStaticHeadIn() As Double
        Set(ByVal Value As Double)
            dblVapStaticHeadSpring = Value
        End Set
    End Property
    Public ReadOnly Property PDropAbsFinal() As Double
        Get
            Return PDropMFinal / dm.PDropmmHgCfac(dblLiqDensKgM3) / dm.AbsPDropConversionFactor
        End Get
    End Property
    Public ReadOnly Property VapDesVeloc() As Double
        Get
            Return VapDesVelocM / dm.DesVelocityConversionFactor
        End Get
    End Property
    Public ReadOnly Property OverallFFactor() As Double
        Get
            Return dblOverallFFactor / dm.FFactorConversionFactor
        End Get
    End Property
    Public ReadOnly Property OverallCFactor() As Double
        Get
            Return dblOverallCFactor / dm.CFactorConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Stores the value as given; CsWeepUF applies the conversion on read.
    ''' </summary>
    Public WriteOnly Property CsWeepUFFtS() As Double
        Set(ByVal Value As Double)
            dblCsWeepUFFtS = Value
        End Set
    End Property
    ''' <summary>
    ''' Multiplies by dm.MtoFtCFac and divides by dm.CFactorConversionFactor, the same product that
    ''' CFactorFtS followed by OverallCFactor applies, except that here both steps happen on read.
    ''' </summary>
    Public ReadOnly Property CsWeepUF() As Double
        Get
            Return dblCsWeepUFFtS * dm.MtoFtCFac / dm.CFactorConversionFactor
        End Get
    End Property
    Public WriteOnly Property CsWeepUF15FtS() As Double
        Set(ByVal Value As Double)
            dblCsWeepUF15FtS = Value
        End Set
    End Property
    ''' <summary>
    ''' Same conversion as CsWeepUF, each reading its own stored field.
    ''' </summary>
    Public ReadOnly Property CsWeepUF15() As Double
        Get
            Return dblCsWeepUF15FtS * dm.MtoFtCFac / dm.CFactorConversionFactor
        End Get
    End Property
    Public WriteOnly Property CsWeepUF35FtS() As Double
        Set(ByVal Value As Double)
            dblCsWeepUF35FtS = Value
        End Set
    End Property
    Public ReadOnly Property CsWeepUF35() As Double
        Get
            Return dblCsWeepUF35FtS * dm.MtoFtCFac / dm.CFactorConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Scales by the table entry ts(477) on store; OverallFFactor then divides by the F-factor
    ''' display factor on read.
    ''' </summary>
    Public WriteOnly Property FFactorFtS() As Double
        Set(ByVal Value As Double)
            dblOverallFFactor = Value * Bootstrap.ConstantTable.ts(477)
        End Set
    End Property
    ''' <summary>
    ''' Multiplies by dm.MtoFtCFac on store, so OverallCFactor returns Value * dm.MtoFtCFac /
    ''' dm.CFactorConversionFactor.
    ''' </summary>
    Public WriteOnly Property CFactorFtS() As Double
        Set(ByVal Value As Double)
            dblOverallCFactor = Value * dm.MtoFtCFac
        End Set
    End Property

    Public Property UnitRefLights() As Double
        Get
            Return dblRefLights
        End Get
        Set(ByVal Value As Double)
            dblRefLights = Value
        End Set
    End Property
    Public Property UnitRefHeavys() As Double
        Get
            Return dblRefHeavys
        End Get
        Set(ByVal Value As Double)
            dblRefHeavys = Value
        End Set
    End Property

    'HydraulicsOK
    Public Property isHydraulicsOK() As Boolean
        Get
            Return booHydraulicsOK
        End Get
        Set(ByVal Value As Boolean)
            booHydraulicsOK = Value
        End Set
    End Property

    ''' <summary>
    ''' The reason strings are stored and returned unchanged; nothing here clears them when
    ''' isHydraulicsOK changes.
    ''' </summary>
    Public Property strWhyBalancesNotOK() As String
        Get
            Return sWhyBalancesNotOK
        End Get
        Set(ByVal Value As String)
            sWhyBalancesNotOK = Value
        End Set
    End Property
    Public Property strWhyKTDWarning() As String
        Get
            Return sWhyKTDWarning
        End Get
        Set(ByVal Value As String)
            sWhyKTDWarning = Value
        End Set
    End Property
    Public Property strWhyLoadNotOK() As String
        Get
            Return sWhyLoadNotOK
        End Get
        Set(ByVal Value As String)
            sWhyLoadNotOK = Value
        End Set
    End Property
    Public Property strWhyHydraulicsNotOK() As String
        Get
            Return sWhyHydraulicsNotOK
        End Get
        Set(ByVal Value As String)
            sWhyHydraulicsNotOK = Value
        End Set
    End Property
    ''' <summary>
    ''' Round-trips: the setter multiplies by dm.M3HtoFt3SCFac and the getter divides by it, so a
    ''' read returns the last value set while that factor is unchanged and nonzero.
    ''' </summary>
    Public Property VapLoadCFS() As Double
        Get
            Return dblVapLoadCFS / dm.M3HtoFt3SCFac
        End Get
        Set(ByVal Value As Double)
            dblVapLoadCFS = Value * dm.M3HtoFt3SCFac
        End Set
    End Property
    ''' <summary>
    ''' Returns the stored field without conversion, which means Value * dm.M3HtoFt3SCFac from the
    ''' last VapLoadCFS assignment.
    ''' </summary>
    Public ReadOnly Property VapLoadM3H() As Double
        Get
            Return dblVapLoadCFS
        End Get
    End Property
    ''' <summary>
    ''' Converts the same stored field with the vapour volume-rate display factor.
    ''' </summary>
    Public ReadOnly Property VapLoad() As Double
        Get
            Return dblVapLoadCFS / dm.VapVolRateConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' VapLoadPerValve applies the per-valve display factor, and VapLoadM3HPerValve returns the
    ''' stored field unconverted.
    ''' </summary>
    Public ReadOnly Property VapLoadPerValve() As Double
        Get
            Return dblVapLoadPerValve / dm.VapLoadConversionFactor
        End Get
    End Property
    Public ReadOnly Property VapLoadM3HPerValve() As Double
        Get
            Return dblVapLoadPerValve
        End Get
    End Property
    ''' <summary>
    ''' Round-trips through dm.M3HrtoCFMCFac in the same way as VapLoadCFS.
    ''' </summary>
    Public Property VapLoadCFMPerValve() As Double
        Get
            Return dblVapLoadPerValve / dm.M3HrtoCFMCFac
        End Get
        Set(ByVal Value As Double)
            dblVapLoadPerValve = Value * dm.M3HrtoCFMCFac
        End Set
    End Property
    ''' <summary>
    ''' Air-basis counterpart of VapLoadCFMPerValve, with the same round-trip conversion applied to
    ''' its own field.
    ''' </summary>
    Public Property VapLoadCFMPerValveAirBasis() As Double
        Get
            Return dblVapLoadPerValveAirBasis / dm.M3HrtoCFMCFac
        End Get
        Set(ByVal Value As Double)
            dblVapLoadPerValveAirBasis = Value * dm.M3HrtoCFMCFac
        End Set
    End Property
    Public ReadOnly Property VapLoadPerValveAirBasis() As Double
        Get
            Return dblVapLoadPerValveAirBasis / dm.VapLoadConversionFactor
        End Get
    End Property
    Public Property SystemLimit() As Double
        Get
            Return dblSystemLimit
        End Get
        Set(ByVal Value As Double)
            dblSystemLimit = Value
        End Set
    End Property
    Public Property SystemLimitTR125() As Double
        Get
            Return dblSystemLimitTR125
        End Get
        Set(ByVal Value As Double)
            dblSystemLimitTR125 = Value
        End Set
    End Property
    Public Property SystemLimitTR136() As Double
        Get
            Return dblSystemLimitTR136
        End Get
        Set(ByVal Value As Double)
            dblSystemLimitTR136 = Value
        End Set
    End Property
    ''' <summary>
    ''' Backs the field dblPctSystemLimit, whose name differs from this property's.
    ''' </summary>
    Public Property PctTNFFlood() As Double
        Get
            Return dblPctSystemLimit
        End Get
        Set(ByVal Value As Double)
            dblPctSystemLimit = Value
        End Set
    End Property
    Public Property VapRateKgHr() As Double
        Get
            Return dblVapRateKgHr
        End Get
        Set(ByVal Value As Double)
            dblVapRateKgHr = Value
        End Set
    End Property
    Public Property LiqRateKgHr() As Double
        Get
            Return dblLiqRateKgHr
        End Get
        Set(ByVal Value As Double)
            dblLiqRateKgHr = Value
        End Set
    End Property
    ''' <summary>
    ''' Mass rate divided by density gives volume per hour, which is then divided by table entry
    ''' ts(480); for example 3600 kg/h at 900 kg/m3 gives 4 before that divisor.
    ''' </summary>
    Public ReadOnly Property LiqRateGPM() As Double
        Get
            ' Zero density returns 0.0 instead of dividing, since a Double division by zero would
            ' produce Infinity or NaN rather than throw.
            If dblLiqDensKgM3 <> 0 Then
                Return dblLiqRateKgHr / dblLiqDensKgM3 / Bootstrap.ConstantTable.ts(480)
            Else
                Return 0.0
            End If
        End Get
    End Property
    Public Property VapDensKgM3() As Double
        Get
            Return dblVapDensKgM3
        End Get
        Set(ByVal Value As Double)
            dblVapDensKgM3 = Value
        End Set
    End Property
    ''' <summary>
    ''' Divides by dm.KgM3toLbFt3CFac; LiqDensLbFt3 applies the same factor to the liquid density.
    ''' </summary>
    Public ReadOnly Property VapDensLbFt3() As Double
        Get
            Return dblVapDensKgM3 / dm.KgM3toLbFt3CFac
        End Get
    End Property
    Public Property LiqDensKgM3() As Double
        Get
            Return dblLiqDensKgM3
        End Get
        Set(ByVal Value As Double)
            dblLiqDensKgM3 = Value
        End Set
    End Property
    Public ReadOnly Property LiqDensLbFt3() As Double
        Get
            Return dblLiqDensKgM3 / dm.KgM3toLbFt3CFac
        End Get
    End Property
    Public Property VapVisc() As Double
        Get
            Return dblVapVisc
        End Get
        Set(ByVal Value As Double)
            dblVapVisc = Value
        End Set
    End Property
    Public Property LiqVisc() As Double
        Get
            Return dblLiqVisc
        End Get
        Set(ByVal Value As Double)
            dblLiqVisc = Value
        End Set
    End Property
    ''' <summary>
    ''' Each panel property stores and returns whatever it is given; Nothing is accepted.
    ''' </summary>
    Public Property PanelA() As wPnlRes
        Get
            Return PnlWiedA
        End Get
        Set(ByVal Value As wPnlRes)
            PnlWiedA = Value
        End Set
    End Property
    Public Property PanelB() As wPnlRes
        Get
            Return PnlWiedB
        End Get
        Set(ByVal Value As wPnlRes)
            PnlWiedB = Value
        End Set
    End Property
    Public Property PanelC() As wPnlRes
        Get
            Return PnlWiedC
        End Get
        Set(ByVal Value As wPnlRes)
            PnlWiedC = Value
        End Set
    End Property
    Public Property PanelD() As wPnlRes
        Get
            Return PnlDDmtr
        End Get
        Set(ByVal Value As wPnlRes)
            PnlDDmtr = Value
        End Set
    End Property
    Public Property PanelE() As wPnlRes
        Get
            Return PnlDDraw
        End Get
        Set(ByVal Value As wPnlRes)
            PnlDDraw = Value
        End Set
    End Property
    Public Property PanelF() As wPnlRes
        Get
            Return PnlIDDraw
        End Get
        Set(ByVal Value As wPnlRes)
            PnlIDDraw = Value
        End Set
    End Property

    ''' <summary>
    ''' The four downcomer properties store and return their values as given, with no checks.
    ''' </summary>
    Public Property DcmSide() As wDcmRes
        Get
            Return DcmWied
        End Get
        Set(ByVal Value As wDcmRes)
            DcmWied = Value
        End Set
    End Property
    Public Property DcmCenter() As wDcmRes
        Get
            Return DcmWiedCenter
        End Get
        Set(ByVal Value As wDcmRes)
            DcmWiedCenter = Value
        End Set
    End Property
    Public Property DcmOffCenter() As wDcmRes
        Get
            Return DcmWiedOffCenter
        End Get
        Set(ByVal Value As wDcmRes)
            DcmWiedOffCenter = Value
        End Set
    End Property
    Public Property DcmOffSide() As wDcmRes
        Get
            Return DcmWiedOffside
        End Get
        Set(ByVal Value As wDcmRes)
            DcmWiedOffside = Value
        End Set
    End Property

    'JetFlood
    Public Property CFactorSepFtS() As Double
        Get
            Return dblCFactorSepFtS
        End Get
        Set(ByVal Value As Double)
            dblCFactorSepFtS = Value
        End Set
    End Property
    ''' <summary>
    ''' Same multiply-then-divide conversion as CsWeepUF, applied to the separation C-factor.
    ''' </summary>
    Public ReadOnly Property CFactorSep() As Double
        Get
            Return dblCFactorSepFtS * dm.MtoFtCFac / dm.CFactorConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The flood, turndown, weep and blow percentages that follow keep base, 15 and 35 variants in
    ''' separate fields, and each variant must be set on its own.
    ''' </summary>
    Public Property PctFloodUFVNIFT() As Double
        Get
            Return dblPctFloodUFVNIFT
        End Get
        Set(ByVal Value As Double)
            dblPctFloodUFVNIFT = Value
        End Set
    End Property
    Public Property PctFloodUFVNIFT15() As Double
        Get
            Return dblPctFloodUFVNIFT15
        End Get
        Set(ByVal Value As Double)
            dblPctFloodUFVNIFT15 = Value
        End Set
    End Property
    Public Property PctFloodUFVNIFT35() As Double
        Get
            Return dblPctFloodUFVNIFT35
        End Get
        Set(ByVal Value As Double)
            dblPctFloodUFVNIFT35 = Value
        End Set
    End Property
    Public Property PctFloodUFVNIFTMod() As Double
        Get
            Return dblPctFloodUFVNIFTMod
        End Get
        Set(ByVal Value As Double)
            dblPctFloodUFVNIFTMod = Value
        End Set
    End Property
    Public Property PctFloodUFVNIFTMod15() As Double
        Get
            Return dblPctFloodUFVNIFTMod15
        End Get
        Set(ByVal Value As Double)
            dblPctFloodUFVNIFTMod15 = Value
        End Set
    End Property
    Public Property PctFloodUFVNIFTMod35() As Double
        Get
            Return dblPctFloodUFVNIFTMod35
        End Get
        Set(ByVal Value As Double)
            dblPctFloodUFVNIFTMod35 = Value
        End Set
    End Property
    Public Property PctFloodLowLiquid() As Double
        Get
            Return dblPctFloodLowLiq
        End Get
        Set(ByVal Value As Double)
            dblPctFloodLowLiq = Value
        End Set
    End Property
    Public Property PctFloodUF2() As Double
        Get
            Return dblPctFloodUF2
        End Get
        Set(ByVal Value As Double)
            dblPctFloodUF2 = Value
        End Set
    End Property
    Public Property PctFloodUF215() As Double
        Get
            Return dblPctFloodUF215
        End Get
        Set(ByVal Value As Double)
            dblPctFloodUF215 = Value
        End Set
    End Property
    Public Property PctFloodUF235() As Double
        Get
            Return dblPctFloodUF235
        End Get
        Set(ByVal Value As Double)
            dblPctFloodUF235 = Value
        End Set
    End Property
    Public Property PctFloodUFDRC() As Double
        Get
            Return dblPctFloodUFDRC
        End Get
        Set(ByVal Value As Double)
            dblPctFloodUFDRC = Value
        End Set
    End Property
    Public Property PctFloodUFDRC15() As Double
        Get
            Return dblPctFloodUFDRC15
        End Get
        Set(ByVal Value As Double)
            dblPctFloodUFDRC15 = Value
        End Set
    End Property
    Public Property PctFloodUFDRC35() As Double
        Get
            Return dblPctFloodUFDRC35
        End Get
        Set(ByVal Value As Double)
            dblPctFloodUFDRC35 = Value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the Abs variants, these three divide the stored value, which keeps the PDropmmHgCfac
    ''' scaling from the setter, directly by the tray pressure-drop display factor.
    ''' </summary>
    Public ReadOnly Property PDropUF() As Double
        Get
            Return dblPDropUFVSHAbs / dm.TrayPDropConversionFactor
        End Get
    End Property
    Public ReadOnly Property PDropUF15() As Double
        Get
            Return dblPDrop15UFVSHAbs / dm.TrayPDropConversionFactor
        End Get
    End Property
    Public ReadOnly Property PDropUF35() As Double
        Get
            Return dblPDrop35UFVSHAbs / dm.TrayPDropConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' The getter returns the scaled stored value, so reading right after setting 4 yields 4 *
    ''' dm.PDropmmHgCfac(LiqDensKgM3), not 4.
    ''' </summary>
    Public Property PDropUFM() As Double
        Get
            Return dblPDropUFVSHAbs
        End Get
        Set(ByVal Value As Double)
            dblPDropUFVSHAbs = Value * dm.PDropmmHgCfac(dblLiqDensKgM3)
        End Set
    End Property
    ''' <summary>
    ''' Write-only setters for the 15 and 35 variants, using the same density-dependent scaling as
    ''' PDropUFM.
    ''' </summary>
    Public WriteOnly Property PDrop15UFM() As Double
        Set(ByVal Value As Double)
            dblPDrop15UFVSHAbs = Value * dm.PDropmmHgCfac(dblLiqDensKgM3)
        End Set
    End Property
    Public WriteOnly Property PDrop35UFM() As Double
        Set(ByVal Value As Double)
            dblPDrop35UFVSHAbs = Value * dm.PDropmmHgCfac(dblLiqDensKgM3)
        End Set
    End Property
    ''' <summary>
    ''' Returns the scaled stored value; PDropWetUFmmHg below divides that scaling back out.
    ''' </summary>
    Public ReadOnly Property PDropWetUFM() As Double
        Get
            Return dblPDropWetUFMmhg
        End Get
    End Property
    ''' <summary>
    ''' Round-trips while the liquid density is unchanged, because both directions use
    ''' dm.PDropmmHgCfac at the current LiqDensKgM3.
    ''' </summary>
    Public Property PDropWetUFmmHg() As Double
        Get
            Return dblPDropWetUFMmhg / dm.PDropmmHgCfac(dblLiqDensKgM3)
        End Get
        Set(ByVal Value As Double)
            dblPDropWetUFMmhg = Value * dm.PDropmmHgCfac(dblLiqDensKgM3)
        End Set
    End Property
    ''' <summary>
    ''' The display heights divide by the height display factor, while the ...M properties below
    ''' store and return metres unchanged.
    ''' </summary>
    Public ReadOnly Property ClearLiqHt() As Double
        Get
            Return dblClearLiqHtMUF / dm.HeightConversionFactor
        End Get
    End Property
    Public ReadOnly Property ClearLiqHt15() As Double
        Get
            Return dblClearLiqHtMUF15 / dm.HeightConversionFactor
        End Get
    End Property
    Public ReadOnly Property ClearLiqHt35() As Double
        Get
            Return dblClearLiqHtMUF35 / dm.HeightConversionFactor
        End Get
    End Property
    Public Property ClearLiqHtM() As Double
        Get
            Return dblClearLiqHtMUF
        End Get
        Set(ByVal Value As Double)
            dblClearLiqHtMUF = Value
        End Set
    End Property
    Public Property ClearLiqHtM15() As Double
        Get
            Return dblClearLiqHtMUF15
        End Get
        Set(ByVal Value As Double)
            dblClearLiqHtMUF15 = Value
        End Set
    End Property
    Public Property ClearLiqHtM35() As Double
        Get
            Return dblClearLiqHtMUF35
        End Get
        Set(ByVal Value As Double)
            dblClearLiqHtMUF35 = Value
        End Set
    End Property
    Public Property PctTurnDownUF() As Double
        Get
            Return dblPctTurnDownUF
        End Get
        Set(ByVal Value As Double)
            dblPctTurnDownUF = Value
        End Set
    End Property
    Public Property PctTurnDownUF15() As Double
        Get
            Return dblPctTurnDownUF15
        End Get
        Set(ByVal Value As Double)
            dblPctTurnDownUF15 = Value
        End Set
    End Property
    Public Property PctTurnDownUF35() As Double
        Get
            Return dblPctTurnDownUF35
        End Get
        Set(ByVal Value As Double)
            dblPctTurnDownUF35 = Value
        End Set
    End Property
    Public Property PctWeepLowLiquid() As Double
        Get
            Return dblPctWeepLowLiq
        End Get
        Set(ByVal Value As Double)
            dblPctWeepLowLiq = Value
        End Set
    End Property
    Public Property PctWeepUF() As Double
        Get
            Return dblPctWeepUF
        End Get
        Set(ByVal Value As Double)
            dblPctWeepUF = Value
        End Set
    End Property
    Public Property PctWeepUF15() As Double
        Get
            Return dblPctWeepUF15
        End Get
        Set(ByVal Value As Double)
            dblPctWeepUF15 = Value
        End Set
    End Property
    Public Property PctWeepUF35() As Double
        Get
            Return dblPctWeepUF35
        End Get
        Set(ByVal Value As Double)
            dblPctWeepUF35 = Value
        End Set
    End Property
    Public Property PctBlowUF() As Double
        Get
            Return dblPctBlowUF
        End Get
        Set(ByVal Value As Double)
            dblPctBlowUF = Value
        End Set
    End Property
    Public Property PctBlowVNIFT() As Double
        Get
            Return dblPctBlowVNIFT
        End Get
        Set(ByVal Value As Double)
            dblPctBlowVNIFT = Value
        End Set
    End Property
    ''' <summary>
    ''' Converts with the liquid-load display factor; LiqLoadUFMHr stores and returns the raw value.
    ''' </summary>
    Public ReadOnly Property LiqLoadUF() As Double
        Get
            Return dblLiqLoadUFMHr / dm.LiqLoadConversionFactor
        End Get
    End Property
    Public Property LiqLoadUFMHr() As Double
        Get
            Return dblLiqLoadUFMHr
        End Get
        Set(ByVal Value As Double)
            dblLiqLoadUFMHr = Value
        End Set
    End Property
    ''' <summary>
    ''' The louver load is stored raw through its write-only setter and converted with the liquid
    ''' volume-rate display factor on read.
    ''' </summary>
    Public ReadOnly Property LiqLoadLouverUF() As Double
        Get
            Return dblLiqLoadLouverUFM3Hr / dm.LiqVolRateConversionFactor
        End Get
    End Property
    Public WriteOnly Property LiqLoadLouverUFM3Hr() As Double
        Set(ByVal Value As Double)
            dblLiqLoadLouverUFM3Hr = Value
        End Set
    End Property
    ''' <summary>
    ''' The annular F-factor is stored raw and divided by the F-factor display factor on read.
    ''' </summary>
    Public ReadOnly Property AnnularFFactor() As Double
        Get
            Return dblAnnularFFactorMS / dm.FFactorConversionFactor
        End Get
    End Property
    Public WriteOnly Property AnnularFFactorMS() As Double
        Set(ByVal Value As Double)
            dblAnnularFFactorMS = Value
        End Set
    End Property
    ''' <summary>
    ''' The cylinder vapour load is stored raw and divided by the vapour volume-rate display factor
    ''' on read.
    ''' </summary>
    Public ReadOnly Property VapLoadCylUF() As Double
        Get
            Return dblVapLoadCylUFM3Hr / dm.VapVolRateConversionFactor
        End Get
    End Property
    Public WriteOnly Property VapLoadCylUFM3Hr() As Double
        Set(ByVal Value As Double)
            dblVapLoadCylUFM3Hr = Value
        End Set
    End Property
    ''' <summary>
    ''' Not symmetric: the setter stores the raw value but the getter divides by the liquid
    ''' volume-rate display factor, so a read returns Value / that factor.
    ''' </summary>
    Public Property LiqLoadCylUF() As Double
        Get
            Return dblLiqLoadCylUFM3Hr / dm.LiqVolRateConversionFactor
        End Get
        Set(ByVal Value As Double)
            dblLiqLoadCylUFM3Hr = Value
        End Set
    End Property
    ''' <summary>
    ''' Reads the same field as LiqLoadCylUF but divides by dm.M3HrtoGPMCFac instead.
    ''' </summary>
    Public ReadOnly Property LiqLoadCylUFGpm() As Double
        Get
            Return dblLiqLoadCylUFM3Hr / dm.M3HrtoGPMCFac
        End Get
    End Property
    Public Property isDistributionError() As Boolean
        Get
            Return bIsDistributionError
        End Get
        Set(ByVal Value As Boolean)
            bIsDistributionError = Value
        End Set
    End Property
    Public WriteOnly Property VuDCUFMS() As Double
        Set(ByVal Value As Double)
            dblVuDCUFMS = Value
        End Set
    End Property
    ''' <summary>
    ''' VuDCUF and DCInletVelocity each divide their stored velocity by the velocity display factor.
    ''' </summary>
    Public ReadOnly Property VuDCUF() As Double
        Get
            Return dblVuDCUFMS / dm.VelocityConversionFactor
        End Get
    End Property
    Public WriteOnly Property DCInletVelocityMS() As Double
        Set(ByVal Value As Double)
            dblDCInletVelocityMS = Value
        End Set
    End Property
    Public ReadOnly Property DCInletVelocity() As Double
        Get
            Return dblDCInletVelocityMS / dm.VelocityConversionFactor
        End Get
    End Property
    Public WriteOnly Property Zone1LiqHeadIn() As Double
        Set(ByVal Value As Double)
            dblZone1LiqHeadIn = Value
        End Set
    End Property
    ''' <summary>
    ''' The stored value is multiplied by dm.MtoInCFac and then divided by the height factor, so a
    ''' stored 2 reads as 2 * MtoInCFac / HeightConversionFactor; zones 2 and 3 follow the same
    ''' steps.
    ''' </summary>
    Public ReadOnly Property Zone1LiqHead() As Double
        Get
            Return dblZone1LiqHeadIn * dm.MtoInCFac / dm.HeightConversionFactor
        End Get
    End Property
    Public WriteOnly Property Zone2LiqHeadIn() As Double
        Set(ByVal Value As Double)
            dblZone2LiqHeadIn = Value
        End Set
    End Property
    Public ReadOnly Property Zone2LiqHead() As Double
        Get
            Return dblZone2LiqHeadIn * dm.MtoInCFac / dm.HeightConversionFactor
        End Get
    End Property
    Public WriteOnly Property Zone3LiqHeadIn() As Double
        Set(ByVal Value As Double)
            dblZone3LiqHeadIn = Value
        End Set
    End Property
    Public ReadOnly Property Zone3LiqHead() As Double
        Get
            Return dblZone3LiqHeadIn * dm.MtoInCFac / dm.HeightConversionFactor
        End Get
    End Property
    Public Property PctDCFloodUF() As Double
        Get
            Return dblPctDCFloodUF
        End Get
        Set(ByVal Value As Double)
            dblPctDCFloodUF = Value
        End Set
    End Property
    ''' <summary>
    ''' Undoes the setter's density scaling, adds the vapour static head in the same unit, then
    ''' applies the absolute factor: with PDropUFM set to 5 and unchanged density, a call with 2
    ''' returns 7 / dm.AbsPDropConversionFactor.
    ''' </summary>
    Public Function PDropUFVSHAbs(ByVal VSHmmHg As Double) As Double
        Return (dblPDropUFVSHAbs / dm.PDropmmHgCfac(dblLiqDensKgM3) + VSHmmHg) / dm.AbsPDropConversionFactor
    End Function
    ''' <summary>
    ''' Same calculation as PDropUFVSHAbs, using the 15 variant's field; PDropUFVSHAbs35 uses the 35
    ''' variant's field.
    ''' </summary>
    Public Function PDropUFVSHAbs15(ByVal VSHmmHg As Double) As Double
        Return (dblPDrop15UFVSHAbs / dm.PDropmmHgCfac(dblLiqDensKgM3) + VSHmmHg) / dm.AbsPDropConversionFactor
    End Function
    Public Function PDropUFVSHAbs35(ByVal VSHmmHg As Double) As Double
        Return (dblPDrop35UFVSHAbs / dm.PDropmmHgCfac(dblLiqDensKgM3) + VSHmmHg) / dm.AbsPDropConversionFactor
    End Function

    Public Property PctShowerLiqRate() As Double
        Get
            Return dblPctShowerLiqRate
        End Get
        Set(ByVal Value As Double)
            dblPctShowerLiqRate = Value
        End Set
    End Property
    ''' <summary>
    ''' Divides the stored Value * M3HrtoGPMCFac by the liquid volume-rate display factor.
    ''' </summary>
    Public ReadOnly Property ShowerLiqRate() As Double
        Get
            Return dblShowerLiqRateGPM / dm.LiqVolRateConversionFactor
        End Get
    End Property
    Public WriteOnly Property ShowerLiqRateGpm() As Double
        Set(ByVal Value As Double)
            dblShowerLiqRateGPM = Value * dm.M3HrtoGPMCFac
        End Set
    End Property
    Public WriteOnly Property GlobalDPForBaffleTraysIn() As Double
        Set(ByVal Value As Double)
            dblGlobalDPForBaffleTraysM = Value * dm.MtoInCFac
        End Set
    End Property
    Public ReadOnly Property GlobalDPForBaffleTraysM() As Double
        Get
            Return dblGlobalDPForBaffleTraysM
        End Get
    End Property
    ''' <summary>
    ''' Tray-unit view of the stored value, with no density step.
    ''' </summary>
    Public ReadOnly Property GlobalDPForBaffleTrays() As Double
        Get
            Return dblGlobalDPForBaffleTraysM / dm.TrayPDropConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Same two-step absolute chain as PDropDryAbsFinal.
    ''' </summary>
    Public ReadOnly Property GlobalDPForBaffleTraysAbs() As Double
        Get
            Return dblGlobalDPForBaffleTraysM / dm.PDropmmHgCfac(dblLiqDensKgM3) / dm.AbsPDropConversionFactor
        End Get
    End Property
    Public WriteOnly Property VSHForBaffleTraysIn() As Double
        Set(ByVal Value As Double)
            dblVapStaticHeadForBaffleTraysIn = Value
        End Set
    End Property
    ''' <summary>
    ''' Adds the baffle-tray vapour static head, scaled by ts(482) / ts(481), to the
    ''' density-adjusted pressure drop, and divides the sum by the absolute display factor, in the
    ''' same way as PDropUFVSHAbs.
    ''' </summary>
    Public ReadOnly Property GlobalDPForBaffleTraysVSH() As Double
        Get
            Return (dblGlobalDPForBaffleTraysM / dm.PDropmmHgCfac(dblLiqDensKgM3) + dblVapStaticHeadForBaffleTraysIn / Bootstrap.ConstantTable.ts(481) * Bootstrap.ConstantTable.ts(482)) / dm.AbsPDropConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' An explicit assignment of 0 cannot be told apart from an unset value, so it reads back as
    ''' ts(14); this property and the three that follow all return that same entry.
    ''' </summary>
    Public Property PctMinVapRate() As Double
        Get
            If dblPctVpRtMin = 0 Then
                Return Bootstrap.ConstantTable.ts(14)
            Else
                Return dblPctVpRtMin
            End If
        End Get
        Set(ByVal Value As Double)
            dblPctVpRtMin = Value
        End Set
    End Property
    Public Property PctMaxVapRate() As Double
        Get
            ' Zero counts as "not set" and returns the table default, as in PctMinVapRate.
            If dblPctVpRtMax = 0 Then
                Return Bootstrap.ConstantTable.ts(14)
            Else
                Return dblPctVpRtMax
            End If
        End Get
        Set(ByVal Value As Double)
            dblPctVpRtMax = Value
        End Set
    End Property
    ''' <summary>
    ''' The same zero fallback to ts(14) applies to the liquid-rate limits.
    ''' </summary>
    Public Property PctMinLiqRate() As Double
        Get
            If dblPctLiqRtMin = 0 Then
                Return Bootstrap.ConstantTable.ts(14)
            Else
                Return dblPctLiqRtMin
            End If
        End Get
        Set(ByVal Value As Double)
            dblPctLiqRtMin = Value
        End Set
    End Property
    Public Property PctMaxLiqRate() As Double
        Get
            If dblPctLiqRtMax = 0 Then
                Return Bootstrap.ConstantTable.ts(14)
            Else
                Return dblPctLiqRtMax
            End If
        End Get
        Set(ByVal Value As Double)
            dblPctLiqRtMax = Value
        End Set
    End Property
    Public Property PctFloodUF() As Double
        Get
            Return dblPctFloodUF
        End Get
        Set(ByVal Value As Double)
            dblPctFloodUF = Value
        End Set
    End Property
    ''' <summary>
    ''' Writes the same field with the same scaling as the PDropUFM setter, so whichever of the two
    ''' was assigned last determines the value.
    ''' </summary>
    Public WriteOnly Property PDropUFMMHg() As Double
        Set(ByVal Value As Double)
            dblPDropUFVSHAbs = Value * dm.PDropmmHgCfac(dblLiqDensKgM3)
        End Set
    End Property
    Public Property isLoadPresent() As Boolean
        Get
            Return booIsLoadPresent
        End Get
        Set(ByVal Value As Boolean)
            booIsLoadPresent = Value
        End Set
    End Property
    ''' <summary>
    ''' VB's And does not short-circuit, so both checks are evaluated; the result is True when
    ''' either one is False.
    ''' </summary>
    Public ReadOnly Property isErrorInResults() As Boolean
        Get
            Return Not (isJetFldOK And isUnitRefLightsOK)
        End Get
    End Property
    ''' <summary>
    ''' True when any of the six checks fails; Me(isPrefVersion) reads the class's default indexed
    ''' property with the same flag that is passed to isPDropDryOK, and all six are evaluated
    ''' because And does not short-circuit.
    ''' </summary>
    Public ReadOnly Property isWarning(ByVal isPrefVersion As Boolean) As Boolean
        Get
            Return Not (isPctJetFldOK And isPctDcmFldOK And isWeirLoadOK And Me(isPrefVersion) And ispctBlowRateOK And isPDropDryOK(isPrefVersion))
        End Get
    End Property
End Class
End Namespace
