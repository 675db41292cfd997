Partial Class frmGlobalMenus
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.cmnuFPHC0 = New System.Windows.Forms.MenuItem
        Me.cmnuFPHC1 = New System.Windows.Forms.MenuItem
        Me.cmnuFPHC2 = New System.Windows.Forms.MenuItem
        Me.cmnuFPHC3 = New System.Windows.Forms.MenuItem
        Me.cmnuFPHC4 = New System.Windows.Forms.MenuItem
        Me.cmnuFPHC5 = New System.Windows.Forms.MenuItem
        Me.cmnuFPHC6 = New System.Windows.Forms.MenuItem
        Me.cmnuFPHC7 = New System.Windows.Forms.MenuItem
        Me.cmnuFPHC8 = New System.Windows.Forms.MenuItem
        Me.cmnuFPHC11 = New System.Windows.Forms.MenuItem
        Me.cmnuFPHC12 = New System.Windows.Forms.MenuItem
        Me.cmnuFPHC14 = New System.Windows.Forms.MenuItem
        Me.cmnuFPHC16 = New System.Windows.Forms.MenuItem
        Me.cmnuFPHC17 = New System.Windows.Forms.MenuItem
        Me.cmnuISP0 = New System.Windows.Forms.MenuItem
        Me.cmnuISP1 = New System.Windows.Forms.MenuItem
        Me.cmnuISP2 = New System.Windows.Forms.MenuItem
        Me.cmnuISP3 = New System.Windows.Forms.MenuItem
        Me.cmnuISP4 = New System.Windows.Forms.MenuItem
        Me.cmnuISP5 = New System.Windows.Forms.MenuItem
        Me.cmnuISP6 = New System.Windows.Forms.MenuItem
        Me.cmnuFP0 = New System.Windows.Forms.MenuItem
        Me.cmnuFP1 = New System.Windows.Forms.MenuItem
        Me.cmnuFP2 = New System.Windows.Forms.MenuItem
        Me.cmnuFP3 = New System.Windows.Forms.MenuItem
        Me.cmnuFP4 = New System.Windows.Forms.MenuItem
        Me.cmnuFP5 = New System.Windows.Forms.MenuItem
        Me.cmnuFP6 = New System.Windows.Forms.MenuItem
        Me.cmnuFP7 = New System.Windows.Forms.MenuItem
        Me.cmnuFP8 = New System.Windows.Forms.MenuItem
        Me.cmnuFP9 = New System.Windows.Forms.MenuItem
        Me.cmnuFP10 = New System.Windows.Forms.MenuItem
        Me.cmnuFP11 = New System.Windows.Forms.MenuItem
        Me.cmnuFP12 = New System.Windows.Forms.MenuItem
        Me.cmnuFP13 = New System.Windows.Forms.MenuItem
        Me.cmnuFP14 = New System.Windows.Forms.MenuItem
        Me.cmnuFP15 = New System.Windows.Forms.MenuItem
        Me.cmnuFP16 = New System.Windows.Forms.MenuItem
        Me.cmnuFP17 = New System.Windows.Forms.MenuItem
        Me.cmnuFP18 = New System.Windows.Forms.MenuItem
        Me.cmnuFP19 = New System.Windows.Forms.MenuItem
        Me.cmnuFP20 = New System.Windows.Forms.MenuItem
        Me.cmnuFP21 = New System.Windows.Forms.MenuItem
        Me.cmnuFP22 = New System.Windows.Forms.MenuItem
        Me.cmnuFPS0 = New System.Windows.Forms.MenuItem
        Me.cmnuFPS1 = New System.Windows.Forms.MenuItem
        Me.cmnuFPS2 = New System.Windows.Forms.MenuItem
        Me.cmnuFPS3 = New System.Windows.Forms.MenuItem
        Me.cmnuFPS4 = New System.Windows.Forms.MenuItem
        Me.cmnuFPS5 = New System.Windows.Forms.MenuItem
        Me.cmnuFPS6 = New System.Windows.Forms.MenuItem
        Me.cmnuFPS7 = New System.Windows.Forms.MenuItem
        Me.cmnuGP0 = New System.Windows.Forms.MenuItem
        Me.cmnuGP1 = New System.Windows.Forms.MenuItem
        Me.cmnuGP2 = New System.Windows.Forms.MenuItem
        Me.cmnuGP3 = New System.Windows.Forms.MenuItem
        Me.cmnuGP4 = New System.Windows.Forms.MenuItem
        Me.cmnuGP5 = New System.Windows.Forms.MenuItem
        Me.cmnuGP6 = New System.Windows.Forms.MenuItem
        Me.cmnuGP7 = New System.Windows.Forms.MenuItem
        Me.cmnuGP8 = New System.Windows.Forms.MenuItem
        Me.cmnuGP9 = New System.Windows.Forms.MenuItem
        Me.cmnuFGrid0 = New System.Windows.Forms.MenuItem
        Me.cmnuFGrid1 = New System.Windows.Forms.MenuItem
        Me.cmnuFGrid2 = New System.Windows.Forms.MenuItem
        Me.cmnuFGrid3 = New System.Windows.Forms.MenuItem
        Me.cmnuFGrid4 = New System.Windows.Forms.MenuItem
        Me.cmnuFGrid5 = New System.Windows.Forms.MenuItem
        Me.cmnuIMTP0 = New System.Windows.Forms.MenuItem
        Me.cmnuIMTP1 = New System.Windows.Forms.MenuItem
        Me.cmnuIMTP2 = New System.Windows.Forms.MenuItem
        Me.cmnuIMTP3 = New System.Windows.Forms.MenuItem
        Me.cmnuIMTP4 = New System.Windows.Forms.MenuItem
        Me.cmnuIMTP5 = New System.Windows.Forms.MenuItem
        Me.cmnuCMR0 = New System.Windows.Forms.MenuItem
        Me.cmnuCMR1 = New System.Windows.Forms.MenuItem
        Me.cmnuCMR2 = New System.Windows.Forms.MenuItem
        Me.cmnuCMR3 = New System.Windows.Forms.MenuItem
        Me.cmnuCMR4 = New System.Windows.Forms.MenuItem
        Me.cmnuCMR5 = New System.Windows.Forms.MenuItem
        Me.cmnuCMR6 = New System.Windows.Forms.MenuItem
        Me.cmnuCMR7 = New System.Windows.Forms.MenuItem
        Me.cmnuCMR8 = New System.Windows.Forms.MenuItem
        Me.cmnuCMR9 = New System.Windows.Forms.MenuItem
        Me.cmnuCMR10 = New System.Windows.Forms.MenuItem
        Me.cmnuCMR11 = New System.Windows.Forms.MenuItem
        Me.cmnuCMR12 = New System.Windows.Forms.MenuItem
        Me.cmnuCMR13 = New System.Windows.Forms.MenuItem
        Me.cmnuCMR14 = New System.Windows.Forms.MenuItem
        Me.cmnuCMR15 = New System.Windows.Forms.MenuItem
        Me.cmnuBetaRings0 = New System.Windows.Forms.MenuItem
        Me.cmnuBetaRings1 = New System.Windows.Forms.MenuItem
        Me.cmnuBetaRings2 = New System.Windows.Forms.MenuItem
        Me.cmnuBetaRings3 = New System.Windows.Forms.MenuItem
        Me.cmnuBetaRings4 = New System.Windows.Forms.MenuItem
        Me.cmnuBetaRings5 = New System.Windows.Forms.MenuItem
        Me.cmnuBetaRings6 = New System.Windows.Forms.MenuItem
        Me.cmnuHyPak0 = New System.Windows.Forms.MenuItem
        Me.cmnuHyPak1 = New System.Windows.Forms.MenuItem
        Me.cmnuHyPak2 = New System.Windows.Forms.MenuItem
        Me.cmnuHyPak3 = New System.Windows.Forms.MenuItem
        Me.cmnuFR0 = New System.Windows.Forms.MenuItem
        Me.cmnuFR1 = New System.Windows.Forms.MenuItem
        Me.cmnuFR2 = New System.Windows.Forms.MenuItem
        Me.cmnuFR3 = New System.Windows.Forms.MenuItem
        Me.cmnuFR4 = New System.Windows.Forms.MenuItem
        Me.cmnuFR5 = New System.Windows.Forms.MenuItem
        Me.cmnuFR6 = New System.Windows.Forms.MenuItem
        Me.cmnuFR7 = New System.Windows.Forms.MenuItem
        Me.cmnuFR8 = New System.Windows.Forms.MenuItem
        Me.cmnuFR9 = New System.Windows.Forms.MenuItem
        Me.cmnuFr10 = New System.Windows.Forms.MenuItem
        Me.cmnuFr11 = New System.Windows.Forms.MenuItem
        Me.cmnuIS0 = New System.Windows.Forms.MenuItem
        Me.cmnuIS1 = New System.Windows.Forms.MenuItem
        Me.cmnuIS2 = New System.Windows.Forms.MenuItem
        Me.cmnuFM0 = New System.Windows.Forms.MenuItem
        Me.cmnuFM1 = New System.Windows.Forms.MenuItem
        Me.cmnuFM2 = New System.Windows.Forms.MenuItem
        Me.cmnuFM3 = New System.Windows.Forms.MenuItem
        Me.cmnuFRC0 = New System.Windows.Forms.MenuItem
        Me.cmnuFRC1 = New System.Windows.Forms.MenuItem
        Me.cmnuFRC2 = New System.Windows.Forms.MenuItem
        Me.cmnuFS0 = New System.Windows.Forms.MenuItem
        Me.cmnuFS1 = New System.Windows.Forms.MenuItem
        Me.cmnuFS2 = New System.Windows.Forms.MenuItem
        Me.cmnuFS3 = New System.Windows.Forms.MenuItem
        Me.cmnuFS4 = New System.Windows.Forms.MenuItem
        Me.cmnuFS5 = New System.Windows.Forms.MenuItem
        Me.cmnuFS6 = New System.Windows.Forms.MenuItem
        Me.cmnuFS7 = New System.Windows.Forms.MenuItem
        Me.cmnuCMRC0 = New System.Windows.Forms.MenuItem
        Me.cmnuCMRC1 = New System.Windows.Forms.MenuItem
        Me.cmnuCMRC2 = New System.Windows.Forms.MenuItem
        Me.cmnuCMRC3 = New System.Windows.Forms.MenuItem
        Me.cmnuComp0 = New System.Windows.Forms.MenuItem
        Me.cmnuComp1 = New System.Windows.Forms.MenuItem
        Me.cmnuComp2 = New System.Windows.Forms.MenuItem
        Me.cmnuComp3 = New System.Windows.Forms.MenuItem
        Me.cmnuComp4 = New System.Windows.Forms.MenuItem
        Me.cmnuComp5 = New System.Windows.Forms.MenuItem
        Me.cmnuComp6 = New System.Windows.Forms.MenuItem
        Me.cmnuComp7 = New System.Windows.Forms.MenuItem
        Me.cmnuComp8 = New System.Windows.Forms.MenuItem
        Me.cmnuComp9 = New System.Windows.Forms.MenuItem
        Me.cmnuComp10 = New System.Windows.Forms.MenuItem
        Me.cmnuComp11 = New System.Windows.Forms.MenuItem
        Me.cmnuAmine0 = New System.Windows.Forms.MenuItem
        Me.cmnuAmine1 = New System.Windows.Forms.MenuItem
        Me.cmnuAmine2 = New System.Windows.Forms.MenuItem
        Me.cmnuAmine3 = New System.Windows.Forms.MenuItem
        Me.cmnuAmine4 = New System.Windows.Forms.MenuItem
        Me.cmnuAmine5 = New System.Windows.Forms.MenuItem
        Me.cmnuAmine6 = New System.Windows.Forms.MenuItem
        Me.cmnuAmine7 = New System.Windows.Forms.MenuItem
        Me.cmnuAmine8 = New System.Windows.Forms.MenuItem
        Me.cmnuAmine9 = New System.Windows.Forms.MenuItem
        Me.cmnuAmine10 = New System.Windows.Forms.MenuItem
        Me.cmnuAmine11 = New System.Windows.Forms.MenuItem
        Me.cmnuAmine12 = New System.Windows.Forms.MenuItem
        Me.cmnuAmine13 = New System.Windows.Forms.MenuItem
        Me.cmnuAmine14 = New System.Windows.Forms.MenuItem
        Me.cmnuAmine15 = New System.Windows.Forms.MenuItem
        Me.cmnuAmine16 = New System.Windows.Forms.MenuItem
        Me.cmnuPackType = New System.Windows.Forms.ContextMenu
        Me.cmnuStructuredMain = New System.Windows.Forms.MenuItem
        Me.cmnuFPHCMain = New System.Windows.Forms.MenuItem
        Me.cmnuFPHCMetal = New System.Windows.Forms.MenuItem
        Me.cmnuFPHC19 = New System.Windows.Forms.MenuItem
        Me.cmnuFPHC18 = New System.Windows.Forms.MenuItem
        Me.cmnuFPHC9 = New System.Windows.Forms.MenuItem
        Me.cmnuFPHC10 = New System.Windows.Forms.MenuItem
        Me.cmnuFPHC13 = New System.Windows.Forms.MenuItem
        Me.cmnuFPHCPlastic = New System.Windows.Forms.MenuItem
        Me.cmnuFPHC15 = New System.Windows.Forms.MenuItem
        Me.cmnuISPMain = New System.Windows.Forms.MenuItem
        Me.cmnuFPMain = New System.Windows.Forms.MenuItem
        Me.cmnuFPMetal = New System.Windows.Forms.MenuItem
        Me.cmnuFPPlastic = New System.Windows.Forms.MenuItem
        Me.cmnuFP23 = New System.Windows.Forms.MenuItem
        Me.cmnuFPSMain = New System.Windows.Forms.MenuItem
        Me.cmnuWireGauze = New System.Windows.Forms.MenuItem
        Me.cmnuWireGauzeBX = New System.Windows.Forms.MenuItem
        Me.cmnuWireGauzeBXHC = New System.Windows.Forms.MenuItem
        Me.cmnuWireGauzeAX = New System.Windows.Forms.MenuItem
        Me.cmnuKatamax = New System.Windows.Forms.MenuItem
        Me.cmnuGPMain = New System.Windows.Forms.MenuItem
        Me.cmnuGridMain = New System.Windows.Forms.MenuItem
        Me.cmnuProfluxMain = New System.Windows.Forms.MenuItem
        Me.cmnuProflux0 = New System.Windows.Forms.MenuItem
        Me.cmnuProflux1 = New System.Windows.Forms.MenuItem
        Me.cmnuProflux2 = New System.Windows.Forms.MenuItem
        Me.cmnuFGridMain = New System.Windows.Forms.MenuItem
        Me.cmnuGGridMain = New System.Windows.Forms.MenuItem
        Me.cmnuEF25A = New System.Windows.Forms.MenuItem
        Me.cmnuEF300 = New System.Windows.Forms.MenuItem
        Me.cmnuGGrid0 = New System.Windows.Forms.MenuItem
        Me.cmnuRandomMain = New System.Windows.Forms.MenuItem
        Me.cmnuIntaloxUltraMain = New System.Windows.Forms.MenuItem
        Me.cmnuIntaloxUltraN = New System.Windows.Forms.MenuItem
        Me.cmnuIntaloxUltraT = New System.Windows.Forms.MenuItem
        Me.cmnuIntaloxUltraA = New System.Windows.Forms.MenuItem
        Me.cmnuIntaloxUltraL = New System.Windows.Forms.MenuItem
        Me.cmnuIntaloxUltraO = New System.Windows.Forms.MenuItem
        Me.cmnuIntaloxUltraX = New System.Windows.Forms.MenuItem
        Me.cmnuIMTPMain = New System.Windows.Forms.MenuItem
        Me.cmnuCMRMain = New System.Windows.Forms.MenuItem
        Me.cmnuCMRMetal = New System.Windows.Forms.MenuItem
        Me.cmnuCMRPlastic = New System.Windows.Forms.MenuItem
        Me.cmnuBetaRingsMain = New System.Windows.Forms.MenuItem
        Me.cmnuBetaRingsMetal = New System.Windows.Forms.MenuItem
        Me.cmnuBetaRingsPlastic = New System.Windows.Forms.MenuItem
        Me.cmnuHyPakMain = New System.Windows.Forms.MenuItem
        Me.cmnuFRMain = New System.Windows.Forms.MenuItem
        Me.cmnuFRMetal = New System.Windows.Forms.MenuItem
        Me.cmnuFRPlastic = New System.Windows.Forms.MenuItem
        Me.cmnuSnowFlake = New System.Windows.Forms.MenuItem
        Me.cmnuISMain = New System.Windows.Forms.MenuItem
        Me.cmnuFMMain = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.cmnuAmineMain = New System.Windows.Forms.MenuItem
        Me.cmnuAmineMetal = New System.Windows.Forms.MenuItem
        Me.cmnuAminePlastic = New System.Windows.Forms.MenuItem
        Me.cmnuAmineCeramic = New System.Windows.Forms.MenuItem
        Me.cmnuCeramicMain = New System.Windows.Forms.MenuItem
        Me.cmnuFRCMain = New System.Windows.Forms.MenuItem
        Me.cmnuFSMain = New System.Windows.Forms.MenuItem
        Me.cmnuFSLPDMain = New System.Windows.Forms.MenuItem
        Me.cmnuCMRCMain = New System.Windows.Forms.MenuItem
        Me.cmnuPFactorLine = New System.Windows.Forms.MenuItem
        Me.cmnuPFactor = New System.Windows.Forms.MenuItem
        Me.cmnuCompMain = New System.Windows.Forms.MenuItem
        Me.cmnuCompMetal = New System.Windows.Forms.MenuItem
        Me.cmnuCompPlastic = New System.Windows.Forms.MenuItem
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.cmnuProductCategory = New System.Windows.Forms.ContextMenu
        Me.cmnuKGVMain = New System.Windows.Forms.MenuItem
        Me.cmnuVI = New System.Windows.Forms.MenuItem
        Me.cmnuV0 = New System.Windows.Forms.MenuItem
        Me.cmnuV1 = New System.Windows.Forms.MenuItem
        Me.cmnuV2 = New System.Windows.Forms.MenuItem
        Me.cmnuV3 = New System.Windows.Forms.MenuItem
        Me.cmnuV03 = New System.Windows.Forms.MenuItem
        Me.cmnuV04 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.cmnuV4 = New System.Windows.Forms.MenuItem
        Me.cmnuV5 = New System.Windows.Forms.MenuItem
        Me.cmnuV6 = New System.Windows.Forms.MenuItem
        Me.cmnuV06 = New System.Windows.Forms.MenuItem
        Me.cmnuV07 = New System.Windows.Forms.MenuItem
        Me.cmnuV08 = New System.Windows.Forms.MenuItem
        Me.cmnuV09 = New System.Windows.Forms.MenuItem
        Me.cmnuVVIII = New System.Windows.Forms.MenuItem
        Me.cmnuV7 = New System.Windows.Forms.MenuItem
        Me.cmnuV8 = New System.Windows.Forms.MenuItem
        Me.cmnuV9 = New System.Windows.Forms.MenuItem
        Me.cmnuV10 = New System.Windows.Forms.MenuItem
        Me.cmnuV11 = New System.Windows.Forms.MenuItem
        Me.cmnuV12 = New System.Windows.Forms.MenuItem
        Me.cmnuV13 = New System.Windows.Forms.MenuItem
        Me.cmnuV14 = New System.Windows.Forms.MenuItem
        Me.cmnuV15 = New System.Windows.Forms.MenuItem
        Me.cmnuV16 = New System.Windows.Forms.MenuItem
        Me.cmnuV17 = New System.Windows.Forms.MenuItem
        Me.cmnuV18 = New System.Windows.Forms.MenuItem
        Me.cmnuV19 = New System.Windows.Forms.MenuItem
        Me.cmnuV20 = New System.Windows.Forms.MenuItem
        Me.cmnuV21 = New System.Windows.Forms.MenuItem
        Me.cmnuV22 = New System.Windows.Forms.MenuItem
        Me.cmnuV23 = New System.Windows.Forms.MenuItem
        Me.cmnuV24 = New System.Windows.Forms.MenuItem
        Me.cmnuV034 = New System.Windows.Forms.MenuItem
        Me.cmnuV026 = New System.Windows.Forms.MenuItem
        Me.cmnuXII = New System.Windows.Forms.MenuItem
        Me.cmnuV25 = New System.Windows.Forms.MenuItem
        Me.cmnuV26 = New System.Windows.Forms.MenuItem
        Me.cmnuV27 = New System.Windows.Forms.MenuItem
        Me.cmnuV038 = New System.Windows.Forms.MenuItem
        Me.cmnuV039 = New System.Windows.Forms.MenuItem
        Me.cmnuXXVII = New System.Windows.Forms.MenuItem
        Me.cmnuV28 = New System.Windows.Forms.MenuItem
        Me.cmnuV29 = New System.Windows.Forms.MenuItem
        Me.cmnuV30 = New System.Windows.Forms.MenuItem
        Me.cmnuKGHMain = New System.Windows.Forms.MenuItem
        Me.cmnuHI3 = New System.Windows.Forms.MenuItem
        Me.cmnuH0 = New System.Windows.Forms.MenuItem
        Me.cmnuH1 = New System.Windows.Forms.MenuItem
        Me.cmnuH2 = New System.Windows.Forms.MenuItem
        Me.cmnuH3 = New System.Windows.Forms.MenuItem
        Me.cmnuHI4 = New System.Windows.Forms.MenuItem
        Me.cmnuI4H0 = New System.Windows.Forms.MenuItem
        Me.cmnuI4H1 = New System.Windows.Forms.MenuItem
        Me.cmnuHIV = New System.Windows.Forms.MenuItem
        Me.cmnuH4 = New System.Windows.Forms.MenuItem
        Me.cmnuH5 = New System.Windows.Forms.MenuItem
        Me.cmnuHV = New System.Windows.Forms.MenuItem
        Me.cmnuVHD0 = New System.Windows.Forms.MenuItem
        Me.cmnuVHD1 = New System.Windows.Forms.MenuItem
        Me.cmnuVHD2 = New System.Windows.Forms.MenuItem
        Me.cmnuVHD3 = New System.Windows.Forms.MenuItem
        Me.cmnuVHD4 = New System.Windows.Forms.MenuItem
        Me.cmnuVHD5 = New System.Windows.Forms.MenuItem
        Me.cmnuHVIII = New System.Windows.Forms.MenuItem
        Me.cmnuH6 = New System.Windows.Forms.MenuItem
        Me.cmnuH7 = New System.Windows.Forms.MenuItem
        Me.cmnuH8 = New System.Windows.Forms.MenuItem
        Me.cmnuH9 = New System.Windows.Forms.MenuItem
        Me.cmnuH10 = New System.Windows.Forms.MenuItem
        Me.cmnuH11 = New System.Windows.Forms.MenuItem
        Me.cmnuH12 = New System.Windows.Forms.MenuItem
        Me.cmnuH13 = New System.Windows.Forms.MenuItem
        Me.cmnuH14 = New System.Windows.Forms.MenuItem
        Me.cmnuH15 = New System.Windows.Forms.MenuItem
        Me.cmnuH16 = New System.Windows.Forms.MenuItem
        Me.cmnuH17 = New System.Windows.Forms.MenuItem
        Me.cmnuCompetitorMain = New System.Windows.Forms.MenuItem
        Me.cmnuBrentMain = New System.Windows.Forms.MenuItem
        Me.cmnuC0 = New System.Windows.Forms.MenuItem
        Me.cmnuC1 = New System.Windows.Forms.MenuItem
        Me.cmnuCeilMain = New System.Windows.Forms.MenuItem
        Me.cmnuC2 = New System.Windows.Forms.MenuItem
        Me.cmnuHeilMain = New System.Windows.Forms.MenuItem
        Me.cmnuC3 = New System.Windows.Forms.MenuItem
        Me.cmnuC4 = New System.Windows.Forms.MenuItem
        Me.cmnuC5 = New System.Windows.Forms.MenuItem
        Me.cmnuMuntMain = New System.Windows.Forms.MenuItem
        Me.cmnuC6 = New System.Windows.Forms.MenuItem
        Me.cmnuC7 = New System.Windows.Forms.MenuItem
        Me.cmnuC8 = New System.Windows.Forms.MenuItem
        Me.cmnuC9 = New System.Windows.Forms.MenuItem
        Me.cmnuC10 = New System.Windows.Forms.MenuItem
        Me.cmnuC11 = New System.Windows.Forms.MenuItem
        Me.cmnuC12 = New System.Windows.Forms.MenuItem
        Me.cmnuC13 = New System.Windows.Forms.MenuItem
        Me.cmnuC14 = New System.Windows.Forms.MenuItem
        Me.cmnuUOPMain = New System.Windows.Forms.MenuItem
        Me.cmnuC15 = New System.Windows.Forms.MenuItem
        Me.cmnuC16 = New System.Windows.Forms.MenuItem
        Me.cmnuStage23Main = New System.Windows.Forms.MenuItem
        Me.cmnu23S0 = New System.Windows.Forms.MenuItem
        Me.cmnu23S1 = New System.Windows.Forms.MenuItem
        Me.cmnu23S2 = New System.Windows.Forms.MenuItem
        Me.cmnu23S3 = New System.Windows.Forms.MenuItem
        Me.cmnu23S4 = New System.Windows.Forms.MenuItem
        Me.cmnu23S5 = New System.Windows.Forms.MenuItem
        Me.cmnu23S6 = New System.Windows.Forms.MenuItem
        Me.cmnu23S7 = New System.Windows.Forms.MenuItem
        Me.cmnu23S8 = New System.Windows.Forms.MenuItem
        Me.cmnu23S9 = New System.Windows.Forms.MenuItem
        Me.cmnu23S10 = New System.Windows.Forms.MenuItem
        Me.cmnu23S11 = New System.Windows.Forms.MenuItem
        Me.cmnu23S12 = New System.Windows.Forms.MenuItem
        Me.cmnuFGDMain = New System.Windows.Forms.MenuItem
        Me.cmnuFGD1 = New System.Windows.Forms.MenuItem
        Me.cmnuFGD2 = New System.Windows.Forms.MenuItem
        Me.cmnuFGD3 = New System.Windows.Forms.MenuItem
        Me.cmnuFGD4 = New System.Windows.Forms.MenuItem
        Me.cmnuFGD5 = New System.Windows.Forms.MenuItem
        Me.cmnuFGD6 = New System.Windows.Forms.MenuItem
        Me.cmnuFGD7 = New System.Windows.Forms.MenuItem
        Me.cmnuFGD8 = New System.Windows.Forms.MenuItem
        Me.cmnuDPVMain = New System.Windows.Forms.MenuItem
        Me.cmnuVane250 = New System.Windows.Forms.MenuItem
        Me.cmnuVane350 = New System.Windows.Forms.MenuItem
        Me.cmnuII2V3 = New System.Windows.Forms.MenuItem
        Me.cmnuII2V4 = New System.Windows.Forms.MenuItem
        Me.cmnuII2V5 = New System.Windows.Forms.MenuItem
        Me.cmnuII2V6 = New System.Windows.Forms.MenuItem
        Me.cmnuII3V0 = New System.Windows.Forms.MenuItem
        Me.cmnuII3V1 = New System.Windows.Forms.MenuItem
        Me.cmnuII3V2 = New System.Windows.Forms.MenuItem
        Me.cmnuII3V3 = New System.Windows.Forms.MenuItem
        Me.cmnuProductsVMain = New System.Windows.Forms.ContextMenu
        Me.cmnu2VI4 = New System.Windows.Forms.MenuItem
        Me.cmnuVA0 = New System.Windows.Forms.MenuItem
        Me.cmnuVA1 = New System.Windows.Forms.MenuItem
        Me.cmnuVA2 = New System.Windows.Forms.MenuItem
        Me.cmnuVA3 = New System.Windows.Forms.MenuItem
        Me.cmnuVA03 = New System.Windows.Forms.MenuItem
        Me.cmnuVA04 = New System.Windows.Forms.MenuItem
        Me.cmnu2VII2 = New System.Windows.Forms.MenuItem
        Me.cmnuVA4 = New System.Windows.Forms.MenuItem
        Me.cmnuVA5 = New System.Windows.Forms.MenuItem
        Me.cmnuVA6 = New System.Windows.Forms.MenuItem
        Me.cmnuVA05 = New System.Windows.Forms.MenuItem
        Me.cmnuVA06 = New System.Windows.Forms.MenuItem
        Me.cmnuVA07 = New System.Windows.Forms.MenuItem
        Me.cmnuVA08 = New System.Windows.Forms.MenuItem
        Me.cmnu2VVIII = New System.Windows.Forms.MenuItem
        Me.cmnuVA7 = New System.Windows.Forms.MenuItem
        Me.cmnuVA8 = New System.Windows.Forms.MenuItem
        Me.cmnuVA9 = New System.Windows.Forms.MenuItem
        Me.cmnuVA10 = New System.Windows.Forms.MenuItem
        Me.cmnuVA11 = New System.Windows.Forms.MenuItem
        Me.cmnuVA12 = New System.Windows.Forms.MenuItem
        Me.cmnuVA13 = New System.Windows.Forms.MenuItem
        Me.cmnuVA14 = New System.Windows.Forms.MenuItem
        Me.cmnuVA15 = New System.Windows.Forms.MenuItem
        Me.cmnuVA16 = New System.Windows.Forms.MenuItem
        Me.cmnuVA17 = New System.Windows.Forms.MenuItem
        Me.cmnuVA18 = New System.Windows.Forms.MenuItem
        Me.cmnuVA19 = New System.Windows.Forms.MenuItem
        Me.cmnuVA20 = New System.Windows.Forms.MenuItem
        Me.cmnuVA21 = New System.Windows.Forms.MenuItem
        Me.cmnuVA22 = New System.Windows.Forms.MenuItem
        Me.cmnuVA23 = New System.Windows.Forms.MenuItem
        Me.cmnuVA24 = New System.Windows.Forms.MenuItem
        Me.cmnuVA034 = New System.Windows.Forms.MenuItem
        Me.cmnuVA026 = New System.Windows.Forms.MenuItem
        Me.cmnu2XII = New System.Windows.Forms.MenuItem
        Me.cmnuVA25 = New System.Windows.Forms.MenuItem
        Me.cmnuVA26 = New System.Windows.Forms.MenuItem
        Me.cmnuVA27 = New System.Windows.Forms.MenuItem
        Me.cmnuVA038 = New System.Windows.Forms.MenuItem
        Me.cmnuVA039 = New System.Windows.Forms.MenuItem
        Me.cmnu2XVII = New System.Windows.Forms.MenuItem
        Me.cmnuVA28 = New System.Windows.Forms.MenuItem
        Me.cmnuVA29 = New System.Windows.Forms.MenuItem
        Me.cmnuVA30 = New System.Windows.Forms.MenuItem
        Me.cmnuProductsHMain = New System.Windows.Forms.ContextMenu
        Me.cmnu1HI3 = New System.Windows.Forms.MenuItem
        Me.cmnuHA0 = New System.Windows.Forms.MenuItem
        Me.cmnuHA1 = New System.Windows.Forms.MenuItem
        Me.cmnuHA2 = New System.Windows.Forms.MenuItem
        Me.cmnuHA3 = New System.Windows.Forms.MenuItem
        Me.cmnu1HIV = New System.Windows.Forms.MenuItem
        Me.cmnuHA4 = New System.Windows.Forms.MenuItem
        Me.cmnuHA5 = New System.Windows.Forms.MenuItem
        Me.cmnu1HV = New System.Windows.Forms.MenuItem
        Me.cmnuHAD0 = New System.Windows.Forms.MenuItem
        Me.cmnuHAD1 = New System.Windows.Forms.MenuItem
        Me.cmnuHAD2 = New System.Windows.Forms.MenuItem
        Me.cmnuHAD3 = New System.Windows.Forms.MenuItem
        Me.cmnuHAD4 = New System.Windows.Forms.MenuItem
        Me.cmnuHAD5 = New System.Windows.Forms.MenuItem
        Me.cmnu1HVIII = New System.Windows.Forms.MenuItem
        Me.cmnuHA6 = New System.Windows.Forms.MenuItem
        Me.cmnuHA7 = New System.Windows.Forms.MenuItem
        Me.cmnuHA8 = New System.Windows.Forms.MenuItem
        Me.cmnuHA9 = New System.Windows.Forms.MenuItem
        Me.cmnuHA10 = New System.Windows.Forms.MenuItem
        Me.cmnuHA11 = New System.Windows.Forms.MenuItem
        Me.cmnuHA12 = New System.Windows.Forms.MenuItem
        Me.cmnuHA13 = New System.Windows.Forms.MenuItem
        Me.cmnuHA14 = New System.Windows.Forms.MenuItem
        Me.cmnuHA15 = New System.Windows.Forms.MenuItem
        Me.cmnuHA16 = New System.Windows.Forms.MenuItem
        Me.cmnuHA17 = New System.Windows.Forms.MenuItem
        Me.cmnuProductsCMain = New System.Windows.Forms.ContextMenu
        Me.cmnu2CB = New System.Windows.Forms.MenuItem
        Me.cmnuCA0 = New System.Windows.Forms.MenuItem
        Me.cmnuCA1 = New System.Windows.Forms.MenuItem
        Me.cmnu2CC = New System.Windows.Forms.MenuItem
        Me.cmnuCA2 = New System.Windows.Forms.MenuItem
        Me.cmnu2CH = New System.Windows.Forms.MenuItem
        Me.cmnuCA3 = New System.Windows.Forms.MenuItem
        Me.cmnuCA4 = New System.Windows.Forms.MenuItem
        Me.cmnuCA5 = New System.Windows.Forms.MenuItem
        Me.cmnu2CM = New System.Windows.Forms.MenuItem
        Me.cmnuCA6 = New System.Windows.Forms.MenuItem
        Me.cmnuCA7 = New System.Windows.Forms.MenuItem
        Me.cmnuCA8 = New System.Windows.Forms.MenuItem
        Me.cmnuCA9 = New System.Windows.Forms.MenuItem
        Me.cmnuCA10 = New System.Windows.Forms.MenuItem
        Me.cmnuCA11 = New System.Windows.Forms.MenuItem
        Me.cmnuCA12 = New System.Windows.Forms.MenuItem
        Me.cmnuCA13 = New System.Windows.Forms.MenuItem
        Me.cmnuCA14 = New System.Windows.Forms.MenuItem
        Me.cmnu2CU = New System.Windows.Forms.MenuItem
        Me.cmnuCA15 = New System.Windows.Forms.MenuItem
        Me.cmnuCA16 = New System.Windows.Forms.MenuItem
        Me.cmnuS23 = New System.Windows.Forms.ContextMenu
        Me.cmnuS0 = New System.Windows.Forms.MenuItem
        Me.cmnuS1 = New System.Windows.Forms.MenuItem
        Me.cmnuS2 = New System.Windows.Forms.MenuItem
        Me.cmnuS3 = New System.Windows.Forms.MenuItem
        Me.cmnuS4 = New System.Windows.Forms.MenuItem
        Me.cmnuS5 = New System.Windows.Forms.MenuItem
        Me.cmnuS6 = New System.Windows.Forms.MenuItem
        Me.cmnuS7 = New System.Windows.Forms.MenuItem
        Me.cmnuS8 = New System.Windows.Forms.MenuItem
        Me.cmnuS9 = New System.Windows.Forms.MenuItem
        Me.cmnuS10 = New System.Windows.Forms.MenuItem
        Me.cmnuS11 = New System.Windows.Forms.MenuItem
        Me.cmnuNames = New System.Windows.Forms.ContextMenu
        Me.cmnuN0 = New System.Windows.Forms.MenuItem
        Me.cmnuN1 = New System.Windows.Forms.MenuItem
        Me.cmnuN2 = New System.Windows.Forms.MenuItem
        Me.cmnuN3 = New System.Windows.Forms.MenuItem
        Me.cmnuN4 = New System.Windows.Forms.MenuItem
        Me.cmnuN5 = New System.Windows.Forms.MenuItem
        Me.cmnuN6 = New System.Windows.Forms.MenuItem
        Me.cmnuN7 = New System.Windows.Forms.MenuItem
        Me.cmnuN8 = New System.Windows.Forms.MenuItem
        Me.cmnuN9 = New System.Windows.Forms.MenuItem
        Me.cmnuN10 = New System.Windows.Forms.MenuItem
        Me.cmnuN11 = New System.Windows.Forms.MenuItem
        Me.cmnuN12 = New System.Windows.Forms.MenuItem
        Me.cmnuN13 = New System.Windows.Forms.MenuItem
        Me.cmnuN14 = New System.Windows.Forms.MenuItem
        Me.cmnuN15 = New System.Windows.Forms.MenuItem
        Me.cmnuN16 = New System.Windows.Forms.MenuItem
        Me.cmnuN17 = New System.Windows.Forms.MenuItem
        Me.cmnuN18 = New System.Windows.Forms.MenuItem
        Me.cmnuN19 = New System.Windows.Forms.MenuItem
        Me.cmnuN20 = New System.Windows.Forms.MenuItem
        Me.cmnuWashOpt = New System.Windows.Forms.ContextMenu
        Me.cmnuW0 = New System.Windows.Forms.MenuItem
        Me.cmnuW1 = New System.Windows.Forms.MenuItem
        Me.cmnuW2 = New System.Windows.Forms.MenuItem
        Me.cmnuW3 = New System.Windows.Forms.MenuItem
        Me.cmnuW4 = New System.Windows.Forms.MenuItem
        Me.cmnuFGDProducts = New System.Windows.Forms.ContextMenu
        Me.cmnuFG1 = New System.Windows.Forms.MenuItem
        Me.cmnuFG2 = New System.Windows.Forms.MenuItem
        Me.cmnuFG3 = New System.Windows.Forms.MenuItem
        Me.cmnuFG4 = New System.Windows.Forms.MenuItem
        Me.cmnuFG5 = New System.Windows.Forms.MenuItem
        Me.cmnuFG6 = New System.Windows.Forms.MenuItem
        Me.cmnuFG7 = New System.Windows.Forms.MenuItem
        Me.cmnuFG8 = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.cmnuPSize = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuPSize0 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuPSize1 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuPSize2 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuPSize3 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuPSize4 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuPSize5 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuPSize6 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuPSize7 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuPSize8 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuPSize9 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuPSize10 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuPSize11 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuPSize12 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuPSize13 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuPSize14 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuPSize15 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuPSize16 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuPSize17 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuPSize18 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuPSize19 = New System.Windows.Forms.ToolStripMenuItem
        Me.CmnuDPVanes = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuDPV0 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuDPV1 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnuPSize.SuspendLayout()
        Me.CmnuDPVanes.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmnuFPHC0
        '
        Me.cmnuFPHC0.Index = 0
        Me.cmnuFPHC0.Tag = "0"
        Me.cmnuFPHC0.Text = "700Y"
        '
        'cmnuFPHC1
        '
        Me.cmnuFPHC1.Index = 1
        Me.cmnuFPHC1.Tag = "1"
        Me.cmnuFPHC1.Text = "700Y Aq."
        '
        'cmnuFPHC2
        '
        Me.cmnuFPHC2.Index = 2
        Me.cmnuFPHC2.Tag = "2"
        Me.cmnuFPHC2.Text = "500Y"
        '
        'cmnuFPHC3
        '
        Me.cmnuFPHC3.Index = 3
        Me.cmnuFPHC3.Tag = "3"
        Me.cmnuFPHC3.Text = "1Y"
        '
        'cmnuFPHC4
        '
        Me.cmnuFPHC4.Index = 4
        Me.cmnuFPHC4.Tag = "4"
        Me.cmnuFPHC4.Text = "350Y"
        '
        'cmnuFPHC5
        '
        Me.cmnuFPHC5.Index = 5
        Me.cmnuFPHC5.Tag = "5"
        Me.cmnuFPHC5.Text = "1.6Y"
        '
        'cmnuFPHC6
        '
        Me.cmnuFPHC6.Index = 7
        Me.cmnuFPHC6.Tag = "6"
        Me.cmnuFPHC6.Text = "250Y"
        '
        'cmnuFPHC7
        '
        Me.cmnuFPHC7.Index = 9
        Me.cmnuFPHC7.Tag = "7"
        Me.cmnuFPHC7.Text = "2Y (45°-obs)"
        '
        'cmnuFPHC8
        '
        Me.cmnuFPHC8.Index = 10
        Me.cmnuFPHC8.Tag = "8"
        Me.cmnuFPHC8.Text = "2Y (49°)"
        '
        'cmnuFPHC11
        '
        Me.cmnuFPHC11.Index = 14
        Me.cmnuFPHC11.Tag = "12"
        Me.cmnuFPHC11.Text = "3Y"
        '
        'cmnuFPHC12
        '
        Me.cmnuFPHC12.Index = 15
        Me.cmnuFPHC12.Tag = "13"
        Me.cmnuFPHC12.Text = "1000Y"
        '
        'cmnuFPHC14
        '
        Me.cmnuFPHC14.Index = 0
        Me.cmnuFPHC14.Tag = "14"
        Me.cmnuFPHC14.Text = "2Y (thick)"
        Me.cmnuFPHC14.Visible = False
        '
        'cmnuFPHC16
        '
        Me.cmnuFPHC16.Index = 2
        Me.cmnuFPHC16.Tag = "16"
        Me.cmnuFPHC16.Text = "500Z (0.7mm)"
        '
        'cmnuFPHC17
        '
        Me.cmnuFPHC17.Index = 3
        Me.cmnuFPHC17.Tag = "17"
        Me.cmnuFPHC17.Text = "500Z (1.3mm)"
        '
        'cmnuISP0
        '
        Me.cmnuISP0.Index = 0
        Me.cmnuISP0.Tag = "0"
        Me.cmnuISP0.Text = "1T"
        '
        'cmnuISP1
        '
        Me.cmnuISP1.Index = 1
        Me.cmnuISP1.Tag = "1"
        Me.cmnuISP1.Text = "1.5T"
        '
        'cmnuISP2
        '
        Me.cmnuISP2.Index = 2
        Me.cmnuISP2.Tag = "2"
        Me.cmnuISP2.Text = "2T"
        '
        'cmnuISP3
        '
        Me.cmnuISP3.Index = 3
        Me.cmnuISP3.Tag = "3"
        Me.cmnuISP3.Text = "3T"
        '
        'cmnuISP4
        '
        Me.cmnuISP4.Index = 4
        Me.cmnuISP4.Tag = "4"
        Me.cmnuISP4.Text = "4T"
        '
        'cmnuISP5
        '
        Me.cmnuISP5.Index = 5
        Me.cmnuISP5.Tag = "5"
        Me.cmnuISP5.Text = "5T"
        '
        'cmnuISP6
        '
        Me.cmnuISP6.Index = 6
        Me.cmnuISP6.Tag = "6"
        Me.cmnuISP6.Text = "5TX"
        '
        'cmnuFP0
        '
        Me.cmnuFP0.Index = 0
        Me.cmnuFP0.Tag = "0"
        Me.cmnuFP0.Text = "700Y"
        '
        'cmnuFP1
        '
        Me.cmnuFP1.Index = 1
        Me.cmnuFP1.Tag = "1"
        Me.cmnuFP1.Text = "500Y"
        '
        'cmnuFP2
        '
        Me.cmnuFP2.Index = 2
        Me.cmnuFP2.Tag = "2"
        Me.cmnuFP2.Text = "1Y"
        '
        'cmnuFP3
        '
        Me.cmnuFP3.Index = 3
        Me.cmnuFP3.Tag = "3"
        Me.cmnuFP3.Text = "350Y"
        '
        'cmnuFP4
        '
        Me.cmnuFP4.Index = 4
        Me.cmnuFP4.Tag = "4"
        Me.cmnuFP4.Text = "1.6Y"
        '
        'cmnuFP5
        '
        Me.cmnuFP5.Index = 5
        Me.cmnuFP5.Tag = "5"
        Me.cmnuFP5.Text = "250Y"
        '
        'cmnuFP6
        '
        Me.cmnuFP6.Index = 6
        Me.cmnuFP6.Tag = "6"
        Me.cmnuFP6.Text = "2Y"
        '
        'cmnuFP7
        '
        Me.cmnuFP7.Index = 7
        Me.cmnuFP7.Tag = "7"
        Me.cmnuFP7.Text = "2.5Y"
        '
        'cmnuFP8
        '
        Me.cmnuFP8.Index = 8
        Me.cmnuFP8.Tag = "8"
        Me.cmnuFP8.Text = "3Y"
        '
        'cmnuFP9
        '
        Me.cmnuFP9.Index = 9
        Me.cmnuFP9.Tag = "9"
        Me.cmnuFP9.Text = "3.5Y"
        '
        'cmnuFP10
        '
        Me.cmnuFP10.Index = 10
        Me.cmnuFP10.Tag = "10"
        Me.cmnuFP10.Text = "4Y"
        '
        'cmnuFP11
        '
        Me.cmnuFP11.Index = 11
        Me.cmnuFP11.Tag = "11"
        Me.cmnuFP11.Text = "1X"
        '
        'cmnuFP12
        '
        Me.cmnuFP12.Index = 12
        Me.cmnuFP12.Tag = "12"
        Me.cmnuFP12.Text = "350X"
        '
        'cmnuFP13
        '
        Me.cmnuFP13.Index = 13
        Me.cmnuFP13.Tag = "13"
        Me.cmnuFP13.Text = "1.6X"
        '
        'cmnuFP14
        '
        Me.cmnuFP14.Index = 14
        Me.cmnuFP14.Tag = "14"
        Me.cmnuFP14.Text = "250X"
        '
        'cmnuFP15
        '
        Me.cmnuFP15.Index = 15
        Me.cmnuFP15.Tag = "15"
        Me.cmnuFP15.Text = "2X"
        '
        'cmnuFP16
        '
        Me.cmnuFP16.Index = 16
        Me.cmnuFP16.Tag = "16"
        Me.cmnuFP16.Text = "2.5X"
        '
        'cmnuFP17
        '
        Me.cmnuFP17.Index = 17
        Me.cmnuFP17.Tag = "17"
        Me.cmnuFP17.Text = "3X"
        '
        'cmnuFP18
        '
        Me.cmnuFP18.Index = 18
        Me.cmnuFP18.Tag = "18"
        Me.cmnuFP18.Text = "3.5X"
        '
        'cmnuFP19
        '
        Me.cmnuFP19.Index = 19
        Me.cmnuFP19.Tag = "19"
        Me.cmnuFP19.Text = "4X"
        '
        'cmnuFP20
        '
        Me.cmnuFP20.Index = 0
        Me.cmnuFP20.Tag = "20"
        Me.cmnuFP20.Text = "1Y"
        '
        'cmnuFP21
        '
        Me.cmnuFP21.Index = 1
        Me.cmnuFP21.Tag = "21"
        Me.cmnuFP21.Text = "2Y"
        '
        'cmnuFP22
        '
        Me.cmnuFP22.Index = 2
        Me.cmnuFP22.Tag = "22"
        Me.cmnuFP22.Text = "3Y"
        '
        'cmnuFPS0
        '
        Me.cmnuFPS0.Index = 0
        Me.cmnuFPS0.Tag = "0"
        Me.cmnuFPS0.Text = "2.5YS"
        '
        'cmnuFPS1
        '
        Me.cmnuFPS1.Index = 1
        Me.cmnuFPS1.Tag = "1"
        Me.cmnuFPS1.Text = "3YS"
        '
        'cmnuFPS2
        '
        Me.cmnuFPS2.Index = 2
        Me.cmnuFPS2.Tag = "2"
        Me.cmnuFPS2.Text = "3.5YS"
        '
        'cmnuFPS3
        '
        Me.cmnuFPS3.Index = 3
        Me.cmnuFPS3.Tag = "3"
        Me.cmnuFPS3.Text = "4YS"
        '
        'cmnuFPS4
        '
        Me.cmnuFPS4.Index = 4
        Me.cmnuFPS4.Tag = "4"
        Me.cmnuFPS4.Text = "2.5XS"
        '
        'cmnuFPS5
        '
        Me.cmnuFPS5.Index = 5
        Me.cmnuFPS5.Tag = "5"
        Me.cmnuFPS5.Text = "3XS"
        '
        'cmnuFPS6
        '
        Me.cmnuFPS6.Index = 6
        Me.cmnuFPS6.Tag = "6"
        Me.cmnuFPS6.Text = "3.5XS"
        '
        'cmnuFPS7
        '
        Me.cmnuFPS7.Index = 7
        Me.cmnuFPS7.Tag = "7"
        Me.cmnuFPS7.Text = "4XS"
        '
        'cmnuGP0
        '
        Me.cmnuGP0.Index = 0
        Me.cmnuGP0.Tag = "0"
        Me.cmnuGP0.Text = "0.5A"
        '
        'cmnuGP1
        '
        Me.cmnuGP1.Index = 1
        Me.cmnuGP1.Tag = "1"
        Me.cmnuGP1.Text = "0.75A"
        '
        'cmnuGP2
        '
        Me.cmnuGP2.Index = 2
        Me.cmnuGP2.Tag = "2"
        Me.cmnuGP2.Text = "1A"
        '
        'cmnuGP3
        '
        Me.cmnuGP3.Index = 3
        Me.cmnuGP3.Tag = "3"
        Me.cmnuGP3.Text = "1B"
        '
        'cmnuGP4
        '
        Me.cmnuGP4.Index = 4
        Me.cmnuGP4.Tag = "4"
        Me.cmnuGP4.Text = "1.5A"
        '
        'cmnuGP5
        '
        Me.cmnuGP5.Index = 5
        Me.cmnuGP5.Tag = "5"
        Me.cmnuGP5.Text = "2A"
        '
        'cmnuGP6
        '
        Me.cmnuGP6.Index = 6
        Me.cmnuGP6.Tag = "6"
        Me.cmnuGP6.Text = "2B"
        '
        'cmnuGP7
        '
        Me.cmnuGP7.Index = 7
        Me.cmnuGP7.Tag = "7"
        Me.cmnuGP7.Text = "2.5A"
        '
        'cmnuGP8
        '
        Me.cmnuGP8.Index = 8
        Me.cmnuGP8.Tag = "8"
        Me.cmnuGP8.Text = "3A"
        '
        'cmnuGP9
        '
        Me.cmnuGP9.Index = 9
        Me.cmnuGP9.Tag = "9"
        Me.cmnuGP9.Text = "4A"
        '
        'cmnuFGrid0
        '
        Me.cmnuFGrid0.Index = 0
        Me.cmnuFGrid0.Tag = "0"
        Me.cmnuFGrid0.Text = "2-33"
        '
        'cmnuFGrid1
        '
        Me.cmnuFGrid1.Index = 1
        Me.cmnuFGrid1.Tag = "1"
        Me.cmnuFGrid1.Text = "2-45"
        '
        'cmnuFGrid2
        '
        Me.cmnuFGrid2.Index = 2
        Me.cmnuFGrid2.Tag = "2"
        Me.cmnuFGrid2.Text = "2-67"
        '
        'cmnuFGrid3
        '
        Me.cmnuFGrid3.Index = 3
        Me.cmnuFGrid3.Tag = "3"
        Me.cmnuFGrid3.Text = "3-33"
        '
        'cmnuFGrid4
        '
        Me.cmnuFGrid4.Index = 4
        Me.cmnuFGrid4.Tag = "4"
        Me.cmnuFGrid4.Text = "3-45"
        '
        'cmnuFGrid5
        '
        Me.cmnuFGrid5.Index = 5
        Me.cmnuFGrid5.Tag = "5"
        Me.cmnuFGrid5.Text = "3-67"
        '
        'cmnuIMTP0
        '
        Me.cmnuIMTP0.Index = 0
        Me.cmnuIMTP0.Tag = "0"
        Me.cmnuIMTP0.Text = "15"
        '
        'cmnuIMTP1
        '
        Me.cmnuIMTP1.Index = 1
        Me.cmnuIMTP1.Tag = "1"
        Me.cmnuIMTP1.Text = "25"
        '
        'cmnuIMTP2
        '
        Me.cmnuIMTP2.Index = 2
        Me.cmnuIMTP2.Tag = "2"
        Me.cmnuIMTP2.Text = "40"
        '
        'cmnuIMTP3
        '
        Me.cmnuIMTP3.Index = 3
        Me.cmnuIMTP3.Tag = "3"
        Me.cmnuIMTP3.Text = "50"
        '
        'cmnuIMTP4
        '
        Me.cmnuIMTP4.Index = 4
        Me.cmnuIMTP4.Tag = "4"
        Me.cmnuIMTP4.Text = "60"
        '
        'cmnuIMTP5
        '
        Me.cmnuIMTP5.Index = 5
        Me.cmnuIMTP5.Tag = "5"
        Me.cmnuIMTP5.Text = "70"
        '
        'cmnuCMR0
        '
        Me.cmnuCMR0.Index = 0
        Me.cmnuCMR0.Tag = "0"
        Me.cmnuCMR0.Text = "1"
        '
        'cmnuCMR1
        '
        Me.cmnuCMR1.Index = 1
        Me.cmnuCMR1.Tag = "1"
        Me.cmnuCMR1.Text = "1.5"
        '
        'cmnuCMR2
        '
        Me.cmnuCMR2.Index = 2
        Me.cmnuCMR2.Tag = "2"
        Me.cmnuCMR2.Text = "2"
        '
        'cmnuCMR3
        '
        Me.cmnuCMR3.Index = 3
        Me.cmnuCMR3.Tag = "3"
        Me.cmnuCMR3.Text = "2.5"
        '
        'cmnuCMR4
        '
        Me.cmnuCMR4.Index = 4
        Me.cmnuCMR4.Tag = "4"
        Me.cmnuCMR4.Text = "3"
        '
        'cmnuCMR5
        '
        Me.cmnuCMR5.Index = 5
        Me.cmnuCMR5.Tag = "5"
        Me.cmnuCMR5.Text = "4"
        '
        'cmnuCMR6
        '
        Me.cmnuCMR6.Index = 6
        Me.cmnuCMR6.Tag = "6"
        Me.cmnuCMR6.Text = "5"
        '
        'cmnuCMR7
        '
        Me.cmnuCMR7.Index = 7
        Me.cmnuCMR7.Tag = "7"
        Me.cmnuCMR7.Text = "0 (obs)"
        '
        'cmnuCMR8
        '
        Me.cmnuCMR8.Index = 8
        Me.cmnuCMR8.Tag = "8"
        Me.cmnuCMR8.Text = "1.25 (obs)"
        '
        'cmnuCMR9
        '
        Me.cmnuCMR9.Index = 0
        Me.cmnuCMR9.Tag = "9"
        Me.cmnuCMR9.Text = "1A"
        '
        'cmnuCMR10
        '
        Me.cmnuCMR10.Index = 1
        Me.cmnuCMR10.Tag = "10"
        Me.cmnuCMR10.Text = "2"
        '
        'cmnuCMR11
        '
        Me.cmnuCMR11.Index = 2
        Me.cmnuCMR11.Tag = "11"
        Me.cmnuCMR11.Text = "2A"
        '
        'cmnuCMR12
        '
        Me.cmnuCMR12.Index = 3
        Me.cmnuCMR12.Tag = "12"
        Me.cmnuCMR12.Text = "3A"
        '
        'cmnuCMR13
        '
        Me.cmnuCMR13.Index = 4
        Me.cmnuCMR13.Tag = "13"
        Me.cmnuCMR13.Text = "0A (obs)"
        '
        'cmnuCMR14
        '
        Me.cmnuCMR14.Index = 5
        Me.cmnuCMR14.Tag = "14"
        Me.cmnuCMR14.Text = "1 (obs)"
        '
        'cmnuCMR15
        '
        Me.cmnuCMR15.Index = 6
        Me.cmnuCMR15.Tag = "15"
        Me.cmnuCMR15.Text = "3 (obs)"
        '
        'cmnuBetaRings0
        '
        Me.cmnuBetaRings0.Index = 0
        Me.cmnuBetaRings0.Tag = "0"
        Me.cmnuBetaRings0.Text = "1"
        '
        'cmnuBetaRings1
        '
        Me.cmnuBetaRings1.Index = 1
        Me.cmnuBetaRings1.Tag = "1"
        Me.cmnuBetaRings1.Text = "2"
        '
        'cmnuBetaRings2
        '
        Me.cmnuBetaRings2.Index = 2
        Me.cmnuBetaRings2.Tag = "2"
        Me.cmnuBetaRings2.Text = "2.5"
        '
        'cmnuBetaRings3
        '
        Me.cmnuBetaRings3.Index = 3
        Me.cmnuBetaRings3.Tag = "3"
        Me.cmnuBetaRings3.Text = "3"
        '
        'cmnuBetaRings4
        '
        Me.cmnuBetaRings4.Index = 0
        Me.cmnuBetaRings4.Tag = "4"
        Me.cmnuBetaRings4.Text = "1"
        '
        'cmnuBetaRings5
        '
        Me.cmnuBetaRings5.Index = 1
        Me.cmnuBetaRings5.Tag = "5"
        Me.cmnuBetaRings5.Text = "2"
        '
        'cmnuBetaRings6
        '
        Me.cmnuBetaRings6.Index = 2
        Me.cmnuBetaRings6.Tag = "6"
        Me.cmnuBetaRings6.Text = "3"
        '
        'cmnuHyPak0
        '
        Me.cmnuHyPak0.Index = 0
        Me.cmnuHyPak0.Tag = "0"
        Me.cmnuHyPak0.Text = "1"
        '
        'cmnuHyPak1
        '
        Me.cmnuHyPak1.Index = 1
        Me.cmnuHyPak1.Tag = "1"
        Me.cmnuHyPak1.Text = "1.5"
        '
        'cmnuHyPak2
        '
        Me.cmnuHyPak2.Index = 2
        Me.cmnuHyPak2.Tag = "2"
        Me.cmnuHyPak2.Text = "2"
        '
        'cmnuHyPak3
        '
        Me.cmnuHyPak3.Index = 3
        Me.cmnuHyPak3.Tag = "3"
        Me.cmnuHyPak3.Text = "3"
        '
        'cmnuFR0
        '
        Me.cmnuFR0.Index = 0
        Me.cmnuFR0.Tag = "0"
        Me.cmnuFR0.Text = "5/8"""
        '
        'cmnuFR1
        '
        Me.cmnuFR1.Index = 1
        Me.cmnuFR1.Tag = "1"
        Me.cmnuFR1.Text = "1"""
        '
        'cmnuFR2
        '
        Me.cmnuFR2.Index = 2
        Me.cmnuFR2.Tag = "2"
        Me.cmnuFR2.Text = "1.5"""
        '
        'cmnuFR3
        '
        Me.cmnuFR3.Index = 3
        Me.cmnuFR3.Tag = "3"
        Me.cmnuFR3.Text = "2"""
        '
        'cmnuFR4
        '
        Me.cmnuFR4.Index = 4
        Me.cmnuFR4.Tag = "4"
        Me.cmnuFR4.Text = "3.5"""
        '
        'cmnuFR5
        '
        Me.cmnuFR5.Index = 0
        Me.cmnuFR5.Tag = "5"
        Me.cmnuFR5.Text = "5/8"""
        '
        'cmnuFR6
        '
        Me.cmnuFR6.Index = 1
        Me.cmnuFR6.Tag = "6"
        Me.cmnuFR6.Text = "1"""
        '
        'cmnuFR7
        '
        Me.cmnuFR7.Index = 2
        Me.cmnuFR7.Tag = "7"
        Me.cmnuFR7.Text = "1.5"""
        '
        'cmnuFR8
        '
        Me.cmnuFR8.Index = 3
        Me.cmnuFR8.Tag = "8"
        Me.cmnuFR8.Text = "2"""
        '
        'cmnuFR9
        '
        Me.cmnuFR9.Index = 4
        Me.cmnuFR9.Tag = "9"
        Me.cmnuFR9.Text = "3.5"""
        '
        'cmnuFr10
        '
        Me.cmnuFr10.Index = 5
        Me.cmnuFr10.Tag = "10"
        Me.cmnuFr10.Text = "4"""
        '
        'cmnuFr11
        '
        Me.cmnuFr11.Index = 6
        Me.cmnuFr11.Tag = "11"
        Me.cmnuFr11.Text = "1A (EU)"
        '
        'cmnuIS0
        '
        Me.cmnuIS0.Index = 0
        Me.cmnuIS0.Tag = "0"
        Me.cmnuIS0.Text = "1"""
        '
        'cmnuIS1
        '
        Me.cmnuIS1.Index = 1
        Me.cmnuIS1.Tag = "1"
        Me.cmnuIS1.Text = "2"""
        '
        'cmnuIS2
        '
        Me.cmnuIS2.Index = 2
        Me.cmnuIS2.Tag = "2"
        Me.cmnuIS2.Text = "3"""
        '
        'cmnuFM0
        '
        Me.cmnuFM0.Index = 0
        Me.cmnuFM0.Tag = "0"
        Me.cmnuFM0.Text = "200"
        '
        'cmnuFM1
        '
        Me.cmnuFM1.Index = 1
        Me.cmnuFM1.Tag = "1"
        Me.cmnuFM1.Text = "300"
        '
        'cmnuFM2
        '
        Me.cmnuFM2.Index = 2
        Me.cmnuFM2.Tag = "2"
        Me.cmnuFM2.Text = "400"
        '
        'cmnuFM3
        '
        Me.cmnuFM3.Index = 3
        Me.cmnuFM3.Tag = "3"
        Me.cmnuFM3.Text = "700"
        '
        'cmnuFRC0
        '
        Me.cmnuFRC0.Index = 0
        Me.cmnuFRC0.Tag = "0"
        Me.cmnuFRC0.Text = "28"
        '
        'cmnuFRC1
        '
        Me.cmnuFRC1.Index = 1
        Me.cmnuFRC1.Tag = "1"
        Me.cmnuFRC1.Text = "48"
        '
        'cmnuFRC2
        '
        Me.cmnuFRC2.Index = 2
        Me.cmnuFRC2.Tag = "2"
        Me.cmnuFRC2.Text = "88"
        '
        'cmnuFS0
        '
        Me.cmnuFS0.Index = 0
        Me.cmnuFS0.Tag = "0"
        Me.cmnuFS0.Text = "3/4"""
        '
        'cmnuFS1
        '
        Me.cmnuFS1.Index = 1
        Me.cmnuFS1.Tag = "1"
        Me.cmnuFS1.Text = "1"""
        '
        'cmnuFS2
        '
        Me.cmnuFS2.Index = 2
        Me.cmnuFS2.Tag = "2"
        Me.cmnuFS2.Text = "1.5"""
        '
        'cmnuFS3
        '
        Me.cmnuFS3.Index = 3
        Me.cmnuFS3.Tag = "3"
        Me.cmnuFS3.Text = "2"""
        '
        'cmnuFS4
        '
        Me.cmnuFS4.Index = 4
        Me.cmnuFS4.Tag = "4"
        Me.cmnuFS4.Text = "3"""
        '
        'cmnuFS5
        '
        Me.cmnuFS5.Index = 0
        Me.cmnuFS5.Tag = "5"
        Me.cmnuFS5.Text = "1"""
        '
        'cmnuFS6
        '
        Me.cmnuFS6.Index = 1
        Me.cmnuFS6.Tag = "6"
        Me.cmnuFS6.Text = "1.5"""
        '
        'cmnuFS7
        '
        Me.cmnuFS7.Index = 2
        Me.cmnuFS7.Tag = "7"
        Me.cmnuFS7.Text = "3"""
        '
        'cmnuCMRC0
        '
        Me.cmnuCMRC0.Index = 0
        Me.cmnuCMRC0.Tag = "0"
        Me.cmnuCMRC0.Text = "2 C"
        '
        'cmnuCMRC1
        '
        Me.cmnuCMRC1.Index = 1
        Me.cmnuCMRC1.Tag = "1"
        Me.cmnuCMRC1.Text = "3 C"
        '
        'cmnuCMRC2
        '
        Me.cmnuCMRC2.Index = 2
        Me.cmnuCMRC2.Tag = "2"
        Me.cmnuCMRC2.Text = "5 C"
        '
        'cmnuCMRC3
        '
        Me.cmnuCMRC3.Index = 3
        Me.cmnuCMRC3.Tag = "3"
        Me.cmnuCMRC3.Text = "7 C"
        '
        'cmnuComp0
        '
        Me.cmnuComp0.Index = 0
        Me.cmnuComp0.Tag = "0"
        Me.cmnuComp0.Text = "Mellapack 250Y"
        '
        'cmnuComp1
        '
        Me.cmnuComp1.Index = 1
        Me.cmnuComp1.Tag = "1"
        Me.cmnuComp1.Text = "Mellapack 500Y"
        '
        'cmnuComp2
        '
        Me.cmnuComp2.Index = 2
        Me.cmnuComp2.Tag = "2"
        Me.cmnuComp2.Text = "Mellapak Plus 202Y "
        '
        'cmnuComp3
        '
        Me.cmnuComp3.Index = 3
        Me.cmnuComp3.Tag = "3"
        Me.cmnuComp3.Text = "Mellapak Plus 252Y"
        '
        'cmnuComp4
        '
        Me.cmnuComp4.Index = 4
        Me.cmnuComp4.Tag = "4"
        Me.cmnuComp4.Text = "Nutter Snap-Grid"
        '
        'cmnuComp5
        '
        Me.cmnuComp5.Index = 5
        Me.cmnuComp5.Tag = "5"
        Me.cmnuComp5.Text = "Raschig Super-Ring #0.5"
        '
        'cmnuComp6
        '
        Me.cmnuComp6.Index = 6
        Me.cmnuComp6.Tag = "6"
        Me.cmnuComp6.Text = "Raschig Super-Ring #0.7"
        '
        'cmnuComp7
        '
        Me.cmnuComp7.Index = 7
        Me.cmnuComp7.Tag = "7"
        Me.cmnuComp7.Text = "Raschig Super-Ring #1"
        '
        'cmnuComp8
        '
        Me.cmnuComp8.Index = 8
        Me.cmnuComp8.Tag = "8"
        Me.cmnuComp8.Text = "Raschig Super-Ring #2"
        '
        'cmnuComp9
        '
        Me.cmnuComp9.Index = 9
        Me.cmnuComp9.Tag = "9"
        Me.cmnuComp9.Text = "Raschig Super-Pak 300"
        '
        'cmnuComp10
        '
        Me.cmnuComp10.Index = 0
        Me.cmnuComp10.Tag = "10"
        Me.cmnuComp10.Text = "1"" Tri-Packs®"
        '
        'cmnuComp11
        '
        Me.cmnuComp11.Index = 1
        Me.cmnuComp11.Tag = "11"
        Me.cmnuComp11.Text = "2"" Tri-Packs®"
        '
        'cmnuAmine0
        '
        Me.cmnuAmine0.Index = 0
        Me.cmnuAmine0.Tag = "0"
        Me.cmnuAmine0.Text = "A-0"
        '
        'cmnuAmine1
        '
        Me.cmnuAmine1.Index = 1
        Me.cmnuAmine1.Tag = "1"
        Me.cmnuAmine1.Text = "A-1"
        '
        'cmnuAmine2
        '
        Me.cmnuAmine2.Index = 2
        Me.cmnuAmine2.Tag = "2"
        Me.cmnuAmine2.Text = "A-1.5"
        '
        'cmnuAmine3
        '
        Me.cmnuAmine3.Index = 3
        Me.cmnuAmine3.Tag = "3"
        Me.cmnuAmine3.Text = "A-2"
        '
        'cmnuAmine4
        '
        Me.cmnuAmine4.Index = 4
        Me.cmnuAmine4.Tag = "4"
        Me.cmnuAmine4.Text = "A-2.5"
        '
        'cmnuAmine5
        '
        Me.cmnuAmine5.Index = 5
        Me.cmnuAmine5.Tag = "5"
        Me.cmnuAmine5.Text = "A-3"
        '
        'cmnuAmine6
        '
        Me.cmnuAmine6.Index = 6
        Me.cmnuAmine6.Tag = "6"
        Me.cmnuAmine6.Text = "A-4"
        '
        'cmnuAmine7
        '
        Me.cmnuAmine7.Index = 7
        Me.cmnuAmine7.Tag = "7"
        Me.cmnuAmine7.Text = "A-5"
        '
        'cmnuAmine8
        '
        Me.cmnuAmine8.Index = 0
        Me.cmnuAmine8.Tag = "8"
        Me.cmnuAmine8.Text = "A-0A"
        '
        'cmnuAmine9
        '
        Me.cmnuAmine9.Index = 1
        Me.cmnuAmine9.Tag = "9"
        Me.cmnuAmine9.Text = "A-1A"
        '
        'cmnuAmine10
        '
        Me.cmnuAmine10.Index = 2
        Me.cmnuAmine10.Tag = "10"
        Me.cmnuAmine10.Text = "A-2A"
        '
        'cmnuAmine11
        '
        Me.cmnuAmine11.Index = 3
        Me.cmnuAmine11.Tag = "11"
        Me.cmnuAmine11.Text = "A-3A"
        '
        'cmnuAmine12
        '
        Me.cmnuAmine12.Index = 4
        Me.cmnuAmine12.Tag = "12"
        Me.cmnuAmine12.Text = "A-2"
        '
        'cmnuAmine13
        '
        Me.cmnuAmine13.Index = 0
        Me.cmnuAmine13.Tag = "13"
        Me.cmnuAmine13.Text = "A-2"
        '
        'cmnuAmine14
        '
        Me.cmnuAmine14.Index = 1
        Me.cmnuAmine14.Tag = "14"
        Me.cmnuAmine14.Text = "A-3"
        '
        'cmnuAmine15
        '
        Me.cmnuAmine15.Index = 2
        Me.cmnuAmine15.Tag = "15"
        Me.cmnuAmine15.Text = "A-5"
        '
        'cmnuAmine16
        '
        Me.cmnuAmine16.Index = 3
        Me.cmnuAmine16.Tag = "16"
        Me.cmnuAmine16.Text = "A-7"
        '
        'cmnuPackType
        '
        Me.cmnuPackType.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuStructuredMain, Me.cmnuGridMain, Me.cmnuRandomMain, Me.cmnuCeramicMain, Me.cmnuPFactorLine, Me.cmnuPFactor, Me.cmnuCompMain})
        '
        'cmnuStructuredMain
        '
        Me.cmnuStructuredMain.Index = 0
        Me.cmnuStructuredMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuFPHCMain, Me.cmnuISPMain, Me.cmnuFPMain, Me.cmnuFPSMain, Me.cmnuWireGauze, Me.cmnuKatamax, Me.cmnuGPMain})
        Me.cmnuStructuredMain.Text = "&Structured"
        '
        'cmnuFPHCMain
        '
        Me.cmnuFPHCMain.Index = 0
        Me.cmnuFPHCMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuFPHCMetal, Me.cmnuFPHCPlastic})
        Me.cmnuFPHCMain.Text = "&FLEXIPAC® HC®"
        '
        'cmnuFPHCMetal
        '
        Me.cmnuFPHCMetal.Index = 0
        Me.cmnuFPHCMetal.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuFPHC0, Me.cmnuFPHC1, Me.cmnuFPHC2, Me.cmnuFPHC3, Me.cmnuFPHC4, Me.cmnuFPHC5, Me.cmnuFPHC19, Me.cmnuFPHC6, Me.cmnuFPHC18, Me.cmnuFPHC7, Me.cmnuFPHC8, Me.cmnuFPHC9, Me.cmnuFPHC10, Me.cmnuFPHC13, Me.cmnuFPHC11, Me.cmnuFPHC12})
        Me.cmnuFPHCMetal.Text = "Metal"
        '
        'cmnuFPHC19
        '
        Me.cmnuFPHC19.Index = 6
        Me.cmnuFPHC19.Tag = "19"
        Me.cmnuFPHC19.Text = "1.6Y (47.5°)"
        Me.cmnuFPHC19.Visible = False
        '
        'cmnuFPHC18
        '
        Me.cmnuFPHC18.Index = 8
        Me.cmnuFPHC18.Tag = "18"
        Me.cmnuFPHC18.Text = "252Y"
        Me.cmnuFPHC18.Visible = False
        '
        'cmnuFPHC9
        '
        Me.cmnuFPHC9.Index = 11
        Me.cmnuFPHC9.Tag = "9"
        Me.cmnuFPHC9.Text = "2.2Y"
        '
        'cmnuFPHC10
        '
        Me.cmnuFPHC10.Index = 12
        Me.cmnuFPHC10.Tag = "10"
        Me.cmnuFPHC10.Text = "2.5Y"
        '
        'cmnuFPHC13
        '
        Me.cmnuFPHC13.Index = 13
        Me.cmnuFPHC13.Tag = "11"
        Me.cmnuFPHC13.Text = "500Z"
        '
        'cmnuFPHCPlastic
        '
        Me.cmnuFPHCPlastic.Index = 1
        Me.cmnuFPHCPlastic.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuFPHC14, Me.cmnuFPHC15, Me.cmnuFPHC16, Me.cmnuFPHC17})
        Me.cmnuFPHCPlastic.Text = "Plastic"
        '
        'cmnuFPHC15
        '
        Me.cmnuFPHC15.Index = 1
        Me.cmnuFPHC15.Tag = "15"
        Me.cmnuFPHC15.Text = "2Y"
        '
        'cmnuISPMain
        '
        Me.cmnuISPMain.Index = 1
        Me.cmnuISPMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuISP0, Me.cmnuISP1, Me.cmnuISP2, Me.cmnuISP3, Me.cmnuISP4, Me.cmnuISP5, Me.cmnuISP6})
        Me.cmnuISPMain.Text = "&INTALOX® Structured Packing"
        '
        'cmnuFPMain
        '
        Me.cmnuFPMain.Index = 2
        Me.cmnuFPMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuFPMetal, Me.cmnuFPPlastic})
        Me.cmnuFPMain.Text = "FLEXI&PAC®"
        '
        'cmnuFPMetal
        '
        Me.cmnuFPMetal.Index = 0
        Me.cmnuFPMetal.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuFP0, Me.cmnuFP1, Me.cmnuFP2, Me.cmnuFP3, Me.cmnuFP4, Me.cmnuFP5, Me.cmnuFP6, Me.cmnuFP7, Me.cmnuFP8, Me.cmnuFP9, Me.cmnuFP10, Me.cmnuFP11, Me.cmnuFP12, Me.cmnuFP13, Me.cmnuFP14, Me.cmnuFP15, Me.cmnuFP16, Me.cmnuFP17, Me.cmnuFP18, Me.cmnuFP19})
        Me.cmnuFPMetal.Text = "Metal"
        '
        'cmnuFPPlastic
        '
        Me.cmnuFPPlastic.Index = 1
        Me.cmnuFPPlastic.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuFP20, Me.cmnuFP21, Me.cmnuFP22, Me.cmnuFP23})
        Me.cmnuFPPlastic.Text = "Plastic"
        '
        'cmnuFP23
        '
        Me.cmnuFP23.Index = 3
        Me.cmnuFP23.Tag = "23"
        Me.cmnuFP23.Text = "3X"
        '
        'cmnuFPSMain
        '
        Me.cmnuFPSMain.Index = 3
        Me.cmnuFPSMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuFPS0, Me.cmnuFPS1, Me.cmnuFPS2, Me.cmnuFPS3, Me.cmnuFPS4, Me.cmnuFPS5, Me.cmnuFPS6, Me.cmnuFPS7})
        Me.cmnuFPSMain.Text = "FLEXIPAC® &S"
        '
        'cmnuWireGauze
        '
        Me.cmnuWireGauze.Index = 4
        Me.cmnuWireGauze.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuWireGauzeBX, Me.cmnuWireGauzeBXHC, Me.cmnuWireGauzeAX})
        Me.cmnuWireGauze.Text = "&Wire Gauze"
        '
        'cmnuWireGauzeBX
        '
        Me.cmnuWireGauzeBX.Index = 0
        Me.cmnuWireGauzeBX.Text = "BX"
        '
        'cmnuWireGauzeBXHC
        '
        Me.cmnuWireGauzeBXHC.Index = 1
        Me.cmnuWireGauzeBXHC.Text = "BX HC"
        '
        'cmnuWireGauzeAX
        '
        Me.cmnuWireGauzeAX.Enabled = False
        Me.cmnuWireGauzeAX.Index = 2
        Me.cmnuWireGauzeAX.Text = "AX"
        '
        'cmnuKatamax
        '
        Me.cmnuKatamax.Index = 5
        Me.cmnuKatamax.Text = "KATAMAX®"
        '
        'cmnuGPMain
        '
        Me.cmnuGPMain.Index = 6
        Me.cmnuGPMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuGP0, Me.cmnuGP1, Me.cmnuGP2, Me.cmnuGP3, Me.cmnuGP4, Me.cmnuGP5, Me.cmnuGP6, Me.cmnuGP7, Me.cmnuGP8, Me.cmnuGP9})
        Me.cmnuGPMain.Text = "GEMPAK® (obs)"
        '
        'cmnuGridMain
        '
        Me.cmnuGridMain.Index = 1
        Me.cmnuGridMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuProfluxMain, Me.cmnuFGridMain, Me.cmnuGGridMain})
        Me.cmnuGridMain.Text = "&Grid"
        '
        'cmnuProfluxMain
        '
        Me.cmnuProfluxMain.Index = 0
        Me.cmnuProfluxMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuProflux0, Me.cmnuProflux1, Me.cmnuProflux2})
        Me.cmnuProfluxMain.Text = "PROFLUX®"
        '
        'cmnuProflux0
        '
        Me.cmnuProflux0.Index = 0
        Me.cmnuProflux0.Tag = "0"
        Me.cmnuProflux0.Text = "45"
        '
        'cmnuProflux1
        '
        Me.cmnuProflux1.Index = 1
        Me.cmnuProflux1.Tag = "1"
        Me.cmnuProflux1.Text = "64"
        '
        'cmnuProflux2
        '
        Me.cmnuProflux2.Index = 2
        Me.cmnuProflux2.Tag = "2"
        Me.cmnuProflux2.Text = "40X"
        '
        'cmnuFGridMain
        '
        Me.cmnuFGridMain.Index = 1
        Me.cmnuFGridMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuFGrid0, Me.cmnuFGrid1, Me.cmnuFGrid2, Me.cmnuFGrid3, Me.cmnuFGrid4, Me.cmnuFGrid5})
        Me.cmnuFGridMain.Text = "&FLEXIGRID®"
        '
        'cmnuGGridMain
        '
        Me.cmnuGGridMain.Index = 2
        Me.cmnuGGridMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuEF25A, Me.cmnuEF300, Me.cmnuGGrid0})
        Me.cmnuGGridMain.Text = "SELLAVIK GRID®"
        '
        'cmnuEF25A
        '
        Me.cmnuEF25A.Index = 0
        Me.cmnuEF25A.Text = "EF-25A"
        '
        'cmnuEF300
        '
        Me.cmnuEF300.Index = 1
        Me.cmnuEF300.Text = "EF-300"
        '
        'cmnuGGrid0
        '
        Me.cmnuGGrid0.Index = 2
        Me.cmnuGGrid0.Text = "C-GRID (obs)"
        '
        'cmnuRandomMain
        '
        Me.cmnuRandomMain.Index = 2
        Me.cmnuRandomMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuIntaloxUltraMain, Me.cmnuIMTPMain, Me.cmnuCMRMain, Me.cmnuBetaRingsMain, Me.cmnuHyPakMain, Me.cmnuFRMain, Me.cmnuSnowFlake, Me.cmnuISMain, Me.cmnuFMMain, Me.MenuItem7, Me.cmnuAmineMain})
        Me.cmnuRandomMain.Text = "&Random"
        '
        'cmnuIntaloxUltraMain
        '
        Me.cmnuIntaloxUltraMain.Index = 0
        Me.cmnuIntaloxUltraMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuIntaloxUltraN, Me.cmnuIntaloxUltraT, Me.cmnuIntaloxUltraA, Me.cmnuIntaloxUltraL, Me.cmnuIntaloxUltraO, Me.cmnuIntaloxUltraX})
        Me.cmnuIntaloxUltraMain.Text = "INTALOX® ULTRA"
        '
        'cmnuIntaloxUltraN
        '
        Me.cmnuIntaloxUltraN.Index = 0
        Me.cmnuIntaloxUltraN.Text = "N"
        '
        'cmnuIntaloxUltraT
        '
        Me.cmnuIntaloxUltraT.Index = 1
        Me.cmnuIntaloxUltraT.Text = "T"
        '
        'cmnuIntaloxUltraA
        '
        Me.cmnuIntaloxUltraA.Index = 2
        Me.cmnuIntaloxUltraA.Text = "A"
        '
        'cmnuIntaloxUltraL
        '
        Me.cmnuIntaloxUltraL.Index = 3
        Me.cmnuIntaloxUltraL.Text = "L"
        '
        'cmnuIntaloxUltraO
        '
        Me.cmnuIntaloxUltraO.Index = 4
        Me.cmnuIntaloxUltraO.Text = "O"
        '
        'cmnuIntaloxUltraX
        '
        Me.cmnuIntaloxUltraX.Index = 5
        Me.cmnuIntaloxUltraX.Text = "X"
        '
        'cmnuIMTPMain
        '
        Me.cmnuIMTPMain.Index = 1
        Me.cmnuIMTPMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuIMTP0, Me.cmnuIMTP1, Me.cmnuIMTP2, Me.cmnuIMTP3, Me.cmnuIMTP4, Me.cmnuIMTP5})
        Me.cmnuIMTPMain.Text = "&IMTP®"
        '
        'cmnuCMRMain
        '
        Me.cmnuCMRMain.Index = 2
        Me.cmnuCMRMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuCMRMetal, Me.cmnuCMRPlastic})
        Me.cmnuCMRMain.Text = "&CASCADE MINI-RINGS®"
        '
        'cmnuCMRMetal
        '
        Me.cmnuCMRMetal.Index = 0
        Me.cmnuCMRMetal.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuCMR0, Me.cmnuCMR1, Me.cmnuCMR2, Me.cmnuCMR3, Me.cmnuCMR4, Me.cmnuCMR5, Me.cmnuCMR6, Me.cmnuCMR7, Me.cmnuCMR8})
        Me.cmnuCMRMetal.Text = "Metal"
        '
        'cmnuCMRPlastic
        '
        Me.cmnuCMRPlastic.Index = 1
        Me.cmnuCMRPlastic.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuCMR9, Me.cmnuCMR10, Me.cmnuCMR11, Me.cmnuCMR12, Me.cmnuCMR13, Me.cmnuCMR14, Me.cmnuCMR15})
        Me.cmnuCMRPlastic.Text = "Plastic"
        '
        'cmnuBetaRingsMain
        '
        Me.cmnuBetaRingsMain.Index = 3
        Me.cmnuBetaRingsMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuBetaRingsMetal, Me.cmnuBetaRingsPlastic})
        Me.cmnuBetaRingsMain.Text = "&BETA RING®"
        '
        'cmnuBetaRingsMetal
        '
        Me.cmnuBetaRingsMetal.Index = 0
        Me.cmnuBetaRingsMetal.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuBetaRings0, Me.cmnuBetaRings1, Me.cmnuBetaRings2, Me.cmnuBetaRings3})
        Me.cmnuBetaRingsMetal.Text = "Metal"
        '
        'cmnuBetaRingsPlastic
        '
        Me.cmnuBetaRingsPlastic.Index = 1
        Me.cmnuBetaRingsPlastic.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuBetaRings4, Me.cmnuBetaRings5, Me.cmnuBetaRings6})
        Me.cmnuBetaRingsPlastic.Text = "Plastic"
        '
        'cmnuHyPakMain
        '
        Me.cmnuHyPakMain.Index = 4
        Me.cmnuHyPakMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuHyPak0, Me.cmnuHyPak1, Me.cmnuHyPak2, Me.cmnuHyPak3})
        Me.cmnuHyPakMain.Text = "&HY-PAK®"
        '
        'cmnuFRMain
        '
        Me.cmnuFRMain.Index = 5
        Me.cmnuFRMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuFRMetal, Me.cmnuFRPlastic})
        Me.cmnuFRMain.Text = "&FLEXIRING®"
        '
        'cmnuFRMetal
        '
        Me.cmnuFRMetal.Index = 0
        Me.cmnuFRMetal.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuFR0, Me.cmnuFR1, Me.cmnuFR2, Me.cmnuFR3, Me.cmnuFR4})
        Me.cmnuFRMetal.Text = "Metal"
        '
        'cmnuFRPlastic
        '
        Me.cmnuFRPlastic.Index = 1
        Me.cmnuFRPlastic.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuFR5, Me.cmnuFR6, Me.cmnuFR7, Me.cmnuFR8, Me.cmnuFR9, Me.cmnuFr10, Me.cmnuFr11})
        Me.cmnuFRPlastic.Text = "Plastic"
        '
        'cmnuSnowFlake
        '
        Me.cmnuSnowFlake.Index = 6
        Me.cmnuSnowFlake.Text = "INTALOX® &SNOWFLAKE®"
        '
        'cmnuISMain
        '
        Me.cmnuISMain.Index = 7
        Me.cmnuISMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuIS0, Me.cmnuIS1, Me.cmnuIS2})
        Me.cmnuISMain.Text = "Su&per INTALOX® Saddles"
        '
        'cmnuFMMain
        '
        Me.cmnuFMMain.Index = 8
        Me.cmnuFMMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuFM0, Me.cmnuFM1, Me.cmnuFM2, Me.cmnuFM3})
        Me.cmnuFMMain.Text = "FLE&XIMAX® (obs)"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 9
        Me.MenuItem7.Text = "-"
        '
        'cmnuAmineMain
        '
        Me.cmnuAmineMain.Index = 10
        Me.cmnuAmineMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuAmineMetal, Me.cmnuAminePlastic, Me.cmnuAmineCeramic})
        Me.cmnuAmineMain.Text = "CMR - &AMINE"
        '
        'cmnuAmineMetal
        '
        Me.cmnuAmineMetal.Index = 0
        Me.cmnuAmineMetal.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuAmine0, Me.cmnuAmine1, Me.cmnuAmine2, Me.cmnuAmine3, Me.cmnuAmine4, Me.cmnuAmine5, Me.cmnuAmine6, Me.cmnuAmine7})
        Me.cmnuAmineMetal.Text = "Metal"
        '
        'cmnuAminePlastic
        '
        Me.cmnuAminePlastic.Index = 1
        Me.cmnuAminePlastic.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuAmine8, Me.cmnuAmine9, Me.cmnuAmine10, Me.cmnuAmine11, Me.cmnuAmine12})
        Me.cmnuAminePlastic.Text = "Plastic"
        '
        'cmnuAmineCeramic
        '
        Me.cmnuAmineCeramic.Index = 2
        Me.cmnuAmineCeramic.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuAmine13, Me.cmnuAmine14, Me.cmnuAmine15, Me.cmnuAmine16})
        Me.cmnuAmineCeramic.Text = "Ceramic"
        '
        'cmnuCeramicMain
        '
        Me.cmnuCeramicMain.Index = 3
        Me.cmnuCeramicMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuFRCMain, Me.cmnuFSMain, Me.cmnuFSLPDMain, Me.cmnuCMRCMain})
        Me.cmnuCeramicMain.Text = "&Ceramic"
        '
        'cmnuFRCMain
        '
        Me.cmnuFRCMain.Index = 0
        Me.cmnuFRCMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuFRC0, Me.cmnuFRC1, Me.cmnuFRC2})
        Me.cmnuFRCMain.Text = "&FLEXERAMIC"
        '
        'cmnuFSMain
        '
        Me.cmnuFSMain.Index = 1
        Me.cmnuFSMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuFS0, Me.cmnuFS1, Me.cmnuFS2, Me.cmnuFS3, Me.cmnuFS4})
        Me.cmnuFSMain.Text = "FLEXI&SADDLE"
        '
        'cmnuFSLPDMain
        '
        Me.cmnuFSLPDMain.Index = 2
        Me.cmnuFSLPDMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuFS5, Me.cmnuFS6, Me.cmnuFS7})
        Me.cmnuFSLPDMain.Text = "FLEXISADDLE &LPD"
        '
        'cmnuCMRCMain
        '
        Me.cmnuCMRCMain.Index = 3
        Me.cmnuCMRCMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuCMRC0, Me.cmnuCMRC1, Me.cmnuCMRC2, Me.cmnuCMRC3})
        Me.cmnuCMRCMain.Text = "&CASCADE MINI-RINGS®"
        Me.cmnuCMRCMain.Visible = False
        '
        'cmnuPFactorLine
        '
        Me.cmnuPFactorLine.Index = 4
        Me.cmnuPFactorLine.Text = "-"
        '
        'cmnuPFactor
        '
        Me.cmnuPFactor.Index = 5
        Me.cmnuPFactor.Text = "P - Factor (1/ft)"
        '
        'cmnuCompMain
        '
        Me.cmnuCompMain.Index = 6
        Me.cmnuCompMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuCompMetal, Me.cmnuCompPlastic})
        Me.cmnuCompMain.Text = "Competitor"
        '
        'cmnuCompMetal
        '
        Me.cmnuCompMetal.Index = 0
        Me.cmnuCompMetal.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuComp0, Me.cmnuComp1, Me.cmnuComp2, Me.cmnuComp3, Me.cmnuComp4, Me.cmnuComp5, Me.cmnuComp6, Me.cmnuComp7, Me.cmnuComp8, Me.cmnuComp9})
        Me.cmnuCompMetal.Text = "Metal"
        '
        'cmnuCompPlastic
        '
        Me.cmnuCompPlastic.Index = 1
        Me.cmnuCompPlastic.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuComp10, Me.cmnuComp11})
        Me.cmnuCompPlastic.Text = "Plastic"
        '
        'cmnuProductCategory
        '
        Me.cmnuProductCategory.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuKGVMain, Me.cmnuKGHMain, Me.cmnuCompetitorMain, Me.cmnuStage23Main, Me.cmnuFGDMain, Me.cmnuDPVMain})
        '
        'cmnuKGVMain
        '
        Me.cmnuKGVMain.Index = 0
        Me.cmnuKGVMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuVI, Me.MenuItem5, Me.cmnuVVIII, Me.cmnuXII, Me.cmnuXXVII})
        Me.cmnuKGVMain.Text = "K-G Vertical"
        '
        'cmnuVI
        '
        Me.cmnuVI.Index = 0
        Me.cmnuVI.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuV0, Me.cmnuV1, Me.cmnuV2, Me.cmnuV3, Me.cmnuV03, Me.cmnuV04})
        Me.cmnuVI.Text = "Style I"
        '
        'cmnuV0
        '
        Me.cmnuV0.Index = 0
        Me.cmnuV0.Tag = "0"
        Me.cmnuV0.Text = "I 3-C-1 (M):V"
        '
        'cmnuV1
        '
        Me.cmnuV1.Index = 1
        Me.cmnuV1.Tag = "1"
        Me.cmnuV1.Text = "I 3-C-2 (M):V"
        '
        'cmnuV2
        '
        Me.cmnuV2.Index = 2
        Me.cmnuV2.Tag = "2"
        Me.cmnuV2.Text = "I 4-C-1 (M):V"
        '
        'cmnuV3
        '
        Me.cmnuV3.Index = 3
        Me.cmnuV3.Tag = "3"
        Me.cmnuV3.Text = "I 4-C-2 (M):V"
        '
        'cmnuV03
        '
        Me.cmnuV03.Index = 4
        Me.cmnuV03.Text = "I 3-Z-2 M:V"
        Me.cmnuV03.Visible = False
        '
        'cmnuV04
        '
        Me.cmnuV04.Index = 5
        Me.cmnuV04.Text = "I 3-Z-2 P:V"
        Me.cmnuV04.Visible = False
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 1
        Me.MenuItem5.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuV4, Me.cmnuV5, Me.cmnuV6, Me.cmnuV06, Me.cmnuV07, Me.cmnuV08, Me.cmnuV09})
        Me.MenuItem5.Text = "Style II"
        '
        'cmnuV4
        '
        Me.cmnuV4.Index = 0
        Me.cmnuV4.Tag = "4"
        Me.cmnuV4.Text = "II 2X-12 (M):V"
        '
        'cmnuV5
        '
        Me.cmnuV5.Index = 1
        Me.cmnuV5.Tag = "5"
        Me.cmnuV5.Text = "II 2Y-12 (M):V"
        '
        'cmnuV6
        '
        Me.cmnuV6.Index = 2
        Me.cmnuV6.Tag = "6"
        Me.cmnuV6.Text = "II 2Y-12 (P):V"
        '
        'cmnuV06
        '
        Me.cmnuV06.Index = 3
        Me.cmnuV06.Text = "II 2Y-12 P:V"
        Me.cmnuV06.Visible = False
        '
        'cmnuV07
        '
        Me.cmnuV07.Index = 4
        Me.cmnuV07.Text = "II 2Y-6 M:V"
        Me.cmnuV07.Visible = False
        '
        'cmnuV08
        '
        Me.cmnuV08.Index = 5
        Me.cmnuV08.Text = "II 2Y-6 M (UnP):V"
        Me.cmnuV08.Visible = False
        '
        'cmnuV09
        '
        Me.cmnuV09.Index = 6
        Me.cmnuV09.Text = "II 2Y-6 P:V"
        Me.cmnuV09.Visible = False
        '
        'cmnuVVIII
        '
        Me.cmnuVVIII.Index = 2
        Me.cmnuVVIII.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuV7, Me.cmnuV8, Me.cmnuV9, Me.cmnuV10, Me.cmnuV11, Me.cmnuV12, Me.cmnuV13, Me.cmnuV14, Me.cmnuV15, Me.cmnuV16, Me.cmnuV17, Me.cmnuV18, Me.cmnuV19, Me.cmnuV20, Me.cmnuV21, Me.cmnuV22, Me.cmnuV23, Me.cmnuV24, Me.cmnuV034, Me.cmnuV026})
        Me.cmnuVVIII.Text = "Style VIII"
        '
        'cmnuV7
        '
        Me.cmnuV7.Index = 0
        Me.cmnuV7.Tag = "7"
        Me.cmnuV7.Text = "VIII-2-0.75 (FRP):V"
        '
        'cmnuV8
        '
        Me.cmnuV8.Index = 1
        Me.cmnuV8.Tag = "8"
        Me.cmnuV8.Text = "VIII-2-1.0 (FRP):V"
        '
        'cmnuV9
        '
        Me.cmnuV9.Index = 2
        Me.cmnuV9.Tag = "9"
        Me.cmnuV9.Text = "VIII-2-1.5 (FRP):V"
        '
        'cmnuV10
        '
        Me.cmnuV10.Index = 3
        Me.cmnuV10.Tag = "10"
        Me.cmnuV10.Text = "VIII-2-0.75 (PP):V"
        '
        'cmnuV11
        '
        Me.cmnuV11.Index = 4
        Me.cmnuV11.Tag = "11"
        Me.cmnuV11.Text = "VIII-2-1.0 (PP):V"
        '
        'cmnuV12
        '
        Me.cmnuV12.Index = 5
        Me.cmnuV12.Tag = "12"
        Me.cmnuV12.Text = "VIII-2-1.5 (PP):V"
        '
        'cmnuV13
        '
        Me.cmnuV13.Index = 6
        Me.cmnuV13.Tag = "13"
        Me.cmnuV13.Text = "VIII-2-0.75 (M):V"
        '
        'cmnuV14
        '
        Me.cmnuV14.Index = 7
        Me.cmnuV14.Tag = "14"
        Me.cmnuV14.Text = "VIII-2-1.0 (M):V"
        '
        'cmnuV15
        '
        Me.cmnuV15.Index = 8
        Me.cmnuV15.Tag = "15"
        Me.cmnuV15.Text = "VIII-2-1.5 (M):V"
        '
        'cmnuV16
        '
        Me.cmnuV16.Index = 9
        Me.cmnuV16.Tag = "16"
        Me.cmnuV16.Text = "VIII-3-1.0 (PP):V"
        '
        'cmnuV17
        '
        Me.cmnuV17.Index = 10
        Me.cmnuV17.Tag = "17"
        Me.cmnuV17.Text = "VIII-3-0.75 (PP):V"
        '
        'cmnuV18
        '
        Me.cmnuV18.Index = 11
        Me.cmnuV18.Tag = "18"
        Me.cmnuV18.Text = "VIII-3-1.5 (PP):V"
        '
        'cmnuV19
        '
        Me.cmnuV19.Index = 12
        Me.cmnuV19.Tag = "19"
        Me.cmnuV19.Text = "VIII-3-0.75 (FRP):V"
        '
        'cmnuV20
        '
        Me.cmnuV20.Index = 13
        Me.cmnuV20.Tag = "20"
        Me.cmnuV20.Text = "VIII-3-1.0 (FRP):V"
        '
        'cmnuV21
        '
        Me.cmnuV21.Index = 14
        Me.cmnuV21.Tag = "21"
        Me.cmnuV21.Text = "VIII-3-1.5 (FRP):V"
        '
        'cmnuV22
        '
        Me.cmnuV22.Index = 15
        Me.cmnuV22.Tag = "22"
        Me.cmnuV22.Text = "VIII-3-0.75 (M):V"
        '
        'cmnuV23
        '
        Me.cmnuV23.Index = 16
        Me.cmnuV23.Tag = "23"
        Me.cmnuV23.Text = "VIII-3-1.0 (M):V"
        '
        'cmnuV24
        '
        Me.cmnuV24.Index = 17
        Me.cmnuV24.Tag = "24"
        Me.cmnuV24.Text = "VIII-3-1.5 (M):V"
        '
        'cmnuV034
        '
        Me.cmnuV034.Index = 18
        Me.cmnuV034.Text = "VIII-I-2.5 FRP:V"
        Me.cmnuV034.Visible = False
        '
        'cmnuV026
        '
        Me.cmnuV026.Index = 19
        Me.cmnuV026.Text = "VIII-3-0.75 (PP):V"
        Me.cmnuV026.Visible = False
        '
        'cmnuXII
        '
        Me.cmnuXII.Index = 3
        Me.cmnuXII.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuV25, Me.cmnuV26, Me.cmnuV27, Me.cmnuV038, Me.cmnuV039})
        Me.cmnuXII.Text = "Style XII"
        '
        'cmnuV25
        '
        Me.cmnuV25.Index = 0
        Me.cmnuV25.Tag = "25"
        Me.cmnuV25.Text = "XII-2-1.0 (M):V"
        '
        'cmnuV26
        '
        Me.cmnuV26.Index = 1
        Me.cmnuV26.Tag = "26"
        Me.cmnuV26.Text = "XII-2-1.5 (M):V"
        '
        'cmnuV27
        '
        Me.cmnuV27.Index = 2
        Me.cmnuV27.Tag = "27"
        Me.cmnuV27.Text = "XII-2-2.0 (M):V"
        '
        'cmnuV038
        '
        Me.cmnuV038.Index = 3
        Me.cmnuV038.Text = "XII-R M:V"
        Me.cmnuV038.Visible = False
        '
        'cmnuV039
        '
        Me.cmnuV039.Index = 4
        Me.cmnuV039.Text = "XII (2St) M:V"
        Me.cmnuV039.Visible = False
        '
        'cmnuXXVII
        '
        Me.cmnuXXVII.Index = 4
        Me.cmnuXXVII.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuV28, Me.cmnuV29, Me.cmnuV30})
        Me.cmnuXXVII.Text = "Style XXVII"
        '
        'cmnuV28
        '
        Me.cmnuV28.Index = 0
        Me.cmnuV28.Tag = "28"
        Me.cmnuV28.Text = "XXVII-7/8 (PP):V"
        '
        'cmnuV29
        '
        Me.cmnuV29.Index = 1
        Me.cmnuV29.Tag = "29"
        Me.cmnuV29.Text = "XXVII-1-1/8 (PP):V"
        '
        'cmnuV30
        '
        Me.cmnuV30.Index = 2
        Me.cmnuV30.Tag = "30"
        Me.cmnuV30.Text = "XXVII-1-5/8 (PP):V"
        '
        'cmnuKGHMain
        '
        Me.cmnuKGHMain.Index = 1
        Me.cmnuKGHMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuHI3, Me.cmnuHI4, Me.cmnuHIV, Me.cmnuHV, Me.cmnuHVIII})
        Me.cmnuKGHMain.Text = "K-G Horizontal"
        '
        'cmnuHI3
        '
        Me.cmnuHI3.Index = 0
        Me.cmnuHI3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuH0, Me.cmnuH1, Me.cmnuH2, Me.cmnuH3})
        Me.cmnuHI3.Text = "Style I"
        '
        'cmnuH0
        '
        Me.cmnuH0.Index = 0
        Me.cmnuH0.Tag = "0"
        Me.cmnuH0.Text = "I 3-C-1 (M):H"
        '
        'cmnuH1
        '
        Me.cmnuH1.Index = 1
        Me.cmnuH1.Tag = "1"
        Me.cmnuH1.Text = "I 3-C-2 (M):H"
        '
        'cmnuH2
        '
        Me.cmnuH2.Index = 2
        Me.cmnuH2.Tag = "2"
        Me.cmnuH2.Text = "I 4-C-1 (M):H"
        '
        'cmnuH3
        '
        Me.cmnuH3.Index = 3
        Me.cmnuH3.Tag = "3"
        Me.cmnuH3.Text = "I 4-C-2 (M):H"
        '
        'cmnuHI4
        '
        Me.cmnuHI4.Index = 1
        Me.cmnuHI4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuI4H0, Me.cmnuI4H1})
        Me.cmnuHI4.Text = "Style I-4"
        Me.cmnuHI4.Visible = False
        '
        'cmnuI4H0
        '
        Me.cmnuI4H0.Index = 0
        Me.cmnuI4H0.Text = "I 4-C-2 M:H"
        '
        'cmnuI4H1
        '
        Me.cmnuI4H1.Index = 1
        Me.cmnuI4H1.Text = "I 4-C-1 M KISpA:H"
        '
        'cmnuHIV
        '
        Me.cmnuHIV.Index = 2
        Me.cmnuHIV.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuH4, Me.cmnuH5})
        Me.cmnuHIV.Text = "Style IV"
        '
        'cmnuH4
        '
        Me.cmnuH4.Index = 0
        Me.cmnuH4.Tag = "4"
        Me.cmnuH4.Text = "IV-2-S-0.75 (M):H"
        '
        'cmnuH5
        '
        Me.cmnuH5.Index = 1
        Me.cmnuH5.Tag = "5"
        Me.cmnuH5.Text = "IV-2-S-1.0 (M):H"
        '
        'cmnuHV
        '
        Me.cmnuHV.Index = 3
        Me.cmnuHV.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuVHD0, Me.cmnuVHD1, Me.cmnuVHD2, Me.cmnuVHD3, Me.cmnuVHD4, Me.cmnuVHD5})
        Me.cmnuHV.Text = "Style V"
        Me.cmnuHV.Visible = False
        '
        'cmnuVHD0
        '
        Me.cmnuVHD0.Index = 0
        Me.cmnuVHD0.Text = "V-2-U-1.25 Noryl:H"
        '
        'cmnuVHD1
        '
        Me.cmnuVHD1.Index = 1
        Me.cmnuVHD1.Text = "V-2-1.0 Noryl:H"
        '
        'cmnuVHD2
        '
        Me.cmnuVHD2.Index = 2
        Me.cmnuVHD2.Text = "V-2-0.75 Noryl:H"
        '
        'cmnuVHD3
        '
        Me.cmnuVHD3.Index = 3
        Me.cmnuVHD3.Text = "V-4-U-1.25 Noryl:H"
        '
        'cmnuVHD4
        '
        Me.cmnuVHD4.Index = 4
        Me.cmnuVHD4.Text = "V-4-U-1 (SUMP):H"
        '
        'cmnuVHD5
        '
        Me.cmnuVHD5.Index = 5
        Me.cmnuVHD5.Text = "V-4-U-0.75 (SUMP):H"
        '
        'cmnuHVIII
        '
        Me.cmnuHVIII.Index = 4
        Me.cmnuHVIII.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuH6, Me.cmnuH7, Me.cmnuH8, Me.cmnuH9, Me.cmnuH10, Me.cmnuH11, Me.cmnuH12, Me.cmnuH13, Me.cmnuH14, Me.cmnuH15, Me.cmnuH16, Me.cmnuH17})
        Me.cmnuHVIII.Text = "Style VIII"
        '
        'cmnuH6
        '
        Me.cmnuH6.Index = 0
        Me.cmnuH6.Tag = "6"
        Me.cmnuH6.Text = "VIII-2-0.75 (PP):H"
        '
        'cmnuH7
        '
        Me.cmnuH7.Index = 1
        Me.cmnuH7.Tag = "7"
        Me.cmnuH7.Text = "VIII-2-1.0 (PP):H"
        '
        'cmnuH8
        '
        Me.cmnuH8.Index = 2
        Me.cmnuH8.Tag = "8"
        Me.cmnuH8.Text = "VIII-2-1.5 (PP):H"
        '
        'cmnuH9
        '
        Me.cmnuH9.Index = 3
        Me.cmnuH9.Tag = "9"
        Me.cmnuH9.Text = "VIII-3-0.75 (PP):H"
        '
        'cmnuH10
        '
        Me.cmnuH10.Index = 4
        Me.cmnuH10.Tag = "10"
        Me.cmnuH10.Text = "VIII-3-1.0 (PP):H"
        '
        'cmnuH11
        '
        Me.cmnuH11.Index = 5
        Me.cmnuH11.Tag = "11"
        Me.cmnuH11.Text = "VIII-3-1.5 (PP):H"
        '
        'cmnuH12
        '
        Me.cmnuH12.Index = 6
        Me.cmnuH12.Tag = "12"
        Me.cmnuH12.Text = "VIII-3-0.75 (FRP):H"
        '
        'cmnuH13
        '
        Me.cmnuH13.Index = 7
        Me.cmnuH13.Tag = "13"
        Me.cmnuH13.Text = "VIII-3-1.0 (FRP):H"
        '
        'cmnuH14
        '
        Me.cmnuH14.Index = 8
        Me.cmnuH14.Tag = "14"
        Me.cmnuH14.Text = "VIII-3-1.5 (FRP):H"
        '
        'cmnuH15
        '
        Me.cmnuH15.Index = 9
        Me.cmnuH15.Tag = "15"
        Me.cmnuH15.Text = "VIII-3-0.75 (M):H"
        '
        'cmnuH16
        '
        Me.cmnuH16.Index = 10
        Me.cmnuH16.Tag = "16"
        Me.cmnuH16.Text = "VIII-3-1.0 (M):H"
        '
        'cmnuH17
        '
        Me.cmnuH17.Index = 11
        Me.cmnuH17.Tag = "17"
        Me.cmnuH17.Text = "VIII-3-1.5 (M):H"
        '
        'cmnuCompetitorMain
        '
        Me.cmnuCompetitorMain.Index = 2
        Me.cmnuCompetitorMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuBrentMain, Me.cmnuCeilMain, Me.cmnuHeilMain, Me.cmnuMuntMain, Me.cmnuUOPMain})
        Me.cmnuCompetitorMain.Text = "Competitor"
        '
        'cmnuBrentMain
        '
        Me.cmnuBrentMain.Index = 0
        Me.cmnuBrentMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuC0, Me.cmnuC1})
        Me.cmnuBrentMain.Tag = "0"
        Me.cmnuBrentMain.Text = "Brentwood"
        '
        'cmnuC0
        '
        Me.cmnuC0.Index = 0
        Me.cmnuC0.Tag = "0"
        Me.cmnuC0.Text = "BRENTWOOD 12-P:V"
        '
        'cmnuC1
        '
        Me.cmnuC1.Index = 1
        Me.cmnuC1.Tag = "1"
        Me.cmnuC1.Text = "BRENTWOOD 6-P:V"
        '
        'cmnuCeilMain
        '
        Me.cmnuCeilMain.Index = 1
        Me.cmnuCeilMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuC2})
        Me.cmnuCeilMain.Text = "Ceilcote 4 Pass"
        '
        'cmnuC2
        '
        Me.cmnuC2.Index = 0
        Me.cmnuC2.Tag = "2"
        Me.cmnuC2.Text = "CEILCOTE 4 PASS M:V"
        '
        'cmnuHeilMain
        '
        Me.cmnuHeilMain.Index = 2
        Me.cmnuHeilMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuC3, Me.cmnuC4, Me.cmnuC5})
        Me.cmnuHeilMain.Text = "Heil Heilex"
        '
        'cmnuC3
        '
        Me.cmnuC3.Index = 0
        Me.cmnuC3.Tag = "3"
        Me.cmnuC3.Text = "HEIL HEILEX EB1.25 FRP:V"
        '
        'cmnuC4
        '
        Me.cmnuC4.Index = 1
        Me.cmnuC4.Tag = "4"
        Me.cmnuC4.Text = "HEIL HEILEX EB1.75 FRP:V"
        '
        'cmnuC5
        '
        Me.cmnuC5.Index = 2
        Me.cmnuC5.Tag = "5"
        Me.cmnuC5.Text = "HEIL GW-4 FRP:V"
        '
        'cmnuMuntMain
        '
        Me.cmnuMuntMain.Index = 3
        Me.cmnuMuntMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuC6, Me.cmnuC7, Me.cmnuC8, Me.cmnuC9, Me.cmnuC10, Me.cmnuC11, Me.cmnuC12, Me.cmnuC13, Me.cmnuC14})
        Me.cmnuMuntMain.Text = "Munters"
        '
        'cmnuC6
        '
        Me.cmnuC6.Index = 0
        Me.cmnuC6.Tag = "6"
        Me.cmnuC6.Text = "MUNTERS T-271 M:V"
        '
        'cmnuC7
        '
        Me.cmnuC7.Index = 1
        Me.cmnuC7.Tag = "7"
        Me.cmnuC7.Text = "MUNTERS T-271 P:V"
        '
        'cmnuC8
        '
        Me.cmnuC8.Index = 2
        Me.cmnuC8.Tag = "8"
        Me.cmnuC8.Text = "MUNTERS T-272 P:V"
        '
        'cmnuC9
        '
        Me.cmnuC9.Index = 3
        Me.cmnuC9.Tag = "9"
        Me.cmnuC9.Text = "MUNTERS D-31:V"
        '
        'cmnuC10
        '
        Me.cmnuC10.Index = 4
        Me.cmnuC10.Tag = "10"
        Me.cmnuC10.Text = "MUNTERS 8801 M:V"
        '
        'cmnuC11
        '
        Me.cmnuC11.Index = 5
        Me.cmnuC11.Tag = "11"
        Me.cmnuC11.Text = "MUNTERS 8802 M:V"
        '
        'cmnuC12
        '
        Me.cmnuC12.Index = 6
        Me.cmnuC12.Tag = "12"
        Me.cmnuC12.Text = "MUNTERS 8800 2St M:V"
        '
        'cmnuC13
        '
        Me.cmnuC13.Index = 7
        Me.cmnuC13.Tag = "13"
        Me.cmnuC13.Text = "MUNTERS T-125 P:H"
        '
        'cmnuC14
        '
        Me.cmnuC14.Index = 8
        Me.cmnuC14.Tag = "14"
        Me.cmnuC14.Text = "MUNTERS T-125-2 P:H"
        '
        'cmnuUOPMain
        '
        Me.cmnuUOPMain.Index = 4
        Me.cmnuUOPMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuC15, Me.cmnuC16})
        Me.cmnuUOPMain.Text = "UOP"
        '
        'cmnuC15
        '
        Me.cmnuC15.Index = 0
        Me.cmnuC15.Tag = "15"
        Me.cmnuC15.Text = "UOP 3 PASS P:V"
        '
        'cmnuC16
        '
        Me.cmnuC16.Index = 1
        Me.cmnuC16.Tag = "16"
        Me.cmnuC16.Text = "UOP 4 PASS PP:V"
        '
        'cmnuStage23Main
        '
        Me.cmnuStage23Main.Index = 3
        Me.cmnuStage23Main.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnu23S0, Me.cmnu23S1, Me.cmnu23S2, Me.cmnu23S3, Me.cmnu23S4, Me.cmnu23S5, Me.cmnu23S6, Me.cmnu23S7, Me.cmnu23S8, Me.cmnu23S9, Me.cmnu23S10, Me.cmnu23S11, Me.cmnu23S12})
        Me.cmnuStage23Main.Text = "2 or 3 Stage"
        '
        'cmnu23S0
        '
        Me.cmnu23S0.Index = 0
        Me.cmnu23S0.Tag = "0"
        Me.cmnu23S0.Text = "XXVII && VIII 2 St (PP)"
        '
        'cmnu23S1
        '
        Me.cmnu23S1.Index = 1
        Me.cmnu23S1.Tag = "1"
        Me.cmnu23S1.Text = "XIV-2.0 &&  XII-1.5 2P (FRP)"
        '
        'cmnu23S2
        '
        Me.cmnu23S2.Index = 2
        Me.cmnu23S2.Tag = "2"
        Me.cmnu23S2.Text = "XIV-2.5 &&  XII-1.5 2P (FRP)"
        '
        'cmnu23S3
        '
        Me.cmnu23S3.Index = 3
        Me.cmnu23S3.Tag = "3"
        Me.cmnu23S3.Text = "XIV-2.5 &&  XII-1.5 2P (M)"
        '
        'cmnu23S4
        '
        Me.cmnu23S4.Index = 4
        Me.cmnu23S4.Tag = "4"
        Me.cmnu23S4.Text = "XXVII 1 5/8 && XXVII 1 1/8 2P (PP)"
        '
        'cmnu23S5
        '
        Me.cmnu23S5.Index = 5
        Me.cmnu23S5.Tag = "5"
        Me.cmnu23S5.Text = "XI-1.5 &&  XI-1.0 2P (PP)"
        '
        'cmnu23S6
        '
        Me.cmnu23S6.Index = 6
        Me.cmnu23S6.Tag = "6"
        Me.cmnu23S6.Text = "XIV 3 Stage 2.5,2,1.5 2P (FRP)"
        '
        'cmnu23S7
        '
        Me.cmnu23S7.Index = 7
        Me.cmnu23S7.Tag = "7"
        Me.cmnu23S7.Text = "XIV-2.5 &&  XIV-2.0 2P FRP:V"
        Me.cmnu23S7.Visible = False
        '
        'cmnu23S8
        '
        Me.cmnu23S8.Index = 8
        Me.cmnu23S8.Tag = "8"
        Me.cmnu23S8.Text = "XIV-2.5 &&  XIV-1.5 2P FRP:V"
        Me.cmnu23S8.Visible = False
        '
        'cmnu23S9
        '
        Me.cmnu23S9.Index = 9
        Me.cmnu23S9.Tag = "9"
        Me.cmnu23S9.Text = "XIV-2.0 &&  XIV-1.5 2P FRP:V"
        Me.cmnu23S9.Visible = False
        '
        'cmnu23S10
        '
        Me.cmnu23S10.Index = 10
        Me.cmnu23S10.Tag = "10"
        Me.cmnu23S10.Text = "XXVII-2-1 5/8 && VIII-3-1.5 (PP)"
        '
        'cmnu23S11
        '
        Me.cmnu23S11.Index = 11
        Me.cmnu23S11.Tag = "11"
        Me.cmnu23S11.Text = "VIII-2-1.5 && VIII-3-1.5 (FRP)"
        '
        'cmnu23S12
        '
        Me.cmnu23S12.Index = 12
        Me.cmnu23S12.Tag = "12"
        Me.cmnu23S12.Text = "VIII-2-1.5 && VIII-2-1.5 (FRP)"
        '
        'cmnuFGDMain
        '
        Me.cmnuFGDMain.Index = 4
        Me.cmnuFGDMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuFGD1, Me.cmnuFGD2, Me.cmnuFGD3, Me.cmnuFGD4, Me.cmnuFGD5, Me.cmnuFGD6, Me.cmnuFGD7, Me.cmnuFGD8})
        Me.cmnuFGDMain.Text = "FGD Applications"
        '
        'cmnuFGD1
        '
        Me.cmnuFGD1.Index = 0
        Me.cmnuFGD1.Tag = "0"
        Me.cmnuFGD1.Text = "XIV-2-2.0 && XII-2-1.5 (M)"
        '
        'cmnuFGD2
        '
        Me.cmnuFGD2.Index = 1
        Me.cmnuFGD2.Tag = "1"
        Me.cmnuFGD2.Text = "XIV-2-2.0 && XII-2-1.5 (FRP)"
        '
        'cmnuFGD3
        '
        Me.cmnuFGD3.Index = 2
        Me.cmnuFGD3.Tag = "2"
        Me.cmnuFGD3.Text = "XIV-2-2.0 && VIII-3-1.5 (FRP)"
        '
        'cmnuFGD4
        '
        Me.cmnuFGD4.Index = 3
        Me.cmnuFGD4.Tag = "3"
        Me.cmnuFGD4.Text = "VIII-3-1.5 && VIII-3-1.5 (FRP)"
        '
        'cmnuFGD5
        '
        Me.cmnuFGD5.Index = 4
        Me.cmnuFGD5.Tag = "4"
        Me.cmnuFGD5.Text = "VIII-3-1.5 && VIII-2-1.5 (FRP)"
        '
        'cmnuFGD6
        '
        Me.cmnuFGD6.Index = 5
        Me.cmnuFGD6.Tag = "5"
        Me.cmnuFGD6.Text = "XIV-2.-2.5 && XII-2.1.5 (FRP)"
        '
        'cmnuFGD7
        '
        Me.cmnuFGD7.Index = 6
        Me.cmnuFGD7.Tag = "6"
        Me.cmnuFGD7.Text = "VIII-2-1.5 && VIII-3-1.0 (PP)"
        '
        'cmnuFGD8
        '
        Me.cmnuFGD8.Index = 7
        Me.cmnuFGD8.Tag = "7"
        Me.cmnuFGD8.Text = "VIII-2-1.5 && VIII-3-1.5  (FRP)"
        '
        'cmnuDPVMain
        '
        Me.cmnuDPVMain.Index = 5
        Me.cmnuDPVMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuVane250, Me.cmnuVane350})
        Me.cmnuDPVMain.Text = "Double Pocket Vanes"
        '
        'cmnuVane250
        '
        Me.cmnuVane250.Index = 0
        Me.cmnuVane250.Text = "250 Vane"
        '
        'cmnuVane350
        '
        Me.cmnuVane350.Index = 1
        Me.cmnuVane350.Text = "350 Vane"
        '
        'cmnuII2V3
        '
        Me.cmnuII2V3.Index = -1
        Me.cmnuII2V3.Text = ""
        '
        'cmnuII2V4
        '
        Me.cmnuII2V4.Index = -1
        Me.cmnuII2V4.Text = ""
        '
        'cmnuII2V5
        '
        Me.cmnuII2V5.Index = -1
        Me.cmnuII2V5.Text = ""
        '
        'cmnuII2V6
        '
        Me.cmnuII2V6.Index = -1
        Me.cmnuII2V6.Text = ""
        '
        'cmnuII3V0
        '
        Me.cmnuII3V0.Index = -1
        Me.cmnuII3V0.Text = ""
        '
        'cmnuII3V1
        '
        Me.cmnuII3V1.Index = -1
        Me.cmnuII3V1.Text = "II 3Y-12 P:V"
        '
        'cmnuII3V2
        '
        Me.cmnuII3V2.Index = -1
        Me.cmnuII3V2.Text = "II 3Y-6 M:V"
        '
        'cmnuII3V3
        '
        Me.cmnuII3V3.Index = -1
        Me.cmnuII3V3.Text = "II 3Y-6 P:V"
        '
        'cmnuProductsVMain
        '
        Me.cmnuProductsVMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnu2VI4, Me.cmnu2VII2, Me.cmnu2VVIII, Me.cmnu2XII, Me.cmnu2XVII})
        '
        'cmnu2VI4
        '
        Me.cmnu2VI4.Index = 0
        Me.cmnu2VI4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuVA0, Me.cmnuVA1, Me.cmnuVA2, Me.cmnuVA3, Me.cmnuVA03, Me.cmnuVA04})
        Me.cmnu2VI4.Text = "Style I"
        '
        'cmnuVA0
        '
        Me.cmnuVA0.Index = 0
        Me.cmnuVA0.Tag = "0"
        Me.cmnuVA0.Text = "I 3-C-1 (M):V"
        '
        'cmnuVA1
        '
        Me.cmnuVA1.Index = 1
        Me.cmnuVA1.Tag = "1"
        Me.cmnuVA1.Text = "I 3-C-2 (M):V"
        '
        'cmnuVA2
        '
        Me.cmnuVA2.Index = 2
        Me.cmnuVA2.Tag = "2"
        Me.cmnuVA2.Text = "I 4-C-1 (M):V"
        '
        'cmnuVA3
        '
        Me.cmnuVA3.Index = 3
        Me.cmnuVA3.Tag = "3"
        Me.cmnuVA3.Text = "I 4-C-2 (M):V"
        '
        'cmnuVA03
        '
        Me.cmnuVA03.Index = 4
        Me.cmnuVA03.Tag = ""
        Me.cmnuVA03.Text = "I 4-Z-2 M:V"
        Me.cmnuVA03.Visible = False
        '
        'cmnuVA04
        '
        Me.cmnuVA04.Index = 5
        Me.cmnuVA04.Text = "I 4-Z-2 P:V"
        Me.cmnuVA04.Visible = False
        '
        'cmnu2VII2
        '
        Me.cmnu2VII2.Index = 1
        Me.cmnu2VII2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuVA4, Me.cmnuVA5, Me.cmnuVA6, Me.cmnuVA05, Me.cmnuVA06, Me.cmnuVA07, Me.cmnuVA08})
        Me.cmnu2VII2.Text = "Style II"
        '
        'cmnuVA4
        '
        Me.cmnuVA4.Index = 0
        Me.cmnuVA4.Tag = "4"
        Me.cmnuVA4.Text = "II 2X-12 (M):V"
        '
        'cmnuVA5
        '
        Me.cmnuVA5.Index = 1
        Me.cmnuVA5.Tag = "5"
        Me.cmnuVA5.Text = "II 2Y-12 (M):V"
        '
        'cmnuVA6
        '
        Me.cmnuVA6.Index = 2
        Me.cmnuVA6.Tag = "6"
        Me.cmnuVA6.Text = "II 2Y-12 (P):V"
        '
        'cmnuVA05
        '
        Me.cmnuVA05.Index = 3
        Me.cmnuVA05.Text = "II 2Y-12 P:V"
        Me.cmnuVA05.Visible = False
        '
        'cmnuVA06
        '
        Me.cmnuVA06.Index = 4
        Me.cmnuVA06.Text = "II 2Y-6 M:V"
        Me.cmnuVA06.Visible = False
        '
        'cmnuVA07
        '
        Me.cmnuVA07.Index = 5
        Me.cmnuVA07.Text = "II 2Y-6 M (UnP):V"
        Me.cmnuVA07.Visible = False
        '
        'cmnuVA08
        '
        Me.cmnuVA08.Index = 6
        Me.cmnuVA08.Text = "II 2Y-6 P:V"
        Me.cmnuVA08.Visible = False
        '
        'cmnu2VVIII
        '
        Me.cmnu2VVIII.Index = 2
        Me.cmnu2VVIII.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuVA7, Me.cmnuVA8, Me.cmnuVA9, Me.cmnuVA10, Me.cmnuVA11, Me.cmnuVA12, Me.cmnuVA13, Me.cmnuVA14, Me.cmnuVA15, Me.cmnuVA16, Me.cmnuVA17, Me.cmnuVA18, Me.cmnuVA19, Me.cmnuVA20, Me.cmnuVA21, Me.cmnuVA22, Me.cmnuVA23, Me.cmnuVA24, Me.cmnuVA034, Me.cmnuVA026})
        Me.cmnu2VVIII.Text = "Style VIII"
        '
        'cmnuVA7
        '
        Me.cmnuVA7.Index = 0
        Me.cmnuVA7.Tag = "7"
        Me.cmnuVA7.Text = "VIII-2-0.75 (FRP):V"
        '
        'cmnuVA8
        '
        Me.cmnuVA8.Index = 1
        Me.cmnuVA8.Tag = "8"
        Me.cmnuVA8.Text = "VIII-2-1.0 (FRP):V"
        '
        'cmnuVA9
        '
        Me.cmnuVA9.Index = 2
        Me.cmnuVA9.Tag = "9"
        Me.cmnuVA9.Text = "VIII-2-1.5 (FRP):V"
        '
        'cmnuVA10
        '
        Me.cmnuVA10.Index = 3
        Me.cmnuVA10.Tag = "10"
        Me.cmnuVA10.Text = "VIII-2-0.75 (PP):V"
        '
        'cmnuVA11
        '
        Me.cmnuVA11.Index = 4
        Me.cmnuVA11.Tag = "11"
        Me.cmnuVA11.Text = "VIII-2-1.0 (PP):V"
        '
        'cmnuVA12
        '
        Me.cmnuVA12.Index = 5
        Me.cmnuVA12.Tag = "12"
        Me.cmnuVA12.Text = "VIII-2-1.5 (PP):V"
        '
        'cmnuVA13
        '
        Me.cmnuVA13.Index = 6
        Me.cmnuVA13.Tag = "13"
        Me.cmnuVA13.Text = "VIII-2-0.75 (M):V"
        '
        'cmnuVA14
        '
        Me.cmnuVA14.Index = 7
        Me.cmnuVA14.Tag = "14"
        Me.cmnuVA14.Text = "VIII-2-1.0 (M):V"
        '
        'cmnuVA15
        '
        Me.cmnuVA15.Index = 8
        Me.cmnuVA15.Tag = "15"
        Me.cmnuVA15.Text = "VIII-2-1.5 (M):V"
        '
        'cmnuVA16
        '
        Me.cmnuVA16.Index = 9
        Me.cmnuVA16.Tag = "16"
        Me.cmnuVA16.Text = "VIII-3-1.0 (PP):V"
        '
        'cmnuVA17
        '
        Me.cmnuVA17.Index = 10
        Me.cmnuVA17.Tag = "17"
        Me.cmnuVA17.Text = "VIII-3-0.75 (PP):V"
        '
        'cmnuVA18
        '
        Me.cmnuVA18.Index = 11
        Me.cmnuVA18.Tag = "18"
        Me.cmnuVA18.Text = "VIII-3-1.5 (PP):V"
        '
        'cmnuVA19
        '
        Me.cmnuVA19.Index = 12
        Me.cmnuVA19.Tag = "19"
        Me.cmnuVA19.Text = "VIII-3-0.75 (FRP):V"
        '
        'cmnuVA20
        '
        Me.cmnuVA20.Index = 13
        Me.cmnuVA20.Tag = "20"
        Me.cmnuVA20.Text = "VIII-3-1.0 (FRP):V"
        '
        'cmnuVA21
        '
        Me.cmnuVA21.Index = 14
        Me.cmnuVA21.Tag = "21"
        Me.cmnuVA21.Text = "VIII-3-1.5 (FRP):V"
        '
        'cmnuVA22
        '
        Me.cmnuVA22.Index = 15
        Me.cmnuVA22.Tag = "22"
        Me.cmnuVA22.Text = "VIII-3-0.75 (M):V"
        '
        'cmnuVA23
        '
        Me.cmnuVA23.Index = 16
        Me.cmnuVA23.Tag = "23"
        Me.cmnuVA23.Text = "VIII-3-1.0 (M):V"
        '
        'cmnuVA24
        '
        Me.cmnuVA24.Index = 17
        Me.cmnuVA24.Tag = "24"
        Me.cmnuVA24.Text = "VIII-3-1.5 (M):V"
        '
        'cmnuVA034
        '
        Me.cmnuVA034.Index = 18
        Me.cmnuVA034.Text = "VIII-I-2.5 FRP:V"
        Me.cmnuVA034.Visible = False
        '
        'cmnuVA026
        '
        Me.cmnuVA026.Index = 19
        Me.cmnuVA026.Text = "VIII-3-0.75 (PP):V"
        Me.cmnuVA026.Visible = False
        '
        'cmnu2XII
        '
        Me.cmnu2XII.Index = 3
        Me.cmnu2XII.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuVA25, Me.cmnuVA26, Me.cmnuVA27, Me.cmnuVA038, Me.cmnuVA039})
        Me.cmnu2XII.Text = "Style XII"
        '
        'cmnuVA25
        '
        Me.cmnuVA25.Index = 0
        Me.cmnuVA25.Tag = "25"
        Me.cmnuVA25.Text = "XII-2-1.0 (M):V"
        '
        'cmnuVA26
        '
        Me.cmnuVA26.Index = 1
        Me.cmnuVA26.Tag = "26"
        Me.cmnuVA26.Text = "XII-2-1.5 (M):V"
        '
        'cmnuVA27
        '
        Me.cmnuVA27.Index = 2
        Me.cmnuVA27.Tag = "27"
        Me.cmnuVA27.Text = "XII-2-2.0 (M):V"
        '
        'cmnuVA038
        '
        Me.cmnuVA038.Index = 3
        Me.cmnuVA038.Text = "XII-R M:V"
        Me.cmnuVA038.Visible = False
        '
        'cmnuVA039
        '
        Me.cmnuVA039.Index = 4
        Me.cmnuVA039.Text = "XII (2St) M:V"
        Me.cmnuVA039.Visible = False
        '
        'cmnu2XVII
        '
        Me.cmnu2XVII.Index = 4
        Me.cmnu2XVII.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuVA28, Me.cmnuVA29, Me.cmnuVA30})
        Me.cmnu2XVII.Text = "Style XXVII"
        '
        'cmnuVA28
        '
        Me.cmnuVA28.Index = 0
        Me.cmnuVA28.Tag = "28"
        Me.cmnuVA28.Text = "XXVII-7/8 (PP):V"
        '
        'cmnuVA29
        '
        Me.cmnuVA29.Index = 1
        Me.cmnuVA29.Tag = "29"
        Me.cmnuVA29.Text = "XXVII-1-1/8 (PP):V"
        '
        'cmnuVA30
        '
        Me.cmnuVA30.Index = 2
        Me.cmnuVA30.Tag = "30"
        Me.cmnuVA30.Text = "XXVII-1-5/8 (PP):V"
        '
        'cmnuProductsHMain
        '
        Me.cmnuProductsHMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnu1HI3, Me.cmnu1HIV, Me.cmnu1HV, Me.cmnu1HVIII})
        '
        'cmnu1HI3
        '
        Me.cmnu1HI3.Index = 0
        Me.cmnu1HI3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuHA0, Me.cmnuHA1, Me.cmnuHA2, Me.cmnuHA3})
        Me.cmnu1HI3.Text = "Style I"
        '
        'cmnuHA0
        '
        Me.cmnuHA0.Index = 0
        Me.cmnuHA0.Tag = "0"
        Me.cmnuHA0.Text = "I 3-C-1 (M):H"
        '
        'cmnuHA1
        '
        Me.cmnuHA1.Index = 1
        Me.cmnuHA1.Tag = "1"
        Me.cmnuHA1.Text = "I 3-C-2 (M):H"
        '
        'cmnuHA2
        '
        Me.cmnuHA2.Index = 2
        Me.cmnuHA2.Tag = "2"
        Me.cmnuHA2.Text = "I 4-C-1 (M):H"
        '
        'cmnuHA3
        '
        Me.cmnuHA3.Index = 3
        Me.cmnuHA3.Tag = "3"
        Me.cmnuHA3.Text = "I 4-C-2 (M):H"
        '
        'cmnu1HIV
        '
        Me.cmnu1HIV.Index = 1
        Me.cmnu1HIV.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuHA4, Me.cmnuHA5})
        Me.cmnu1HIV.Text = "Style IV"
        '
        'cmnuHA4
        '
        Me.cmnuHA4.Index = 0
        Me.cmnuHA4.Tag = "4"
        Me.cmnuHA4.Text = "IV-2-S-0.75 (M):H"
        '
        'cmnuHA5
        '
        Me.cmnuHA5.Index = 1
        Me.cmnuHA5.Tag = "5"
        Me.cmnuHA5.Text = "IV-2-S-1.0 (M):H"
        '
        'cmnu1HV
        '
        Me.cmnu1HV.Index = 2
        Me.cmnu1HV.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuHAD0, Me.cmnuHAD1, Me.cmnuHAD2, Me.cmnuHAD3, Me.cmnuHAD4, Me.cmnuHAD5})
        Me.cmnu1HV.Text = "Style V"
        Me.cmnu1HV.Visible = False
        '
        'cmnuHAD0
        '
        Me.cmnuHAD0.Index = 0
        Me.cmnuHAD0.Tag = "0"
        Me.cmnuHAD0.Text = "V-2-U-1.25 Noryl:H"
        '
        'cmnuHAD1
        '
        Me.cmnuHAD1.Index = 1
        Me.cmnuHAD1.Tag = "1"
        Me.cmnuHAD1.Text = "V-2-1.0 Noryl:H"
        '
        'cmnuHAD2
        '
        Me.cmnuHAD2.Index = 2
        Me.cmnuHAD2.Tag = "2"
        Me.cmnuHAD2.Text = "V-2-0.75 Noryl:H"
        '
        'cmnuHAD3
        '
        Me.cmnuHAD3.Index = 3
        Me.cmnuHAD3.Tag = "3"
        Me.cmnuHAD3.Text = "V-4-U-1.25 Noryl:H"
        '
        'cmnuHAD4
        '
        Me.cmnuHAD4.Index = 4
        Me.cmnuHAD4.Tag = "4"
        Me.cmnuHAD4.Text = "V-4-U-1 (SUMP):H"
        '
        'cmnuHAD5
        '
        Me.cmnuHAD5.Index = 5
        Me.cmnuHAD5.Tag = "5"
        Me.cmnuHAD5.Text = "V-4-U-0.75 (SUMP):H"
        '
        'cmnu1HVIII
        '
        Me.cmnu1HVIII.Index = 3
        Me.cmnu1HVIII.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuHA6, Me.cmnuHA7, Me.cmnuHA8, Me.cmnuHA9, Me.cmnuHA10, Me.cmnuHA11, Me.cmnuHA12, Me.cmnuHA13, Me.cmnuHA14, Me.cmnuHA15, Me.cmnuHA16, Me.cmnuHA17})
        Me.cmnu1HVIII.Text = "Style VIII"
        '
        'cmnuHA6
        '
        Me.cmnuHA6.Index = 0
        Me.cmnuHA6.Tag = "6"
        Me.cmnuHA6.Text = "VIII-2-0.75 (PP):H"
        '
        'cmnuHA7
        '
        Me.cmnuHA7.Index = 1
        Me.cmnuHA7.Tag = "7"
        Me.cmnuHA7.Text = "VIII-2-1.0 (PP):H"
        '
        'cmnuHA8
        '
        Me.cmnuHA8.Index = 2
        Me.cmnuHA8.Tag = "8"
        Me.cmnuHA8.Text = "VIII-2-1.5 (PP):H"
        '
        'cmnuHA9
        '
        Me.cmnuHA9.Index = 3
        Me.cmnuHA9.Tag = "9"
        Me.cmnuHA9.Text = "VIII-3-0.75 (PP):H"
        '
        'cmnuHA10
        '
        Me.cmnuHA10.Index = 4
        Me.cmnuHA10.Tag = "10"
        Me.cmnuHA10.Text = "VIII-3-1.0 (PP):H"
        '
        'cmnuHA11
        '
        Me.cmnuHA11.Index = 5
        Me.cmnuHA11.Tag = "11"
        Me.cmnuHA11.Text = "VIII-3-1.5 (PP):H"
        '
        'cmnuHA12
        '
        Me.cmnuHA12.Index = 6
        Me.cmnuHA12.Tag = "12"
        Me.cmnuHA12.Text = "VIII-3-0.75 (FRP):H"
        '
        'cmnuHA13
        '
        Me.cmnuHA13.Index = 7
        Me.cmnuHA13.Tag = "13"
        Me.cmnuHA13.Text = "VIII-3-1.0 (FRP):H"
        '
        'cmnuHA14
        '
        Me.cmnuHA14.Index = 8
        Me.cmnuHA14.Tag = "14"
        Me.cmnuHA14.Text = "VIII-3-1.5 (FRP):H"
        '
        'cmnuHA15
        '
        Me.cmnuHA15.Index = 9
        Me.cmnuHA15.Tag = "15"
        Me.cmnuHA15.Text = "VIII-3-0.75 (M):H"
        '
        'cmnuHA16
        '
        Me.cmnuHA16.Index = 10
        Me.cmnuHA16.Tag = "16"
        Me.cmnuHA16.Text = "VIII-3-1.0 (M):H"
        '
        'cmnuHA17
        '
        Me.cmnuHA17.Index = 11
        Me.cmnuHA17.Tag = "17"
        Me.cmnuHA17.Text = "VIII-3-1.5 (M):H"
        '
        'cmnuProductsCMain
        '
        Me.cmnuProductsCMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnu2CB, Me.cmnu2CC, Me.cmnu2CH, Me.cmnu2CM, Me.cmnu2CU})
        '
        'cmnu2CB
        '
        Me.cmnu2CB.Index = 0
        Me.cmnu2CB.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuCA0, Me.cmnuCA1})
        Me.cmnu2CB.Text = "Brentwood"
        '
        'cmnuCA0
        '
        Me.cmnuCA0.Index = 0
        Me.cmnuCA0.Tag = "0"
        Me.cmnuCA0.Text = "BRENTWOOD 12-P:V"
        '
        'cmnuCA1
        '
        Me.cmnuCA1.Index = 1
        Me.cmnuCA1.Tag = "1"
        Me.cmnuCA1.Text = "BRENTWOOD 6-P:V"
        '
        'cmnu2CC
        '
        Me.cmnu2CC.Index = 1
        Me.cmnu2CC.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuCA2})
        Me.cmnu2CC.Text = "Ceilcote 4 Pass"
        '
        'cmnuCA2
        '
        Me.cmnuCA2.Index = 0
        Me.cmnuCA2.Tag = "2"
        Me.cmnuCA2.Text = "CEILCOTE 4 PASS M:V"
        '
        'cmnu2CH
        '
        Me.cmnu2CH.Index = 2
        Me.cmnu2CH.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuCA3, Me.cmnuCA4, Me.cmnuCA5})
        Me.cmnu2CH.Text = "Heil Heilex"
        '
        'cmnuCA3
        '
        Me.cmnuCA3.Index = 0
        Me.cmnuCA3.Tag = "3"
        Me.cmnuCA3.Text = "HEIL HEILEX EB1.25 FRP:V"
        '
        'cmnuCA4
        '
        Me.cmnuCA4.Index = 1
        Me.cmnuCA4.Tag = "4"
        Me.cmnuCA4.Text = "HEIL HEILEX EB1.75 FRP:V"
        '
        'cmnuCA5
        '
        Me.cmnuCA5.Index = 2
        Me.cmnuCA5.Tag = "5"
        Me.cmnuCA5.Text = "HEIL GW-4 FRP:V"
        '
        'cmnu2CM
        '
        Me.cmnu2CM.Index = 3
        Me.cmnu2CM.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuCA6, Me.cmnuCA7, Me.cmnuCA8, Me.cmnuCA9, Me.cmnuCA10, Me.cmnuCA11, Me.cmnuCA12, Me.cmnuCA13, Me.cmnuCA14})
        Me.cmnu2CM.Text = "Munters"
        '
        'cmnuCA6
        '
        Me.cmnuCA6.Index = 0
        Me.cmnuCA6.Tag = "6"
        Me.cmnuCA6.Text = "MUNTERS T-271 M:V"
        '
        'cmnuCA7
        '
        Me.cmnuCA7.Index = 1
        Me.cmnuCA7.Tag = "7"
        Me.cmnuCA7.Text = "MUNTERS T-271 P:V"
        '
        'cmnuCA8
        '
        Me.cmnuCA8.Index = 2
        Me.cmnuCA8.Tag = "8"
        Me.cmnuCA8.Text = "MUNTERS T-272 P:V"
        '
        'cmnuCA9
        '
        Me.cmnuCA9.Index = 3
        Me.cmnuCA9.Tag = "9"
        Me.cmnuCA9.Text = "MUNTERS D-31:V"
        '
        'cmnuCA10
        '
        Me.cmnuCA10.Index = 4
        Me.cmnuCA10.Tag = "10"
        Me.cmnuCA10.Text = "MUNTERS 8801 M:V"
        '
        'cmnuCA11
        '
        Me.cmnuCA11.Index = 5
        Me.cmnuCA11.Tag = "11"
        Me.cmnuCA11.Text = "MUNTERS 8802 M:V"
        '
        'cmnuCA12
        '
        Me.cmnuCA12.Index = 6
        Me.cmnuCA12.Tag = "12"
        Me.cmnuCA12.Text = "MUNTERS 8800 2St M:V"
        '
        'cmnuCA13
        '
        Me.cmnuCA13.Index = 7
        Me.cmnuCA13.Tag = "13"
        Me.cmnuCA13.Text = "MUNTERS T-125 P:H"
        '
        'cmnuCA14
        '
        Me.cmnuCA14.Index = 8
        Me.cmnuCA14.Tag = "14"
        Me.cmnuCA14.Text = "MUNTERS T-125-2 P:H"
        '
        'cmnu2CU
        '
        Me.cmnu2CU.Index = 4
        Me.cmnu2CU.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuCA15, Me.cmnuCA16})
        Me.cmnu2CU.Text = "UOP"
        '
        'cmnuCA15
        '
        Me.cmnuCA15.Index = 0
        Me.cmnuCA15.Tag = "15"
        Me.cmnuCA15.Text = "UOP 3 PASS P:V"
        '
        'cmnuCA16
        '
        Me.cmnuCA16.Index = 1
        Me.cmnuCA16.Tag = "16"
        Me.cmnuCA16.Text = "UOP 4 PASS PP:V"
        '
        'cmnuS23
        '
        Me.cmnuS23.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuS0, Me.cmnuS1, Me.cmnuS2, Me.cmnuS3, Me.cmnuS4, Me.cmnuS5, Me.cmnuS6, Me.cmnuS7, Me.cmnuS8, Me.cmnuS9, Me.cmnuS10, Me.cmnuS11})
        '
        'cmnuS0
        '
        Me.cmnuS0.Index = 0
        Me.cmnuS0.Tag = "0"
        Me.cmnuS0.Text = "XXVII && VIII 2 St (PP):V"
        '
        'cmnuS1
        '
        Me.cmnuS1.Index = 1
        Me.cmnuS1.Tag = "1"
        Me.cmnuS1.Text = "XIV-2.0 &&  XII-1.5 2P (FRP):V"
        '
        'cmnuS2
        '
        Me.cmnuS2.Index = 2
        Me.cmnuS2.Tag = "2"
        Me.cmnuS2.Text = "XIV-2.5 &&  XII-1.5 2P (FRP):V"
        '
        'cmnuS3
        '
        Me.cmnuS3.Index = 3
        Me.cmnuS3.Tag = "3"
        Me.cmnuS3.Text = "XIV-2.5 &&  XII-1.5 2P (M):V"
        '
        'cmnuS4
        '
        Me.cmnuS4.Index = 4
        Me.cmnuS4.Tag = "4"
        Me.cmnuS4.Text = "XXVII 1 5/8 && XXVII 1 1/8 2P (PP):V"
        '
        'cmnuS5
        '
        Me.cmnuS5.Index = 5
        Me.cmnuS5.Tag = "5"
        Me.cmnuS5.Text = "XI-1.5 &&  XI-1.0 2P (PP):V"
        '
        'cmnuS6
        '
        Me.cmnuS6.Index = 6
        Me.cmnuS6.Tag = "6"
        Me.cmnuS6.Text = "XIV 3 Stage 2.5,2,1.5 2P (FRP):V"
        '
        'cmnuS7
        '
        Me.cmnuS7.Index = 7
        Me.cmnuS7.Tag = "7"
        Me.cmnuS7.Text = "XIV-2.5 &&  XIV-2.0 2P FRP:V"
        Me.cmnuS7.Visible = False
        '
        'cmnuS8
        '
        Me.cmnuS8.Index = 8
        Me.cmnuS8.Tag = "8"
        Me.cmnuS8.Text = "XIV-2.5 &&  XIV-1.5 2P FRP:V"
        Me.cmnuS8.Visible = False
        '
        'cmnuS9
        '
        Me.cmnuS9.Index = 9
        Me.cmnuS9.Tag = "9"
        Me.cmnuS9.Text = "XIV-2.0 &&  XIV-1.5 2P FRP:V"
        Me.cmnuS9.Visible = False
        '
        'cmnuS10
        '
        Me.cmnuS10.Index = 10
        Me.cmnuS10.Tag = "10"
        Me.cmnuS10.Text = "XXVII-2-1 5/8 && VIII-3-1.5 (PP):V"
        '
        'cmnuS11
        '
        Me.cmnuS11.Index = 11
        Me.cmnuS11.Tag = "11"
        Me.cmnuS11.Text = "VIII-2-1.5 && VIII-3-1.5 (FRP):V"
        '
        'cmnuNames
        '
        Me.cmnuNames.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuN0, Me.cmnuN1, Me.cmnuN2, Me.cmnuN3, Me.cmnuN4, Me.cmnuN5, Me.cmnuN6, Me.cmnuN7, Me.cmnuN8, Me.cmnuN9, Me.cmnuN10, Me.cmnuN11, Me.cmnuN12, Me.cmnuN13, Me.cmnuN14, Me.cmnuN15, Me.cmnuN16, Me.cmnuN17, Me.cmnuN18, Me.cmnuN19, Me.cmnuN20})
        '
        'cmnuN0
        '
        Me.cmnuN0.Index = 0
        Me.cmnuN0.Tag = "0"
        Me.cmnuN0.Text = "N0"
        '
        'cmnuN1
        '
        Me.cmnuN1.Index = 1
        Me.cmnuN1.Tag = "1"
        Me.cmnuN1.Text = "N1"
        '
        'cmnuN2
        '
        Me.cmnuN2.Index = 2
        Me.cmnuN2.Tag = "2"
        Me.cmnuN2.Text = "N2"
        '
        'cmnuN3
        '
        Me.cmnuN3.Index = 3
        Me.cmnuN3.Tag = "3"
        Me.cmnuN3.Text = "N3"
        '
        'cmnuN4
        '
        Me.cmnuN4.Index = 4
        Me.cmnuN4.Tag = "4"
        Me.cmnuN4.Text = "N4"
        '
        'cmnuN5
        '
        Me.cmnuN5.Index = 5
        Me.cmnuN5.Tag = "5"
        Me.cmnuN5.Text = "N5"
        '
        'cmnuN6
        '
        Me.cmnuN6.Index = 6
        Me.cmnuN6.Tag = "6"
        Me.cmnuN6.Text = "N6"
        '
        'cmnuN7
        '
        Me.cmnuN7.Index = 7
        Me.cmnuN7.Tag = "7"
        Me.cmnuN7.Text = "N7"
        '
        'cmnuN8
        '
        Me.cmnuN8.Index = 8
        Me.cmnuN8.Tag = "8"
        Me.cmnuN8.Text = "N8"
        '
        'cmnuN9
        '
        Me.cmnuN9.Index = 9
        Me.cmnuN9.Tag = "9"
        Me.cmnuN9.Text = "N9"
        '
        'cmnuN10
        '
        Me.cmnuN10.Index = 10
        Me.cmnuN10.Tag = "10"
        Me.cmnuN10.Text = "N10"
        '
        'cmnuN11
        '
        Me.cmnuN11.Index = 11
        Me.cmnuN11.Tag = "11"
        Me.cmnuN11.Text = "N11"
        '
        'cmnuN12
        '
        Me.cmnuN12.Index = 12
        Me.cmnuN12.Tag = "12"
        Me.cmnuN12.Text = "N12"
        '
        'cmnuN13
        '
        Me.cmnuN13.Index = 13
        Me.cmnuN13.Tag = "13"
        Me.cmnuN13.Text = "N13"
        '
        'cmnuN14
        '
        Me.cmnuN14.Index = 14
        Me.cmnuN14.Tag = "14"
        Me.cmnuN14.Text = "N14"
        '
        'cmnuN15
        '
        Me.cmnuN15.Index = 15
        Me.cmnuN15.Tag = "15"
        Me.cmnuN15.Text = "N15"
        '
        'cmnuN16
        '
        Me.cmnuN16.Index = 16
        Me.cmnuN16.Tag = "16"
        Me.cmnuN16.Text = "N16"
        '
        'cmnuN17
        '
        Me.cmnuN17.Index = 17
        Me.cmnuN17.Tag = "17"
        Me.cmnuN17.Text = "N17"
        '
        'cmnuN18
        '
        Me.cmnuN18.Index = 18
        Me.cmnuN18.Tag = "18"
        Me.cmnuN18.Text = "N18"
        '
        'cmnuN19
        '
        Me.cmnuN19.Index = 19
        Me.cmnuN19.Tag = "19"
        Me.cmnuN19.Text = "N19"
        '
        'cmnuN20
        '
        Me.cmnuN20.Index = 20
        Me.cmnuN20.Tag = "20"
        Me.cmnuN20.Text = "N20"
        '
        'cmnuWashOpt
        '
        Me.cmnuWashOpt.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuW0, Me.cmnuW1, Me.cmnuW2, Me.cmnuW3, Me.cmnuW4})
        '
        'cmnuW0
        '
        Me.cmnuW0.Index = 0
        Me.cmnuW0.Tag = "0"
        Me.cmnuW0.Text = "Washing option 1 ( 0   -   0   -   0 ) gpm/ft2"
        '
        'cmnuW1
        '
        Me.cmnuW1.Index = 1
        Me.cmnuW1.Tag = "1"
        Me.cmnuW1.Text = "Washing option 2 ( 1.5  - 0   -   0 ) gpm/ft2"
        '
        'cmnuW2
        '
        Me.cmnuW2.Index = 2
        Me.cmnuW2.Tag = "2"
        Me.cmnuW2.Text = "Washing option 3 ( 1.5 - 0.6  -  0 ) gpm/ft2"
        '
        'cmnuW3
        '
        Me.cmnuW3.Index = 3
        Me.cmnuW3.Tag = "3"
        Me.cmnuW3.Text = "Washing option 4 ( 0  -  0.6 - 0.6 ) gpm/ft2"
        '
        'cmnuW4
        '
        Me.cmnuW4.Index = 4
        Me.cmnuW4.Tag = "4"
        Me.cmnuW4.Text = "Washing option 5 ( 0  -  1.0 - 1.0 ) gpm/ft2"
        '
        'cmnuFGDProducts
        '
        Me.cmnuFGDProducts.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmnuFG1, Me.cmnuFG2, Me.cmnuFG3, Me.cmnuFG4, Me.cmnuFG5, Me.cmnuFG6, Me.cmnuFG7, Me.cmnuFG8})
        '
        'cmnuFG1
        '
        Me.cmnuFG1.Index = 0
        Me.cmnuFG1.Tag = "0"
        Me.cmnuFG1.Text = "XIV-2-2.0 && XII-2-1.5 (M)"
        '
        'cmnuFG2
        '
        Me.cmnuFG2.Index = 1
        Me.cmnuFG2.Tag = "1"
        Me.cmnuFG2.Text = "XIV-2-2.0 && XII-2-1.5 (FRP)"
        '
        'cmnuFG3
        '
        Me.cmnuFG3.Index = 2
        Me.cmnuFG3.Tag = "2"
        Me.cmnuFG3.Text = "XIV-2-2.0 && VIII-3-1.5 (FRP)"
        '
        'cmnuFG4
        '
        Me.cmnuFG4.Index = 3
        Me.cmnuFG4.Tag = "3"
        Me.cmnuFG4.Text = "VIII-3-1.5 && VIII-3-1.5 (FRP)"
        '
        'cmnuFG5
        '
        Me.cmnuFG5.Index = 4
        Me.cmnuFG5.Tag = "4"
        Me.cmnuFG5.Text = "VIII-3-1.5 && VIII-2-1.5 (FRP)"
        '
        'cmnuFG6
        '
        Me.cmnuFG6.Index = 5
        Me.cmnuFG6.Tag = "5"
        Me.cmnuFG6.Text = "XIV-2.-2.5 && XII-2.1.5 (FRP)"
        '
        'cmnuFG7
        '
        Me.cmnuFG7.Index = 6
        Me.cmnuFG7.Tag = "6"
        Me.cmnuFG7.Text = "VIII-2-1.5 && VIII-3-1.0 (PP)"
        '
        'cmnuFG8
        '
        Me.cmnuFG8.Index = 7
        Me.cmnuFG8.Tag = "7"
        Me.cmnuFG8.Text = "VIII-2-1.5 && VIII-3-1.5  (FRP)"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = -1
        Me.MenuItem1.Text = "PP"
        '
        'cmnuPSize
        '
        Me.cmnuPSize.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuPSize0, Me.cmnuPSize1, Me.cmnuPSize2, Me.cmnuPSize3, Me.cmnuPSize4, Me.cmnuPSize5, Me.cmnuPSize6, Me.cmnuPSize7, Me.cmnuPSize8, Me.cmnuPSize9, Me.cmnuPSize10, Me.cmnuPSize11, Me.cmnuPSize12, Me.cmnuPSize13, Me.cmnuPSize14, Me.cmnuPSize15, Me.cmnuPSize16, Me.cmnuPSize17, Me.cmnuPSize18, Me.cmnuPSize19})
        Me.cmnuPSize.Name = "ContextMenuStrip1"
        Me.cmnuPSize.Size = New System.Drawing.Size(93, 444)
        Me.cmnuPSize.Text = "Packing Size"
        '
        'cmnuPSize0
        '
        Me.cmnuPSize0.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.cmnuPSize0.Name = "cmnuPSize0"
        Me.cmnuPSize0.Size = New System.Drawing.Size(92, 22)
        Me.cmnuPSize0.Tag = "0"
        Me.cmnuPSize0.Text = "S1"
        '
        'cmnuPSize1
        '
        Me.cmnuPSize1.Name = "cmnuPSize1"
        Me.cmnuPSize1.Size = New System.Drawing.Size(92, 22)
        Me.cmnuPSize1.Tag = "1"
        Me.cmnuPSize1.Text = "S2"
        '
        'cmnuPSize2
        '
        Me.cmnuPSize2.Name = "cmnuPSize2"
        Me.cmnuPSize2.Size = New System.Drawing.Size(92, 22)
        Me.cmnuPSize2.Tag = "2"
        Me.cmnuPSize2.Text = "S3"
        '
        'cmnuPSize3
        '
        Me.cmnuPSize3.Name = "cmnuPSize3"
        Me.cmnuPSize3.Size = New System.Drawing.Size(92, 22)
        Me.cmnuPSize3.Tag = "3"
        Me.cmnuPSize3.Text = "S4"
        '
        'cmnuPSize4
        '
        Me.cmnuPSize4.Name = "cmnuPSize4"
        Me.cmnuPSize4.Size = New System.Drawing.Size(92, 22)
        Me.cmnuPSize4.Tag = "4"
        Me.cmnuPSize4.Text = "S5"
        '
        'cmnuPSize5
        '
        Me.cmnuPSize5.Name = "cmnuPSize5"
        Me.cmnuPSize5.Size = New System.Drawing.Size(92, 22)
        Me.cmnuPSize5.Tag = "5"
        Me.cmnuPSize5.Text = "S6"
        '
        'cmnuPSize6
        '
        Me.cmnuPSize6.Name = "cmnuPSize6"
        Me.cmnuPSize6.Size = New System.Drawing.Size(92, 22)
        Me.cmnuPSize6.Tag = "6"
        Me.cmnuPSize6.Text = "S7"
        '
        'cmnuPSize7
        '
        Me.cmnuPSize7.Name = "cmnuPSize7"
        Me.cmnuPSize7.Size = New System.Drawing.Size(92, 22)
        Me.cmnuPSize7.Tag = "7"
        Me.cmnuPSize7.Text = "S8"
        '
        'cmnuPSize8
        '
        Me.cmnuPSize8.Name = "cmnuPSize8"
        Me.cmnuPSize8.Size = New System.Drawing.Size(92, 22)
        Me.cmnuPSize8.Tag = "8"
        Me.cmnuPSize8.Text = "S9"
        '
        'cmnuPSize9
        '
        Me.cmnuPSize9.Name = "cmnuPSize9"
        Me.cmnuPSize9.Size = New System.Drawing.Size(92, 22)
        Me.cmnuPSize9.Tag = "9"
        Me.cmnuPSize9.Text = "S10"
        '
        'cmnuPSize10
        '
        Me.cmnuPSize10.Name = "cmnuPSize10"
        Me.cmnuPSize10.Size = New System.Drawing.Size(92, 22)
        Me.cmnuPSize10.Tag = "10"
        Me.cmnuPSize10.Text = "S11"
        '
        'cmnuPSize11
        '
        Me.cmnuPSize11.Name = "cmnuPSize11"
        Me.cmnuPSize11.Size = New System.Drawing.Size(92, 22)
        Me.cmnuPSize11.Tag = "11"
        Me.cmnuPSize11.Text = "S12"
        '
        'cmnuPSize12
        '
        Me.cmnuPSize12.Name = "cmnuPSize12"
        Me.cmnuPSize12.Size = New System.Drawing.Size(92, 22)
        Me.cmnuPSize12.Tag = "12"
        Me.cmnuPSize12.Text = "S13"
        '
        'cmnuPSize13
        '
        Me.cmnuPSize13.Name = "cmnuPSize13"
        Me.cmnuPSize13.Size = New System.Drawing.Size(92, 22)
        Me.cmnuPSize13.Tag = "13"
        Me.cmnuPSize13.Text = "S14"
        '
        'cmnuPSize14
        '
        Me.cmnuPSize14.Name = "cmnuPSize14"
        Me.cmnuPSize14.Size = New System.Drawing.Size(92, 22)
        Me.cmnuPSize14.Tag = "14"
        Me.cmnuPSize14.Text = "S15"
        '
        'cmnuPSize15
        '
        Me.cmnuPSize15.Name = "cmnuPSize15"
        Me.cmnuPSize15.Size = New System.Drawing.Size(92, 22)
        Me.cmnuPSize15.Tag = "15"
        Me.cmnuPSize15.Text = "S16"
        '
        'cmnuPSize16
        '
        Me.cmnuPSize16.Name = "cmnuPSize16"
        Me.cmnuPSize16.Size = New System.Drawing.Size(92, 22)
        Me.cmnuPSize16.Tag = "16"
        Me.cmnuPSize16.Text = "S17"
        '
        'cmnuPSize17
        '
        Me.cmnuPSize17.Name = "cmnuPSize17"
        Me.cmnuPSize17.Size = New System.Drawing.Size(92, 22)
        Me.cmnuPSize17.Tag = "17"
        Me.cmnuPSize17.Text = "S18"
        '
        'cmnuPSize18
        '
        Me.cmnuPSize18.Name = "cmnuPSize18"
        Me.cmnuPSize18.Size = New System.Drawing.Size(92, 22)
        Me.cmnuPSize18.Tag = "18"
        Me.cmnuPSize18.Text = "S19"
        '
        'cmnuPSize19
        '
        Me.cmnuPSize19.Name = "cmnuPSize19"
        Me.cmnuPSize19.Size = New System.Drawing.Size(92, 22)
        Me.cmnuPSize19.Tag = "19"
        Me.cmnuPSize19.Text = "S20"
        '
        'CmnuDPVanes
        '
        Me.CmnuDPVanes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuDPV0, Me.cmnuDPV1})
        Me.CmnuDPVanes.Name = "CmnuProductsDPVanes"
        Me.CmnuDPVanes.Size = New System.Drawing.Size(121, 48)
        '
        'cmnuDPV0
        '
        Me.cmnuDPV0.Name = "cmnuDPV0"
        Me.cmnuDPV0.Size = New System.Drawing.Size(120, 22)
        Me.cmnuDPV0.Text = "250 Vane"
        '
        'cmnuDPV1
        '
        Me.cmnuDPV1.Name = "cmnuDPV1"
        Me.cmnuDPV1.Size = New System.Drawing.Size(120, 22)
        Me.cmnuDPV1.Text = "350 Vane"
        '
        'frmGlobalMenus
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(384, 266)
        Me.Name = "frmGlobalMenus"
        Me.Text = "frmGlobalMenus"
        Me.cmnuPSize.ResumeLayout(False)
        Me.CmnuDPVanes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
