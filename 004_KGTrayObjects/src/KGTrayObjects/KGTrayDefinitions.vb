Option Strict Off
Option Explicit On

Namespace KGTrayObjects

''' <summary>
''' Valve and tray kinds that the tray objects and their calculators compare intValveTypeNum with.
''' </summary>
Public Module TrayHelper

    ''' <summary>
    ''' Valve type numbers as stored in wTray.intValveTypeNum. VT_9B to VT_11C are the Kittel trays
    ''' (wTray.isKittelTray), so they stay next to each other.
    ''' </summary>
    Public Enum ValveType As Short
        A1 = 1
        A10
        FixedValve
        FourLVNVG516
        IFSeries
        ImprovedType2
        NFIMVT
        NMGV
        NVFG5
        NVG14
        NVG38
        NVG5
        NVG516
        NVG58
        NVGV
        NVT2
        ProValve2001
        Sieve
        SMALL
        VT_9B
        VT_11C
    End Enum

End Module

''' <summary>Tray constants named by the tray calculators.</summary>
Public NotInheritable Class clsTrayConstants
    ''' <summary>Valve type number of the CO1 valve (after the TrayHelper.ValveType numbers).</summary>
    Public Const CVALVECO1 As Short = 22
End Class

''' <summary>
''' Constants the tray objects' own files name (Imports KGTrayObjects.KGTrayDefinitions).
''' </summary>
Friend Module KGTrayDefinitions

#Region "Downcomer layouts and seal types"
    ''' <summary>Downcomer chord/area methods (Downcomer abg): ring at the wall, segment from the wall.</summary>
    Public Const TBC_IsotriangularTray As Short = 1
    Public Const TBC_IsosceleTray As Short = 2
    ''' <summary>Downcomer.intSFType when the tray has no seal, and the type of the default seal.</summary>
    Public Const NoSeal As Short = 0
    Public Const ChainLinksSealType As Short = 1

    ''' <summary>SUPERFRAC tray types with two downcomer rows (wTray.isSFrType3or4Trays).</summary>
    Public Enum SFrType As Short
        [Double] = 3
        DoubleNP = 4
    End Enum
#End Region

#Region "Plain numbers"
    Public Const cDbl0 As Double = 0
    Public Const cDbl2 As Double = 2
    Public Const cDbl10 As Double = 10
    Public Const cDbl12 As Double = 12
    Public Const cDbl14 As Double = 14
    Public Const cDbl20 As Double = 20
    Public Const cDbl21 As Double = 21
#End Region

#Region "Panel"
    ''' <summary>Fixed-valve coverage: percent = sfEscAreaFPScaleFac / (sfEsAreaFP / pitch area / density), capped like pctCoverage.</summary>
    Public Const sfEsAreaFP As Double = 1
    Public Const sfEscAreaFPScaleFac As Double = 100
    Public Const sfMaxEscAreaPctVal As Double = 40
    ''' <summary>Format of the percent open area.</summary>
    Public Const gs As String = "0.00"
#End Region

#Region "Result units (wPnlRes)"
    ''' <summary>Weir loads are held in L/min per mm: one gpm per inch of weir, and one gpm per foot.</summary>
    Public Const Ft3MinPerM3Min_SMM3_HrMMin As Double = 3.785411784 / 25.4
    Public Const GalMinFt_PerM3hrM As Double = 3.785411784 / 304.8
    ''' <summary>One m3/h per m in L/min per mm.</summary>
    Public Const M3hrMPerM3minMM As Double = 1 / 60
    ''' <summary>One US gpm in m3/s.</summary>
    Public Const m3StoFt3HrCFac As Double = 0.0000630901964
    ''' <summary>One lb/h ft2 in kg/s m2.</summary>
    Public Const Lb_HrFt2PerKg_SFt2 As Double = 0.45359237 / 3600 / 0.09290304
    ''' <summary>One lb/h in lb/s.</summary>
    Public Const Lb_HrPerLbS As Double = 1 / 3600
    ''' <summary>Inches of water in mmHg: mm per inch (col58) over mercury's density relative to water (col57).</summary>
    Public Const col58 As Double = 25.4
    Public Const col57 As Double = 13.5951
#End Region

End Module

End Namespace
