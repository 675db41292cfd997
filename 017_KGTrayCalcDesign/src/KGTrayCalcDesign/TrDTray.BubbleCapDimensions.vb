' Exposes the bubble-cap geometry of a tray (cap, shroud ring, riser, slots and skirt) as
' unit-scaled properties. Each dimension pairs a calculated value with a `...Dim` holder whose
' `IsFlagged` marks a user override stored in `ZoneLoad`. Scaled getters return the override when
' it is flagged and the calculated value otherwise. Setters turn the override on or off, and the
' `is...F` properties report the flag so callers can tell which source is in use.
Namespace KGTrayCalcDesign
    Partial Public Class TrDTray
#Region " Class Level Declarations "

#End Region

#Region " Objects needed "

#End Region

#Region " User Supplied Variables "

        '==================  User Supplied Variables and flag  ==================

#End Region

#Region " Cap height "
        ''' <summary> Returns the cap height.  Example: Dim capheight as double = objTrayDesign.CapHt</summary>
        Public ReadOnly Property CapHt() As Double
            Get

                ' A flagged override is already stored in the `ZoneLoad` units, so it is only
                ' divided by `SmallDimConversionFactor`. For example, a `ZoneLoad` of 0.05 with a
                ' factor of 0.001 gives 50.
                If CapHtDim.IsFlagged Then
                    CapHt = CapHtDim.ZoneLoad / _unitConverter.SmallDimConversionFactor

                Else
                    ' The calculated height is first multiplied by `MtoInCFac`, which brings it to
                    ' the same basis as an override before the shared division.
                    CapHt = CapHtIn * _unitConverter.MtoInCFac / _unitConverter.SmallDimConversionFactor
                End If

            End Get
        End Property


        Public ReadOnly Property isCapHtF() As Boolean
            Get

                Return CapHtDim.IsFlagged

            End Get
        End Property
#End Region

#Region " Shroud Ring Height "
        Public Property ShroudRingHtM() As Double
            Get

                ' The getter returns only the calculated value scaled by `MtoInCFac`. A flagged
                ' override is not reflected here; read `ShroudRingHt` for that.
                Return ShroudRingHtIn * _unitConverter.MtoInCFac

            End Get
            Set(ByVal Value As Double)
                ' A zero input clears the override and leaves `ZoneLoad` untouched. The stale
                ' value is harmless because every reader checks `IsFlagged` first.
                If Value = 0 Then
                    ShroudRingHtDim.IsFlagged = False
                    Exit Property
                End If
                ShroudRingHtDim.IsFlagged = True
                ' A negative input keeps the override on but clamps it to 0. So -3 makes
                ' `ShroudRingHt` return 0, while 0 makes it fall back to the calculated height.
                If Value < 0 Then
                    ShroudRingHtDim.ZoneLoad = 0
                Else
                    ShroudRingHtDim.ZoneLoad = Value
                End If
            End Set
        End Property

        Public ReadOnly Property ShroudRingHt() As Double
            Get

                If ShroudRingHtDim.IsFlagged Then
                    ShroudRingHt = ShroudRingHtDim.ZoneLoad / _unitConverter.SmallDimConversionFactor

                Else
                    ShroudRingHt = ShroudRingHtIn * _unitConverter.MtoInCFac / _unitConverter.SmallDimConversionFactor
                End If

            End Get
        End Property


        Public ReadOnly Property isShroudRingHtF() As Boolean
            Get

                Return ShroudRingHtDim.IsFlagged

            End Get
        End Property
#End Region

#Region " Riser OD "
        Public ReadOnly Property RiserOD() As Double
            Get

                ' The value is always derived from `RiserODM`, whatever the flag says, because no
                ' override branch exists for the riser.
                RiserOD = RiserODM / _unitConverter.SmallDimConversionFactor

            End Get
        End Property

        Public ReadOnly Property RiserODIn() As Double
            Get

                ' The result is divided by `MtoInCFac` here, the inverse of the multiplication
                ' used by the `...M` getters.
                RiserODIn = RiserODM / _unitConverter.MtoInCFac

            End Get
        End Property

        Public Property isRiserODF() As Boolean
            Get

                isRiserODF = RiserODDim.IsFlagged

            End Get
            Set(ByVal value As Boolean)
                ' The setter changes only the flag. No riser value is stored alongside it.
                RiserODDim.IsFlagged = value
            End Set
        End Property
#End Region

#Region " Riser ID "
        Public ReadOnly Property RiserID() As Double
            Get

                RiserID = RiserIDM / _unitConverter.SmallDimConversionFactor

            End Get
        End Property

        Public ReadOnly Property RiserIDIn() As Double
            Get

                RiserIDIn = RiserIDM / _unitConverter.MtoInCFac

            End Get
        End Property

        Public Property isRiserIDF() As Boolean
            Get

                isRiserIDF = RiserIDDim.IsFlagged

            End Get
            Set(ByVal value As Boolean)
                RiserIDDim.IsFlagged = value
            End Set
        End Property
#End Region

#Region " No of slots "
        ''' <summary> Returns the number of slots (-). </summary>
        Public ReadOnly Property NoOfSlots() As Double
            Get
                ' Slots are counted only for the valve type equal to `KGTrayObjects.Tray.a(6)`.
                ' Every other type reports 0, even when an override is flagged.
                If intValveTypeNum = KGTrayObjects.Tray.a(6) Then
                    If SlotsDim.IsFlagged Then
                        NoOfSlots = CType(SlotsDim.ZoneLoad, Double)
                    Else
                        ' Nominal cap size picks the default slot count. Sizes below 23/32
                        ' (0.71875) get 0, below 2 get 2, below 4 get 4, and anything larger gets
                        ' 6. A size of exactly 2 therefore gets 4 slots, and 3 also gets 4.
                        If NominalCapSizeIn < 23 / 32 Then
                            NoOfSlots = 0
                        ElseIf NominalCapSizeIn < 2 Then
                            NoOfSlots = 2
                        ElseIf NominalCapSizeIn < 4 Then
                            NoOfSlots = 4
                        Else
                            NoOfSlots = 6
                        End If
                    End If
                Else
                    NoOfSlots = 0
                End If

            End Get
        End Property

        ''' <summary>
        ''' Follows the same convention as `ShroudRingHtM`: 0 clears the override, a negative value
        ''' is flagged as 0, and a positive value is stored.
        ''' </summary>
        Public WriteOnly Property NoOfSlotsSet() As Double
            Set(value As Double)

                If value = 0 Then

                    SlotsDim.IsFlagged = False

                Else

                    SlotsDim.IsFlagged = True
                    If value < 0 Then
                        SlotsDim.ZoneLoad = 0
                    Else
                        SlotsDim.ZoneLoad = value
                    End If

                End If

            End Set
        End Property

        Public ReadOnly Property isNoOfSlotsF() As Boolean
            Get

                isNoOfSlotsF = SlotsDim.IsFlagged

            End Get

        End Property
#End Region

#Region " Slot height "
        Public Property SlotHtM() As Double
            Get

                ' The getter returns the calculated slot height only. The override is applied by
                ' `SlotHt`.
                Return SlotHtIn * _unitConverter.MtoInCFac

            End Get
            Set(ByVal value As Double)
                ' Flag and value handling is delegated to `SetDimension` instead of being written
                ' inline as in `ShroudRingHtM`.
                SetDimension(SlotHtDim, value)
            End Set
        End Property

        Public ReadOnly Property SlotHt() As Double
            Get

                ' Uses the same override-or-calculated choice and the same scaling as `CapHt`.
                If SlotHtDim.IsFlagged Then
                    SlotHt = SlotHtDim.ZoneLoad / _unitConverter.SmallDimConversionFactor

                Else
                    SlotHt = SlotHtIn * _unitConverter.MtoInCFac / _unitConverter.SmallDimConversionFactor
                End If

            End Get
        End Property


        Public ReadOnly Property isSlotHtF() As Boolean
            Get

                isSlotHtF = SlotHtDim.IsFlagged

            End Get
        End Property
#End Region

#Region " Slot width (top) "
        Public Property SlotWdtTopM() As Double
            Get

                ' The getter exposes only the calculated top width. No scaled getter in this
                ' region applies the override.
                Return SlotWdtTopIn * _unitConverter.MtoInCFac

            End Get
            Set(ByVal value As Double)
                SetDimension(SlotWdtTopDim, value)
            End Set
        End Property

        ''' <summary> Returns true if user has provided the slot width (top). </summary>
        Public ReadOnly Property isSlotWdtTopF() As Boolean
            Get

                isSlotWdtTopF = SlotWdtTopDim.IsFlagged

            End Get
        End Property
#End Region

#Region " Slot width (bottom) "

        Public Property SlotWdtBtmM() As Double
            Get

                ' Mirrors the top-width property, reading the calculated bottom width and writing
                ' through `SetDimension`.
                Return SlotWdtBtmIn * _unitConverter.MtoInCFac

            End Get
            Set(ByVal value As Double)
                SetDimension(SlotWdtBtmDim, value)
            End Set
        End Property


        Public ReadOnly Property isSlotWdtBtmF() As Boolean
            Get

                isSlotWdtBtmF = SlotWdtBtmDim.IsFlagged

            End Get
        End Property
#End Region

#Region " Skirt clearance "

        Public Property SkirtClearanceM() As Double
            Get

                ' Like the slot widths, only the calculated clearance and its flag are exposed
                ' here. Any override is written through `SetDimension`.
                Return SkirtClearanceIn * _unitConverter.MtoInCFac

            End Get
            Set(ByVal value As Double)
                SetDimension(SkirtClearanceDim, value)
            End Set
        End Property


        Public ReadOnly Property isSkirtClearanceF() As Boolean
            Get

                isSkirtClearanceF = SkirtClearanceDim.IsFlagged

            End Get
        End Property

#End Region

    End Class
End Namespace
