' Sizes a tray's center and offcenter downcomers by searching on downcomer top width until a
' panel-area balance reaches zero, and exposes the nominal cap size and cap dimensions in several
' units. Each estimator writes a trial width into CenterDowncomer2 or Downcomer, rebuilds geometry
' through EstimateBtmDcmWidthSlope, EstimateBottomDcmWidth or TrayGeomCalc, compares the resulting
' areas against CenterDowncomer, and hands the mismatch to _trayFunc.Iterate. Both estimators read
' CenterDowncomer's width and areas, so they rely on CenterDowncomer already holding them. The cap
' properties prefer a flagged user value over a table chosen by tower diameter, and convert stored
' meter values through _unitConverter.
Option Strict Off
Option Explicit On

Imports KGTrayObjects
Imports AlleRio
Imports VelteRio
Imports Bootstrap

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region "Methods"

    'Estimates the center downcomer width, from net panel areas if isNetCalc is set, otherwise from gross panel areas.
    Public Sub EstimateCenterDcmNew(ByVal isNetCalc As Boolean, ByVal isSlope As Boolean, Optional ByVal SlopeRatio As Double = 1.0)
        Dim dcmWidth As Double
        'Declare limit fractional increment values to control the iteration loop.
        Dim increment As Double
        Dim convergenceLimit As Double
        Dim minIncrement As Double
        Dim maxIncrement As Double
        Dim lastWidth As Double
        Dim lastDifference As Double
        'Declare an iteration counter.
        Dim iterationCount As Short
        Dim centerArea As Double
        Dim upperArea As Double
        Dim grossArea As Double
        Dim areaDifference As Double
        Dim isSpecialTray As Boolean
        Dim pass As Short

        ' Step limits and the convergence limit come from ConstantTable; the search starts at
        ' CenterDowncomer's width, and the largest allowed step is a fixed multiple of that
        ' starting width.
        increment = ConstantTable.ts(63)
        iterationCount = CShort(ConstantTable.[to](1))
        minIncrement = ConstantTable.ts(63)
        convergenceLimit = ConstantTable.ts(281)
        dcmWidth = CenterDowncomer.TopWdtM
        maxIncrement = dcmWidth * ConstantTable.ts(20)

        'Use a variable boolean to test if the tray type is either disc&donut or Kittel.
        isSpecialTray = (isKittelTray Or isDiscAndDonutTray)
        ' Kittel and disc-and-donut trays start from a scaled width with a different maximum step,
        ' and later compare the two areas one-to-one instead of weighting the center area.
        If isSpecialTray Then
            dcmWidth = ConstantTable.ts(20) * dcmWidth
            maxIncrement = dcmWidth * ConstantTable.ts(300)
        End If

        _calculationNeeded = ConstantTable.[to](7) <> 0

        'Iterate on downcomer width until no change between iterations or the iteration counter exceeds the limit.
        pass = CShort(ConstantTable.[to](7))
        ' Each pass writes the trial width, rebuilds dependent geometry, measures the area
        ' mismatch and asks Iterate for the next step; the loop ends when Iterate returns more
        ' than to(7), when pass exceeds to(18), or through the fallback below.
        Do
            _geomNeed = ConstantTable.[to](1) <> 0
            CenterDowncomer2.TopWdtM = dcmWidth
            ' Below the ts(23) slope ratio the bottom width is derived from the ratio; otherwise
            ' it comes from the panel pair flanking the downcomer, picked by tray type. Unsloped
            ' downcomers get a full TrayGeomCalc instead.
            If isSlope Then
                If SlopeRatio < ConstantTable.ts(23) Then
                    EstimateBtmDcmWidthSlope(CenterDowncomer2, SlopeRatio)
                Else
                    If _trayType = ConstantTable.[to](2) Then
                        EstimateBottomDcmWidth(CenterDowncomer2, FirstPanel, SecondPanel)
                    Else
                        EstimateBottomDcmWidth(CenterDowncomer2, SecondPanel, FourthPanel)
                    End If
                End If
            Else
                TrayGeomCalc(CShort(ConstantTable.[to](2)), ConstantTable.[to](7) <> 0, ConstantTable.[to](7) <> 0)
            End If

            'Determine which methodology to use based on Net vs. Gross calculations.
            If isNetCalc Then
                centerArea = CenterDowncomer.TopNetAreaM2
                upperArea = CenterDowncomer2.TopNetAreaM2
            Else
                grossArea = CenterDowncomer.TopGrossAreaM2
                ' Gross area is capped at ts(392) times net area, then combined with net area and
                ' scaled by ts(25), so a very large gross area cannot swamp the blended value; the
                ' same is done for both downcomers.
                If grossArea > ConstantTable.ts(392) * CenterDowncomer.TopNetAreaM2 Then
                    grossArea = ConstantTable.ts(392) * CenterDowncomer.TopNetAreaM2
                End If
                centerArea = ConstantTable.ts(25) * (grossArea + CenterDowncomer.TopNetAreaM2)
                grossArea = CenterDowncomer2.TopGrossAreaM2
                If grossArea > ConstantTable.ts(392) * CenterDowncomer2.TopNetAreaM2 Then
                    grossArea = ConstantTable.ts(392) * CenterDowncomer2.TopNetAreaM2
                End If
                upperArea = ConstantTable.ts(25) * (grossArea + CenterDowncomer2.TopNetAreaM2)
            End If

            If isKittelTray Or isDiscAndDonutTray Then
                ' areaDifference is the quantity the search drives to zero: the upper downcomer
                ' area against the center area, weighted by ts(3) for ordinary trays.
                areaDifference = upperArea - centerArea
            Else
                areaDifference = upperArea - centerArea * ConstantTable.ts(3)
            End If

            If _trayFunc.Iterate(dcmWidth, areaDifference, increment, convergenceLimit, minIncrement, maxIncrement, iterationCount, lastWidth, lastDifference) > ConstantTable.[to](7) Then
                Exit Do
            End If

            ' When pass exceeds to(40), CenterDowncomer2 copies CenterDowncomer's width and
            ' kickback and the method returns at once, so the minimum-width check below is not
            ' applied on this path.
            If pass > ConstantTable.[to](40) Then
                _geomNeed = ConstantTable.[to](7) <> 0
                CenterDowncomer2.TopWdtM = CenterDowncomer.TopWdtM
                _geomNeed = ConstantTable.[to](1) <> 0
                CenterDowncomer2.KickBackM = CenterDowncomer.KickBackM
                Return
            End If
            pass = CShort(pass + ConstantTable.[to](1))
        Loop While pass <= ConstantTable.[to](18)

        ' After a normal loop exit the final dcmWidth is written back with _geomNeed set from
        ' to(7), then the minimum width is applied before _geomNeed is restored from to(1).
        _geomNeed = ConstantTable.[to](7) <> 0
        CenterDowncomer2.TopWdtM = dcmWidth

        'Enforce the minimum downcomer width.
        If _isInchUnits Then
            If CenterDowncomer2.TopWdtM < ConstantTable.ts(263) Then
                CenterDowncomer2.TopWdtM = ConstantTable.ts(263)
            End If
        Else
            If CenterDowncomer2.TopWdtM < ConstantTable.ts(13) * _unitConverter.MtoInCFac Then
                CenterDowncomer2.TopWdtM = ConstantTable.ts(13) * _unitConverter.MtoInCFac
            End If
        End If
        _geomNeed = ConstantTable.[to](1) <> 0
    End Sub

    'Estimates the offcenter downcomer width, from net panel areas if isNetCalc is set, otherwise from gross panel areas.
    Public Sub EstimateOffCenterDcmNew(ByVal isNetCalc As Boolean, ByVal isSlope As Boolean, Optional ByVal SlopeRatio As Double = 1.0)
        Dim dcmWidth As Double
        'Declare limit fractional increment values to control the iteration loop.
        Dim increment As Double
        Dim convergenceLimit As Double
        Dim minIncrement As Double
        Dim maxIncrement As Double
        Dim lastWidth As Double
        Dim lastDifference As Double
        'Declare an iteration counter.
        Dim iterationCount As Short
        Dim centerArea As Double
        Dim offCenterArea As Double
        Dim upperArea As Double
        Dim grossArea As Double
        Dim areaDifference As Double
        Dim pass As Short

        increment = ConstantTable.ts(63)
        iterationCount = CShort(ConstantTable.[to](1))
        minIncrement = ConstantTable.ts(63)
        convergenceLimit = ConstantTable.ts(281)
        ' Like the center estimate, the search starts from CenterDowncomer's width with the same
        ' step limits, but the trial width goes into Downcomer.
        dcmWidth = CenterDowncomer.TopWdtM
        maxIncrement = dcmWidth * ConstantTable.ts(20)
        _calculationNeeded = ConstantTable.[to](7) <> 0

        pass = CShort(ConstantTable.[to](7))
        Do
            _geomNeed = ConstantTable.[to](1) <> 0
            Downcomer.TopWdtM = dcmWidth
            ' On the sloped path below ts(23), TrayGeomCalc runs after the slope estimate, so the
            ' areas read below reflect the new bottom width.
            If isSlope Then
                If SlopeRatio < ConstantTable.ts(23) Then
                    EstimateBtmDcmWidthSlope(Downcomer, SlopeRatio)
                    TrayGeomCalc(CShort(ConstantTable.[to](2)), ConstantTable.[to](7) <> 0, ConstantTable.[to](7) <> 0)
                Else
                    EstimateBottomDcmWidth(Downcomer, FirstPanel, ThirdPanel)
                End If
            Else
                TrayGeomCalc(CShort(ConstantTable.[to](2)), ConstantTable.[to](7) <> 0, ConstantTable.[to](7) <> 0)
            End If

            'Determine which methodology to use based on Net vs. Gross calculations.
            If isNetCalc Then
                centerArea = CenterDowncomer.TopNetAreaM2
                offCenterArea = Downcomer.TopNetAreaM2
                upperArea = CenterDowncomer2.TopNetAreaM2
            Else
                ' Three blended areas are built here because the mode-1 balance below also needs
                ' the upper center downcomer's area.
                grossArea = CenterDowncomer.TopGrossAreaM2
                If grossArea > ConstantTable.ts(392) * CenterDowncomer.TopNetAreaM2 Then
                    grossArea = ConstantTable.ts(392) * CenterDowncomer.TopNetAreaM2
                End If
                centerArea = ConstantTable.ts(25) * (grossArea + CenterDowncomer.TopNetAreaM2)
                grossArea = Downcomer.TopGrossAreaM2
                If grossArea > ConstantTable.ts(392) * Downcomer.TopNetAreaM2 Then
                    grossArea = ConstantTable.ts(392) * Downcomer.TopNetAreaM2
                End If
                offCenterArea = ConstantTable.ts(25) * (grossArea + Downcomer.TopNetAreaM2)
                grossArea = CenterDowncomer2.TopGrossAreaM2
                If grossArea > ConstantTable.ts(392) * CenterDowncomer2.TopNetAreaM2 Then
                    grossArea = ConstantTable.ts(392) * CenterDowncomer2.TopNetAreaM2
                End If
                upperArea = ConstantTable.ts(25) * (grossArea + CenterDowncomer2.TopNetAreaM2)
            End If

            ' The balance depends on _trayType offset by to(3); a value matching neither case
            ' leaves areaDifference as it was, which on the first pass is the zero a Double is
            ' initialized to.
            Select Case _trayType - ConstantTable.[to](3)
                Case 0, 3
                    ' The offcenter area must equal the center area scaled by the ratio of the
                    ' second and third panels to the first panel; free areas replace gross active
                    ' areas when the first panel's gross active area is not above ts(0).
                    If FirstPanel.GrossActiveAreaM2 > ConstantTable.ts(0) Then
                        areaDifference = offCenterArea - centerArea * (SecondPanel.GrossActiveAreaM2 + ThirdPanel.GrossActiveAreaM2) / FirstPanel.GrossActiveAreaM2
                    Else
                        areaDifference = offCenterArea - centerArea * (SecondPanel.FreeAreaM2 + ThirdPanel.FreeAreaM2) / FirstPanel.FreeAreaM2
                    End If
                Case 1
                    ' In this mode ts(3) times the offcenter area must equal ts(3) times the
                    ' center area plus the upper center downcomer's area.
                    areaDifference = ConstantTable.ts(3) * offCenterArea - (ConstantTable.ts(3) * centerArea + upperArea)
            End Select

            If _trayFunc.Iterate(dcmWidth, areaDifference, increment, convergenceLimit, minIncrement, maxIncrement, iterationCount, lastWidth, lastDifference) > ConstantTable.[to](7) Then
                Exit Do
            End If

            ' The fallback copies CenterDowncomer's width and kickback but uses Exit Do, so unlike
            ' the center estimate the minimum-width check still runs afterward.
            If pass > ConstantTable.[to](40) Then
                _geomNeed = ConstantTable.[to](7) <> 0
                Downcomer.TopWdtM = CenterDowncomer.TopWdtM
                _geomNeed = ConstantTable.[to](1) <> 0
                Downcomer.KickBackM = CenterDowncomer.KickBackM
                Exit Do
            End If
            pass = CShort(pass + ConstantTable.[to](1))
        Loop While pass <= ConstantTable.[to](18)

        'Enforce the minimum downcomer width.
        If _isInchUnits Then
            If Downcomer.TopWdtM < ConstantTable.ts(263) Then
                Downcomer.TopWdtM = ConstantTable.ts(263)
            End If
        Else
            If Downcomer.TopWdtM < ConstantTable.ts(13) * _unitConverter.MtoInCFac Then
                Downcomer.TopWdtM = ConstantTable.ts(13) * _unitConverter.MtoInCFac
            End If
        End If
        _geomNeed = ConstantTable.[to](7) <> 0
        _geomNeed = ConstantTable.[to](1) <> 0
    End Sub

    'Converts a length given in inches to the current length unit.
    Public Function FromInToCurrentLgt(ByVal LgtIn As Double) As Double

        ' Multiplying by MtoInCFac then dividing by LengthConversionFactor applies the same
        ' factors the In and M properties below use, so results follow the current unit setting.
        FromInToCurrentLgt = LgtIn * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor

    End Function

    ''' <summary>
    ''' Returns a stepped size by tower diameter: three ascending thresholds ts(399), ts(400) and
    ''' ts(401) pick a band, and towers at or above the last get the final size. Inch units return
    ''' the inch constant itself; other units scale a separate constant by MtoInCFac.
    ''' </summary>
    Private Function ComputeNominalCapSize() As Double
        Dim capSize As Double
        If TowerDiameterFt < ConstantTable.ts(399) Then
            If _isInchUnits Then
                capSize = ConstantTable.ts(313)
            Else
                capSize = ConstantTable.ts(3) * _unitConverter.MtoInCFac
            End If
            Return capSize
        End If
        If TowerDiameterFt < ConstantTable.ts(400) Then
            If _isInchUnits Then
                capSize = ConstantTable.ts(184)
            Else
                capSize = ConstantTable.ts(20) * _unitConverter.MtoInCFac
            End If
            Return capSize
        End If
        If TowerDiameterFt < ConstantTable.ts(401) Then
            If _isInchUnits Then
                capSize = ConstantTable.ts(275)
            Else
                capSize = ConstantTable.ts(21) * _unitConverter.MtoInCFac
            End If
            Return capSize
        End If
        If _isInchUnits Then
            capSize = ConstantTable.ts(263)
        Else
            capSize = ConstantTable.ts(13) * _unitConverter.MtoInCFac
        End If

        Return capSize
    End Function

#Region "Properties Pr1"

    Public ReadOnly Property NominalCapSizeM() As Double
        Get
            Dim capSize As Double
            ' A flagged _nominalCapSpec overrides the table, returning its ZoneLoad value instead
            ' of the diameter-based size.
            If _nominalCapSpec.IsFlagged Then
                capSize = _nominalCapSpec.ZoneLoad
            Else
                capSize = ComputeNominalCapSize()
            End If
            Return capSize
        End Get
    End Property

    'The result of the nominal cap size calculation in INCHES.
    Public ReadOnly Property NominalCapSizeIn() As Double
        Get
            ' Derived from NominalCapSizeM each time, so it follows the override flag as well.
            NominalCapSizeIn = NominalCapSizeM / _unitConverter.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property isNominalCapSizeF() As Boolean
        Get
            isNominalCapSizeF = _nominalCapSpec.IsFlagged
        End Get
    End Property

    Public ReadOnly Property CapIDIn() As Double
        'Nominal cap ID in inches.
        Get
            ' CapIDIn and CapID both derive from CapIDM but divide by different factors, MtoInCFac
            ' for inches and SmallDimConversionFactor for the current small-dimension unit.
            CapIDIn = CapIDM / _unitConverter.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property CapID() As Double
        'Nominal cap ID.
        Get
            CapID = CapIDM / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    Public Property isCapIDF() As Boolean
        Get
            isCapIDF = _capIdSpec.IsFlagged
        End Get
        Set(ByVal value As Boolean)
            ' The setter only changes the flag on _capIdSpec; unlike isCapODF and
            ' isNominalCapSizeF, this flag can be written from outside.
            _capIdSpec.IsFlagged = value
        End Set
    End Property

    Public ReadOnly Property CapOD() As Double
        'Nominal cap OD.
        Get
            ' Uses SmallDimConversionFactor, matching CapID, while CapODIn uses MtoInCFac.
            CapOD = CapODM / _unitConverter.SmallDimConversionFactor
        End Get
    End Property

    Public ReadOnly Property CapODIn() As Double
        'Nominal cap OD in inches.
        Get
            CapODIn = CapODM / _unitConverter.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property isCapODF() As Boolean
        Get
            isCapODF = _capOdSpec.IsFlagged
        End Get
    End Property

    Public Property CapHtM() As Double
        Get
            ' Reading derives the value from CapHtIn times MtoInCFac, while writing goes through
            ' SetDimension on CapHtDim, so the value read back depends on how that dimension is
            ' stored.
            CapHtM = CapHtIn * _unitConverter.MtoInCFac
        End Get
        Set(ByVal value As Double)
            SetDimension(CapHtDim, value)
        End Set
    End Property

#End Region

#End Region

End Class
End Namespace
