' Holds the seal-pan, gap and opening state for a downcomer and exposes it as metric values,
' display-unit values and fixed inch or square-foot values. Each stored quantity sits in a DValueC
' holder whose hasValue flag marks a user-entered number. When that flag is clear, getters derive
' a default from other properties: the vertical clearance comes from the tray clearance, and the
' weir height comes from that clearance. Display and inch getters call the metric getter and
' divide by a UnitConv factor, so every conversion goes through the metric path. The weir length
' depends on the downcomer type code and the column diameter field.
Imports AlleRio
Imports VelteRio

Namespace KGTrayObjects
Partial Public Class Downcomer

    Dim UnitConv As UConv               'the units conversion object
    Dim Fun As TrayFunc                 'math and stats functions
    ''' <summary>
    ''' Column diameter in metres, passed to Fun.SgmLgtCalc in every weir length branch.
    ''' </summary>
    Dim dColumnDiaM As Double
    Dim dArea As Double

    ''' <summary>
    ''' Weir height holder; when hasValue is clear, SealPanWeirHtM derives a default instead.
    ''' </summary>
    Dim dSealPanWeirHt As DValueC
    Dim dSealPanClearanceV As DValueC   'the downcomer clearance between the downcomer tube and the top of the tray
    Dim dGapArea As DValueC             'the downcomer gap area between the baffle and the tray.
    ''' <summary>
    ''' When true, and neither an explicit nor a width-based gap area applies, GapAreaM2 returns the
    ''' stored gap value even though its hasValue flag is clear.
    ''' </summary>
    Dim isDefaultGapAreaUsed As Boolean
    Dim isGapWdthCorrected As Boolean
    Dim isCLHolesLowF As Boolean
    Dim isCLHolesHighF As Boolean
    ''' <summary>
    ''' Chooses the branch the default seal-pan getters use: metric constants added in metres, or
    ''' inch constants added in inches and then converted back to metres.
    ''' </summary>
    Dim isDefaultMetricUnits As Boolean

    Dim dOpenAreaCalc As DValueC
    Dim dOpenAreaCalcFt2 As Double
    Dim dCurtainAreaCalc As DValueC
    Dim dTrussDepthCalc As DValueC

#Region "Local Property Statements"

    ''' <summary>Property statement.</summary>
    Public Property GapAreaM2() As Double
        Get
            ' Precedence is an explicit gap area first, then width times length when the width
            ' flag is set, then the stored default, else 0. For example, with no explicit area,
            ' GapWdtM 0.05 and GapLgtM 2 give 0.1 m².
            If dGapArea.hasValue Then
                Return dGapArea.dValue
            End If
            If isGapWdtF Then
                Return GapWdtM * GapLgtM
            End If
            If isDefaultGapAreaUsed Then
                Return dGapArea.dValue
            End If
            Return 0
        End Get
        Set(ByVal Value As Double)

            ' Zero or negative input clears the flag but leaves the old dValue in place, and the
            ' default branch of the getter can still return it.
            dGapArea.hasValue = CBool(Value > 0)
            If dGapArea.hasValue Then
                dGapArea.dValue = Value
            End If

        End Set
    End Property

    ''' <summary>Property statement.</summary>
    Public ReadOnly Property CLHolesArea() As Double
        Get
            ' The metric area divided by the area factor gives the display unit; every non-M
            ' getter here follows the same pattern.
            Return CLHolesAreaM2 / UnitConv.AreaConversionFactor
        End Get
    End Property

    ''' <summary>Property statement.</summary>
    Public ReadOnly Property CLHolesAreaM2() As Double
        Get
            ' Total centre-line hole area is the hole count times one hole's circle area, so 4
            ' holes of 0.002 m² each give 0.008 m². Zero holes gives 0.
            Return NoOfCLHoles * Fun.CircleAreaCalc(CenterHoleDiaM)
        End Get
    End Property

    ''' <summary>Property statement.</summary>
    Public ReadOnly Property GapOrCLHolesArea1Side() As Double
        Get
            Return GapOrCLHolesArea1SideM2 / UnitConv.AreaConversionFactor
        End Get
    End Property

    ''' <summary>Property statement.</summary>
    Public Property isGapAreaF() As Boolean
        Get
            Return dGapArea.hasValue
        End Get
        Set(ByVal Value As Boolean)
            ' Sets only the flag, so setting True exposes whatever dValue currently holds.
            dGapArea.hasValue = Value
        End Set
    End Property

    ''' <summary>Property statement.</summary>
    Public Property isCLHolesLow() As Boolean
        Get
            Return isCLHolesLowF
        End Get
        Set(ByVal value As Boolean)
            isCLHolesLowF = value
        End Set
    End Property

    ''' <summary>Property statement.</summary>
    Public Property isCLHolesHigh() As Boolean
        Get
            Return isCLHolesHighF
        End Get
        Set(ByVal value As Boolean)
            isCLHolesHighF = value
        End Set
    End Property

    ''' <summary>Property statement.</summary>
    Public Property isGapWdtCorrected() As Boolean
        Get
            Return isGapWdthCorrected
        End Get
        Set(ByVal Value As Boolean)
            isGapWdthCorrected = Value
        End Set
    End Property

    ''' <summary>Property statement.</summary>
    Public WriteOnly Property isMetricDefaultUnits() As Boolean
        Set(ByVal Value As Boolean)
            ' Write-only; the seal-pan height and clearance getters read it to pick their default
            ' branch.
            isDefaultMetricUnits = Value
        End Set
    End Property

    ''' <summary>Property statement.</summary>
    Public ReadOnly Property OpeningArea() As Double
        Get
            Return OpeningAreaM2 / UnitConv.AreaConversionFactor
        End Get
    End Property

    ''' <summary>Property statement.</summary>
    Public Property OpeningAreaCalcFt2() As Double
        Get
            ' A plain stored value with no link to OpeningAreaM2 or dOpenAreaCalc in this code.
            Return dOpenAreaCalcFt2
        End Get
        Set(ByVal Value As Double)
            dOpenAreaCalcFt2 = Value
        End Set
    End Property

    ''' <summary>Property statement.</summary>
    Public ReadOnly Property isOpeningAreaF() As Boolean
        Get
            Return dOpenAreaCalc.hasValue
        End Get
    End Property

    ''' <summary>Property statement.</summary>
    Public ReadOnly Property CurtainArea() As Double
        Get
            Return CurtainAreaM2 / UnitConv.AreaConversionFactor
        End Get
    End Property

    ''' <summary>Property statement.</summary>
    Public ReadOnly Property CurtainAreaFt2() As Double
        Get
            ' Divides by M2toFt2CFac rather than the display area factor, so the result stays in
            ' square feet whatever display units are chosen.
            Return CurtainAreaM2 / UnitConv.M2toFt2CFac
        End Get
    End Property

    ''' <summary>Property statement.</summary>
    Public ReadOnly Property isCurtainAreaF() As Boolean
        Get
            Return dCurtainAreaCalc.hasValue
        End Get
    End Property

    ''' <summary>Property statement.</summary>
    Public ReadOnly Property TrussDepth() As Double
        Get
            Return TrussDepthM / UnitConv.HeightConversionFactor
        End Get
    End Property

    ''' <summary>Property statement.</summary>
    Public ReadOnly Property TrussDepthIn() As Double
        Get
            ' Uses MtoInCFac directly, so the result is in inches regardless of the display unit
            ' setting.
            Return TrussDepthM / UnitConv.MtoInCFac
        End Get
    End Property

    ''' <summary>Property statement.</summary>
    Public ReadOnly Property isTrussDepthF() As Boolean
        Get
            Return dTrussDepthCalc.hasValue
        End Get
    End Property

    ''' <summary>Property statement.</summary>
    Public ReadOnly Property SealPanWeirHt() As Double
        Get
            Return SealPanWeirHtM / UnitConv.HeightConversionFactor
        End Get
    End Property

    ''' <summary>Property statement.</summary>
    Public Property SealPanWeirHtM() As Double
        Get
            ' A user height wins. Otherwise the default is the vertical clearance plus a table
            ' constant, raised to a table minimum if it falls below it.
            If dSealPanWeirHt.hasValue Then
                Return dSealPanWeirHt.dValue
            End If
            If isDefaultMetricUnits Then
                Dim dHtM As Double = SealPanClearanceVertM + ConstTable.GetDouble(21)
                If dHtM < ConstTable.GetDouble(27) Then dHtM = ConstTable.GetDouble(27)
                Return dHtM
            Else
                ' The imperial default is computed in inches so the constants apply in inches. It
                ' is then multiplied by MtoInCFac to return metres, the inverse of the division in
                ' SealPanWeirHtIn.
                Dim dHtIn As Double = SealPanClearanceVertIn + ConstTable.GetDouble(10)
                If dHtIn < ConstTable.GetDouble(24) Then dHtIn = ConstTable.GetDouble(24)
                Return dHtIn * UnitConv.MtoInCFac
            End If
        End Get
        Set(ByVal Value As Double)
            ' Stored through SetUserValue, unlike the clearance setter, which writes hasValue and
            ' dValue directly.
            dSealPanWeirHt.SetUserValue(Value)
        End Set
    End Property

    ''' <summary>Property statement.</summary>
    Public ReadOnly Property SealPanWeirHtIn() As Double
        Get
            ' Inch view, the inverse of the multiplication by MtoInCFac used in the default
            ' branches.
            Return SealPanWeirHtM / UnitConv.MtoInCFac
        End Get
    End Property

    ''' <summary>Property statement.</summary>
    Public ReadOnly Property isSealPanWeirHtF() As Boolean
        Get
            Return dSealPanWeirHt.hasValue
        End Get
    End Property

    ''' <summary>Property statement.</summary>
    Public ReadOnly Property SealPanWeirLgt() As Double
        Get
            Return SealPanWeirLgtM / UnitConv.LengthConversionFactor
        End Get
    End Property

    ''' <summary>Property statement.</summary>
    Public ReadOnly Property SealPanWeirLgtM() As Double
        Get
            ' The type code picks the distance passed to SgmLgtCalc along with the column diameter
            ' and the wall distance.
            If intType = ConstTable.GetInt(1) Then
                ' For the first type code, the distance is the pan bottom width plus the
                ' horizontal clearance.
                Return Fun.SgmLgtCalc(dColumnDiaM, SealPanBtmWdtM + SealPanClearanceHorizM, WallDistanceM)
            End If
            ' Two type codes count as off-centre; all other codes besides the first fall to the
            ' adding branch below.
            Dim isOffCenter As Boolean = intType = ConstTable.GetInt(2) Or intType = ConstTable.GetInt(3)
            If isOffCenter Then
                ' Off-centre types subtract the scaled pan width and the horizontal clearance from
                ' the top centre-to-wall distance; other types add them.
                Return Fun.SgmLgtCalc(dColumnDiaM, TopCtoWDistM - SealPanBtmWdtM / ConstTable.GetDouble(1) - SealPanClearanceHorizM, WallDistanceM)
            Else
                Return Fun.SgmLgtCalc(dColumnDiaM, TopCtoWDistM + SealPanBtmWdtM / ConstTable.GetDouble(1) + SealPanClearanceHorizM, WallDistanceM)
            End If
        End Get
    End Property

    ''' <summary>Property statement.</summary>
    Public ReadOnly Property SealPanWeirLgtIn() As Double
        Get
            Return SealPanWeirLgtM / UnitConv.MtoInCFac
        End Get
    End Property

    ''' <summary>Property statement.</summary>
    Public ReadOnly Property SealPanClearanceVert() As Double
        Get
            Return SealPanClearanceVertM / UnitConv.HeightConversionFactor
        End Get
    End Property

    ''' <summary>Property statement.</summary>
    Public Property SealPanClearanceVertM() As Double

        Get
            ' A user clearance comes first. Otherwise the result is the tray clearance plus a
            ' table constant, in metres or in inches converted back to metres, depending on
            ' isDefaultMetricUnits. SealPanWeirHtM builds on this value, so changing it also
            ' shifts the default weir height.
            If dSealPanClearanceV.hasValue Then
                Return dSealPanClearanceV.dValue
            End If
            If isDefaultMetricUnits Then
                Return ClearanceM + ConstTable.GetDouble(25)
            Else
                Return (ClearanceIn + ConstTable.GetDouble(3)) * UnitConv.MtoInCFac
            End If
        End Get
        Set(ByVal Value As Double)
            ' Same rule as the gap area: only positive values are kept as user input, and a
            ' non-positive value restores the derived default.
            dSealPanClearanceV.hasValue = CBool(Value > 0)
            If dSealPanClearanceV.hasValue Then
                dSealPanClearanceV.dValue = Value
            End If
        End Set
    End Property

    ''' <summary>Property statement.</summary>
    Public ReadOnly Property SealPanClearanceVertIn() As Double
        Get
            Return SealPanClearanceVertM / UnitConv.MtoInCFac
        End Get
    End Property

    ''' <summary>Property statement.</summary>
    Public ReadOnly Property isSealPanClearanceVertF() As Boolean
        Get
            Return dSealPanClearanceV.hasValue
        End Get
    End Property

    ''' <summary>Property statement.</summary>
    Public ReadOnly Property SealPanClearanceHoriz() As Double
        Get
            Return SealPanClearanceHorizM / UnitConv.HeightConversionFactor
        End Get
    End Property


#End Region

End Class
End Namespace
