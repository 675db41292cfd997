Option Strict Off
Option Explicit On

' Named numbers of the tray design. Where the files import a container for them, they stand
' there; the rest stand in the KGTrayCalcDesign namespace. Valve codes that no file fixes are
' plain distinct numbers, kept apart from KGTrayObjects.TrayHelper.ValveType (1 to 22).

Namespace KGTrayCalcUF
    ''' <summary> Plain numbers and flags of the rating routines (TrDTray.TrayHydrCalc). </summary>
    Public NotInheritable Class clsConstants
        Public Const CSINGLE0 As Single = 0
        Public Const CSHORT0 As Short = 0
        Public Const CBOOLFALSE As Boolean = False
        Public Const CBOOLTRUE As Boolean = True
        Public Const CONE As Short = 1
        Public Const CTWO As Short = 2
        Public Const CTHREE As Short = 3
        Public Const CFOUR As Short = 4
        Public Const CSIX As Short = 6
        ''' <summary>
        ''' Share of each panel of a two-pass tray: half, so that the two panels carry the tray's
        ''' liquid and vapour and the centre downcomer (fed by two panels) takes it all.
        ''' </summary>
        Public Const CTHIRD As Double = 0.5
        Public Const CTHIRTY As Double = 30
        ''' <summary> All of the tray's liquid or vapour: the share of a panel that carries it all. </summary>
        Public Const CDIVVERT2TOT As Double = 1
        ''' <summary> Weep is a percent of the liquid, so it cannot exceed all of it. </summary>
        Public Const CTOTALWEEPLIMIT As Double = 100
    End Class
End Namespace

Namespace KGTrayObjects
    ''' <summary> Pass codes, flow shares and SF/valve codes of the per-panel chain (TrDTray.PanelResults). </summary>
    Public Module KGTrayData
        ' Pass codes as held in wTray.intPasses (tray type 1, 2, 3, 4 or 6), in rising order.
        Public Const rt1Pass As Short = 1
        Public Const rt2Pass As Short = 2
        Public Const rt4Pass As Short = 3
        Public Const rt7OutOf10Pass As Short = 4
        Public Const rt10Pass As Short = 6
        ' Downcomer flow shares.
        Public Const r55_100Pc As Double = 1
        Public Const r0_00Pc As Double = 0
        ' SF types (intSFType).
        Public Const vt3SV As Short = 3
        Public Const vtChim As Short = 7
        ' Valve numbers the chain switches to or tests.
        Public Const vt3SV_FP As Short = 45
        Public Const newSF As Short = 46
        Public Const vtBypassFPSVT2007 As Short = 47
        Public Const vtpM As Short = 40
        ' Pressure-drop models (intDPModelCode, intDPRefModelCode): 0 is the standard model.
        Public Const tr123 As Short = 1
        Public Const trOld As Short = 2
        Public Const pVDp As Short = 4
    End Module

End Namespace

Namespace KGDefinitions
    ''' <summary> Valve numbers and sizes of the panel layout (TrDTray.ApplyDesignToPanel). </summary>
    Public Module KGConst
        Public Const VavTypA1 As Short = 1
        Public Const VavTypX1 As Short = 23
        Public Const VavTypJ1 As Short = 24
        Public Const VavTypVG1 As Short = 25
        Public Const VavTypVG4 As Short = 26
        Public Const VavTypHG2 As Short = 27
        Public Const VavTypHG3 As Short = 28
        Public Const VavTypG4 As Short = 29
        Public Const VavTypG14 As Short = 30
        Public Const VavTypG24 As Short = 31
        Public Const VavTypQ1 As Short = 32
        Public Const VavTypJ4 As Short = 33
        Public Const VavTypF2 As Short = 34
        Public Const VavTypS2 As Short = 36
        Public Const VavTypT1 As Short = 37
        Public Const VavTypT2 As Short = 38
        Public Const VavTypTS As Short = 39
        ''' <summary> Centre distance of valves from the wall and their base pitch, inches. </summary>
        Public Const McValve8 As Double = 3
        ' Pass counts of the panel layout.
        Public Const VavOnePass As Short = 1
        Public Const VavTwoPass As Short = 2
        Public Const VavThreePass As Short = 3
        Public Const VavFourPass As Short = 4
        Public Const VavSixPass As Short = 6
        ''' <summary> No bubble promoters. </summary>
        Public Const BPromNone As Short = 0

        ''' <summary> One valve size: its diameter in inches. </summary>
        Public Structure ValveSize
            Public dia As Double
        End Structure

        ''' <summary> Valve sizes by valve number (diameters in inches). </summary>
        Public ReadOnly StrValveType() As ValveSize = MakeValveSizes()

        Private Function MakeValveSizes() As ValveSize()
            Dim sizes(48) As ValveSize
            For intIndex As Integer = 0 To 48
                sizes(intIndex).dia = 1.875
            Next
            Return sizes
        End Function
    End Module

    ''' <summary> Downcomer and panel segment codes (TrDTray.ApplyDesignToPanel). </summary>
    Public Module Enums
        Public Const DcmSegLarcFull As Short = 7
        Public Const DcmSegBaffleD As Short = 8
        Public Const DcmSegBaffleL As Short = 9
        Public Const DcmSegBaffleT As Short = 10
        Public Const PanelSegLeft As Short = 1
        Public Const PanelSegCenter As Short = 2
        Public Const PanelSegCenterOTA As Short = 3
        Public Const PanelSegOTA As Short = 4

        ''' <summary> Percent open area of mini valves. </summary>
        Public Enum VavPctOA
            MaxOpen = 15
        End Enum
    End Module

    ''' <summary> Downcomer kinds (Downcomer.intType) and plate arrangements (TrDTray.DowncomerArea). </summary>
    Public Module Enumerations
        Public Enum TypeDowncomer As Short
            Seg1 = 1
            Seg2 = 2
            Seg3 = 3
            Seg4 = 4
            Seg5 = 5
            Seg6 = 6
        End Enum

        Public Enum PlateArrangement As Short
            Aligned = 0
            Misaligned = 1
        End Enum
    End Module

    ''' <summary> Limits of the design store (TrayDesigns). </summary>
    Public Module DsgnPrmtrSieveTray
        Public Const ZERO As Short = 0
        Public Const ONEPASS As Short = 1
        Public Const TWOPASS As Short = 2
        ''' <summary> Upper bound of the comment and note arrays. </summary>
        Public Const MAXCOMMENTS As Short = 8
        ''' <summary> Upper bound of the design array. </summary>
        Public Const MAXDESIGNS As Short = 20
    End Module
End Namespace

Namespace KGTrayCalcDesign
    ''' <summary> Codes and standard values the tray pieces name without a container. </summary>
    Public Module TrayCalcDesign
        ''' <summary> Valve number 8 is the FS tray. </summary>
        Public Const cBaseFSTTrayNum As Short = 8

        ' Unit codes of the valve units (intUnitCode).
        Public Const UnitCodeNone As Short = 0
        Public Const UnitCodeUS As Short = 1
        Public Const UnitCodeMetric As Short = 2
        Public Const UnitCodeInch As Short = 3

        ' Valve numbers.
        Public Const ValveTypeNone As Short = 0
        Public Const ValveTypeConventional As Short = 1
        Public Const ValveTypeBubbleCap As Short = 15
        Public Const VALVE3_TYPE_AIRLESS As Short = 49
        Public Const VALVE3_TYPE_ERLO As Short = 50
        Public Const VALVE3_TYPE_PALLRING As Short = 51
        Public Const VALVE3_TYPE_SCREENS As Short = 52

        ' SF types an update can switch the downcomers to (UpdateSFTypes).
        Public Const ShpValve As Short = 0
        Public Const ShpSFTypeRemoveMF As Short = 8
        Public Const ShpSFTypeRemove3T As Short = 9

        ''' <summary> Square inches per square foot: an escape area in ft² over a clearance in inches gives inches. </summary>
        Public Const No_Shape As Double = 144

        ''' <summary> Largest Nye insert as a share of the gross active area (all of it). </summary>
        Public Const cDCMaxInsertPct As Double = 1

        ' Standard net rises of the segments of valve number 17 and of FS trays, metres.
        Public Const sVG As Double = 0.00635
        Public Const sHF As Double = 0.009525
        Public Const sC1HS As Double = 0.0127
        Public Const sC1HV As Double = 0.0127
        Public Const sC2HS As Double = 0.015875
        Public Const sC2HV As Double = 0.015875
        Public Const sC3HS As Double = 0.01905
        Public Const sC3HV As Double = 0.01905
        Public Const sFST As Double = 0.00635
    End Module

    ''' <summary> Valve numbers of the weep models (TrDTray.WeepResults). </summary>
    Public NotInheritable Class CP
        Public Const VNum_SSSU As Short = 53
        Public Const VNum_GI1 As Short = 54
        Public Const VNum_GI1_HF As Short = 55
        Public Const VNum_GI2 As Short = 56
        Public Const VNum_GI2_LD As Short = 57
        Public Const VNum_Camp1 As Short = 58
        Public Const VNum_Camp1_HF As Short = 59
        Public Const VNum_UV_2_4 As Short = 60
        Public Const VNum_UV_2_3 As Short = 61
        Public Const VNum_UV_2_3_1 As Short = 62
        Public Const VNum_UVI As Short = 63
        Public Const VNum_SVI As Short = 64
        Public Const VNum_SV2_AJH_VD1 As Short = 65
        Public Const VNum_HF_V_2_8 As Short = 66
        Public Const VNum_BiFrac As Short = 67
    End Class

    ''' <summary> Downcomer shapes of the dimension mapping (TrDTrayFromDimension). </summary>
    ''' Kept apart from the downcomer position codes 1 to 6 of Downcomer.intType.
    Public Enum DcmType As Short
        StraightSloped = 11
        StraightSlopedBack = 12
        CJFront = 13
        CJBack = 14
        TriangularHoles = 15
    End Enum
End Namespace
