' Works out per-position lengths and elevations for a feed pipe's nozzle, transition and vertical
' run, and reads and writes per-position and per-segment trough, manway and thickness values kept
' in _pipeRecords. Every property uses intDIndex to pick a record; the trough segment properties
' also use intSIndex to index an array inside that record. ElbowBtmElevationIn adds
' EstimatedVerticalPipeLgtIn to MinDistNozzleToPipeBtmIn, and the vertical length already
' subtracts that same minimum, so for a vertical pipe the elevation equals the converted
' nozzle-to-bottom distance. Some stored properties share record fields, so writing one changes
' what another returns.
Imports VelteRio

Namespace QualaNex
Partial Public Class FeedPipe

#Region "Module Level Variables"
#End Region

#Region "Properties"

    'Return Zero for a straight through lateral
    Public ReadOnly Property LengthOfLateralSectionAtNozzleDiaIn(ByVal intDIndex As Short) As Double
        Get
            ' A reducer section exists only when the nozzle steps to the lateral; its length comes
            ' from SReducerLenIn between the nozzle diameter and the first lateral diameter (index
            ' 0).
            If isNozzleToLateralReducer(intDIndex) Then
                LengthOfLateralSectionAtNozzleDiaIn = (SReducerLenIn(NozzleDiaIn(intDIndex), LateralDiaIn(intDIndex, 0)))
            Else
                LengthOfLateralSectionAtNozzleDiaIn = 0
            End If
        End Get
    End Property

    Public ReadOnly Property LengthOfTransitionNextForDPCalcIn(ByVal intDIndex As Short, ByVal mNextDiaIn As Short _
                                                          , ByVal strTransMethod As String) As Double
        Get
            'a/ Transition Section
            'GET THE NEXT LARGER DIAMETER, THEN THE LENGTH OF TRANSITION SECTION IF ANY
            Dim ThisLgtIn As Double = mNextDiaIn / InToMm

            ' A taper is estimated as half the next diameter, so 8 in gives 4 in. A reducer uses
            ' SReducerLenIn of the next diameter, and non-purchased fittings add another half
            ' diameter, so 8 in gives SReducerLenIn(8) + 4. A method string that matches neither
            ' Case leaves the Double result at its default of 0.
            Select Case strTransMethod
                Case Taper_39_19, Taper_39_0
                    Return mNextDiaIn / 2.0

                Case Reducer_19_0, Reducer_39_0
                    'For purchased pipe, the estimate is 3X the difference in half diameters.
                    'Arbitrarily use distance to next larger multiple of selection diameter
                    'below this reducer diameter
                    If isPurchasedFittings(intDIndex) Then
                        Return SReducerLenIn(mNextDiaIn)
                    Else
                        Return SReducerLenIn(mNextDiaIn) + mNextDiaIn / 2.0
                    End If
            End Select

        End Get
    End Property
    Public ReadOnly Property EstimatedVerticalPipeLgtIn(ByVal intDIndex As Short) As Double
        Get
            ' Non-vertical pipe types return 0, which makes ElbowBtmElevationIn equal to
            ' MinDistNozzleToPipeBtmIn alone.
            If strFeedPipeType(intDIndex, False) = VerticalPipe Then
                'Will work for estimating length to next support
                EstimatedVerticalPipeLgtIn = (Me.FinalNozzleCLToPipeBtmM(intDIndex) / _unitConverter.MtoInCFac - _
                                                Me.MinDistNozzleToPipeBtmIn(intDIndex))
            Else
                EstimatedVerticalPipeLgtIn = 0
            End If
        End Get
    End Property


    Public ReadOnly Property MinDistNozzleToPipeBtmIn(ByVal intDIndex As Short) As Double
        Get
            ' The base minimum is the elbow radius for purchased fittings, otherwise the closest
            ' nominal diameter of the first lateral.
            If isPurchasedFittings(intDIndex) Then
                ''a/ PIE FITTINGS:
                'GET THE ELEMENT BETWEEN NOZZLE AND PIPE BOTTOM. ESTIMATE CAP'S BTM OUT
                MinDistNozzleToPipeBtmIn = ElbowRadiusIn(intDIndex)
            Else
                MinDistNozzleToPipeBtmIn = LateralClosestNominalDiaIn(intDIndex, 0)
            End If
            ' TooSmall Code Added 5/9/2017
            If isMountExternal(intDIndex) = False And isNozzleAndLateralDiaEqual(intDIndex) = False Then
                ' Only internal mounts with a nozzle diameter different from the lateral's, joined
                ' by a reducer, add half the diameter difference on top of either base. For
                ' example, a 6 in nozzle to a 4 in lateral adds 1 in.
                If strTransitionMethodToLateral(intDIndex, 0) = Reducer_19_0 Or strTransitionMethodToLateral(intDIndex, 0) = Reducer_39_0 Then
                    MinDistNozzleToPipeBtmIn += (NozzleDiaIn(intDIndex) - LateralDiaIn(intDIndex, 0)) / 2
                End If
            End If

        End Get
    End Property
    Public ReadOnly Property ElbowBtmElevationIn(ByVal intDIndex As Short) As Double
        Get
            Return EstimatedVerticalPipeLgtIn(intDIndex) + MinDistNozzleToPipeBtmIn(intDIndex)
        End Get
    End Property

    Public Property ManwayDiaM(ByVal intDIndex As Short) As Double
        Get
            ' The manway diameter in metres is held in the record's SegmentLength field.
            Return _pipeRecords(intDIndex).SegmentLength
        End Get
        Set(ByVal value As Double)
            _pipeRecords(intDIndex).SegmentLength = value
        End Set
    End Property
    'Please note that the property is not linked to a variable
    '          so make comparisons to variable "zgDia"
    Public ReadOnly Property ManwayDia(ByVal intDIndex As Short) As Double
        Get
            ' Dividing by TwrDiaConversionFactor gives the diameter in tower units, derived each
            ' time from ManwayDiaM.
            Return ManwayDiaM(intDIndex) / _unitConverter.TwrDiaConversionFactor
        End Get
    End Property

    Public Property CorrAllowanceM(ByVal intDIndex As Short) As Double
        Get
            ' A positive SegmentWidth is an explicitly set allowance. Zero or a negative value
            ' falls back to HeaderVelocity, the field TroughTACorrAllowanceM reads and writes, so
            ' setting that trough allowance changes this result until a positive value is set
            ' here.
            If _pipeRecords(intDIndex).SegmentWidth > 0 Then
                Return _pipeRecords(intDIndex).SegmentWidth
            Else
                Return _pipeRecords(intDIndex).HeaderVelocity
            End If
        End Get
        Set(ByVal value As Double)
            _pipeRecords(intDIndex).SegmentWidth = value
        End Set
    End Property


    'Property Procedure for the Lateral Thk
    Public Property AttThicknessM(ByVal intDIndex As Short) As Double
        Get
            ' The lateral thickness is held in the record's ValveScale field.
            Return _pipeRecords(intDIndex).ValveScale
        End Get
        Set(ByVal value As Double)
            _pipeRecords(intDIndex).ValveScale = value
        End Set
    End Property

    Public Property ElevationAboveM(ByVal intDIndex As Short) As Double
        Get
            ' The elevation in metres is held in HeaderSpan.
            Return _pipeRecords(intDIndex).HeaderSpan
        End Get
        Set(ByVal value As Double)
            _pipeRecords(intDIndex).HeaderSpan = value
        End Set
    End Property

    Public Property TroughHeightM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            ' intSIndex indexes the SpanOffsets array inside the chosen record, so it must lie
            ' within that array's bounds. The other per-segment trough properties below follow the
            ' same pattern with their own arrays.
            Return _pipeRecords(intDIndex).SpanOffsets(intSIndex)
        End Get
        Set(ByVal value As Double)
            _pipeRecords(intDIndex).SpanOffsets(intSIndex) = value
        End Set
    End Property

    'Added 9/2/2016
    Public Property TroughToHoodClearanceM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            ' Clearance values per segment are held in YawValues.
            Return _pipeRecords(intDIndex).YawValues(intSIndex)
        End Get
        Set(ByVal value As Double)
            _pipeRecords(intDIndex).YawValues(intSIndex) = value
        End Set
    End Property

    Public Property TroughMaterialThkM(ByVal intDIndex As Short) As Double
        Get
            ' The trough material thickness is held in HeaderPressure.
            Return _pipeRecords(intDIndex).HeaderPressure
        End Get
        Set(ByVal value As Double)
            _pipeRecords(intDIndex).HeaderPressure = value
        End Set
    End Property

    Public Property TroughTAMaterialThkM(ByVal intDIndex As Short) As Double
        Get
            ' The TA material thickness is held in HeaderTemp.
            Return _pipeRecords(intDIndex).HeaderTemp
        End Get
        Set(ByVal value As Double)
            _pipeRecords(intDIndex).HeaderTemp = value
        End Set
    End Property

    Public Property TroughWallHeightM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            ' Wall heights per segment are held in SpanLengths.
            Return _pipeRecords(intDIndex).SpanLengths(intSIndex)
        End Get
        Set(ByVal value As Double)
            _pipeRecords(intDIndex).SpanLengths(intSIndex) = value
        End Set
    End Property

    '**************************************************************
    'Added 7/20/2010

    Public Property ElevationAboveTroughM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            ' Elevations above the trough per segment are held in SpanWidths.
            Return _pipeRecords(intDIndex).SpanWidths(intSIndex)
        End Get
        Set(ByVal value As Double)
            _pipeRecords(intDIndex).SpanWidths(intSIndex) = value
        End Set
    End Property

    ''Added 4/3/2014
    Public Property TroughWidthM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            ' Trough widths per segment are held in SpanRadii.
            Return _pipeRecords(intDIndex).SpanRadii(intSIndex)
        End Get
        Set(ByVal value As Double)
            _pipeRecords(intDIndex).SpanRadii(intSIndex) = value
        End Set
    End Property

    Public Property TroughBtmWidthM(ByVal intDIndex As Short, ByVal intSIndex As Short) As Double
        Get
            ' Bottom widths per segment are held in SpanHeights.
            Return _pipeRecords(intDIndex).SpanHeights(intSIndex)
        End Get
        Set(ByVal value As Double)
            _pipeRecords(intDIndex).SpanHeights(intSIndex) = value
        End Set
    End Property

    Public Property TroughTACorrAllowanceM(ByVal intDIndex As Short) As Double
        Get
            ' This is the same field CorrAllowanceM returns when its own value is not positive.
            Return _pipeRecords(intDIndex).HeaderVelocity
        End Get
        Set(ByVal value As Double)
            _pipeRecords(intDIndex).HeaderVelocity = value
        End Set
    End Property

    Public Property TroughCorrAllowanceM(ByVal intDIndex As Short) As Double
        Get
            ' The trough corrosion allowance is held in HeaderFlow.
            Return _pipeRecords(intDIndex).HeaderFlow
        End Get
        Set(ByVal value As Double)
            _pipeRecords(intDIndex).HeaderFlow = value
        End Set
    End Property
#End Region
End Class

End Namespace
