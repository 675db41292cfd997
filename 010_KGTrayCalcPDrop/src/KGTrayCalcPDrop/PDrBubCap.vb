' Computes the pressure drop, liquid heights and related results for one panel of a bubble cap
' tray, and writes them into the panel result passed by reference. PDropBubCapCalc copies tray and
' panel geometry into the class fields and derives the areas and contraction and expansion loss
' coefficients along the vapor path. It then runs an outer iteration on a vapor split factor. Each
' trial walks the rows of the flow path, adds up the liquid hydraulic gradient and solves an inner
' iteration for the cap velocity of the next row, until the cap-weighted average velocity matches
' the dry velocity factor. SlotOpening works only from its arguments, while CalcRowFlowArea reads
' cap geometry fields that PDropBubCapCalc loads, so it depends on that method having run first.
' Every constant comes from ConstantTable.
Imports System.Math
Imports App.Dynamic
Imports KGD = AlleRio
Imports KGT = KGTrayObjects

Namespace KGTrayCalcPDrop

    Partial Public Class PDrBubCap

        ''' <summary>
        ''' Iteration helper whose Iterate method drives both the outer vapor-split loop and the
        ''' inner per-row loop; it must hold an object before PDropBubCapCalc runs, or the first
        ''' Iterate call throws a NullReferenceException.
        ''' </summary>
        Private mTrayFunc As KGD.TrayFunc

#Region "Private declarations"
        ' Row lengths along the flow path
        Private mRowLength() As Double

        ' Bubble cap declarations
        Private mRiserIDIn As Double
        Private mCapIDIn As Double
        Private mRiserODIn As Double
        Private mCapODIn As Double
        ''' <summary>
        ''' Always loaded from ci(171), not from the tray.
        ''' </summary>
        Private mCapFactor As Double
        Private mBasePitchIn As Double
        Private mRowPitchIn As Double
        Private mNoOfSlots As Double
        Private mSlotHtIn As Double
        Private mSlotWdtTopIn As Double
        Private mSlotWdtBtmIn As Double
        Private mSlotPitchIn As Double
        Private mSkirtClearanceIn As Double
        Private mRiserHtIn As Double
        Private mShroudRingHtIn As Double
        Private mCapHtIn As Double
        ''' <summary>
        ''' Number of units on the panel; it scales the F-factor denominator and is the divisor of
        ''' the tray activity percentage.
        ''' </summary>
        Private mUnits As Double
        ''' <summary>
        ''' Rates in lb/s, obtained by dividing the tray's lb/hr values by ci(7).
        ''' </summary>
        Private mVapRateLbSec As Double
        Private mLiqRateLbSec As Double
        Private mVapDens As Double
        Private mLiqDens As Double
        ''' <summary>
        ''' Tower diameter in feet multiplied by ci(80).
        ''' </summary>
        Private mTowerDiaIn As Double
        Private mWeirHtIn As Double
        Private mWeirLgtIn As Double

        ''' <summary>
        ''' Upper bound for copying caps per row into mCapsInRow; with zero rows nothing is copied.
        ''' </summary>
        Private mNoOfRows As Short
        ''' <summary>
        ''' Both shapes default to ce(1) and switch to ce(9) only when the tray's round riser or
        ''' round annulus flag is set.
        ''' </summary>
        Private mRiserShape As Short
        Private mAnnulusShape As Short

        ' Section values of the vapor path through riser and cap
        Private mSectionVel() As Double
        ''' <summary>
        ''' Entry ce(1) of the velocity and coefficient arrays holds the values passed to
        ''' PropertiesDown; entries ce(9) to ce(5) are handled per section by VelsPDropsShroudHang.
        ''' </summary>
        Private mSectionAux() As Double
        Private mSectionCoef() As Double

        ' Row values along the flow path
        Private mCapsInRow() As Double
        ''' <summary>
        ''' Indexed by row from ce(9) upward and rewritten on every pass of the outer iteration, so
        ''' after the method they hold the values of the last trial.
        ''' </summary>
        Private mRowFactor() As Double
        Private mRowFlowArea() As Double
        Private mRowHydRadius() As Double
        Private mRowGradient() As Double
        Private mRowLiqHt() As Double
        Private mRowVapFact() As Double
        Private mRowBackup() As Double

        ''' <summary>
        ''' Reset to ce(1) for sections ce(9) to ce(5) on every call before the section loop.
        ''' </summary>
        Private mSectionFlags() As Short
#End Region

        ''' <summary>
        ''' Results go into PnlRes, and the geometric slot seal is also written back to Pnl. The
        ''' order matters: geometry and fields first, then section properties, loss coefficients and
        ''' the dry drop, then the iteration that needs all of them.
        ''' </summary>
        Public Sub PDropBubCapCalc(ByVal Tray As KGT.wTray, ByVal Pnl As KGT.Panel, ByRef PnlRes As KGT.wPnlRes)
            ' State of the outer iteration on the vapor split factor; dblIterWork1 and
            ' dblIterWork2 are work values handed to Iterate on each pass.
            Dim dblErrorTolerance As Double
            Dim dblObjVar As Double
            Dim dblObjVarStep As Double
            Dim dblObjVarMin As Double
            Dim dblIterWork2 As Double
            Dim dblObjVarMax As Double
            Dim dblIterWork1 As Double
            Dim ObjectiveFunctionValue As Double
            Dim shtIFC As Short
            ' Separate copies of the iteration state for the inner per-row solve, so it does not
            ' disturb the outer iteration.
            Dim dbltErrorTol As Double
            Dim dbltObjVar As Double
            Dim dbltObjVarStep As Double
            Dim dbltObjVarMin As Double
            Dim dbltIterWork2 As Double
            Dim dbltObjVarMax As Double
            Dim dbltIterWork1 As Double
            Dim dbltObjFunc As Double
            Dim shtIFCt As Short
            Dim dblLiqRatePath As Double
            Dim dblWeirCrestFact As Double
            Dim dblWeirCrestIn As Double
            Dim dblHydGradient As Double
            Dim dblAnnulusArea As Double
            Dim dblPitchArea As Double
            Dim dblFreeArea As Double
            Dim dblTotalSlotArea As Double
            Dim dblRiserTermArea As Double
            Dim dblWetRiserAreaMax As Double
            Dim dblVapVelOpen As Double
            Dim dblSlotPitch As Double
            ' Arrays are sized by ce entries and indexed by named ce entries. The loss array is
            ' larger because it also keeps a companion term ce(5) positions beyond each section
            ' coefficient.
            Dim dblAreaRatio(ConstantTable.ce(0) - 1) As Double
            Dim dblExpRatio(ConstantTable.ce(0) - 1) As Double
            Dim dblLossCoef(ConstantTable.ce(18) - 1) As Double
            Dim dblRowCapVel(ConstantTable.ce(17) - 1) As Double
            Dim dblDryLossSum As Double
            Dim dblRiserLoss As Double
            Dim dblVapVelDryRS As Double
            Dim dblSlotTopHt As Double
            Dim dblDepression As Double
            Dim dblLiqHtDepr As Double
            Dim dblWetCapDP As Double
            Dim dblStaticSeal As Double
            Dim dblVapVelRow As Double
            Dim dblCapCFact As Double
            Dim dblWetCapDPLiq As Double
            Dim dblDumpDP As Double
            Dim dblTotalDP As Double
            Dim dblVelSum As Double
            Dim dblCapsSum As Double
            Dim dblLiqHtRun As Double
            Dim dblRowVapVel As Double
            Dim dblVelLimited As Double
            Dim dblRowLength As Double
            Dim dblCapTopHt As Double
            Dim dblFlowHt As Double
            Dim dblSlotSeal As Double
            Dim dblRowWetDP As Double
            Dim dblFrictionFact As Double
            Dim dblCapsInRow As Double
            Dim shtRowsPerPath As Short
            Dim dblFreeRiser As Double
            Dim dblFreeCap As Double
            Dim dblCapRim As Double
            Dim dblPerimLow As Double
            Dim dblPerimHigh As Double
            Dim dblFlowArea As Double
            Dim dblPerimeter As Double
            Dim dblHydRadius As Double
            Dim dblVelSq As Double
            Dim dblGradStep As Double
            Dim dblRowDumpDP As Double
            Dim shtLossSect As Short
            Dim shtIterations As Short
            Dim shtRow As Short
            Dim shtDumpRow As Short
            Dim shtFloodRow As Short
            Dim shtInnerIter As Short
            Dim shtInnerFlag As Short
            Dim shtRows As Short
            Dim dblVelArrayInit As Double
            Dim dblVapTerm As Double
            Dim dblRowFactor As Double
            Dim dblCapTopLiqHt As Double
            Dim dblRowVapFact As Double
            Dim dblRunLiqHt As Double
            Dim dblBackupTotal As Double
            Dim dblRowBackup As Double
            Dim dblVapCapFact As Double
            Dim dblSlotSubmerge As Double
            Dim dblClearLiqHt As Double
            Dim dblSlotTopLocal As Double
            Dim dblCapFact As Double
            Dim dblNeckFact As Double
            Dim dblVapDryFact As Double
            Dim dblSlotFact As Double
            Dim dblAreaFact As Double
            Dim dblVapFFact As Double
            Dim dblVapFFactRow As Double
            Dim dblVapCFact As Double
            Dim dblLiqVolRate As Double
            Dim dblLiqVolRateRow As Double
            Dim dblRowLiqHt As Double
            Dim dblGradInc As Double
            Dim shtSect As Short
            Dim dblSlotOpening As Double

            With Tray

                ' Liquid rate per flow path and weir crest
                dblLiqRatePath = .LiqRateGPM * PnlRes.rtLiqFlow
                ' The crest factor is the liquid rate of one path over the outlet weir length, so
                ' 200 gpm over a 40 in weir gives 5. The crest height is ci(82) times that factor
                ' to the power ci(83).
                dblWeirCrestFact = dblLiqRatePath / Pnl.WeirLgtOutletIn
                dblWeirCrestIn = ConstantTable.ci(82) * dblWeirCrestFact ^ ConstantTable.ci(83)

                ' shtRows, shtRowsPerPath and mNoOfRows all come from the same panel row count;
                ' CShort rounds a fractional count to the nearest even integer and throws
                ' OverflowException outside the Short range.
                shtRows = CShort(Pnl.NoOfRowsPerPath)

                ' Vapor rate divided by open area
                dblVapVelOpen = .VapRateCFS * PnlRes.rtVapFlow / Pnl.OpenAreaSqFt
                ' Velocity head term: open-area velocity to the power ci(17) times the
                ' vapor-to-liquid density ratio. It becomes the multiplier of the dry loss sum
                ' further down.
                PnlRes.VH2DVL = dblVapVelOpen ^ ConstantTable.ci(17) * .VapDensLbFt3 / .LiqDensLbFt3

                shtRowsPerPath = CShort(Pnl.NoOfRowsPerPath)

                ' Slot geometry
                If .intValveTypeNum = ConstantTable.ce(19) Or .intValveTypeNum = ConstantTable.ce(16) Or .NoOfSlots = ConstantTable.ci(9) Then
                    ' Valve types ce(19) and ce(16), or a slot count equal to ci(9), set every
                    ' slot dimension to ci(9). The loaded and computed slot areas then reduce to
                    ' zero, and SlotOpening takes its early exit on slot height. mCapODIn is
                    ' loaded further down for both branches.
                    mNoOfSlots = ConstantTable.ci(9)
                    mSlotWdtTopIn = ConstantTable.ci(9)
                    mSlotWdtBtmIn = ConstantTable.ci(9)
                    mSlotHtIn = ConstantTable.ci(9)
                    mSlotPitchIn = ConstantTable.ci(9)
                    mShroudRingHtIn = ConstantTable.ci(9)
                Else
                    mNoOfSlots = .NoOfSlots
                    mSlotWdtTopIn = .SlotWdtTopIn
                    mSlotWdtBtmIn = .SlotWdtBtmIn
                    mSlotHtIn = .SlotHtIn
                    mShroudRingHtIn = .ShroudRingHtIn
                    mCapODIn = .CapODIn
                    mSlotPitchIn = ConstantTable.ci(9)
                    ' Slot pitch is cap outer diameter times ci(169) shared among the slots, and
                    ' is computed only when the slot height passes the ci(9) test. Otherwise it
                    ' stays ci(9).
                    If mSlotHtIn > ConstantTable.ci(9) Then
                        mSlotPitchIn = ConstantTable.ci(169) * mCapODIn / mNoOfSlots
                    End If
                End If

                ' Compute areas to be used later
                dblAnnulusArea = .CapInnerAreaIn2 - .RiserOuterAreaIn2            ' In-2
                ' Square layouts use base pitch times row pitch; any other layout scales that
                ' product by ci(170).
                If .isSquarePitch Then
                    dblPitchArea = Pnl.BasePitchIn * Pnl.RowPitchIn
                Else
                    dblPitchArea = ConstantTable.ci(170) * Pnl.BasePitchIn * Pnl.RowPitchIn
                End If
                ' The free area between caps divides several area ratios and the row vapor
                ' velocity, so a pitch area no larger than the cap outer area gives a zero or
                ' negative divisor.
                dblFreeArea = dblPitchArea - .CapOuterAreaIn2
                ' Total slot area is slot count times the summed top and bottom widths times slot
                ' height, divided by ci(17).
                dblTotalSlotArea = mNoOfSlots * (mSlotWdtTopIn + mSlotWdtBtmIn) * mSlotHtIn / ConstantTable.ci(17)
                ' Riser termination area is ci(169) times riser ID times the gap between riser top
                ' and the underside of the cap: skirt clearance plus cap height, minus cap
                ' thickness and riser height.
                dblRiserTermArea = ConstantTable.ci(169) * .RiserIDIn * (.SkirtClearanceIn + .CapHtIn - Tray.CapThkIn - Tray.RiserHtIn)
                ' Largest wet riser area: all slot area plus the band under the cap skirt, ci(169)
                ' times cap OD times skirt clearance.
                dblWetRiserAreaMax = dblTotalSlotArea + ConstantTable.ci(169) * .CapODIn * .SkirtClearanceIn

                ' Dry velocity factor, the open-area velocity times the square root of vapor
                ' density. The outer iteration scales it for the first row and divides the average
                ' cap velocity by it.
                dblVapVelDryRS = dblVapVelOpen * Sqrt(.VapDensLbFt3)

                ' Transfer vbls to local
                mRiserIDIn = .RiserIDIn
                ' Tray and panel geometry is copied into fields here because CalcRowFlowArea reads
                ' cap OD, riser OD, cap height and skirt clearance from the fields, not from
                ' arguments.
                mCapFactor = ConstantTable.ci(171)
                mTowerDiaIn = .TwrDiaFt * ConstantTable.ci(80)
                mRiserODIn = .RiserODIn
                mCapIDIn = .CapIDIn
                mCapODIn = .CapODIn
                mWeirHtIn = Pnl.WeirHtIn
                mWeirLgtIn = Pnl.WeirLgtOutletIn
                mBasePitchIn = Pnl.BasePitchIn
                mRowPitchIn = Pnl.RowPitchIn
                mSkirtClearanceIn = .SkirtClearanceIn
                mNoOfRows = CShort(Pnl.NoOfRowsPerPath)
                ' Rows are copied from ce(9) to the row count, so mCapsInRow must already be large
                ' enough for that many rows.
                For shtRow = ConstantTable.ce(9) To mNoOfRows Step ConstantTable.ce(9)
                    mCapsInRow(shtRow) = Pnl.CapsInRow(shtRow)
                Next shtRow

                mCapHtIn = .CapHtIn
                mRiserHtIn = .RiserHtIn
                mUnits = Pnl.Units
                ' Input hydraulic parameters in consistent units
                mVapRateLbSec = .VapRateLbHr / ConstantTable.ci(7)
                mLiqRateLbSec = .LiqRateLbHr / ConstantTable.ci(7)
                mVapDens = .VapDensLbFt3
                mLiqDens = .LiqDensLbFt3
                ' Shape codes start at ce(1) and become ce(9) for round risers or round annuli;
                ' they go to VelsPDropsShroudHang for each section.
                mRiserShape = CShort(ConstantTable.ce(1))
                mAnnulusShape = CShort(ConstantTable.ce(1))
                If .isRoundR Then mRiserShape = CShort(ConstantTable.ce(9))
                If .isRoundA Then mAnnulusShape = CShort(ConstantTable.ce(9))

                ' Compute the pitch test
                ComputePitchTestValues(Pnl.EtoWDistM / ConstantTable.ci(46) + ConstantTable.ci(84) + .CapODIn / ConstantTable.ci(17), Pnl.RowPitchIn, .CapODIn, .TwrDiaFt * ConstantTable.ci(80), shtRowsPerPath)

                ' The five factors and the ce(1) entries of the section arrays are taken from
                ' PropertiesDown. dblCapFact and dblAreaFact then convert every F-factor into a
                ' row velocity below.
                PropertiesDown(dblCapFact, dblNeckFact, dblVapDryFact, dblSlotFact, dblAreaFact, mSectionVel(ConstantTable.ce(1)), mSectionCoef(ConstantTable.ce(1)))

                ' The vapor F-factor divides the mass rate by ci(172) times the scaled cap area,
                ' units times cap factor over ci(98), and by the square root of vapor density.
                dblVapFFact = mVapRateLbSec / (ConstantTable.ci(172) * (mUnits * dblCapFact / ConstantTable.ci(98)) * Sqrt(mVapDens))
                ' The capacity factor divides by the square root of the density difference; if
                ' vapor density is not below liquid density, Sqrt returns NaN or the division
                ' gives Infinity, and that carries into every later result.
                dblVapCFact = dblVapFFact / Sqrt(mLiqDens - mVapDens)

                ' Liquid volume rate per flow path and per row
                dblLiqVolRate = ConstantTable.ci(173) * mLiqRateLbSec / mLiqDens
                dblLiqVolRateRow = dblLiqVolRate
                ' With the number of passes equal to ce(12), each row carries the path rate
                ' divided by ci(17); otherwise rows use the full path rate.
                If .intPasses = ConstantTable.ce(12) Then dblLiqVolRateRow = dblLiqVolRate / ConstantTable.ci(17)

                For shtSect = ConstantTable.ce(9) To ConstantTable.ce(5) Step ConstantTable.ce(9)
                    mSectionFlags(shtSect) = CShort(ConstantTable.ce(1))
                Next shtSect

                ' Compute velocities and pressure losses for all riser sections
                For shtSect = ConstantTable.ce(9) To ConstantTable.ce(5) Step ConstantTable.ce(9)
                    ' Each section from ce(9) to ce(5) is called with the same shared factors and
                    ' its own velocity and coefficient entries.
                    VelsPDropsShroudHang(dblSlotFact, dblCapFact, mSectionVel(ConstantTable.ce(1)), dblNeckFact, mSectionCoef(ConstantTable.ce(1)), dblAreaFact, mRiserShape, mAnnulusShape, mSectionVel(shtSect), mSectionCoef(shtSect))
                Next shtSect

                ' Called with the capacity factor before the area ratios are built.
                VelArraysInit(dblVapCFact, dblVelArrayInit)

                ' Area ratios along the vapor path
                dblAreaRatio(ConstantTable.ce(1)) = .RiserInnerAreaIn2 / dblPitchArea
                ' Each ratio is riser inner area over the area of one stage of the vapor path:
                ' pitch, riser termination, annulus, wet slot area, and free area between caps.
                ' Entry ce(9) is fixed at ci(3).
                dblAreaRatio(ConstantTable.ce(9)) = ConstantTable.ci(3)
                dblAreaRatio(ConstantTable.ce(12)) = .RiserInnerAreaIn2 / dblRiserTermArea
                dblAreaRatio(ConstantTable.ce(20)) = .RiserInnerAreaIn2 / dblAnnulusArea
                dblAreaRatio(ConstantTable.ce(21)) = .RiserInnerAreaIn2 / dblWetRiserAreaMax
                dblAreaRatio(ConstantTable.ce(5)) = .RiserInnerAreaIn2 / dblFreeArea
                dblExpRatio(ConstantTable.ce(1)) = dblPitchArea / .RiserInnerAreaIn2
                ' Each expansion ratio compares the area of the next stage with the current one;
                ' for example, entry ce(12) is termination area over annulus area.
                dblExpRatio(ConstantTable.ce(9)) = dblAreaRatio(ConstantTable.ce(12))
                dblExpRatio(ConstantTable.ce(12)) = dblRiserTermArea / dblAnnulusArea
                dblExpRatio(ConstantTable.ce(20)) = dblAnnulusArea / dblWetRiserAreaMax
                dblExpRatio(ConstantTable.ce(21)) = dblWetRiserAreaMax / dblFreeArea
                dblExpRatio(ConstantTable.ce(5)) = dblFreeArea / dblPitchArea

                ' Loss coefficients for contraction and expansion
                dblLossCoef(ConstantTable.ce(1)) = ConstantTable.ci(49) - ConstantTable.ci(35) * dblAreaRatio(ConstantTable.ce(1))
                For shtLossSect = ConstantTable.ce(9) To ConstantTable.ce(21) Step ConstantTable.ce(9)
                    ' The formula follows the expansion ratio. Below ci(101) it uses the
                    ' contraction form; NaN also lands here, because Not (x >= limit) is True for
                    ' NaN. Above ci(3) it uses the ci(103) form. Otherwise it uses the squared
                    ' difference of neighbouring ratios.
                    If If(Not (dblExpRatio(shtLossSect) >= ConstantTable.ci(101)), 1, 0) = ConstantTable.ce(1) Then
                        dblLossCoef(shtLossSect) = (ConstantTable.ci(49) * dblAreaRatio(shtLossSect + ConstantTable.ce(9)) - ConstantTable.ci(35) * dblAreaRatio(shtLossSect)) * dblAreaRatio(shtLossSect + ConstantTable.ce(9))
                    ElseIf dblExpRatio(shtLossSect) > ConstantTable.ci(3) Then
                        dblLossCoef(shtLossSect) = ConstantTable.ci(103) * (dblAreaRatio(shtLossSect + ConstantTable.ce(9)) - dblAreaRatio(shtLossSect)) * dblAreaRatio(shtLossSect + ConstantTable.ce(9))
                    Else
                        dblLossCoef(shtLossSect) = (dblAreaRatio(shtLossSect) - dblAreaRatio(shtLossSect + ConstantTable.ce(9))) * (dblAreaRatio(shtLossSect) - dblAreaRatio(shtLossSect + ConstantTable.ce(9)))
                    End If
                    ' Companion term for the same section, ci(174) times the two neighbouring
                    ' ratios, stored ce(5) places further on in the array.
                    dblLossCoef(shtLossSect + ConstantTable.ce(5)) = ConstantTable.ci(174) * dblAreaRatio(shtLossSect + ConstantTable.ce(9)) * dblAreaRatio(shtLossSect)
                Next shtLossSect
                ' The ce(5) entry is overwritten with the squared difference between the exit
                ' ratio and the entry ratio, after the loop has finished.
                dblLossCoef(ConstantTable.ce(5)) = (dblAreaRatio(ConstantTable.ce(5)) - dblAreaRatio(ConstantTable.ce(1))) * (dblAreaRatio(ConstantTable.ce(5)) - dblAreaRatio(ConstantTable.ce(1)))
                ' Round risers divide the entry coefficient by ci(84); round annuli divide the
                ' ce(9) and ce(12) coefficients by the same value.
                If .isRoundR Then dblLossCoef(ConstantTable.ce(1)) = dblLossCoef(ConstantTable.ce(1)) / ConstantTable.ci(84)
                If .isRoundA Then
                    dblLossCoef(ConstantTable.ce(9)) = dblLossCoef(ConstantTable.ce(9)) / ConstantTable.ci(84)
                    dblLossCoef(ConstantTable.ce(12)) = dblLossCoef(ConstantTable.ce(12)) / ConstantTable.ci(84)
                End If

                ' Compute dry pressure drop
                dblDryLossSum = ConstantTable.ci(9)
                ' The dry loss coefficient is the sum of entries ce(1) to ce(4).
                For shtLossSect = ConstantTable.ce(1) To ConstantTable.ce(4) Step ConstantTable.ce(9)
                    dblDryLossSum += dblLossCoef(shtLossSect)
                Next shtLossSect
                dblRiserLoss = dblLossCoef(ConstantTable.ce(1)) + dblLossCoef(ConstantTable.ce(9)) + dblLossCoef(ConstantTable.ce(12)) + dblLossCoef(ConstantTable.ce(22)) + dblLossCoef(ConstantTable.ce(0))
                ' Dry drop is the summed coefficient over ci(175) times the velocity head term.
                ' ChForVibration keeps the coefficient without the velocity head.
                PnlRes.PDropDryInStd = dblDryLossSum / ConstantTable.ci(175) * PnlRes.VH2DVL
                PnlRes.ChForVibration = dblDryLossSum / ConstantTable.ci(175)

                ' Height of the slot top above the tray floor
                dblSlotTopHt = mSlotHtIn + .SkirtClearanceIn + mShroudRingHtIn

                ' Initialize iteration on the vapor split between rows
                dblObjVar = ConstantTable.ci(18)
                ' The split factor starts at ci(18) with step ci(97), tolerance ci(8) and bounds
                ' ci(6) to ci(4). These values and shtIFC carry over between passes, because each
                ' pass hands them to Iterate.
                dblObjVarStep = ConstantTable.ci(97)
                dblErrorTolerance = ConstantTable.ci(8)
                dblObjVarMin = ConstantTable.ci(6)
                dblObjVarMax = ConstantTable.ci(4)
                shtIFC = CShort(ConstantTable.ce(9))

                ' Begin iteration
                For shtIterations = ConstantTable.ce(1) To ConstantTable.ce(23) Step ConstantTable.ce(9)

                    ' Only the first row's cap velocity comes from the trial factor; each later
                    ' row's velocity is set by the inner solve of the row before it.
                    dblRowCapVel(ConstantTable.ce(9)) = dblObjVar * dblVapVelDryRS
                    ' Dump and flood row markers are reset on every pass so that each trial
                    ' records its own first dumping and flooding rows.
                    shtDumpRow = CShort(ConstantTable.ce(1))
                    shtFloodRow = CShort(ConstantTable.ce(1))
                    dblVapVelRow = dblRowCapVel(ConstantTable.ce(9)) * Tray.RiserInnerAreaIn2 / dblFreeArea
                    dblVapFFactRow = dblObjVar * dblVapFFact
                    ' Row ce(9) gets the scaled F-factor; the per-row loop reads later rows'
                    ' entries from mRowVapFact as they stand.
                    mRowVapFact(ConstantTable.ce(9)) = dblVapFFactRow
                    dblRiserLoss = mSectionCoef(ConstantTable.ce(9))
                    dblSlotTopLocal = mSlotHtIn + mSkirtClearanceIn + mShroudRingHtIn
                    ' This velocity, converted from the scaled F-factor through the cap and area
                    ' factors, is the one the depression formulas use.
                    dblVapVelRow = dblVapFFactRow * dblCapFact / dblAreaFact
                    dblSlotTopLocal = mSkirtClearanceIn + mShroudRingHtIn + mSlotHtIn

                    ' Liquid depression by the vapor leaving the slots
                    dblSlotSubmerge = mWeirHtIn - dblSlotTopLocal + ConstantTable.ci(82) * (dblLiqVolRate / mWeirLgtIn) ^ ConstantTable.ci(176)
                    ' Depression applies only when the slot top is submerged: ci(177) times the
                    ' product of row velocity and submergence, to the power ci(103). The
                    ' submergence uses the volumetric rate form of the weir crest.
                    dblDepression = ConstantTable.ci(9)
                    If dblSlotSubmerge > ConstantTable.ci(9) Then dblDepression = ConstantTable.ci(177) * (dblVapVelRow * dblSlotSubmerge) ^ ConstantTable.ci(103)
                    ' Clear liquid height is weir height plus crest minus depression, clipped at
                    ' ci(9) so that strong depression cannot make it negative.
                    dblClearLiqHt = mWeirHtIn + ConstantTable.ci(82) * (dblLiqVolRate / mWeirLgtIn) ^ ConstantTable.ci(176) - dblDepression
                    If dblClearLiqHt < ConstantTable.ci(9) Then dblClearLiqHt = ConstantTable.ci(9)

                    ' Slot opening of the first row
                    dblVapCapFact = dblVapFFactRow / (mLiqDens - mVapDens) ^ ConstantTable.ci(49)
                    ' The opening comes from the first row's vapor capacity factor, which uses the
                    ' density difference to the power ci(49).
                    SlotOpening(dblVapCapFact, dblCapFact, mSlotHtIn, mSlotWdtTopIn, mSlotWdtBtmIn, mSlotPitchIn, mShroudRingHtIn, mSkirtClearanceIn, mNoOfSlots, dblSlotOpening)

                    ' Second estimate of seal and depression, based on the gpm crest computed
                    ' earlier; this one also requires positive row velocity. Its dblDepression is
                    ' the value reported when the iteration ends.
                    dblStaticSeal = Pnl.WeirHtIn - dblSlotTopHt + dblWeirCrestIn
                    dblDepression = ConstantTable.ci(9)
                    If dblStaticSeal > ConstantTable.ci(9) And dblVapVelRow > ConstantTable.ci(9) Then dblDepression = ConstantTable.ci(177) * (dblVapVelRow * dblStaticSeal) ^ ConstantTable.ci(103)
                    ' Depressed liquid height is clipped at ci(9); it is also the starting height
                    ' of the gradient walk.
                    dblLiqHtDepr = Pnl.WeirHtIn + dblWeirCrestIn - dblDepression
                    If dblLiqHtDepr < ConstantTable.ci(9) Then dblLiqHtDepr = ConstantTable.ci(9)

                    ' Compute wet and zero seal pressure drops
                    dblCapCFact = dblRowCapVel(ConstantTable.ce(9)) / Sqrt(.DensDiffLbFt3)
                    dblSlotPitch = ConstantTable.ci(9)
                    ' Slot pitch is recomputed only when slots exist, matching the rule used for
                    ' mSlotPitchIn.
                    If mNoOfSlots > ConstantTable.ci(9) Then dblSlotPitch = ConstantTable.ci(169) * .CapODIn / mNoOfSlots
                    ' Wet cap drop at zero seal for the first row's capacity factor and the loaded
                    ' slot geometry.
                    dblWetCapDP = CapZeroSealWetDP(dblCapCFact, .RiserInnerAreaIn2, mSlotHtIn, mSlotWdtTopIn, mSlotWdtBtmIn, dblSlotPitch, mShroudRingHtIn, .SkirtClearanceIn, mNoOfSlots)
                    dblWetCapDPLiq = dblWetCapDP / .LiqDensFact
                    dblVapTerm = dblCapCFact * dblCapCFact
                    dblVapTerm = (dblVapVelOpen * dblObjVar) ^ ConstantTable.ci(17) * .VapDensLbFt3 / .LiqDensLbFt3
                    dblDumpDP = dblRiserLoss * PnlRes.VH2DVL / ConstantTable.ci(175) + dblWetCapDPLiq
                    dblDumpDP = dblRiserLoss * dblVapTerm / ConstantTable.ci(175) + dblWetCapDPLiq
                    ' Zero-seal drop: riser coefficient times the squared capacity factor over
                    ' ci(175), plus the wet cap drop, all divided by the liquid density factor.
                    dblDumpDP = (dblRiserLoss * dblCapCFact * dblCapCFact / ConstantTable.ci(175) + dblWetCapDP) / .LiqDensFact
                    PnlRes.ZeroSealPDropIn = dblDumpDP
                    dblTotalDP = dblDumpDP + Pnl.WeirHtIn + dblWeirCrestIn - dblSlotTopHt
                    ' Total drop adds the liquid head above the slot top to the zero-seal drop;
                    ' the wet part is whatever remains after subtracting the dry drop.
                    dblTotalDP = dblDumpDP + dblLiqHtDepr - dblSlotTopHt
                    PnlRes.PDropWetInStd = dblTotalDP - PnlRes.PDropDryInStd
                    PnlRes.SlotSealFRIIn = dblLiqHtDepr - dblSlotTopHt
                    ' Geometric seal from weir height down to the slot top, with no crest or
                    ' depression.
                    Pnl.SlotSealKGIn = Pnl.WeirHtIn - .SkirtClearanceIn - mShroudRingHtIn - mSlotHtIn
                    ' Dump height is the total drop measured up from the riser top. Rows whose
                    ' running liquid height passes it are marked as flooding.
                    PnlRes.DumpHtIn = dblTotalDP + .RiserHtIn

                    dblVapTerm = dblVapCapFact * dblVapCapFact
                    ' Only the liquid height above the slot top survives in dblVapTerm, and it
                    ' becomes part of the total backup.
                    dblVapTerm = dblClearLiqHt - dblSlotTopLocal

                    ' Backup of the first row
                    dblRowBackup = (mLiqDens - mVapDens) / mLiqDens * (dblRiserLoss * dblVapCapFact * dblVapCapFact / ConstantTable.ci(175) + dblSlotOpening)
                    ' First-row backup is the riser and slot-opening head scaled by the density
                    ' difference ratio, plus the clear liquid above the slots.
                    dblBackupTotal = dblRowBackup + dblVapTerm
                    mRowBackup(ConstantTable.ce(9)) = dblRowBackup
                    ' Two running heights are kept. dblRunLiqHt follows CalcRowHydraulics and
                    ' fills the row arrays; dblLiqHtRun follows the friction gradient below and
                    ' drives the dump and flood tests.
                    dblRunLiqHt = dblClearLiqHt
                    dblVelSum = ConstantTable.ci(9)
                    dblCapsSum = ConstantTable.ci(9)
                    dblLiqHtRun = dblLiqHtDepr
                    dblHydGradient = ConstantTable.ci(9)

                    ' Loop on the rows of the flow path
                    For shtRow = ConstantTable.ce(9) To shtRows Step ConstantTable.ce(9)
                        ' Free widths and perimeters below use the panel's caps per row, while
                        ' CalcRowHydraulics gets the copied mCapsInRow values.
                        dblCapsInRow = Pnl.CapsInRow(shtRow)
                        ' Superficial vapor velocity over the free area for the row's current cap
                        ' velocity.
                        dblRowVapVel = dblRowCapVel(shtRow) * Tray.RiserInnerAreaIn2 / dblFreeArea
                        dblRowLength = mRowLength(shtRow)
                        dblRowVapFact = mRowVapFact(shtRow) * dblCapFact / dblAreaFact
                        ' Hydraulics never use a liquid height below the cap top, skirt clearance
                        ' plus cap height.
                        dblCapTopLiqHt = mCapHtIn + mSkirtClearanceIn
                        dblRowLiqHt = dblRunLiqHt
                        If dblRunLiqHt < dblCapTopLiqHt Then dblRowLiqHt = dblCapTopLiqHt
                        ' The square-pitch argument is the comparison of the square-pitch
                        ' indicator with ce(1). The two ci(9) arguments and the caps in the row
                        ' complete the inputs, and the row factor, area, radius and gradient
                        ' increment come back.
                        CalcRowHydraulics(dblRowVapFact, dblLiqVolRateRow, dblRowLiqHt, If(.isSquarePitch, 1, 0) = ConstantTable.ce(1), mRowLength(shtRow), ConstantTable.ci(9), ConstantTable.ci(9), mCapsInRow(shtRow), dblRowFactor, dblFlowArea, dblHydRadius, dblGradInc)
                        mRowFactor(shtRow) = dblRowFactor
                        mRowFlowArea(shtRow) = dblFlowArea
                        mRowHydRadius(shtRow) = dblHydRadius
                        mRowGradient(shtRow) = dblGradInc
                        ' The hydraulic gradient increment accumulates, so each row starts from
                        ' the height left by the row before it.
                        dblRunLiqHt += dblGradInc
                        mRowLiqHt(shtRow) = dblRunLiqHt
                        ' Stores the backup for this row from the running backup total and the
                        ' updated liquid height.
                        StoreRowBackup(shtRow, dblCapFact, dblAreaFact, mNoOfSlots, dblBackupTotal, dblRunLiqHt, dblGradInc)

                        ' Hydraulic gradient across the row
                        dblCapTopHt = .CapHtIn + .SkirtClearanceIn
                        dblFlowHt = dblLiqHtRun
                        ' As in the hydraulics call, the flow height is raised to at least the cap
                        ' top.
                        If dblLiqHtRun < dblCapTopHt Then dblFlowHt = dblCapTopHt
                        dblVelLimited = dblRowVapVel
                        ' Velocity is capped at ci(178) before the friction polynomial.
                        If dblVelLimited > ConstantTable.ci(178) Then dblVelLimited = ConstantTable.ci(178)
                        If If(Not (dblRowVapVel <= ConstantTable.ci(9)), 1, 0) = ConstantTable.ce(1) Then
                            dblFrictionFact = ConstantTable.ci(179)
                        Else
                            ' Friction factor is ci(76) raised to a cubic polynomial in the capped
                            ' velocity, with coefficients ci(180) to ci(183).
                            dblFrictionFact = ConstantTable.ci(76) ^ (ConstantTable.ci(180) + ConstantTable.ci(181) * dblVelLimited - ConstantTable.ci(182) * dblVelLimited ^ ConstantTable.ci(17) + ConstantTable.ci(183) * dblVelLimited ^ ConstantTable.ci(84))
                        End If
                        ' Free widths along the row: the row length minus the risers, or minus the
                        ' caps, with the cap rim as the difference between them.
                        dblFreeRiser = dblRowLength - dblCapsInRow * .RiserODIn
                        dblFreeCap = dblRowLength - dblCapsInRow * .CapODIn
                        dblCapRim = dblCapsInRow * (.CapODIn - .RiserODIn)
                        dblPerimLow = ConstantTable.ci(17) * dblFlowHt * (dblCapsInRow + ConstantTable.ci(3))
                        dblPerimHigh = ConstantTable.ci(17) * (.CapHtIn + .SkirtClearanceIn) * (dblCapsInRow + ConstantTable.ci(3)) + ConstantTable.ci(17) * (dblFlowHt - .CapHtIn - .SkirtClearanceIn)
                        ' Area and wetted perimeter are built from horizontal bands: below the
                        ' skirt only risers block flow, up to the cap top the caps block it, and
                        ' above that the full row length is open.
                        If If(Not (dblFlowHt <= .SkirtClearanceIn), 1, 0) = ConstantTable.ce(1) Then
                            dblFlowArea = dblFlowHt * dblFreeRiser
                            dblPerimeter = dblPerimLow + dblFreeRiser
                        ElseIf dblFlowHt > .CapHtIn + .SkirtClearanceIn Then
                            dblFlowArea = .SkirtClearanceIn * dblFreeRiser + .CapHtIn * dblFreeCap + (dblFlowHt - .CapHtIn - .SkirtClearanceIn) * dblRowLength
                            dblPerimeter = dblPerimHigh + dblFreeRiser + dblCapRim + dblCapsInRow * .CapODIn
                        Else
                            dblFlowArea = .SkirtClearanceIn * dblFreeRiser + (dblFlowHt - .SkirtClearanceIn) * dblFreeCap
                            dblPerimeter = dblPerimLow + dblFreeRiser + dblCapRim
                        End If
                        ' Hydraulic radius is area over perimeter; a result failing the sign test
                        ' is replaced with ci(8), which keeps the power in the gradient step from
                        ' working on zero or a negative value.
                        dblHydRadius = dblFlowArea / dblPerimeter
                        If If(Not (dblHydRadius <= ConstantTable.ci(9)), 1, 0) = ConstantTable.ce(1) Then dblHydRadius = ConstantTable.ci(8)
                        dblVelSq = dblLiqRatePath / dblFlowArea * (dblLiqRatePath / dblFlowArea)
                        ' The gradient step grows with the squared friction factor, base pitch and
                        ' squared liquid velocity, and falls with the hydraulic radius to the
                        ' power ci(185).
                        dblGradStep = ConstantTable.ci(184) * dblFrictionFact * dblFrictionFact * Pnl.BasePitchIn * dblVelSq / dblHydRadius ^ ConstantTable.ci(185)
                        dblLiqHtRun += dblGradStep
                        dblHydGradient += dblGradStep
                        ' Records the flood row only while the marker still passes its ce(1) test,
                        ' and only when the running height exceeds the dump height.
                        If If(shtFloodRow > ConstantTable.ce(1), 1, 0) = ConstantTable.ce(1) Then
                            If dblLiqHtRun > dblTotalDP + .RiserHtIn Then shtFloodRow = shtRow
                        End If
                        ' Seal of this row: running liquid height above the slot top.
                        dblSlotSeal = dblLiqHtRun - .SkirtClearanceIn - mShroudRingHtIn - mSlotHtIn

                        ' Cap velocity of the next row
                        If shtRow < shtRows Then
                            ' The drop left for the next row is the total drop minus this row's
                            ' seal. When it fails the sign test, the next row gets zero velocity,
                            ' the dump row is marked, this row is counted and the row loop ends,
                            ' so later rows add no caps and tray activity falls.
                            dblDumpDP = dblTotalDP - dblSlotSeal
                            If If(Not (dblDumpDP <= ConstantTable.ci(9)), 1, 0) = ConstantTable.ce(1) Then
                                dblDumpDP = ConstantTable.ci(9)
                                If If(shtDumpRow > ConstantTable.ce(1), 1, 0) = ConstantTable.ce(1) Then shtDumpRow = shtRow
                                dblRowCapVel(shtRow + ConstantTable.ce(9)) = ConstantTable.ci(9)
                                dblVelSum += dblCapsInRow * dblRowCapVel(shtRow)
                                dblCapsSum += dblCapsInRow
                                Exit For
                            End If
                            shtInnerFlag = CShort(ConstantTable.ce(9))
                            ' The inner solve starts from this row's capacity factor scaled by
                            ' ci(186) and uses the same step, tolerance and bounds as the outer
                            ' iteration.
                            dbltObjVar = ConstantTable.ci(186) * dblRowCapVel(shtRow) / Sqrt(.DensDiffLbFt3)
                            dbltObjVarStep = ConstantTable.ci(97)
                            dbltErrorTol = ConstantTable.ci(8)
                            dbltObjVarMin = ConstantTable.ci(6)
                            dbltObjVarMax = ConstantTable.ci(4)
                            shtIFCt = CShort(ConstantTable.ce(9))
                            For shtInnerIter = ConstantTable.ce(1) To ConstantTable.ce(10) Step ConstantTable.ce(9)
                                dblRowWetDP = CapZeroSealWetDP(dbltObjVar, .RiserInnerAreaIn2, mSlotHtIn, mSlotWdtTopIn, mSlotWdtBtmIn, dblSlotPitch, mShroudRingHtIn, .SkirtClearanceIn, mNoOfSlots)
                                ' Residual is the next row's dump drop relative to the drop
                                ' available, minus ci(3). It is zero when the row uses exactly the
                                ' remaining head.
                                dblRowDumpDP = (dblRiserLoss * dbltObjVar * dbltObjVar / ConstantTable.ci(175) + dblRowWetDP) / .LiqDensFact
                                dbltObjFunc = dblRowDumpDP / dblDumpDP - ConstantTable.ci(3)
                                ' Stops after ce(10) passes, or earlier when Iterate returns a
                                ' value above ce(1).
                                If mTrayFunc.Iterate(dbltObjVar, dbltObjFunc, dbltObjVarStep, dbltErrorTol, dbltObjVarMin, dbltObjVarMax, shtIFCt, dbltIterWork1, dbltIterWork2) > ConstantTable.ce(1) Then
                                    Exit For
                                End If
                            Next shtInnerIter
                            ' Converts the solved capacity factor back to a cap velocity for the
                            ' next row.
                            dblRowCapVel(shtRow + ConstantTable.ce(9)) = dbltObjVar * Sqrt(.DensDiffLbFt3)
                        End If
                        ' The cap-weighted sums give the average cap velocity over the rows
                        ' reached on this pass.
                        dblVelSum += dblCapsInRow * dblRowCapVel(shtRow)
                        dblCapsSum += dblCapsInRow
                    Next shtRow

                    ' Compare the average cap velocity with the design velocity
                    ObjectiveFunctionValue = dblVelSum / dblCapsSum / dblVapVelDryRS - ConstantTable.ci(3)
                    ' Stops after ce(23) passes, or when Iterate returns a value above ce(1); the
                    ' results below are those of the last pass.
                    If mTrayFunc.Iterate(dblObjVar, ObjectiveFunctionValue, dblObjVarStep, dblErrorTolerance, dblObjVarMin, dblObjVarMax, shtIFC, dblIterWork1, dblIterWork2) > ConstantTable.ce(1) Then
                        Exit For
                    End If
                Next shtIterations

                ' The inlet height reported is the end of the friction-gradient walk, and the
                ' gradient is its sum over the rows reached.
                PnlRes.InletClearLiqHtIn = dblLiqHtRun
                PnlRes.DepressionIn = dblDepression
                PnlRes.HydraulicGradientIn = dblHydGradient
                ' Activity is ci(4) times the number of caps in rows reached before any dump exit,
                ' divided by the panel's units.
                PnlRes.PctTrayActivity = ConstantTable.ci(4) * dblCapsSum / Pnl.Units

                dblObjVar = dblLiqHtRun + (PnlRes.PDropInStd + PnlRes.HeadLossInStd) * .LiqDensFact
            End With
        End Sub

        ' Solves for the slot opening of a cap by Newton iteration
        Private Sub SlotOpening(ByVal vapFact As Double, ByVal capFact As Double, ByVal slotHt As Double, _
                                ByVal slotWdtTop As Double, ByVal slotWdtBtm As Double, ByVal slotPitch As Double, _
                                ByVal ringHt As Double, ByVal skirtHt As Double, ByVal noOfSlots As Double, _
                                ByRef opening As Double)
            ' The opening starts at the full slot height and is corrected by the Newton step,
            ' residual over derivative, for up to ce(11) passes. If the step never drops below
            ' ci(8), the last opening is returned.
            Dim target As Double
            ' func is the residual of the slot flow balance, deriv its slope, and the root and
            ' term values are powers of the square-root depths measured from each geometric edge.
            Dim func As Double
            Dim deriv As Double
            Dim stepSize As Double
            Dim rootOpen As Double
            Dim openTerm2 As Double
            Dim openTerm3 As Double
            Dim openTerm5 As Double
            Dim rootSlot As Double
            Dim slotTerm3 As Double
            Dim slotTerm5 As Double
            Dim rootRing As Double
            Dim ringTerm3 As Double
            Dim rootSkirt As Double
            Dim skirtTerm3 As Double
            Dim iter As Short
            Dim aboveSlot As Boolean
            Dim converged As Boolean

            ' One outcome of the slot-height sign test returns an opening of ci(9) at once, so
            ' trays without slots skip the Newton loop.
            If If(Not (slotHt <= ConstantTable.ci(9)), 1, 0) = ConstantTable.ce(1) Then
                opening = ConstantTable.ci(9)
                Exit Sub
            End If

            opening = slotHt
            ' Target is the negative share of vapor per slot, capacity factor times cap factor
            ' over ci(188) times slot count; func adds the slot flow terms to it.
            target = -vapFact * capFact / (ConstantTable.ci(188) * noOfSlots)

            For iter = ConstantTable.ce(9) To ConstantTable.ce(11) Step ConstantTable.ce(9)
                ' Abs keeps Sqrt real if a Newton step overshoots below zero.
                rootOpen = Sqrt(Abs(opening))
                openTerm3 = rootOpen ^ ConstantTable.ci(84)
                openTerm5 = rootOpen ^ ConstantTable.ci(50)
                openTerm2 = rootOpen ^ ConstantTable.ci(17)
                ' Zone terms are cleared on every pass so that zones the opening has not reached
                ' add nothing.
                rootSlot = ConstantTable.ci(9)
                slotTerm3 = ConstantTable.ci(9)
                slotTerm5 = ConstantTable.ci(9)
                rootRing = ConstantTable.ci(9)
                ringTerm3 = ConstantTable.ci(9)
                rootSkirt = ConstantTable.ci(9)
                skirtTerm3 = ConstantTable.ci(9)
                ' Three zones start at the slot height, the shroud ring top and the skirt bottom;
                ' each adds root terms only once the opening passes its edge.
                aboveSlot = opening > slotHt
                If aboveSlot Then
                    rootSlot = Sqrt(opening - slotHt)
                    slotTerm3 = rootSlot ^ ConstantTable.ci(84)
                    slotTerm5 = rootSlot ^ ConstantTable.ci(50)
                End If
                If opening > slotHt + ringHt Then
                    rootRing = Sqrt(opening - slotHt - ringHt)
                    ringTerm3 = rootRing ^ ConstantTable.ci(84)
                End If
                If opening > slotHt + ringHt + skirtHt Then
                    rootSkirt = Sqrt(opening - slotHt - ringHt - skirtHt)
                    skirtTerm3 = rootSkirt ^ ConstantTable.ci(84)
                End If

                ' The first term is the flow through the top-width part of the slot.
                func = target + ConstantTable.ci(17) * slotWdtTop * (openTerm3 - slotTerm3) / ConstantTable.ci(84)
                ' Taper correction, weighted by the width difference over ci(189) times slot
                ' height, for slots whose bottom width differs from the top.
                func += (slotWdtBtm - slotWdtTop) * (ConstantTable.ci(47) * openTerm5 + ConstantTable.ci(191) * slotTerm5 - ConstantTable.ci(76) * openTerm2 * slotTerm3) / (ConstantTable.ci(189) * slotHt)
                ' The flow between ring and skirt uses the slot pitch as its width.
                func += ConstantTable.ci(17) * slotPitch * (ringTerm3 - skirtTerm3) / ConstantTable.ci(84)
                ' The derivative follows the same three parts, with each term differentiated in
                ' the opening.
                deriv = slotWdtTop * (rootOpen - rootSlot)
                deriv += (slotWdtBtm - slotWdtTop) * (ConstantTable.ci(17) * openTerm3 + slotTerm3 - ConstantTable.ci(84) * openTerm2 * rootSlot) / (ConstantTable.ci(84) * slotHt)
                deriv += slotPitch * (rootRing - rootSkirt)
                stepSize = func / deriv
                converged = Abs(stepSize) < ConstantTable.ci(8)
                If converged Then Exit Sub
                ' Newton update; if the loop ends without convergence, the last corrected opening
                ' is kept.
                opening = opening - stepSize
            Next iter
        End Sub

        ' Computes the liquid flow area and hydraulic radius of a row of caps
        Private Sub CalcRowFlowArea(ByVal liqHt As Double, ByVal rowLength As Double, ByVal wallGap As Double, _
                                    ByVal levelHt As Double, ByVal capsInRow As Double, _
                                    ByRef flowArea As Double, ByRef hydRadius As Double)
            ' Width terms follow the row: caps and risers take capsInRow diameters, and the wall
            ' width is taken off only in the bands below levelHt.
            Dim rowLen As Double
            Dim wallWidth As Double
            Dim capWidth As Double
            Dim riserWidth As Double
            Dim freeRiser As Double
            Dim freeRiserWall As Double
            Dim freeCap As Double
            Dim freeCapWall As Double
            Dim freeWall As Double
            Dim capRim As Double
            Dim perimLow As Double
            Dim perimHigh As Double
            Dim perimeter As Double
            Dim levelBelowSkirt As Boolean

            rowLen = rowLength
            ' Wall width is ci(17) times wallGap and is removed from the free width only below
            ' levelHt.
            wallWidth = ConstantTable.ci(17) * wallGap
            capWidth = capsInRow * mCapODIn
            riserWidth = capsInRow * mRiserODIn
            ' With a row of 60 in, 5 risers of 3 in OD and a wall width of 2 in, freeRiser is 45
            ' in and freeRiserWall 43 in, so 1.5 in of liquid below levelHt gives a flow area of
            ' 64.5 in².
            freeRiser = rowLen - riserWidth
            freeRiserWall = freeRiser - wallWidth
            freeCap = rowLen - capWidth
            freeCapWall = freeCap - wallWidth
            freeWall = rowLen - wallWidth
            capRim = capWidth - riserWidth
            ' Low perimeter counts the liquid height on both sides of every cap plus one; high
            ' perimeter adds the part above the cap top.
            perimLow = ConstantTable.ci(17) * liqHt * (capsInRow + ConstantTable.ci(3))
            perimHigh = ConstantTable.ci(17) * (mCapHtIn + mSkirtClearanceIn) * (capsInRow + ConstantTable.ci(3)) + ConstantTable.ci(17) * (liqHt - mCapHtIn - mSkirtClearanceIn)
            ' The outer case choice places levelHt in the skirt zone, the cap zone or above the
            ' caps; the inner choice does the same for liqHt. Each area sums band height times the
            ' free width of that band.
            levelBelowSkirt = (If(Not (levelHt <= mSkirtClearanceIn), 1, 0) = ConstantTable.ce(1))

            If levelBelowSkirt Then
                If If(Not (liqHt <= levelHt), 1, 0) = ConstantTable.ce(1) Then
                    flowArea = liqHt * freeRiserWall
                    perimeter = perimLow + freeRiserWall
                ElseIf If(Not (liqHt <= mSkirtClearanceIn), 1, 0) = ConstantTable.ce(1) Then
                    flowArea = levelHt * freeRiserWall + (liqHt - levelHt) * freeRiser
                    perimeter = perimLow + freeRiser
                ElseIf If(Not (liqHt <= mCapHtIn + mSkirtClearanceIn), 1, 0) = ConstantTable.ce(1) Then
                    ' Wall-reduced width up to levelHt, riser-limited width up to the skirt, then
                    ' cap-limited width up to the liquid height.
                    flowArea = levelHt * freeRiserWall + (mSkirtClearanceIn - levelHt) * freeRiser + (liqHt - mSkirtClearanceIn) * freeCap
                    perimeter = perimLow + freeRiser + capRim
                Else
                    ' Above the cap top the full row length is open and the perimeter takes in the
                    ' cap tops.
                    flowArea = levelHt * freeRiserWall + (mSkirtClearanceIn - levelHt) * freeRiser + mCapHtIn * freeCap + (liqHt - mCapHtIn - mSkirtClearanceIn) * rowLen
                    perimeter = perimHigh + freeRiser + capRim + capWidth
                End If
            ElseIf If(Not (levelHt <= mCapHtIn + mSkirtClearanceIn), 1, 0) = ConstantTable.ce(1) Then
                If If(Not (liqHt <= mSkirtClearanceIn), 1, 0) = ConstantTable.ce(1) Then
                    flowArea = liqHt * freeRiserWall
                    perimeter = perimLow + freeRiserWall
                ElseIf If(Not (liqHt <= levelHt), 1, 0) = ConstantTable.ce(1) Then
                    ' Here levelHt lies in the cap zone, so the wall stays deducted from the
                    ' cap-limited width up to levelHt.
                    flowArea = mSkirtClearanceIn * freeRiserWall + (liqHt - mSkirtClearanceIn) * freeCapWall
                    perimeter = perimLow + freeRiserWall + capRim
                ElseIf If(Not (liqHt <= mCapHtIn + mSkirtClearanceIn), 1, 0) = ConstantTable.ce(1) Then
                    flowArea = mSkirtClearanceIn * freeRiserWall + (levelHt - mSkirtClearanceIn) * freeCapWall + (liqHt - levelHt) * freeCap
                    perimeter = perimLow + freeRiser + capRim
                Else
                    flowArea = mSkirtClearanceIn * freeRiserWall + (levelHt - mSkirtClearanceIn) * freeCapWall + (mCapHtIn + mSkirtClearanceIn - levelHt) * freeCap + (liqHt - mCapHtIn - mSkirtClearanceIn) * rowLen
                    perimeter = perimHigh + freeRiser + capRim + capWidth
                End If
            Else
                If If(Not (liqHt <= mSkirtClearanceIn), 1, 0) = ConstantTable.ce(1) Then
                    flowArea = liqHt * freeRiserWall
                    perimeter = perimLow + freeRiserWall
                ElseIf If(Not (liqHt <= mCapHtIn + mSkirtClearanceIn), 1, 0) = ConstantTable.ce(1) Then
                    flowArea = mSkirtClearanceIn * freeRiserWall + (liqHt - mSkirtClearanceIn) * freeCapWall
                    perimeter = perimLow + freeRiserWall + capRim
                ElseIf If(Not (liqHt <= levelHt), 1, 0) = ConstantTable.ce(1) Then
                    ' With levelHt above the caps, even the band above the cap tops loses the wall
                    ' width until levelHt is reached.
                    flowArea = mSkirtClearanceIn * freeRiserWall + mCapHtIn * freeCapWall + (liqHt - mCapHtIn - mSkirtClearanceIn) * freeWall
                    perimeter = perimHigh + freeRiserWall + capRim + capWidth
                Else
                    flowArea = mSkirtClearanceIn * freeRiserWall + mCapHtIn * freeCapWall + (levelHt - mCapHtIn - mSkirtClearanceIn) * freeWall + (liqHt - levelHt) * rowLen
                    perimeter = perimHigh + freeRiser + capRim + capWidth
                End If
            End If

            ' The radius is area over perimeter with no clipping here, unlike the in-line version
            ' of this calculation in PDropBubCapCalc.
            hydRadius = flowArea / perimeter
        End Sub

    End Class

End Namespace
