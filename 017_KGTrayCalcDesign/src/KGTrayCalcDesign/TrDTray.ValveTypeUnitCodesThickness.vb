' Part of the tray design class covering bubble-promoter detection across panels, the valve type,
' unit-code selection, and tray thickness. Setting the valve type writes the backing field first,
' adjusts the net-rise setting, then refreshes every downcomer and panel and reapplies the default
' tray details. Tray thickness in metres comes from a flagged manual value, a fixed table for the
' comp BD design, or a gauge lookup, with the gauge chosen by intTrayThkGa. The unit-code
' properties read the valve type and the inch thickness, so they change whenever the valve type or
' thickness inputs change.
Imports System.Math
Imports KGTrayCalcUF47
Imports KGTrayCalcFlood47
Imports KGTrayCalcPDrop47
Imports KGTrayCalcWeepage47
Imports KGTrayCalcDcm47
Imports KGTrayObjects.Definitions47
Imports KGTrayObjects
Imports KGUnitConversion.Library47
Imports KGDefinitions.Library47

Namespace KGTrayCalcDesign
    Partial Public Class TrDTray

#Region " Newly Added Variables"

#Region "  Added for .35.36"

#End Region

#Region "  Added for .86"

#End Region

#Region " Added for .98"

#End Region

#Region " Added for .100"

#End Region

#Region " Added for .101"

#End Region

#Region " Added for .104"

#End Region

#Region " Added for .110"

#End Region

#Region "  Added For .120"

        '   Inputs
#End Region

#Region " Added For .124-125"

#End Region

#Region "  Added For .130"

#End Region

#Region " Added For .156"

#End Region

#End Region

#Region "   Newly Added Functions"

        ''' <summary>
        ''' Returns True at the first active panel whose flag is set and whose BubbleProm is
        ''' positive. PanelA is always checked, and each later panel only when intPasses is high
        ''' enough. For example, with intPasses = 2 only PanelA and PanelB are tested. VB's And
        ''' evaluates both operands, so BubbleProm is read even when the flag is False.
        ''' </summary>
        Public ReadOnly Property isBubblePromotersSetOnPanels() As Boolean
            Get
                If PanelA.isBubblePromF And PanelA.BubbleProm > 0 Then
                    isBubblePromotersSetOnPanels = True
                    Exit Property
                End If

                If intPasses > 1 Then
                    If PanelB.isBubblePromF And PanelB.BubbleProm > 0 Then
                        isBubblePromotersSetOnPanels = True
                        Exit Property
                    End If
                End If

                If intPasses > 2 Then
                    If PanelC.isBubblePromF And PanelC.BubbleProm > 0 Then
                        isBubblePromotersSetOnPanels = True
                        Exit Property
                    End If
                End If

                If intPasses > 3 Then
                    If PanelD.isBubblePromF And PanelD.BubbleProm > 0 Then
                        isBubblePromotersSetOnPanels = True
                        Exit Property
                    End If
                End If

                ' With more than four passes, both PanelE and PanelF are tested under this one
                ' condition.
                If intPasses > 4 Then
                    If PanelE.isBubblePromF And PanelE.BubbleProm > 0 Then
                        isBubblePromotersSetOnPanels = True
                        Exit Property
                    End If

                    If PanelF.isBubblePromF And PanelF.BubbleProm > 0 Then
                        isBubblePromotersSetOnPanels = True
                        Exit Property
                    End If
                End If

                isBubblePromotersSetOnPanels = False
            End Get
        End Property

        Public Property isBubblePromotersTypeF() As Boolean
            Get
                isBubblePromotersTypeF = _bubblePromotersTypeF
            End Get

            Set(ByVal value As Boolean)
                _bubblePromotersTypeF = value

            End Set
        End Property

        Public Property isGeomNeed() As Boolean
            Get
                isGeomNeed = _geomNeed
            End Get

            Set(ByVal value As Boolean)
                _geomNeed = value

            End Set
        End Property

#Region "  Added for .119"

        ''' <summary>
        ''' The value is stored in _trayRowCode, which is the field the rest of the class reads as
        ''' the valve type.
        ''' </summary>
        Public Property intValveTypeNum() As Short
            Get
                intValveTypeNum = _trayRowCode
            End Get

            Set(ByVal value As Short)
                ' The new code is stored first so that the downcomer, panel and default-detail
                ' updates below see the new valve type.
                _trayRowCode = value

                If _trayRowCode = ValveTypeBubbleCap Then
                    ' Bubble caps force a standard net rise. BubbleCapNetRiseIn is multiplied by
                    ' MtoInCFac, the same inch-to-metre step used for tray thickness.
                    _netRiseStdSetting.ZoneLoad = BubbleCapNetRiseIn * _unitConverter.MtoInCFac
                Else
                    ' For any other type, a net rise is cleared to zero only when it is not
                    ' flagged. A flagged net rise survives the change.
                    If isNetRiseF = False Then
                        _netRiseStdSetting.ZoneLoad = 0
                    End If
                End If

                ' All six downcomers and all six panels are refreshed regardless of the pass
                ' count, and the tray defaults are reapplied only after that.
                UpdateDowncomer(CenterDowncomer)
                UpdateDowncomer(CenterDowncomer2)
                UpdateDowncomer(Downcomer)
                UpdateDowncomer(SecondaryDowncomer)
                UpdateDowncomer(LeftDowncomer)
                UpdateDowncomer(FourthDowncomer)

                UpdatePanel(FirstPanel)
                UpdatePanel(SecondPanel)
                UpdatePanel(ThirdPanel)
                UpdatePanel(FourthPanel)
                UpdatePanel(FifthPanel)
                UpdatePanel(SixthPanel)

                SetDefaultTrayDetails(True)

            End Set
        End Property

#End Region

        Public Property intCompValveTypeNum() As Short
            Get
                intCompValveTypeNum = _compValveTypeNum
            End Get

            Set(ByVal value As Short)
                _compValveTypeNum = value

            End Set
        End Property

#Region " Added For .120"

        ''' <summary>
        ''' Only the override branch assigns a value. When _activatorAngleOverride is False, the
        ''' Short default of 0 is returned. A fixed valve design yields metric, or US when isMaxFrac
        ''' is set and _compUnitCodeF is False. Conventional or no valve type yields the explicit A
        ''' code when isAUnitCodeF is set; otherwise a TrayThkIn of 32 or more gives Inch and
        ''' anything less gives US. For example, 0.5 in gives UnitCodeUS. All other valve types give
        ''' UnitCodeNone.
        ''' </summary>
        Public ReadOnly Property intUnitCode() As Short     'Used in Showing and Getting that is why Read only
            Get
                If _activatorAngleOverride = True Then
                    If IsFixedValveDesign = True Then
                        If isMaxFrac = True Then
                            If _compUnitCodeF Then
                                intUnitCode = UnitCodeMetric
                            Else
                                intUnitCode = UnitCodeUS
                            End If
                        Else
                            intUnitCode = UnitCodeMetric
                        End If
                    Else
                        If intValveTypeNum = ValveTypeConventional Or intValveTypeNum = ValveTypeNone Then
                            If isAUnitCodeF Then
                                intUnitCode = _aUnitCodeValue
                            Else
                                If TrayThkIn >= 32 Then
                                    intUnitCode = UnitCodeInch
                                Else
                                    intUnitCode = UnitCodeUS
                                End If
                            End If
                        Else
                            intUnitCode = UnitCodeNone
                        End If
                    End If
                End If

            End Get
        End Property

        ''' <summary>
        ''' Uses the same thickness threshold as the fallback inside intUnitCode, so it shows what
        ''' that property would pick without an explicit A code.
        ''' </summary>
        Public ReadOnly Property intDefaultAUnitCode() As Short     'Used in Showing and Getting that is why Read only
            Get
                If TrayThkIn >= 32 Then
                    intDefaultAUnitCode = UnitCodeInch
                Else
                    intDefaultAUnitCode = UnitCodeUS
                End If
            End Get
        End Property

        Public Property isAUnitCodeF() As Boolean
            Get
                isAUnitCodeF = _aUnitCodeF
            End Get

            Set(ByVal value As Boolean)
                _aUnitCodeF = value

            End Set
        End Property

        Public ReadOnly Property intDefaultTUnitCode() As Short     'Used in Showing and Getting that is why Read only
            Get

                intDefaultTUnitCode = UnitCodeMetric

            End Get
        End Property

        ''' <summary>
        ''' The flag is kept in _hasDimpleOption, so writing this property changes that field as
        ''' well.
        ''' </summary>
        Public Property isTUnitCodeF() As Boolean
            Get
                isTUnitCodeF = _hasDimpleOption
            End Get

            Set(ByVal value As Boolean)
                _hasDimpleOption = value

            End Set
        End Property

#End Region

#Region " Added For .133"

        ''' <summary>
        ''' The flag is kept in _hasCapOption, so writing this property changes that field as well.
        ''' </summary>
        Public Property isMV1UnitCodeF() As Boolean
            Get
                isMV1UnitCodeF = _hasCapOption
            End Get

            Set(ByVal value As Boolean)
                _hasCapOption = value

            End Set
        End Property

#End Region

#Region " Added For .176"

#Region " Tray Thickness"

        ''' <summary>
        ''' Resolution order: first a flagged manual value, used only outside the comp BD design.
        ''' Next, for the comp BD design, a fixed table keyed on intTrayThkGaComp. Finally, a gauge
        ''' lookup, or TrayHalfIn when inch units are active and no gauge flag is set. UniThkIn
        ''' returns inches, and multiplying by MtoInCFac gives metres.
        ''' </summary>
        Public Property TrayThkM() As Double
            Get
                ' The comp BD design ignores a flagged manual thickness entirely.
                If _trayThkState.IsFlagged = True And isCompBDDesign = False Then
                    TrayThkM = _trayThkState.ZoneLoad
                Else
                    If isCompBDDesign Then
                        ' Get the Tray Thickness Gauge
                        Select Case intTrayThkGaComp

                            Case 7
                                TrayThkM = TrayHalfIn

                            Case 10
                                TrayThkM = TrayQuarterIn

                            Case 20
                                TrayThkM = TrayThre16Th

                            Case 90
                                TrayThkM = TrayOne16Th

                            ' Gauges outside the table fall back to the lookup through
                            ' intTrayThkGa. With isTrayThkGAF set, that property returns
                            ' intTrayThkGaComp.
                            Case Else
                                TrayThkM = _trayFunc.UniThkIn(intTrayThkGa) * _unitConverter.MtoInCFac

                        End Select
                    Else
                        If isTrayThkGAF Then
                            TrayThkM = _trayFunc.UniThkIn(intTrayThkGa) * _unitConverter.MtoInCFac
                        Else
                            If _isInchUnits Then
                                TrayThkM = TrayHalfIn
                            Else
                                TrayThkM = _trayFunc.UniThkIn(intTrayThkGa) * _unitConverter.MtoInCFac
                            End If
                        End If
                    End If
                End If
            End Get
            Set(ByVal value As Double)
                ' The stored value is read back only while _trayThkState.IsFlagged is True;
                ' otherwise the getter recomputes the thickness.
                SetDimension(_trayThkState, value)
            End Set
        End Property

        Public ReadOnly Property TrayThkIn() As Double
            Get
                ' Divides the metre value by metres-per-inch. For example, with a factor of
                ' 0.0254, 0.00635 m gives 0.25 in. intUnitCode and intDefaultAUnitCode compare
                ' this result against 32.
                TrayThkIn = TrayThkM / _unitConverter.MtoInCFac
            End Get
        End Property

        Public ReadOnly Property TrayThk() As Double
            Get
                Dim d As Double

                d = _unitConverter.SmallDimConversionFactor

                ' Converts metres to the current small-dimension display unit via
                ' SmallDimConversionFactor.
                TrayThk = TrayThkM / d

            End Get


        End Property


        Public ReadOnly Property isTrayThkF() As Boolean
            Get
                isTrayThkF = _trayThkState.IsFlagged
            End Get
        End Property

        ''' <summary>
        ''' With isTrayThkGAF set, the gauge is intTrayThkGaComp in the comp BD design and the
        ''' stored _trayThkGaDefault otherwise. Without the flag, it is TrayThkGaInput under the
        ''' activator-angle override and TrayThkGaDefault otherwise.
        ''' </summary>
        Public Property intTrayThkGa() As Short
            Get
                If isTrayThkGAF Then
                    If isCompBDDesign Then
                        intTrayThkGa = intTrayThkGaComp
                    Else
                        intTrayThkGa = _trayThkGaDefault
                    End If
                Else
                    If _activatorAngleOverride Then
                        intTrayThkGa = TrayThkGaInput
                    Else
                        intTrayThkGa = TrayThkGaDefault
                    End If
                End If
            End Get
            Set(ByVal value As Short)
                ' The setter writes only _trayThkGaDefault, which the getter returns only when
                ' isTrayThkGAF is set outside the comp BD design.
                _trayThkGaDefault = value
            End Set
        End Property

        Public ReadOnly Property HoleDiaIn() As Double
            Get

                ' Uses the same metres-to-inches division as TrayThkIn.
                HoleDiaIn = HoleDiaM / _unitConverter.MtoInCFac


            End Get


        End Property

#End Region

#End Region

#End Region

    End Class

End Namespace
