' Derives the schedule labels and diameters for each feed pipe's nozzle, header, laterals and
' downtubes from the entry for intDIndex in _pipeRecords. Each stored value there is paired with a
' Boolean flag that says whether it was set. The schedule getters follow a fixed order: a flagged
' diameter gives a fixed marker, a zero nominal diameter gives an empty string, a flagged label is
' returned as is, and otherwise a fallback is chosen. Split-indexed laterals and downtubes fall
' back to split 0, and laterals then fall back to the header. A label written through a setter
' only appears once its matching flag property is set to True.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports KGDefinitions.clsMathFunctions
Imports KGLoadings.clsBoilerLoading
Imports PelleTor.clsMPad

Namespace QualaNex
Partial Public Class FeedPipe
    '********************************************************************************************************
    'This class has all properties related to the feedpipe subject.
    '********************************************************************************************************

#Region "Private Variables"


#End Region

#Region "Public Properties"
    '------------------------------------------------------------------------------------
    'Here we have added all the new properties for Nozzles, Header, Laterals and DownTubes.
    '------------------------------------------------------------------------------------


#Region "Nozzles"

    '------For Nozzle--------

    Public ReadOnly Property strNozzleSchedule(ByVal intDIndex As Short) As String
        Get
            ' A flagged nozzle diameter takes precedence over every schedule rule, so a fixed
            ' marker is returned instead of a label.
            If isNozzleDiaF(intDIndex) Then
                strNozzleSchedule = "[unreadable]"
            Else
                ' With no nominal diameter there is nothing to schedule, so an empty string is
                ' returned rather than a placeholder.
                If NozzleNominalDiaIn(intDIndex) = 0.0# Then
                    strNozzleSchedule = ""
                Else
                    ' ZoneLabel is read only while ZoneLabelSet is True, so a label left behind
                    ' after the flag is cleared is ignored.
                    If _pipeRecords(intDIndex).ZoneLabelSet Then
                        strNozzleSchedule = _pipeRecords(intDIndex).ZoneLabel

                    Else
                        ' With no label, a nozzle whose function code is "D" reports "+N/A+", and
                        ' any other function reports "+Unknown+".
                        If strNozzleFunction(intDIndex) = "D" Then
                            strNozzleSchedule = "+N/A+"
                        Else
                            strNozzleSchedule = "+Unknown+"
                        End If
                    End If
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' Exposes the flag that gates ZoneLabel in strNozzleSchedule; clearing it makes the schedule
    ''' fall back to "+N/A+" or "+Unknown+" without erasing the stored label.
    ''' </summary>
    Public Property isNozzleScheduleF(ByVal intDIndex As Short) As Boolean
        Get
            isNozzleScheduleF = _pipeRecords(intDIndex).ZoneLabelSet

        End Get
        Set(ByVal value As Boolean)
            _pipeRecords(intDIndex).ZoneLabelSet = value
        End Set

    End Property

    '----For Header--------

    Public ReadOnly Property strHeaderSchedule(ByVal intDIndex As Short) As String
        Get
            ' Follows the same order as the nozzle schedule, except that there is no
            ' function-based "+N/A+" case, so an unlabelled header with a nonzero nominal size is
            ' "+Unknown+".
            If isHeaderDiaF(intDIndex) Then
                strHeaderSchedule = "[unreadable]"
            Else
                If HeaderNominalDiaIn(intDIndex) = 0.0# Then
                    strHeaderSchedule = ""
                Else
                    If _pipeRecords(intDIndex).LevelLabelSet Then
                        strHeaderSchedule = _pipeRecords(intDIndex).LevelLabel
                    Else
                        strHeaderSchedule = "+Unknown+"
                    End If
                End If
            End If

        End Get
    End Property

    ''' <summary>
    ''' Besides gating the header label, this flag affects laterals too, because strLateralSchedule
    ''' falls back to strHeaderSchedule for unlabelled splits.
    ''' </summary>
    Public Property isHeaderScheduleF(ByVal intDIndex As Short) As Boolean
        Get
            isHeaderScheduleF = _pipeRecords(intDIndex).LevelLabelSet
        End Get

        Set(ByVal value As Boolean)
            _pipeRecords(intDIndex).LevelLabelSet = value
        End Set
    End Property

    '----For T-Pipe--------------

    Public Property isTPipeScheduleF(ByVal intDIndex As Short) As Boolean
        Get
            isTPipeScheduleF = _pipeRecords(intDIndex).SumpLabelSet
        End Get
        Set(ByVal value As Boolean)
            _pipeRecords(intDIndex).SumpLabelSet = value
        End Set
    End Property


    '-------For Laterals----------

    Public Property strLateralSchedule(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As String
        Get
            ' VB's Or evaluates both isLateralDiaF and isPipeWallthkF; if either the lateral
            ' diameter or the wall thickness of this split is flagged, the marker is returned.
            If isLateralDiaF(intDIndex, intSplitIndex) Or isPipeWallthkF(intDIndex, intSplitIndex) Then
                strLateralSchedule = "[unreadable]"
            Else
                If LateralNominalDiaIn(intDIndex, intSplitIndex) = 0.0# Then
                    strLateralSchedule = ""
                Else
                    ' Each split has its own label and flag, held in DropLabels and DropLabelFlags
                    ' and indexed by intSplitIndex.
                    If _pipeRecords(intDIndex).DropLabelFlags(intSplitIndex) Then
                        strLateralSchedule = _pipeRecords(intDIndex).DropLabels(intSplitIndex)
                    Else
                        ' Split 0 is the base lateral: when unlabelled, it inherits the header
                        ' schedule only for the "Tube Bank" or "Downtubes" feed pipe types, and is
                        ' "+Unknown+" otherwise.
                        If intSplitIndex = 0 Then
                            If strFeedPipeType(intDIndex, 0) = "Tube Bank" Or strFeedPipeType(intDIndex, 0) = "Downtubes" Then
                                strLateralSchedule = strHeaderSchedule(intDIndex)
                            Else
                                strLateralSchedule = "+Unknown+"
                            End If
                        Else
                            ' Later splits inherit split 0's label when that label is flagged, and
                            ' the header schedule otherwise. For example, an unflagged split 2
                            ' with split 0 flagged as "40" returns "40"; with split 0 unflagged,
                            ' it returns whatever strHeaderSchedule gives, which may be "" or
                            ' "+Unknown+".
                            If _pipeRecords(intDIndex).DropLabelFlags(0) Then
                                strLateralSchedule = _pipeRecords(intDIndex).DropLabels(0)
                            Else
                                strLateralSchedule = strHeaderSchedule(intDIndex)
                            End If
                        End If
                    End If
                End If
            End If

        End Get
        Set(ByVal Value As String)
            ' Stores the label only; the getter ignores it until isLateralScheduleF is set to True
            ' for the same split.
            _pipeRecords(intDIndex).DropLabels(intSplitIndex) = Value
        End Set
    End Property

    Public Property isLateralScheduleF(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            isLateralScheduleF = _pipeRecords(intDIndex).DropLabelFlags(intSplitIndex)

        End Get
        Set(ByVal value As Boolean)
            _pipeRecords(intDIndex).DropLabelFlags(intSplitIndex) = value
        End Set
    End Property

    '------For Downtubes----------
    Public Property strDowntubesSchedule(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As String
        Get
            ' Downtubes skip the diameter checks and depend only on PeakVisible. A visible label
            ' for this split wins, an unlabelled split 0 gives "+N/A+", and later splits copy
            ' split 0's label when it is visible.
            If _pipeRecords(intDIndex).PeakVisible(intSplitIndex) Then
                strDowntubesSchedule = _pipeRecords(intDIndex).PeakLabels(intSplitIndex)
            Else
                If intSplitIndex = 0 Then
                    strDowntubesSchedule = "+N/A+"
                Else
                    If _pipeRecords(intDIndex).PeakVisible(0) Then
                        strDowntubesSchedule = _pipeRecords(intDIndex).PeakLabels(0)
                    Else
                        strDowntubesSchedule = "+N/A+"
                    End If
                End If
            End If
        End Get
        Set(ByVal Value As String)
            ' Writing a label does not set PeakVisible, so isDowntubesScheduleF must also be set
            ' to True for the label to appear.
            _pipeRecords(intDIndex).PeakLabels(intSplitIndex) = Value
        End Set
    End Property

    Public Property isDowntubesScheduleF(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            isDowntubesScheduleF = _pipeRecords(intDIndex).PeakVisible(intSplitIndex)
        End Get
        Set(ByVal value As Boolean)
            _pipeRecords(intDIndex).PeakVisible(intSplitIndex) = value
        End Set
    End Property

#Region "Nozzle"

    'This property returns the US value for
    'nozzle diameter.
    Public ReadOnly Property NozzleDia(ByVal intDIndex As Short) As Double
        Get
            ' The base-unit diameter is divided by HeightConversionFactor, whereas the nozzle
            ' projection uses LengthConversionFactor.
            NozzleDia = NozzleDiaM(intDIndex) / _unitConverter.HeightConversionFactor
        End Get
    End Property

    'This property returns the US value for
    'nozzle diameter in inc.
    Public ReadOnly Property NozzleDiaIn(ByVal intDIndex As Short) As Double
        Get
            ' Dividing by MtoInCFac undoes the multiplication in NozzleDiaM, so a default inner
            ' diameter of 4.026 from DefaultPipeInnerDiaIn comes back here as 4.026.
            NozzleDiaIn = NozzleDiaM(intDIndex) / _unitConverter.MtoInCFac
        End Get
    End Property

    Public ReadOnly Property NozzleDiaM(ByVal intDIndex As Short) As Double
        Get
            ' When GapNorthSet is on, the stored ZoneWidth is used directly; otherwise the inner
            ' diameter in inches is looked up from the schedule and the nominal size, then scaled
            ' by MtoInCFac.
            If _pipeRecords(intDIndex).GapNorthSet Then
                NozzleDiaM = _pipeRecords(intDIndex).ZoneWidth
            Else
                ' There is no loop here: strNozzleSchedule returns the marker only when
                ' GapNorthSet is True, and this branch runs only when it is False, so the lookup
                ' receives the label, "", "+N/A+" or "+Unknown+".
                NozzleDiaM = DefaultPipeInnerDiaIn(strNozzleSchedule(intDIndex), NozzleNominalDiaIn(intDIndex)) * _unitConverter.MtoInCFac
            End If
        End Get
    End Property

    ''' <summary>
    ''' Setting this flag switches NozzleDiaM to the stored ZoneWidth and also makes
    ''' strNozzleSchedule return the marker.
    ''' </summary>
    Public Property isNozzleDiaF(ByVal intDIndex As Short) As Boolean
        Get
            isNozzleDiaF = _pipeRecords(intDIndex).GapNorthSet
        End Get
        Set(ByVal value As Boolean)
            _pipeRecords(intDIndex).GapNorthSet = value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes GapNorth, which is a separate field from the ZoneWidth that NozzleDiaM
    ''' returns when GapNorthSet is True.
    ''' </summary>
    Public Property TwrDiaM(ByVal intDIndex As Short) As Double
        Get
            Return _pipeRecords(intDIndex).GapNorth
        End Get
        Set(ByVal Value As Double)
            _pipeRecords(intDIndex).GapNorth = Value
        End Set
    End Property

    '-----------------------------------------------------------------------------------
    'This property returns the US value for
    'nozzle projection.
    Public ReadOnly Property NozzleProj(ByVal intDIndex As Short) As Double
        Get
            NozzleProj = NozzleProjM(intDIndex) / _unitConverter.LengthConversionFactor
        End Get
    End Property

    'This property returns the US value for
    'nozzle projection in inc.
    Public ReadOnly Property NozzleProjIn(ByVal intDIndex As Short) As Double
        Get
            ' Uses the same inch conversion as NozzleDiaIn, applied to NozzleProjM.
            NozzleProjIn = NozzleProjM(intDIndex) / _unitConverter.MtoInCFac
        End Get
    End Property

    ''' <summary>
    ''' Exposes ZoneDepthSet, the flag that goes with the nozzle projection.
    ''' </summary>
    Public Property isNozzleProjF(ByVal intDIndex As Short) As Boolean
        Get
            isNozzleProjF = _pipeRecords(intDIndex).ZoneDepthSet
        End Get
        Set(ByVal value As Boolean)
            _pipeRecords(intDIndex).ZoneDepthSet = value
        End Set
    End Property

#End Region

    '------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------
#Region "Header"

    'This property retruns the US value for
    'header diameter.

    Public ReadOnly Property HeaderDia(ByVal intDIndex As Short) As Double
        Get
            ' Header diameters follow the nozzle pattern: the base-unit HeaderDiaM is divided by
            ' HeightConversionFactor here, and by MtoInCFac for inches.
            HeaderDia = HeaderDiaM(intDIndex) / _unitConverter.HeightConversionFactor
        End Get

    End Property
    'This property retruns the US value for
    'header diameter in inc.
    Public ReadOnly Property HeaderDiaIn(ByVal intDIndex As Short) As Double
        Get
            HeaderDiaIn = HeaderDiaM(intDIndex) / _unitConverter.MtoInCFac
        End Get
    End Property

    '------------------------------------------------------------------------------------
    Public Property isHeaderDiaF(ByVal intDIndex As Short) As Boolean
        Get
            ' LevelOffsetSet is the header diameter flag; when it is True, strHeaderSchedule
            ' returns the marker, and so do any laterals that inherit the header schedule.
            isHeaderDiaF = _pipeRecords(intDIndex).LevelOffsetSet
        End Get
        Set(ByVal value As Boolean)
            _pipeRecords(intDIndex).LevelOffsetSet = value
        End Set
    End Property

    '------------------------------------------------------------------------------------

#End Region


#Region "T-Pipe"

    Public ReadOnly Property TPipeClosestNominalDiaIn(ByVal intDIndex As Short) As Double
        Get
            ' When the width flag is set or the stored nominal size is zero, the result comes from
            ' ClosestNominalDiaIn applied to TPipeDiaIn; otherwise the stored nominal size is
            ' returned unchanged.
            If _pipeRecords(intDIndex).SumpWidthSet Or TPipeNominalDiaIn(intDIndex) = 0.0# Then 'Condition added to identify the change in Dia value.
                TPipeClosestNominalDiaIn = ClosestNominalDiaIn(TPipeDiaIn(intDIndex))
            Else
                TPipeClosestNominalDiaIn = TPipeNominalDiaIn(intDIndex)
            End If

        End Get
    End Property
#End Region

#End Region

#End Region

End Class
End Namespace
