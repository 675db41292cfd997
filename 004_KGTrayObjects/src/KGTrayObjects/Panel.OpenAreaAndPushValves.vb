' Holds the open-area and push-valve state of a Panel and shows metric values in display units by
' dividing them by the factors of the UConv created in the constructor. Most inputs are PanelValue
' pairs: dblV holds the number and blnV is a flag. While blnV is True, the Set… writers leave dblV
' alone, so a value fixed through the full setter survives repeated recalculation. Setting open
' area or percent open area flags that input, clears the flag of the other, and usually clears the
' flags on units and related values so they can be written again. PushValvesOverall picks its
' count from a fixed order of cases.
Imports VelteRio
Imports System.Math
Imports AlleRio

Namespace KGTrayObjects
Partial Public Class Panel

    ''' <summary>
    ''' Created once in the constructor and shared with the rest of the class through m_Convert, so
    ''' every display property divides by the same conversion factors.
    ''' </summary>
    Dim mUnitConv As UConv
    Dim mTrayFunc As TrayFunc

    Public Event UnitsUpdate As UnitsUpdateEventHandler
    Public Event EscAreaUpdate As EscAreaUpdateEventHandler
    Public Event TrayGeomUpdate As TrayGeomUpdateEventHandler
    Public Event ResetDistribution As ResetDistributionEventHandler

    ''' <summary>
    ''' Builds the converter and tray functions before any property is read, because the unit
    ''' properties below divide by mUnitConv's factors. It then sets the starting flags and values.
    ''' </summary>
    Public Sub New()
        ' New Double(10) allocates eleven elements, indices 0 through 10.
        mdblSupports = New Double(10) {}
        mUnitConv = New UConv
        mTrayFunc = New TrayFunc
        ' The other pieces of Panel reach the same converter and functions as m_Convert and clsTray.
        m_Convert = mUnitConv
        clsTray = mTrayFunc
        mblnAux12 = True
        mblnAux7 = True
        mblnAux4 = False
        mblnAux5 = False
        mblnAux6 = True
        mpvAux6.dblV = 1
        mpvAux7.dblV = 0
        mblnAux10 = False
        mpvAux12.dblV = 0
        mdblAux33 = 0
    End Sub

    Private mintType As Short
    Public Property intType() As Short
        Get
            Return mintType
        End Get
        Set(ByVal Value As Short)
            mintType = Value
        End Set
    End Property
    'Parameters------
    Private mdblFootLengthM As Double
    Private mdblFootWidthM As Double
    Private mdblEffectiveLength As Double
    Private mdblMinFlowWidth As Double
    Private mdblBoundingStrengthArea As Double

    Private mpvFlowPathLgth As PanelValue
    ''' <summary>
    ''' Uses WidthM, the full panel width, rather than FlowPathLgtM. This gives the flow path length
    ''' of a full panel in feet.
    ''' </summary>
    Public ReadOnly Property FlowPathLgtFullFt() As Double
        Get
            FlowPathLgtFullFt = WidthM / mUnitConv.MtoFtCFac
        End Get
    End Property
    ''' <summary>
    ''' Divides the metric length by MtoFtCFac, so feet come from metres through a divisor, as in
    ''' the other *Ft and *SqFt properties.
    ''' </summary>
    Public ReadOnly Property FlowPathLgtFt() As Double
        Get
            FlowPathLgtFt = FlowPathLgtM / mUnitConv.MtoFtCFac
        End Get
    End Property
    ''' <summary>
    ''' Returns the length in the user's chosen units by dividing by LengthConversionFactor instead
    ''' of the fixed feet factor.
    ''' </summary>
    Public ReadOnly Property FlowPathLgt() As Double
        Get
            FlowPathLgt = FlowPathLgtM / mUnitConv.LengthConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Reads the flag of mpvFlowPathLgt, declared further down, not mpvFlowPathLgth.
    ''' </summary>
    Public ReadOnly Property isFlowPathLgtF() As Boolean
        Get
            isFlowPathLgtF = mpvFlowPathLgt.blnV
        End Get
    End Property
    Private mdblPanelWidth As Double 'Panel width
    Private mdblFabricationWidth As Double 'Panel fabrication width
    Private mdblAux1 As Double
    Private mdblTrueActiveArea As Double 'True active area
    Private mdblAnnularOverlapM As Double 'Annular overlap in m
    Private mdblHoleArea As Double 'hole area
    Private mpvPlateArea As PanelValue
    Private mblnAux1 As Boolean
    Private mdblAux2 As Double
    Private mdblAux3 As Double
    Private mdblAux4 As Double
    Private mdblAux5 As Double
    Private mdblAux6 As Double
    Private mblnAux2 As Boolean
    Private mdblAux7 As Double
    Private mdblAux8 As Double
    Private mpvAux1 As PanelValue
    Private mdblAux9 As Double
    Private mdblAux10 As Double
    Private mblnAux3 As Boolean
    Private mpvAux2 As PanelValue
    Private mdblAux11 As Double
    Private mblnAux4 As Boolean
    Private mblnAux5 As Boolean
    Private mblnAux6 As Boolean
    Private mdblAux12 As Double
    Private mdblAux13 As Double
    Private mdblAux14 As Double
    Private mblnAux7 As Boolean
    Private mpvAux3 As PanelValue
    Private mpvAux4 As PanelValue
    Private mpvAux5 As PanelValue
    Private mpvAux6 As PanelValue
    Private mpvAux7 As PanelValue
    Private mdblAux15 As Double
    Private mblnAux8 As Boolean
    Private mdblAux16 As Double
    Private mblnAux9 As Boolean
    Private mintAux1 As Short
    Private mpvPctPushValves As PanelValue
    Private mpvAux8 As PanelValue
    Private mpvAux9 As PanelValue
    Private mpvAux10 As PanelValue
    Private mpvAux11 As PanelValue
    Private mdblAux17 As Double
    Private mdblAux18 As Double
    Private mdblAux19 As Double
    Private mdblAux20 As Double
    Private mblnAux10 As Boolean
    Private mpvAux12 As PanelValue
    Private mpvAux13 As PanelValue
    Private mpvAux14 As PanelValue
    Private mpvAux15 As PanelValue
    Private mpvAux16 As PanelValue
    Private mintAux2 As Short
    Private mpvAux17 As PanelValue
    Private mdblAux21 As Double
    Private mblnAux11 As Boolean
    Private mintAux3 As Short
    Private mpvAux18 As PanelValue
    Private mdblAux22 As Double
    Private mdblAux23 As Double
    Private mdblAux24 As Double
    Private mpvAux19 As PanelValue
    Private mpvFlowPathLgt As PanelValue
    Private mdblAux25 As Double
    Private mblnNoPushValves As Boolean
    Private mpvGrossActiveArea As PanelValue
    ''' <summary>
    ''' Same pattern as the other area properties: the value is stored in square metres and divided
    ''' by AreaConversionFactor for display.
    ''' </summary>
    Public ReadOnly Property GrossActiveArea() As Double 'Gross active area
        Get
            GrossActiveArea = GrossActiveAreaM2 / mUnitConv.AreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property GrossActiveAreaSqFt() As Double 'Gross active area
        Get
            GrossActiveAreaSqFt = GrossActiveAreaM2 / mUnitConv.M2toFt2CFac
        End Get
    End Property
    ''' <summary>
    ''' Writes only while the gross active area is not flagged, so a value fixed elsewhere is not
    ''' overwritten by a computed one.
    ''' </summary>
    Public WriteOnly Property SetGrossActiveAreaM2() As Double 'Gross active area per panel - metres squared
        Set(ByVal Value As Double)
            If mpvGrossActiveArea.blnV = False Then mpvGrossActiveArea.dblV = Value
        End Set
    End Property
    Public ReadOnly Property PlateArea() As Double
        Get
            PlateArea = PlateAreaM2 / mUnitConv.AreaConversionFactor
        End Get
    End Property
    Private mdblPlateAreaM2 As Double
    Public Property PlateAreaM2() As Double
        Get
            PlateAreaM2 = mdblPlateAreaM2
        End Get
        Set(ByVal Value As Double)
            mdblPlateAreaM2 = Value
        End Set
    End Property
    Public ReadOnly Property isActiveAreaF() As Boolean
        Get
            isActiveAreaF = mpvGrossActiveArea.blnV
        End Get
    End Property
    Private mdblRtActiveArea As Double
    ''' <summary>
    ''' Plain storage with no flag, so any caller can overwrite it.
    ''' </summary>
    Public Property rtActiveArea() As Double
        Get
            rtActiveArea = mdblRtActiveArea
        End Get
        Set(ByVal Value As Double)
            mdblRtActiveArea = Value
        End Set
    End Property
    Private mdblHoleAreaSqFt As Double
    Public Property HoleAreaSqFt() As Double
        Get
            HoleAreaSqFt = mdblHoleAreaSqFt
        End Get
        Set(ByVal Value As Double)
            mdblHoleAreaSqFt = Value
        End Set
    End Property
    Public ReadOnly Property OpenArea() As Double 'Open area
        Get
            OpenArea = OpenAreaM2 / mUnitConv.AreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property OpenAreaSqFt() As Double 'Open area
        Get
            OpenAreaSqFt = OpenAreaM2 / mUnitConv.M2toFt2CFac
        End Get
    End Property
    Private mpvOpenArea As PanelValue
    ''' <summary>
    ''' A positive value fixes the open area and unflags the percent open area, so at most one of
    ''' the two is flagged after this setter runs. Zero or a negative value only clears the flag and
    ''' keeps the old dblV; for example, setting 0.5 and then 0 leaves dblV at 0.5 with blnV False.
    ''' </summary>
    Public Property OpenAreaM2() As Double 'open area per panel - metres squared
        Get
            OpenAreaM2 = mpvOpenArea.dblV
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                mpvOpenArea.blnV = True
                mpvPctOpenArea.blnV = False
                mpvOpenArea.dblV = Value
                ' And binds tighter than Or, so this reads "not valves pending, or (valves pending
                ' and single pass pending)". With mblnValvesPending True and mblnSinglePassPending
                ' False, it is False Or False, and the dependent flags stay as they are.
                If mblnValvesPending = False Or mblnValvesPending And mblnSinglePassPending Then
                    ' Clearing these flags lets the matching Set… writers, such as SetUnits,
                    ' replace their values with ones computed from the new open area.
                    mpvUnits.blnV = False
                    mpvAux20.blnV = False
                    mpvAux24.blnV = False
                    mpvNeutral.blnV = False
                    ' mblnAux15 True keeps mpvAux25 and mpvCompartment flagged even when the other
                    ' flags are cleared.
                    If mblnAux15 = False Then
                        mpvAux25.blnV = False
                        mpvCompartment.blnV = False
                    End If
                End If
            Else
                mpvOpenArea.blnV = False
            End If

        End Set
    End Property
    ''' <summary>
    ''' Used by calculation code: the computed open area is stored only when the user has not fixed
    ''' it.
    ''' </summary>
    Public WriteOnly Property SetOpenAreaM2() As Double 'open area per panel - metres squared
        Set(ByVal Value As Double)
            If mpvOpenArea.blnV = False Then mpvOpenArea.dblV = Value
        End Set
    End Property
    ''' <summary>
    ''' Writing this flag directly does not touch the percent open area flag, unlike the OpenAreaM2
    ''' setter.
    ''' </summary>
    Public Property isOpenAreaF() As Boolean
        Get
            isOpenAreaF = mpvOpenArea.blnV
        End Get

        Set(ByVal Value As Boolean)
            mpvOpenArea.blnV = Value
        End Set
    End Property
    Private mdblKTDOpenAreaFt2 As Double
    Public Property KTDOpenAreaFt2() As Double
        Get
            KTDOpenAreaFt2 = mdblKTDOpenAreaFt2
        End Get
        Set(ByVal Value As Double)
            mdblKTDOpenAreaFt2 = Value
        End Set
    End Property
    Private mdblKTDPctOpenArea As Double
    Public Property KTDPctOpenArea() As Double
        Get
            KTDPctOpenArea = mdblKTDPctOpenArea
        End Get
        Set(ByVal Value As Double)
            mdblKTDPctOpenArea = Value
        End Set
    End Property
    Private mdblAux26 As Double
    Private mdblAux27 As Double
    Private mdblAux28 As Double
    Private mdblAux29 As Double
    Private mdblPctOpenAreaUncorrected As Double
    Public Property PctOpenAreaUncorrected() As Double
        Get
            PctOpenAreaUncorrected = mdblPctOpenAreaUncorrected
        End Get
        Set(ByVal Value As Double)
            mdblPctOpenAreaUncorrected = Value
        End Set
    End Property
    Private mpvPctOpenArea As PanelValue
    ''' <summary>
    ''' The value passes through Format with the format string in gs and is implicitly converted
    ''' back to Double, so any rounding gs applies appears in the result.
    ''' </summary>
    Public ReadOnly Property pctOpenArea() As Double 'Percent open area
        Get
            pctOpenArea = Format(mpvPctOpenArea.dblV, gs)

        End Get
    End Property
    ''' <summary>
    ''' Mirrors the OpenAreaM2 setter: a positive percent fixes itself and unflags open area, with
    ''' the same pending test and the same flags cleared. A value of zero or less only clears the
    ''' flag.
    ''' </summary>
    Public WriteOnly Property pctOpenAreaSet() As Double
        Set(ByVal Value As Double)
            If Value > 0 Then
                mpvPctOpenArea.dblV = Value
                mpvPctOpenArea.blnV = True
                mpvOpenArea.blnV = False
                If mblnValvesPending = False Or mblnValvesPending And mblnSinglePassPending Then
                    mpvUnits.blnV = False
                    mpvAux24.blnV = False
                    mpvAux20.blnV = False
                    mpvNeutral.blnV = False
                    If mblnAux15 = False Then
                        mpvAux25.blnV = False
                        mpvCompartment.blnV = False
                    End If
                End If
            Else
                mpvPctOpenArea.blnV = False
            End If

        End Set
    End Property

    ''' <summary>
    ''' Conditional writer: it is ignored while the percent is flagged.
    ''' </summary>
    Public WriteOnly Property SetpctOpenArea() As Double 'Percent open area
        Set(ByVal Value As Double)
            If mpvPctOpenArea.blnV = False Then mpvPctOpenArea.dblV = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting this flag directly leaves the open area flag unchanged.
    ''' </summary>
    Public Property ispctOpenAreaF() As Boolean
        Get
            ispctOpenAreaF = mpvPctOpenArea.blnV
        End Get
        Set(ByVal Value As Boolean)
            mpvPctOpenArea.blnV = Value
        End Set
    End Property
    Private mdblPctCorr As Double
    Private mdblAux30 As Double

    Private mdblHolesPerPanel As Double 'Number of holes per panel
    Private mdblPctOpenAreaCorrected As Double 'Percent open area corrected for uniform size panel assumption
    Private mdblFreeArea As Double
    Private mdblCorrectedFlowPath As Double 'Flowpath length after correction for end bypass or tails
    Private mdblStiffenerOut As Double
    'Parameter Incoming-----
    Private mpvOrifice As PanelValue
    Private mpvOrificeCoefficient As PanelValue
    Private mpvUnits As PanelValue
    ''' <summary>
    ''' Returns dblV whether or not the units value is flagged.
    ''' </summary>
    Public ReadOnly Property Units() As Double
        Get
            Units = mpvUnits.dblV
        End Get
    End Property
    ''' <summary>
    ''' Stores a computed unit count only when the count is not flagged. The open area setters clear
    ''' that flag to let this through.
    ''' </summary>
    Public WriteOnly Property SetUnits() As Double
        Set(ByVal Value As Double)
            If mpvUnits.blnV = False Then mpvUnits.dblV = Value
        End Set
    End Property
    Public Property isUnitsF() As Boolean
        Get
            isUnitsF = mpvUnits.blnV
        End Get
        Set(ByVal Value As Boolean)
            mpvUnits.blnV = Value
        End Set
    End Property
    Private mpvSinglePass As PanelValue
    Private mpvAux20 As PanelValue
    Private mpvNeutral As PanelValue
    Private mpvCompartment As PanelValue
    Private mblnHoleArray As Boolean
    Private mpvAux21 As PanelValue
    Private mpvAux22 As PanelValue
    Private mpvAux23 As PanelValue
    Private mblnPanelStruct As Boolean
    Private mdblUnitsRev As Double
    Public Property UnitsRev() As Double
        Get
            UnitsRev = mdblUnitsRev
        End Get
        Set(ByVal Value As Double)
            mdblUnitsRev = Value
        End Set
    End Property
    Private mpvPushValves As PanelValue ' Push valves overall, regardless of their distribution
    ''' <summary>
    ''' The cases are tried in order: no push valves gives 0; intSFType 5 or 6 gives the under-plate
    ''' count; then a fixed count; then a fixed percent of Units; otherwise the default percent
    ''' applied to the units left after the first row and under-plate valves, plus those two counts.
    ''' Example: Units 100, first row 10, under plate 5, default 20 gives 20*(100-10-5)/100+10+5 =
    ''' 32. A fixed 30 percent gives 30.
    ''' </summary>
    Public ReadOnly Property PushValvesOverall() As Double
        Get
            If mblnNoPushValves Then
                PushValvesOverall = 0
            ElseIf intSFType = 5 Or intSFType = 6 Then
                PushValvesOverall = PushValvesUnderPlate
            ElseIf mpvPushValves.blnV Then
                PushValvesOverall = mpvPushValves.dblV
            ElseIf mpvPctPushValves.blnV Then
                PushValvesOverall = mpvPctPushValves.dblV * Units / 100
            Else
                PushValvesOverall = DefaultPctPushOnPanel * (Units - PushValves1stRow - PushValvesUnderPlate) / 100 + PushValves1stRow + PushValvesUnderPlate
            End If
        End Get
    End Property
    ''' <summary>
    ''' Zero unfixes the count and resets it to 0. Any nonzero value fixes it and unflags the
    ''' percent. A negative value is stored as 0 but stays flagged, so PushValvesOverall then
    ''' returns 0 through the fixed-count case.
    ''' </summary>
    Public WriteOnly Property PushValvesOverallSet() As Double
        Set(ByVal Value As Double)
            If Value = 0 Then
                mpvPushValves.blnV = False
                mpvPushValves.dblV = 0
            Else
                mpvPushValves.blnV = True
                mpvPctPushValves.blnV = False
                If Value < 0 Then
                    mpvPushValves.dblV = 0
                Else
                    mpvPushValves.dblV = Value
                End If
            End If
        End Set
    End Property
    Private mdblPushValves1stRow As Double 'Push valves on 1st row
    ''' <summary>
    ''' Plain storage. PushValvesOverall adds it on top of the default percentage case.
    ''' </summary>
    Public Property PushValves1stRow() As Double
        Get
            PushValves1stRow = mdblPushValves1stRow
        End Get
        Set(ByVal Value As Double)
            mdblPushValves1stRow = Value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the other Set… writers, this writes dblV even when the count is flagged and leaves
    ''' the flag unchanged.
    ''' </summary>
    Public WriteOnly Property SetPushValvesOverall() As Double
        Set(ByVal Value As Double)
            mpvPushValves.dblV = Value
        End Set
    End Property
    Public Property isPushValvesF() As Boolean
        Get
            isPushValvesF = mpvPushValves.blnV
        End Get
        Set(ByVal Value As Boolean)
            mpvPushValves.blnV = Value
        End Set
    End Property
    Private mpvPushValvesUnderPlate As PanelValue
    ''' <summary>
    ''' Conditional writer: the value is ignored while the under-plate count is flagged.
    ''' </summary>
    Public WriteOnly Property SetPushValvesUnderPlate() As Double
        Set(ByVal Value As Double)
            If mpvPushValvesUnderPlate.blnV = False Then mpvPushValvesUnderPlate.dblV = Value
        End Set
    End Property
    Public Property isPushValvesUnderPlateF() As Boolean
        Get
            isPushValvesUnderPlateF = mpvPushValvesUnderPlate.blnV
        End Get
        Set(ByVal Value As Boolean)
            mpvPushValvesUnderPlate.blnV = Value
        End Set
    End Property
    Private mpvPctOpenAreaUnderPlate As PanelValue
    Public ReadOnly Property PctOpenAreaUnderPlate() As Double
        Get
            PctOpenAreaUnderPlate = mpvPctOpenAreaUnderPlate.dblV
        End Get
    End Property
    ''' <summary>
    ''' Writes unconditionally. This file has no setter for the flag that isPctOpenAreaUnderPlateF
    ''' reads.
    ''' </summary>
    Public WriteOnly Property SetPctOpenAreaUnderPlate() As Double
        Set(ByVal Value As Double)
            mpvPctOpenAreaUnderPlate.dblV = Value
        End Set
    End Property
    Public ReadOnly Property isPctOpenAreaUnderPlateF() As Boolean
        Get
            isPctOpenAreaUnderPlateF = mpvPctOpenAreaUnderPlate.blnV
        End Get
    End Property
    '*****************************************************************************
    'Variables Declarations for LocateDownSpt
    '*****************************************************************************
    Dim mdblActiveArea As Double ' active area.
    '*****************************************************************************
    'Variable Declarations for LocateUpSpt
    '*****************************************************************************
    Dim mpvAux24, mpvAux25 As PanelValue
    Dim mblnNearOverlap As Boolean 'set true when support is near a real overlap

    Dim mpvShortPanel As PanelValue 'true if the panel does not extend to a bounding member
    Dim mpvAux26 As PanelValue

    'Panel_Results-----
    Private mdblStrengthAreaPrelim As Double 'Strength area preliminary
    Private mdblSupportLoad As Double 'Support Load of panel.

    'Panel Design----
    Private mblnSinglePassPending As Boolean ' Holds a single pass decision that has not been made (true)
    Private mblnValvesPending As Boolean ' Holds a valves are present decision that has not been made (true)
    Private mblnAux12 As Boolean
    Private mblnAux13 As Boolean

    ' Force recalculation of weir loading
    Private mblnRecalcWeirLoading As Boolean
    '************************************************************************
    'Variable Declarations for LocateLeftSpt
    '************************************************************************
    Private mblnMaxStrengthExceeded As Boolean 'set if the max strength area was exceeded by the last overhang
    Private mblnAux14 As Boolean
    Private mblnAux15 As Boolean
    Private mdblTest1 As Double 'hold test values in code
    Private mdblTest2 As Double 'hold test values in code
    Private mintTest1 As Short 'hold test values in code
    Private mintTest2 As Short

    Private mblnBraceOverhang As Boolean
    ''' <summary>
    ''' Sized to eleven elements in the constructor.
    ''' </summary>
    Private mdblSupports() As Double
    Private mdblW As Double
    Private mdblAux31 As Double
    Private mdblAux32 As Double
    Private mdblAux33 As Double
    Private mdblAux34 As Double
    Private mdblMaxPercent As Double
    Private mdblAux35 As Double
    Private mdblAux36 As Double
    Private mblnAux16 As Boolean

    Dim mdblWtPerTon As Double

End Class
End Namespace
