Option Explicit On

Imports VelteRio
Imports AlleRio
Imports KGLoadings
Imports System.Math
Imports PelleTor
Imports App

Namespace QualaNex
Partial Public Class clsChev
    ''' <summary>
    ''' One result set per loading index. A field with a unit in its name holds that unit. The
    ''' public properties scale the other fields by the unit-conversion factors on the way in and
    ''' out.
    ''' </summary>
    Private Structure CapacityRecord
        ''' <summary>
        ''' Compared against the requested percent of flood in CalcAreaForMaxCapacity, so it shares
        ''' PctFlood's scale: a stored capacity of 80 against a target of 85 leaves a residual of 5.
        ''' No unit factor is applied when it is read or written.
        ''' </summary>
        Public Capacity As Double
        Public _isCapacityFixed As Boolean
        ''' <summary>
        ''' Written through Fs as Value times FFactorConversionFactor or through FsEng as Value
        ''' times constant 638, so the stored number depends on which setter ran last.
        ''' </summary>
        Public Fs As Double
        Public Fscr As Double
        ''' <summary>
        ''' Cv and CvMax are written by their FtS setters as Value times MtoFtCFac, but their
        ''' display getters divide by CFactorConversionFactor. A round trip across the two views
        ''' returns the same number only when the two factors are equal.
        ''' </summary>
        Public Cv As Double
        Public CvMax As Double
        ''' <summary>
        ''' Holds the pressure drop after the inW setter has multiplied it by mmHgtoInWCFac.
        ''' DPChevMmHg returns it with no scaling.
        ''' </summary>
        Public DPChevMmHg As Double
        Public DPMeshMmHg As Double
        ''' <summary>
        ''' The HP and HC drops each have three views of this one stored value: the raw MmHg getter,
        ''' the inW property and the display-unit property.
        ''' </summary>
        Public DPHPMmHg As Double
        Public DPHCMmHg As Double
        ''' <summary>
        ''' Written by VelocityFtS as Value times MtoFtCFac and read by Velocity divided by
        ''' VelocityConversionFactor. With MtoFtCFac 3 and VelocityConversionFactor 1, setting 2
        ''' through VelocityFtS stores 6, and Velocity then reads 6.
        ''' </summary>
        Public Velocity As Double
        Public VelocityCr As Double
        ''' <summary>
        ''' The three efficiency fields and the diameter fields below are stored and returned
        ''' exactly as given, with no unit factor, so callers fix their scale.
        ''' </summary>
        Public Efficiency As Double
        Public EfficiencyP As Double
        Public EfficiencyC As Double
        Public DiamAt99Mic As Double
        Public DiamAt99P As Double
        Public DiamAt99C As Double
        Public DiamAt100Mic As Double
        Public DiamAt90Mic As Double
        Public DiamAt50Mic As Double
        Public DiamAt10Mic As Double
        ''' <summary>
        ''' Read and written unscaled through OutletLiqLoadM3hM2.
        ''' </summary>
        Public OutletLiqLoadM3hM2 As Double
        Public SpareValueBb As Double
        Public SpareValueBc As Double
        Public SpareValueBd As Double
        Public SpareValueBe As Double
        ''' <summary>
        ''' Read and written unscaled through PctLiqLoadCapacity.
        ''' </summary>
        Public PctLiqLoadCapacity As Double
        Public SpareValueBg As Double
    End Structure

    ''' <summary>
    ''' One saved design per slot, and slot 0 is the design SaveDesign works from.
    ''' </summary>
    Private Structure DesignRecord
        ''' <summary>
        ''' Written through intDeviceIDSet with no range check, so any Short is accepted.
        ''' </summary>
        Public DeviceID As Short
        ''' <summary>
        ''' Exposed read-write through intMPDeviceIDSet, even though that name ends in Set.
        ''' </summary>
        Public MPDeviceID As Short
        Public MPBaseDeviceID As Short
        Public MPAltDeviceID As Short
        ''' <summary>
        ''' intMPPreseparatorDeviceID reports a stored value of zero or below as device 11. A record
        ''' whose fields are all still at their default of 0 therefore reads 11 there, not 0.
        ''' </summary>
        Public MPPreseparatorDeviceID As Short
        Public MPCoalescerDeviceID As Short
        ''' <summary>
        ''' Drives strModelx. A True flag makes that property return the quoted sigma mark.
        ''' </summary>
        Public _isSigmaModel As Boolean
        ''' <summary>
        ''' Written through intWashingOptionSet with no conversion or range check.
        ''' </summary>
        Public WashingOption As Short
        ''' <summary>
        ''' VesselDiaDPV divides this value by TwrDiaConversionFactor for display.
        ''' </summary>
        Public VesselDiaDPVM As Double
        Public _isVesselDiaDPVF As Boolean
        ''' <summary>
        ''' SaveDesign compares slot 0's value with DefDesignName to choose between saving as a new
        ''' design and overwriting a named one. It compares the value in slots 1 onward with the old
        ''' name.
        ''' </summary>
        Public DesignName As String
        Public OldDesignID As Short
        ''' <summary>
        ''' MaterialID, ServiceID and ApplicationID together select the base device in
        ''' intBaseApplicationDeviceID. When selection is not by application, they also decide the
        ''' flow direction that isFlowHorizontalX reports.
        ''' </summary>
        Public MaterialID As Short
        Public ServiceID As Short
        Public ApplicationID As Short
        Public ApplicationOptionID As Short
        Public _isDemisterPlus As Boolean
        Public _isDemisterPlusBase As Boolean
        Public _isDemisterPlusAlt As Boolean
        ''' <summary>
        ''' The raw flag as stored. isFlowHorizontalX can report its inverse depending on selection
        ''' mode, device category and service, so code that needs the effective direction should
        ''' read that property.
        ''' </summary>
        Public _isFlowHorizontal As Boolean
        ''' <summary>
        ''' Switches isFlowHorizontalX between its device-category rule and its service rule.
        ''' </summary>
        Public _isSelectionByApplication As Boolean
        ''' <summary>
        ''' Open-area percentages are stored and returned as given. The base and alternate values
        ''' each have a write-only setter and an X getter.
        ''' </summary>
        Public PctOpenArea As Double
        Public PctBaseOpenArea As Double
        Public PctAltOpenArea As Double
        ''' <summary>
        ''' Every read of MaxAllowableDPInH2Ox and MaxAllowableDPx derives its unit from this one
        ''' stored value.
        ''' </summary>
        Public MaxAllowableDPMmHg As Double
        Public MaxAllowablePctFloodCorrected As Double
        Public SpareValueCh As Double
        ''' <summary>
        ''' The gpm per ft2 view and the display view both read this value but divide it by
        ''' different factors.
        ''' </summary>
        Public MaxAllowableLiqLoadM3hM2 As Double
        Public SpareValueCj As Double
        Public SpareValueCk As Double
        Public SpareValueCl As Double
        ''' <summary>
        ''' The fixed flag for the main thickness is written through isMeshThicknessF. That property
        ''' ignores its intCode argument, so one flag covers every code.
        ''' </summary>
        Public _isMeshThicknessFixed As Boolean
        Public _isMeshThicknessBaseFixed As Boolean
        Public _isMeshThicknessAltFixed As Boolean
        Public PctLiquidEntrainedInGas As Double
        ''' <summary>
        ''' Preseparator and coalescer thicknesses are stored as given and divided by
        ''' LengthConversionFactor for display.
        ''' </summary>
        Public MeshThicknessPreseparatorM As Double
        Public MeshThicknessCoalescerM As Double
        ''' <summary>
        ''' Stored as given. MinLiqHtAboveTL divides it by HeightConversionFactor.
        ''' </summary>
        Public MinLiqHtAboveTLM As Double
        Public SpareValueCt As Double
        Public SpareFlagCu As Boolean
        ''' <summary>
        ''' Stored as given. VanePackThickness divides it by LengthConversionFactor.
        ''' </summary>
        Public VanePackThicknessM As Double
        Public UpperLiqLevelM As Double
        Public TanTanLengthM As Double
        ''' <summary>
        ''' Written through MinLiqResTimeMinSet with no conversion.
        ''' </summary>
        Public MinLiqResTimeMin As Double
        ''' <summary>
        ''' isPreseparatorSet stores the passed value unchanged. _isCoalescer and
        ''' _isMeshMountedOnVanePack instead store the result of comparing the passed value with a
        ''' design constant.
        ''' </summary>
        Public _isPreseparator As Boolean
        Public _isCoalescer As Boolean
        Public _isMeshMountedOnVanePack As Boolean
        Public _is2StageSeparator As Boolean
        ''' <summary>
        ''' These arrays must be allocated for each design before GVelocMSx or DesignNoteLine is
        ''' used. Assigning one DesignRecord to another copies only the array references, so both
        ''' records then share the same arrays.
        ''' </summary>
        Public GVelocMS() As Double
        ''' <summary>
        ''' isDesignNote reads entries 0, 1 and 2, so each design's array needs at least three
        ''' elements, or that check throws IndexOutOfRangeException.
        ''' </summary>
        Public DesignNoteLines() As String
    End Structure

    Private mDPCalc As clsChDPCalc
    Private mEffCalc As clsEffCalc
    ''' <summary>
    ''' Supplies every unit factor the scaled properties use. It must be assigned before any of them
    ''' is read, because a member access on Nothing throws NullReferenceException.
    ''' </summary>
    Private mUConv As UConv
    ''' <summary>
    ''' CalcAreaForMaxCapacity uses it for the Iterate search step and for the final diameter from
    ''' area. It must be assigned before that routine runs.
    ''' </summary>
    Private mTrayFunc As TrayFunc

    '- Events
    Public Event UpdateValues()
    Public Event CalculateArea(PctFlood As Double, intCode As Short)

    ''' <summary>
    ''' Both arrays hold Structures, which are value types. The properties write through the array
    ''' element, as in mCapacities(i).Capacity = v, so the stored record changes. Copying a record
    ''' into a local first would change only the copy. An index outside the array bounds throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private mCapacities() As CapacityRecord
    ''' <summary>
    ''' SaveDesign passes slot 0 first to CopyDesign and searches slots 1 to mTotalDesigns by name.
    ''' </summary>
    Private mDesigns() As DesignRecord
    ''' <summary>
    ''' The count of saved designs, read and written through intTotalDesigns. SaveDesign refuses a
    ''' new design only when this count exceeds intMaxDesign.
    ''' </summary>
    Private mTotalDesigns As Short

    ''' <summary>
    ''' Default property, so a caller can write obj(i) to get the capacity of loading i.
    ''' </summary>
    Default Public ReadOnly Property Capacity(intIndex As Short) As Double
        Get
            ' A Short index outside the bounds of mCapacities throws, and a negative index is
            ' never within them.
            Capacity = mCapacities(intIndex).Capacity
        End Get
    End Property
    ''' <summary>
    ''' Write-only; the value is read back through the default Capacity property.
    ''' </summary>
    Public WriteOnly Property CapacitySet(intIndex As Short) As Double
        Set(Value As Double)
            ' Stores the value unscaled, so reading Capacity(i) after CapacitySet(i) = 72 returns
            ' 72.
            mCapacities(intIndex).Capacity = Value
        End Set
    End Property
    Public Property isCapacityF(intIndex As Short) As Boolean
        Get
            ' A plain Boolean, passed through with no conversion.
            isCapacityF = mCapacities(intIndex)._isCapacityFixed
        End Get
        Set(Value As Boolean)
            mCapacities(intIndex)._isCapacityFixed = Value
        End Set
    End Property
    ''' <summary>
    ''' Reads isSigmaModel, so an index outside mDesigns throws here just as it does there.
    ''' </summary>
    Public ReadOnly Property strModelx(intDIndex As Short) As String
        Get
            ' Returns the quoted sigma mark for sigma-model designs and an empty string otherwise.
            If isSigmaModel(intDIndex) Then
                ' The quote marks are part of the returned text, so callers get three characters
                ' rather than the bare sigma.
                strModelx = "'∑'"
            Else
                strModelx = "" 'Blank
            End If
        End Get
    End Property

    Public WriteOnly Property isSigmaModelSet(intDIndex As Short) As Boolean
        Set(value As Boolean)
            ' Pairs with the read-only isSigmaModel below, so the two names together act as one
            ' read-write value.
            mDesigns(intDIndex)._isSigmaModel = value
        End Set
    End Property

    Public ReadOnly Property isSigmaModel(intDIndex As Short) As Boolean
        Get
            isSigmaModel = mDesigns(intDIndex)._isSigmaModel
        End Get
    End Property

    Public ReadOnly Property DPChevMmHg(intIndex As Short) As Double
        Get
            DPChevMmHg = mCapacities(intIndex).DPChevMmHg
        End Get
    End Property

    ''' <summary>
    ''' The getter divides the stored mmHg value by mmHgtoInWCFac and the setter multiplies by it,
    ''' so a set followed by a get returns the same number. If the factor were 2, setting 3 would
    ''' store 6 and read back 3. The mesh, HP and HC drops follow the same pattern.
    ''' </summary>
    Public Property DPChevinW(intIndex As Short) As Double
        Get
            ' Reads through DPChevMmHg, so any change to that getter also changes this view.
            DPChevinW = DPChevMmHg(intIndex) / mUConv.mmHgtoInWCFac
        End Get
        Set(Value As Double)
            mCapacities(intIndex).DPChevMmHg = Value * mUConv.mmHgtoInWCFac
        End Set
    End Property

    Public ReadOnly Property DPMeshMmHg(intIndex As Short) As Double
        Get
            DPMeshMmHg = mCapacities(intIndex).DPMeshMmHg
        End Get
    End Property

    Public Property DPMeshinW(intIndex As Short) As Double
        Get
            ' With mmHgtoInWCFac at 2, a stored 8 reads here as 4, and setting 4 stores 8 again.
            DPMeshinW = DPMeshMmHg(intIndex) / mUConv.mmHgtoInWCFac
        End Get
        Set(Value As Double)
            mCapacities(intIndex).DPMeshMmHg = Value * mUConv.mmHgtoInWCFac
        End Set
    End Property

    ''' <summary>
    ''' DPHP and DPHC report in the current display unit through AbsPDropConversionFactor. The inW
    ''' properties use mmHgtoInWCFac instead, so the two readings of one stored value differ by the
    ''' ratio of the two factors.
    ''' </summary>
    Public ReadOnly Property DPHP(intIndex As Short) As Double
        Get
            ' Divides the same stored value that DPHPinW divides by mmHgtoInWCFac. If
            ' AbsPDropConversionFactor were 1, this would return the raw stored number.
            DPHP = DPHPMmHg(intIndex) / mUConv.AbsPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property DPHPMmHg(intIndex As Short) As Double
        Get
            DPHPMmHg = mCapacities(intIndex).DPHPMmHg
        End Get
    End Property

    Public Property DPHPinW(intIndex As Short) As Double
        Get
            DPHPinW = DPHPMmHg(intIndex) / mUConv.mmHgtoInWCFac
        End Get
        Set(Value As Double)
            mCapacities(intIndex).DPHPMmHg = Value * mUConv.mmHgtoInWCFac
        End Set
    End Property

    Public ReadOnly Property DPHC(intIndex As Short) As Double
        Get
            ' This display-unit view has no setter, so writes go through DPHCinW.
            DPHC = DPHCMmHg(intIndex) / mUConv.AbsPDropConversionFactor
        End Get
    End Property

    Public ReadOnly Property DPHCMmHg(intIndex As Short) As Double
        Get
            DPHCMmHg = mCapacities(intIndex).DPHCMmHg
        End Get
    End Property

    Public Property DPHCinW(intIndex As Short) As Double
        Get
            DPHCinW = DPHCMmHg(intIndex) / mUConv.mmHgtoInWCFac
        End Get
        Set(Value As Double)
            mCapacities(intIndex).DPHCMmHg = Value * mUConv.mmHgtoInWCFac
        End Set
    End Property

    Public WriteOnly Property intDeviceIDSet(intDIndex As Short) As Short
        Set(value As Short)
            mDesigns(intDIndex).DeviceID = value
        End Set
    End Property

    ''' <summary>
    ''' Despite its Set suffix, this property both reads and writes MPDeviceID. The other device-ID
    ''' Set properties are write-only.
    ''' </summary>
    Public Property intMPDeviceIDSet(intDIndex As Short) As Short
        Get
            intMPDeviceIDSet = mDesigns(intDIndex).MPDeviceID
        End Get
        Set(value As Short)
            mDesigns(intDIndex).MPDeviceID = value
        End Set
    End Property

    ''' <summary>
    ''' intMPBaseDeviceID reads this field back with no default substituted, so a stored 0 reads as
    ''' 0, unlike the preseparator and coalescer IDs.
    ''' </summary>
    Public WriteOnly Property intMPBaseDeviceIDSet(intDIndex As Short) As Short
        Set(Value As Short)
            mDesigns(intDIndex).MPBaseDeviceID = Value
        End Set
    End Property

    Public ReadOnly Property intMPBaseDeviceID(intDIndex As Short) As Short
        Get
            intMPBaseDeviceID = mDesigns(intDIndex).MPBaseDeviceID
        End Get
    End Property

    Public WriteOnly Property intMPAltDeviceIDSet(intDIndex As Short) As Short
        Set(Value As Short)
            mDesigns(intDIndex).MPAltDeviceID = Value
        End Set
    End Property

    ''' <summary>
    ''' Like the base ID, this returns the stored value as it is, even when it is 0 or negative.
    ''' </summary>
    Public ReadOnly Property intMPAltDeviceID(intDIndex As Short) As Short
        Get
            intMPAltDeviceID = mDesigns(intDIndex).MPAltDeviceID
        End Get
    End Property

    Public WriteOnly Property intMPPreseparatorDeviceIDSet(intDIndex As Short) As Short
        Set(Value As Short)
            mDesigns(intDIndex).MPPreseparatorDeviceID = Value
        End Set
    End Property

    Public ReadOnly Property intMPPreseparatorDeviceID(intDIndex As Short) As Short
        Get
            ' An ID of zero or below counts as unset, so device 11 is returned instead.
            If mDesigns(intDIndex).MPPreseparatorDeviceID > 0 Then
                intMPPreseparatorDeviceID = mDesigns(intDIndex).MPPreseparatorDeviceID
            Else
                ' A negative value such as -1 also lands here, so -1 and 0 both read back as 11.
                intMPPreseparatorDeviceID = 11
            End If
        End Get
    End Property

    Public WriteOnly Property intMPCoalescerDeviceIDSet(intDIndex As Short) As Short
        Set(Value As Short)
            mDesigns(intDIndex).MPCoalescerDeviceID = Value
        End Set
    End Property

    Public ReadOnly Property intMPCoalescerDeviceID(intDIndex As Short) As Short
        Get
            ' Same rule as the preseparator: zero or below returns device 11.
            If mDesigns(intDIndex).MPCoalescerDeviceID > 0 Then
                intMPCoalescerDeviceID = mDesigns(intDIndex).MPCoalescerDeviceID
            Else
                intMPCoalescerDeviceID = 11
            End If
        End Get
    End Property

    Public ReadOnly Property intCategoryIDx(intDIndex As Short, Optional intCode As Short = 0) As Short
        Get
            ' intCode is passed on to intDeviceID, so the category follows whichever device that
            ' code selects.
            intCategoryIDx = intChevCategoryID(intDeviceID(intDIndex, intCode))
        End Get
    End Property

    ''' <summary>
    ''' Maps a device ID to its display name in the string table. Several IDs share a name, for
    ''' example 2 and 5, 3 and 6, 27 and 44, 45 and 90, 46 and 91. IDs 60 to 87 vary by intStage,
    ''' and any unlisted ID gets the Case Else name.
    ''' </summary>
    Public ReadOnly Property strProductName(intDevID As Short, Optional intStage As Short = 0) As String
        Get
            ' ID 0, IDs 59, 73 to 75, 88, 89, 93 to 99 and 114, and any ID above 126 other than
            ' 200 and 201 have no case and take the Case Else name. Every single-name ID ignores
            ' intStage.
            Select Case intDevID
                Case 76
                    strProductName = StringTable.agu(19311)
                Case 1
                    strProductName = StringTable.agu(19293)
                Case 2
                    ' Device 2 reads the same string-table entry as device 5, so output cannot
                    ' tell the two apart by name.
                    strProductName = StringTable.agu(19283)
                Case 3
                    strProductName = StringTable.agu(19269)
                Case 55
                    strProductName = StringTable.agu(19261)
                Case 4
                    strProductName = StringTable.agu(19251)
                Case 5
                    strProductName = StringTable.agu(19283)
                Case 6
                    strProductName = StringTable.agu(19269)
                Case 7
                    strProductName = StringTable.agu(19233)
                Case 8
                    strProductName = StringTable.agu(19221)
                Case 9
                    strProductName = StringTable.agu(19209)
                Case 10
                    strProductName = StringTable.agu(19705)
                Case 11
                    strProductName = StringTable.agu(19693)
                Case 12
                    strProductName = StringTable.agu(19680)
                Case 13
                    strProductName = StringTable.agu(19671)
                Case 14
                    strProductName = StringTable.agu(19656)
                Case 15
                    strProductName = StringTable.agu(19644)
                Case 16
                    strProductName = StringTable.agu(19638)
                Case 17
                    strProductName = StringTable.agu(19625)
                Case 18
                    strProductName = StringTable.agu(19618)
                Case 19
                    strProductName = StringTable.agu(19605)
                Case 20
                    strProductName = StringTable.agu(19603)
                Case 21
                    strProductName = StringTable.agu(19599)
                Case 77
                    strProductName = StringTable.agu(19582)
                Case 22
                    strProductName = StringTable.agu(19564)
                Case 78
                    strProductName = StringTable.agu(19554)
                Case 23
                    strProductName = StringTable.agu(19537)
                Case 79
                    strProductName = StringTable.agu(19527)
                Case 90
                    strProductName = StringTable.agu(19508)
                Case 91
                    strProductName = StringTable.agu(19496)
                Case 24
                    strProductName = StringTable.agu(19484)
                Case 25
                    strProductName = StringTable.agu(19472)
                Case 26
                    strProductName = StringTable.agu(19462)
                Case 27
                    strProductName = StringTable.agu(19962)
                Case 40
                    strProductName = StringTable.agu(19944)
                Case 41
                    strProductName = StringTable.agu(19933)
                Case 42
                    strProductName = StringTable.agu(19922)
                Case 92
                    strProductName = StringTable.agu(19904)
                Case 43
                    strProductName = StringTable.agu(19893)
                Case 44
                    strProductName = StringTable.agu(19962)
                Case 50
                    strProductName = StringTable.agu(19882)
                Case 51
                    strProductName = StringTable.agu(19871)
                Case 45
                    strProductName = StringTable.agu(19508)
                Case 46
                    strProductName = StringTable.agu(19496)
                Case 47
                    strProductName = StringTable.agu(19853)
                Case 48
                    strProductName = StringTable.agu(19841)
                Case 49
                    strProductName = StringTable.agu(19833)
                Case 56
                    strProductName = StringTable.agu(19821)
                Case 57
                    strProductName = StringTable.agu(19808)
                Case 58
                    strProductName = StringTable.agu(19797)
                Case 120
                    strProductName = StringTable.agu(19786)
                Case 101
                    strProductName = StringTable.agu(19768)
                Case 100
                    strProductName = StringTable.agu(19758)
                Case 118
                    strProductName = StringTable.agu(19740)
                Case 102
                    strProductName = StringTable.agu(19730)
                Case 103
                    strProductName = StringTable.agu(19712)
                Case 104
                    strProductName = StringTable.agu(20215)
                Case 105
                    strProductName = StringTable.agu(20192)
                Case 106
                    strProductName = StringTable.agu(20182)
                Case 107
                    strProductName = StringTable.agu(20165)
                Case 108
                    strProductName = StringTable.agu(20150)
                Case 109
                    strProductName = StringTable.agu(20133)
                Case 111
                    strProductName = StringTable.agu(20119)
                Case 119
                    strProductName = StringTable.agu(20101)
                Case 110
                    strProductName = StringTable.agu(20091)
                Case 115
                    strProductName = StringTable.agu(20074)
                Case 125
                    strProductName = StringTable.agu(20056)
                Case 126
                    strProductName = StringTable.agu(20045)
                Case 121
                    strProductName = StringTable.agu(20034)
                Case 122
                    strProductName = StringTable.agu(20023)
                Case 116
                    strProductName = StringTable.agu(20011)
                Case 123
                    strProductName = StringTable.agu(19999)
                Case 117
                    strProductName = StringTable.agu(19981)
                Case 124
                    strProductName = StringTable.agu(19970)
                Case 28
                    strProductName = StringTable.agu(20471)
                Case 29
                    strProductName = StringTable.agu(20462)
                Case 30
                    strProductName = StringTable.agu(20452)
                Case 31
                    strProductName = StringTable.agu(20455)
                Case 32
                    strProductName = StringTable.agu(20438)
                Case 33
                    strProductName = StringTable.agu(20421)
                Case 34
                    strProductName = StringTable.agu(20410)
                Case 35
                    strProductName = StringTable.agu(20398)
                Case 36
                    strProductName = StringTable.agu(20384)
                Case 37
                    strProductName = StringTable.agu(20378)
                Case 52
                    strProductName = StringTable.agu(20369)
                Case 53
                    strProductName = StringTable.agu(20356)
                Case 54
                    strProductName = StringTable.agu(20351)
                Case 112
                    strProductName = StringTable.agu(20334)
                Case 113
                    strProductName = StringTable.agu(20320)
                Case 38
                    strProductName = StringTable.agu(20308)
                Case 39
                    strProductName = StringTable.agu(20303)
                Case 60
                    ' Device 60 names stages 1 and 2 separately. Stage 0, the default, and any
                    ' other stage take the Case Else name.
                    Select Case intStage
                        Case 1
                            strProductName = StringTable.agu(20285)
                        Case 2
                            strProductName = StringTable.agu(20274)
                        Case Else
                            strProductName = StringTable.agu(20262)
                    End Select
                ' Stage 1 of device 61 shares its name with stage 1 of device 69 and with the
                ' non-stage-1 branch of device 67.
                Case 61
                    ' For the two-way devices from here on, every stage other than 1, including
                    ' the default 0, takes the second name.
                    If intStage = 1 Then
                        strProductName = StringTable.agu(20250)
                    Else
                        strProductName = StringTable.agu(20229)
                    End If
                Case 62
                    If intStage = 1 Then
                        ' Stage 1 of devices 62, 67 and 68 all read this same entry.
                        strProductName = StringTable.agu(16624)
                    Else
                        ' The other stages of device 62 share the non-stage-1 name of device 61.
                        strProductName = StringTable.agu(20229)
                    End If
                Case 63
                    If intStage = 1 Then
                        strProductName = StringTable.agu(16611)
                    Else
                        strProductName = StringTable.agu(16588)
                    End If
                Case 64
                    If intStage = 1 Then
                        strProductName = StringTable.agu(16573)
                    Else
                        strProductName = StringTable.agu(16555)
                    End If
                Case 65
                    If intStage = 1 Then
                        strProductName = StringTable.agu(16529)
                    Else
                        strProductName = StringTable.agu(16514)
                    End If
                Case 66
                    ' Device 66 names stages 1 to 3. Stage 0 and anything above 3 take the Case
                    ' Else name.
                    Select Case intStage
                        Case 1
                            strProductName = StringTable.agu(16499)
                        Case 2
                            strProductName = StringTable.agu(16483)
                        Case 3
                            strProductName = StringTable.agu(16467)
                        Case Else
                            strProductName = StringTable.agu(16451)
                    End Select
                Case 67
                    If intStage = 1 Then
                        strProductName = StringTable.agu(16624)
                    Else
                        strProductName = StringTable.agu(20250)
                    End If
                Case 68
                    If intStage = 1 Then
                        strProductName = StringTable.agu(16624)
                    Else
                        ' Devices 68 and 69 share this non-stage-1 name.
                        strProductName = StringTable.agu(16424)
                    End If
                Case 69
                    If intStage = 1 Then
                        strProductName = StringTable.agu(20250)
                    Else
                        strProductName = StringTable.agu(16424)
                    End If
                Case 70
                    If intStage = 1 Then
                        strProductName = StringTable.agu(16411)
                    Else
                        strProductName = StringTable.agu(16393)
                    End If
                Case 71
                    If intStage = 1 Then
                        ' Devices 71, 72, 84 and 87 arrange the same two entries differently.
                        ' Devices 71 and 87 give entry 16891 to stage 1 and 16870 to other stages,
                        ' device 84 reverses that, and device 72 uses 16891 for both.
                        strProductName = StringTable.agu(16891)
                    Else
                        strProductName = StringTable.agu(16870)
                    End If
                Case 72
                    If intStage = 1 Then
                        ' Both stages of device 72 return the same name.
                        strProductName = StringTable.agu(16891)
                    Else
                        strProductName = StringTable.agu(16891)
                    End If
                Case 80
                    If intStage = 1 Then
                        strProductName = StringTable.agu(16849)
                    Else
                        strProductName = StringTable.agu(16833)
                    End If
                Case 81
                    If intStage = 1 Then
                        strProductName = StringTable.agu(16817)
                    Else
                        strProductName = StringTable.agu(16803)
                    End If
                Case 82
                    If intStage = 1 Then
                        strProductName = StringTable.agu(16781)
                    Else
                        strProductName = StringTable.agu(16870)
                    End If
                Case 83
                    ' Device 83 has one name for every stage: the one that devices 71, 82 and 87
                    ' give to stages other than 1.
                    strProductName = StringTable.agu(16870)
                Case 84
                    If intStage = 1 Then
                        strProductName = StringTable.agu(16870)
                    Else
                        strProductName = StringTable.agu(16891)
                    End If
                Case 85
                    If intStage = 1 Then
                        strProductName = StringTable.agu(16767)
                    Else
                        strProductName = StringTable.agu(16745)
                    End If
                Case 86
                    If intStage = 1 Then
                        strProductName = StringTable.agu(16731)
                    Else
                        strProductName = StringTable.agu(16709)
                    End If
                Case 87
                    If intStage = 1 Then
                        strProductName = StringTable.agu(16891)
                    Else
                        strProductName = StringTable.agu(16870)
                    End If
                Case 200
                    ' Devices 200 and 201 are single-name IDs that stand outside the numbered runs
                    ' above.
                    strProductName = StringTable.agu(16695)
                Case 201
                    strProductName = StringTable.agu(16681)
                Case Else
                    ' Reached for any ID without its own case, including zero and negative IDs.
                    strProductName = StringTable.agu(16675)
            End Select
        End Get
    End Property

    Public ReadOnly Property strFullProductNameForPrint(intDevID As Short) As String
        Get
            ' Passes stage 0, so a multi-stage device prints the name from its non-stage-1 branch,
            ' or the Case Else name for devices 60 and 66.
            strFullProductNameForPrint = strProductStyle(intDevID, True) & StringTable.agu(16661) & strProductName(intDevID, 0)
        End Get
    End Property

    Public Property Fs(intIndex As Short) As Double
        Get
            ' With FFactorConversionFactor at 2, a stored 6 reads as 3, and setting 3 stores 6.
            Fs = mCapacities(intIndex).Fs / mUConv.FFactorConversionFactor
        End Get
        Set(Value As Double)
            mCapacities(intIndex).Fs = Value * mUConv.FFactorConversionFactor
        End Set
    End Property

    ''' <summary>
    ''' Fs and FsEng share one stored value. Fs scales it by FFactorConversionFactor and FsEng by
    ''' constant 638.
    ''' </summary>
    Public Property FsEng(intIndex As Short) As Double
        Get
            ' Writing through FsEng and then reading Fs gives Value times constant 638, divided by
            ' FFactorConversionFactor. The two views therefore agree only when those two numbers
            ' are equal.
            FsEng = mCapacities(intIndex).Fs / ConstantLookup.agy(638)
        End Get
        Set(Value As Double)
            mCapacities(intIndex).Fs = Value * ConstantLookup.agy(638)
        End Set
    End Property

    ''' <summary>
    ''' Fscr has no setter, so the stored value can only be written through FsCrEng.
    ''' </summary>
    Public ReadOnly Property Fscr(intIndex As Short) As Double
        Get
            Fscr = mCapacities(intIndex).Fscr / mUConv.FFactorConversionFactor
        End Get
    End Property

    Public Property FsCrEng(intIndex As Short) As Double
        Get
            ' Uses the same constant as FsEng, so FsCrEng and FsEng put the two fields on one
            ' scale.
            FsCrEng = mCapacities(intIndex).Fscr / ConstantLookup.agy(638)
        End Get
        Set(Value As Double)
            mCapacities(intIndex).Fscr = Value * ConstantLookup.agy(638)
        End Set
    End Property

    Public Property Efficiency(intIndex As Short) As Double
        Get
            ' The three efficiency properties store and return values as given, with no unit
            ' factor.
            Efficiency = mCapacities(intIndex).Efficiency
        End Get
        Set(Value As Double)
            mCapacities(intIndex).Efficiency = Value
        End Set
    End Property

    Public Property EfficiencyP(intIndex As Short) As Double
        Get
            EfficiencyP = mCapacities(intIndex).EfficiencyP
        End Get
        Set(Value As Double)
            mCapacities(intIndex).EfficiencyP = Value
        End Set
    End Property

    Public Property EfficiencyC(intIndex As Short) As Double
        Get
            EfficiencyC = mCapacities(intIndex).EfficiencyC
        End Get
        Set(Value As Double)
            mCapacities(intIndex).EfficiencyC = Value
        End Set
    End Property

    Public Property OutletLiqLoadM3hM2(intIndex As Short) As Double
        Get
            OutletLiqLoadM3hM2 = mCapacities(intIndex).OutletLiqLoadM3hM2
        End Get
        Set(Value As Double)
            mCapacities(intIndex).OutletLiqLoadM3hM2 = Value
        End Set
    End Property

    Public Property DiamAt100Mic(intIndex As Short) As Double
        Get
            ' The diameter properties here pass values through unchanged in both directions, so
            ' any unit conversion belongs to the caller.
            DiamAt100Mic = mCapacities(intIndex).DiamAt100Mic
        End Get
        Set(Value As Double)
            mCapacities(intIndex).DiamAt100Mic = Value
        End Set
    End Property

    Public Property DiamAt99Mic(intIndex As Short) As Double
        Get
            DiamAt99Mic = mCapacities(intIndex).DiamAt99Mic
        End Get
        Set(Value As Double)
            mCapacities(intIndex).DiamAt99Mic = Value
        End Set
    End Property

    Public Property DiamAt99P(intIndex As Short) As Double
        Get
            DiamAt99P = mCapacities(intIndex).DiamAt99P
        End Get
        Set(Value As Double)
            mCapacities(intIndex).DiamAt99P = Value
        End Set
    End Property

    Public Property DiamAt99C(intIndex As Short) As Double
        Get
            DiamAt99C = mCapacities(intIndex).DiamAt99C
        End Get
        Set(Value As Double)
            mCapacities(intIndex).DiamAt99C = Value
        End Set
    End Property

    Public Property DiamAt90Mic(intIndex As Short) As Double
        Get
            DiamAt90Mic = mCapacities(intIndex).DiamAt90Mic
        End Get
        Set(Value As Double)
            mCapacities(intIndex).DiamAt90Mic = Value
        End Set
    End Property

    Public Property DiamAt50Mic(intIndex As Short) As Double
        Get
            DiamAt50Mic = mCapacities(intIndex).DiamAt50Mic
        End Get
        Set(Value As Double)
            mCapacities(intIndex).DiamAt50Mic = Value
        End Set
    End Property

    Public Property DiamAt10Mic(intIndex As Short) As Double
        Get
            DiamAt10Mic = mCapacities(intIndex).DiamAt10Mic
        End Get
        Set(Value As Double)
            mCapacities(intIndex).DiamAt10Mic = Value
        End Set
    End Property

    ''' <summary>
    ''' Velocity, VelocityCr, Cv and CvMax are read-only in display units. Their stored values are
    ''' written only through the FtS properties, which scale by MtoFtCFac.
    ''' </summary>
    Public ReadOnly Property Velocity(intIndex As Short) As Double
        Get
            ' With VelocityConversionFactor at 0.5, a stored 4 reads as 8.
            Velocity = mCapacities(intIndex).Velocity / mUConv.VelocityConversionFactor
        End Get
    End Property

    Public Property VelocityFtS(intIndex As Short) As Double
        Get
            ' Reads divide by MtoFtCFac and writes multiply by it, so setting a value and then
            ' getting it through this property returns the value given.
            VelocityFtS = mCapacities(intIndex).Velocity / mUConv.MtoFtCFac
        End Get
        Set(Value As Double)
            mCapacities(intIndex).Velocity = Value * mUConv.MtoFtCFac
        End Set
    End Property

    Public ReadOnly Property VelocityCr(intIndex As Short) As Double
        Get
            VelocityCr = mCapacities(intIndex).VelocityCr / mUConv.VelocityConversionFactor
        End Get
    End Property

    Public Property VelocityCrFtS(intIndex As Short) As Double
        Get
            VelocityCrFtS = mCapacities(intIndex).VelocityCr / mUConv.MtoFtCFac
        End Get
        Set(Value As Double)
            mCapacities(intIndex).VelocityCr = Value * mUConv.MtoFtCFac
        End Set
    End Property

    Public ReadOnly Property Cv(intIndex As Short) As Double
        Get
            ' Like Velocity, this divides by a display factor that differs from the MtoFtCFac used
            ' by CvFtS.
            Cv = mCapacities(intIndex).Cv / mUConv.CFactorConversionFactor
        End Get
    End Property

    Public Property CvFtS(intIndex As Short) As Double
        Get
            CvFtS = mCapacities(intIndex).Cv / mUConv.MtoFtCFac
        End Get
        Set(Value As Double)
            mCapacities(intIndex).Cv = Value * mUConv.MtoFtCFac
        End Set
    End Property

    Public ReadOnly Property CvMax(intIndex As Short) As Double
        Get
            CvMax = mCapacities(intIndex).CvMax / mUConv.CFactorConversionFactor
        End Get
    End Property

    Public Property CvMaxFtS(intIndex As Short) As Double
        Get
            CvMaxFtS = mCapacities(intIndex).CvMax / mUConv.MtoFtCFac
        End Get
        Set(Value As Double)
            mCapacities(intIndex).CvMax = Value * mUConv.MtoFtCFac
        End Set
    End Property

    Public WriteOnly Property intWashingOptionSet(intDIndex As Short) As Short
        Set(value As Short)
            ' Stored as given, with no range check.
            mDesigns(intDIndex).WashingOption = value
        End Set
    End Property

    ''' <summary>
    ''' Converts inches of water to mmHg, then to the display unit. If mmHgtoInWCFac were 2 and
    ''' AbsPDropConversionFactor 4, then 10 inW would become 20 mmHg and then 5.
    ''' </summary>
    Public Function DPFromInWToCurrentUnits(DPInW As Double) As Double
        DPFromInWToCurrentUnits = DPInW * mUConv.mmHgtoInWCFac / mUConv.AbsPDropConversionFactor
    End Function

    Public Property GVelocMSx(intDIndex As Short, intVIndex As Short) As Double
        Get
            ' Both indexes are checked at run time. An intVIndex beyond that design's array throws
            ' IndexOutOfRangeException, and an array that was never allocated throws
            ' NullReferenceException.
            GVelocMSx = mDesigns(intDIndex).GVelocMS(intVIndex)
        End Get
        Set(Value As Double)
            mDesigns(intDIndex).GVelocMS(intVIndex) = Value
        End Set
    End Property

    ''' <summary>
    ''' GVelocx scales by VelocityConversionFactor in both directions, while GVelocMSx reads and
    ''' writes the stored value directly.
    ''' </summary>
    Public Property GVelocx(intDIndex As Short, intVIndex As Short) As Double
        Get
            ' With VelocityConversionFactor at 2, a stored 10 reads here as 5, and setting 5
            ' writes 10 back.
            GVelocx = GVelocMSx(intDIndex, intVIndex) / mUConv.VelocityConversionFactor
        End Get
        Set(Value As Double)
            ' Writes the array element directly rather than going through GVelocMSx, with the same
            ' effect.
            mDesigns(intDIndex).GVelocMS(intVIndex) = Value * mUConv.VelocityConversionFactor
        End Set
    End Property

    'Code=0 (Th(0))
    'Code=-1 (Tav)
    Public Sub CalcAreaForMaxCapacity(ByRef mLoading As clsLoadings,
                                      ByRef mPadCalc As MeshPad, intDIndex As Short, intLIndex As Short,
                                      intCode As Short, ByRef EffPar As EfficParam,
                                      isMin As Boolean, isMax As Boolean,
                                      PctFlood As Double, LiqRateGPM As Double)

        '**************************************************************************
        Dim intTry As Short
        ' i is handed to Iterate on every pass and is not reset inside the loop.
        Dim i As Short
        Dim DPcr As Double
        Dim DPch As Double
        Dim VL As Double
        Dim Wet As Double
        Dim VapMin As Double
        Dim VapMax As Double
        Dim IterOutA As Double
        Dim IterOutB As Double
        ' Holds the caller's fixed-width flag during the search. The local shares its name with
        ' the loading property it saves.
        Dim isWidthF As Boolean

        ' Searches for the vessel area at which loading intLIndex reaches the requested percent of
        ' flood, then sets the diameter from that area. intCode is passed through unchanged to
        ' CalculateChevResults.
        i = 1
        ' The search state is seeded from the module-level X values. DPch starts at XDP0limit and
        ' carries the trial area. Wet, VL, VapMin and VapMax go to Iterate with it, and i starts
        ' at 1 for the first pass.
        Wet = XWet
        VL = XVL(0)
        DPch = XDP0limit
        ' VapMin and VapMax come from the first and last entries, XVap(0) and XVap(MaxNVap), so
        ' XVap must hold at least MaxNVap + 1 elements.
        VapMin = XVap(0)
        VapMax = XVap(MaxNVap)

        ' The block mixes .member and mLoading.member. Both name the same object, so the width
        ' flag is saved and restored on the same loading.
        With mLoading
            ' The fixed-area and fixed-diameter flags are cleared and the diameter is zeroed. The
            ' loading then takes its size from the trial area written inside the loop rather than
            ' from a fixed value.
            .isTwrAreaF(intLIndex) = False
            .isTwrDiaF(intLIndex) = False
            ' Every diameter and area access in this routine passes the same string-table
            ' argument. The zeroed diameter, each trial area and the area read at the end
            ' therefore refer to one consistent entry.
            .TwrDiaM(intLIndex, StringTable.agu(17093)) = 0
            ' The caller's fixed-width setting is kept here and cleared for the search. It is put
            ' back after the diameter is set, so the routine leaves it as it found it.
            isWidthF = mLoading.isWidthF(intLIndex)
            mLoading.isWidthF(intLIndex) = False

            ' Allows at most 50 calls to CalculateChevResults. Each pass overwrites the previous
            ' trial area, so callers see only the final one.
            For intTry = 1 To 50
                ' DPch holds the trial area in ft2 on each pass, not a pressure drop. It must be
                ' written before CalculateChevResults so the capacity is computed for the current
                ' guess.
                mLoading.TwrAreaFt2(intLIndex, 0, StringTable.agu(17093)) = DPch
                ' A positive liquid rate passes True and the rate. A zero or negative rate passes
                ' False and 0, so the calculation runs without a liquid rate.
                If LiqRateGPM > 0 Then
                    ' Both calls pass 0 and 0 for the two arguments before the liquid rate and
                    ' forward intCode unchanged.
                    Call CalculateChevResults(mLoading, mPadCalc, intDIndex, intLIndex,
                                              isMin, isMax, EffPar, intCode, True, 0, 0, LiqRateGPM)
                Else
                    Call CalculateChevResults(mLoading, mPadCalc, intDIndex, intLIndex,
                                              isMin, isMax, EffPar, intCode, False, 0, 0, 0)
                End If

                ' The residual is the requested percent of flood minus the capacity just computed
                ' for this loading, and Iterate moves DPch to drive it toward zero. A positive
                ' return ends the search early. If all 50 tries pass without one, the last trial
                ' area is kept as it stands.
                DPcr = PctFlood - Me.Capacity(intLIndex)
                If mTrayFunc.Iterate(DPch, DPcr, Wet, VL, VapMin, VapMax, i,
                                     IterOutA, IterOutB) > 0 Then
                    ' Exit For leaves the loop but still reaches the diameter step below.
                    Exit For
                End If
            Next intTry

            ' The diameter is derived once, after the search, from the final area in m2 and the
            ' loading's area type.
            .SetTwrDiaM(intLIndex) = mTrayFunc.TwrDiaCalc(.intAreaType(intLIndex),
                                                          .TwrAreaM2(intLIndex, 0, StringTable.agu(17093)))
            ' If CalculateChevResults or Iterate throws, control leaves before this line. The area
            ' and diameter flags then stay cleared, and the width flag is not put back.
            .isWidthF(intLIndex) = isWidthF
        End With

    End Sub

    ''' <summary>
    ''' Write-only and stored as given.
    ''' </summary>
    Public WriteOnly Property PctOpenAreaSet(intDIndex As Short) As Double
        Set(Value As Double)
            mDesigns(intDIndex).PctOpenArea = Value
        End Set
    End Property

    ''' <summary>
    ''' The base and alternate open-area percentages each have a write-only Set property and a
    ''' read-only X property over the same field.
    ''' </summary>
    Public ReadOnly Property PctBaseOpenAreaX(intDIndex As Short) As Double
        Get
            PctBaseOpenAreaX = mDesigns(intDIndex).PctBaseOpenArea
        End Get
    End Property

    Public WriteOnly Property PctBaseAreaSet(intDIndex As Short) As Double
        Set(Value As Double)
            mDesigns(intDIndex).PctBaseOpenArea = Value
        End Set
    End Property

    Public ReadOnly Property PctAltOpenAreaX(intDIndex As Short) As Double
        Get
            PctAltOpenAreaX = mDesigns(intDIndex).PctAltOpenArea
        End Get
    End Property

    Public WriteOnly Property PctAltAreaSet(intDIndex As Short) As Double
        Set(Value As Double)
            mDesigns(intDIndex).PctAltOpenArea = Value
        End Set
    End Property

    Public Property strDesignName(intDIndex As Short) As String
        Get
            ' SaveDesign's name search reads this value for slots 1 onward.
            strDesignName = mDesigns(intDIndex).DesignName
        End Get
        Set(value As String)
            mDesigns(intDIndex).DesignName = value
        End Set
    End Property
    Public Property intOldDesignID(intDIndex As Short) As Short
        Get
            intOldDesignID = mDesigns(intDIndex).OldDesignID
        End Get
        Set(Value As Short)
            mDesigns(intDIndex).OldDesignID = Value
        End Set
    End Property

    Public WriteOnly Property isDemisterPlusSet(intDIndex As Short) As Boolean
        Set(value As Boolean)
            mDesigns(intDIndex)._isDemisterPlus = value
        End Set
    End Property

    Public WriteOnly Property isDemisterPlusBaseSet(intDIndex As Short) As Boolean
        Set(value As Boolean)
            mDesigns(intDIndex)._isDemisterPlusBase = value
        End Set
    End Property

    Public WriteOnly Property isDemisterPlusAltSet(intDIndex As Short) As Boolean
        Set(value As Boolean)
            mDesigns(intDIndex)._isDemisterPlusAlt = value
        End Set
    End Property

    ''' <summary>
    ''' SaveDesign uses this count both as the upper bound of its name search and as the slot for a
    ''' new design.
    ''' </summary>
    Public Property intTotalDesigns() As Short
        Get
            intTotalDesigns = mTotalDesigns
        End Get
        Set(value As Short)
            ' There is no bounds check. A count larger than the upper bound of mDesigns makes the
            ' next new-design save or name search index past the array and throw.
            mTotalDesigns = value
        End Set
    End Property
    ''' <summary>
    ''' Saves the working design held in slot 0. A design that still has the default name is treated
    ''' as new and is paired with slot intTotalDesigns. Otherwise the stored design named
    ''' strOldDesignName is paired with slot 0.
    ''' </summary>
    Public Sub SaveDesign(strOldDesignName As String, strNewDesignName As String)
        ' The loop variable for the name search. It is a Short, matching intTotalDesigns.
        Dim intSrceDesignID As Short

        ' A working design with any other name, including one already saved, takes the overwrite
        ' branch.
        If mDesigns(0).DesignName = DefDesignName Then
            ' The folder counts as full only when the total is greater than intMaxDesign, so a
            ' save still goes ahead when the two are equal.
            If intTotalDesigns > intMaxDesign Then
                ' Shows the folder-full text, then the routine returns with nothing initialised,
                ' renamed or copied.
                MsgBox(strDesignFolderFull)
                Exit Sub
            End If

            ' The order matters. InitChevDesign runs under the new name first, then slot 0 takes
            ' that name, then the copy is made, so the copy carries the new name.
            Call InitChevDesign(strNewDesignName)
            mDesigns(0).DesignName = strNewDesignName
            ' This routine does not change intTotalDesigns.
            Call CopyDesign(0, intTotalDesigns)
        Else
            ' Slots 1 to intTotalDesigns are searched and the first name match wins. A name with
            ' no match copies nothing and shows no message.
            For intSrceDesignID = 1 To intTotalDesigns
                ' Slot 0 is not searched, so the working design never matches itself here. With
                ' intTotalDesigns at 0, the loop makes no passes.
                If mDesigns(intSrceDesignID).DesignName = strOldDesignName Then
                    ' Both branches pass slot 0 first to CopyDesign and the paired slot second.
                    Call CopyDesign(0, intSrceDesignID)
                    Exit For
                End If
            Next intSrceDesignID
        End If

    End Sub

    Public Property intMaterialIDx(intDIndex As Short) As Short
        Get
            ' isFlowHorizontalX and intBaseApplicationDeviceID read this value. A material that
            ' matches no named case falls to their Case Else branches.
            intMaterialIDx = mDesigns(intDIndex).MaterialID
        End Get
        Set(Value As Short)
            mDesigns(intDIndex).MaterialID = Value
        End Set
    End Property

    Public Property intServiceIDx(intDIndex As Short) As Short
        Get
            ' Read by isFlowHorizontalX when selection is not by application, and by
            ' intBaseApplicationDeviceID for the scrubber and material-separator categories.
            intServiceIDx = mDesigns(intDIndex).ServiceID
        End Get
        Set(Value As Short)
            mDesigns(intDIndex).ServiceID = Value
        End Set
    End Property

    Public Property intApplicationIDx(intDIndex As Short) As Short
        Get
            intApplicationIDx = mDesigns(intDIndex).ApplicationID
        End Get
        Set(Value As Short)
            mDesigns(intDIndex).ApplicationID = Value
        End Set
    End Property

    Public WriteOnly Property intApplicationOptionID(intDIndex As Short) As Short
        Set(Value As Short)
            ' Write-only and stored with no range check.
            mDesigns(intDIndex).ApplicationOptionID = Value
        End Set
    End Property

    Public WriteOnly Property isFlowHorizontalSet(intDIndex As Short) As Boolean
        Set(value As Boolean)
            ' Writes the raw flag. The direction read back through isFlowHorizontalX may be its
            ' inverse.
            mDesigns(intDIndex)._isFlowHorizontal = value
        End Set
    End Property

    'isDemisterHorizontalOption
    'True=Set by the Selection Screen
    'False=Not Set by Selection Screen but by User Change of "Y" & "X" on the Chev Main screen
    Public ReadOnly Property isFlowHorizontalX(intDIndex As Short) As Boolean
        Get
            ' When the design was chosen from the application screen, a category 4 device reports
            ' the opposite of the stored flag. Every other category reports the flag as stored.
            If isSelectionByApplication(intDIndex) Then
                ' intDeviceID is called without a code, so its default code picks the device whose
                ' category decides the inversion. For example, a stored True reads as False for a
                ' category 4 device and as True for a category 2 device.
                If intChevCategoryID(intDeviceID(intDIndex)) = 4 Then
                    isFlowHorizontalX = Not mDesigns(intDIndex)._isFlowHorizontal
                Else
                    isFlowHorizontalX = mDesigns(intDIndex)._isFlowHorizontal
                End If
            Else
                'Not Selection By Application Screen
                Select Case intServiceIDx(intDIndex)
                    ' Off the application screen only the service matters, and every material
                    ' branch gives the same answer. Service 4 inverts the stored flag and services
                    ' 0, 2 and 5 return it unchanged. Any other service leaves the property at its
                    ' default of False.
                    Case 4
                        Select Case intMaterialIDx(intDIndex)
                            Case MatType.ss304316
                                ' IIf(flag, False, True) gives the same result as Not flag. IIf
                                ' returns Object, which is converted back to Boolean on
                                ' assignment.
                                isFlowHorizontalX = IIf(mDesigns(intDIndex)._isFlowHorizontal, False, True)
                            Case 4
                                'Titanium
                                isFlowHorizontalX = IIf(mDesigns(intDIndex)._isFlowHorizontal, False, True)
                            Case Else
                                'Alloy 20
                                isFlowHorizontalX = IIf(mDesigns(intDIndex)._isFlowHorizontal, False, True)
                        End Select

                    Case 0, 2
                        Select Case intMaterialIDx(intDIndex)
                            Case MatType.ss304316
                                ' IIf(flag, True, False) returns the flag itself.
                                isFlowHorizontalX = IIf(mDesigns(intDIndex)._isFlowHorizontal, True, False)
                            Case 4
                                'Titanium
                                isFlowHorizontalX = IIf(mDesigns(intDIndex)._isFlowHorizontal, True, False)
                            Case Else
                                'Alloy 20
                                isFlowHorizontalX = IIf(mDesigns(intDIndex)._isFlowHorizontal, True, False)
                        End Select

                    Case 5
                        Select Case intMaterialIDx(intDIndex)
                            Case MatType.ss304316
                                isFlowHorizontalX = IIf(mDesigns(intDIndex)._isFlowHorizontal, True, False)
                            Case 4
                                'Titanium
                                isFlowHorizontalX = IIf(mDesigns(intDIndex)._isFlowHorizontal, True, False)
                            Case Else
                                'Alloy 20
                                isFlowHorizontalX = IIf(mDesigns(intDIndex)._isFlowHorizontal, True, False)
                        End Select
                End Select
            End If
        End Get

    End Property

    Public Property isSelectionByApplication(intDIndex As Short) As Boolean
        Get
            isSelectionByApplication = mDesigns(intDIndex)._isSelectionByApplication
        End Get
        Set(value As Boolean)
            ' Changing this flag can change what isFlowHorizontalX reports and, through it, the
            ' device that intBaseApplicationDeviceID picks.
            mDesigns(intDIndex)._isSelectionByApplication = value
        End Set
    End Property

    ''' <summary>
    ''' Picks the default device for the design's application, service, material and the flow
    ''' reported by isFlowHorizontalX. An application category not listed below falls through and
    ''' returns 0.
    ''' </summary>
    Public Function intBaseApplicationDeviceID(intDIndex As Short) As Short
        ' Every branch here that depends on flow calls isFlowHorizontalX. Under selection by
        ' application, the current device's category can therefore flip the choice. For example, a
        ' PackedColumn in Titanium gives ChevHighVelocity when flow is horizontal and
        ' ChevDoublePass otherwise.
        Select Case intApplicationIDx(intDIndex)
            Case ApplicationCategoryType.VSeparatorScrubber
                ' Both VSeparatorScrubber branches send horizontal flow to ChevDemisterK. They
                ' differ only in the device chosen by material when flow is not horizontal.
                If intServiceIDx(intDIndex) = ServiceType.FeedFFCKDemAC Then 'untuk pilih type BY SERVICE (Mixed Feed & Gas), sperti Separator
                    'Vertical.  Demister/Air Cooler, Laden Entrainment
                    If isFlowHorizontalX(intDIndex) Then
                        intBaseApplicationDeviceID = DeviceName.ChevDemisterK
                    Else
                        ' For FeedFFCKDemAC service with flow that is not horizontal, ss304316 and
                        ' Titanium both give ChevDoublePass. Only the Case Else material gives
                        ' ChevHighVelocity.
                        Select Case intMaterialIDx(intDIndex)
                            Case MatType.ss304316
                                intBaseApplicationDeviceID = DeviceName.ChevDoublePass
                            Case MatType.Titanium
                                'Titanium
                                intBaseApplicationDeviceID = DeviceName.ChevDoublePass
                            Case Else
                                'Alloy 20
                                intBaseApplicationDeviceID = DeviceName.ChevHighVelocity
                        End Select
                    End If
                Else
                    If isFlowHorizontalX(intDIndex) Then
                        intBaseApplicationDeviceID = DeviceName.ChevDemisterK
                    Else
                        ' For other services, ss304316 gives ChevCZero, Titanium gives
                        ' ChevHighVelocity and the Case Else material gives ChevDemisterK, which
                        ' matches the horizontal result.
                        Select Case intMaterialIDx(intDIndex)
                            Case MatType.ss304316
                                intBaseApplicationDeviceID = DeviceName.ChevCZero
                            Case MatType.Titanium
                                'Titanium
                                intBaseApplicationDeviceID = DeviceName.ChevHighVelocity
                            Case Else
                                'Alloy 20
                                intBaseApplicationDeviceID = DeviceName.ChevDemisterK
                        End Select
                    End If
                End If
            ' Deentrainer and the six categories after it, through ExtractionColumn, all return
            ' ChevDemisterK regardless of flow, service or material.
            Case ApplicationCategoryType.Deentrainer
                intBaseApplicationDeviceID = DeviceName.ChevDemisterK
            Case ApplicationCategoryType.MistEliminator
                intBaseApplicationDeviceID = DeviceName.ChevDemisterK
            Case ApplicationCategoryType.CleanDryer
                intBaseApplicationDeviceID = DeviceName.ChevDemisterK
            Case ApplicationCategoryType.PackingRetainer
                intBaseApplicationDeviceID = DeviceName.ChevDemisterK
            Case ApplicationCategoryType.BoilerDrum
                intBaseApplicationDeviceID = DeviceName.ChevDemisterK
            Case ApplicationCategoryType.SteamDryer
                intBaseApplicationDeviceID = DeviceName.ChevDemisterK

            Case ApplicationCategoryType.ExtractionColumn
                intBaseApplicationDeviceID = DeviceName.ChevDemisterK
            Case ApplicationCategoryType.PackedColumn
                ' PackedColumn, FabricFilterTower, PackingSupportPlate and DeepBedFilter share one
                ' table. Horizontal flow gives ChevCZero, ChevHighVelocity or ChevDemisterK by
                ' material. Otherwise the result is ChevDoublePass, or ChevHighVelocity for the
                ' Case Else material.
                If isFlowHorizontalX(intDIndex) Then
                    Select Case intMaterialIDx(intDIndex)
                        Case MatType.ss304316
                            intBaseApplicationDeviceID = DeviceName.ChevCZero
                        Case MatType.Titanium
                            'Titanium
                            intBaseApplicationDeviceID = DeviceName.ChevHighVelocity
                        Case Else
                            'Alloy 20
                            intBaseApplicationDeviceID = DeviceName.ChevDemisterK
                    End Select
                Else
                    Select Case intMaterialIDx(intDIndex)
                        Case MatType.ss304316
                            intBaseApplicationDeviceID = DeviceName.ChevDoublePass
                        Case MatType.Titanium
                            'Titanium
                            intBaseApplicationDeviceID = DeviceName.ChevDoublePass
                        Case Else
                            'Alloy 20
                            intBaseApplicationDeviceID = DeviceName.ChevHighVelocity
                    End Select
                End If
            Case ApplicationCategoryType.FabricFilterTower
                If isFlowHorizontalX(intDIndex) Then
                    Select Case intMaterialIDx(intDIndex)
                        Case MatType.ss304316
                            intBaseApplicationDeviceID = DeviceName.ChevCZero
                        Case MatType.Titanium
                            'Titanium
                            intBaseApplicationDeviceID = DeviceName.ChevHighVelocity
                        Case Else
                            'Alloy 20
                            intBaseApplicationDeviceID = DeviceName.ChevDemisterK
                    End Select
                Else
                    Select Case intMaterialIDx(intDIndex)
                        Case MatType.ss304316
                            intBaseApplicationDeviceID = DeviceName.ChevDoublePass
                        Case MatType.Titanium
                            'Titanium
                            intBaseApplicationDeviceID = DeviceName.ChevDoublePass
                        Case Else
                            'Alloy 20
                            intBaseApplicationDeviceID = DeviceName.ChevHighVelocity
                    End Select
                End If

            Case ApplicationCategoryType.PackingSupportPlate
                If isFlowHorizontalX(intDIndex) Then
                    Select Case intMaterialIDx(intDIndex)
                        Case MatType.ss304316
                            intBaseApplicationDeviceID = DeviceName.ChevCZero
                        Case MatType.Titanium
                            'Titanium
                            intBaseApplicationDeviceID = DeviceName.ChevHighVelocity
                        Case Else
                            'Alloy 20
                            intBaseApplicationDeviceID = DeviceName.ChevDemisterK
                    End Select
                Else
                    Select Case intMaterialIDx(intDIndex)
                        Case MatType.ss304316
                            intBaseApplicationDeviceID = DeviceName.ChevDoublePass
                        Case MatType.Titanium
                            'Titanium
                            intBaseApplicationDeviceID = DeviceName.ChevDoublePass
                        Case Else
                            'Alloy 20
                            intBaseApplicationDeviceID = DeviceName.ChevHighVelocity
                    End Select
                End If
            Case ApplicationCategoryType.DeepBedFilter
                If isFlowHorizontalX(intDIndex) Then
                    Select Case intMaterialIDx(intDIndex)
                        Case MatType.ss304316
                            intBaseApplicationDeviceID = DeviceName.ChevCZero
                        Case MatType.Titanium
                            'Titanium
                            intBaseApplicationDeviceID = DeviceName.ChevHighVelocity
                        Case Else
                            'Alloy 20
                            intBaseApplicationDeviceID = DeviceName.ChevDemisterK
                    End Select
                Else
                    Select Case intMaterialIDx(intDIndex)
                        Case MatType.ss304316
                            intBaseApplicationDeviceID = DeviceName.ChevDoublePass
                        Case MatType.Titanium
                            'Titanium
                            intBaseApplicationDeviceID = DeviceName.ChevDoublePass
                        Case Else
                            'Alloy 20
                            intBaseApplicationDeviceID = DeviceName.ChevHighVelocity
                    End Select
                End If
            Case ApplicationCategoryType.MaterialSeparator
                ' For MaterialSeparator, the service decides first. Material is consulted only for
                ' Liquid2LiquidSep and for the Case Else services.
                Select Case intServiceIDx(intDIndex)
                    Case ServiceType.Liquid2LiquidSep
                        ' Titanium gives ChevHighVelocity. Every other material, including
                        ' ss304316, gives ChevDemisterK.
                        If intMaterialIDx(intDIndex) = MatType.Titanium Then
                            intBaseApplicationDeviceID = DeviceName.ChevHighVelocity
                        Else
                            intBaseApplicationDeviceID = DeviceName.ChevDemisterK
                        End If
                    Case ServiceType.SolidLiquidSeparator
                        intBaseApplicationDeviceID = DeviceName.ChevDemisterK
                    Case ServiceType.LaddenGas
                        ' LaddenGas is the only service here that looks at flow direction.
                        ' Horizontal flow gives ChevDoublePass, the reverse of the Guesstimate
                        ' rule below.
                        If isFlowHorizontalX(intDIndex) Then
                            intBaseApplicationDeviceID = DeviceName.ChevDoublePass
                        Else
                            intBaseApplicationDeviceID = DeviceName.ChevDemisterK
                        End If
                    Case ServiceType.ForcedCirculationReboiler
                        intBaseApplicationDeviceID = DeviceName.ChevDemisterK
                    Case ServiceType.NaturalCirculationReboiler
                        intBaseApplicationDeviceID = DeviceName.ChevDemisterK
                    ' Any other service picks by material alone: Titanium gives ChevHighVelocity
                    ' and every other material gives ChevCZero.
                    Case Else
                        If intMaterialIDx(intDIndex) = MatType.Titanium Then
                            intBaseApplicationDeviceID = DeviceName.ChevHighVelocity
                        Else
                            intBaseApplicationDeviceID = DeviceName.ChevCZero
                        End If

                End Select

            Case ApplicationCategoryType.Guesstimate
                ' Guesstimate ignores both service and material.
                If isFlowHorizontalX(intDIndex) Then
                    intBaseApplicationDeviceID = DeviceName.ChevDemisterK
                Else
                    intBaseApplicationDeviceID = DeviceName.ChevDoublePass
                End If

            Case ApplicationCategoryType.UserOption
                If intMaterialIDx(intDIndex) = MatType.ss304316 Then
                    ' Returns the device ID one above ChevHighVelocity, so the result depends on
                    ' the numeric order of DeviceName.
                    intBaseApplicationDeviceID = DeviceName.ChevHighVelocity + 1
                Else
                    ' Any material other than ss304316, including Titanium, gets ChevHighVelocity
                    ' itself.
                    intBaseApplicationDeviceID = DeviceName.ChevHighVelocity
                End If

            Case ApplicationCategoryType.StandardDesigns
                ' StandardDesigns and SewageSolidsSeparator both return ChevHighVelocity
                ' regardless of flow, service or material.
                intBaseApplicationDeviceID = DeviceName.ChevHighVelocity

            Case ApplicationCategoryType.SewageSolidsSeparator
                intBaseApplicationDeviceID = DeviceName.ChevHighVelocity

        End Select
    End Function

    Public Property DesignNoteLine(intDIndex As Short, intIndex As Short) As String
        Get
            DesignNoteLine = mDesigns(intDIndex).DesignNoteLines(intIndex)
        End Get

        Set(value As String)
            ' Trim is applied on the way in, so a line of spaces is stored as an empty line and
            ' does not count as a note.
            mDesigns(intDIndex).DesignNoteLines(intIndex) = Trim(value)
        End Set
    End Property

    Public Function isDesignNote(intDIndex As Short) As Boolean
        ' j counts the non-empty lines among the first three, and any count above zero gives True.
        Dim i As Short
        Dim j As Short

        For i = 0 To 2
            ' A line that was never assigned holds Nothing, which VB's string equality treats the
            ' same as a zero-length string, so it does not count as a note.
            If Not DesignNoteLine(intDIndex, i) = "" Then j += 1
        Next i
        ' For example, lines of blank, "Check" and blank give j = 1 and True; three blank lines
        ' give j = 0 and False.
        If j = 0 Then
            isDesignNote = False
        Else
            isDesignNote = True
        End If
    End Function

    Public ReadOnly Property MaxAllowableDPInH2Ox(intDIndex As Short) As Double
        Get
            ' With a stored 20, mmHgtoInWCFac at 2 and AbsPDropConversionFactor at 4, this reads
            ' 10 and MaxAllowableDPx reads 5.
            MaxAllowableDPInH2Ox = MaxAllowableDPMmHgX(intDIndex) _
                              / mUConv.mmHgtoInWCFac
        End Get
    End Property

    Public ReadOnly Property MaxAllowableDPx(intDIndex As Short) As Double
        Get
            MaxAllowableDPx = MaxAllowableDPMmHgX(intDIndex) /
                              mUConv.AbsPDropConversionFactor
        End Get
    End Property

    Public Property MaxAllowableDPMmHgX(intDIndex As Short) As Double
        Get
            MaxAllowableDPMmHgX = mDesigns(intDIndex).MaxAllowableDPMmHg
        End Get
        Set(Value As Double)
            ' Stored as given. A value in inches of water can be passed through DPFromInWToMmHg
            ' first.
            mDesigns(intDIndex).MaxAllowableDPMmHg = Value
        End Set
    End Property
    Public ReadOnly Property DefaultMaxAllowableDPMmHg() As Double
        Get
            ' Constant 622 is scaled the same way as in DPFromInWToMmHg, so it is taken as inches
            ' of water and the result is in mmHg.
            DefaultMaxAllowableDPMmHg = ConstantLookup.agy(622) * mUConv.mmHgtoInWCFac
        End Get
    End Property

    Public ReadOnly Property MaxAllowablePctFloodCorrectedX(intDIndex As Short) As Double
        Get
            ' Returns the stored value as it is, with no scaling.
            MaxAllowablePctFloodCorrectedX = mDesigns(intDIndex).MaxAllowablePctFloodCorrected
        End Get
    End Property
    Public ReadOnly Property DefaultPctLiquidEntrainedPlus() As Double
        Get
            ' Returns constant 222 as it is, with no unit factor.
            DefaultPctLiquidEntrainedPlus = ConstantLookup.agy(222)
        End Get
    End Property

    Public Property MaxAllowableLiqLoadM3hM2x(intDIndex As Short) As Double
        Get
            MaxAllowableLiqLoadM3hM2x = mDesigns(intDIndex).MaxAllowableLiqLoadM3hM2
        End Get
        Set(Value As Double)
            mDesigns(intDIndex).MaxAllowableLiqLoadM3hM2 = Value
        End Set
    End Property

    Public ReadOnly Property MaxAllowableLiqLoadGpmFt2x(intDIndex As Short) As Double
        Get
            ' Divides by the module-level VLM3hPerM2toGpmPerFt2CFac rather than an mUConv factor,
            ' so the result does not follow the chosen unit system.
            MaxAllowableLiqLoadGpmFt2x = MaxAllowableLiqLoadM3hM2x(intDIndex) /
                                  VLM3hPerM2toGpmPerFt2CFac
        End Get
    End Property

    Public ReadOnly Property MaxAllowableLiqLoadX(intDIndex As Short) As Double
        Get
            ' Unlike the gpm per ft2 view, this follows the current unit system through
            ' LiqLoadConversionFactor.
            MaxAllowableLiqLoadX = MaxAllowableLiqLoadM3hM2x(intDIndex) /
                                    mUConv.LiqLoadConversionFactor
        End Get
    End Property

    Public ReadOnly Property DefaultMaxAllowableLiqLoadM3hM2() As Double
        Get
            ' Returns constant 641 unscaled, so it can be compared directly with
            ' MaxAllowableLiqLoadM3hM2x.
            DefaultMaxAllowableLiqLoadM3hM2 = ConstantLookup.agy(641)
        End Get
    End Property

    Public ReadOnly Property MeshThickness(intDIndex As Short,
                                           Optional intCode As Short = 0) As Double
        'Code = 0 => Th(0)
        'Code = XVLVerify = Th(intLIndexV) Verify 
        Get
            ' Always reads loading index 0; MeshThicknessIn takes the loading index from the
            ' caller.
            MeshThickness = MeshThicknessM(intDIndex, 0, intCode) /
                            mUConv.SmallDimConversionFactor
        End Get
    End Property
    Public ReadOnly Property MeshThicknessIn(intDIndex As Short, intLIndex As Short,
                                             Optional intCode As Short = 0) As Double
        'Code = 0 => Th(0)
        'Code = XVLVerify = Th(intLIndexV) Verify 
        Get
            ' Unlike MeshThickness, this view's divisor does not follow the display unit, and the
            ' caller chooses the loading index.
            MeshThicknessIn = MeshThicknessM(intDIndex, intLIndex, intCode) /
                              mUConv.MtoInCFac
        End Get
    End Property

    Public WriteOnly Property isMeshThicknessF(intDIndex As Short,
                                     Optional intCode As Short = 0) As Boolean
        'Code is not used here.  The provision is for use if MeshThickness(code=0) differ from MeshThickness(code=XVLverify)
        Set(Value As Boolean)
            mDesigns(intDIndex)._isMeshThicknessFixed = Value
        End Set
    End Property

    Public ReadOnly Property MeshThicknessBaseX(intDIndex As Short) As Double
        Get
            ' The base and alternate thicknesses each have a display view using
            ' SmallDimConversionFactor and an inch view using MtoInCFac, like the main thickness.
            MeshThicknessBaseX = MeshThicknessBaseMx(intDIndex) /
                                 mUConv.SmallDimConversionFactor
        End Get
    End Property

    Public ReadOnly Property MeshThicknessBaseIn(intDIndex As Short) As Double
        Get
            MeshThicknessBaseIn = MeshThicknessBaseMx(intDIndex) /
                                  mUConv.MtoInCFac
        End Get
    End Property

    Public Property isMeshThicknessBaseFx(intDIndex As Short) As Boolean
        Get
            ' Uses Return rather than assigning to the property name; both forms give the same
            ' result.
            Return mDesigns(intDIndex)._isMeshThicknessBaseFixed
        End Get
        Set(Value As Boolean)
            mDesigns(intDIndex)._isMeshThicknessBaseFixed = Value
        End Set
    End Property

    Public ReadOnly Property MeshThicknessAltX(intDIndex As Short) As Double
        Get
            MeshThicknessAltX = MeshThicknessAltMx(intDIndex) /
                                mUConv.SmallDimConversionFactor
        End Get
    End Property

    Public ReadOnly Property MeshThicknessAltIn(intDIndex As Short) As Double
        Get
            MeshThicknessAltIn = MeshThicknessAltMx(intDIndex) /
                                 mUConv.MtoInCFac
        End Get
    End Property

    Public Property isMeshThicknessAltFx(intDIndex As Short) As Boolean
        Get
            isMeshThicknessAltFx = mDesigns(intDIndex)._isMeshThicknessAltFixed
        End Get
        Set(Value As Boolean)
            mDesigns(intDIndex)._isMeshThicknessAltFixed = Value
        End Set
    End Property

    Public WriteOnly Property PctLiquidEntrainedInGasX(intDIndex As Short) As Double
        Set(Value As Double)
            ' Write-only and stored unscaled.
            mDesigns(intDIndex).PctLiquidEntrainedInGas = Value
        End Set
    End Property

    Public Property PctLiqLoadCapacity(intIndex As Short) As Double
        Get
            PctLiqLoadCapacity = mCapacities(intIndex).PctLiqLoadCapacity
        End Get
        Set(Value As Double)
            mCapacities(intIndex).PctLiqLoadCapacity = Value
        End Set

    End Property

    ''' <summary>
    ''' Same first step as DPFromInWToCurrentUnits, stopping at mmHg.
    ''' </summary>
    Public Function DPFromInWToMmHg(DPInW As Double) As Double
        DPFromInWToMmHg = DPInW * mUConv.mmHgtoInWCFac
    End Function

    Public ReadOnly Property MinMeshThicknessPreseparatorM() As Double
        Get
            ' Read straight from constant 639 with no unit factor, unlike the display views of the
            ' stored thicknesses.
            MinMeshThicknessPreseparatorM = ConstantLookup.agy(639)
        End Get
    End Property

    Public ReadOnly Property MinMeshThicknessCoalescerM() As Double
        Get
            ' Same constant as the preseparator minimum, so the two minimums are always equal.
            MinMeshThicknessCoalescerM = ConstantLookup.agy(639)
        End Get
    End Property

    Public ReadOnly Property MeshThicknessPreseparator(intDIndex As Short) As Double
        Get
            ' Divides by LengthConversionFactor rather than the SmallDimConversionFactor that
            ' MeshThickness uses, so the two kinds of thickness view can show different display
            ' units.
            MeshThicknessPreseparator = MeshThicknessPreseparatorM(intDIndex) /
                                        mUConv.LengthConversionFactor
        End Get
    End Property

    Public Property MeshThicknessPreseparatorM(intDIndex As Short) As Double
        Set(Value As Double)
            ' Set is written before Get here; VB accepts either order.
            mDesigns(intDIndex).MeshThicknessPreseparatorM = Value
        End Set

        Get
            MeshThicknessPreseparatorM = mDesigns(intDIndex).MeshThicknessPreseparatorM
        End Get
    End Property

    Public ReadOnly Property MeshThicknessCoalescer(intDIndex As Short) As Double
        Get
            MeshThicknessCoalescer = MeshThicknessCoalescerM(intDIndex) /
                                     mUConv.LengthConversionFactor
        End Get
    End Property

    Public Property MeshThicknessCoalescerM(intDIndex As Short) As Double
        Set(Value As Double)
            mDesigns(intDIndex).MeshThicknessCoalescerM = Value
        End Set
        Get
            MeshThicknessCoalescerM = mDesigns(intDIndex).MeshThicknessCoalescerM
        End Get
    End Property

    Public ReadOnly Property MinLiqHtAboveTL(intDIndex As Short) As Double
        Get
            ' Uses HeightConversionFactor, the same divisor as UpperLiqLevel.
            MinLiqHtAboveTL = MinLiqHtAboveTLM(intDIndex) /
                                     mUConv.HeightConversionFactor
        End Get
    End Property

    Public Property MinLiqHtAboveTLM(intDIndex As Short) As Double
        Set(Value As Double)
            mDesigns(intDIndex).MinLiqHtAboveTLM = Value
        End Set

        Get
            MinLiqHtAboveTLM = mDesigns(intDIndex).MinLiqHtAboveTLM
        End Get

    End Property

    Public WriteOnly Property isCoalescerSet(intDIndex As Short) As Boolean
        Set(value As Boolean)
            ' The second = is a comparison, so the flag stores whether value equals
            ' DesignMPCoalescer. It is True only when they match, not simply when value is True.
            mDesigns(intDIndex)._isCoalescer = value = DesignMPCoalescer
        End Set
    End Property
    Public WriteOnly Property isPreseparatorSet(intDIndex As Short) As Boolean
        Set(value As Boolean)
            ' Unlike the coalescer and mesh-mounted flags, this one stores value as passed.
            mDesigns(intDIndex)._isPreseparator = value
        End Set
    End Property
    Public WriteOnly Property isMeshMountedOnVanePackSet(intDIndex As Short) As Boolean
        Set(value As Boolean)
            ' Same form as isCoalescerSet: the flag stores whether value equals
            ' DesignMPMeshMounted.
            mDesigns(intDIndex)._isMeshMountedOnVanePack = value = DesignMPMeshMounted
        End Set
    End Property

    Public WriteOnly Property is2StageSeparatorSet(intDIndex As Short) As Boolean
        Set(value As Boolean)
            ' Stored as passed, like the preseparator flag.
            mDesigns(intDIndex)._is2StageSeparator = value
        End Set
    End Property

    Public ReadOnly Property VanePackThickness(intDIndex As Short) As Double
        Get
            ' Uses the same LengthConversionFactor as the preseparator and coalescer thicknesses.
            VanePackThickness = VanePackThicknessM(intDIndex) / _
                                mUConv.LengthConversionFactor

        End Get

    End Property

    Public Property VanePackThicknessM(intDIndex As Short) As Double
        Get
            VanePackThicknessM = mDesigns(intDIndex).VanePackThicknessM
        End Get
        Set(value As Double)
            mDesigns(intDIndex).VanePackThicknessM = value
        End Set
    End Property

    Public ReadOnly Property XM(intDIndex As Short) As Double
        Get
            ' intDIndex is not used, so every design gets the same constant. VesselClearanceM,
            ' VanePitchM, SideLengthRatio and AdditionalMarginPct follow the same rule.
            XM = ConstantLookup.agy(100)
        End Get
    End Property

    Public ReadOnly Property VesselClearanceM(intDIndex As Short) As Double
        Get
            VesselClearanceM = XM(intDIndex)
        End Get
    End Property

    Public ReadOnly Property VanePitchM(intDIndex As Short) As Double
        Get
            VanePitchM = ConstantLookup.agy(653)
        End Get
    End Property

    Public ReadOnly Property SideLengthRatio(intDIndex As Short) As Double
        Get
            SideLengthRatio = ConstantLookup.agy(417)
        End Get
    End Property

    Public ReadOnly Property AdditionalMarginPct(intDIndex As Short) As Double
        Get
            AdditionalMarginPct = ConstantLookup.agy(156)
        End Get
    End Property

    ''' <summary>
    ''' Fills dblData in blocks of 50 starting at index 1, and dblData(0) is never written. The
    ''' later block offsets come from ConstantLookup.agu, so dblData must be sized for the largest
    ''' offset plus 50.
    ''' </summary>
    Private Sub LoadSepCapData(ByRef dblData() As Double)
        ' Runs from 1 to 50, one pass for each position in the tables.
        Dim i As Short
        ' Each table local is typed Object and receives an Object array below, so indexing it
        ' later is late-bound.
        Dim intDatatype As New Object
        Dim SepCapmmH2O As New Object
        Dim SepCapcP As New Object
        Dim SepCapcS As New Object
        Dim SepCapapd As New Object
        Dim SepCaptp As New Object
        Dim SepCapwe As New Object
        Dim SepCapppd As New Object

        ' Holds 50 entries: the literal 0.0, constants 654 to 661, six further constants, then 663
        ' to 697. The count must stay at 50 because the loop reads positions 0 to 49.
        intDatatype = New Object() {0.0, ConstantLookup.agy(654), ConstantLookup.agy(655), ConstantLookup.agy(656),
            ConstantLookup.agy(657), ConstantLookup.agy(658), ConstantLookup.agy(659), ConstantLookup.agy(660),
            ConstantLookup.agy(661), ConstantLookup.agy(153), ConstantLookup.agy(157), ConstantLookup.agy(161),
            ConstantLookup.agy(148), ConstantLookup.agy(662), ConstantLookup.agy(402), ConstantLookup.agy(663),
            ConstantLookup.agy(664), ConstantLookup.agy(665), ConstantLookup.agy(666), ConstantLookup.agy(667),
            ConstantLookup.agy(668), ConstantLookup.agy(669), ConstantLookup.agy(670), ConstantLookup.agy(671),
            ConstantLookup.agy(672), ConstantLookup.agy(673), ConstantLookup.agy(674), ConstantLookup.agy(675),
            ConstantLookup.agy(676), ConstantLookup.agy(677), ConstantLookup.agy(678), ConstantLookup.agy(679),
            ConstantLookup.agy(680), ConstantLookup.agy(681), ConstantLookup.agy(682), ConstantLookup.agy(683),
            ConstantLookup.agy(684), ConstantLookup.agy(685), ConstantLookup.agy(686), ConstantLookup.agy(687),
            ConstantLookup.agy(688), ConstantLookup.agy(689), ConstantLookup.agy(690), ConstantLookup.agy(691),
            ConstantLookup.agy(692), ConstantLookup.agy(693), ConstantLookup.agy(694), ConstantLookup.agy(695),
            ConstantLookup.agy(696), ConstantLookup.agy(697)}
        ' Holds constants 698 to 747, fifty entries in order. Each later full table continues the
        ' run: 748 to 797, 798 to 847, 848 to 897, 898 to 947 and 948 to 997.
        SepCapmmH2O = New Object() {ConstantLookup.agy(698), ConstantLookup.agy(699), ConstantLookup.agy(700),
            ConstantLookup.agy(701), ConstantLookup.agy(702), ConstantLookup.agy(703), ConstantLookup.agy(704),
            ConstantLookup.agy(705), ConstantLookup.agy(706), ConstantLookup.agy(707), ConstantLookup.agy(708),
            ConstantLookup.agy(709), ConstantLookup.agy(710), ConstantLookup.agy(711), ConstantLookup.agy(712),
            ConstantLookup.agy(713), ConstantLookup.agy(714), ConstantLookup.agy(715), ConstantLookup.agy(716),
            ConstantLookup.agy(717), ConstantLookup.agy(718), ConstantLookup.agy(719), ConstantLookup.agy(720),
            ConstantLookup.agy(721), ConstantLookup.agy(722), ConstantLookup.agy(723), ConstantLookup.agy(724),
            ConstantLookup.agy(725), ConstantLookup.agy(726), ConstantLookup.agy(727), ConstantLookup.agy(728),
            ConstantLookup.agy(729), ConstantLookup.agy(730), ConstantLookup.agy(731), ConstantLookup.agy(732),
            ConstantLookup.agy(733), ConstantLookup.agy(734), ConstantLookup.agy(735), ConstantLookup.agy(736),
            ConstantLookup.agy(737), ConstantLookup.agy(738), ConstantLookup.agy(739), ConstantLookup.agy(740),
            ConstantLookup.agy(741), ConstantLookup.agy(742), ConstantLookup.agy(743), ConstantLookup.agy(744),
            ConstantLookup.agy(745), ConstantLookup.agy(746), ConstantLookup.agy(747)}
        SepCapcP = New Object() {ConstantLookup.agy(748), ConstantLookup.agy(749), ConstantLookup.agy(750),
            ConstantLookup.agy(751), ConstantLookup.agy(752), ConstantLookup.agy(753), ConstantLookup.agy(754),
            ConstantLookup.agy(755), ConstantLookup.agy(756), ConstantLookup.agy(757), ConstantLookup.agy(758),
            ConstantLookup.agy(759), ConstantLookup.agy(760), ConstantLookup.agy(761), ConstantLookup.agy(762),
            ConstantLookup.agy(763), ConstantLookup.agy(764), ConstantLookup.agy(765), ConstantLookup.agy(766),
            ConstantLookup.agy(767), ConstantLookup.agy(768), ConstantLookup.agy(769), ConstantLookup.agy(770),
            ConstantLookup.agy(771), ConstantLookup.agy(772), ConstantLookup.agy(773), ConstantLookup.agy(774),
            ConstantLookup.agy(775), ConstantLookup.agy(776), ConstantLookup.agy(777), ConstantLookup.agy(778),
            ConstantLookup.agy(779), ConstantLookup.agy(780), ConstantLookup.agy(781), ConstantLookup.agy(782),
            ConstantLookup.agy(783), ConstantLookup.agy(784), ConstantLookup.agy(785), ConstantLookup.agy(786),
            ConstantLookup.agy(787), ConstantLookup.agy(788), ConstantLookup.agy(789), ConstantLookup.agy(790),
            ConstantLookup.agy(791), ConstantLookup.agy(792), ConstantLookup.agy(793), ConstantLookup.agy(794),
            ConstantLookup.agy(795), ConstantLookup.agy(796), ConstantLookup.agy(797)}
        SepCapcS = New Object() {ConstantLookup.agy(798), ConstantLookup.agy(799), ConstantLookup.agy(800),
            ConstantLookup.agy(801), ConstantLookup.agy(802), ConstantLookup.agy(803), ConstantLookup.agy(804),
            ConstantLookup.agy(805), ConstantLookup.agy(806), ConstantLookup.agy(807), ConstantLookup.agy(808),
            ConstantLookup.agy(809), ConstantLookup.agy(810), ConstantLookup.agy(811), ConstantLookup.agy(812),
            ConstantLookup.agy(813), ConstantLookup.agy(814), ConstantLookup.agy(815), ConstantLookup.agy(816),
            ConstantLookup.agy(817), ConstantLookup.agy(818), ConstantLookup.agy(819), ConstantLookup.agy(820),
            ConstantLookup.agy(821), ConstantLookup.agy(822), ConstantLookup.agy(823), ConstantLookup.agy(824),
            ConstantLookup.agy(825), ConstantLookup.agy(826), ConstantLookup.agy(827), ConstantLookup.agy(828),
            ConstantLookup.agy(829), ConstantLookup.agy(830), ConstantLookup.agy(831), ConstantLookup.agy(832),
            ConstantLookup.agy(833), ConstantLookup.agy(834), ConstantLookup.agy(835), ConstantLookup.agy(836),
            ConstantLookup.agy(837), ConstantLookup.agy(838), ConstantLookup.agy(839), ConstantLookup.agy(840),
            ConstantLookup.agy(841), ConstantLookup.agy(842), ConstantLookup.agy(843), ConstantLookup.agy(844),
            ConstantLookup.agy(845), ConstantLookup.agy(846), ConstantLookup.agy(847)}
        SepCapapd = New Object() {ConstantLookup.agy(848), ConstantLookup.agy(849), ConstantLookup.agy(850),
            ConstantLookup.agy(851), ConstantLookup.agy(852), ConstantLookup.agy(853), ConstantLookup.agy(854),
            ConstantLookup.agy(855), ConstantLookup.agy(856), ConstantLookup.agy(857), ConstantLookup.agy(858),
            ConstantLookup.agy(859), ConstantLookup.agy(860), ConstantLookup.agy(861), ConstantLookup.agy(862),
            ConstantLookup.agy(863), ConstantLookup.agy(864), ConstantLookup.agy(865), ConstantLookup.agy(866),
            ConstantLookup.agy(867), ConstantLookup.agy(868), ConstantLookup.agy(869), ConstantLookup.agy(870),
            ConstantLookup.agy(871), ConstantLookup.agy(872), ConstantLookup.agy(873), ConstantLookup.agy(874),
            ConstantLookup.agy(875), ConstantLookup.agy(876), ConstantLookup.agy(877), ConstantLookup.agy(878),
            ConstantLookup.agy(879), ConstantLookup.agy(880), ConstantLookup.agy(881), ConstantLookup.agy(882),
            ConstantLookup.agy(883), ConstantLookup.agy(884), ConstantLookup.agy(885), ConstantLookup.agy(886),
            ConstantLookup.agy(887), ConstantLookup.agy(888), ConstantLookup.agy(889), ConstantLookup.agy(890),
            ConstantLookup.agy(891), ConstantLookup.agy(892), ConstantLookup.agy(893), ConstantLookup.agy(894),
            ConstantLookup.agy(895), ConstantLookup.agy(896), ConstantLookup.agy(897)}
        SepCaptp = New Object() {ConstantLookup.agy(898), ConstantLookup.agy(899), ConstantLookup.agy(900),
            ConstantLookup.agy(901), ConstantLookup.agy(902), ConstantLookup.agy(903), ConstantLookup.agy(904),
            ConstantLookup.agy(905), ConstantLookup.agy(906), ConstantLookup.agy(907), ConstantLookup.agy(908),
            ConstantLookup.agy(909), ConstantLookup.agy(910), ConstantLookup.agy(911), ConstantLookup.agy(912),
            ConstantLookup.agy(913), ConstantLookup.agy(914), ConstantLookup.agy(915), ConstantLookup.agy(916),
            ConstantLookup.agy(917), ConstantLookup.agy(918), ConstantLookup.agy(919), ConstantLookup.agy(920),
            ConstantLookup.agy(921), ConstantLookup.agy(922), ConstantLookup.agy(923), ConstantLookup.agy(924),
            ConstantLookup.agy(925), ConstantLookup.agy(926), ConstantLookup.agy(927), ConstantLookup.agy(928),
            ConstantLookup.agy(929), ConstantLookup.agy(930), ConstantLookup.agy(931), ConstantLookup.agy(932),
            ConstantLookup.agy(933), ConstantLookup.agy(934), ConstantLookup.agy(935), ConstantLookup.agy(936),
            ConstantLookup.agy(937), ConstantLookup.agy(938), ConstantLookup.agy(939), ConstantLookup.agy(940),
            ConstantLookup.agy(941), ConstantLookup.agy(942), ConstantLookup.agy(943), ConstantLookup.agy(944),
            ConstantLookup.agy(945), ConstantLookup.agy(946), ConstantLookup.agy(947)}
        SepCapwe = New Object() {ConstantLookup.agy(948), ConstantLookup.agy(949), ConstantLookup.agy(950),
            ConstantLookup.agy(951), ConstantLookup.agy(952), ConstantLookup.agy(953), ConstantLookup.agy(954),
            ConstantLookup.agy(955), ConstantLookup.agy(956), ConstantLookup.agy(957), ConstantLookup.agy(958),
            ConstantLookup.agy(959), ConstantLookup.agy(960), ConstantLookup.agy(961), ConstantLookup.agy(962),
            ConstantLookup.agy(963), ConstantLookup.agy(964), ConstantLookup.agy(965), ConstantLookup.agy(966),
            ConstantLookup.agy(967), ConstantLookup.agy(968), ConstantLookup.agy(969), ConstantLookup.agy(970),
            ConstantLookup.agy(971), ConstantLookup.agy(972), ConstantLookup.agy(973), ConstantLookup.agy(974),
            ConstantLookup.agy(975), ConstantLookup.agy(976), ConstantLookup.agy(977), ConstantLookup.agy(978),
            ConstantLookup.agy(979), ConstantLookup.agy(980), ConstantLookup.agy(981), ConstantLookup.agy(982),
            ConstantLookup.agy(983), ConstantLookup.agy(984), ConstantLookup.agy(985), ConstantLookup.agy(986),
            ConstantLookup.agy(987), ConstantLookup.agy(988), ConstantLookup.agy(989), ConstantLookup.agy(990),
            ConstantLookup.agy(991), ConstantLookup.agy(992), ConstantLookup.agy(993), ConstantLookup.agy(994),
            ConstantLookup.agy(995), ConstantLookup.agy(996), ConstantLookup.agy(997)}
        ' Holds constants 998 to 1026, 29 entries, which is shorter than the other tables.
        SepCapppd = New Object() {ConstantLookup.agy(998), ConstantLookup.agy(999), ConstantLookup.agy(1000),
            ConstantLookup.agy(1001), ConstantLookup.agy(1002), ConstantLookup.agy(1003), ConstantLookup.agy(1004),
            ConstantLookup.agy(1005), ConstantLookup.agy(1006), ConstantLookup.agy(1007), ConstantLookup.agy(1008),
            ConstantLookup.agy(1009), ConstantLookup.agy(1010), ConstantLookup.agy(1011), ConstantLookup.agy(1012),
            ConstantLookup.agy(1013), ConstantLookup.agy(1014), ConstantLookup.agy(1015), ConstantLookup.agy(1016),
            ConstantLookup.agy(1017), ConstantLookup.agy(1018), ConstantLookup.agy(1019), ConstantLookup.agy(1020),
            ConstantLookup.agy(1021), ConstantLookup.agy(1022), ConstantLookup.agy(1023), ConstantLookup.agy(1024),
            ConstantLookup.agy(1025), ConstantLookup.agy(1026)}

        ' The tables are Object arrays, so each entry is boxed and is converted back with CDbl as
        ' it is copied.
        For i = 1 To 50
            ' intDatatype(0) is the literal 0.0, so dblData(1) is always 0.
            dblData(i) = CDbl(intDatatype(i - 1))
            ' The second block uses the fixed offset 50, so it fills indices 51 to 100.
            dblData(i + 50) = CDbl(SepCapmmH2O(i - 1))
            ' The offset from ConstantLookup.agu is added to i on each pass. If two offsets, or an
            ' offset and the fixed 50, lay within 50 of each other, the blocks would overlap, and
            ' the assignment made later in the same pass would win.
            dblData(i + ConstantLookup.agu(12)) = CDbl(SepCapcP(i - 1))
            dblData(i + ConstantLookup.agu(80)) = CDbl(SepCapcS(i - 1))
            dblData(i + ConstantLookup.agu(44)) = CDbl(SepCapapd(i - 1))
            dblData(i + ConstantLookup.agu(81)) = CDbl(SepCaptp(i - 1))
            dblData(i + ConstantLookup.agu(82)) = CDbl(SepCapwe(i - 1))
            ' SepCapppd has only 29 entries, indices 0 to 28. Without this check the pass with i =
            ' 30 would throw IndexOutOfRangeException.
            If i <= 29 Then
                ' For example, i = 29 writes the last entry, index 28. Passes 30 to 50 leave the
                ' upper 21 slots of this block as they were.
                dblData(i + ConstantLookup.agu(83)) = CDbl(SepCapppd(i - 1))
            End If
        Next i

    End Sub

    Public ReadOnly Property UpperLiqLevel(intDIndex As Short) As Double
        Get
            ' Uses the same HeightConversionFactor divisor as MinLiqHtAboveTL.
            UpperLiqLevel = UpperLiqLevelM(intDIndex) /
                            mUConv.HeightConversionFactor
        End Get
    End Property

    Public Property UpperLiqLevelM(intDIndex As Short) As Double
        Get
            UpperLiqLevelM = mDesigns(intDIndex).UpperLiqLevelM
        End Get
        Set(Value As Double)
            ' Stored as given, with no range check.
            mDesigns(intDIndex).UpperLiqLevelM = Value
        End Set

    End Property

    Public Property TanTanLengthM(intDIndex As Short) As Double
        Get
            TanTanLengthM = mDesigns(intDIndex).TanTanLengthM
        End Get
        Set(Value As Double)
            mDesigns(intDIndex).TanTanLengthM = Value
        End Set
    End Property

    Public ReadOnly Property TanTanLength(intDIndex As Short) As Double
        Get
            ' TanTanLength divides by LengthConversionFactor, while the liquid levels divide by
            ' HeightConversionFactor.
            TanTanLength = TanTanLengthM(intDIndex) /
                           mUConv.LengthConversionFactor
        End Get

    End Property


#Region "   Added 2Stage-Separator Geometry ID on 10dec14"
    Public WriteOnly Property MinLiqResTimeMinSet(intDIndex As Short) As Double
        Set(Value As Double)
            ' Write-only and stored as given.
            mDesigns(intDIndex).MinLiqResTimeMin = Value
        End Set

    End Property

#End Region
    ''' <summary>
    ''' VesselDiaDPVM is read-only here; this property only scales it by TwrDiaConversionFactor.
    ''' </summary>
    Public ReadOnly Property VesselDiaDPV(intDIndex As Short) As Double
        Get
            VesselDiaDPV = VesselDiaDPVM(intDIndex) /
                           mUConv.TwrDiaConversionFactor
        End Get
    End Property

    Public ReadOnly Property VesselDiaDPVM(intDIndex As Short) As Double
        Get
            VesselDiaDPVM = mDesigns(intDIndex).VesselDiaDPVM
        End Get
    End Property

    Public Property isVesselDiaDPVF(intDIndex As Short) As Boolean
        Get
            ' A plain Boolean, read and written unscaled.
            isVesselDiaDPVF = mDesigns(intDIndex)._isVesselDiaDPVF
        End Get
        Set(Value As Boolean)
            mDesigns(intDIndex)._isVesselDiaDPVF = Value
        End Set
    End Property

    ''' <summary>
    ''' For example, if BladeSpacingIn returned 1, MtoInCFac were 2 and constant 627 were 3, the
    ''' result would be 6.
    ''' </summary>
    Public Function BladeSpacingMm(intDeviceID As Short,
                                   Optional intStage As Short = 1) As Double
        ' Scales the inch spacing by MtoInCFac and constant 627. intStage defaults to 1 here,
        ' while strProductName defaults it to 0.
        BladeSpacingMm = BladeSpacingIn(intDeviceID, intStage) _
                         * mUConv.MtoInCFac * ConstantLookup.agy(627)
    End Function

End Class
End Namespace
