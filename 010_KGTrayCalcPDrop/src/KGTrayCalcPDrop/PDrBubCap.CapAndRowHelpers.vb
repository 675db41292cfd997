Imports System.Math
Imports KGD = AlleRio

Namespace KGTrayCalcPDrop

    Partial Public Class PDrBubCap

        ''' <summary>Rows per flow path (and sections) the row and section arrays hold.</summary>
        Private Const intMaxRows As Short = 100

        Public Sub New()
            mTrayFunc = New KGD.TrayFunc
            ReDim mRowLength(intMaxRows), mSectionVel(intMaxRows), mSectionAux(intMaxRows), mSectionCoef(intMaxRows)
            ReDim mCapsInRow(intMaxRows), mRowFactor(intMaxRows), mRowFlowArea(intMaxRows), mRowHydRadius(intMaxRows)
            ReDim mRowGradient(intMaxRows), mRowLiqHt(intMaxRows), mRowVapFact(intMaxRows), mRowBackup(intMaxRows), mSectionFlags(intMaxRows)
        End Sub

#Region " Cap and row helpers "

        ''' <summary>
        ''' Row lengths along the flow path: row n stands dblFirstRowIn + (n - 1) row pitches from the
        ''' tower wall, and its length is the tower chord there, 2 Sqrt(d (D - d)); 0 outside the tower.
        ''' </summary>
        Private Sub ComputePitchTestValues(ByVal dblFirstRowIn As Double, ByVal dblRowPitchIn As Double, ByVal dblCapODIn As Double,
                                           ByVal dblTowerDiaIn As Double, ByVal shtRows As Short)
            Dim shtRow As Short
            Dim dblDistIn As Double
            For shtRow = 1 To Min(shtRows, intMaxRows)
                dblDistIn = dblFirstRowIn + (shtRow - 1) * dblRowPitchIn
                mRowLength(shtRow) = 0
                If dblDistIn > 0 And dblDistIn < dblTowerDiaIn Then mRowLength(shtRow) = 2 * Sqrt(dblDistIn * (dblTowerDiaIn - dblDistIn))
            Next shtRow
        End Sub

        ''' <summary>
        ''' Areas of one cap, in2: riser inside (dblCapFact), annulus between riser and cap
        ''' (dblNeckFact), reversal at the riser top (dblVapDryFact), slots (dblSlotFact) and the free
        ''' area of a pitch cell around the cap (dblAreaFact). The riser is the reference section:
        ''' velocity 1 and the entry loss 0.5 (1 - riser / pitch cell) velocity heads.
        ''' </summary>
        Private Sub PropertiesDown(ByRef dblCapFact As Double, ByRef dblNeckFact As Double, ByRef dblVapDryFact As Double, ByRef dblSlotFact As Double,
                                   ByRef dblAreaFact As Double, ByRef dblSectionVel As Double, ByRef dblSectionCoef As Double)
            Dim dblPitchArea As Double = mBasePitchIn * mRowPitchIn
            dblCapFact = PI / 4 * mRiserIDIn * mRiserIDIn
            dblNeckFact = PI / 4 * (mCapIDIn * mCapIDIn - mRiserODIn * mRiserODIn)
            dblVapDryFact = PI * mRiserIDIn * Max(mSkirtClearanceIn + mCapHtIn - mRiserHtIn, 0)
            dblSlotFact = mNoOfSlots * (mSlotWdtTopIn + mSlotWdtBtmIn) / 2 * mSlotHtIn
            dblAreaFact = dblPitchArea - PI / 4 * mCapODIn * mCapODIn
            dblSectionVel = 1
            dblSectionCoef = 0
            If dblPitchArea > 0 Then dblSectionCoef = 0.5 * (1 - dblCapFact / dblPitchArea)
        End Sub

        ''' <summary>
        ''' Velocity of the vapour leaving the slots (relative to the riser) and the loss through the
        ''' cap, in riser velocity heads: the reference loss, the 180 degree turn (1), the annulus and
        ''' the slot exit, (riser / area)^2 each. The shape flags do not enter it.
        ''' </summary>
        Private Sub VelsPDropsShroudHang(ByVal dblSlotFact As Double, ByVal dblCapFact As Double, ByVal dblRefVel As Double, ByVal dblNeckFact As Double,
                                         ByVal dblRefCoef As Double, ByVal dblAreaFact As Double, ByVal shtRiserShape As Short, ByVal shtAnnulusShape As Short,
                                         ByRef dblVel As Double, ByRef dblCoef As Double)
            dblVel = dblRefVel
            dblCoef = dblRefCoef + 1
            If dblNeckFact > 0 Then dblCoef += (dblCapFact / dblNeckFact) ^ 2
            If dblSlotFact > 0 Then
                dblVel = dblRefVel * dblCapFact / dblSlotFact
                dblCoef += (dblCapFact / dblSlotFact) ^ 2
            End If
        End Sub

        ''' <summary>
        ''' Starts the row arrays: every row gets the even vapour F-factor dblVapCFact (rhoL -
        ''' rhoV)^0.5, which dblVelInit returns; the row results are cleared.
        ''' </summary>
        Private Sub VelArraysInit(ByVal dblVapCFact As Double, ByRef dblVelInit As Double)
            Dim shtRow As Short
            dblVelInit = dblVapCFact * Sqrt(mLiqDens - mVapDens)
            For shtRow = 0 To intMaxRows
                mRowVapFact(shtRow) = dblVelInit
                mRowFactor(shtRow) = 0
                mRowFlowArea(shtRow) = 0
                mRowHydRadius(shtRow) = 0
                mRowGradient(shtRow) = 0
                mRowLiqHt(shtRow) = 0
                mRowBackup(shtRow) = 0
            Next shtRow
        End Sub

        ''' <summary>
        ''' Liquid flow across one row of caps: the flow area and hydraulic radius (CalcRowFlowArea),
        ''' the row's blockage (caps times cap OD over the row length, dblRowFactor) and the
        ''' hydraulic gradient across it, blockage times the liquid's velocity head, inches.
        ''' dblLiqRate is in gpm; the vapour factor and pitch do not enter it.
        ''' </summary>
        Private Sub CalcRowHydraulics(ByVal dblRowVapFact As Double, ByVal dblLiqRate As Double, ByVal dblLiqHt As Double, ByVal isSquarePitch As Boolean,
                                      ByVal dblRowLength As Double, ByVal dblWallGap As Double, ByVal dblLevelHt As Double, ByVal dblCapsInRow As Double,
                                      ByRef dblRowFactor As Double, ByRef dblFlowArea As Double, ByRef dblHydRadius As Double, ByRef dblGradInc As Double)
            Dim dblVelFtS As Double
            CalcRowFlowArea(dblLiqHt, dblRowLength, dblWallGap, dblLevelHt, dblCapsInRow, dblFlowArea, dblHydRadius)
            dblRowFactor = 0
            If dblRowLength > 0 Then dblRowFactor = Min(dblCapsInRow * mCapODIn / dblRowLength, 1)
            dblGradInc = 0
            If dblFlowArea > 0 Then
                dblVelFtS = dblLiqRate / 448.83 / (dblFlowArea / 144)
                dblGradInc = dblRowFactor * 12 * dblVelFtS * dblVelFtS / (2 * mTrayFunc.Gc)
            End If
        End Sub

        ''' <summary>Backup at a row: the first row's backup plus the gradient across the row.</summary>
        Private Sub StoreRowBackup(ByVal shtRow As Short, ByVal dblCapFact As Double, ByVal dblAreaFact As Double, ByVal dblNoOfSlots As Double,
                                   ByVal dblBackupTotal As Double, ByVal dblRunLiqHt As Double, ByVal dblGradInc As Double)
            mRowBackup(shtRow) = dblBackupTotal + dblGradInc
        End Sub

        ''' <summary>
        ''' Wet drop of a cap at zero seal: the slot opening the vapour needs at C-factor dblCFact
        ''' through the riser area (SlotOpening).
        ''' </summary>
        Private Function CapZeroSealWetDP(ByVal dblCFact As Double, ByVal dblRiserAreaIn2 As Double, ByVal dblSlotHt As Double, ByVal dblSlotWdtTop As Double,
                                          ByVal dblSlotWdtBtm As Double, ByVal dblSlotPitch As Double, ByVal dblRingHt As Double, ByVal dblSkirtHt As Double,
                                          ByVal dblNoOfSlots As Double) As Double
            Dim dblOpening As Double
            SlotOpening(dblCFact, dblRiserAreaIn2, dblSlotHt, dblSlotWdtTop, dblSlotWdtBtm, dblSlotPitch, dblRingHt, dblSkirtHt, dblNoOfSlots, dblOpening)
            Return dblOpening
        End Function

#End Region

    End Class

End Namespace
