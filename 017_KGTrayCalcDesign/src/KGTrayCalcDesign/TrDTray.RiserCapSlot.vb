Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region "Declare Variables"

#End Region

#Region "Downcomer Width"

#End Region

#Region "Weeping Fraction"

#End Region

#Region "Tray Thickness"

#End Region

#Region "MOC thickness"

#End Region

#Region "Required Thickness for Flat End"

#End Region

#Region "Percent Active Area"

#End Region


#Region "Shear stress"


#End Region


#Region "Slot Width"

#End Region

#Region "Vapor Load"

#End Region

#Region "Slot Length"

#End Region

#Region "Tray Name or Number"

#End Region

#Region "Notch Weir"

#Region "Notch Weir Height"

#End Region

#Region "Notch Weir Angle"

#End Region

#End Region

#Region "Downcomer Clearance"

#End Region

#Region "Tray Rating Parameters"

#End Region

#Region "Tray Pressure Drop Parameters"

#Region "Riser Height"

    ''' <summary>
    ''' Get method for Riser Height
    ''' </summary>
    ''' <value>Riser Height</value>
    ''' <returns>Riser Height based on in</returns>
    ''' <remarks>No Remark</remarks>
    Public ReadOnly Property RiserHtIn() As Double
        Get
            ' A user-fixed riser height is stored in metres. Dividing by MtoInCFac here and
            ' multiplying in RiserHtM gives back exactly ZoneLoad, so both unit views agree on the
            ' fixed value.
            Select Case _riserHtSpec.IsFlagged
                Case True
                    RiserHtIn = _riserHtSpec.ZoneLoad / _unitConverter.MtoInCFac
                Case False
                    ' The Case Is bands are tested in order, so each upper bound is exclusive. For
                    ' example, a 20 in cap falls in the 20 to 44 band, not the 3 to 20 band.
                    Select Case NominalCapSizeIn
                        ' Caps under 3 in always get 2.0, whatever the unit setting, with no
                        ' conversion.
                        Case Is < 3.0!
                            RiserHtIn = 2.0!
                        Case Is < 20.0!
                            ' Each band above 3 in gives its value by one of two routes. In inch
                            ' units it divides a small constant by MtoInCFac. Otherwise it returns
                            ' a plain number.
                            Select Case _isInchUnits
                                Case True
                                    RiserHtIn = 0.075! / _unitConverter.MtoInCFac
                                Case False
                                    RiserHtIn = 3.0!
                            End Select
                        Case Is < 44.0!
                            Select Case _isInchUnits
                                Case True
                                    RiserHtIn = 0.225! / _unitConverter.MtoInCFac
                                Case False
                                    RiserHtIn = 9.0!
                            End Select
                        Case Else
                            Select Case _isInchUnits
                                Case True
                                    RiserHtIn = 0.275! / _unitConverter.MtoInCFac
                                Case False
                                    RiserHtIn = 11.0!
                            End Select
                    End Select
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Get method for Riser Height
    ''' </summary>
    ''' <value>Riser Height</value>
    ''' <returns>Riser Height based on m</returns>
    ''' <remarks>No Remark</remarks>
    Public Property RiserHtM() As Double
        Get
            ' This is the inverse of the division in RiserHtIn. It depends on MtoInCFac being
            ' non-zero there.
            RiserHtM = RiserHtIn * _unitConverter.MtoInCFac
        End Get
        Set(ByVal value As Double)
            SetDimension(_riserHtSpec, value)
        End Set
    End Property

    ''' <summary>
    ''' Get method to check whether Riser Height is flagged
    ''' </summary>
    ''' <value>True if Riser Height is flagged; false if not</value>
    ''' <returns>True if Riser Height is flagged; false if not</returns>
    ''' <remarks> No remark</remarks>
    Public ReadOnly Property isRiserHtF() As Boolean
        Get
            isRiserHtF = _riserHtSpec.IsFlagged
        End Get
    End Property
#End Region

#Region "Riser Thickness"

    ''' <summary>
    ''' Get method for Riser Thickness
    ''' </summary>
    ''' <value>Riser Thickness</value>
    ''' <returns>Riser Thickness based on mm</returns>
    ''' <remarks>No Remark</remarks>
    Public ReadOnly Property RiserThk() As Double
        Get
            ' RiserThk and RiserThkIn both come from RiserThkM, so the flag and unit rules in
            ' RiserThkM hold for every unit view.
            RiserThk = RiserThkM / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Get method for Riser Thickness
    ''' </summary>
    ''' <value>Riser Thickness</value>
    ''' <returns>Riser Thickness based on in</returns>
    ''' <remarks>No Remark</remarks>
    Public ReadOnly Property RiserThkIn() As Double
        Get
            RiserThkIn = RiserThkM / _unitConverter.MtoInCFac
        End Get
    End Property

    ''' <summary>
    ''' Get method for Riser Thickness
    ''' </summary>
    ''' <value>Riser Thickness</value>
    ''' <returns>Riser Thickness based on m</returns>
    ''' <remarks>No Remark</remarks>
    Public Property RiserThkM() As Double
        Get
            ' A user-fixed value wins outright. Without one, the default depends on the unit
            ' setting.
            Select Case _riserThkSpec.IsFlagged
                Case True
                    RiserThkM = _riserThkSpec.ZoneLoad
                Case False
                    ' In inch units the default is a flat 1.0. Otherwise the riser follows the
                    ' tray thickness, so a change to TrayThkM moves it too.
                    Select Case _isInchUnits
                        Case True
                            RiserThkM = 1.0!
                        Case False
                            RiserThkM = TrayThkM
                    End Select
            End Select
        End Get
        Set(ByVal value As Double)
            SetDimension(_riserThkSpec, value)
        End Set
    End Property


    ''' <summary>
    ''' Get method to check whether Riser Thickness is flagged
    ''' </summary>
    ''' <value>True if Riser Thickness is flagged; false if not</value>
    ''' <returns>True if Riser Thickness is flagged; false if not</returns>
    ''' <remarks> No remark</remarks>
    Public ReadOnly Property isRiserThkF() As Boolean
        Get
            isRiserThkF = _riserThkSpec.IsFlagged
        End Get
    End Property

#End Region

#End Region

#Region "Tray Design Parameters"

#Region "Cap Thickness"

    ''' <summary>
    ''' Get method for Cap Thickness
    ''' </summary>
    ''' <value>Cap Thickness</value>
    ''' <returns>Cap Thickness based on in</returns>
    ''' <remarks>No Remark</remarks>
    Public ReadOnly Property CapThkIn() As Double
        Get
            CapThkIn = CapThkM / _unitConverter.MtoInCFac
        End Get
    End Property

    ''' <summary>
    ''' Get method for Cap Thickness
    ''' </summary>
    ''' <value>Cap Thickness</value>
    ''' <returns>Cap Thickness based on m</returns>
    ''' <remarks>No Remark</remarks>
    Public Property CapThkM() As Double
        Get
            ' This uses the same rule as RiserThkM. A fixed value wins; otherwise it is 1.0 in
            ' inch units, else the tray thickness.
            Select Case _capThkSpec.IsFlagged
                Case True
                    CapThkM = _capThkSpec.ZoneLoad
                Case False
                    Select Case _isInchUnits
                        Case True
                            CapThkM = 1.0!
                        Case False
                            CapThkM = TrayThkM
                    End Select
            End Select
        End Get
        Set(ByVal value As Double)
            SetDimension(_capThkSpec, value)
        End Set
    End Property

    ''' <summary>
    ''' Get method for Cap Thickness
    ''' </summary>
    ''' <value>Cap Thickness</value>
    ''' <returns>Cap Thickness based on mm</returns>
    ''' <remarks>No Remark</remarks>
    Public ReadOnly Property CapThk() As Double
        Get
            CapThk = CapThkM / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Get method to check whether Cap Thickness is flagged
    ''' </summary>
    ''' <value>True if Cap Thickness is flagged; false if not</value>
    ''' <returns>True if Cap Thickness is flagged; false if not</returns>
    ''' <remarks> No remark</remarks>
    Public ReadOnly Property isCapThkF() As Boolean
        Get
            isCapThkF = _capThkSpec.IsFlagged
        End Get
    End Property

#End Region


#End Region

#Region "Slot Area"
    ''' <summary>
    ''' Get method for Slot Area
    ''' </summary>
    ''' <value>Slot Area</value>
    ''' <returns>Slot Area based on m2</returns>
    ''' <remarks>No Remark</remarks>
    Public Property SlotAreaM2() As Double
        Get
            ' The slot count is checked before the flag. With no slots the area is 0 even when the
            ' user has fixed a value.
            Select Case NoOfSlots > 0.0!
                Case True
                    Select Case _slotAreaSpec.IsFlagged
                        Case True
                            SlotAreaM2 = _slotAreaSpec.ZoneLoad
                        Case False
                            ' The slot is treated as a trapezoid, averaging the top and bottom
                            ' widths. For example, 10 slots with a 0.004 m top, a 0.006 m bottom
                            ' and 0.02 m height give 10 * 0.010 * 0.02 / 2 = 0.001 m2.
                            SlotAreaM2 = NoOfSlots * (SlotWdtTopM + SlotWdtBtmM) * SlotHtM / 2.0!
                    End Select
                Case False
                    SlotAreaM2 = 0.0!
            End Select
        End Get
        Set(ByVal value As Double)
            SetDimension(_slotAreaSpec, value)
        End Set
    End Property


    ''' <summary>
    ''' This returns the slot area in display units, derived from SlotAreaM2, so it is also 0 when
    ''' there are no slots.
    ''' </summary>
    Public ReadOnly Property SlotArea() As Double
        Get
            SlotArea = SlotAreaM2 / _unitConverter.AreaConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Get method to check whether Slot area is flagged
    ''' </summary>
    ''' <value>True if Slot area is flagged; false if not</value>
    ''' <returns>True if Slot area is flagged; false if not</returns>
    ''' <remarks> No remark</remarks>
    Public ReadOnly Property isSlotAreaF() As Boolean
        Get
            isSlotAreaF = _slotAreaSpec.IsFlagged
        End Get
    End Property
#End Region

#Region "Top width of Slot Flat or Tapered"

    ''' <summary>
    ''' flag for Top Width option
    ''' </summary>
    ''' <value>True if the slot top width is flat; false if tapered</value>
    ''' <returns>True if the slot top width is flat; false if tapered</returns>
    ''' <remarks>No Remark</remarks>
    Public Property isTopWidthFlat() As Boolean
        Get
            isTopWidthFlat = _topWidthFlat
        End Get
        Set(ByVal Value As Boolean)
            _topWidthFlat = Value
        End Set
    End Property

    ''' <summary>
    ''' This gets and sets _isCnFlag.
    ''' </summary>
    Public Property isSFSellavikMethod() As Boolean
        Get
            isSFSellavikMethod = _isCnFlag
        End Get
        Set(ByVal Value As Boolean)
            _isCnFlag = Value
        End Set
    End Property

    ''' <summary>
    ''' This only writes _isCaSet. No getter for it is shown here.
    ''' </summary>
    Public WriteOnly Property isNewUnitCountSet() As Boolean
        Set(ByVal Value As Boolean)
            _isCaSet = Value
        End Set
    End Property

    Public ReadOnly Property isSquarePitch() As Boolean
        Get
            isSquarePitch = _isCbSet
        End Get
    End Property
    ''' <summary>
    ''' This writes the value that isSquarePitch reads back. Setting and reading use separate
    ''' properties.
    ''' </summary>
    Public WriteOnly Property isSquarePitchSet() As Boolean
        Set(ByVal Value As Boolean)
            _isCbSet = Value
        End Set
    End Property
#End Region

#Region "Deck edge RW to Slot length"

    ''' <summary>
    ''' This returns the slot length left after a deck-edge deduction. The result is not clamped, so
    ''' a deduction larger than slotLength gives a negative length.
    ''' </summary>
    Private Function NetSlotLength(ByVal isDirect As Boolean, ByVal deckEdge As Double, ByVal slotLength As Double) As Double
        Dim deduction As Double
        Select Case isDirect
            Case True
                deduction = deckEdge
            Case False
                ' The indirect deduction is the mean of deckEdge and 30. For example, with
                ' deckEdge 10 and slotLength 50, the deduction is 20 and the net is 30; the direct
                ' case gives 40.
                deduction = (deckEdge + 30.0!) / 2.0!
        End Select
        NetSlotLength = slotLength - deduction
    End Function

#End Region

#Region "Slot length Count Set"

    ''' <summary>
    ''' This only stores the rule code in _ocRule. No range check is made.
    ''' </summary>
    Public WriteOnly Property SetOCRule() As Short
        Set(ByVal Value As Short)
            _ocRule = Value
        End Set
    End Property

#End Region

#Region "Seal Width"

    ''' <summary>
    ''' Get method for Slot seal weight on Tray
    ''' </summary>
    ''' <value>Tray Slot Seal weight </value>
    ''' <returns>Tray Slot Seal weight </returns>
    ''' <remarks>No Remark</remarks>
    Public ReadOnly Property SlotSealKG() As Double
        Get
            SlotSealKG = SlotSealKGM / _unitConverter.TrayPDropConversionFactor
        End Get
    End Property
#End Region

#Region "Plate Hole Type Selected"

    ''' <summary>
    ''' The plate hole type code is kept in CapFlags.
    ''' </summary>
    Public WriteOnly Property intPlateHoleTypeSet() As Short
        Set(ByVal Value As Short)
            CapFlags = Value
        End Set
    End Property

#End Region

#Region "Notch Weir"

#Region "Notch Weir Height"

    ''' <summary>
    ''' Get method for Notch Weir Height
    ''' </summary>
    ''' <value>Notch Weir Height</value>
    ''' <returns>Notch Weir Height</returns>
    ''' <remarks>No Remark</remarks>
    Public ReadOnly Property NotchWeirHeight() As Double
        Get
            ' This is a display-unit view of NotchWeirHeightM. Whether the value is user-fixed is
            ' reported separately by isNotchWeirHeightF.
            NotchWeirHeight = NotchWeirHeightM / _unitConverter.HeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Get method to check whether Notch Weir Height is flagged
    ''' </summary>
    ''' <value>True if Notch Weir Height is flagged; false if not</value>
    ''' <returns>True if Notch Weir Height is flagged; false if not</returns>
    ''' <remarks> No remark</remarks>
    Public ReadOnly Property isNotchWeirHeightF() As Boolean
        Get
            isNotchWeirHeightF = _notchWeirHeightSpec.IsFlagged
        End Get
    End Property
#End Region

#Region "Notch Weir Angle"

    ''' <summary>
    ''' Get method for Notch Weir Angle
    ''' </summary>
    ''' <value>Notch Weir Angle</value>
    ''' <returns>Notch Weir Angle</returns>
    ''' <remarks>No Remark</remarks>
    Public ReadOnly Property NotchWeirAngle() As Double
        Get
            ' This returns NotchWeirAngleSet unchanged, with no unit conversion.
            NotchWeirAngle = NotchWeirAngleSet
        End Get
    End Property

#End Region

#End Region

#Region "notched Area"
#End Region

#Region " Fractional Hole Area Method Value"
#End Region

End Class
End Namespace
