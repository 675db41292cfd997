Option Strict Off
Option Explicit On

Namespace QualaNex
''' <summary>
''' Chevron devices clsChev picks by default. The files give no numbers: these are the plain
''' vertical chevron IDs 1 to 4, each known to FSCRIT and ChevEffCalc (ChevHighVelocity + 1 = 5
''' also is).
''' </summary>
Public Enum DeviceName As Short
    ChevDemisterK = 1
    ChevDoublePass = 2
    ChevCZero = 3
    ChevHighVelocity = 4
End Enum

''' <summary>
''' Construction material; clsChev.isFlowHorizontalX reads 4 as Titanium.
''' </summary>
Public Enum MatType As Short
    ss304316 = 0
    Titanium = 4
End Enum

''' <summary>
''' Application categories of the chevron selection, numbered in the order clsChev lists them.
''' </summary>
Public Enum ApplicationCategoryType As Short
    VSeparatorScrubber
    Deentrainer
    MistEliminator
    CleanDryer
    PackingRetainer
    BoilerDrum
    SteamDryer
    ExtractionColumn
    PackedColumn
    FabricFilterTower
    PackingSupportPlate
    DeepBedFilter
    MaterialSeparator
    Guesstimate
    UserOption
    StandardDesigns
    SewageSolidsSeparator
End Enum

''' <summary>
''' Services of the chevron selection, numbered in the order clsChev lists them.
''' </summary>
Public Enum ServiceType As Short
    FeedFFCKDemAC
    Liquid2LiquidSep
    SolidLiquidSeparator
    LaddenGas
    ForcedCirculationReboiler
    NaturalCirculationReboiler
End Enum

''' <summary>
''' Where a chevron device stands in frmGlobalMenus' mist-eliminator menus: its category (1 K-G
''' vertical, 2 K-G horizontal, 3 competitors, 4 two/three-stage, 5 FGD, 6 DPV vanes) and the
''' style (the name SetChevSizeList takes) of its row. One hidden menu form answers for all.
''' </summary>
Public Module modChevMenus
    Private mMenus As AlleRio.frmGlobalMenus

    ''' <summary>
    ''' First row of each style in SetChevSizeList's lists of categories 1 to 3.
    ''' </summary>
    Private ReadOnly mStyleRows()() As Short = {New Short() {}, New Short() {0, 4, 7, 25, 28}, New Short() {0, 4, 6}, New Short() {0, 2, 3, 6, 15}}
    Private ReadOnly mStyleNames()() As String = {New String() {}, _
        New String() {"Style I", "Style II", "Style VIII", "Style XII", "Style XXVII"}, _
        New String() {"Style I", "Style IV", "Style VIII"}, _
        New String() {"Brentwood", "Ceilcote", "Heil Heilex", "Munters", "UOP"}}

    ''' <summary>
    ''' The menu category and row of a device; 0 and -1 when no menu offers it (or for ID 0, no
    ''' device, which the menus return for pairs they do not list).
    ''' </summary>
    Private Sub FindMenuRow(ByVal intDevID As Short, ByRef intCategory As Short, ByRef intRow As Short)
        If mMenus Is Nothing And intDevID > 0 Then mMenus = New AlleRio.frmGlobalMenus
        If intDevID > 0 Then
        For intCategory = 1 To 6
            For intRow = 0 To 30
                If mMenus.intChevDeviceID(intCategory, intRow) = intDevID Then Exit Sub
            Next intRow
        Next intCategory
        End If
        intCategory = 0
        intRow = -1
    End Sub

    Public Function intChevCategoryID(ByVal intDevID As Short) As Short
        Dim intRow As Short
        FindMenuRow(intDevID, intChevCategoryID, intRow)
    End Function

    ''' <summary>
    ''' The style name of the device's row, "" outside categories 1 to 3. isPrint is the same
    ''' name: the menus give one.
    ''' </summary>
    Public Function strProductStyle(ByVal intDevID As Short, Optional ByVal isPrint As Boolean = False) As String
        Dim intCategory, intRow As Short
        strProductStyle = ""
        FindMenuRow(intDevID, intCategory, intRow)
        If intCategory < 1 Or intCategory > 3 Then Exit Function
        For i As Short = 0 To UBound(mStyleRows(intCategory))
            If intRow >= mStyleRows(intCategory)(i) Then strProductStyle = mStyleNames(intCategory)(i)
        Next i
    End Function
End Module
End Namespace
