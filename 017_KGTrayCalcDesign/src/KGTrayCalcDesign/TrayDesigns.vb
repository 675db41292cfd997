' Keeps a set of tray design records in one array and exposes each field through a property that
' takes the design slot index, so callers read and write one design with calls such as TwrDiaM(i).
' Slot 0 works as the current design. SaveDesign copies slot 0 into the slot at intTotalDesigns
' when slot 0 carries the KSP0609 name, and otherwise over the numbered slot whose name matches.
' DeleteDesign resets a slot to defaults and writes that marker name. CopyDesign moves a whole
' record field by field, and the source's pass code decides which downcomer and panel members go
' with it.
Imports KGTrayObjects.UnitConv
Imports KGDefinitions.SieveModelFactors
Imports KGDefinitions.SurfaceAData
Imports KGDefinitions.DsgnPrmtrSieveTray
Imports KGDefinitions.UnitCode

Namespace KGTrayCalcDesign
Partial Public Class TrayDesigns
    'Contains a separate entry for each different tray design order

    Private _Designs() As TrayDesignRecord
    ''' <summary>
    ''' Count of stored designs, read and written only through intTotalDesigns. SaveDesign uses it
    ''' twice: as the upper bound of the name search over slots 1 to the count, and as the
    ''' destination slot for a new design.
    ''' </summary>
    Private _intTtlDsgns As Short
    ''' <summary>
    ''' A Structure, so each element of _Designs holds its own copy of these values. Assignments
    ''' such as _Designs(i).TwrDiaM = x change the array element in place, but a record read into a
    ''' local variable would be a separate copy, and changing that copy would not reach the array.
    ''' </summary>
    Private Structure TrayDesignRecord
        ''' <summary>
        ''' There are six downcomer members and six panel records. DeleteDesign resets all twelve
        ''' for every slot, while CopyDesign carries only those that the source's _intPasses
        ''' selects.
        ''' </summary>
        Public DcmSide As KGTrayObjects.DcmDesign
        Public DcmCenter As KGTrayObjects.DcmDesign
        Public DcmOffSideToC As KGTrayObjects.DcmDesign
        Public DcmOffSideToS As KGTrayObjects.DcmDesign
        Public DcmOffCenterToC As KGTrayObjects.DcmDesign
        Public DcmOffCenterToS As KGTrayObjects.DcmDesign
        Public PnlA As KGTrayObjects.PnlDesign
        Public PnlB As KGTrayObjects.PnlDesign
        Public PnlC As KGTrayObjects.PnlDesign
        Public PnlD As KGTrayObjects.PnlDesign
        Public PnlE As KGTrayObjects.PnlDesign
        Public PnlF As KGTrayObjects.PnlDesign

        ''' <summary>
        ''' Pass code. The Default property intPasses exposes it, and CopyDesign compares it against
        ''' ONEPASS, TWOPASS, 3, 4 and 6 to choose which downcomer and panel members to copy.
        ''' </summary>
        Public _intPasses As Short
        Public TwrDiaM As Double
        Public RingWdtM As Double
        Public EnvelopeWdtM As Double
        Public RlvWeirSBM As Double '2001'
        Public WeirHtUFM As Double
        Public _isThruBolted As Boolean
        Public _isClampingBarStraight As Boolean
        Public _intBubblePromotersType As Short
        Public _isBubblePromotersTypeF As Boolean
        Public DCClearanceM As Double
        Public ActivatorAngle As Double
        Public _intOCRule As Short
        Public _intValveTypeNum As Short
        Public _intTrayTypeN As Short
        Public _intAUnitCode As Short
        Public _intTUnitCode As Short
        Public _intMV1UnitCode As Short '(Index = 1 = u15)
        Public _intPlateHoleType As Short
        Public _intPushValveType As Short '(Index = 1 = u27)
        Public _intTrayThkGa As Short
        Public TrayThkM As Double
        Public HoleDiaM As Double
        Public ManholeDiaM As Double
        Public PctHoleArea As Double '2001
        Public OpenAreaM2 As Double
        Public _pctOpenArea As Double
        Public Units As Double
        Public UnitsDensPM2 As Double
        Public PitchM As Double
        Public RowPitchM As Double
        Public NetRiseM As Double
        Public VG9NetRiseM As Double '(New: 32)
        Public VG19NetRiseM As Double
        Public NotchWeirHeightM As Double ' (new: 31)
        Public NotchWeirAngle As Double ' (new: 30)
        Public Lambda As Double
        Public NoOfSeparators As Double ' (Universal packing version I only)

        Public _intLUnitGa As Short
        Public SpareFlagOne As Boolean
        Public _intHUnitGa As Short

        Public _pctCoverage As Double
        Public _isSpinValve As Boolean
        Public _isDimpledValve As Boolean
        Public SpareFlagTwo As Boolean
        Public _isRoundR As Boolean
        Public _isNotRoundA As Boolean
        Public _isVapTunnel As Boolean
        Public _intMatDensIndex As Short
        Public CapIDM As Double
        Public CapODM As Double
        Public CapThkM As Double
        Public CapHtM As Double
        Public ShroudRingHtM As Double
        Public SlotAreaM2 As Double
        Public RiserIDM As Double
        Public RiserODM As Double
        Public NoOfSlots As Double
        Public SlotHtM As Double
        Public SlotWdtTopM As Double
        Public SlotWdtBtmM As Double
        Public SkirtClearanceM As Double
        Public RiserHtM As Double
        Public RiserThkM As Double
        Public _isNewUnitCount As Boolean '2000 - Added for unit count change
        Public _isSquarePitch As Boolean 'added for Square pitch change
        Public _strDesignName As String
        Public SpareCode As Short
        Public _isDetailDesign As Boolean
        Public _isNewSieveModel As Boolean
        Public _isLowDPStyle As Boolean
        Public _isUF2Type As Boolean
        Public ValveMatDensKgM3 As Double
        ''' <summary>
        ''' _designComments and _designNoteLines are arrays inside each record. DeleteDesign,
        ''' CopyDesign and isDesignNote all walk indices 0 to MAXCOMMENTS inclusive, so each array
        ''' must hold at least MAXCOMMENTS + 1 entries before any of those calls runs on the slot.
        ''' </summary>
        Public _designComments() As String
        ''' <summary>
        ''' Stored inverted. isPunchDown returns True when this field is False, so a record whose
        ''' field was never set reads as punch-down.
        ''' </summary>
        Public _isPunchDown As Boolean
        Public _isNewBalMethod As Boolean
        Public _isNewRDResult As Boolean
        Public _isSFSellavikMethod As Boolean
        Public _intSelectedDesignZone As Short
        Public _isSelectedDesignZoneF As Boolean
        Public _isDividedWall As Boolean
        Public WallThicknessM As Double
        Public WallDistanceM As Double
        Public WallOffsetM As Double
        Public SupportLedgeWidthM As Double
        Public _isTopWidthFlat As Boolean
        Public _designNoteLines() As String
        Public _isPrinted As Boolean
        Public _isCompetitorDesign As Boolean 'Used by MDDSR CVD03 2012-12-18
        Public _intCompValveTypeNum As Short 'Used by MDDSR CVD03 2012-12-18
        Public _intCompUnits As Short 'Used by MDDSR CVD03 2012-12-18
        Public _intGuideVanesCode As Short 'Used by MDDSR CVD03 2013-02-21
        Public LegLgtComp As Double
        Public NetRiseCompIn As Double
        Public _intTrayThkGaComp As Short
        Public _isHeavies As Boolean
        Public _strDrawingUnits As String
        Public _strMDDSUnits As String
    End Structure
    ''' <summary>
    ''' Default property, so an instance indexed directly, as in designs(i), reads or writes the
    ''' pass code of slot i. DeleteDesign replaces a code of 0 with ONEPASS but keeps any other
    ''' value, so a reset slot keeps its pass layout.
    ''' </summary>
    Default Property intPasses(ByVal intDIndex As Short) As Short ' 1=1-pass, 2=2-pass, 3=3-pass, 4=4-pass, 5=sidepass, 6=centerpass, 7=other
        Get
            Return _Designs(intDIndex)._intPasses
        End Get
        Set(ByVal value As Short)
            _Designs(intDIndex)._intPasses = value
        End Set
    End Property

    Property TwrDiaM(ByVal intDIndex As Short) As Double 'Column ID, meters
        Get
            Return _Designs(intDIndex).TwrDiaM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).TwrDiaM = Value
        End Set
    End Property
    Property RingWdtM(ByVal intDIndex As Short) As Double 'Base ring seal, meters
        Get
            Return _Designs(intDIndex).RingWdtM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).RingWdtM = Value
        End Set
    End Property
    Property EnvelopeWdtM(ByVal intDIndex As Short) As Double 'Wall to wall, center seal +endpan defl. meters
        Get
            Return _Designs(intDIndex).EnvelopeWdtM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).EnvelopeWdtM = Value
        End Set
    End Property
    Property RlvWeirSBM(ByVal intDIndex As Short) As Double 'Relief weir, setback, meters
        Get
            Return _Designs(intDIndex).RlvWeirSBM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).RlvWeirSBM = Value
        End Set
    End Property
    Property WeirHtUFM(ByVal intDIndex As Short) As Double 'Weir height, meters
        Get
            Return _Designs(intDIndex).WeirHtUFM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).WeirHtUFM = Value
        End Set
    End Property
    Property isThruBolted(ByVal intDIndex As Short) As Boolean 'Tray attachment, thru-bolted = true
        Get
            Return _Designs(intDIndex)._isThruBolted
        End Get
        Set(ByVal Value As Boolean)
            _Designs(intDIndex)._isThruBolted = Value
        End Set
    End Property

    Property isClampingBarStraight(ByVal intDIndex As Short) As Boolean 'straight = TRUE , goose-neck = False
        Get
            Return _Designs(intDIndex)._isClampingBarStraight
        End Get
        Set(ByVal Value As Boolean)
            _Designs(intDIndex)._isClampingBarStraight = Value
        End Set
    End Property


    Property intBubblePromotersType(ByVal intDIndex As Short) As Short
        Get
            Return _Designs(intDIndex)._intBubblePromotersType
        End Get
        Set(ByVal Value As Short)
            _Designs(intDIndex)._intBubblePromotersType = Value
        End Set
    End Property
    Property isBubblePromotersTypeF(ByVal intDIndex As Short) As Boolean 'F style = TRUE, f-style preferred
        Get
            Return _Designs(intDIndex)._isBubblePromotersTypeF
        End Get
        Set(ByVal Value As Boolean)
            _Designs(intDIndex)._isBubblePromotersTypeF = Value
        End Set
    End Property

    Property intValveTypeNum(ByVal intDIndex As Short) As Short 'Valve type index 1 to 24, xx = str(1 to 24)
        Get
            Return _Designs(intDIndex)._intValveTypeNum
        End Get
        Set(ByVal Value As Short)
            _Designs(intDIndex)._intValveTypeNum = Value
        End Set
    End Property

    'added new variable to hold the trayDesignThickness index
    Property intTrayTypeN(ByVal intDIndex As Short) As Short 'Tray thick index 1 to 14, xx = str(1 to 14)
        Get
            Return _Designs(intDIndex)._intTrayTypeN
        End Get
        Set(ByVal Value As Short)
            _Designs(intDIndex)._intTrayTypeN = Value
        End Set
    End Property
    Property intAUnitCode(ByVal intDIndex As Short) As Short 'Code for Tray Script units
        Get
            Return _Designs(intDIndex)._intAUnitCode
        End Get
        Set(ByVal Value As Short)
            _Designs(intDIndex)._intAUnitCode = Value
        End Set
    End Property
    Property intTUnitCode(ByVal intDIndex As Short) As Short ' code for Tables & mddsR units
        Get
            Return _Designs(intDIndex)._intTUnitCode
        End Get
        Set(ByVal Value As Short)
            _Designs(intDIndex)._intTUnitCode = Value
        End Set
    End Property
    Property intMV1UnitCode(ByVal intDIndex As Short) As Short 'Code for Tables & mddsR units
        Get
            Return _Designs(intDIndex)._intMV1UnitCode
        End Get
        Set(ByVal Value As Short)
            _Designs(intDIndex)._intMV1UnitCode = Value
        End Set
    End Property

    Property TrayThkM(ByVal intDIndex As Short) As Double 'Deck thickness, meters
        Get
            Return _Designs(intDIndex).TrayThkM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).TrayThkM = Value
        End Set
    End Property
    Property intTrayThkGa(ByVal intDIndex As Short) As Short 'Deck thickness, gage
        Get
            Return _Designs(intDIndex)._intTrayThkGa
        End Get
        Set(ByVal Value As Short)
            _Designs(intDIndex)._intTrayThkGa = Value
        End Set
    End Property
    Property HoleDiaM(ByVal intDIndex As Short) As Double 'Utility hole diameter, meters
        Get
            Return _Designs(intDIndex).HoleDiaM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).HoleDiaM = Value
        End Set
    End Property
    Property ManholeDiaM(ByVal intDIndex As Short) As Double 'Manhole Diameter, meters
        Get
            Return _Designs(intDIndex).ManholeDiaM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).ManholeDiaM = Value
        End Set
    End Property

    Property PctHoleArea(ByVal intDIndex As Short) As Double 'Added for tray script edit
        Get
            Return _Designs(intDIndex).PctHoleArea
        End Get
        Set(ByVal value As Double)
            _Designs(intDIndex).PctHoleArea = value
        End Set
    End Property

    Property OpenAreaM2(ByVal intDIndex As Short) As Double 'Open area, m<2>
        Get
            Return _Designs(intDIndex).OpenAreaM2
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).OpenAreaM2 = Value
        End Set
    End Property
    Property pctOpenArea(ByVal intDIndex As Short) As Double 'Open area, %
        Get
            Return _Designs(intDIndex)._pctOpenArea
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex)._pctOpenArea = Value
        End Set
    End Property
    ''' <summary>
    ''' Valve count, held as Double like NoOfSlots and NoOfSeparators, so fractional values are not
    ''' rejected here. DeleteDesign zeroes it together with UnitsDensPM2.
    ''' </summary>
    Property Units(ByVal intDIndex As Short) As Double 'Valves, qty
        Get
            Return _Designs(intDIndex).Units
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).Units = Value
        End Set
    End Property
    Property UnitsDensPM2(ByVal intDIndex As Short) As Double 'Valve density, per m<2>
        Get
            Return _Designs(intDIndex).UnitsDensPM2
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).UnitsDensPM2 = Value
        End Set
    End Property
    Property PitchM(ByVal intDIndex As Short) As Double 'Orificing, meters
        Get
            Return _Designs(intDIndex).PitchM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).PitchM = Value
        End Set
    End Property
    Property RowPitchM(ByVal intDIndex As Short) As Double 'Orificing, meters
        Get
            Return _Designs(intDIndex).RowPitchM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).RowPitchM = Value
        End Set
    End Property
    Property NetRiseM(ByVal intDIndex As Short) As Double 'Valve net rise, meters
        Get
            Return _Designs(intDIndex).NetRiseM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).NetRiseM = Value
        End Set
    End Property
    Property intLUnitGa(ByVal intDIndex As Short) As Short 'Tray design length units
        Get
            Return _Designs(intDIndex)._intLUnitGa
        End Get
        Set(ByVal Value As Short)
            _Designs(intDIndex)._intLUnitGa = Value
        End Set
    End Property
    Property intHUnitGa(ByVal intDIndex As Short) As Short 'Tray design length units
        Get
            Return _Designs(intDIndex)._intHUnitGa
        End Get
        Set(ByVal Value As Short)
            _Designs(intDIndex)._intHUnitGa = Value
        End Set
    End Property

    Property Lambda(ByVal intDIndex As Short) As Double 'OF packings, Lamda factor (d<p> / 48a)
        Get
            Return _Designs(intDIndex).Lambda
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).Lambda = Value
        End Set
    End Property


    Property VG9NetRiseM(ByVal intDIndex As Short) As Double 'Only saved during DSaveDesign. Stores NetRiseM for UVG9 design if UVG19 was already designed
        Get
            Return _Designs(intDIndex).VG9NetRiseM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).VG9NetRiseM = Value
        End Set
    End Property
    Property VG19NetRiseM(ByVal intDIndex As Short) As Double 'Only saved during DSaveDesign. Stores NetRiseM for UVG19 design if UVG9 was already designed
        Get
            Return _Designs(intDIndex).VG19NetRiseM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).VG19NetRiseM = Value
        End Set
    End Property

    Property pctCoverage(ByVal intDIndex As Short) As Double 'Coverage, % (pool surface)
        Get
            Return _Designs(intDIndex)._pctCoverage
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex)._pctCoverage = Value
        End Set
    End Property
    Property isSpinValve(ByVal intDIndex As Short) As Boolean 'Spin tabs = TRUE
        Get
            Return _Designs(intDIndex)._isSpinValve
        End Get
        Set(ByVal Value As Boolean)
            _Designs(intDIndex)._isSpinValve = Value
        End Set
    End Property
    Property isDimpledValve(ByVal intDIndex As Short) As Boolean 'Dimled, Yes = TRUE
        Get
            Return _Designs(intDIndex)._isDimpledValve
        End Get
        Set(ByVal Value As Boolean)
            _Designs(intDIndex)._isDimpledValve = Value
        End Set
    End Property
    Property isRoundR(ByVal intDIndex As Short) As Boolean 'Round, straight rectangular = TRUE
        Get
            Return _Designs(intDIndex)._isRoundR
        End Get
        Set(ByVal Value As Boolean)
            _Designs(intDIndex)._isRoundR = Value
        End Set
    End Property
    Property isNotRoundA(ByVal intDIndex As Short) As Boolean 'tndr = TRUE
        Get
            Return _Designs(intDIndex)._isNotRoundA
        End Get
        Set(ByVal Value As Boolean)
            _Designs(intDIndex)._isNotRoundA = Value
        End Set
    End Property

    Property isDetailDesign(ByVal intDIndex As Short) As Boolean
        Get
            Return _Designs(intDIndex)._isDetailDesign
        End Get
        Set(ByVal Value As Boolean)
            _Designs(intDIndex)._isDetailDesign = Value
        End Set
    End Property
    Property ValveMatDensKgM3(ByVal intDIndex As Short) As Double
        Get
            Return _Designs(intDIndex).ValveMatDensKgM3
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).ValveMatDensKgM3 = Value
        End Set
    End Property
    Property intMatDensIndex(ByVal intDIndex As Short) As Short
        Get
            Return _Designs(intDIndex)._intMatDensIndex
        End Get
        Set(ByVal Value As Short)
            _Designs(intDIndex)._intMatDensIndex = Value
        End Set
    End Property
    ''' <summary>
    ''' Read-only. Callers receive the downcomer object and call its own members, such as
    ''' DeleteDesignParameters, rather than replacing it. None of the six downcomer or six panel
    ''' members has a setter.
    ''' </summary>
    ReadOnly Property DcmSide(ByVal intDIndex As Short) As KGTrayObjects.DcmDesign 'DC side member data, mixed
        Get
            Return _Designs(intDIndex).DcmSide
        End Get
    End Property
    ReadOnly Property DcmCenter(ByVal intDIndex As Short) As KGTrayObjects.DcmDesign 'Center DC member data, mixed
        Get
            Return _Designs(intDIndex).DcmCenter
        End Get
    End Property
    ReadOnly Property DcmOffCenterToC(ByVal intDIndex As Short) As KGTrayObjects.DcmDesign 'Off-Center DC member data to center chord, mixed
        Get
            Return _Designs(intDIndex).DcmOffCenterToC
        End Get
    End Property
    ReadOnly Property DcmOffCenterToS(ByVal intDIndex As Short) As KGTrayObjects.DcmDesign 'Off-Center DC member data to Side chord, mixed
        Get
            Return _Designs(intDIndex).DcmOffCenterToS
        End Get
    End Property
    ReadOnly Property DcmOffSideToC(ByVal intDIndex As Short) As KGTrayObjects.DcmDesign ' 3-Pass Off Side DC member data to center chord
        Get
            Return _Designs(intDIndex).DcmOffSideToC
        End Get
    End Property
    ReadOnly Property DcmOffSideToS(ByVal intDIndex As Short) As KGTrayObjects.DcmDesign '3-Pass OFF Side DC member to Side chord
        Get
            Return _Designs(intDIndex).DcmOffSideToS
        End Get
    End Property
    ''' <summary>
    ''' Panels are copied by CopyDesign in letter order as the pass code rises: A always, then B, C
    ''' and D, and finally E and F together.
    ''' </summary>
    ReadOnly Property PnlA(ByVal intDIndex As Short) As KGTrayObjects.PnlDesign 'Panel A data, mixed
        Get
            Return _Designs(intDIndex).PnlA
        End Get
    End Property
    ReadOnly Property PnlB(ByVal intDIndex As Short) As KGTrayObjects.PnlDesign 'Panel B data, mixed
        Get
            Return _Designs(intDIndex).PnlB
        End Get
    End Property
    ReadOnly Property PnlC(ByVal intDIndex As Short) As KGTrayObjects.PnlDesign 'Panel C data, mixed
        Get
            Return _Designs(intDIndex).PnlC
        End Get
    End Property
    ReadOnly Property PnlD(ByVal intDIndex As Short) As KGTrayObjects.PnlDesign 'Panel D data, mixed
        Get
            Return _Designs(intDIndex).PnlD
        End Get
    End Property
    ReadOnly Property PnlE(ByVal intDIndex As Short) As KGTrayObjects.PnlDesign 'Panel E data, mixed
        Get
            Return _Designs(intDIndex).PnlE
        End Get
    End Property
    ReadOnly Property PnlF(ByVal intDIndex As Short) As KGTrayObjects.PnlDesign 'Panel F data, mixed
        Get
            Return _Designs(intDIndex).PnlF
        End Get
    End Property

    Property intPushValveType(ByVal intDIndex As Short) As Short 'push valve type
        Get
            Return _Designs(intDIndex)._intPushValveType
        End Get
        Set(ByVal Value As Short)
            _Designs(intDIndex)._intPushValveType = Value
        End Set
    End Property
    ''' <summary>
    ''' Measured in degrees, unlike the meter lengths around it. DeleteDesign resets it to ZERO.
    ''' </summary>
    Property ActivatorAngle(ByVal intDIndex As Short) As Double 'Activator angle, degrees
        Get
            Return _Designs(intDIndex).ActivatorAngle
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).ActivatorAngle = Value
        End Set
    End Property
    Property DCClearanceM(ByVal intDIndex As Short) As Double
        Get
            Return _Designs(intDIndex).DCClearanceM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).DCClearanceM = Value
        End Set
    End Property
    ''' <summary>
    ''' DeleteDesign clears this flag and isLowDPStyle whatever isNew says, unlike the seven flags
    ''' whose default follows isNew.
    ''' </summary>
    Property isNewBalMethod(ByVal intDIndex As Short) As Boolean
        Get
            Return _Designs(intDIndex)._isNewBalMethod
        End Get
        Set(ByVal Value As Boolean)
            _Designs(intDIndex)._isNewBalMethod = Value
        End Set
    End Property
    Property isLowDPStyle(ByVal intDIndex As Short) As Boolean
        Get
            Return _Designs(intDIndex)._isLowDPStyle
        End Get
        Set(ByVal Value As Boolean)
            _Designs(intDIndex)._isLowDPStyle = Value
        End Set
    End Property
    Property isUF2Type(ByVal intDIndex As Short) As Boolean
        Get
            Return _Designs(intDIndex)._isUF2Type
        End Get
        Set(ByVal Value As Boolean)
            _Designs(intDIndex)._isUF2Type = Value
        End Set
    End Property
    ''' <summary>
    ''' Takes two indices: the design slot, then a line from 0 to MAXCOMMENTS. Unlike
    ''' DesignNoteLine, the setter stores the text as given, without trimming.
    ''' </summary>
    Property DesignComment(ByVal intDIndex As Short, ByVal intIndex As Short) As String
        Get
            Return _Designs(intDIndex)._designComments(intIndex)
        End Get
        Set(ByVal value As String)
            _Designs(intDIndex)._designComments(intIndex) = value
        End Set
    End Property


    ''' <summary>
    ''' DeleteDesign resets every cap, riser, shroud, skirt and slot dimension from here through
    ''' SlotAreaM2 to ZERO. CopyDesign copies each of them one for one.
    ''' </summary>
    Property CapIDM(ByVal intDIndex As Short) As Double 'Downcomer cap ID, meters
        Get
            Return _Designs(intDIndex).CapIDM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).CapIDM = Value
        End Set
    End Property
    Property CapODM(ByVal intDIndex As Short) As Double 'Downcomer cap OD, meters
        Get
            Return _Designs(intDIndex).CapODM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).CapODM = Value
        End Set
    End Property
    Property CapHtM(ByVal intDIndex As Short) As Double 'Downcomer cap height, meters
        Get
            Return _Designs(intDIndex).CapHtM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).CapHtM = Value
        End Set
    End Property
    Property ShroudRingHtM(ByVal intDIndex As Short) As Double 'Shroud Ring Height, meters
        Get
            Return _Designs(intDIndex).ShroudRingHtM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).ShroudRingHtM = Value
        End Set
    End Property
    Property RiserODM(ByVal intDIndex As Short) As Double 'Downcomer riser OD, meters
        Get
            Return _Designs(intDIndex).RiserODM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).RiserODM = Value
        End Set
    End Property
    Property RiserIDM(ByVal intDIndex As Short) As Double 'Downcomer riser ID, meters
        Get
            Return _Designs(intDIndex).RiserIDM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).RiserIDM = Value
        End Set
    End Property
    Property NoOfSlots(ByVal intDIndex As Short) As Double 'Number of slots, count
        Get
            Return _Designs(intDIndex).NoOfSlots
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).NoOfSlots = Value
        End Set
    End Property
    Property SlotHtM(ByVal intDIndex As Short) As Double 'Slot height, average, meters
        Get
            Return _Designs(intDIndex).SlotHtM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).SlotHtM = Value
        End Set
    End Property
    Property SlotWdtTopM(ByVal intDIndex As Short) As Double 'Slot dimension at top, meters
        Get
            Return _Designs(intDIndex).SlotWdtTopM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).SlotWdtTopM = Value
        End Set
    End Property
    Property SlotWdtBtmM(ByVal intDIndex As Short) As Double 'Slot dimension at base, meters
        Get
            Return _Designs(intDIndex).SlotWdtBtmM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).SlotWdtBtmM = Value
        End Set
    End Property
    Property SkirtClearanceM(ByVal intDIndex As Short) As Double
        Get
            Return _Designs(intDIndex).SkirtClearanceM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).SkirtClearanceM = Value
        End Set
    End Property
    Property RiserHtM(ByVal intDIndex As Short) As Double 'Riser Height
        Get
            Return _Designs(intDIndex).RiserHtM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).RiserHtM = Value
        End Set
    End Property
    Property RiserThkM(ByVal intDIndex As Short) As Double 'Riser Thickness
        Get
            Return _Designs(intDIndex).RiserThkM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).RiserThkM = Value
        End Set
    End Property
    Property CapThkM(ByVal intDIndex As Short) As Double 'Cap Thickness
        Get
            Return _Designs(intDIndex).CapThkM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).CapThkM = Value
        End Set
    End Property
    Property SlotAreaM2(ByVal intDIndex As Short) As Double
        Get
            Return _Designs(intDIndex).SlotAreaM2
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).SlotAreaM2 = Value
        End Set
    End Property
    Property isSFSellavikMethod(ByVal intDIndex As Short) As Boolean 'Sellavik gap balancing methods TRUE, btv Flat bottom gap balanced using total SF area FALSE
        Get
            Return _Designs(intDIndex)._isSFSellavikMethod
        End Get
        Set(ByVal Value As Boolean)
            _Designs(intDIndex)._isSFSellavikMethod = Value
        End Set
    End Property

    Property isHeavies(ByVal intDIndex As Short) As Boolean
        Get
            Return _Designs(intDIndex)._isHeavies
        End Get
        Set(ByVal Value As Boolean)
            _Designs(intDIndex)._isHeavies = Value
        End Set
    End Property
    Property isTopWidthFlat(ByVal intDIndex As Short) As Boolean
        Get
            Return _Designs(intDIndex)._isTopWidthFlat
        End Get
        Set(ByVal Value As Boolean)
            _Designs(intDIndex)._isTopWidthFlat = Value
        End Set
    End Property
    Property isNewUnitCount(ByVal intDIndex As Short) As Boolean
        Get
            Return _Designs(intDIndex)._isNewUnitCount
        End Get
        Set(ByVal Value As Boolean)
            _Designs(intDIndex)._isNewUnitCount = Value
        End Set
    End Property
    Property isSquarePitch(ByVal intDIndex As Short) As Boolean
        Get
            Return _Designs(intDIndex)._isSquarePitch
        End Get
        Set(ByVal Value As Boolean)
            _Designs(intDIndex)._isSquarePitch = Value
        End Set
    End Property
    Property intOCRule(ByVal intDIndex As Short) As Short
        Get
            Return _Designs(intDIndex)._intOCRule
        End Get
        Set(ByVal Value As Short)
            _Designs(intDIndex)._intOCRule = Value
        End Set
    End Property
    Property intPlateHoleType(ByVal intDIndex As Short) As Short
        Get
            Return _Designs(intDIndex)._intPlateHoleType
        End Get
        Set(ByVal Value As Short)
            _Designs(intDIndex)._intPlateHoleType = Value
        End Set
    End Property
    ''' <summary>
    ''' The notch weir height and angle are left as they were by DeleteDesign. CopyDesign carries
    ''' both.
    ''' </summary>
    Property NotchWeirHeightM(ByVal intDIndex As Short) As Double
        Get
            Return _Designs(intDIndex).NotchWeirHeightM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).NotchWeirHeightM = Value
        End Set
    End Property
    Property NotchWeirAngle(ByVal intDIndex As Short) As Double
        Get
            Return _Designs(intDIndex).NotchWeirAngle
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).NotchWeirAngle = Value
        End Set
    End Property
    ''' <summary>
    ''' The name is the key SaveDesign matches against. DeleteDesign writes KSP0609 here. When slot
    ''' 0 holds that value, SaveDesign treats it as a new design to add rather than an existing one
    ''' to overwrite.
    ''' </summary>
    Property strDesignName(ByVal intDIndex As Short) As String  'Strdes, design direction, characters
        Get
            Return _Designs(intDIndex)._strDesignName
        End Get
        Set(ByVal Value As String)
            _Designs(intDIndex)._strDesignName = Value
        End Set
    End Property
    Property isNewRDResult(ByVal intDIndex As Short) As Boolean
        Get
            Return _Designs(intDIndex)._isNewRDResult
        End Get
        Set(ByVal Value As Boolean)
            _Designs(intDIndex)._isNewRDResult = Value
        End Set
    End Property
    Property isVapTunnel(ByVal intDIndex As Short) As Boolean
        Get
            Return _Designs(intDIndex)._isVapTunnel
        End Get
        Set(ByVal Value As Boolean)
            _Designs(intDIndex)._isVapTunnel = Value
        End Set
    End Property
    ''' <summary>
    ''' Resets slot intDIndex to default values rather than removing it. Later slots keep their
    ''' indices, and intTotalDesigns is not changed here. isNew chooses the default for seven option
    ''' flags and is passed on to every downcomer and panel reset. WeirHtUFM, the notch weir values,
    ''' isPunchDown, intSelectedDesignZone, the wall and ledge dimensions and isPrinted are left as
    ''' they were.
    ''' </summary>
    Public Sub DeleteDesign(ByVal intDIndex As Short, ByVal isNew As Boolean)
        strDesignName(intDIndex) = KSP0609 'Programming note: indicates end of array
        ' A pass code of 0 is replaced by ONEPASS, and any other code is kept. CopyDesign later
        ' still uses the same pass layout for this slot.
        If intPasses(intDIndex) = 0 Then intPasses(intDIndex) = ONEPASS
        TwrDiaM(intDIndex) = ZERO
        ' False assigned to a Short property is converted by VB to 0, so this and the later False
        ' assignments clear the numeric codes to zero.
        intValveTypeNum(intDIndex) = False 'All data...intValveTypeNum Been init. for new tray
        intTrayTypeN(intDIndex) = False
        ' Not every unit code resets to 0. intAUnitCode becomes 1 and intTUnitCode becomes 2,
        ' while intMV1UnitCode is cleared to 0.
        intAUnitCode(intDIndex) = 1
        intTUnitCode(intDIndex) = 2
        intMV1UnitCode(intDIndex) = False

        isDetailDesign(intDIndex) = False
        isBubblePromotersTypeF(intDIndex) = False
        isRoundR(intDIndex) = False
        isNotRoundA(intDIndex) = False
        isThruBolted(intDIndex) = False
        isHeavies(intDIndex) = False
        ' The spin valve, dimpled valve, straight clamping bar, Sellavik method, UF2 type, new
        ' unit count and new sieve model flags all take the value of isNew. A new design gets True
        ' for all seven, and any other reset gets False.
        If isNew Then
            isSpinValve(intDIndex) = True
            isDimpledValve(intDIndex) = True
            isClampingBarStraight(intDIndex) = True
            isSFSellavikMethod(intDIndex) = True
            isUF2Type(intDIndex) = True
            isNewUnitCount(intDIndex) = True
            isNewSieveModel(intDIndex) = True
        Else
            isSpinValve(intDIndex) = False
            isDimpledValve(intDIndex) = False
            isClampingBarStraight(intDIndex) = False
            isSFSellavikMethod(intDIndex) = False
            isUF2Type(intDIndex) = False
            isNewUnitCount(intDIndex) = False
            isNewSieveModel(intDIndex) = False
        End If
        isSquarePitch(intDIndex) = False
        isTopWidthFlat(intDIndex) = False
        isSelectedDesignZoneF(intDIndex) = False
        ' The reset value of intOCRule is 2, not 0.
        intOCRule(intDIndex) = 2
        intLUnitGa(intDIndex) = False
        intHUnitGa(intDIndex) = False
        intTrayThkGa(intDIndex) = False
        RingWdtM(intDIndex) = ZERO
        EnvelopeWdtM(intDIndex) = ZERO
        RlvWeirSBM(intDIndex) = ZERO
        TrayThkM(intDIndex) = ZERO
        HoleDiaM(intDIndex) = ZERO
        ManholeDiaM(intDIndex) = ZERO
        OpenAreaM2(intDIndex) = ZERO
        pctOpenArea(intDIndex) = ZERO
        Units(intDIndex) = ZERO
        UnitsDensPM2(intDIndex) = ZERO
        PitchM(intDIndex) = ZERO
        RowPitchM(intDIndex) = ZERO
        NetRiseM(intDIndex) = ZERO
        VG9NetRiseM(intDIndex) = ZERO
        VG19NetRiseM(intDIndex) = ZERO
        pctCoverage(intDIndex) = ZERO
        intPlateHoleType(intDIndex) = False
        isVapTunnel(intDIndex) = False
        Dim intComment As Short
        ' The loop is inclusive, so it clears MAXCOMMENTS + 1 comment lines and as many note
        ' lines, leaving each as an empty string.
        For intComment = 0 To MAXCOMMENTS
            DesignComment(intDIndex, intComment) = ""
            DesignNoteLine(intDIndex, intComment) = ""
        Next intComment
        intPushValveType(intDIndex) = False
        ValveMatDensKgM3(intDIndex) = ZERO
        NoOfSeparators(intDIndex) = ZERO 'UvgFantailPacking
        CapIDM(intDIndex) = ZERO
        CapODM(intDIndex) = ZERO
        RiserODM(intDIndex) = ZERO
        RiserIDM(intDIndex) = ZERO
        CapHtM(intDIndex) = ZERO
        RiserHtM(intDIndex) = ZERO
        CapThkM(intDIndex) = ZERO
        RiserThkM(intDIndex) = ZERO
        SkirtClearanceM(intDIndex) = ZERO
        ShroudRingHtM(intDIndex) = ZERO
        DCClearanceM(intDIndex) = ZERO
        SlotHtM(intDIndex) = ZERO
        NoOfSlots(intDIndex) = ZERO
        SlotWdtTopM(intDIndex) = ZERO 'Slot width/length, top
        SlotWdtBtmM(intDIndex) = ZERO 'Slot width/length, base
        SlotAreaM2(intDIndex) = ZERO 'in m2
        Lambda(intDIndex) = ZERO 'UVG4Packing

        ActivatorAngle(intDIndex) = ZERO
        isNewRDResult(intDIndex) = False 'Set to true after Gauging is complete
        isLowDPStyle(intDIndex) = False
        isNewBalMethod(intDIndex) = False
        intMatDensIndex(intDIndex) = 0 'Set default density index to blank
        isBubblePromotersTypeF(intDIndex) = False  'Resets to False to default to FullBBPromoter
        PctHoleArea(intDIndex) = ZERO 'Added for tray script edit
        isDividedWall(intDIndex) = False
        isCompetitorDesign(intDIndex) = False 'Used by MDDSR CVD03 2012-12-18
        intCompValveTypeNum(intDIndex) = False 'Used by MDDSR CVD03 2012-12-18
        intCompUnits(intDIndex) = False 'Used by MDDSR CVD03 2012-12-18
        intGuideVanesCode(intDIndex) = 0 'Used by MDDSR CVD03 2013-02-21
        LegLgtComp(intDIndex) = ZERO
        NetRiseCompIn(intDIndex) = ZERO
        intTrayThkGaComp(intDIndex) = False
        strDrawingUnits(intDIndex) = ""
        strMDDSUnits(intDIndex) = ""
        ' intBubblePromotersType restarts at 1, while isBubblePromotersTypeF was already cleared
        ' to False above.
        intBubblePromotersType(intDIndex) = 1
        ' Every downcomer member and every panel is reset whatever the pass code, unlike
        ' CopyDesign, which touches only the members the code selects. Each reset receives the
        ' same isNew flag.
        DcmSide(intDIndex).DeleteDesignParameters(isNew)
        DcmCenter(intDIndex).DeleteDesignParameters(isNew)
        DcmOffCenterToC(intDIndex).DeleteDesignParameters(isNew)
        DcmOffCenterToS(intDIndex).DeleteDesignParameters(isNew)
        DcmOffSideToC(intDIndex).DeleteDesignParameters(isNew)
        DcmOffSideToS(intDIndex).DeleteDesignParameters(isNew)

        PnlA(intDIndex).DeleteDesignParameters(isNew)
        PnlB(intDIndex).DeleteDesignParameters(isNew)
        PnlC(intDIndex).DeleteDesignParameters(isNew)
        PnlD(intDIndex).DeleteDesignParameters(isNew)
        PnlE(intDIndex).DeleteDesignParameters(isNew)
        PnlF(intDIndex).DeleteDesignParameters(isNew)

    End Sub
    ''' <summary>
    ''' Inverts on both get and set. Setting True stores False, and a stored False reads back as
    ''' True. CopyDesign copies through this property, so the two inversions cancel: a source field
    ''' of False reads as True, and writing True stores False in the target.
    ''' </summary>
    Property isPunchDown(ByVal intDIndex As Short) As Boolean
        Get
            Return (_Designs(intDIndex)._isPunchDown = False)
        End Get
        Set(ByVal Value As Boolean)
            _Designs(intDIndex)._isPunchDown = (Value = False)
        End Set
    End Property
    Property isNewSieveModel(ByVal intDIndex As Short) As Boolean
        Get
            Return _Designs(intDIndex)._isNewSieveModel
        End Get
        Set(ByVal Value As Boolean)
            _Designs(intDIndex)._isNewSieveModel = Value
        End Set
    End Property
    Property NoOfSeparators(ByVal intDIndex As Short) As Double 'Number of interediate separaters in UVG packing
        Get
            Return _Designs(intDIndex).NoOfSeparators
        End Get
        Set(ByVal value As Double)
            _Designs(intDIndex).NoOfSeparators = value
        End Set
    End Property
    'ADD:INDEX:MDDS00 2000/12/27
    Property intSelectedDesignZone(ByVal intDIndex As Short) As Short
        Get
            Return _Designs(intDIndex)._intSelectedDesignZone
        End Get
        Set(ByVal Value As Short)
            _Designs(intDIndex)._intSelectedDesignZone = Value
        End Set
    End Property
    ''' <summary>
    ''' DeleteDesign clears this flag but keeps intSelectedDesignZone. CopyDesign carries both.
    ''' </summary>
    Property isSelectedDesignZoneF(ByVal intDIndex As Short) As Boolean
        Get
            Return _Designs(intDIndex)._isSelectedDesignZoneF
        End Get
        Set(ByVal Value As Boolean)
            _Designs(intDIndex)._isSelectedDesignZoneF = Value
        End Set
    End Property
    'END:INDEX:MDDS00 2000/12/27

    Property intTotalDesigns() As Short
        Get
            ' A plain count with no range check. SaveDesign refuses a new design only when the
            ' count is greater than MAXDESIGNS, so a count equal to MAXDESIGNS still lets one more
            ' design be written at that index.
            Return _intTtlDsgns
        End Get
        Set(ByVal value As Short)
            _intTtlDsgns = value
        End Set
    End Property

    Property isDividedWall(ByVal intDIndex As Short) As Boolean
        Get
            Return _Designs(intDIndex)._isDividedWall
        End Get
        Set(ByVal Value As Boolean)
            _Designs(intDIndex)._isDividedWall = Value
        End Set
    End Property
    Property WallDistanceM(ByVal intDIndex As Short) As Double 'see details> KGTRAY-315
        Get
            Return _Designs(intDIndex).WallDistanceM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).WallDistanceM = Value
        End Set
    End Property
    Property WallOffsetM(ByVal intDIndex As Short) As Double 'see details> KGTRAY-315
        Get
            Return _Designs(intDIndex).WallOffsetM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).WallOffsetM = Value
        End Set
    End Property
    Property WallThicknessM(ByVal intDIndex As Short) As Double 'see details> KGTRAY-315
        Get
            Return _Designs(intDIndex).WallThicknessM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).WallThicknessM = Value
        End Set
    End Property
    ''' <summary>
    ''' Like the other divided-wall dimensions, this is kept by DeleteDesign and carried by
    ''' CopyDesign.
    ''' </summary>
    Property SupportLedgeWidthM(ByVal intDIndex As Short) As Double 'see details> KGTRAY-315
        Get
            Return _Designs(intDIndex).SupportLedgeWidthM
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).SupportLedgeWidthM = Value
        End Set
    End Property

    ''' <summary>
    ''' Copies design intFrom into slot intTo in three steps. First come the downcomer and panel
    ''' members that the source's pass code selects, then every scalar setting, then the comment and
    ''' note lines. Members outside that layout keep whatever the target held before. The target's
    ''' own pass code plays no part in the choice. isPrinted is not copied.
    ''' </summary>
    Public Sub CopyDesign(ByVal intFrom As Short, ByVal intTo As Short)
        Dim intI As Short
        ' The With block reads the source record only for its pass code and its member objects.
        ' The scalar copies further down go through the indexed properties instead.
        With _Designs(intFrom)
            ' DcmSide is copied for every pass code, including one-pass designs.
            Call CopyDCData(.DcmSide, _Designs(intTo).DcmSide) 'Kgtray-11; Check ODS file or GMC for history of DC and platform code
            ' A code of 3 that passes both the ONEPASS and TWOPASS tests copies DcmOffCenterToC
            ' and DcmOffCenterToS, but the explicit 3 check below skips DcmCenter. A code of 6
            ' passing the same tests copies all six downcomer members.
            If ._intPasses > ONEPASS Then
                If ._intPasses > TWOPASS Then
                    Call CopyDCData(.DcmOffCenterToC, _Designs(intTo).DcmOffCenterToC)
                    Call CopyDCData(.DcmOffCenterToS, _Designs(intTo).DcmOffCenterToS)
                End If
                ' Any code above ONEPASS other than 3 gets DcmCenter, including codes that do not
                ' exceed TWOPASS.
                If (._intPasses = 3) = False Then Call CopyDCData(.DcmCenter, _Designs(intTo).DcmCenter)
                ' Only code 6 carries the two off-side members.
                If ._intPasses = 6 Then
                    Call CopyDCData(.DcmOffSideToC, _Designs(intTo).DcmOffSideToC)
                    Call CopyDCData(.DcmOffSideToS, _Designs(intTo).DcmOffSideToS)
                End If
            End If  'of NE ONEPASS
            ' Panels nest by threshold. A code at or below ONEPASS copies PnlA alone. A code of 4
            ' that exceeds ONEPASS and TWOPASS copies A through D. A code of 5 or more adds E and
            ' F.
            Call CopyPanelData(.PnlA, _Designs(intTo).PnlA)
            If ._intPasses > ONEPASS Then
                Call CopyPanelData(.PnlB, _Designs(intTo).PnlB)
                If ._intPasses > TWOPASS Then
                    Call CopyPanelData(.PnlC, _Designs(intTo).PnlC)
                    If ._intPasses > 3 Then
                        Call CopyPanelData(.PnlD, _Designs(intTo).PnlD)
                        If ._intPasses > 4 Then
                            Call CopyPanelData(.PnlE, _Designs(intTo).PnlE)
                            Call CopyPanelData(.PnlF, _Designs(intTo).PnlF)
                        End If
                    End If
                End If
            End If

            ' Scalar settings are copied through the indexed properties, so isPunchDown passes
            ' through its double inversion and DesignNoteLine trims each note line again. A field
            ' added to TrayDesignRecord needs its own line here to be carried by CopyDesign.
            strDesignName(intTo) = strDesignName(intFrom)
            intPasses(intTo) = intPasses(intFrom)
            TwrDiaM(intTo) = TwrDiaM(intFrom)
            RingWdtM(intTo) = RingWdtM(intFrom)
            EnvelopeWdtM(intTo) = EnvelopeWdtM(intFrom)
            RlvWeirSBM(intTo) = RlvWeirSBM(intFrom)
            WeirHtUFM(intTo) = WeirHtUFM(intFrom)
            isThruBolted(intTo) = isThruBolted(intFrom)
            isClampingBarStraight(intTo) = isClampingBarStraight(intFrom)
            intBubblePromotersType(intTo) = intBubblePromotersType(intFrom)
            isBubblePromotersTypeF(intTo) = isBubblePromotersTypeF(intFrom)
            DCClearanceM(intTo) = DCClearanceM(intFrom)
            ActivatorAngle(intTo) = ActivatorAngle(intFrom)
            intOCRule(intTo) = intOCRule(intFrom)
            intValveTypeNum(intTo) = intValveTypeNum(intFrom)
            intTrayTypeN(intTo) = intTrayTypeN(intFrom)
            intAUnitCode(intTo) = intAUnitCode(intFrom)
            intTUnitCode(intTo) = intTUnitCode(intFrom)
            intMV1UnitCode(intTo) = intMV1UnitCode(intFrom)
            intPlateHoleType(intTo) = intPlateHoleType(intFrom)
            intPushValveType(intTo) = intPushValveType(intFrom)
            intTrayThkGa(intTo) = intTrayThkGa(intFrom)
            TrayThkM(intTo) = TrayThkM(intFrom)
            HoleDiaM(intTo) = HoleDiaM(intFrom)
            ManholeDiaM(intTo) = ManholeDiaM(intFrom)
            PctHoleArea(intTo) = PctHoleArea(intFrom)
            OpenAreaM2(intTo) = OpenAreaM2(intFrom)
            pctOpenArea(intTo) = pctOpenArea(intFrom)
            Units(intTo) = Units(intFrom)
            UnitsDensPM2(intTo) = UnitsDensPM2(intFrom)
            PitchM(intTo) = PitchM(intFrom)
            RowPitchM(intTo) = RowPitchM(intFrom)
            NetRiseM(intTo) = NetRiseM(intFrom)
            VG9NetRiseM(intTo) = VG9NetRiseM(intFrom)
            VG19NetRiseM(intTo) = VG19NetRiseM(intFrom)
            NotchWeirHeightM(intTo) = NotchWeirHeightM(intFrom)
            NotchWeirAngle(intTo) = NotchWeirAngle(intFrom)
            Lambda(intTo) = Lambda(intFrom)
            NoOfSeparators(intTo) = NoOfSeparators(intFrom)
            intLUnitGa(intTo) = intLUnitGa(intFrom)
            intHUnitGa(intTo) = intHUnitGa(intFrom)
            pctCoverage(intTo) = pctCoverage(intFrom)
            isSpinValve(intTo) = isSpinValve(intFrom)
            isDimpledValve(intTo) = isDimpledValve(intFrom)
            isHeavies(intTo) = isHeavies(intFrom)
            isRoundR(intTo) = isRoundR(intFrom)
            isNotRoundA(intTo) = isNotRoundA(intFrom)
            isVapTunnel(intTo) = isVapTunnel(intFrom)
            intMatDensIndex(intTo) = intMatDensIndex(intFrom)
            CapIDM(intTo) = CapIDM(intFrom)
            CapODM(intTo) = CapODM(intFrom)
            CapThkM(intTo) = CapThkM(intFrom)
            CapHtM(intTo) = CapHtM(intFrom)
            ShroudRingHtM(intTo) = ShroudRingHtM(intFrom)
            SlotAreaM2(intTo) = SlotAreaM2(intFrom)
            RiserIDM(intTo) = RiserIDM(intFrom)
            RiserODM(intTo) = RiserODM(intFrom)
            NoOfSlots(intTo) = NoOfSlots(intFrom)
            SlotHtM(intTo) = SlotHtM(intFrom)
            SlotWdtTopM(intTo) = SlotWdtTopM(intFrom)
            SlotWdtBtmM(intTo) = SlotWdtBtmM(intFrom)
            SkirtClearanceM(intTo) = SkirtClearanceM(intFrom)
            RiserHtM(intTo) = RiserHtM(intFrom)
            RiserThkM(intTo) = RiserThkM(intFrom)
            isNewUnitCount(intTo) = isNewUnitCount(intFrom)
            isSquarePitch(intTo) = isSquarePitch(intFrom)
            isDetailDesign(intTo) = isDetailDesign(intFrom)
            isNewSieveModel(intTo) = isNewSieveModel(intFrom)
            isLowDPStyle(intTo) = isLowDPStyle(intFrom)
            isUF2Type(intTo) = isUF2Type(intFrom)
            ValveMatDensKgM3(intTo) = ValveMatDensKgM3(intFrom)
            isPunchDown(intTo) = isPunchDown(intFrom)
            isNewBalMethod(intTo) = isNewBalMethod(intFrom)
            isNewRDResult(intTo) = isNewRDResult(intFrom)
            isSFSellavikMethod(intTo) = isSFSellavikMethod(intFrom)
            isTopWidthFlat(intTo) = isTopWidthFlat(intFrom)
            intSelectedDesignZone(intTo) = intSelectedDesignZone(intFrom)
            isSelectedDesignZoneF(intTo) = isSelectedDesignZoneF(intFrom)
            isDividedWall(intTo) = isDividedWall(intFrom)
            WallThicknessM(intTo) = WallThicknessM(intFrom)
            WallOffsetM(intTo) = WallOffsetM(intFrom)
            WallDistanceM(intTo) = WallDistanceM(intFrom)
            SupportLedgeWidthM(intTo) = SupportLedgeWidthM(intFrom)
            isCompetitorDesign(intTo) = isCompetitorDesign(intFrom)
            intCompValveTypeNum(intTo) = intCompValveTypeNum(intFrom)
            intCompUnits(intTo) = intCompUnits(intFrom)
            intGuideVanesCode(intTo) = intGuideVanesCode(intFrom)
            LegLgtComp(intTo) = LegLgtComp(intFrom)
            NetRiseCompIn(intTo) = NetRiseCompIn(intFrom)
            intTrayThkGaComp(intTo) = intTrayThkGaComp(intFrom)
            strDrawingUnits(intTo) = strDrawingUnits(intFrom)
            strMDDSUnits(intTo) = strMDDSUnits(intFrom)
            For intI = 0 To MAXCOMMENTS
                DesignComment(intTo, intI) = DesignComment(intFrom, intI)
                DesignNoteLine(intTo, intI) = DesignNoteLine(intFrom, intI)
            Next intI

        End With 'with Designs(intFrom)

    End Sub 'CopyDesign
    ''' <summary>
    ''' Copies each listed member of one downcomer object onto another, one assignment per member.
    ''' CopyDesign calls it for each downcomer member that its pass layout uses. A member added to
    ''' DcmDesign is carried by CopyDesign only if a matching line is added to this With block.
    ''' </summary>
    Public Sub CopyDCData(ByVal DcmFrom As KGTrayObjects.DcmDesign, ByVal DcmTo As KGTrayObjects.DcmDesign)
        Dim DcmF As KGTrayObjects.DcmDesign 'Same structure. Used to speed up access as well as simplify reading.
        DcmF = DcmFrom
        With DcmTo
            .intType = DcmF.intType 'determines 3m, 4m, 3d, 7c, 7d, 8c, 8d, etc.
            .TopWdtM = DcmF.TopWdtM
            .NyeInsertHtM = DcmF.NyeInsertHtM
            .NyeInsertWdtM = DcmF.NyeInsertWdtM
            .StraightLgtM = DcmF.StraightLgtM
            .OpeningAreaM2 = DcmF.OpeningAreaM2 'variable renamed from 'grossAreaM2' on 2012-11-14; see details> MDDSR-213 - Trucking lost area
            .CurtainAreaM2 = DcmF.CurtainAreaM2 'variable renamed from 'reduceAreaM2' on 2012-11-14; see details> MDDSR-213 - Trucking lost area
            .TrussDepthM = DcmF.TrussDepthM
            .ReceiveWdtM = DcmF.ReceiveWdtM
            .RadiusM = DcmF.RadiusM
            .BtmEfChordLgtM = DcmF.BtmEfChordLgtM 'variable renamed from 'btmLgtM' on 2012-11-14; see details> MDDSR-213 - Trucking lost area
            .isSealPan = DcmF.isSealPan
            .isAntiJumpBaffles = DcmF.isAntiJumpBaffles
            .OffcOffsetToWM = DcmF.OffcOffsetToWM
            .GapLgtM = DcmF.GapLgtM
            .GapAreaM2 = DcmF.GapAreaM2
            .ChordalLossM = DcmF.ChordalLossM
            .SmpDepthM = DcmF.SmpDepthM
            .ClearanceM = DcmF.ClearanceM
            .TopNetAreaM2 = DcmF.TopNetAreaM2 'variable renamed from 'netTopAreaM2' on 2012-11-14; see details> MDDSR-213 - Trucking lost area
            .TopGrossAreaM2 = DcmF.TopGrossAreaM2
            .BtmNetAreaM2 = DcmF.BtmNetAreaM2
            .EscAreaM2 = DcmF.EscAreaM2
            .PctBlBtmChord = DcmF.PctBlBtmChord
            .WeirHtM = DcmF.WeirHtM
            .InlWeirHtM = DcmF.InlWeirHtM
            .NumOfCLHoles = DcmF.NumOfCLHoles
            .isNoBox = DcmF.isNoBox
            .strTrayAbove = DcmF.strTrayAbove
            .DcmEscVelocMS = DcmF.DcmEscVelocMS
            .DcmNetLgtM = DcmF.DcmNetLgtM
            .intNumberOfChords = DcmF.intNumberOfChords
            .intSPLocationID = DcmF.intSPLocationID
            .PlateHtM = DcmF.PlateHtM
            .SealPanDistBelowM = DcmF.SealPanDistBelowM
            .SealPanSpacingM = DcmF.SealPanSpacingM
            .SealPanBtmWdtM = DcmF.SealPanBtmWdtM
            .SealPanWeirHtM = DcmF.SealPanWeirHtM
            .SealPanClearanceVertM = DcmF.SealPanClearanceVertM
            .SealPanClearanceHorizM = DcmF.SealPanClearanceHorizM
            .SealPanSubmergedLgtM = DcmF.SealPanSubmergedLgtM
            .SealPanDamHtM = DcmF.SealPanDamHtM
            .SealPanTotalOpenLgtM = DcmF.SealPanTotalOpenLgtM
            .isSealPanDam = DcmF.isSealPanDam
            .isDivergingPan = DcmF.isDivergingPan
            .DivergingPanWdtM = DcmF.DivergingPanWdtM
            .DivergingPanLgtM = DcmF.DivergingPanLgtM
            .DivergingPanOCDistanceM = DcmF.DivergingPanOCDistanceM
            .KickBackM = DcmF.KickBackM
            .TopWdtFlatM = DcmF.TopWdtFlatM
            .BtmWdtM = DcmF.BtmWdtM
            .BtmWdtFlatM = DcmF.BtmWdtFlatM
            .intNumberOfPanOpenings = DcmF.intNumberOfPanOpenings
            .isNotchedWeir = DcmF.isNotchedWeir
            .intNumberOfNotches = DcmF.intNumberOfNotches
            .PctBlTopWeir = DcmF.PctBlTopWeir
            .TopWeirLgtM = DcmF.TopWeirLgtM
            .FWClearanceM = DcmF.FWClearanceM
            .GapWdtM = DcmF.GapWdtM
            .CenterHoleDiaM = DcmF.CenterHoleDiaM
            .intSFType = DcmF.intSFType
            .SupportPipeDiaM = DcmF.SupportPipeDiaM

            .TopOffcCtoCDistM = DcmF.TopOffcCtoCDistM
        End With
        DcmF = Nothing
    End Sub 'CopyDCData
    ''' <summary>
    ''' Stores the working design held in slot 0 into the numbered slots. If slot 0 carries the
    ''' KSP0609 name, it is treated as a new design and goes to the slot at intTotalDesigns.
    ''' Otherwise strOldDesignName is looked up among slots 1 to intTotalDesigns, and the first
    ''' match is overwritten. Slot 0 is renamed to strNewDesignName before either copy, so the
    ''' stored record carries the new name.
    ''' </summary>
    Public Sub SaveDesign(ByVal strOldDesignName As String, ByVal strNewDesignName As String)
        Dim intDIndex As Short
        Dim intTtlDsgns As Short
        Dim isBlankDesign As Boolean
        ' DeleteDesign leaves this marker in the name, so a reset slot 0 counts as blank here.
        isBlankDesign = (strDesignName(0) = KSP0609)
        If isBlankDesign Then
            ' Only a count greater than MAXDESIGNS is refused. In that case the KST0144 message is
            ' shown and nothing is stored or renamed.
            If intTotalDesigns > MAXDESIGNS Then
                MsgBox(KST0144, , vbNullString)
                Exit Sub
            End If
            ' InitTrayDesign runs before intTotalDesigns is read as the destination index. Any
            ' change it makes to slot 0 or to the count is therefore what CopyDesign sees.
            InitTrayDesign(strNewDesignName, True)
            ' Set after InitTrayDesign, so whatever that call left in the name, slot 0 carries
            ' strNewDesignName when it is copied.
            strDesignName(0) = strNewDesignName
            CopyDesign(0, intTotalDesigns)
            Exit Sub
        End If
        ' With intTotalDesigns = 3 and slots 1 to 3 named A, B and C, SaveDesign("B", "B2")
        ' renames slot 0 to B2 and copies it over slot 2. SaveDesign("D", "E") finds no match and
        ' returns without renaming or storing anything, and no message is shown.
        intTtlDsgns = intTotalDesigns
        ' Slot 0 is excluded from the search. The first matching slot wins, so a later slot
        ' holding the same name is never updated.
        For intDIndex = 1 To intTtlDsgns
            If strDesignName(intDIndex) = strOldDesignName Then
                strDesignName(0) = strNewDesignName
                CopyDesign(0, intDIndex)
                Exit Sub
            End If
        Next intDIndex

    End Sub
    ''' <summary>
    ''' The setter removes leading and trailing spaces with Trim$. A line of blanks is therefore
    ''' stored as an empty string, which isDesignNote treats as absent.
    ''' </summary>
    Public Property DesignNoteLine(ByVal intDIndex As Short, ByVal intIndex As Short) As String
        Get
            Return _Designs(intDIndex)._designNoteLines(intIndex)
        End Get
        Set(ByVal value As String)
            _Designs(intDIndex)._designNoteLines(intIndex) = Trim$(value)
        End Set
    End Property
    Public Function isDesignNote(ByVal intDIndex As Short) As Boolean
        Dim intI As Short
        For intI = 0 To MAXCOMMENTS
            If DesignNoteLine(intDIndex, intI) <> "" Then Exit For
        Next intI
        If intI > MAXCOMMENTS Then
            isDesignNote = False
        Else
            isDesignNote = True
        End If
    End Function

    ''' <summary>
    ''' Neither DeleteDesign nor CopyDesign writes this flag, so it stays with the slot rather than
    ''' with the design placed in it.
    ''' </summary>
    Property isPrinted(ByVal intDIndex As Short) As Boolean
        Get
            Return _Designs(intDIndex)._isPrinted
        End Get
        Set(ByVal Value As Boolean)
            _Designs(intDIndex)._isPrinted = Value
        End Set
    End Property
    'For Competitor design purposes
    Property isCompetitorDesign(ByVal intDIndex As Short) As Boolean
        Get
            Return _Designs(intDIndex)._isCompetitorDesign
        End Get
        Set(ByVal Value As Boolean)
            _Designs(intDIndex)._isCompetitorDesign = Value
        End Set
    End Property
    Property intCompValveTypeNum(ByVal intDIndex As Short) As Short
        Get
            Return _Designs(intDIndex)._intCompValveTypeNum
        End Get
        Set(ByVal Value As Short)
            _Designs(intDIndex)._intCompValveTypeNum = Value
        End Set
    End Property
    Property intCompUnits(ByVal intDIndex As Short) As Short
        Get
            Return _Designs(intDIndex)._intCompUnits
        End Get
        Set(ByVal Value As Short)
            _Designs(intDIndex)._intCompUnits = Value
        End Set
    End Property

    Property intTrayThkGaComp(ByVal intDIndex As Short) As Short
        Get
            Return _Designs(intDIndex)._intTrayThkGaComp
        End Get
        Set(ByVal Value As Short)
            _Designs(intDIndex)._intTrayThkGaComp = Value
        End Set
    End Property
    'Added for MDDSR
    Property LegLgtComp(ByVal intDIndex As Short) As Double
        Get
            Return _Designs(intDIndex).LegLgtComp
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).LegLgtComp = Value
        End Set
    End Property
    Property NetRiseCompIn(ByVal intDIndex As Short) As Double
        Get
            Return _Designs(intDIndex).NetRiseCompIn
        End Get
        Set(ByVal Value As Double)
            _Designs(intDIndex).NetRiseCompIn = Value
        End Set
    End Property
    Property strDrawingUnits(ByVal intDIndex As Short) As String
        Get
            Return _Designs(intDIndex)._strDrawingUnits
        End Get
        Set(ByVal Value As String)
            _Designs(intDIndex)._strDrawingUnits = Value
        End Set
    End Property
    Property strMDDSUnits(ByVal intDIndex As Short) As String
        Get
            Return _Designs(intDIndex)._strMDDSUnits
        End Get
        Set(ByVal Value As String)
            _Designs(intDIndex)._strMDDSUnits = Value
        End Set
    End Property

    ''' <summary>
    ''' DeleteDesign resets this code to 0, and CopyDesign copies it along with the other competitor
    ''' settings.
    ''' </summary>
    Property intGuideVanesCode(ByVal intDIndex As Short) As Short
        Get
            Return _Designs(intDIndex)._intGuideVanesCode
        End Get
        Set(ByVal Value As Short)
            _Designs(intDIndex)._intGuideVanesCode = Value
        End Set
    End Property

End Class
End Namespace
