#Region "Imports"
Imports System.Math
Imports KGTrayObjects
Imports KGTrayCalcPDrop
Imports KGTrayCalcUF
Imports GarvoNor
Imports KGTrayCalcFlood
Imports KGTrayCalcDcm
Imports Bootstrap
#End Region

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

#Region " Declarations "

#End Region

#Region "Methods"

    ''' <summary>
    ''' Solves in place by Gauss-Jordan with complete pivoting. matrix must be a flat array of at
    ''' least size*size values laid out by row, so element (r, c) sits at size*r + c. Indices are
    ''' Short, so size*size must fit in a Short, and size cannot exceed the pivotCol/pivotRow
    ''' capacity of ConstantTable.to(6).
    ''' </summary>
    Private Sub InvertMatrixInPlace(ByRef matrix As Object, ByVal size As Short, ByVal epsilon As Double)

        'This routine solves a series of linear equations 
        ' using the Gauss-Jordon method of complete pivoting*/

        Dim epsSquared, determinant, element, pivot, temp As Double
        Dim rowStart, diagIndex, col, cellIndex, pivotRowIndex, row, index1, offset, index2, pivotStep As Short
        Dim colCell, swapCell As Short
        ' Records which column and row each pivot came from, so the swaps can be undone in reverse
        ' order after elimination.
        Dim pivotCol(ConstantTable.to(6) - 1), pivotRow(ConstantTable.to(6) - 1) As Short

        'calculate n squared once and store for use */ 
        epsSquared = epsilon * epsilon

        'initial determinant sign */ 
        determinant = ConstantTable.ts(23)
        ' rowStart is advanced by size at the top of every pass, so it matches the pivot row
        ' offset that diagIndex is built from.
        rowStart = -size

        For pivotStep = ConstantTable.to(7) To size - ConstantTable.to(1)

            'for each row, find the largest element for pivot 
            rowStart = rowStart + size
            pivotCol(pivotStep) = pivotStep
            pivotRow(pivotStep) = pivotStep
            diagIndex = rowStart + pivotStep
            pivot = matrix(diagIndex) '-current largest

            ' The search covers the whole remaining lower-right block, not just the pivot column.
            ' That makes the pivoting complete rather than partial.
            For row = pivotStep To size - ConstantTable.to(1)

                For col = pivotStep To size - ConstantTable.to(1)
                    element = matrix(size * row + col)

                    If Abs(pivot) < Abs(element) Then
                        'if there is a larger element, store it and its coordinates */ 
                        pivot = element
                        pivotCol(pivotStep) = col
                        pivotRow(pivotStep) = row
                    End If
                Next col

            Next row

            'if the largest element is not in the diagonal, */ 
            'switch the columns to place the largest element in the diagonal */ 
            row = pivotCol(pivotStep)
            ' Swaps column pivotStep with the column of the largest element. One side is negated
            ' on the way, and the back-swap loop negates again to cancel it.
            If row > pivotStep Then
                swapCell = pivotStep - size
                For col = ConstantTable.to(7) To size - ConstantTable.to(1)
                    swapCell += size
                    temp = -matrix(swapCell)
                    index2 = swapCell - pivotStep + row
                    matrix(swapCell) = matrix(index2)
                    matrix(index2) = temp
                Next

            End If

            'if the largest element is not in the current row */ 
            'switch the rows to place it there */
            col = pivotRow(pivotStep)

            ' Swaps the pivot row (offset rowStart) with row pivotRow(pivotStep), negating one
            ' side as the column swap does.
            If col > pivotStep Then
                offset = size * col
                For row = ConstantTable.to(7) To size - ConstantTable.to(1)
                    index1 = rowStart + row
                    index2 = offset + row
                    temp = -matrix(index1)
                    matrix(index1) = matrix(index2)
                    matrix(index2) = temp
                Next row

            End If

            'update sign factor 
            If Abs(determinant) < ConstantTable.ts(455) Then determinant *= pivot
            ' A pivot smaller than epsilon to the fourth power is replaced by that value, not by
            ' epsSquared, so a singular matrix gives large finite entries instead of dividing by
            ' zero. For example, epsilon 1e-3 gives a floor of 1e-12. The replacement is always
            ' positive, so the sign of a tiny negative pivot is lost.
            If Abs(pivot) < epsSquared * epsSquared Then pivot = epsSquared * epsSquared

            'operate on pivot row 
            For col = ConstantTable.to(7) To size - ConstantTable.to(1)
                ' The pivot row is scaled by -1/pivot before elimination, because the elimination
                ' step adds this scaled row value times the unscaled pivot-column value.
                If col <> pivotStep Then matrix(rowStart + col) = matrix(rowStart + col) / -pivot
            Next col

            'reduce other rows and columns 
            For col = ConstantTable.to(7) To size - ConstantTable.to(1)

                'don't find one to eliminate 
                pivotRowIndex = rowStart + col

                ' temp is the already scaled pivot-row entry for column col.
                temp = matrix(pivotRowIndex)
                cellIndex = col - size

                For row = ConstantTable.to(7) To size - ConstantTable.to(1)
                    cellIndex += size

                    'reduce elements not in the pivot row 
                    If col <> pivotStep And row <> pivotStep Then matrix(cellIndex) = temp * matrix(cellIndex + pivotStep - col) + matrix(cellIndex)
                Next row
            Next col

            'now operate on the pivot columns 
            colCell = pivotStep - size

            ' The pivot column is divided by pivot only after elimination, because elimination
            ' must read its unscaled values.
            For row = ConstantTable.to(7) To size - ConstantTable.to(1)
                colCell += size

                If row <> pivotStep Then matrix(colCell) = matrix(colCell) / pivot
            Next row

            matrix(diagIndex) = ConstantTable.ts(23) / pivot

        Next pivotStep

        'switch the columns back to their original order */ 'but don't change the sign */ 
        For pivotStep = size - ConstantTable.to(2) To ConstantTable.to(7) Step -1
            col = pivotCol(pivotStep)
            If col > pivotStep Then
                offset = size * pivotStep
                diagIndex = size * col
                For row = ConstantTable.to(7) To size - ConstantTable.to(1)
                    index1 = offset + row
                    temp = matrix(index1)
                    index2 = diagIndex + row
                    matrix(index1) = -matrix(index2)
                    matrix(index2) = temp
                Next

            End If

            row = pivotRow(pivotStep)

            If row > pivotStep Then
                swapCell = pivotStep - size

                For col = ConstantTable.to(7) To size - ConstantTable.to(1)
                    swapCell += size
                    temp = matrix(swapCell)
                    index2 = swapCell - pivotStep + row
                    matrix(swapCell) = -matrix(index2)
                    matrix(index2) = temp
                Next col

            End If

            'end of switch the rows back to the original order */ 
        Next pivotStep

        'return a 
    End Sub

#Region "Geometry"

#Region "Common methods"

    ''' <summary>
    ''' Makes first estimates of the downcomer top widths for the current pass count. Each iterative
    ''' case sets a width, reruns TrayGeomCalc so the net areas reflect that width, and drives an
    ''' area residual toward zero. Pass counts other than 1 to 4 change no widths.
    ''' </summary>
    Public Sub EstimateBaffles(ByVal mPctOpening As Double)

        'Estimate top baffle in the downcomers, at the 
        ' beginning of a tower design session. Also
        ' estimate the single baffle in the center 
        ' downcomer for 3pass trays.
        'mPctOpening = Decimal value for baffle percent opening.

        Dim segArea, baffleArea As Double
        Dim iterState, iter As Short
        Dim prevGuess, wdtGuess, residual, work1 As Double
        Dim tolerance, work2 As Double
        Dim minWdt, maxWdt, sideWdt, offCenterWdt, sideResidual, centerResidual, prevSideWdt As Double
        Dim prevOffCenterWdt, prevSideResidual, prevCenterResidual, maxSideWdt, maxOffCenterWdt As Double
        Dim work3, work4, work5, work6, work7, work8 As Double

        'Return the operation for halted calculations.
        Dim savedCalcNeed As Boolean = isCalculationNeed
        ' isCalculationNeed is cleared while the estimates run and restored from savedCalcNeed at
        ' the end. Cases 3 and 4 set it True inside their loops.
        isCalculationNeed = False

        'Return to do geometry calculations.
        isGeomNeed = True

        'Estimate baffle area needed.
        baffleArea = TwrAreaM2 * mPctOpening / ConstantTable.ts(14)

        Select Case intPasses

            Case 1

                ' One pass needs no iteration: the side width follows directly from the segment
                ' area left after the baffle opening.
                segArea = TwrAreaM2 - baffleArea
                'compute a guess at downcomer L. */ 
                DcmSide.TopWdtM = _trayFunc.SgmWdtCalcFromArea(segArea, TowerDiameterM, DcmSide.WallDistanceM)

            Case 2

                If isDiscAndDonutTray Then

                    'operate on the side and center downcomers estimates */
                    iterState = ConstantTable.to(1)
                    prevGuess = ConstantTable.ts(63)
                    tolerance = ConstantTable.ts(281)
                    wdtGuess = TowerDiameterM / ConstantTable.ts(300)
                    minWdt = ConstantTable.ts(19)
                    maxWdt = TowerDiameterM / ConstantTable.ts(3)
                    ' The center width is given a starting value before the side loop, so the
                    ' geometry computed during that loop has a defined center downcomer.
                    DcmCenter.TopWdtM = TowerDiameterM / ConstantTable.ts(21)
                    iter = ConstantTable.to(1)

                    'compute the area of the center segment */ 
                    Do
                        DcmSide.TopWdtM = wdtGuess
                        'compute the top baffle geometry */ 
                        TrayGeomCalc(ConstantTable.to(2), False, False)
                        'compute the area of the center segment */ 
                        segArea = DcmSide.TopNetAreaM2
                        'Determine the baffle area needed */ 
                        'The below line seems to be a proper proportion for estimating baffle area.
                        residual = TwrAreaM2 - segArea - baffleArea

                        'max iterations */ 
                        If iter = ConstantTable.to(16) Then Exit Do
                        'test convergence */ 
                        If _trayFunc.Iterate(wdtGuess, residual, prevGuess, tolerance, minWdt, maxWdt, iterState, work1, work2) > ConstantTable.to(7) Then Exit Do
                        'end of test convergence */
                        ' iterate to find the L of the side downcomer */ 
                        iter += ConstantTable.to(1)
                    Loop While iter <= ConstantTable.to(16)

                    'operate on the center downcomer */ 
                    iterState = ConstantTable.to(1)
                    prevGuess = ConstantTable.ts(63)
                    tolerance = ConstantTable.ts(281)
                    wdtGuess = TowerDiameterM / ConstantTable.ts(21)
                    minWdt = ConstantTable.ts(19)
                    maxWdt = TowerDiameterM

                    'iterate to find the L of the center downcomer */ 
                    iter = ConstantTable.to(1)
                    Do
                        DcmCenter.TopWdtM = wdtGuess
                        'upgrade the top baffle geometry */ 
                        TrayGeomCalc(ConstantTable.to(2), False, False)
                        'compute the area of the center segment */ 
                        segArea = DcmCenter.TopNetAreaM2
                        'find the area for the center segment */ 
                        residual = TwrAreaM2 - segArea - baffleArea
                        'max iterations */ 
                        If iter = ConstantTable.to(16) Then Exit Do
                        'test convergence */ 
                        If _trayFunc.Iterate(wdtGuess, residual, prevGuess, tolerance, minWdt, maxWdt, iterState, work1, work2) > ConstantTable.to(7) Then Exit Do
                        'end of test convergence */
                        'iterate to find the L of the center downcomer */ 
                        iter += ConstantTable.to(1)
                    Loop While iter <= ConstantTable.to(16)

                Else

                    'operate on the side downcomer */ 
                    iterState = ConstantTable.to(1)
                    prevGuess = ConstantTable.ts(63)
                    tolerance = ConstantTable.ts(281)
                    wdtGuess = TowerDiameterM / ConstantTable.ts(300)
                    minWdt = ConstantTable.ts(19)
                    maxWdt = TowerDiameterM / ConstantTable.ts(3)
                    '=  Adjust pct opening for each donut.
                    baffleArea = TwrAreaM2 / ConstantTable.ts(3) * mPctOpening / ConstantTable.ts(14)
                    DcmCenter.TopWdtM = TowerDiameterM / ConstantTable.ts(21)
                    iter = ConstantTable.to(1)
                    Do
                        DcmSide.TopWdtM = wdtGuess
                        'Compute the top baffle geometry */ 
                        TrayGeomCalc(ConstantTable.to(2), False, False)
                        'Determine the baffle area needed */ 
                        residual = TwrAreaM2 / ConstantTable.ts(3) - DcmSide.TopNetAreaM2 - baffleArea
                        'max iterations */ 
                        If iter = ConstantTable.to(16) Then Exit Do
                        'test convergence */ 
                        If _trayFunc.Iterate(wdtGuess, residual, prevGuess, tolerance, minWdt, maxWdt, iterState, work1, work2) > ConstantTable.to(7) Then Exit Do
                        'end of test convergence */
                        'iterate to find the L of the side downcomer */ 
                        iter += ConstantTable.to(1)
                    Loop While iter <= ConstantTable.to(16)

                    'operate o the center downcomer */ 
                    iterState = ConstantTable.to(1)
                    prevGuess = ConstantTable.ts(63)
                    tolerance = ConstantTable.ts(281)
                    wdtGuess = TowerDiameterM / ConstantTable.ts(21)
                    minWdt = ConstantTable.ts(19)
                    maxWdt = TowerDiameterM
                    'iterate to find the L of the center downcomer */ 
                    iter = ConstantTable.to(1)
                    Do
                        DcmCenter.TopWdtM = wdtGuess
                        'upgrade the top baffle geometry */ 
                        TrayGeomCalc(ConstantTable.to(2), False, False)
                        'Find the area for the center segment */ 
                        residual = TwrAreaM2 - DcmCenter.TopNetAreaM2 - baffleArea * ConstantTable.ts(3)
                        'max iterations */ 
                        If iter = ConstantTable.to(16) Then Exit Do
                        'test convergence */ 
                        If _trayFunc.Iterate(wdtGuess, residual, prevGuess, tolerance, minWdt, maxWdt, iterState, work1, work2) > ConstantTable.to(7) Then Exit Do
                        'end of test convergence */
                        'iterate to find the L of the center downcomer */ 
                        iter += ConstantTable.to(1)
                    Loop While iter <= ConstantTable.to(16)

                End If

            Case 3

                iterState = ConstantTable.to(1)
                prevSideWdt = ConstantTable.ts(63)
                ' This case uses ts(19) as its tolerance, where the single-width searches use
                ' ts(281). ts(19) is the same constant used as minWdt elsewhere.
                tolerance = ConstantTable.ts(19)
                sideWdt = TowerDiameterM / ConstantTable.ts(21)
                maxSideWdt = TowerDiameterM * ConstantTable.ts(222)
                prevSideResidual = ConstantTable.ts(63)
                prevOffCenterWdt = ConstantTable.ts(63)
                offCenterWdt = sideWdt
                maxOffCenterWdt = TowerDiameterM * ConstantTable.ts(222)
                prevCenterResidual = ConstantTable.ts(63)
                iter = ConstantTable.to(1)

                Do
                    ' Both flags are set every pass so TrayGeomCalc recomputes with the two new
                    ' widths.
                    isGeomNeed = True
                    isCalculationNeed = True
                    DcmSide.TopWdtM = sideWdt
                    DcmOffCenterToC.TopWdtM = offCenterWdt
                    TrayGeomCalc(ConstantTable.to(2), False, False)
                    baffleArea = TwrAreaM2 / ConstantTable.ts(3) * mPctOpening / ConstantTable.ts(14)
                    segArea = _trayFunc.SgmAreaCalc(TowerDiameterM, Downcomer.TopEtoWDistM, WallDistanceActM)
                    sideResidual = segArea - baffleArea
                    ' The center residual takes the side segment, both net areas and the opening
                    ' away from the tower area. Iterate2 balances this against sideResidual.
                    centerResidual = TwrAreaM2 - segArea - CenterDowncomer.TopNetAreaM2 - Downcomer.TopNetAreaM2 - baffleArea

                    'This function updates the correct guesses based
                    '  on what the residual is.
                    'Based on the residual we only change one guess at a time.
                    If _trayFunc.Iterate2(sideWdt, offCenterWdt, sideResidual, centerResidual, _
                                   prevSideWdt, prevOffCenterWdt, tolerance, prevSideResidual, prevCenterResidual, maxSideWdt, maxOffCenterWdt, iterState, work3, work4, work5, work6, work7, work8) > ConstantTable.to(7) Then Exit Do

                    iter += ConstantTable.to(1)
                Loop While iter <= ConstantTable.to(18)

            Case 4

                iterState = ConstantTable.to(1)
                prevGuess = ConstantTable.ts(63)
                tolerance = ConstantTable.ts(281)
                wdtGuess = TowerDiameterM / ConstantTable.ts(13)
                minWdt = ConstantTable.ts(19)
                maxWdt = TowerDiameterM
                ' Side and center start from the same guess, so the off-center search below has
                ' both neighbours defined.
                DcmSide.TopWdtM = wdtGuess
                DcmCenter.TopWdtM = wdtGuess
                '= Now center area and lengths.
                isGeomNeed = True
                isCalculationNeed = True
                baffleArea = TwrAreaM2 * mPctOpening / ConstantTable.ts(14)
                iter = ConstantTable.to(1)
                Do
                    DcmOffCenterToC.TopWdtM = wdtGuess
                    TrayGeomCalc(ConstantTable.to(2), False, False)
                    ' The off-center net area is counted ts(3) times against the whole tower area.
                    residual = TwrAreaM2 - DcmOffCenterToC.TopNetAreaM2 * ConstantTable.ts(3) - baffleArea
                    If iter = ConstantTable.to(16) Then Exit Do
                    If _trayFunc.Iterate(wdtGuess, residual, prevGuess, tolerance, minWdt, maxWdt, iterState, work1, work2) > ConstantTable.to(7) Then Exit Do
                    iter += ConstantTable.to(1)
                Loop While iter <= ConstantTable.to(16)
                '= Now get side area and lengths.
                iterState = ConstantTable.to(1)
                prevGuess = ConstantTable.ts(63)
                tolerance = ConstantTable.ts(281)
                wdtGuess = TowerDiameterM / ConstantTable.ts(13)
                minWdt = ConstantTable.ts(19)
                maxWdt = TowerDiameterM / ConstantTable.ts(3)
                'side area = area of the offtocenter chord
                segArea = _trayFunc.SgmAreaCalc(TowerDiameterM, DcmOffCenterToC.TopOffcCtoWDistM, ConstantTable.ts(0))
                baffleArea = segArea * mPctOpening / ConstantTable.ts(14)
                iter = ConstantTable.to(1)
                Do
                    DcmSide.TopWdtM = wdtGuess
                    TrayGeomCalc(ConstantTable.to(2), False, False)
                    residual = segArea - DcmSide.TopNetAreaM2 - baffleArea

                    'max iterations */ 
                    If iter = ConstantTable.to(16) Then Exit Do
                    If _trayFunc.Iterate(wdtGuess, residual, prevGuess, tolerance, minWdt, maxWdt, iterState, work1, work2) > ConstantTable.to(7) Then Exit Do
                    iter += ConstantTable.to(1)
                Loop While iter <= ConstantTable.to(16)
                '= Now get the center downcomer.
                iterState = ConstantTable.to(1)
                prevGuess = ConstantTable.ts(63)
                tolerance = ConstantTable.ts(281)
                wdtGuess = TowerDiameterM / ConstantTable.ts(21)
                minWdt = ConstantTable.ts(19)
                maxWdt = TowerDiameterM
                'Area = functionof(D, %chord).
                'Adjust pct opening for each donut.
                baffleArea = TwrAreaM2 * mPctOpening / ConstantTable.ts(14)
                iter = ConstantTable.to(1)
                Do
                    DcmCenter.TopWdtM = wdtGuess
                    TrayGeomCalc(ConstantTable.to(2), False, False)
                    ' The center search uses the side net area from the previous loop, so the
                    ' order off-center, side, center must be kept.
                    residual = TwrAreaM2 - DcmCenter.TopNetAreaM2 - ConstantTable.ts(3) * DcmSide.TopNetAreaM2 - baffleArea
                    'max iterations */ 
                    If iter = ConstantTable.to(16) Then Exit Do
                    If _trayFunc.Iterate(wdtGuess, residual, prevGuess, tolerance, minWdt, maxWdt, iterState, work1, work2) > ConstantTable.to(7) Then Exit Do
                    iter += ConstantTable.to(1)
                Loop While iter <= ConstantTable.to(16)

        End Select

        'Restore boolean.
        isCalculationNeed = savedCalcNeed

    End Sub

#End Region

#End Region

#End Region

#Region "Properties"

    ''' <summary>
    ''' Default bar width in inches from the tower diameter in inches. Each later test overrides the
    ''' earlier ones when its threshold is met, so the last satisfied test wins. Thresholds must
    ''' stay in rising order, or a later, smaller one will mask a larger one.
    ''' </summary>
    Public ReadOnly Property DefaultClampingBarWdtIn(ByVal isSideDcm As Boolean) As Double
        Get
            Dim barWdt As Double

            If isSideDcm Then
                barWdt = ConstantTable.ts(9)
                If TwrDiaIn >= ConstantTable.ts(18) Then barWdt = ConstantTable.ts(11)
                If TwrDiaIn >= ConstantTable.ts(456) Then barWdt = ConstantTable.ts(22)
                If TwrDiaIn >= ConstantTable.ts(457) Then barWdt = ConstantTable.ts(458)
                If TwrDiaIn >= ConstantTable.ts(459) Then barWdt = ConstantTable.ts(13)
            Else
                ' The center and off-center table starts one step lower, at ts(460), and shares
                ' the ts(18), ts(456) and ts(457) thresholds with the side table.
                barWdt = ConstantTable.ts(21)
                If TwrDiaIn >= ConstantTable.ts(460) Then barWdt = ConstantTable.ts(22)
                If TwrDiaIn >= ConstantTable.ts(18) Then barWdt = ConstantTable.ts(13)
                If TwrDiaIn >= ConstantTable.ts(456) Then barWdt = ConstantTable.ts(57)
                If TwrDiaIn >= ConstantTable.ts(457) Then barWdt = ConstantTable.ts(15)
            End If

            Return barWdt
        End Get
    End Property

    ''' <summary>
    ''' Write-only. It sets _activatorAngleOverride, and nothing here reads that field.
    ''' </summary>
    Public WriteOnly Property isObdeFenCall() As Boolean
        Set(ByVal value As Boolean)
            _activatorAngleOverride = value
        End Set
    End Property

    Public Property isCompetitorDesign() As Boolean
        Get
            Return _competitorDesign
        End Get
        Set(ByVal value As Boolean)
            _competitorDesign = value
        End Set
    End Property

    Public ReadOnly Property isSFrType3Trays() As Boolean
        Get
            Return _superFracFlag
        End Get
    End Property

#End Region

End Class 'TrayDsnDownComer
End Namespace
