' Converts stored metric per-pipe values into the current display units and text, works out each
' pipe's target flow split, and fills sections 1 and 2 from the index-0 settings. Every member is
' keyed by the pipe index intDIndex into shared per-pipe data such as _pipeRecords and
' _unitConverter. The split-ratio function and the isRODesign getter both branch on
' strFeedPipeType first.
Imports PelleTor47.ACSolver47
Imports PelleTor47.Non_Linear_Solver47

Namespace QualaNex
Partial Public Class FeedPipe


    Public Function FinalNozzleCLToPipeBtm(ByVal intDIndex As Short) As Double
        ' The result is the stored metre value divided by HeightConversionFactor, so it follows
        ' whichever height unit the converter currently holds.
        FinalNozzleCLToPipeBtm = FinalNozzleCLToPipeBtmM(intDIndex) / _unitConverter.HeightConversionFactor
    End Function


    Public ReadOnly Property LinkedPipeOD2In(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            ' Finds the nominal diameter closest to this section's lateral, then maps that nominal
            ' size to an outside diameter in inches.
            LinkedPipeOD2In = PipeODIn(LateralClosestNominalDiaIn(intDIndex, intSIndex))

        End Get
    End Property


    Public ReadOnly Property Temperature(ByVal intDIndex As Short) As Double
        Get
            ' The K_NA sentinel is passed through unchanged so a missing temperature is never
            ' converted into a plausible-looking number.
            If TemperatureC(intDIndex) = K_NA Then
                Temperature = K_NA
                Exit Property
            End If
            With _unitConverter
                ' A unit ID outside these three cases leaves the property at its default of 0. For
                ' example, 100 °C gives 373.15 in Kelvin.
                Select Case .intCurrentTemperatureUnitID
                    Case en_TemperatureUnitID.Celsius
                        Temperature = TemperatureC(intDIndex)
                    Case en_TemperatureUnitID.Fahrenheit
                        Temperature = K_Fahrenheit + (TemperatureC(intDIndex) * K_CtoFMultiplier)
                    Case en_TemperatureUnitID.Kelvin
                        Temperature = TemperatureC(intDIndex) + 273.15
                End Select
            End With
        End Get
    End Property


    Public ReadOnly Property strTemperature(ByVal intDIndex As Short, ByVal isMetric As Boolean) As String
        Get
            ' A missing temperature becomes an empty string instead of the sentinel value.
            If TemperatureC(intDIndex) = K_NA Then
                strTemperature = ""
                Exit Property
            End If
            If isMetric Then
                strTemperature = Format(TemperatureC(intDIndex), "")
            Else
                strTemperature = Format(TemperatureF(intDIndex), "")
            End If
        End Get
    End Property


    ''' <summary>
    ''' Mixed pipes take the whole K_Total, and lateral pipes take a percentage share per section.
    ''' For example, 60 in TargetPctFlowToSectionA gives K_Total*60/K_100Pct. Any other pipe type
    ''' returns 0.
    ''' </summary>
    Public Function TargetSplitRatioToL(ByVal intDIndex As Double, ByVal intSplitIndex As Short) As Double
        If strFeedPipeType(intDIndex, False) = strFP_Mix Then
            TargetSplitRatioToL = K_Total
        ElseIf strFeedPipeType(intDIndex, False) = strFP_Latl Then
            If intSplitIndex = 1 Then
                TargetSplitRatioToL = K_Total * TargetPctFlowToSectionA(intDIndex) / K_100Pct
            ElseIf intSplitIndex = 2 Then
                TargetSplitRatioToL = K_Total * TargetPctFlowToSectionB(intDIndex) / K_100Pct
            Else
                ' Only split indexes 1 and 2 exist, so any other index yields K_NA.
                TargetSplitRatioToL = K_NA
            End If
        Else
            TargetSplitRatioToL = 0
        End If
    End Function

    Public Property isRODesign(ByVal intDIndex As Short) As Boolean
        Get
            ' For non-lateral pipes the getter exits before the assignment and returns False. The
            ' setter writes HeaderActive whatever the pipe type.
            If strFeedPipeType(intDIndex, False) <> strFP_Latl Then Exit Property
            isRODesign = _pipeRecords(intDIndex).HeaderActive
        End Get
        Set(ByVal Value As Boolean)
            _pipeRecords(intDIndex).HeaderActive = Value
        End Set
    End Property

    Public Sub SetRODesign(ByVal intDIndex As Short)
        Dim intSIndex1 As Short


        ' An index-0 value is copied only when it is flagged and the section's own flag is clear,
        ' so a section value flagged by itself is kept.
        For intSIndex1 = 1 To 2
            If isLateralDiaF(intDIndex, 0) Then
                If isLateralDiaF(intDIndex, intSIndex1) = False Then

                    LateralDiaM(intDIndex, intSIndex1) = LateralDiaM(intDIndex, 0)
                End If
            End If
            If isLateralNominalDiaF(intDIndex, 0) Then
                If isLateralNominalDiaF(intDIndex, intSIndex1) = False Then
                    LateralNominalDiaInSet(intDIndex, intSIndex1) = LateralNominalDiaIn(intDIndex, 0)
                End If
            End If
            If isLateralScheduleF(intDIndex, 0) Then
                If isLateralScheduleF(intDIndex, intSIndex1) = False Then
                    strLateralSchedule(intDIndex, intSIndex1) = strLateralSchedule(intDIndex, 0)
                End If
            End If
            If isPipeWallthkF(intDIndex, 0) Then
                If isPipeWallthkF(intDIndex, intSIndex1) = False Then
                    PipeWallThkM(intDIndex, intSIndex1) = PipeWallThkM(intDIndex, 0)
                End If
            End If
            If isDowntubesDiaF(intDIndex, 0) Then
                If isDowntubesDiaF(intDIndex, intSIndex1) = False Then
                    DowntubesDiaM(intDIndex, intSIndex1) = DowntubesDiaM(intDIndex, 0)
                End If
            End If


            If isDowntubesNominalDiaF(intDIndex, 0) Then
                If isDowntubesNominalDiaF(intDIndex, intSIndex1) = False Then
                    DowntubesNominalDiaInSet(intDIndex, intSIndex1) = DowntubesNominalDiaIn(intDIndex, 0)
                End If
            End If

            ' This check does not depend on intSIndex1. Once the first pass has aligned sections 1
            ' and 2 with index 0, the check is false on the second pass.
            If strLateralLocation(intDIndex, 0) <> strLateralLocation(intDIndex, 1) And strLateralLocation(intDIndex, 1) = strLateralLocation(intDIndex, 2) Then
                strLateralLocationSet(intDIndex, 1) = strLateralLocation(intDIndex, 0)
                strLateralLocationSet(intDIndex, 2) = strLateralLocation(intDIndex, 0)
            End If

            If strTransitionMethodToLateral(intDIndex, 0) <> strTransitionMethodToLateral(intDIndex, 1) And strTransitionMethodToLateral(intDIndex, 1) = strTransitionMethodToLateral(intDIndex, 2) Then
                ' Unlike the location, which is written through strLateralLocationSet, the
                ' transition method is written straight through its own property.
                strTransitionMethodToLateral(intDIndex, 1) = strTransitionMethodToLateral(intDIndex, 0)
                strTransitionMethodToLateral(intDIndex, 2) = strTransitionMethodToLateral(intDIndex, 0)
            End If

        Next intSIndex1

    End Sub

End Class
End Namespace
