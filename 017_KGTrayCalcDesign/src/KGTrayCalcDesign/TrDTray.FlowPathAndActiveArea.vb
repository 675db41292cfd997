' Derives flow-path lengths, relief-weir clearance, bottom radius, active and downcomer areas, and
' a few tray flags from the tray's panels and downcomers. Base values are held in feet, square
' feet, inches or metres, and many are exposed a second time, scaled through _unitConverter
' factors into display units. The area properties first test the Kittel and disc-and-donut flags,
' then branch on _trayType shifted by a ConstantTable offset, so each layout sums and scales its
' own set of panels. Write-only setters store flags in the tray's fields.
Option Strict Off
Option Explicit On
Imports System.Math
Imports KGTrayObjects
Imports Bootstrap

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region " Restricted Defined Parameters"

    ''' <summary>
    ''' Default indexed property giving a panel's flow path length less part of its downcomer bottom
    ''' width. DcmIn is called up to three times with the same arguments, so each call must resolve
    ''' to the same downcomer. The width is divided by one of two table constants, chosen by the
    ''' downcomer's intType. When no plate sits in the downcomer, the panel's own FlowPathLgtFt is
    ''' returned unchanged.
    ''' </summary>
    Default Public ReadOnly Property FlowPathLgtFtNet(ByVal Pnl As KGTrayObjects.Panel) As Double
        Get
            If DcmIn(Pnl, ConstantTable.[to](7) <> 0).isPlateinDC Then
                If DcmIn(Pnl, ConstantTable.[to](7) <> 0).intType = ConstantTable.[to](1) Then
                    Return Pnl.FlowPathLgtFt - (DcmIn(Pnl, ConstantTable.[to](7) <> 0).BtmWdtFt / ConstantTable.ts(23))
                Else
                    Return Pnl.FlowPathLgtFt - (DcmIn(Pnl, ConstantTable.[to](7) <> 0).BtmWdtFt / ConstantTable.ts(3))
                End If
            Else
                Return Pnl.FlowPathLgtFt
            End If
        End Get
    End Property

    ''' <summary>
    ''' Multiplies the full flow-path length in feet by MtoFtCFac only. FlowPathLgtFull below also
    ''' divides by LengthConversionFactor.
    ''' </summary>
    Public ReadOnly Property FlowPathLgtMFull() As Double
        Get
            Return Me.FlowPathLgtFtFull * _unitConverter.MtoFtCFac
        End Get
    End Property

    Public ReadOnly Property FlowPathLgtFull() As Double
        Get
            Return Me.FlowPathLgtFtFull * _unitConverter.MtoFtCFac / _unitConverter.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Display-unit form of RlvWeirClrFt, scaled the same way as FlowPathLgtFull.
    ''' </summary>
    Public ReadOnly Property RlvWeirClr() As Double
        Get
            Return Me.RlvWeirClrFt * _unitConverter.MtoFtCFac / _unitConverter.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property RlvWeirClrM() As Double
        Get
            Return Me.RlvWeirClrFt * _unitConverter.MtoFtCFac
        End Get
    End Property

    ''' <summary>
    ''' Clearance is the first panel's full flow-path length minus RlvWeirSBFt. For example, 3.0 ft
    ''' minus 0.5 ft gives 2.5 ft. The result goes negative if the setback exceeds the path.
    ''' </summary>
    Public ReadOnly Property RlvWeirClrFt() As Double
        Get
            Return Me.FirstPanel.FlowPathLgtFullFt - Me.RlvWeirSBFt
        End Get
    End Property

    Public ReadOnly Property BtmRadius() As Double
        Get
            Return _btmRadiusM / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The stored field is divided by MtoInCFac on read and multiplied by it on write. Setting a
    ''' value and reading it back therefore returns the same inches, and BtmRadius reads the same
    ''' field through a different factor.
    ''' </summary>
    Public Property BtmRadiusIn() As Double
        Get
            Return _btmRadiusM / _unitConverter.MtoInCFac
        End Get
        Set(ByVal value As Double)
            _btmRadiusM = value * _unitConverter.MtoInCFac
        End Set
    End Property

    Public ReadOnly Property BtmRadiusOffset() As Double
        Get
            ' Takes the tower diameter in inches, scaled by a table constant, and subtracts the
            ' centre downcomer bottom width and the bottom radius, all in inches. The inch result
            ' is then scaled to display length units.
            Return (Me.TwrDiaIn / ConstantTable.ts(3) - Me.CenterDowncomer.BtmWdtIn - Me.BtmRadiusIn) * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The three ActiveArea properties convert square feet to display area units. ActiveArea1 and
    ''' ActiveArea2 use the default isWithoutBP = False, so the area taken up by bubble promoters
    ''' stays included.
    ''' </summary>
    Public ReadOnly Property ActiveArea() As Double
        Get
            Return ActiveAreaSqFt * _unitConverter.M2toFt2CFac / _unitConverter.AreaConversionFactor
        End Get
    End Property

    Public ReadOnly Property ActiveArea1() As Double
        Get
            Return Me.ActiveArea1SqFt * _unitConverter.M2toFt2CFac / _unitConverter.AreaConversionFactor
        End Get
    End Property

    Public ReadOnly Property ActiveArea2() As Double
        Get
            Return Me.ActiveArea2SqFt * _unitConverter.M2toFt2CFac / _unitConverter.AreaConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Kittel and disc-and-donut trays always use the single centre-downcomer formula. Other trays
    ''' select by _trayType minus a table offset. Layouts 2 and 5 add the side downcomer, and layout
    ''' 3 adds CenterDowncomer2. Unlisted offsets, including 4, return 0. Because this is Double
    ''' division, a zero TwrAreaFt2 gives infinity or NaN instead of raising an error.
    ''' </summary>
    Public ReadOnly Property PctDcmArea1() As Double
        Get
            ' VB's Or is not short-circuit, so both flags are evaluated here and in the area
            ' properties below.
            If isKittelTray Or isDiscAndDonutTray Then
                Return ConstantTable.ts(14) * Me.CenterDowncomer.TopNetAreaSqFt / Me.TwrAreaFt2
            Else
                Select Case _trayType - ConstantTable.[to](1)
                    Case 0
                        Return ConstantTable.ts(14) * Me.CenterDowncomer.TopNetAreaSqFt / Me.TwrAreaFt2
                    Case 1
                        Return ConstantTable.ts(24) * Me.CenterDowncomer.TopNetAreaSqFt / Me.TwrAreaFt2
                    Case 2
                        Return ConstantTable.ts(14) * (Me.CenterDowncomer.TopNetAreaSqFt + Me.Downcomer.TopNetAreaSqFt) / Me.TwrAreaFt2
                    Case 3
                        Return ConstantTable.ts(14) * (ConstantTable.ts(3) * Me.CenterDowncomer.TopNetAreaSqFt + Me.CenterDowncomer2.TopNetAreaSqFt) / Me.TwrAreaFt2
                    Case 5
                        Return ConstantTable.ts(14) * (ConstantTable.ts(3) * Me.CenterDowncomer.TopNetAreaSqFt + ConstantTable.ts(3) * Me.Downcomer.TopNetAreaSqFt) / Me.TwrAreaFt2
                    Case Else
                        Return 0
                End Select
            End If
        End Get
    End Property

    ''' <summary>
    ''' Kittel and disc-and-donut trays return the first panel's gross area and ignore isWithoutBP.
    ''' For other trays, the bubble-promoter area is removed before the Select, so case 0's scaling
    ''' applies to the net figure. A _trayType offset outside 0, 1, 2 and 4 returns the first
    ''' panel's area alone.
    ''' </summary>
    Public ReadOnly Property ActiveArea1SqFt(Optional ByVal isWithoutBP As Boolean = False) As Double
        Get
            Dim area As Double
            If isKittelTray Or isDiscAndDonutTray Then
                area = Me.FirstPanel.GrossActiveAreaSqFt
            Else
                area = Me.FirstPanel.GrossActiveAreaSqFt
                If isWithoutBP Then
                    area -= Me.FirstPanel.ActiveAreaBPromSqFt
                End If
                ' The offset here is to(2), not the to(1) used by PctDcmArea1, so the case numbers
                ' differ between the two.
                Select Case _trayType - ConstantTable.[to](2)
                    Case 0
                        area *= ConstantTable.ts(3)
                    Case 1
                        If isWithoutBP Then
                            area = area + Me.SecondPanel.GrossActiveAreaSqFt - Me.SecondPanel.ActiveAreaBPromSqFt + Me.ThirdPanel.GrossActiveAreaSqFt - Me.ThirdPanel.ActiveAreaBPromSqFt
                        Else
                            area = area + Me.SecondPanel.GrossActiveAreaSqFt + Me.ThirdPanel.GrossActiveAreaSqFt
                        End If
                    Case 2
                        If isWithoutBP Then
                            area = (area + Me.SecondPanel.GrossActiveAreaSqFt - Me.SecondPanel.ActiveAreaBPromSqFt) * ConstantTable.ts(3)
                        Else
                            area = (area + Me.SecondPanel.GrossActiveAreaSqFt) * ConstantTable.ts(3)
                        End If
                    Case 4
                        If isWithoutBP Then
                            area = (area + Me.SecondPanel.GrossActiveAreaSqFt - Me.SecondPanel.ActiveAreaBPromSqFt + Me.ThirdPanel.GrossActiveAreaSqFt - Me.ThirdPanel.ActiveAreaBPromSqFt) * ConstantTable.ts(3)
                        Else
                            area = (area + Me.SecondPanel.GrossActiveAreaSqFt + Me.ThirdPanel.GrossActiveAreaSqFt) * ConstantTable.ts(3)
                        End If
                End Select
            End If
            Return area
        End Get
    End Property

    ''' <summary>
    ''' Counterpart to ActiveArea1SqFt covering the remaining panels. Case 0 uses the second panel,
    ''' case 2 uses the third and fourth, and case 4 uses the fourth to sixth. Case 1 sums the first
    ''' three panels exactly as ActiveArea1SqFt does. Cases 0, 2 and 4 overwrite the first-panel
    ''' value computed below. An unmatched offset still returns it.
    ''' </summary>
    Public ReadOnly Property ActiveArea2SqFt(Optional ByVal isWithoutBP As Boolean = False) As Double
        Get
            Dim area As Double
            ' Kittel and disc-and-donut trays use the second panel's gross area, and isWithoutBP
            ' has no effect.
            If isKittelTray Or isDiscAndDonutTray Then
                area = Me.SecondPanel.GrossActiveAreaSqFt
            Else
                area = Me.FirstPanel.GrossActiveAreaSqFt
                If isWithoutBP Then
                    area -= Me.FirstPanel.ActiveAreaBPromSqFt
                End If
                Select Case _trayType - ConstantTable.[to](2)
                    Case 0
                        If isWithoutBP Then
                            area = (Me.SecondPanel.GrossActiveAreaSqFt - Me.SecondPanel.ActiveAreaBPromSqFt) * ConstantTable.ts(3)
                        Else
                            area = Me.SecondPanel.GrossActiveAreaSqFt * ConstantTable.ts(3)
                        End If
                    Case 1
                        If isWithoutBP Then
                            area = area + Me.SecondPanel.GrossActiveAreaSqFt - Me.SecondPanel.ActiveAreaBPromSqFt + Me.ThirdPanel.GrossActiveAreaSqFt - Me.ThirdPanel.ActiveAreaBPromSqFt
                        Else
                            area = area + Me.SecondPanel.GrossActiveAreaSqFt + Me.ThirdPanel.GrossActiveAreaSqFt
                        End If
                    Case 2
                        If isWithoutBP Then
                            area = (Me.ThirdPanel.GrossActiveAreaSqFt - Me.ThirdPanel.ActiveAreaBPromSqFt + Me.FourthPanel.GrossActiveAreaSqFt - Me.FourthPanel.ActiveAreaBPromSqFt) * ConstantTable.ts(3)
                        Else
                            area = (Me.ThirdPanel.GrossActiveAreaSqFt + Me.FourthPanel.GrossActiveAreaSqFt) * ConstantTable.ts(3)
                        End If
                    Case 4
                        If isWithoutBP Then
                            area = (Me.FourthPanel.GrossActiveAreaSqFt - Me.FourthPanel.ActiveAreaBPromSqFt + Me.FifthPanel.GrossActiveAreaSqFt - Me.FifthPanel.ActiveAreaBPromSqFt + Me.SixthPanel.GrossActiveAreaSqFt - Me.SixthPanel.ActiveAreaBPromSqFt) * ConstantTable.ts(3)
                        Else
                            area = (Me.FourthPanel.GrossActiveAreaSqFt + Me.FifthPanel.GrossActiveAreaSqFt + Me.SixthPanel.GrossActiveAreaSqFt) * ConstantTable.ts(3)
                        End If
                End Select
            End If
            Return area
        End Get
    End Property

    Public ReadOnly Property WeirHtUF() As Double
        Get
            Return Me.WeirHtUFM / _unitConverter.HeightConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Mirrors the IsFlagged state of the stored weir-height data.
    ''' </summary>
    Public ReadOnly Property isWeirHtUFF() As Boolean
        Get
            Return Me._weirHeightData.IsFlagged
        End Get
    End Property

    Public ReadOnly Property isMaxFrac() As Boolean
        Get
            Return Me._isDrawnFd
        End Get
    End Property

    Public ReadOnly Property isThruBolted() As Boolean
        Get
            Return Me._isThruBoltedFlag
        End Get
    End Property

    ''' <summary>
    ''' Write-only partner of isThruBolted; both use _isThruBoltedFlag.
    ''' </summary>
    Public WriteOnly Property isThruBoltedSet() As Boolean
        Set(ByVal Value As Boolean)
            _isThruBoltedFlag = Value
        End Set
    End Property

    Public WriteOnly Property isClampingBarStraightSet() As Boolean
        Set(ByVal Value As Boolean)
            _isClampingBarStraight = Value
        End Set
    End Property

    ''' <summary>
    ''' Because Or evaluates every operand, CenterDowncomer is read even when isSFrType3or4Trays is
    ''' already true. For the listed tray kinds, PanelA's type is used when promoters are set on
    ''' panels, otherwise the stored default. All other trays get a table constant converted to
    ''' Short.
    ''' </summary>
    Public ReadOnly Property intBubblePromotersType() As Short
        Get
            If (Me.isSFrType3or4Trays Or Me.CenterDowncomer.isSFTrays3T Or Me.CenterDowncomer.isSFTraysWithMF Or Me.isSFrType1Trays) Then
                If Me.isBubblePromotersSetOnPanels Then
                    Return Me.PanelA.intBubblePromotersType
                Else
                    Return _defaultBubblePromoterType
                End If
            Else
                Return CShort(ConstantTable.[to](7))
            End If
        End Get
    End Property

#End Region
End Class
End Namespace
