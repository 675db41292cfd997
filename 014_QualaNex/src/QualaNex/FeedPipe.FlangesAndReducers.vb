' Supplies flange outside diameters and reducer geometry for a feed pipe, in inches unless
' converted. FlangeODIn picks one of two fixed diameter tables by pipe type and flange
' description, and falls back to a quadratic fit for sizes not listed. Each reducer-length
' property checks whether a reducer exists at one junction, takes the larger of the two joined
' diameters and passes it to FittingLengthIn, otherwise returning the no-value sentinel.
' ReducerInnerDiaDiffIn reduces two schedules to one weight class and subtracts the inner
' diameters looked up for both sizes.
Imports System.Math
Imports PelleTor.clsKOYRowItems
Imports AlleRio.clsDefinitions
Imports VelteRio
Imports QuanoTro
Imports PelleTor.clsCommon
Imports PelleTor.clsDesignStandard
Imports PelleTor.clsFabricationSpecGroup
Imports PelleTor.clsFabricationSpecification
Imports PelleTor.clsFlange
Imports PelleTor.clsGasket
Imports PelleTor.clsMatl
Imports PelleTor.clsMATLCategory
Imports PelleTor.clsPadEyeCatalog
Imports PelleTor.clsPadEyeGroup
Imports PelleTor.clsPadEyePair
Imports PelleTor.clsPart10Rule
Imports PelleTor.clsPipeGroup
Imports PelleTor.clsPipeItem
Imports PelleTor.clsPipeItemCatalog
Imports PelleTor.clsPressureClass
Imports PelleTor.clsPressureClassDefinition
Imports PelleTor.clsSpecialPad
Imports PelleTor.clsUtilityItemCatalog
Imports PelleTor.clsValveHubDia
Namespace QualaNex
Partial Public Class FeedPipe

#Region "  B31.3 Check"

    ''' <summary>
    ''' Returns a flange outside diameter for a nominal size at the given feed pipe index; the index
    ''' only chooses which table applies, and the size alone chooses the row.
    ''' </summary>
    Public ReadOnly Property FlangeODIn(ByVal intDIndex As Int16, ByVal NominalDiaIn As Double) As Double
        Get
            ' Starts at the sentinel so the check after the tables can tell whether any case
            ' matched.
            Dim retval As Double = gintANSISizeNONVALUE

            ' Both conditions must hold to use the larger table; at 2 in, for example, this branch
            ' gives 6.5 while the other gives 6.0.
            If strFeedPipeType(intDIndex, False) = Fabrication And strFlangeDescription(intDIndex) = DeviceFlangeSize Then
                ' Cases test exact equality on a Double, so a size such as 2.49 or 22 matches no
                ' row and goes to the fitted formula below.
                Select Case NominalDiaIn
                    Case Is = 0.5
                        retval = 3.75
                    Case Is = 0.75
                        retval = 4.625
                    Case Is = 1.0#
                        retval = 4.875
                    Case Is = 1.25
                        retval = 5.25
                    Case Is = 1.5
                        retval = 6.125
                    Case Is = 2.0#
                        retval = 6.5
                    Case Is = 2.5
                        retval = 7.5
                    Case Is = 3.0#
                        retval = 8.25
                    Case Is = 3.5
                        retval = 9.0#
                    Case Is = 4.0#
                        retval = 10.0#
                    Case Is = 5.0#
                        retval = 11.0#
                    Case Is = 6.0#
                        retval = 12.5
                    Case Is = 8.0#
                        retval = 15.0#
                    Case Is = 10.0#
                        retval = 17.5
                    Case Is = 12.0#
                        retval = 20.5
                    Case Is = 14.0#
                        retval = 23.0#
                    Case Is = 16.0#
                        retval = 25.5
                    Case Is = 18.0#
                        retval = 28.0#
                    Case Is = 20.0#
                        retval = 30.5
                    Case Is = 24.0#
                        retval = 36.0#
                End Select
            Else
                ' Default table, used for every other pipe type or flange description.
                Select Case NominalDiaIn
                    Case Is = 0.5
                        retval = 3.5
                    Case Is = 0.75
                        retval = 3.875
                    Case Is = 1.0#
                        retval = 4.25
                    Case Is = 1.25
                        retval = 4.625
                    Case Is = 1.5
                        retval = 5.0#
                    Case Is = 2.0#
                        retval = 6.0#
                    Case Is = 2.5
                        retval = 7.0#
                    Case Is = 3.0#
                        retval = 7.5
                    Case Is = 3.5
                        retval = 8.5
                    Case Is = 4.0#
                        retval = 9.0#
                    Case Is = 5.0#
                        retval = 10.0#
                    Case Is = 6.0#
                        retval = 11.0#
                    Case Is = 8.0#
                        retval = 13.5
                    Case Is = 10.0#
                        retval = 16.0#
                    Case Is = 12.0#
                        retval = 19.0#
                    Case Is = 14.0#
                        retval = 21.0#
                    Case Is = 16.0#
                        retval = 23.5
                    Case Is = 18.0#
                        retval = 25.0#
                    Case Is = 20.0#
                        retval = 27.5
                    Case Is = 24.0#
                        retval = 32.0#
                End Select
            End If
            ' Fills in sizes neither table lists. For 30 in: 0.0062*900 + 0.4537*30 + 1.7462 =
            ' 20.9372, formatted to "20.94" and converted back to a Double on assignment.
            If retval = gintANSISizeNONVALUE Then
                retval = Format(0.0062 * NominalDiaIn ^ 2 + 0.4537 * NominalDiaIn + 1.7462, "0.00")
            End If

            Return retval
        End Get

    End Property
#End Region

#Region "  Reducer Length for Nozzle"
    ''' <summary>
    ''' Larger nominal size's inner diameter minus the smaller one's, after reducing both schedules
    ''' to one weight class and choosing the lookup schedule per size range; equal sizes in the same
    ''' range give zero.
    ''' </summary>
    Private ReadOnly Property ReducerInnerDiaDiffIn(ByVal NominalDia1In As Double, ByVal NominalDia2In As Double, ByVal strSchedule1 As String, ByVal strSchedule2 As String) As Double
        Get
            Dim retval As Double
            Dim strPipeType As String
            Dim dblLgIDIn, dblSmIDIn As Double

            ' Checked first, so a missing schedule or one starting with the minus prefix on either
            ' end wins over any heavier schedule on the other end.
            If strSchedule1 = ScheduleNONVALUE Or strSchedule2 = ScheduleNONVALUE Or Left(strSchedule1, 4) = ScheduleMinusVALUE _
                Or Left(strSchedule2, 4) = ScheduleMinusVALUE Then
                strPipeType = PipeItemStdWt
            ElseIf strSchedule1 = Schedule120VALUE Or strSchedule2 = Schedule120VALUE Or _
                    strSchedule1 = Schedule160VALUE Or strSchedule2 = Schedule160VALUE Or _
                    strSchedule1 = strDoubleExtraStrong Or strSchedule2 = strDoubleExtraStrong Or _
                    strSchedule1 = PipeItemExtraStrong Or strSchedule2 = PipeItemExtraStrong Then
                strPipeType = PipeItemExtraStrong
            Else
                ' Schedules 10 through 40 on either end fall into the Schedule 40 group; anything
                ' left over is treated as Schedule 60.
                If strSchedule1 = Schedule30VALUE Or strSchedule2 = Schedule30VALUE Or _
                    strSchedule1 = Schedule20VALUE Or strSchedule2 = Schedule20VALUE Or _
                    strSchedule1 = Schedule10VALUE Or strSchedule2 = Schedule10VALUE Or _
                    strSchedule1 = Schedule40VALUE Or strSchedule2 = Schedule40VALUE Then
                    strPipeType = Schedule40VALUE
                Else
                    strPipeType = Schedule60VALUE
                End If
            End If
            Dim dblLgNominalDiaIn As Double
            Dim dblSmNominalDiaIn As Double
            ' Sorts the sizes so the argument order does not matter; with equal sizes both take
            ' NominalDia2In.
            If NominalDia1In < NominalDia2In Then
                dblSmNominalDiaIn = NominalDia1In
                dblLgNominalDiaIn = NominalDia2In
            Else
                dblSmNominalDiaIn = NominalDia2In
                dblLgNominalDiaIn = NominalDia1In
            End If

            ' Standard weight uses its own lookup below 24 in and the minus-prefix schedule at 24
            ' in and above.
            If strPipeType = PipeItemStdWt Then
                If dblSmNominalDiaIn < 24.0# Then
                    dblSmIDIn = DefaultPipeInnerDiaIn(PipeItemStdWt, dblSmNominalDiaIn)
                Else
                    dblSmIDIn = DefaultPipeInnerDiaIn(ScheduleMinusVALUE, dblSmNominalDiaIn)
                End If

                If dblLgNominalDiaIn < 24.0# Then
                    dblLgIDIn = DefaultPipeInnerDiaIn(PipeItemStdWt, dblLgNominalDiaIn)
                Else
                    dblLgIDIn = DefaultPipeInnerDiaIn(ScheduleMinusVALUE, dblLgNominalDiaIn)
                End If
            ElseIf strPipeType = PipeItemExtraStrong Then
                ' The size threshold comes from the constant lookup, and at or above it the lookup
                ' switches to Schedule 20.
                If dblSmNominalDiaIn < App.ConstantLookup.agy(1326) Then
                    dblSmIDIn = DefaultPipeInnerDiaIn(PipeItemExtraStrong, dblSmNominalDiaIn)
                Else
                    dblSmIDIn = DefaultPipeInnerDiaIn(Schedule20VALUE, dblSmNominalDiaIn)
                End If

                If dblLgNominalDiaIn < App.ConstantLookup.agy(1326) Then
                    dblLgIDIn = DefaultPipeInnerDiaIn(PipeItemExtraStrong, dblLgNominalDiaIn)
                Else
                    dblLgIDIn = DefaultPipeInnerDiaIn(Schedule20VALUE, dblLgNominalDiaIn)
                End If
            ElseIf strPipeType = Schedule40VALUE Then
                ' Three ranges: below the looked-up threshold use Schedule 40, above 24 in use
                ' Schedule 30, and sizes between (24 in itself included) use the extra strong
                ' lookup.
                If dblSmNominalDiaIn < App.ConstantLookup.agy(1326) Then
                    dblSmIDIn = DefaultPipeInnerDiaIn(Schedule40VALUE, dblSmNominalDiaIn)
                ElseIf dblSmNominalDiaIn > 24.0# Then
                    dblSmIDIn = DefaultPipeInnerDiaIn(Schedule30VALUE, dblSmNominalDiaIn)
                Else
                    dblSmIDIn = DefaultPipeInnerDiaIn(PipeItemXS, dblSmNominalDiaIn)
                End If

                If dblLgNominalDiaIn < App.ConstantLookup.agy(1326) Then
                    dblLgIDIn = DefaultPipeInnerDiaIn(Schedule40VALUE, dblLgNominalDiaIn)
                ElseIf dblLgNominalDiaIn > 24.0# Then
                    dblLgIDIn = DefaultPipeInnerDiaIn(Schedule30VALUE, dblLgNominalDiaIn)
                Else
                    dblLgIDIn = DefaultPipeInnerDiaIn(PipeItemXS, dblLgNominalDiaIn)
                End If
            Else
                ' Only the Schedule 60 case reaches here, and both sizes use that schedule
                ' directly.
                dblSmIDIn = DefaultPipeInnerDiaIn(strPipeType, dblSmNominalDiaIn)
                dblLgIDIn = DefaultPipeInnerDiaIn(strPipeType, dblLgNominalDiaIn)
            End If

            retval = dblLgIDIn - dblSmIDIn
            Return retval
        End Get

    End Property

    ''' <summary>
    ''' Inch length scaled by MtoInCFac and divided by LengthConversionFactor; when no reducer
    ''' exists, the sentinel is scaled too rather than passed through unchanged.
    ''' </summary>
    Public ReadOnly Property NozzleToLateralReducerLgt(ByVal intDIndex As Int16) As Double
        Get
            Return NozzleToLateralReducerLgtIn(intDIndex) * _unitConverter.MtoInCFac / _unitConverter.LengthConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Sized from the larger end: a 4 in nozzle on a 6 in lateral gives FittingLengthIn(6).
    ''' </summary>
    Public ReadOnly Property NozzleToLateralReducerLgtIn(ByVal intDIndex As Int16) As Double
        Get
            Dim retval As Double
            If isNozzleToLateralReducer(intDIndex) Then
                ' Uses the raw nozzle diameter and the lateral diameter at position 0, not closest
                ' nominal sizes as the header methods do.
                Dim dblDiaIn As Double = NozzleDiaIn(intDIndex)
                If dblDiaIn < LateralDiaIn(intDIndex, 0) Then
                    dblDiaIn = LateralDiaIn(intDIndex, 0)
                End If
                retval = FittingLengthIn(dblDiaIn)
            Else
                ' No reducer at this junction, so callers receive the sentinel instead of a
                ' length.
                retval = gintANSISizeNONVALUE
            End If
            Return retval
        End Get
    End Property
    ''' <summary>
    ''' Same pattern as the lateral case, but both diameters are rounded to the closest nominal size
    ''' before the larger is taken.
    ''' </summary>
    Public ReadOnly Property NozzleToHeaderReducerLgtIn(ByVal intDIndex As Int16) As Double
        Get
            Dim retval As Double
            If isNozzleToHeaderReducer(intDIndex) Then
                Dim dblDiaIn As Double = NozzleClosestNominalDiaIn(intDIndex)
                If dblDiaIn < HeaderClosestNominalDiaIn(intDIndex) Then
                    dblDiaIn = HeaderClosestNominalDiaIn(intDIndex)
                End If
                retval = FittingLengthIn(dblDiaIn)
            Else
                retval = gintANSISizeNONVALUE
            End If
            Return retval
        End Get

    End Property

    ''' <summary>
    ''' Header-to-T-pipe reducer length, taken from the larger of the T-pipe and header closest
    ''' nominal diameters, or the sentinel when there is no reducer.
    ''' </summary>
    Public ReadOnly Property HeaderToTPipeReducerLgtIn(ByVal intDIndex As Int16) As Double
        Get
            Dim retval As Double
            If isHeaderToTPipeReducer(intDIndex) Then
                Dim dblDiaIn As Double = TPipeClosestNominalDiaIn(intDIndex)
                If dblDiaIn < HeaderClosestNominalDiaIn(intDIndex) Then
                    dblDiaIn = HeaderClosestNominalDiaIn(intDIndex)
                End If
                retval = FittingLengthIn(dblDiaIn)
            Else
                retval = gintANSISizeNONVALUE
            End If
            Return retval
        End Get

    End Property
#End Region
End Class
End Namespace
