Option Strict Off
Option Explicit On

''' <summary>
''' Named numbers of the flood calculations: the tray type numbers held in wTray.intValveTypeNum,
''' the SF type number, unit factors and the fixed values of the RD and sieve correlations.
''' </summary>
Public Module TrayFloodCalcData

#Region " Tray type numbers (wTray.intValveTypeNum) "
    ''' <summary>
    ''' Sieve and fixed-valve trays are the ValveType numbers of KGTrayObjects; the other kinds follow
    ''' them, after clsTrayConstants.CVALVECO1.
    ''' </summary>
    Public Const lngTypeCV As Short = ValveType.Sieve
    Public Const lngTypeFCP As Short = ValveType.FixedValve
    ''' <summary>Dual-flow tray: no downcomer, no outlet weir.</summary>
    Public Const lngTypeEV As Short = 23
    ''' <summary>Moving valves.</summary>
    Public Const lngTypeFV As Short = 24
    Public Const lngTypeFVOrig As Short = 25
    Public Const lngTypeKskv As Short = 26
    Public Const lngTypeVu200 As Short = 27
    Public Const lngTypeVsc As Short = 28
    Public Const lngTypeSsv As Short = 29
    Public Const lngTypeMsdt As Short = 30
    Public Const lngTypeVST As Short = 31
    ''' <summary>Caps and fixed valves punched in the deck.</summary>
    Public Const lngTypeNSCP As Short = 32
    Public Const lngTypeCP As Short = 33
    Public Const lngTypeCF As Short = 34
    Public Const lngTypeCF2 As Short = 35
    Public Const lngTypeVGCCP As Short = 36
    Public Const lngTypeSfm As Short = 37
    Public Const lngTypeNYE As Short = 38
#End Region

#Region " SF type numbers (wTray.intSFType) "
    ''' <summary>MSD-type SF tray with Nye inserts (after the double, 3T and MF types 3 to 6).</summary>
    Public Const lngSFMSDTSiNYE As Short = 7
#End Region

#Region " Units and limits "
    ''' <summary>Inches per foot.</summary>
    Public Const FtIn As Double = 12.0#
    ''' <summary>One inch in feet: the smallest length or size that counts as present.</summary>
    Public Const IC As Double = 1.0# / 12.0#
    ''' <summary>Gallons per minute in one cubic foot per second.</summary>
    Public Const ICWt As Double = 448.83
    ''' <summary>Inches to millimetres, for the net rise and the spacing handed to the RD method.</summary>
    Public Const FC As Double = 25.4
    Public Const SC As Double = 25.4
    ''' <summary>Smallest outlet weir load (gpm/ft) at which the GFC flood is taken as it stands.</summary>
    Public Const QLMin As Double = 2.0#
    ''' <summary>Percent of the active area left to the rising vapour on a bubble cap tray (Eq XIII).</summary>
    Public Const Dryt As Double = 90.0#
    ''' <summary>Capacity gain of ProValves on SF type 3/4 and MSD Nye trays; the flood percent is divided by it.</summary>
    Public Const CorrUFactor As Double = 1.1
#End Region

#Region " RD method (FldSFNew) "
    ''' <summary>Density term of the RD capacity: (FLV * (RhoL - RhoG) / RhoL ^ B1 * B0 / StdDensDiff) ^ B2.</summary>
    Public Const B0 As Double = 1.0#
    Public Const B1 As Double = 0.0#
    Public Const B2 As Double = 0.1
    ''' <summary>Reference surface tension, dyn/cm.</summary>
    Public Const B3 As Double = 20.0#
    ''' <summary>Reference density difference, kg/m3 (water and air).</summary>
    Public Const StdDensDiff As Double = 1000.0#
#End Region

#Region " Sieve entrainment (FldSiev) "
    ''' <summary>Lower bound and start of the entrainment iteration, as fractions of Cs.</summary>
    Public Const C3 As Double = 0.01
    Public Const C4 As Double = 0.1
    Public Const KuzTen As Double = 1.0#
#End Region

End Module
