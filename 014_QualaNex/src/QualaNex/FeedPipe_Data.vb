' Exposes string, flag and area properties over the _pipeRecords array, where the first Short
' argument of each property selects a record and a second argument, where present, selects an
' entry in that record's per-split arrays. Most properties read or write a record field whose name
' differs from the property's own name, so the field touched is the one named in the accessor. A
' few getters return captions from modMain.LoadCaption when the stored field is short or empty, or
' when other properties override it, so a value read back can differ from the value set. Every
' area property starts from a matching M2 property built on _trayFunctions.CircleAreaCalc and
' divides it by a _unitConverter factor.
Option Strict Off
Option Explicit On
Imports KGDefinitions.RegionalSettings
Imports KGDefinitions.clsKGUnitConv
Imports AlleRio

Namespace QualaNex
Partial Public Class FeedPipe
#Region "Variables"
#End Region

#Region "Procedures"
#Region "Property Procedures"


    ''' <summary>
    ''' Reads and writes LinerTag. Like the other pass-through properties here, it does no range
    ''' check, and intDIndex goes straight to _pipeRecords.
    ''' </summary>
    Public Property strDrawingUnits(ByVal intDIndex As Short) As String
        Get
            strDrawingUnits = _pipeRecords(intDIndex).LinerTag
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).LinerTag = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes ShimTag with no transformation.
    ''' </summary>
    Public Property strMDDSUnits(ByVal intDIndex As Short) As String
        Get
            strMDDSUnits = _pipeRecords(intDIndex).ShimTag
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).ShimTag = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes SealTag with no transformation.
    ''' </summary>
    Public Property strMDDSBy(ByVal intDIndex As Short) As String
        Get
            strMDDSBy = _pipeRecords(intDIndex).SealTag
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).SealTag = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns ThreadTag only when isMountExternal is False and the tag is non-empty. An
    ''' empty tag gives caption 25210, and an external mount always gives caption 25217 whatever
    ''' ThreadTag holds. The setter writes ThreadTag in every case, so a value set on an external
    ''' record still reads back as caption 25217.
    ''' </summary>
    Public Property strPipeConnection(ByVal intDIndex As Short) As String
        Get
            If isMountExternal(intDIndex) = False Then
                If _pipeRecords(intDIndex).ThreadTag <> "" Then
                    strPipeConnection = _pipeRecords(intDIndex).ThreadTag
                Else
                    strPipeConnection = modMain.LoadCaption(25210)
                End If
            Else
                strPipeConnection = modMain.LoadCaption(25217)
            End If
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).ThreadTag = Value
        End Set
    End Property

    Public Property strPipeConstruction(ByVal intDIndex As Short) As String
        Get
            Return _pipeRecords(intDIndex).ConstructionTag
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).ConstructionTag = Value
        End Set
    End Property

    Public Property strFlashDevice(ByVal intDIndex As Short) As String
        Get
            Return _pipeRecords(intDIndex).HeaderLabel
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).HeaderLabel = Value
        End Set
    End Property

    ''' <summary>
    ''' A stored PatternTag is returned only when it is longer than six characters. For example, a
    ''' six-character tag or an empty one reads back as caption 25140. Len gives 0 for Nothing, so
    ''' an unset field also takes the caption.
    ''' </summary>
    Public Property strFloorPattern(ByVal intDIndex As Short) As String
        Get
            If Len(_pipeRecords(intDIndex).PatternTag) > 6 Then
                strFloorPattern = _pipeRecords(intDIndex).PatternTag
            Else
                strFloorPattern = modMain.LoadCaption(25140)
            End If
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).PatternTag = Value
        End Set
    End Property

    Public Property strTroughSupportMethod(ByVal intDIndex As Short) As String
        Get
            strTroughSupportMethod = _pipeRecords(intDIndex).HeaderGrade
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).HeaderGrade = Value
        End Set
    End Property

    ''' <summary>
    ''' A HeaderFinish longer than three characters is returned as stored. Shorter values are
    ''' replaced by one of two captions.
    ''' </summary>
    Public Property strTroughTABy(ByVal intDIndex As Short) As String
        Get
            If Len(_pipeRecords(intDIndex).HeaderFinish) > 3 Then
                strTroughTABy = _pipeRecords(intDIndex).HeaderFinish
            Else
                ' This check reads strTroughSupportMethod(1), which is the HeaderGrade of record 1
                ' whatever intDIndex is. And evaluates both sides. Caption 25099 needs both a
                ' support method equal to caption 25113 and an empty HeaderFinish, so a finish of
                ' "AB" gives caption 25095 even when the method matches.
                If Me.strTroughSupportMethod(1) = modMain.LoadCaption(25113) & "" And _pipeRecords(intDIndex).HeaderFinish = "" Then
                    strTroughTABy = modMain.LoadCaption(25099) & ""
                Else
                    strTroughTABy = modMain.LoadCaption(25095) & ""
                End If
            End If
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).HeaderFinish = Value
        End Set
    End Property

    ''' <summary>
    ''' Write-only: HeaderMaterial is set here, but no property in this file reads it back.
    ''' </summary>
    Public WriteOnly Property strTroughTAItem(ByVal intDIndex As Short) As String
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).HeaderMaterial = Value
        End Set
    End Property

    ''' <summary>
    ''' Write-only setter for HeaderSpec, with no matching getter in this file.
    ''' </summary>
    Public WriteOnly Property strTroughTADrawing(ByVal intDIndex As Short) As String
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).HeaderSpec = Value
        End Set
    End Property

    ''' <summary>
    ''' Write-only setter for HeaderRating, with no matching getter in this file.
    ''' </summary>
    Public WriteOnly Property strTroughTAMaterial(ByVal intDIndex As Short) As String
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).HeaderRating = Value
        End Set
    End Property

    ''' <summary>
    ''' Read-only view of HeaderCode. No property in this file assigns it.
    ''' </summary>
    Public ReadOnly Property strTroughMaterialThk(ByVal intDIndex As Short) As String
        Get
            strTroughMaterialThk = _pipeRecords(intDIndex).HeaderCode
        End Get
    End Property

    ''' <summary>
    ''' Reads and writes CapTag directly.
    ''' </summary>
    Public Property strAttSupplier(ByVal intDIndex As Short) As String
        Get
            Return _pipeRecords(intDIndex).CapTag
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).CapTag = Value
        End Set
    End Property

    Public Property strNozzleProjSupplier(ByVal intDIndex As Short) As String
        Get
            strNozzleProjSupplier = _pipeRecords(intDIndex).PlugTag
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).PlugTag = Value
        End Set
    End Property

    Public Property strPartNumber(ByVal intDIndex As Short) As String
        Get
            strPartNumber = _pipeRecords(intDIndex).UnionTag
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).UnionTag = Value
        End Set
    End Property

    Public Property strWorkOrder(ByVal intDIndex As Short) As String
        Get
            strWorkOrder = _pipeRecords(intDIndex).BushingTag
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).BushingTag = Value
        End Set
    End Property

    Public Property strSalesLineNumber(ByVal intDIndex As Short) As String
        Get
            strSalesLineNumber = _pipeRecords(intDIndex).NippleTag
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).NippleTag = Value
        End Set
    End Property

    Public Property strTowerNumber(ByVal intDIndex As Short) As String
        Get
            strTowerNumber = _pipeRecords(intDIndex).SwageTag
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).SwageTag = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes GasketTag directly.
    ''' </summary>
    Public Property strFlangeDescription(ByVal intDIndex As Short) As String
        Get
            Return _pipeRecords(intDIndex).GasketTag
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).GasketTag = Value
        End Set
    End Property

    Public Property strFlangeFinish(ByVal intDIndex As Short) As String
        Get
            strFlangeFinish = _pipeRecords(intDIndex).BoltTag
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).BoltTag = Value
        End Set
    End Property

    Public Property strDrainHoleLocation(ByVal intDIndex As Short) As String
        Get
            strDrainHoleLocation = _pipeRecords(intDIndex).NutTag
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).NutTag = Value
        End Set
    End Property

    Public Property strVentHoleLocation(ByVal intDIndex As Short) As String
        Get
            strVentHoleLocation = _pipeRecords(intDIndex).WasherTag
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).WasherTag = Value
        End Set
    End Property

    ''' <summary>
    ''' Write-only setters from here through strTAMaterial store SupportTag, HangerTag and ClampTag,
    ''' which are not read in this file.
    ''' </summary>
    Public WriteOnly Property strReferenceDrawing(ByVal intDIndex As Short) As String
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).SupportTag = Value
        End Set
    End Property

    Public WriteOnly Property strTAItemID(ByVal intDIndex As Short) As String
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).HangerTag = Value
        End Set
    End Property

    Public WriteOnly Property strTAMaterial(ByVal intDIndex As Short) As String
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).ClampTag = Value
        End Set
    End Property

    Public Property strGasketMaterial(ByVal intDIndex As Short) As String
        Get
            strGasketMaterial = _pipeRecords(intDIndex).CouplingTag
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).CouplingTag = Value
        End Set
    End Property

    ''' <summary>
    ''' intSplitIndex selects an entry in the record's PeakNames array, so it must be within that
    ''' array's bounds for the chosen record.
    ''' </summary>
    Public Property strTransitionMethodToLateral(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As String
        Get
            Return _pipeRecords(intDIndex).PeakNames(intSplitIndex)
        End Get
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).PeakNames(intSplitIndex) = Value
        End Set
    End Property

    ''' <summary>
    ''' Stores one Boolean for each split in the record's PeakLocked array, indexed the same way as
    ''' PeakNames.
    ''' </summary>
    Public Property isLateralLocationAfter(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Boolean
        Get
            isLateralLocationAfter = _pipeRecords(intDIndex).PeakLocked(intSplitIndex)
        End Get
        Set(ByVal Value As Boolean)
            _pipeRecords(intDIndex).PeakLocked(intSplitIndex) = Value
        End Set
    End Property

    ''' <summary>
    ''' Write-only entry in PeakNotes for each split; no getter here exposes it.
    ''' </summary>
    Public WriteOnly Property strLateralLocationSet(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As String
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).PeakNotes(intSplitIndex) = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns caption 25673 only when four nested checks all pass in order.
    ''' isHeaderAndTPipeDiaEqual must be False, strTransitionMethodToTPipe must equal caption 25710,
    ''' the stored FlangeTag must equal caption 25688, and strFeedPipeType(intDIndex, False) must
    ''' equal caption 25682. Any failed check gives an empty string, and later checks run only after
    ''' earlier ones pass.
    ''' </summary>
    Public ReadOnly Property strTPipeLocation(ByVal intDIndex As Short) As String
        Get
            If isHeaderAndTPipeDiaEqual(intDIndex) = False Then
                If Me.strTransitionMethodToTPipe(intDIndex) = modMain.LoadCaption(25710) & "" Then
                    If _pipeRecords(intDIndex).FlangeTag = modMain.LoadCaption(25688) & "" Then
                        If Me.strFeedPipeType(intDIndex, False) = modMain.LoadCaption(25682) & "" Then
                            strTPipeLocation = modMain.LoadCaption(25673)
                        Else
                            strTPipeLocation = ""
                        End If
                    Else
                        strTPipeLocation = ""
                    End If
                Else
                    strTPipeLocation = ""
                End If
            Else
                strTPipeLocation = ""
            End If
        End Get
    End Property

    ''' <summary>
    ''' Writes the FlangeTag that strTPipeLocation compares with caption 25688. That getter never
    ''' returns FlangeTag, so the value set here is not echoed back.
    ''' </summary>
    Public WriteOnly Property strTPipeLocationSet(ByVal intDIndex As Short) As String
        Set(ByVal Value As String)
            _pipeRecords(intDIndex).FlangeTag = Value
        End Set
    End Property
#End Region

#Region "Functions"

    ''' <summary>
    ''' Divides NozzleAreaM2 by AreaSmallConversionFactor. HeaderArea, TPipeArea, LateralArea and
    ''' DowntubeArea all follow the same pattern of dividing their M2 property by this factor.
    ''' </summary>
    Public ReadOnly Property NozzleArea(ByVal intDIndex As Short) As Double
        Get
            NozzleArea = Me.NozzleAreaM2(intDIndex) / _unitConverter.AreaSmallConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Multiplies NozzleDiaIn by MtoInCFac before calling CircleAreaCalc. NozzleArea and
    ''' NozzleAreaFt2 both derive from this value, so a change here moves both.
    ''' </summary>
    Public ReadOnly Property NozzleAreaM2(ByVal intDIndex As Short) As Double
        Get
            NozzleAreaM2 = _trayFunctions.CircleAreaCalc(NozzleDiaIn(intDIndex) * _unitConverter.MtoInCFac)
        End Get
    End Property

    ''' <summary>
    ''' Uses the same NozzleAreaM2 base as NozzleArea but divides by M2toFt2CFac instead.
    ''' </summary>
    Public ReadOnly Property NozzleAreaFt2(ByVal intDIndex As Short) As Double
        Get
            NozzleAreaFt2 = Me.NozzleAreaM2(intDIndex) / _unitConverter.M2toFt2CFac
        End Get
    End Property

    Public ReadOnly Property HeaderArea(ByVal intDIndex As Short) As Double
        Get
            HeaderArea = Me.HeaderAreaM2(intDIndex) / _unitConverter.AreaSmallConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Same scaled-diameter calculation as NozzleAreaM2, applied to HeaderDiaIn.
    ''' </summary>
    Public ReadOnly Property HeaderAreaM2(ByVal intDIndex As Short) As Double
        Get
            HeaderAreaM2 = _trayFunctions.CircleAreaCalc(HeaderDiaIn(intDIndex) * _unitConverter.MtoInCFac)
        End Get
    End Property

    Public ReadOnly Property TPipeArea(ByVal intDIndex As Short) As Double
        Get
            TPipeArea = Me.TPipeAreaM2(intDIndex) / _unitConverter.AreaSmallConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Same calculation applied to TPipeDiaIn. TPipeArea and TPipeAreaIn2 both derive from it.
    ''' </summary>
    Public ReadOnly Property TPipeAreaM2(ByVal intDIndex As Short) As Double
        Get
            TPipeAreaM2 = _trayFunctions.CircleAreaCalc(TPipeDiaIn(intDIndex) * _unitConverter.MtoInCFac)
        End Get
    End Property

    ''' <summary>
    ''' Divides by MtoInCFac squared because an area scales with the square of a length factor.
    ''' TPipeAreaM2 used the diameter multiplied by MtoInCFac, so this undoes that scaling. For
    ''' example, with a factor of 2, an area of 8 becomes 8 / (2 * 2) = 2.
    ''' </summary>
    Public ReadOnly Property TPipeAreaIn2(ByVal intDIndex As Short) As Double
        Get
            TPipeAreaIn2 = Me.TPipeAreaM2(intDIndex) / (_unitConverter.MtoInCFac * _unitConverter.MtoInCFac)
        End Get
    End Property

    ''' <summary>
    ''' Each split of a record has its own lateral diameter, so this area varies with both indexes.
    ''' </summary>
    Public ReadOnly Property LateralArea(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            LateralArea = Me.LateralAreaM2(intDIndex, intSplitIndex) / _unitConverter.AreaSmallConversionFactor
        End Get
    End Property

    Public ReadOnly Property LateralAreaIn2(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            ' Same squared-factor division as TPipeAreaIn2, applied to the lateral area for one
            ' split.
            LateralAreaIn2 = Me.LateralAreaM2(intDIndex, intSplitIndex) / (_unitConverter.MtoInCFac * _unitConverter.MtoInCFac)
        End Get
    End Property

    ''' <summary>
    ''' Passes LateralDiaIn for the given record and split, scaled by MtoInCFac, to CircleAreaCalc.
    ''' Both other lateral area properties depend on this result.
    ''' </summary>
    Public ReadOnly Property LateralAreaM2(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            LateralAreaM2 = _trayFunctions.CircleAreaCalc(LateralDiaIn(intDIndex, intSplitIndex) * _unitConverter.MtoInCFac)
        End Get
    End Property

    ''' <summary>
    ''' Divides DowntubeAreaM2 for the given record and split by AreaSmallConversionFactor, matching
    ''' the other area properties.
    ''' </summary>
    Public ReadOnly Property DowntubeArea(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            DowntubeArea = Me.DowntubeAreaM2(intDIndex, intSplitIndex) / _unitConverter.AreaSmallConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Divides DowntubeAreaM2 by MtoInCFac squared, the same reversal of the length scaling used
    ''' for the T-pipe and lateral areas.
    ''' </summary>
    Public ReadOnly Property DowntubeAreaIn2(ByVal intDIndex As Short, ByVal intSplitIndex As Short) As Double
        Get
            DowntubeAreaIn2 = Me.DowntubeAreaM2(intDIndex, intSplitIndex) / (_unitConverter.MtoInCFac * _unitConverter.MtoInCFac)
        End Get
    End Property

#End Region
#End Region

End Class
End Namespace
