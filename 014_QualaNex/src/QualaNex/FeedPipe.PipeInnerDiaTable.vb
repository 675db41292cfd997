' Looks up a fixed inner-diameter value for a pipe schedule code and a nominal diameter, as a
' read-only parameterized property on the partial FeedPipe class. The schedule string picks one of
' twelve tables, and the nominal size picks a row within that table. Nothing is interpolated or
' calculated: a result comes only from an exact match against the literal keys. Any schedule or
' size with no row yields ZERO_DOUBLE, so callers must test for that value before using the result
' in later geometry. No instance state is read, so the result depends only on the two arguments
' and calls may come in any order.
Namespace QualaNex
Partial Public Class FeedPipe


    ''' <summary>
    ''' Both arguments are keys, not ranges: NominalDiaIn must equal a listed size exactly as a
    ''' Double, because Select Case compares by equality. For example, 1.25 finds a row under "10S",
    ''' but 1.2, or 1.2499999 left over from earlier arithmetic, falls to Case Else and returns
    ''' ZERO_DOUBLE. To add a size, add a Case to every schedule that should carry it.
    ''' </summary>
    ReadOnly Property DefaultPipeInnerDiaIn(ByVal strSchedule As String, ByVal NominalDiaIn As Double) As Double
        Get
            ' This starting value is needed because the outer Select Case has no Case Else. An
            ' unrecognised schedule string leaves dRet untouched, so this value is what the
            ' property returns for it.
            Dim dRet As Double = ZERO_DOUBLE

            ' The whole string must match a Case label, so a value with surrounding spaces such as
            ' " 40S" finds no table. Whether letter case matters follows the project's Option
            ' Compare setting.
            Select Case strSchedule
                Case "5S"
                    ' "5S" covers 0.5 through 24 but has no row for 1.25, so 1.25 under this
                    ' schedule returns ZERO_DOUBLE even though "10S" lists it.
                    Select Case NominalDiaIn
                        Case 0.5
                            dRet = 0.567
                        Case 0.75
                            dRet = 0.815
                        Case 1.0
                            dRet = 1.063
                        Case 1.5
                            dRet = 1.59
                        Case 2.0
                            dRet = 2.157
                        Case 2.5
                            dRet = 2.635
                        Case 3.0
                            dRet = 3.176
                        Case 3.5
                            dRet = 3.665
                        Case 4.0
                            dRet = 4.2
                        Case 5.0
                            dRet = 5.24
                        Case 6.0
                            dRet = 6.284
                        Case 8.0
                            dRet = 8.259
                        Case 10.0
                            dRet = 10.27
                        Case 12.0
                            dRet = 12.291
                        ' From 14 upward, the returned values are smaller than the nominal size
                        ' (14 gives 13.375). Smaller sizes return values above it (0.5 gives
                        ' 0.567), so callers cannot assume either relation.
                        Case 14.0
                            dRet = 13.375
                        Case 16.0
                            dRet = 15.376
                        Case 18.0
                            dRet = 17.376
                        Case 20.0
                            dRet = 19.376
                        Case 24.0
                            dRet = 23.376
                        Case Else
                            dRet = ZERO_DOUBLE
                    End Select
                ' These keys are written as Integer literals such as 1 and 2. They widen to
                ' Double, so 1 here selects the same input as 1.0 in the "5S" table.
                Case "10S"
                    Select Case NominalDiaIn
                        Case 0.5
                            dRet = 0.674
                        Case 0.75
                            dRet = 0.884
                        Case 1
                            dRet = 1.097
                        Case 1.25
                            dRet = 1.442
                        Case 1.5
                            dRet = 1.682
                        Case 2
                            dRet = 2.157
                        Case 2.5
                            dRet = 2.635
                        Case 3
                            dRet = 3.211
                        Case 3.5
                            dRet = 3.69
                        Case 4
                            dRet = 4.248
                        Case 5
                            dRet = 5.295
                        Case 6
                            dRet = 6.358
                        Case 8
                            dRet = 8.198
                        Case 10
                            dRet = 10.334
                        Case 12
                            dRet = 12.29
                        Case 14
                            dRet = 13.42
                        Case 16
                            dRet = 15.376
                        Case 18
                            dRet = 17.376
                        Case 20
                            dRet = 19.25
                        Case 24
                            dRet = 23.25
                        Case Else
                            dRet = ZERO_DOUBLE
                    End Select
                ' "20S" only has rows for 22, 24 and 26, so any smaller nominal size under this
                ' schedule returns ZERO_DOUBLE.
                Case "20S"
                    Select Case NominalDiaIn
                        Case 22
                            dRet = 21.5
                        Case 24
                            dRet = 23.5
                        Case 26
                            dRet = 25.376
                        Case Else
                            dRet = ZERO_DOUBLE
                    End Select
                ' "30S" has just two rows, and its value for 26, 25.376, is the same as the "20S"
                ' row for 26.
                Case "30S"
                    Select Case NominalDiaIn
                        Case 26
                            dRet = 25.376
                        Case 28
                            dRet = 27.376
                        Case Else
                            dRet = ZERO_DOUBLE
                    End Select
                ' "40S" jumps from 0.5 straight to 5, so sizes 0.75 through 4 have no row here.
                ' Its rows for 0.5 and for 5 through 26 carry the same values as the "STD" table,
                ' so an edit to one may need the same edit in the other.
                Case "40S"
                    Select Case NominalDiaIn
                        Case 0.5
                            dRet = 0.622
                        Case 5
                            dRet = 5.047
                        Case 6
                            dRet = 6.065
                        Case 8
                            dRet = 7.981
                        Case 10
                            dRet = 10.02
                        Case 12
                            dRet = 11.938
                        Case 14
                            dRet = 13.126
                        Case 16
                            dRet = 15
                        Case 18
                            dRet = 16.876
                        Case 20
                            dRet = 18.814
                        Case 22
                            dRet = 20.5
                        Case 24
                            dRet = 22.624
                        Case 26
                            dRet = 24.5
                        Case 28
                            dRet = 26.5
                        Case 30
                            dRet = 28.5
                        Case 32
                            dRet = 30.624
                        Case 36
                            dRet = 34.624
                        Case Else
                            dRet = ZERO_DOUBLE
                    End Select
                ' "60S" runs from 6 to 24 with no row for 22. For 6 through 16 and for 24 its
                ' values equal the "80S" rows. At 18 and 20 they differ: 15.5 and 17.5 here,
                ' against 16.126 and 18 there.
                Case "60S"
                    Select Case NominalDiaIn
                        Case 6
                            dRet = 5.761
                        Case 8
                            dRet = 7.625
                        Case 10
                            dRet = 9.75
                        Case 12
                            dRet = 11.376
                        Case 14
                            dRet = 12.5
                        Case 16
                            dRet = 14.314
                        Case 18
                            dRet = 15.5
                        Case 20
                            dRet = 17.5
                        Case 24
                            dRet = 21.562
                        Case Else
                            dRet = ZERO_DOUBLE
                    End Select
                ' "80S" has 21 rows from 0.5 to 24, including 1.25 and 22. Its values for 5
                ' through 24 are the same as the "XS" table's.
                Case "80S"
                    Select Case NominalDiaIn
                        Case 0.5
                            dRet = 0.546
                        Case 0.75
                            dRet = 0.742
                        Case 1
                            dRet = 0.957
                        Case 1.25
                            dRet = 1.278
                        Case 1.5
                            dRet = 1.5
                        Case 2
                            dRet = 1.939
                        Case 2.5
                            dRet = 2.323
                        Case 3
                            dRet = 2.9
                        Case 3.5
                            dRet = 3.364
                        Case 4
                            dRet = 3.826
                        Case 5
                            dRet = 4.813
                        Case 6
                            dRet = 5.761
                        Case 8
                            dRet = 7.625
                        Case 10
                            dRet = 9.75
                        Case 12
                            dRet = 11.376
                        Case 14
                            dRet = 12.5
                        Case 16
                            dRet = 14.314
                        Case 18
                            dRet = 16.126
                        Case 20
                            dRet = 18
                        Case 22
                            dRet = 19.939
                        Case 24
                            dRet = 21.562
                        Case Else
                            dRet = ZERO_DOUBLE
                    End Select
                ' "120S" has exactly three rows, 12, 14 and 16, and returns the whole numbers 11,
                ' 13 and 15.
                Case "120S"
                    Select Case NominalDiaIn
                        Case 12
                            dRet = 11
                        Case 14
                            dRet = 13
                        Case 16
                            dRet = 15
                        Case Else
                            dRet = ZERO_DOUBLE
                    End Select
                ' "160S" covers 10 through 22 with no gaps between its even sizes. Its row for 12
                ' returns 10.75, the same value "XXS" gives for 12.
                Case "160S"
                    Select Case NominalDiaIn
                        Case 10
                            dRet = 8.5
                        Case 12
                            dRet = 10.75
                        Case 14
                            dRet = 11.814
                        Case 16
                            dRet = 13.5
                        Case 18
                            dRet = 14.438
                        Case 20
                            dRet = 16
                        Case 22
                            dRet = 18
                        Case Else
                            dRet = ZERO_DOUBLE
                    End Select
                ' "STD" has the most keys, 25, running from 0.5 to 32. Together with "40S", it is
                ' one of only two tables with sizes beyond 28.
                Case "STD"
                    Select Case NominalDiaIn
                        Case 0.5
                            dRet = 0.622
                        Case 0.75
                            dRet = 0.824
                        Case 1.0
                            dRet = 1.049
                        Case 1.25
                            dRet = 1.38
                        Case 1.5
                            dRet = 1.61
                        Case 2
                            dRet = 2.067
                        Case 2.5
                            dRet = 2.469
                        Case 3.0
                            dRet = 3.068
                        Case 3.5
                            dRet = 3.548
                        Case 4
                            dRet = 4.026
                        Case 5
                            dRet = 5.047
                        Case 6
                            dRet = 6.065
                        Case 8
                            dRet = 7.981
                        Case 10
                            dRet = 10.02
                        Case 12
                            dRet = 11.938
                        Case 14
                            dRet = 13.126
                        Case 16
                            dRet = 15
                        Case 18
                            dRet = 16.876
                        Case 20
                            dRet = 18.814
                        Case 22
                            dRet = 20.5
                        Case 24
                            dRet = 22.624
                        Case 26
                            dRet = 24.5
                        ' This Case line lists two keys, so 28 and 30 both return 27.376. To give
                        ' 30 its own value, split it out of this line.
                        Case 28, 30
                            dRet = 27.376
                        Case 32
                            dRet = 29.376
                        Case Else
                            dRet = ZERO_DOUBLE
                    End Select
                ' "XS" has no rows for 0.75 through 4, so only 0.5 and the sizes 5 to 24 find a
                ' value.
                Case "XS"
                    Select Case NominalDiaIn
                        Case 0.5
                            dRet = 0.622
                        Case 5
                            dRet = 4.813
                        Case 6
                            dRet = 5.761
                        Case 8
                            dRet = 7.625
                        Case 10
                            dRet = 9.75
                        Case 12
                            dRet = 11.376
                        Case 14
                            dRet = 12.5
                        Case 16
                            dRet = 14.314
                        Case 18
                            dRet = 16.126
                        Case 20
                            dRet = 18
                        Case 22
                            dRet = 19.939
                        Case 24
                            dRet = 21.562
                        Case Else
                            dRet = ZERO_DOUBLE
                    End Select
                ' "XXS" starts at 4 and stops at 12; for example, 8 returns 6.813, while 14 or any
                ' size below 4 returns ZERO_DOUBLE.
                Case "XXS"
                    Select Case NominalDiaIn
                        Case 4
                            dRet = 2.9
                        Case 5
                            dRet = 3.826
                        Case 6
                            dRet = 4.897
                        Case 8
                            dRet = 6.813
                        Case 10
                            dRet = 8.625
                        Case 12
                            dRet = 10.75
                        Case Else
                            dRet = ZERO_DOUBLE
                    End Select
            End Select

            ' Every branch above only assigns dRet, so this single return yields the matched row's
            ' value, or the initial ZERO_DOUBLE when nothing matched.
            Return dRet
        End Get
    End Property


End Class
End Namespace
