Imports KGDefinitions47

Namespace QualaNex
Partial Public Class FeedPipe


#Region "FeedPipe"



    ''' <summary>
    ''' Stores the flag in WallMirrored on the record chosen by intDIndex. There is no getter, so
    ''' this class never reads the flag back under this name.
    ''' </summary>
    Public WriteOnly Property isSlotsSet(ByVal intDIndex As Short) As Boolean
        Set(ByVal value As Boolean)
            _pipeRecords(intDIndex).WallMirrored = value
        End Set
    End Property


    ''' <summary>
    ''' The getter and setter are not symmetric. The setter always writes PipeEnabled, while the
    ''' getter reports it only for types other than "Pipe" with no downtubes at index 0.
    ''' </summary>
    Public Property isDirectionAngled(ByVal intDIndex As Short) As Boolean
        Get
            ' Or does not short-circuit, so LiftFlags(0) is read even for "Pipe" types and must
            ' exist. Either condition forces False whatever PipeEnabled holds, so a value set here
            ' may not read back.
            If strFeedPipeType(intDIndex, False) = "Pipe" Or isDowntubesThere(intDIndex, 0) Then
                Return False
            Else
                ' Reached only when the type is not "Pipe" and isDowntubesThere(intDIndex, 0) is
                ' False. The value returned is whatever the setter last wrote for this record.
                Return _pipeRecords(intDIndex).PipeEnabled
            End If
        End Get

        Set(ByVal value As Boolean)
            ' This is stored unconditionally; the getter decides whether it shows.
            _pipeRecords(intDIndex).PipeEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' intSIndex picks the section within the record's GasketFlags array, the same way the trough
    ''' size properties index their per-section arrays. A section index outside that array throws at
    ''' run time.
    ''' </summary>
    Public Property isFlashTrough(ByVal intDIndex As Short, ByVal intSIndex As Short) As Boolean
        Get
            Return _pipeRecords(intDIndex).GasketFlags(intSIndex)
        End Get
        Set(ByVal value As Boolean)
            _pipeRecords(intDIndex).GasketFlags(intSIndex) = value
        End Set
    End Property

    ''' <summary>
    ''' Write-only: the value goes to HeaderReady and cannot be read through this property.
    ''' isPerfTroughHood is a separate per-section flag and is not affected by this one.
    ''' </summary>
    Public WriteOnly Property isTroughHood(ByVal intDIndex As Short) As Boolean
        Set(ByVal value As Boolean)
            _pipeRecords(intDIndex).HeaderReady = value
        End Set
    End Property

    ''' <summary>
    ''' Per-section flag held in SegmentPrimed, addressed by the same intDIndex/intSIndex pair as
    ''' isFlashTrough. Setting one section leaves the other sections of the same record unchanged.
    ''' </summary>
    Public Property isPerfTroughHood(ByVal intDIndex As Short, ByVal intSIndex As Short) As Boolean
        Get
            Return _pipeRecords(intDIndex).SegmentPrimed(intSIndex)
        End Get

        Set(ByVal value As Boolean)
            _pipeRecords(intDIndex).SegmentPrimed(intSIndex) = value
        End Set
    End Property


    ''' <summary>
    ''' A plain pass-through to PipeVisible with no type check. Unlike isDirectionAngled and
    ''' isLateralBlocked, what is written here always reads back unchanged.
    ''' </summary>
    Public Property isHydrInfo(ByVal intDIndex As Short) As Boolean
        Get
            Return _pipeRecords(intDIndex).PipeVisible
        End Get
        Set(ByVal value As Boolean)
            _pipeRecords(intDIndex).PipeVisible = value
        End Set
    End Property

    ''' <summary>
    ''' A plain pass-through to PipeLocked. Each record keeps its own value, so one intDIndex never
    ''' affects another.
    ''' </summary>
    Public Property isUpliftResistance(ByVal intDIndex As Short) As Boolean
        Get
            Return _pipeRecords(intDIndex).PipeLocked
        End Get
        Set(ByVal value As Boolean)
            _pipeRecords(intDIndex).PipeLocked = value
        End Set
    End Property

    ''' <summary>
    ''' Three outcomes are possible. The override from isAlwaysLateralBlocked gives True. A
    ''' Downcomer or DropTray gives the stored ValveReady. Anything else gives False.
    ''' </summary>
    Public Property isLateralBlocked(ByVal intDIndex As Short) As Boolean
        Get

            ' isAlwaysLateralBlocked overrides both the type check and the stored flag.
            If isAlwaysLateralBlocked(intDIndex) Then
                ' The early return means ValveReady is not consulted at all. Writing False through
                ' the setter cannot clear a block that isAlwaysLateralBlocked reports.
                Return True
            End If

            ' Or does not short-circuit, so strFeedPipeType is called twice with the same
            ' arguments. The comparison is an exact string match, so a type spelled differently
            ' falls to the False branch.
            If strFeedPipeType(intDIndex, False) = "Downcomer" Or strFeedPipeType(intDIndex, False) = "DropTray" Then
                ' Only Downcomer and DropTray types report the stored ValveReady. Every other type
                ' reads False even after the setter stored True.
                Return _pipeRecords(intDIndex).ValveReady
            Else
                ' For example, a "Pipe" type with ValveReady stored True still reads False here.
                Return False
            End If
        End Get

        Set(ByVal value As Boolean)
            ' The value is stored unconditionally. Whether it shows depends on the getter's checks
            ' at the time of reading, so changing the pipe type later can make a stored True
            ' visible.
            _pipeRecords(intDIndex).ValveReady = value
        End Set
    End Property

    ''' <summary>
    ''' This property and those down to strNozzleHWBy are plain pass-throughs to one record field
    ''' each. The field names do not match the property names, so trace uses by the field name as
    ''' well.
    ''' </summary>
    Public Property isVentCover(ByVal intDIndex As Short) As Boolean
        Get
            Return _pipeRecords(intDIndex).VentCoverSet
        End Get

        Set(ByVal value As Boolean)
            _pipeRecords(intDIndex).VentCoverSet = value
        End Set
    End Property

    Public Property isDrainHole(ByVal intDIndex As Short) As Boolean
        Get
            Return _pipeRecords(intDIndex).PipeChecked
        End Get
        Set(ByVal value As Boolean)
            _pipeRecords(intDIndex).PipeChecked = value
        End Set
    End Property

    Public Property isVentHole(ByVal intDIndex As Short) As Boolean
        Get
            Return _pipeRecords(intDIndex).PipePrimed
        End Get

        Set(ByVal value As Boolean)
            _pipeRecords(intDIndex).PipePrimed = value
        End Set
    End Property

    ''' <summary>
    ''' The status text is stored as given, with no validation or trimming. Any comparison against
    ''' it elsewhere must match the exact text written here.
    ''' </summary>
    Public Property strTwrStatus(ByVal intDIndex As Short) As String
        Get
            Return _pipeRecords(intDIndex).SpacerTag
        End Get

        Set(ByVal value As String)
            _pipeRecords(intDIndex).SpacerTag = value
        End Set
    End Property

    ''' <summary>
    ''' Held in ElbowTag. The name has no tie to ElbowRadius or ElbowRadiusIn, which compute a
    ''' fitting dimension rather than reading this text.
    ''' </summary>
    Public Property strMechanicalSpecification(ByVal intDIndex As Short) As String
        Get
            Return _pipeRecords(intDIndex).ElbowTag
        End Get

        Set(ByVal value As String)
            _pipeRecords(intDIndex).ElbowTag = value
        End Set
    End Property

    Public Property isGasketSpecified(ByVal intDIndex As Short) As Boolean
        Get
            Return _pipeRecords(intDIndex).SpacerFlag
        End Get

        Set(ByVal value As Boolean)
            _pipeRecords(intDIndex).SpacerFlag = value
        End Set
    End Property


    Public Property isNozzleDimSpecified(ByVal intDIndex As Short) As Boolean
        Get
            Return _pipeRecords(intDIndex).ClampFlag
        End Get

        Set(ByVal value As Boolean)
            _pipeRecords(intDIndex).ClampFlag = value
        End Set
    End Property

    Public Property strNozzleHWBy(ByVal intDIndex As Short) As String
        Get
            Return _pipeRecords(intDIndex).TeeTag
        End Get
        Set(ByVal value As String)
            _pipeRecords(intDIndex).TeeTag = value
        End Set
    End Property

    ''' <summary>
    ''' Write-only per-split flag, stored in PeakPrimed under intSplitIndex. It cannot be read back
    ''' through this class by this name.
    ''' </summary>
    Public WriteOnly Property isSplashBaffleSet(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Set(ByVal value As Boolean)

            _pipeRecords(intDIndex).PeakPrimed(intSplitIndex) = value
        End Set
    End Property

    ''' <summary>
    ''' strDowntubeConnection, strSaddling and isThreaded all take intSplitIndex into separate
    ''' arrays (ValveLabels, ValveNotes, ValveFlags). Entry k of each is addressed by the same split
    ''' index.
    ''' </summary>
    Public Property strDowntubeConnection(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As String
        Get
            Return _pipeRecords(intDIndex).ValveLabels(intSplitIndex)
        End Get

        Set(ByVal value As String)
            _pipeRecords(intDIndex).ValveLabels(intSplitIndex) = value
        End Set
    End Property

    Public Property strSaddling(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As String
        Get
            Return _pipeRecords(intDIndex).ValveNotes(intSplitIndex)
        End Get

        Set(ByVal value As String)
            _pipeRecords(intDIndex).ValveNotes(intSplitIndex) = value
        End Set
    End Property

    Public Property isThreaded(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            Return _pipeRecords(intDIndex).ValveFlags(intSplitIndex)
        End Get

        Set(ByVal value As Boolean)
            _pipeRecords(intDIndex).ValveFlags(intSplitIndex) = value
        End Set
    End Property

    ''' <summary>
    ''' Read by MinDistNozzleToPipeBtmIn. When this is False and the nozzle and lateral diameters
    ''' differ, a reducer transition adds half the diameter step to that minimum distance.
    ''' </summary>
    Public ReadOnly Property isMountExternal(ByVal intDIndex As Short) As Boolean
        Get
            Return _pipeRecords(intDIndex).PipeTwistSet
        End Get
    End Property

    ''' <summary>
    ''' This shares PipeTwistSet with the read-only isMountExternal, so reads and writes of the same
    ''' value go through different names.
    ''' </summary>
    Public WriteOnly Property isMountExternalSet(ByVal intDIndex As Short) As Boolean
        Set(ByVal value As Boolean)
            ' Writing here changes what isMountExternal returns on the next read, and so changes
            ' MinDistNozzleToPipeBtmIn and ElbowBtmElevationIn for the same record.
            _pipeRecords(intDIndex).PipeTwistSet = value
        End Set
    End Property

    ''' <summary>
    ''' Returns exactly one of three strings: "Header", "Below" or "Pipe". Callers can compare
    ''' against those literals without handling any other value.
    ''' </summary>
    Public ReadOnly Property strLocationOfHeaderToTPipeDia(ByVal intDIndex As Short) As String
        Get

            ' "Directly" in the transition method wins over the T-pipe location. Both tests
            ' compare prefixes only, so text after "Directly" or "Below" is ignored.
            If Left(strTransitionMethodToTPipe(intDIndex), 8) = "Directly" Then
                Return "Header"
            End If

            ' For example, a location of "Below grade" gives "Below", while "below" in lower case
            ' fails the comparison and gives "Pipe".
            If Left(strTPipeLocation(intDIndex), 5) = "Below" Then
                Return "Below"
            Else
                ' Any location not starting with "Below", including an empty one, is treated as
                ' "Pipe".
                Return "Pipe"
            End If

        End Get
    End Property

    ''' <summary>
    ''' Both sizes are Doubles compared against enum members, so a size must equal a member's
    ''' numeric value exactly to select its Case. The answer is not symmetric: (a, b) and (b, a) are
    ''' looked up under different Cases.
    ''' </summary>
    Function isReducerAvailable(ByVal NominalDia1In As Double, ByVal NominalDia2In As Double) As Boolean

        ' This is the default result, so a size pair that no Case below matches returns False.
        isReducerAvailable = False

        ' The first matching Case wins. Equal sizes, and any first size of nps36, are accepted
        ' before the size-specific ranges are tried.
        Select Case NominalDia1In

            ' NominalDia2In is listed as a Case value, so equal sizes return True before any
            ' size-specific test. For example, (nps8, nps8) is True without reaching the nps8
            ' range check.
            Case NominalDia2In, KGDefinitions47.D4.NominalPipeSizes.nps36
                isReducerAvailable = True

            Case KGDefinitions47.D4.NominalPipeSizes.nps8
                ' Bounds are exclusive, so a second size equal to either limit is rejected. Which
                ' sizes fall between the limits depends on the enum's numeric values, not on the
                ' names.
                If NominalDia2In > KGDefinitions47.D4.NominalPipeSizes.nps24 And NominalDia2In < KGDefinitions47.D4.NominalPipeSizes.nps12 Then
                    isReducerAvailable = True
                End If

            ' Each range Case here has the same shape. If the lower bound's value is not below the
            ' upper bound's, no second size can pass, and that first size only gives True through
            ' the equal-size Case.
            Case KGDefinitions47.D4.NominalPipeSizes.nps14
                If NominalDia2In > KGDefinitions47.D4.NominalPipeSizes.nps24 And NominalDia2In < KGDefinitions47.D4.NominalPipeSizes.nps6 Then
                    isReducerAvailable = True
                End If

            Case KGDefinitions47.D4.NominalPipeSizes.nps18
                If NominalDia2In > KGDefinitions47.D4.NominalPipeSizes.nps28 And NominalDia2In < KGDefinitions47.D4.NominalPipeSizes.nps2 Then
                    isReducerAvailable = True
                End If

            Case KGDefinitions47.D4.NominalPipeSizes.nps3
                If NominalDia2In > KGDefinitions47.D4.NominalPipeSizes.nps28 And NominalDia2In < KGDefinitions47.D4.NominalPipeSizes.nps1 Then
                    isReducerAvailable = True
                End If

            Case KGDefinitions47.D4.NominalPipeSizes.nps11
                If NominalDia2In > KGDefinitions47.D4.NominalPipeSizes.nps20 And NominalDia2In < KGDefinitions47.D4.NominalPipeSizes.nps5 Then
                    isReducerAvailable = True
                End If

            Case KGDefinitions47.D4.NominalPipeSizes.nps10
                If NominalDia2In > KGDefinitions47.D4.NominalPipeSizes.nps1_5 And NominalDia2In < KGDefinitions47.D4.NominalPipeSizes.nps2_5 Then
                    isReducerAvailable = True
                End If

            Case KGDefinitions47.D4.NominalPipeSizes.nps32
                If NominalDia2In > KGDefinitions47.D4.NominalPipeSizes.nps1_5 And NominalDia2In < KGDefinitions47.D4.NominalPipeSizes.nps4_5 Then
                    isReducerAvailable = True
                End If

            Case KGDefinitions47.D4.NominalPipeSizes.nps15
                If NominalDia2In > KGDefinitions47.D4.NominalPipeSizes.nps7 And NominalDia2In < KGDefinitions47.D4.NominalPipeSizes.nps4_5 Then
                    isReducerAvailable = True
                End If

            Case KGDefinitions47.D4.NominalPipeSizes.nps17
                If NominalDia2In > KGDefinitions47.D4.NominalPipeSizes.nps19 And NominalDia2In < KGDefinitions47.D4.NominalPipeSizes.nps4 Then
                    isReducerAvailable = True
                End If

            Case KGDefinitions47.D4.NominalPipeSizes.nps16
                If NominalDia2In > KGDefinitions47.D4.NominalPipeSizes.nps21 And NominalDia2In < KGDefinitions47.D4.NominalPipeSizes.nps22 Then
                    isReducerAvailable = True
                End If

            Case KGDefinitions47.D4.NominalPipeSizes.nps9
                If NominalDia2In > KGDefinitions47.D4.NominalPipeSizes.nps3_5 And NominalDia2In < KGDefinitions47.D4.NominalPipeSizes.nps23 Then
                    isReducerAvailable = True
                End If

            Case KGDefinitions47.D4.NominalPipeSizes.nps26
                If NominalDia2In > KGDefinitions47.D4.NominalPipeSizes.nps25 And NominalDia2In < KGDefinitions47.D4.NominalPipeSizes.nps27 Then
                    isReducerAvailable = True
                End If

            Case KGDefinitions47.D4.NominalPipeSizes.nps29
                If NominalDia2In > KGDefinitions47.D4.NominalPipeSizes.nps5_9 And NominalDia2In < KGDefinitions47.D4.NominalPipeSizes.nps31 Then
                    isReducerAvailable = True
                End If

            Case KGDefinitions47.D4.NominalPipeSizes.nps41
                If NominalDia2In > KGDefinitions47.D4.NominalPipeSizes.nps13_5 And NominalDia2In < KGDefinitions47.D4.NominalPipeSizes.nps30 Then
                    isReducerAvailable = True
                End If

            Case KGDefinitions47.D4.NominalPipeSizes.nps52
                If NominalDia2In > KGDefinitions47.D4.NominalPipeSizes.nps33 And NominalDia2In < KGDefinitions47.D4.NominalPipeSizes.nps34 Then
                    isReducerAvailable = True
                End If

            Case KGDefinitions47.D4.NominalPipeSizes.nps60
                If NominalDia2In > KGDefinitions47.D4.NominalPipeSizes.nps35 And NominalDia2In < KGDefinitions47.D4.NominalPipeSizes.nps42 Then
                    isReducerAvailable = True
                End If

            Case KGDefinitions47.D4.NominalPipeSizes.nps38
                If NominalDia2In > KGDefinitions47.D4.NominalPipeSizes.nps54 And NominalDia2In < KGDefinitions47.D4.NominalPipeSizes.nps56 Then
                    isReducerAvailable = True
                End If

            Case KGDefinitions47.D4.NominalPipeSizes.nps350
                If NominalDia2In > KGDefinitions47.D4.NominalPipeSizes.nps58 And NominalDia2In < KGDefinitions47.D4.NominalPipeSizes.nps40 Then
                    isReducerAvailable = True
                End If

            Case KGDefinitions47.D4.NominalPipeSizes.nps650
                If NominalDia2In > KGDefinitions47.D4.NominalPipeSizes.nps46 And NominalDia2In < KGDefinitions47.D4.NominalPipeSizes.nps44 Then
                    isReducerAvailable = True
                End If

            ' Only a lower bound applies here, so any second size whose value exceeds nps48 is
            ' accepted.
            Case KGDefinitions47.D4.NominalPipeSizes.nps64
                If NominalDia2In > KGDefinitions47.D4.NominalPipeSizes.nps48 Then
                    isReducerAvailable = True
                End If

            ' As with nps64, this Case has only a lower bound, so every second size above nps66
            ' passes.
            Case KGDefinitions47.D4.NominalPipeSizes.nps900
                If NominalDia2In > KGDefinitions47.D4.NominalPipeSizes.nps66 Then
                    isReducerAvailable = True
                End If

            Case KGDefinitions47.D4.NominalPipeSizes.nps72
                ' nps650 is excluded by name as well as by the range. A second size equal to
                ' nps650 is rejected even if its value lies between nps66 and nps68.
                If NominalDia2In > KGDefinitions47.D4.NominalPipeSizes.nps66 And NominalDia2In <> KGDefinitions47.D4.NominalPipeSizes.nps650 And NominalDia2In < KGDefinitions47.D4.NominalPipeSizes.nps68 Then
                    isReducerAvailable = True
                End If

            Case KGDefinitions47.D4.NominalPipeSizes.nps800
                ' There is no upper bound, so any second size above nps70 passes except nps650.
                If NominalDia2In > KGDefinitions47.D4.NominalPipeSizes.nps70 And NominalDia2In <> KGDefinitions47.D4.NominalPipeSizes.nps650 Then
                    isReducerAvailable = True
                End If

            Case KGDefinitions47.D4.NominalPipeSizes.nps74
                If NominalDia2In > KGDefinitions47.D4.NominalPipeSizes.nps76 Then
                    isReducerAvailable = True
                End If

            ' This is reached only by a first size above nps750 that matched none of the Cases
            ' above. Any other unlisted first size leaves the result False.
            Case Is > KGDefinitions47.D4.NominalPipeSizes.nps750
                ' This shares the lower bound of the nps74 Case but excludes nps72 as a second
                ' size.
                If NominalDia2In > KGDefinitions47.D4.NominalPipeSizes.nps76 And NominalDia2In <> KGDefinitions47.D4.NominalPipeSizes.nps72 Then
                    isReducerAvailable = True
                End If
        End Select


    End Function

#End Region

#Region "Property for Machining Exposures"

    ''' <summary>
    ''' The conversion uses the same _unitConverter that ElbowBtmElevationIn's inputs depend on. A
    ''' change to either factor changes this result on the next read, since nothing is cached.
    ''' </summary>
    Public ReadOnly Property ElbowRadius(ByVal intDIndex As Short) As Double
        Get
            ' _unitConverter must be assigned before this is read. For example, a radius of 12
            ' with MtoInCFac 2 and HeightConversionFactor 4 gives 12 × 2 / 4 = 6. A
            ' HeightConversionFactor of zero yields Infinity or NaN, since Double division does
            ' not throw.
            Return ElbowRadiusIn(intDIndex) * _unitConverter.MtoInCFac / _unitConverter.HeightConversionFactor
        End Get
    End Property


#End Region

End Class
End Namespace
