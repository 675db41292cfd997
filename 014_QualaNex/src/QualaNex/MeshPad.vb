' Stores mesh pad design inputs per design and sizing results per loading, and exposes each value
' through indexed properties that convert between stored metric values and the display units held
' in mUConv. Design records in mDesigns are indexed by intDIndex and hold the device, zone and
' limit settings. Pad records in mPad are indexed by intLIndex and hold velocity, area, pressure
' drop, capacity and efficiency results. CalcNew drives sizing: it derives zone styles with
' StdStyleNumbers, gets a flood-based area from PlateDPandVelocityL1, then resizes the tower area
' held on the loading object against K value, flood, liquid load and pressure drop limits. Both
' arrays, mUConv and mTrayFunc are used without null checks, so they must be assigned before any
' member is touched.
Imports System.Math
Imports App

Namespace QualaNex
Partial Public Class MeshPad
    'Property Routines-------------------------------------------

    'Read/Write Property routines:
    Private mUConv As VelteRio.UConv
    ''' <summary>
    ''' Supplies the zone count for a device (intNumberOfZones) and the search step Iterate that
    ''' drives the pressure-drop resize loop in CalcNew.
    ''' </summary>
    Private mTrayFunc As AlleRio.TrayFunc

    ''' <summary>
    ''' Raised by the MaxAllowablePctFloodCorrectedX setter so that listeners can recompute once the
    ''' flood limit changes.
    ''' </summary>
    Public Event CalculateResults()

    ''' <summary>
    ''' One stored design. It is a Structure, so fields are changed in place through
    ''' mDesigns(i).field; copying a record into a local variable would change only the copy.
    ''' SaveDesign treats index 0 as the working design.
    ''' </summary>
    Private Structure DesignRecord
        '-----------Design Data---------------
        Public _intDeviceID As Short
        ''' <summary>
        ''' intChevronDeviceIDx must be above zero before isDemisterPlusStyle accepts either a V
        ''' style or an H style.
        ''' </summary>
        Public _intChevronDeviceID As Short
        ''' <summary>
        ''' intNoOfZonesx reads this only when the application ID is 2, and there a value of 0 means
        ''' one zone.
        ''' </summary>
        Public _intCustomNoOfZonesSet As Short
        Public _intMaterialID As Short
        ''' <summary>
        ''' The values 0 and 2 change behaviour. With 0, CalcNew picks a device from pressure and
        ''' LimitKValue uses the selection rules. With 2, the zone count and the correction factor
        ''' come from custom rules.
        ''' </summary>
        Public _intApplicationID As Short
        ''' <summary>
        ''' LimitKValue reads this only when the application ID is 0.
        ''' </summary>
        Public _intSelectionID As Short
        ''' <summary>
        ''' LimitKValue reads this when the selection ID is 3.
        ''' </summary>
        Public _intOptionID As Short
        Public _unusedValue As Double
        ''' <summary>
        ''' Set to True when the mesh thickness is fixed, as its property setter notes.
        ''' </summary>
        Public _isMeshThicknessF As Boolean
        Public PctQualityX As Double
        Public DissolvedSolidsPpm As Double
        Public PctDissolvedSolids As Double
        ''' <summary>
        ''' LimitKValue reads this when the selection ID is 2, and compares it with threshold
        ''' constants.
        ''' </summary>
        Public PctUndissolvedSolids As Double
        ''' <summary>
        ''' Pressure drop ceiling in mmHg. CalcNew compares the pad drop plus the plate drop against
        ''' it and divides by it to get PctDPCapacity.
        ''' </summary>
        Public MaxAllowableDPMmHg As Double
        ''' <summary>
        ''' A value at or below ConstantLookup.agy(492) counts as unset, and MaxPctFloodX then falls
        ''' back to the default.
        ''' </summary>
        Public MaxAllowablePctFlood As Double
        ''' <summary>
        ''' Written through PctLiquidEntrainedInGasX. CalcNew takes its entrainment from the loading
        ''' object instead.
        ''' </summary>
        Public PctLiquidEntrainedInGas As Double
        Public _unusedRate As Double
        ''' <summary>
        ''' Stored in m3/hr/m2. The gpm/ft2 view and the current-unit view each divide it by a
        ''' conversion factor.
        ''' </summary>
        Public MaxAllowableLiqLoadM3hM2 As Double
        Public _isCvModel As Boolean
        ''' <summary>
        ''' The three zone objects are dereferenced without null checks. CalcNew passes data from
        ''' all three to PDropCalc whatever the zone count, so zones 2 and 3 must also exist.
        ''' </summary>
        Public MeshZone1 As clsMeshZone
        Public MeshZone2 As clsMeshZone
        Public MeshZone3 As clsMeshZone
        ''' <summary>
        ''' SaveDesign compares this name with the new-design marker and with strOldDesignName.
        ''' </summary>
        Public _strDesignName As String
        Public _intOldDesignID As Short
        ''' <summary>
        ''' When this is above ConstantLookup.agy(492), CalcNew adds plate pressure drop at each
        ''' trial area of the resize loop.
        ''' </summary>
        Public PctOpenArea As Double
        ''' <summary>
        ''' Sized by InitNoteLines. DesignNoteLine indexes it directly, so it must be initialised
        ''' before any note line is read or written.
        ''' </summary>
        Public _designNoteLines() As String
        ''' <summary>
        ''' ReDim without Preserve gives ConstantLookup.agu(38) elements (upper bound agu(38) - 1)
        ''' and discards any lines already held.
        ''' </summary>
        Public Sub InitNoteLines()
            ReDim _designNoteLines(ConstantLookup.agu(38) - 1)
        End Sub
    End Structure

    ''' <summary>
    ''' Results for one loading. CalcNew writes them and the intLIndex properties read them back.
    ''' Units are the metric ones in the field comments, and unit views divide by an mUConv factor.
    ''' </summary>
    Private Structure PadRecord
        '-----MeshPad class variables-----
        Public DPmmHg As Double 'mmHg
        Public DesignVelocityMS As Double 'm/sec
        Public DesignArea As Double 'm2
        Public DesignLiqLoad As Double 'm3/hr/m2
        Public DesignCFactor As Double 'm/s
        Public DesignFFactor As Double 'm/hr/m2^0.25
        ''' <summary>
        ''' Stored from PlateDPandVelocityL1's F factor output, scaled by ConstantLookup.agy(638)
        ''' through CriticalFFactorEng.
        ''' </summary>
        Public CriticalFFactor As Double
        ''' <summary>
        ''' The getter ignores this stored value while _isPadSizedOnCapacityLimit is set.
        ''' </summary>
        Public PctVapLoadCapacity As Double
        ''' <summary>
        ''' The getter ignores this stored value while _isPadSizedOnLiqLoadLimit is set, and reports
        ''' a fixed value instead.
        ''' </summary>
        Public PctLiqLoadCapacity As Double
        Public PctDPCapacity As Double
        Public Efficiency As Double
        ''' <summary>
        ''' The droplet diameter results are stored and returned without any unit conversion.
        ''' </summary>
        Public DiamAt100Mic As Double
        Public DiamAt99Mic As Double
        Public DiamAt90Mic As Double
        Public DiamAt50Mic As Double
        Public DiamAt10Mic As Double
        Public OutletLiqLoadM3hM2 As Double
        ''' <summary>
        ''' Inside CalcNew, each later limit clears the flags set by earlier ones. After a
        ''' pressure-drop resize, only _isPadSizedOnDPLimit is left true among the flags that method
        ''' sets.
        ''' </summary>
        Public _isPadSizedOnDPLimit As Boolean
        Public _isPadSizedOnLiqLoadLimit As Boolean
        Public _isPadSizedOnCapacityLimit As Boolean
        Public _isPadSizedOnKValueLimit As Boolean
    End Structure


    ''' <summary>
    ''' Indexed by loading index. An index outside the allocated array throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private mPad() As PadRecord
    ''' <summary>
    ''' Indexed by design index. Slot 0 is the working design, and saved designs run from 1 to
    ''' mTotalDesigns.
    ''' </summary>
    Private mDesigns() As DesignRecord
    ''' <summary>
    ''' Number of saved designs. SaveDesign uses it as the upper loop bound and as the target slot
    ''' for a new design.
    ''' </summary>
    Private mTotalDesigns As Short

    'ReadOnly properties -----Loading 
    Default Public ReadOnly Property DesignVelocity(ByVal intLIndex As Short) As Double
        Get
            ' Default indexer, so pad(i) in caller code gives this velocity in current units: the
            ' stored m/s divided by VelocityConversionFactor.
            DesignVelocity = mPad(intLIndex).DesignVelocityMS / mUConv.VelocityConversionFactor
        End Get
    End Property
    Public ReadOnly Property DesignVelocityMS(ByVal intLIndex As Short) As Double
        Get
            DesignVelocityMS = mPad(intLIndex).DesignVelocityMS
        End Get
    End Property
    ''' <summary>
    ''' The getter divides and the setter multiplies by the same MtoFtCFac, so a value read back
    ''' matches the one set. For example, setting 5 stores 5 * MtoFtCFac, and reading returns 5.
    ''' CalcNew writes its ft/s results here.
    ''' </summary>
    Public Property DesignVelocityFtS(ByVal intLIndex As Short) As Double
        Get
            DesignVelocityFtS = mPad(intLIndex).DesignVelocityMS / mUConv.MtoFtCFac
        End Get
        Set(ByVal Value As Double)
            mPad(intLIndex).DesignVelocityMS = Value * mUConv.MtoFtCFac
        End Set
    End Property
    ''' <summary>
    ''' Stored m2 divided by AreaConversionFactor gives the area in the current area units.
    ''' </summary>
    Public ReadOnly Property DesignArea(ByVal intLIndex As Short) As Double
        Get
            DesignArea = mPad(intLIndex).DesignArea / mUConv.AreaConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Uses the same multiply-in and divide-out pairing as DesignVelocityFtS. CalcNew writes ft2
    ''' areas through this setter.
    ''' </summary>
    Public Property DesignAreaFt2(ByVal intLIndex As Short) As Double
        Get
            DesignAreaFt2 = mPad(intLIndex).DesignArea / mUConv.M2toFt2CFac
        End Get
        Set(ByVal Value As Double)
            mPad(intLIndex).DesignArea = Value * mUConv.M2toFt2CFac
        End Set
    End Property
    Public ReadOnly Property DesignLiqLoad(ByVal intLIndex As Short) As Double
        Get
            '(m3/hr/m2) DesignLiqLoad converted to Current Units
            DesignLiqLoad = mPad(intLIndex).DesignLiqLoad / mUConv.LiqLoadConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Uses ConstantLookup.agy(637) rather than an mUConv factor. MaxAllowableLiqLoadGpmFt2x uses
    ''' the same constant, so the design load and the limit compare in matching units.
    ''' </summary>
    Public Property DesignLiqLoadGpmFt2(ByVal intLIndex As Short) As Double
        Get
            '(gpm/ft2) DesignLiqLoad converted to gpm/ft2
            DesignLiqLoadGpmFt2 = mPad(intLIndex).DesignLiqLoad / ConstantLookup.agy(637)
        End Get
        Set(ByVal Value As Double)
            '(gpm/ft2) DesignLiqLoad converted to m3/hr/m2
            mPad(intLIndex).DesignLiqLoad = Value * ConstantLookup.agy(637)
        End Set
    End Property
    Public ReadOnly Property DesignCFactor(ByVal intLIndex As Short) As Double
        Get
            DesignCFactor = mPad(intLIndex).DesignCFactor / mUConv.CFactorConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Same ft/s pairing as DesignVelocityFtS. CalcNew stores its C factors here.
    ''' </summary>
    Public Property DesignCFactorFtS(ByVal intLIndex As Short) As Double
        Get
            DesignCFactorFtS = mPad(intLIndex).DesignCFactor / mUConv.MtoFtCFac
        End Get
        Set(ByVal Value As Double)
            mPad(intLIndex).DesignCFactor = Value * mUConv.MtoFtCFac
        End Set
    End Property
    Public ReadOnly Property DesignFFactor(ByVal intLIndex As Short) As Double
        Get
            '(m/hr/m2^0.25) DesignFFactor returned in Current Units
            DesignFFactor = mPad(intLIndex).DesignFFactor / mUConv.FFactorConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Write-only. The engineering-unit value is scaled by ConstantLookup.agy(638) into the stored
    ''' unit and is read back only in current units through DesignFFactor.
    ''' </summary>
    Public WriteOnly Property DesignFFactorEng(ByVal intLIndex As Short) As Double
        Set(ByVal Value As Double)
            mPad(intLIndex).DesignFFactor = Value * ConstantLookup.agy(638)
        End Set
    End Property
    Public ReadOnly Property PressureDrop(ByVal intLIndex As Short) As Double
        Get
            '(mmHg) PressureDrop converted to Current Units (mmHg or in H2o)
            PressureDrop = Me.DPmmHg(intLIndex) / mUConv.AbsPDropConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Raw mmHg value that PressureDrop, DPInH2O and CalcNew's capacity and limit checks all build
    ''' on.
    ''' </summary>
    Public ReadOnly Property DPmmHg(ByVal intLIndex As Short) As Double
        Get
            DPmmHg = mPad(intLIndex).DPmmHg
        End Get
    End Property
    ''' <summary>
    ''' The direction is reversed from the ft-based pairs: the setter multiplies by mmHgtoInWCFac to
    ''' store mmHg, and the getter divides. CalcNew stores PDropCalc results, which are in inches of
    ''' water, through this setter.
    ''' </summary>
    Public Property DPInH2O(ByVal intLIndex As Short) As Double
        Get
            DPInH2O = Me.DPmmHg(intLIndex) / mUConv.mmHgtoInWCFac
        End Get
        Set(ByVal Value As Double)
            mPad(intLIndex).DPmmHg = Value * mUConv.mmHgtoInWCFac
        End Set
    End Property

    ''' <summary>
    ''' Applies the same factor as the DPInH2O setter. CalcNew uses it to add plate drop in inches
    ''' of water to the stored pad drop in mmHg.
    ''' </summary>
    Public Function DPFromInWToMmHg(ByVal DPInW As Double) As Double
        Return DPInW * mUConv.mmHgtoInWCFac
    End Function

    ''' <summary>
    ''' Chains the mmHg conversion with the current pressure-drop factor, so the result matches what
    ''' PressureDrop would report for the same drop.
    ''' </summary>
    Public Function DPFromInWToCurrentUnits(ByVal DPInW As Double) As Double
        Return DPInW * mUConv.mmHgtoInWCFac / mUConv.AbsPDropConversionFactor
    End Function

    Public ReadOnly Property CriticalFFactor(ByVal intLIndex As Short) As Double
        Get
            '(m/hr/m2^0.25) CriticalFFactor converted to Current Units
            CriticalFFactor = mPad(intLIndex).CriticalFFactor / mUConv.FFactorConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Same scaling by ConstantLookup.agy(638) as DesignFFactorEng. CalcNew is the caller shown
    ''' here.
    ''' </summary>
    Public WriteOnly Property CriticalFFactorEng(ByVal intLIndex As Short) As Double
        Set(ByVal Value As Double)
            mPad(intLIndex).CriticalFFactor = Value * ConstantLookup.agy(638)
        End Set
    End Property

    ''' <summary>
    ''' While the pad is flagged as sized on capacity, the getter reports the design's
    ''' flood limit from MaxPctFloodX and ignores the stored value. The setter always stores.
    ''' </summary>
    Public Property PctVapLoadCapacity(ByVal intLIndex As Short, ByVal intDindex As Short) As Double
        Get
            ' The flag is read by loading index and the fallback limit by design index, so callers
            ' must pass a matching pair.
            If Me.isPadSizedOnCapacityLimit(intLIndex) Then
                PctVapLoadCapacity = Me.MaxPctFloodX(intDindex)
            Else
                PctVapLoadCapacity = mPad(intLIndex).PctVapLoadCapacity
            End If
        End Get
        Set(ByVal Value As Double)
            mPad(intLIndex).PctVapLoadCapacity = Value
        End Set
    End Property
    ''' <summary>
    ''' While the liquid-load flag is set, the getter reports the fixed ConstantLookup.agy(560)
    ''' instead of the stored percentage. CalcNew still writes the computed value, which shows again
    ''' if the flag is cleared.
    ''' </summary>
    Public Property PctLiqLoadCapacity(ByVal intLIndex As Short) As Double
        Get
            If Me.isPadSizedOnLiqLoadLimit(intLIndex) Then
                PctLiqLoadCapacity = ConstantLookup.agy(560)
            Else
                PctLiqLoadCapacity = mPad(intLIndex).PctLiqLoadCapacity
            End If
        End Get
        Set(ByVal Value As Double)
            mPad(intLIndex).PctLiqLoadCapacity = Value
        End Set
    End Property
    ''' <summary>
    ''' Plain stored percentage with no flag override, unlike the vapour and liquid capacity
    ''' properties above.
    ''' </summary>
    Public Property PctDPCapacity(ByVal intLIndex As Short) As Double
        Get
            PctDPCapacity = mPad(intLIndex).PctDPCapacity
        End Get
        Set(ByVal Value As Double)
            mPad(intLIndex).PctDPCapacity = Value
        End Set
    End Property
    '----------------------------------------------------------------

    'Properties for Design Data:
    Public Property intChevronDeviceIDx(ByVal intDIndex As Short) As Short
        Get
            intChevronDeviceIDx = mDesigns(intDIndex)._intChevronDeviceID
        End Get
        Set(ByVal Value As Short)
            mDesigns(intDIndex)._intChevronDeviceID = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting the device also rewrites device IDs on the mesh zones, so all three zone objects
    ''' must exist before this setter runs.
    ''' </summary>
    Public Property intDeviceIDx(ByVal intDIndex As Short) As Short
        Get
            intDeviceIDx = mDesigns(intDIndex)._intDeviceID
        End Get
        Set(ByVal Value As Short)
            ' Stored before the zone logic because intNoOfZonesx below reads the device back to
            ' get the zone count for the new device.
            mDesigns(intDIndex)._intDeviceID = Value
            If Value = 0 Then 'if Sheet Input, all zones are Sheet Input
                ' Clears only intGlobalDeviceID on each zone. Each zone's own intDeviceID keeps
                ' its earlier value.
                Me.MeshZone1x(intDIndex).intGlobalDeviceID = 0
                Me.MeshZone2x(intDIndex).intGlobalDeviceID = 0
                Me.MeshZone3x(intDIndex).intGlobalDeviceID = 0
            Else
                ' The zone count decides how many zones get the global device and a per-zone
                ' device. A count outside 1 to 3 leaves the zones untouched.
                Select Case Me.intNoOfZonesx(intDIndex)
                    ' A single zone takes the device itself, and zones 2 and 3 get device 0.
                    Case 1
                        Me.MeshZone1x(intDIndex).intGlobalDeviceID = Value
                        Me.MeshZone1x(intDIndex).intDeviceID = Value
                        Me.MeshZone2x(intDIndex).intDeviceID = 0
                        Me.MeshZone3x(intDIndex).intDeviceID = 0
                    ' A two-zone device maps to a fixed pair of zone devices. A device not listed
                    ' below keeps zone 1 and zone 2 IDs as they were, while zone 3 is still
                    ' cleared.
                    Case 2
                        Me.MeshZone1x(intDIndex).intGlobalDeviceID = Value
                        Me.MeshZone2x(intDIndex).intGlobalDeviceID = Value
                        Me.MeshZone3x(intDIndex).intDeviceID = 0
                        ' The case labels are ConstantLookup values evaluated at run time, and
                        ' Select Case runs the first label that matches. Labels such as agu(63) +
                        ' 1 and agu(63) + 4 select neighbouring device numbers.
                        Select Case Value
                            Case 1
                                Me.MeshZone1x(intDIndex).intDeviceID = ConstantLookup.agu(71)
                                Me.MeshZone2x(intDIndex).intDeviceID = ConstantLookup.agu(61)
                            ' Several of these pairs mirror the zone-style pairs that
                            ' StdStyleNumbers maps back to a global style.
                            Case ConstantLookup.agu(6)
                                Me.MeshZone1x(intDIndex).intDeviceID = ConstantLookup.agu(61)
                                Me.MeshZone2x(intDIndex).intDeviceID = ConstantLookup.agu(34)
                            Case ConstantLookup.agu(43)
                                Me.MeshZone1x(intDIndex).intDeviceID = ConstantLookup.agu(61)
                                Me.MeshZone2x(intDIndex).intDeviceID = ConstantLookup.agu(1)
                            Case ConstantLookup.agu(35)
                                Me.MeshZone1x(intDIndex).intDeviceID = ConstantLookup.agu(7)
                                Me.MeshZone2x(intDIndex).intDeviceID = ConstantLookup.agu(69)
                            Case ConstantLookup.agu(27)
                                Me.MeshZone1x(intDIndex).intDeviceID = ConstantLookup.agu(71)
                                Me.MeshZone2x(intDIndex).intDeviceID = ConstantLookup.agu(38)
                            Case ConstantLookup.agu(63)
                                Me.MeshZone1x(intDIndex).intDeviceID = ConstantLookup.agu(71)
                                Me.MeshZone2x(intDIndex).intDeviceID = ConstantLookup.agu(61)
                            Case ConstantLookup.agu(63) + 1
                                Me.MeshZone1x(intDIndex).intDeviceID = ConstantLookup.agu(71)
                                Me.MeshZone2x(intDIndex).intDeviceID = ConstantLookup.agu(62)
                            Case ConstantLookup.agu(63) + 4
                                Me.MeshZone1x(intDIndex).intDeviceID = ConstantLookup.agu(61)
                                Me.MeshZone2x(intDIndex).intDeviceID = ConstantLookup.agu(38)
                            Case ConstantLookup.agu(50)
                                Me.MeshZone1x(intDIndex).intDeviceID = ConstantLookup.agu(71)
                                Me.MeshZone2x(intDIndex).intDeviceID = ConstantLookup.agu(61)
                            Case ConstantLookup.agu(30)
                                Me.MeshZone1x(intDIndex).intDeviceID = ConstantLookup.agu(65)
                                Me.MeshZone2x(intDIndex).intDeviceID = ConstantLookup.agu(95)
                        End Select
                    ' All three zones get the global device. A three-zone device not listed keeps
                    ' its earlier per-zone IDs.
                    Case 3
                        Me.MeshZone1x(intDIndex).intGlobalDeviceID = Value
                        Me.MeshZone2x(intDIndex).intGlobalDeviceID = Value
                        Me.MeshZone3x(intDIndex).intGlobalDeviceID = Value
                        Select Case Value
                            Case 2
                                Me.MeshZone1x(intDIndex).intDeviceID = ConstantLookup.agu(61)
                                Me.MeshZone2x(intDIndex).intDeviceID = ConstantLookup.agu(38)
                                Me.MeshZone3x(intDIndex).intDeviceID = ConstantLookup.agu(40)
                            Case ConstantLookup.agu(56)
                                Me.MeshZone1x(intDIndex).intDeviceID = ConstantLookup.agu(71)
                                Me.MeshZone2x(intDIndex).intDeviceID = ConstantLookup.agu(62)
                                Me.MeshZone3x(intDIndex).intDeviceID = ConstantLookup.agu(61)
                            Case ConstantLookup.agu(64)
                                Me.MeshZone1x(intDIndex).intDeviceID = ConstantLookup.agu(71)
                                Me.MeshZone2x(intDIndex).intDeviceID = ConstantLookup.agu(62)
                                Me.MeshZone3x(intDIndex).intDeviceID = ConstantLookup.agu(38)
                            Case ConstantLookup.agu(46)
                                Me.MeshZone1x(intDIndex).intDeviceID = ConstantLookup.agu(71)
                                Me.MeshZone2x(intDIndex).intDeviceID = ConstantLookup.agu(61)
                                Me.MeshZone3x(intDIndex).intDeviceID = ConstantLookup.agu(96)
                            ' Range label: the device number at agu(29) and the next number share
                            ' one zone layout.
                            Case ConstantLookup.agu(29) To ConstantLookup.agu(29) + 1
                                Me.MeshZone1x(intDIndex).intDeviceID = ConstantLookup.agu(61)
                                Me.MeshZone2x(intDIndex).intDeviceID = ConstantLookup.agu(60)
                                Me.MeshZone3x(intDIndex).intDeviceID = ConstantLookup.agu(61)
                            Case ConstantLookup.agu(72)
                                Me.MeshZone1x(intDIndex).intDeviceID = ConstantLookup.agu(71)
                                Me.MeshZone2x(intDIndex).intDeviceID = ConstantLookup.agu(61)
                                Me.MeshZone3x(intDIndex).intDeviceID = ConstantLookup.agu(60)
                        End Select
                End Select
            End If
        End Set
    End Property
    ''' <summary>
    ''' Divides by the factor that the DPInH2O setter multiplies by, which gives the limit in inches
    ''' of water.
    ''' </summary>
    Public ReadOnly Property MaxAllowableDPInH2Ox(ByVal intDIndex As Short) As Double
        Get
            MaxAllowableDPInH2Ox = MaxAllowableDPMmHgX(intDIndex) / mUConv.mmHgtoInWCFac
        End Get
    End Property
    ''' <summary>
    ''' Divides the stored mmHg limit by AbsPDropConversionFactor, matching the units of
    ''' PressureDrop.
    ''' </summary>
    Public ReadOnly Property MaxAllowableDPx(ByVal intDIndex As Short) As Double
        Get
            MaxAllowableDPx = MaxAllowableDPMmHgX(intDIndex) / mUConv.AbsPDropConversionFactor
        End Get
    End Property
    Public Property MaxAllowableDPMmHgX(ByVal intDIndex As Short) As Double
        Get
            MaxAllowableDPMmHgX = mDesigns(intDIndex).MaxAllowableDPMmHg
        End Get
        Set(ByVal Value As Double)
            mDesigns(intDIndex).MaxAllowableDPMmHg = Value
        End Set
    End Property
    ''' <summary>
    ''' Treats ConstantLookup.agy(622) as inches of water and converts it to mmHg on each read.
    ''' Nothing here stores it into a design.
    ''' </summary>
    Public ReadOnly Property DefaultMaxAllowableDPMmHg() As Double
        Get
            DefaultMaxAllowableDPMmHg = ConstantLookup.agy(622) * mUConv.mmHgtoInWCFac
        End Get
    End Property
    ''' <summary>
    ''' Raw stored percentage, which may be at or below the unset threshold. MaxPctFloodX gives the
    ''' effective limit.
    ''' </summary>
    Public Property MaxAllowablePctFlood(ByVal intDIndex As Short) As Double
        Get
            MaxAllowablePctFlood = mDesigns(intDIndex).MaxAllowablePctFlood
        End Get
        Set(ByVal Value As Double)
            mDesigns(intDIndex).MaxAllowablePctFlood = Value
        End Set
    End Property
    ''' <summary>
    ''' A value above FldLimit is replaced by ConstantLookup.agy(492), which MaxPctFloodX treats as
    ''' unset, so the default applies. For example, FldLimit 80 with Value 85 stores agy(492). Every
    ''' assignment raises CalculateResults, including an unchanged value.
    ''' </summary>
    Public WriteOnly Property MaxAllowablePctFloodCorrectedX(ByVal intDIndex As Short, ByVal FldLimit As Double) As Double
        Set(ByVal Value As Double)
            If Value <= FldLimit Then
                mDesigns(intDIndex).MaxAllowablePctFlood = Value
            Else
                mDesigns(intDIndex).MaxAllowablePctFlood = ConstantLookup.agy(492)
            End If
            RaiseEvent CalculateResults()
        End Set
    End Property
    Public WriteOnly Property PctLiquidEntrainedInGasX(ByVal intDIndex As Short) As Double
        Set(ByVal Value As Double)
            mDesigns(intDIndex).PctLiquidEntrainedInGas = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns ConstantLookup.agy(222), the same constant that TotalVoidFractionX subtracts from.
    ''' </summary>
    Public ReadOnly Property DefaultPctLiquidEntrainedPlus() As Double
        Get
            DefaultPctLiquidEntrainedPlus = ConstantLookup.agy(222)
        End Get
    End Property
    ''' <summary>
    ''' Stored in m3/hr/m2. CalcNew reads the limit through the gpm/ft2 view.
    ''' </summary>
    Public Property MaxAllowableLiqLoadM3hM2x(ByVal intDIndex As Short) As Double
        Get
            MaxAllowableLiqLoadM3hM2x = mDesigns(intDIndex).MaxAllowableLiqLoadM3hM2
        End Get
        'Set any Design
        Set(ByVal Value As Double)
            mDesigns(intDIndex).MaxAllowableLiqLoadM3hM2 = Value
        End Set
    End Property
    Public ReadOnly Property MaxAllowableLiqLoadGpmFt2x(ByVal intDIndex As Short) As Double
        Get
            'Return Max Allowable Load Converted from (m3/m2/hr) to gpm/ft2
            MaxAllowableLiqLoadGpmFt2x = Me.MaxAllowableLiqLoadM3hM2x(intDIndex) / ConstantLookup.agy(637)
        End Get
    End Property
    Public ReadOnly Property MaxAllowableLiqLoadX(ByVal intDIndex As Short) As Double
        Get
            'Return Max Allowable Load Converted from (m3/m2/hr) to Current Load Units (m3/hr/m2, gpm/ft2)
            MaxAllowableLiqLoadX = Me.MaxAllowableLiqLoadM3hM2x(intDIndex) / mUConv.LiqLoadConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Unlike the flood limit, the liquid-load getters above have no fallback to this default.
    ''' </summary>
    Public ReadOnly Property DefaultMaxAllowableLiqLoadM3hM2() As Double
        Get
            DefaultMaxAllowableLiqLoadM3hM2 = ConstantLookup.agy(641)
        End Get
    End Property
    ''' <summary>
    ''' For application 2 the count is the custom value, with 0 meaning one zone. For other
    ''' applications mTrayFunc looks it up from the device, so the count follows intDeviceIDx. Each
    ''' call repeats that lookup.
    ''' </summary>
    Public ReadOnly Property intNoOfZonesx(ByVal intDIndex As Short) As Short
        Get
            If Me.intApplicationIDx(intDIndex) = 2 Then
                If mDesigns(intDIndex)._intCustomNoOfZonesSet = 0 Then
                    intNoOfZonesx = 1
                Else
                    intNoOfZonesx = mDesigns(intDIndex)._intCustomNoOfZonesSet
                End If
            Else
                'Set NoOfZones from intDeviceIDx
                intNoOfZonesx = mTrayFunc.intNumberOfZones(Me.intDeviceIDx(intDIndex))
            End If
        End Get
    End Property
    ''' <summary>
    ''' No range check. A count above 3 skips the zone setup in intDeviceIDx, and StdStyleNumbers
    ''' still fills intStyle3 but leaves the global style at -1.
    ''' </summary>
    Public WriteOnly Property intCustomNoOfZonesSetX(ByVal intDIndex As Short) As Short
        Set(ByVal Value As Short)
            mDesigns(intDIndex)._intCustomNoOfZonesSet = Value
        End Set
    End Property
    Public Property intMaterialIDx(ByVal intDIndex As Short) As Short
        Get
            intMaterialIDx = mDesigns(intDIndex)._intMaterialID
        End Get
        Set(ByVal Value As Short)
            mDesigns(intDIndex)._intMaterialID = Value
        End Set
    End Property
    ''' <summary>
    ''' Read-only here. CalcNew, LimitKValue, intNoOfZonesx and DefaultCorrectionFactor branch on
    ''' the values 0 and 2.
    ''' </summary>
    Public ReadOnly Property intApplicationIDx(ByVal intDIndex As Short) As Short
        Get
            intApplicationIDx = mDesigns(intDIndex)._intApplicationID
        End Get
    End Property
    Public ReadOnly Property intSelectionIDx(ByVal intDIndex As Short) As Short
        Get
            intSelectionIDx = mDesigns(intDIndex)._intSelectionID
        End Get
    End Property
    ''' <summary>
    ''' When the selection ID is 3, LimitKValue maps options 1 to 5 to specific K limits.
    ''' </summary>
    Public Property intOptionIDx(ByVal intDIndex As Short) As Short
        Get
            intOptionIDx = mDesigns(intDIndex)._intOptionID
        End Get
        Set(ByVal Value As Short)
            mDesigns(intDIndex)._intOptionID = Value
        End Set
    End Property
    Public ReadOnly Property PctQualityX(ByVal intDIndex As Short) As Double
        Get
            PctQualityX = mDesigns(intDIndex).PctQualityX
        End Get
    End Property

    Public ReadOnly Property DissolvedSolidsPpm(ByVal intDIndex As Short) As Double
        Get
            DissolvedSolidsPpm = mDesigns(intDIndex).DissolvedSolidsPpm
        End Get
    End Property
    Public ReadOnly Property PctDissolvedSolids(ByVal intDIndex As Short) As Double
        Get
            PctDissolvedSolids = mDesigns(intDIndex).PctDissolvedSolids
        End Get
    End Property
    Public ReadOnly Property PctUndissolvedSolids(ByVal intDIndex As Short) As Double
        Get
            PctUndissolvedSolids = mDesigns(intDIndex).PctUndissolvedSolids
        End Get
    End Property

    ''' <summary>
    ''' Returns the zone object held in the design. Changes that intDeviceIDx and other callers make
    ''' to the members of the returned object persist in the design.
    ''' </summary>
    Public Property MeshZone1x(ByVal intDIndex As Short) As clsMeshZone
        Get
            MeshZone1x = mDesigns(intDIndex).MeshZone1
        End Get
        Set(ByVal Value As clsMeshZone)
            mDesigns(intDIndex).MeshZone1 = Value
        End Set
    End Property
    Public Property MeshZone2x(ByVal intDIndex As Short) As clsMeshZone
        Get
            MeshZone2x = mDesigns(intDIndex).MeshZone2
        End Get
        Set(ByVal Value As clsMeshZone)
            mDesigns(intDIndex).MeshZone2 = Value
        End Set
    End Property
    Public Property MeshZone3x(ByVal intDIndex As Short) As clsMeshZone
        Get
            MeshZone3x = mDesigns(intDIndex).MeshZone3
        End Get
        Set(ByVal Value As clsMeshZone)
            mDesigns(intDIndex).MeshZone3 = Value
        End Set
    End Property

    'Zone Properties for both Metric and Imperial
    Public ReadOnly Property TotalVoidFractionX(ByVal intDIndex As Short) As Double
        Get
            ' The void fraction is ConstantLookup.agy(222) minus the combined wire and fiber
            ' volumes. CalcNew uses it to build the fiber-pad hydraulic diameter.
            TotalVoidFractionX = ConstantLookup.agy(222) - (Me.TotalWireVolumex(intDIndex) + Me.TotalFiberVolumeX(intDIndex))
        End Get
    End Property
    ''' <summary>
    ''' The density properties divide by VapDensityConversionFactor, the same factor that the zone
    ''' weight properties use.
    ''' </summary>
    Public ReadOnly Property Zone1BulkDensX(ByVal intDIndex As Short) As Double
        'Returns Bulk Density in Current Units
        Get
            Zone1BulkDensX = mDesigns(intDIndex).MeshZone1.BulkDensKgM3 / mUConv.VapDensityConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone2BulkDensX(ByVal intDIndex As Short) As Double
        'Returns Bulk Density in Current Units
        Get
            Zone2BulkDensX = mDesigns(intDIndex).MeshZone2.BulkDensKgM3 / mUConv.VapDensityConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone3BulkDensX(ByVal intDIndex As Short) As Double
        'Returns Bulk Density in Current Units
        Get
            Zone3BulkDensX = mDesigns(intDIndex).MeshZone3.BulkDensKgM3 / mUConv.VapDensityConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Wire and fiber diameters convert through TwrDiaConversionFactor.
    ''' </summary>
    Public ReadOnly Property Zone1WireDiaX(ByVal intDIndex As Short) As Double
        Get
            Zone1WireDiaX = mDesigns(intDIndex).MeshZone1.WireDiaM / mUConv.TwrDiaConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone2WireDiaX(ByVal intDIndex As Short) As Double
        Get
            Zone2WireDiaX = mDesigns(intDIndex).MeshZone2.WireDiaM / mUConv.TwrDiaConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone3WireDiaX(ByVal intDIndex As Short) As Double
        Get
            Zone3WireDiaX = mDesigns(intDIndex).MeshZone3.WireDiaM / mUConv.TwrDiaConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone1FiberDiaX(ByVal intDIndex As Short) As Double
        Get
            Zone1FiberDiaX = mDesigns(intDIndex).MeshZone1.FiberDiaM / mUConv.TwrDiaConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone2FiberDiaX(ByVal intDIndex As Short) As Double
        Get
            Zone2FiberDiaX = mDesigns(intDIndex).MeshZone2.FiberDiaM / mUConv.TwrDiaConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone3FiberDiaX(ByVal intDIndex As Short) As Double
        Get
            Zone3FiberDiaX = mDesigns(intDIndex).MeshZone3.FiberDiaM / mUConv.TwrDiaConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Multiplies rather than divides: the stored per-thickness layer value times
    ''' SmallDimConversionFactor times ConstantLookup.agy(627), the same constant MeshThicknessMMx
    ''' applies to the metre thickness.
    ''' </summary>
    Public ReadOnly Property Zone1NoOfLayersOfMeshX(ByVal intDIndex As Short) As Double
        Get
            Zone1NoOfLayersOfMeshX = (mDesigns(intDIndex).MeshZone1.NoOfLayersOfMeshPMMThickness * mUConv.SmallDimConversionFactor) * ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property Zone2NoOfLayersOfMeshX(ByVal intDIndex As Short) As Double
        Get
            Zone2NoOfLayersOfMeshX = (mDesigns(intDIndex).MeshZone2.NoOfLayersOfMeshPMMThickness * mUConv.SmallDimConversionFactor) * ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property Zone3NoOfLayersOfMeshX(ByVal intDIndex As Short) As Double
        Get
            Zone3NoOfLayersOfMeshX = (mDesigns(intDIndex).MeshZone3.NoOfLayersOfMeshPMMThickness * mUConv.SmallDimConversionFactor) * ConstantLookup.agy(627)
        End Get
    End Property
    ''' <summary>
    ''' Wire and fiber densities follow the same conversion as bulk density.
    ''' </summary>
    Public ReadOnly Property Zone1WireDensX(ByVal intDIndex As Short) As Double
        Get
            Zone1WireDensX = mDesigns(intDIndex).MeshZone1.WireDensKgM3 / mUConv.VapDensityConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone2WireDensX(ByVal intDIndex As Short) As Double
        Get
            Zone2WireDensX = mDesigns(intDIndex).MeshZone2.WireDensKgM3 / mUConv.VapDensityConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone3WireDensX(ByVal intDIndex As Short) As Double
        Get
            Zone3WireDensX = mDesigns(intDIndex).MeshZone3.WireDensKgM3 / mUConv.VapDensityConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone1FiberDensX(ByVal intDIndex As Short) As Double
        Get
            Zone1FiberDensX = mDesigns(intDIndex).MeshZone1.FiberDensKgM3 / mUConv.VapDensityConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone2FiberDensX(ByVal intDIndex As Short) As Double
        Get
            Zone2FiberDensX = mDesigns(intDIndex).MeshZone2.FiberDensKgM3 / mUConv.VapDensityConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone3FiberDensX(ByVal intDIndex As Short) As Double
        Get
            Zone3FiberDensX = mDesigns(intDIndex).MeshZone3.FiberDensKgM3 / mUConv.VapDensityConversionFactor
        End Get
    End Property

    'Mesh Thickness for both Metric and Imperial
    Public ReadOnly Property MeshThicknessMMx(ByVal intDIndex As Short) As Double
        Get
            ' Scales the metre thickness by ConstantLookup.agy(627), the factor the layer-count
            ' properties also use.
            MeshThicknessMMx = Me.MeshThicknessMx(intDIndex) * ConstantLookup.agy(627)
        End Get
    End Property
    Public ReadOnly Property MeshThicknessX(ByVal intDIndex As Short) As Double
        Get
            ' Divides the metre thickness by SmallDimConversionFactor, the factor that the zone
            ' thickness views also use.
            MeshThicknessX = Me.MeshThicknessMx(intDIndex) / mUConv.SmallDimConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' The setter writes through MeshThicknessMx, so a thickness given in inches is stored in
    ''' metres. LimitKValue reads this inch value for device 22.
    ''' </summary>
    Public Property MeshThicknessIn(ByVal intDIndex As Short) As Double
        Get
            MeshThicknessIn = Me.MeshThicknessMx(intDIndex) / mUConv.MtoInCFac
        End Get
        Set(ByVal Value As Double)
            Me.MeshThicknessMx(intDIndex) = Value * mUConv.MtoInCFac
        End Set
    End Property
    Public Property isMeshThicknessFx(ByVal intDIndex As Short) As Boolean
        Get
            isMeshThicknessFx = mDesigns(intDIndex)._isMeshThicknessF
        End Get
        Set(ByVal Value As Boolean)
            'Set True when Mesh Thickness is fixed
            mDesigns(intDIndex)._isMeshThicknessF = Value
        End Set
    End Property
    Public ReadOnly Property Zone1MeshThicknessX(ByVal intDIndex As Short) As Double
        Get
            'Converts from (m) to Current Units
            If Me.intNoOfZonesx(intDIndex) = 1 Then
                ' A single-zone pad reports the whole-pad thickness rather than the zone object's
                ' own thickness.
                Zone1MeshThicknessX = Me.MeshThicknessX(intDIndex)
            Else
                Zone1MeshThicknessX = mDesigns(intDIndex).MeshZone1.MeshThicknessMx / mUConv.SmallDimConversionFactor
            End If
        End Get
    End Property
    ''' <summary>
    ''' Zones 2 and 3 report their own thickness whatever the zone count.
    ''' </summary>
    Public ReadOnly Property Zone2MeshThicknessX(ByVal intDIndex As Short) As Double
        Get
            Zone2MeshThicknessX = mDesigns(intDIndex).MeshZone2.MeshThicknessMx / mUConv.SmallDimConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone3MeshThicknessX(ByVal intDIndex As Short) As Double
        Get
            Zone3MeshThicknessX = mDesigns(intDIndex).MeshZone3.MeshThicknessMx / mUConv.SmallDimConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Returned as stored percentages. StdStyleNumbers compares these fractions with constants, and
    ''' DefaultCorrectionFactor uses them as weights.
    ''' </summary>
    Public ReadOnly Property Zone2PctVolFractionX(ByVal intDIndex As Short) As Double
        Get
            Zone2PctVolFractionX = mDesigns(intDIndex).MeshZone2.PctVolFraction
        End Get
    End Property
    Public ReadOnly Property Zone3PctVolFractionX(ByVal intDIndex As Short) As Double
        Get
            Zone3PctVolFractionX = mDesigns(intDIndex).MeshZone3.PctVolFraction
        End Get
    End Property

    ''' <summary>
    ''' Cross-sectional areas convert with AreaConversionFactor, the same factor used for tower
    ''' area.
    ''' </summary>
    Public ReadOnly Property Zone1WireCSAx(ByVal intDIndex As Short) As Double
        Get
            Zone1WireCSAx = mDesigns(intDIndex).MeshZone1.WireCSAM2 / mUConv.AreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone2WireCSAx(ByVal intDIndex As Short) As Double
        Get
            Zone2WireCSAx = mDesigns(intDIndex).MeshZone2.WireCSAM2 / mUConv.AreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone3WireCSAx(ByVal intDIndex As Short) As Double
        Get
            Zone3WireCSAx = mDesigns(intDIndex).MeshZone3.WireCSAM2 / mUConv.AreaConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Weights divide by VapDensityConversionFactor, the factor also used for the densities.
    ''' </summary>
    Public ReadOnly Property Zone1WireWtX(ByVal intDIndex As Short) As Double
        Get
            Zone1WireWtX = mDesigns(intDIndex).MeshZone1.WireWtKg / mUConv.VapDensityConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone2WireWtX(ByVal intDIndex As Short) As Double
        Get
            Zone2WireWtX = mDesigns(intDIndex).MeshZone2.WireWtKg / mUConv.VapDensityConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone3WireWtX(ByVal intDIndex As Short) As Double
        Get
            Zone3WireWtX = mDesigns(intDIndex).MeshZone3.WireWtKg / mUConv.VapDensityConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Lengths convert with MeshLgtConversionFactor.
    ''' </summary>
    Public ReadOnly Property Zone1WireLgtX(ByVal intDIndex As Short) As Double
        Get
            Zone1WireLgtX = mDesigns(intDIndex).MeshZone1.WireLgtM / mUConv.MeshLgtConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone2WireLgtX(ByVal intDIndex As Short) As Double
        Get
            Zone2WireLgtX = mDesigns(intDIndex).MeshZone2.WireLgtM / mUConv.MeshLgtConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone3WireLgtX(ByVal intDIndex As Short) As Double
        Get
            Zone3WireLgtX = mDesigns(intDIndex).MeshZone3.WireLgtM / mUConv.MeshLgtConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Surface areas convert with MeshAreaConversionFactor, and the TotalSA properties build on
    ''' these values.
    ''' </summary>
    Public ReadOnly Property Zone1WireSAx(ByVal intDIndex As Short) As Double
        Get
            Zone1WireSAx = mDesigns(intDIndex).MeshZone1.WireSAM2 / mUConv.MeshAreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone2WireSAx(ByVal intDIndex As Short) As Double
        Get
            Zone2WireSAx = mDesigns(intDIndex).MeshZone2.WireSAM2 / mUConv.MeshAreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone3WireSAx(ByVal intDIndex As Short) As Double
        Get
            Zone3WireSAx = mDesigns(intDIndex).MeshZone3.WireSAM2 / mUConv.MeshAreaConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' The fiber properties mirror the wire properties zone by zone, with the same conversion
    ''' factor for each quantity.
    ''' </summary>
    Public ReadOnly Property Zone1FiberCSAx(ByVal intDIndex As Short) As Double
        Get
            Zone1FiberCSAx = mDesigns(intDIndex).MeshZone1.FiberCSAM2 / mUConv.AreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone2FiberCSAx(ByVal intDIndex As Short) As Double
        Get
            Zone2FiberCSAx = mDesigns(intDIndex).MeshZone2.FiberCSAM2 / mUConv.AreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone3FiberCSAx(ByVal intDIndex As Short) As Double
        Get
            Zone3FiberCSAx = mDesigns(intDIndex).MeshZone3.FiberCSAM2 / mUConv.AreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone1FiberWtX(ByVal intDIndex As Short) As Double
        Get
            Zone1FiberWtX = mDesigns(intDIndex).MeshZone1.FiberWtKg / mUConv.VapDensityConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone2FiberWtX(ByVal intDIndex As Short) As Double
        Get
            Zone2FiberWtX = mDesigns(intDIndex).MeshZone2.FiberWtKg / mUConv.VapDensityConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone3FiberWtX(ByVal intDIndex As Short) As Double
        Get
            Zone3FiberWtX = mDesigns(intDIndex).MeshZone3.FiberWtKg / mUConv.VapDensityConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone1FiberLgtX(ByVal intDIndex As Short) As Double
        Get
            Zone1FiberLgtX = mDesigns(intDIndex).MeshZone1.FiberLgtM / mUConv.MeshLgtConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone2FiberLgtX(ByVal intDIndex As Short) As Double
        Get
            Zone2FiberLgtX = mDesigns(intDIndex).MeshZone2.FiberLgtM / mUConv.MeshLgtConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone3FiberLgtX(ByVal intDIndex As Short) As Double
        Get
            Zone3FiberLgtX = mDesigns(intDIndex).MeshZone3.FiberLgtM / mUConv.MeshLgtConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone1FiberSAx(ByVal intDIndex As Short) As Double
        Get
            Zone1FiberSAx = mDesigns(intDIndex).MeshZone1.FiberSAM2 / mUConv.MeshAreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone2FiberSAx(ByVal intDIndex As Short) As Double
        Get
            Zone2FiberSAx = mDesigns(intDIndex).MeshZone2.FiberSAM2 / mUConv.MeshAreaConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone3FiberSAx(ByVal intDIndex As Short) As Double
        Get
            Zone3FiberSAx = mDesigns(intDIndex).MeshZone3.FiberSAM2 / mUConv.MeshAreaConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Both terms are already in current mesh-area units, so the sum is in those units too.
    ''' </summary>
    Public ReadOnly Property Zone1TotalSAx(ByVal intDIndex As Short) As Double
        Get
            Zone1TotalSAx = Me.Zone1WireSAx(intDIndex) + Me.Zone1FiberSAx(intDIndex)
        End Get
    End Property
    Public ReadOnly Property Zone2TotalSAx(ByVal intDIndex As Short) As Double
        Get
            Zone2TotalSAx = Me.Zone2WireSAx(intDIndex) + Me.Zone2FiberSAx(intDIndex)
        End Get
    End Property
    Public ReadOnly Property Zone3TotalSAx(ByVal intDIndex As Short) As Double
        Get
            Zone3TotalSAx = Me.Zone3WireSAx(intDIndex) + Me.Zone3FiberSAx(intDIndex)
        End Get
    End Property
    ''' <summary>
    ''' Hydraulic diameters convert with MeshDiaConversionFactor. CalcNew reads the zones' foot
    ''' values directly instead.
    ''' </summary>
    Public ReadOnly Property Zone1HydrDiaX(ByVal intDIndex As Short) As Double
        Get
            Zone1HydrDiaX = mDesigns(intDIndex).MeshZone1.HydrDiaM / mUConv.MeshDiaConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone2HydrDiaX(ByVal intDIndex As Short) As Double
        Get
            Zone2HydrDiaX = mDesigns(intDIndex).MeshZone2.HydrDiaM / mUConv.MeshDiaConversionFactor
        End Get
    End Property
    Public ReadOnly Property Zone3HydrDiaX(ByVal intDIndex As Short) As Double
        Get
            Zone3HydrDiaX = mDesigns(intDIndex).MeshZone3.HydrDiaM / mUConv.MeshDiaConversionFactor
        End Get
    End Property

    'Load Limit Properties:
    Public Property isPadSizedOnDPLimit(ByVal intLIndex As Short) As Boolean
        Get
            isPadSizedOnDPLimit = mPad(intLIndex)._isPadSizedOnDPLimit
        End Get
        Set(ByVal Value As Boolean)
            mPad(intLIndex)._isPadSizedOnDPLimit = Value
        End Set
    End Property
    ''' <summary>
    ''' Besides reporting the limit, setting this flag changes what PctLiqLoadCapacity returns.
    ''' </summary>
    Public Property isPadSizedOnLiqLoadLimit(ByVal intLIndex As Short) As Boolean
        Get
            isPadSizedOnLiqLoadLimit = mPad(intLIndex)._isPadSizedOnLiqLoadLimit
        End Get
        Set(ByVal Value As Boolean)
            mPad(intLIndex)._isPadSizedOnLiqLoadLimit = Value
        End Set
    End Property
    ''' <summary>
    ''' Besides reporting the limit, setting this flag makes PctVapLoadCapacity return MaxPctFloodX.
    ''' </summary>
    Public Property isPadSizedOnCapacityLimit(ByVal intLIndex As Short) As Boolean
        Get
            isPadSizedOnCapacityLimit = mPad(intLIndex)._isPadSizedOnCapacityLimit
        End Get
        Set(ByVal Value As Boolean)
            mPad(intLIndex)._isPadSizedOnCapacityLimit = Value
        End Set
    End Property
    Public Property isPadSizedOnKValueLimit(ByVal intLIndex As Short) As Boolean
        Get
            isPadSizedOnKValueLimit = mPad(intLIndex)._isPadSizedOnKValueLimit
        End Get
        Set(ByVal Value As Boolean)
            mPad(intLIndex)._isPadSizedOnKValueLimit = Value
        End Set
    End Property
    ''' <summary>
    ''' Stored and returned without conversion. CalcNew does not set it.
    ''' </summary>
    Public Property Efficiency(ByVal intLIndex As Short) As Double
        Get
            Efficiency = mPad(intLIndex).Efficiency
        End Get
        Set(ByVal Value As Double)
            mPad(intLIndex).Efficiency = Value
        End Set
    End Property
    ''' <summary>
    ''' Indexed by the loading index like the other pad results, despite the parameter name.
    ''' </summary>
    Public Property OutletLiqLoadM3hM2(ByVal intIndex As Short) As Double
        Get
            OutletLiqLoadM3hM2 = mPad(intIndex).OutletLiqLoadM3hM2
        End Get
        Set(ByVal Value As Double)
            mPad(intIndex).OutletLiqLoadM3hM2 = Value
        End Set
    End Property


    ''' <summary>
    ''' The diameter results are held per loading and passed through unchanged.
    ''' </summary>
    Public Property DiamAt100Mic(ByVal intLIndex As Short) As Double
        Get
            DiamAt100Mic = mPad(intLIndex).DiamAt100Mic
        End Get
        Set(ByVal Value As Double)
            mPad(intLIndex).DiamAt100Mic = Value
        End Set
    End Property
    Public Property DiamAt99Mic(ByVal intLIndex As Short) As Double
        Get
            DiamAt99Mic = mPad(intLIndex).DiamAt99Mic
        End Get
        Set(ByVal Value As Double)
            mPad(intLIndex).DiamAt99Mic = Value
        End Set
    End Property
    Public Property DiamAt90Mic(ByVal intIndex As Short) As Double
        Get
            DiamAt90Mic = mPad(intIndex).DiamAt90Mic
        End Get
        Set(ByVal Value As Double)
            mPad(intIndex).DiamAt90Mic = Value
        End Set
    End Property
    Public Property DiamAt50Mic(ByVal intIndex As Short) As Double
        Get
            DiamAt50Mic = mPad(intIndex).DiamAt50Mic
        End Get
        Set(ByVal Value As Double)
            mPad(intIndex).DiamAt50Mic = Value
        End Set
    End Property
    Public Property DiamAt10Mic(ByVal intIndex As Short) As Double
        Get
            DiamAt10Mic = mPad(intIndex).DiamAt10Mic
        End Get
        Set(ByVal Value As Double)
            mPad(intIndex).DiamAt10Mic = Value
        End Set
    End Property

    ''' <summary>
    ''' If slot 0 still carries the name StringTable.agu(20636), the save starts a new design: it
    ''' shows a message and stops once intTotalDesigns exceeds agu(45); otherwise it calls
    ''' InitMeshDesign, renames slot 0 and calls CopyDesign(0, intTotalDesigns). Otherwise it looks
    ''' for strOldDesignName in slots 1 to intTotalDesigns.
    ''' </summary>
    Public Sub SaveDesign(ByVal strOldDesignName As String, ByVal strNewDesignName As String)
        Dim iti As Short

        If mDesigns(0)._strDesignName = StringTable.agu(20636) Then
            ' The test is strictly greater, so a count equal to agu(45) still proceeds.
            If intTotalDesigns > ConstantLookup.agu(45) Then
                MsgBox(StringTable.agu(20632), MsgBoxStyle.OkOnly)
                Exit Sub
            End If

            'Initialize New Design:
            InitMeshDesign(strNewDesignName)

            'Set Current Design to Mesh Design
            mDesigns(0)._strDesignName = strNewDesignName
            ' The slot number is read from intTotalDesigns after InitMeshDesign has run.
            CopyDesign(0, intTotalDesigns)
            Exit Sub
        End If

        'See if old design exists:
        For iti = 1 To intTotalDesigns
            ' The first matching slot wins, so later slots with the same name are never updated.
            ' If no slot matches, nothing happens.
            If mDesigns(iti)._strDesignName = strOldDesignName Then
                CopyDesign(0, iti)
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds style numbers from the zone objects. Each zone's style is the last candidate in a
    ''' fixed list for which isStyleDefault is True, or -1 if none is. The global style is set when
    ''' the zone styles and volume fractions match a known combination, and otherwise stays -1.
    ''' intStyle2 and intStyle3 are assigned only on the branches that reach them, so for a one-zone
    ''' design they keep the caller's values.
    ''' </summary>
    Public Sub StdStyleNumbers(ByVal intDIndex As Short, ByRef intGlobalStyle As Short, _
                                ByRef intStyle1 As Short, ByRef intStyle2 As Short, _
                                ByRef intStyle3 As Short)
        Dim intMeshZoneStyle1 As Short
        Dim intMeshZoneStyle2 As Short, intMeshZoneStyle3 As Short

        intGlobalStyle = -1

        intMeshZoneStyle1 = -1
        With Me.MeshZone1x(intDIndex)
            ' The checks have no Else, so when several styles match, the later check wins. For
            ' example, if both 3 and agu(71) match, the result is agu(71).
            If .isStyleDefault(3) Then intMeshZoneStyle1 = 3
            If .isStyleDefault(ConstantLookup.agu(7)) Then intMeshZoneStyle1 = ConstantLookup.agu(7)
            If .isStyleDefault(ConstantLookup.agu(8)) Then intMeshZoneStyle1 = ConstantLookup.agu(8)
            If .isStyleDefault(ConstantLookup.agu(9)) Then intMeshZoneStyle1 = ConstantLookup.agu(9)
            If .isStyleDefault(ConstantLookup.agu(1)) Then intMeshZoneStyle1 = ConstantLookup.agu(1)
            If .isStyleDefault(ConstantLookup.agu(69)) Then intMeshZoneStyle1 = ConstantLookup.agu(69)
            If .isStyleDefault(ConstantLookup.agu(38)) Then intMeshZoneStyle1 = ConstantLookup.agu(38)
            If .isStyleDefault(ConstantLookup.agu(60)) Then intMeshZoneStyle1 = ConstantLookup.agu(60)
            If .isStyleDefault(ConstantLookup.agu(34)) Then intMeshZoneStyle1 = ConstantLookup.agu(34)
            If .isStyleDefault(ConstantLookup.agu(39)) Then intMeshZoneStyle1 = ConstantLookup.agu(39)
            If .isStyleDefault(ConstantLookup.agu(61)) Then intMeshZoneStyle1 = ConstantLookup.agu(61)
            If .isStyleDefault(ConstantLookup.agu(62)) Then intMeshZoneStyle1 = ConstantLookup.agu(62)
            If .isStyleDefault(ConstantLookup.agu(65)) Then intMeshZoneStyle1 = ConstantLookup.agu(65)
            If .isStyleDefault(ConstantLookup.agu(11)) Then intMeshZoneStyle1 = ConstantLookup.agu(11)
            If .isStyleDefault(ConstantLookup.agu(71)) Then intMeshZoneStyle1 = ConstantLookup.agu(71)
        End With
        ' For a single zone, some base styles are refined to a more specific style when either the
        ' design's device or zone 1's device equals a particular ID.
        If Me.intNoOfZonesx(intDIndex) = 1 Then
            If intMeshZoneStyle1 = ConstantLookup.agu(7) Then
                If (Me.intDeviceIDx(intDIndex) = ConstantLookup.agu(10)) Or (Me.MeshZone1x(intDIndex).intDeviceID = ConstantLookup.agu(10)) Then
                    intMeshZoneStyle1 = ConstantLookup.agu(10)
                End If
            ElseIf intMeshZoneStyle1 = ConstantLookup.agu(71) Then
                ' The two checks are independent. If the design device matches agu(48) and zone
                ' 1's device matches agu(70), the later assignment to agu(70) wins.
                If (Me.intDeviceIDx(intDIndex) = ConstantLookup.agu(48)) Or (Me.MeshZone1x(intDIndex).intDeviceID = ConstantLookup.agu(48)) Then
                    intMeshZoneStyle1 = ConstantLookup.agu(48)
                End If
                If (Me.intDeviceIDx(intDIndex) = ConstantLookup.agu(70)) Or (Me.MeshZone1x(intDIndex).intDeviceID = ConstantLookup.agu(70)) Then
                    intMeshZoneStyle1 = ConstantLookup.agu(70)
                End If
            ElseIf intMeshZoneStyle1 = ConstantLookup.agu(61) Then
                If (Me.intDeviceIDx(intDIndex) = ConstantLookup.agu(66)) Or (Me.MeshZone1x(intDIndex).intDeviceID = ConstantLookup.agu(66)) Then
                    intMeshZoneStyle1 = ConstantLookup.agu(66)
                End If
                If (Me.intDeviceIDx(intDIndex) = ConstantLookup.agu(67)) Or (Me.MeshZone1x(intDIndex).intDeviceID = ConstantLookup.agu(67)) Then
                    intMeshZoneStyle1 = ConstantLookup.agu(67)
                End If
            End If
            intStyle1 = intMeshZoneStyle1
            intGlobalStyle = intMeshZoneStyle1
        Else
            ' For multi-zone designs, intStyle1 is reported without the single-zone refinement.
            intStyle1 = intMeshZoneStyle1
            intMeshZoneStyle2 = -1

            With Me.MeshZone2x(intDIndex)
                If .isStyleDefault(ConstantLookup.agu(1)) Then intMeshZoneStyle2 = ConstantLookup.agu(1)
                If .isStyleDefault(ConstantLookup.agu(69)) Then intMeshZoneStyle2 = ConstantLookup.agu(69)
                If .isStyleDefault(ConstantLookup.agu(38)) Then intMeshZoneStyle2 = ConstantLookup.agu(38)
                If .isStyleDefault(ConstantLookup.agu(60)) Then intMeshZoneStyle2 = ConstantLookup.agu(60)
                If .isStyleDefault(ConstantLookup.agu(34)) Then intMeshZoneStyle2 = ConstantLookup.agu(34)
                If .isStyleDefault(ConstantLookup.agu(61)) Then intMeshZoneStyle2 = ConstantLookup.agu(61)
                If .isStyleDefault(ConstantLookup.agu(62)) Then intMeshZoneStyle2 = ConstantLookup.agu(62)
                If .isStyleDefault(ConstantLookup.agu(95)) Then intMeshZoneStyle2 = ConstantLookup.agu(95)
            End With
            intStyle2 = intMeshZoneStyle2
            ' A two-zone global style needs both zone styles and zone 1's percent volume fraction
            ' to match. The fraction test is exact Double equality against ConstantLookup values.
            If Me.intNoOfZonesx(intDIndex) = 2 Then
                '2-zone Simple Design
                With Me.mTrayFunc
                    ' The tests are not exclusive, and the last match assigned wins. Zone styles
                    ' agu(71) and agu(61), for instance, give 1, agu(63) or agu(50) depending on
                    ' which constant zone 1's fraction equals.
                    If intMeshZoneStyle1 = ConstantLookup.agu(71) And intMeshZoneStyle2 = ConstantLookup.agu(61) _
                    And Me.MeshZone1x(intDIndex).PctVolFraction = ConstantLookup.agy(1430) Then
                        intGlobalStyle = 1
                    End If
                    If intMeshZoneStyle1 = ConstantLookup.agu(61) And intMeshZoneStyle2 = ConstantLookup.agu(34) _
                    And Me.MeshZone1x(intDIndex).PctVolFraction = ConstantLookup.agy(1430) Then
                        intGlobalStyle = ConstantLookup.agu(6)
                    End If
                    If intMeshZoneStyle1 = ConstantLookup.agu(61) And intMeshZoneStyle2 = ConstantLookup.agu(1) _
                    And Me.MeshZone1x(intDIndex).PctVolFraction = ConstantLookup.agy(1080) Then
                        intGlobalStyle = ConstantLookup.agu(43)
                    End If
                    If intMeshZoneStyle1 = ConstantLookup.agu(7) And intMeshZoneStyle2 = ConstantLookup.agu(69) _
                    And Me.MeshZone1x(intDIndex).PctVolFraction = ConstantLookup.agy(1080) Then
                        intGlobalStyle = ConstantLookup.agu(35)
                    End If
                    If intMeshZoneStyle1 = ConstantLookup.agu(71) And intMeshZoneStyle2 = ConstantLookup.agu(61) _
                    And Me.MeshZone1x(intDIndex).PctVolFraction = ConstantLookup.agy(1080) Then
                        intGlobalStyle = ConstantLookup.agu(63)
                    End If
                    If intMeshZoneStyle1 = ConstantLookup.agu(71) And intMeshZoneStyle2 = ConstantLookup.agu(62) _
                    And Me.MeshZone1x(intDIndex).PctVolFraction = ConstantLookup.agy(1080) Then
                        intGlobalStyle = ConstantLookup.agu(36)
                    End If
                    ' Same condition as the single-line tests, written as a nested If.
                    If intMeshZoneStyle1 = ConstantLookup.agu(61) And intMeshZoneStyle2 = ConstantLookup.agu(38) Then
                        If Me.MeshZone1x(intDIndex).PctVolFraction = ConstantLookup.agy(561) Then
                            intGlobalStyle = ConstantLookup.agu(15)
                        End If
                    End If
                    If intMeshZoneStyle1 = ConstantLookup.agu(71) And intMeshZoneStyle2 = ConstantLookup.agu(61) _
                    And Me.MeshZone1x(intDIndex).PctVolFraction = ConstantLookup.agy(1432) Then
                        intGlobalStyle = ConstantLookup.agu(50)
                    End If
                    If intMeshZoneStyle1 = ConstantLookup.agu(65) And intMeshZoneStyle2 = ConstantLookup.agu(95) _
                    And Me.MeshZone1x(intDIndex).PctVolFraction = ConstantLookup.agy(1080) Then
                        intGlobalStyle = ConstantLookup.agu(30)
                    End If
                    If intMeshZoneStyle1 = ConstantLookup.agu(71) And intMeshZoneStyle2 = ConstantLookup.agu(38) _
                    And Me.MeshZone1x(intDIndex).PctVolFraction = ConstantLookup.agy(561) Then
                        intGlobalStyle = ConstantLookup.agu(27)
                    End If
                End With
            Else
                ' Reached for any zone count other than 1 or 2. Zone 3's style is found the same
                ' way as the others.
                intMeshZoneStyle3 = -1
                With Me.MeshZone3x(intDIndex)
                    If .isStyleDefault(ConstantLookup.agu(40)) Then intMeshZoneStyle3 = ConstantLookup.agu(40)
                    If .isStyleDefault(ConstantLookup.agu(38)) Then intMeshZoneStyle3 = ConstantLookup.agu(38)
                    If .isStyleDefault(ConstantLookup.agu(60)) Then intMeshZoneStyle3 = ConstantLookup.agu(60)
                    If .isStyleDefault(ConstantLookup.agu(61)) Then intMeshZoneStyle3 = ConstantLookup.agu(61)
                    If .isStyleDefault(ConstantLookup.agu(96)) Then intMeshZoneStyle3 = ConstantLookup.agu(96)
                End With


                intStyle3 = intMeshZoneStyle3
                ' Three-zone global styles also test zone 2's fraction. Zone 3's fraction is not
                ' compared.
                If Me.intNoOfZonesx(intDIndex) = 3 Then
                    If intMeshZoneStyle1 = ConstantLookup.agu(61) And intMeshZoneStyle2 = ConstantLookup.agu(38) And intMeshZoneStyle3 = ConstantLookup.agu(40) _
                    And Me.MeshZone1x(intDIndex).PctVolFraction = ConstantLookup.agy(1430) And Me.MeshZone2x(intDIndex).PctVolFraction = ConstantLookup.agy(1080) Then
                        intGlobalStyle = 2
                    End If
                    If intMeshZoneStyle1 = ConstantLookup.agu(71) And intMeshZoneStyle2 = ConstantLookup.agu(62) And intMeshZoneStyle3 = ConstantLookup.agu(61) _
                    And Me.MeshZone1x(intDIndex).PctVolFraction = ConstantLookup.agy(1431) And Me.MeshZone2x(intDIndex).PctVolFraction = ConstantLookup.agy(1431) Then
                        intGlobalStyle = ConstantLookup.agu(56)
                    End If
                    If intMeshZoneStyle1 = ConstantLookup.agu(71) And intMeshZoneStyle2 = ConstantLookup.agu(62) And intMeshZoneStyle3 = ConstantLookup.agu(38) _
                    And Me.MeshZone1x(intDIndex).PctVolFraction = ConstantLookup.agy(1431) And Me.MeshZone2x(intDIndex).PctVolFraction = ConstantLookup.agy(1431) Then
                        intGlobalStyle = ConstantLookup.agu(64)
                    End If
                    If intMeshZoneStyle1 = ConstantLookup.agu(71) And intMeshZoneStyle2 = ConstantLookup.agu(61) And intMeshZoneStyle3 = ConstantLookup.agu(96) _
                    And Me.MeshZone1x(intDIndex).PctVolFraction = ConstantLookup.agy(1431) And Me.MeshZone2x(intDIndex).PctVolFraction = ConstantLookup.agy(1080) Then
                        intGlobalStyle = ConstantLookup.agu(46)
                    End If
                    ' One zone-style triple maps to two global styles, told apart by the fraction
                    ' pair. If neither pair matches, the global style stays -1.
                    If intMeshZoneStyle1 = ConstantLookup.agu(61) And intMeshZoneStyle2 = ConstantLookup.agu(60) And intMeshZoneStyle3 = ConstantLookup.agu(61) Then
                        If Me.MeshZone1x(intDIndex).PctVolFraction = ConstantLookup.agy(1435) And Me.MeshZone2x(intDIndex).PctVolFraction = ConstantLookup.agy(1436) Then
                            intGlobalStyle = ConstantLookup.agu(29)
                        Else
                            If Me.MeshZone1x(intDIndex).PctVolFraction = ConstantLookup.agy(1258) And Me.MeshZone2x(intDIndex).PctVolFraction = ConstantLookup.agy(1433) Then
                                intGlobalStyle = ConstantLookup.agu(57)
                            End If
                        End If
                    End If
                    If intMeshZoneStyle1 = ConstantLookup.agu(71) And intMeshZoneStyle2 = ConstantLookup.agu(61) And intMeshZoneStyle3 = ConstantLookup.agu(60) _
                    And Me.MeshZone1x(intDIndex).PctVolFraction = ConstantLookup.agy(1434) And Me.MeshZone2x(intDIndex).PctVolFraction = ConstantLookup.agy(1434) Then
                        intGlobalStyle = ConstantLookup.agu(72)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' VB's And binds tighter than Or, so the test reads as V style, or H style with area type 2,
    ''' and a chevron device above zero is required in both cases. Both style checks are evaluated
    ''' because And and Or do not short-circuit.
    ''' </summary>
    Public Function isDemisterPlusStyle(ByVal intDIndex As Short, ByVal intAreaType As Short) As Boolean
        'isDemisterPlusStyle = True if
        'a. Designer inputs V Style
        'b. Designer inputs H style AND AreaType = BaseArea
        If Me.intChevronDeviceIDx(intDIndex) > 0 And (isDemisterVStyle(intDIndex) Or isDemisterHStyle(intDIndex) And intAreaType = 2) Then
            isDemisterPlusStyle = True
        Else
            isDemisterPlusStyle = False
        End If
    End Function

    ''' <summary>
    ''' For application 2, the product name is parsed with Val. A leading number is passed through
    ''' intConvertedID and looked up directly. A result of 0 means a custom zone mix, weighted by
    ''' zone volume fractions. Other applications look up the design's device ID.
    ''' </summary>
    Public Function DefaultCorrectionFactor(ByVal intDIndex As Short) As Double
        'Returns Default Correction Factor as Pct.
        Dim i As Short
        Dim j As Short, k As Short
        Dim l As Short
        Dim isNoZoneStyle As Boolean


        If Me.intApplicationIDx(intDIndex) = 2 Then
            ' Val reads leading digits only and gives 0 when there are none, which selects the
            ' zone-weighted path. CShort throws for a number outside the Short range.
            i = CShort(Val(Me.strProductNamex(intDIndex, True)))
            If i = 0 Then
                ' i is reused as the global-style argument, and j, k and l receive the zone
                ' styles. l keeps its initial 0 unless the three-zone branch inside
                ' StdStyleNumbers runs.
                StdStyleNumbers(intDIndex, i, j, k, l)
                ' The first = assigns and the others compare, so this is True when either zone
                ' style is 0.
                isNoZoneStyle = j = 0 Or k = 0
                ' A one-zone custom design always returns here, because StdStyleNumbers leaves k
                ' at its initial 0.
                If isNoZoneStyle Then
                    DefaultCorrectionFactor = ConstantLookup.agy(222)
                    Exit Function
                End If
                ' Volume-weighted average divided by ConstantLookup.agy(560). For example, factors
                ' 90 and 80 with fractions 60 and 40 give (5400 + 3200) / agy(560).
                If Me.intNoOfZonesx(intDIndex) = 2 Then
                    DefaultCorrectionFactor = (CorrectionFactor(j) * Me.MeshZone1x(intDIndex).PctVolFraction _
                        + CorrectionFactor(k) * Me.MeshZone2x(intDIndex).PctVolFraction) / ConstantLookup.agy(560)
                    Exit Function
                End If
                ' Zone 3's style is tested for 0 here, since l is assigned only for three or more
                ' zones.
                If Me.intNoOfZonesx(intDIndex) = 3 Then
                    If l = 0 Then
                        DefaultCorrectionFactor = ConstantLookup.agy(222)
                        Exit Function
                    End If
                    DefaultCorrectionFactor = (CorrectionFactor(j) * Me.MeshZone1x(intDIndex).PctVolFraction _
                        + CorrectionFactor(k) * Me.MeshZone2x(intDIndex).PctVolFraction _
                        + CorrectionFactor(l) * Me.MeshZone3x(intDIndex).PctVolFraction) / ConstantLookup.agy(560)
                    Exit Function
                End If
            Else
                'Convert intDeviceID Option to i
                i = intConvertedID(i)
            End If
        Else
            i = Me.intDeviceIDx(intDIndex)
        End If
        ' Reached for non-custom applications and for product IDs converted by intConvertedID.
        DefaultCorrectionFactor = CorrectionFactor(i)
    End Function
    ''' <summary>
    ''' Chooses the K limit that CalcNew divides by when sizing area on K value. Application 0 uses
    ''' the selection and option rules. Otherwise, demister-plus styles take their own limits, and
    ''' the remaining designs are mapped by device ID.
    ''' </summary>
    Public Function LimitKValue(ByVal intDIndex As Short) As Double
        If Me.intApplicationIDx(intDIndex) = 0 Then
            'Get Limit K Value from User Selection:
            Select Case Me.intSelectionIDx(intDIndex)
                Case 1
                    LimitKValue = ConstantLookup.agy(1409)
                    Exit Function
                Case 2
                    If Me.PctUndissolvedSolids(intDIndex) = ConstantLookup.agy(492) Then
                        LimitKValue = ConstantLookup.agy(1410)
                    Else
                        If Me.PctUndissolvedSolids(intDIndex) < ConstantLookup.agy(359) Then
                            LimitKValue = ConstantLookup.agy(1475)
                        Else
                            LimitKValue = ConstantLookup.agy(1409)
                        End If
                        Exit Function
                    End If
                Case 3
                    Select Case Me.intOptionIDx(intDIndex)
                        Case 1
                            LimitKValue = ConstantLookup.agy(1410)
                        Case 2, 3
                            LimitKValue = ConstantLookup.agy(1409)
                        Case 4, 5
                            LimitKValue = ConstantLookup.agy(193)
                    End Select
                    Exit Function
            End Select
        End If

        ' Area type 2 is passed, so an H style counts here as well as a V style.
        If Me.isDemisterPlusStyle(intDIndex, 2) Then
            If Me.isDemisterVStyle(intDIndex) Then
                LimitKValue = ConstantLookup.agy(1137)
            Else
                LimitKValue = ConstantLookup.agy(1476)
            End If
            Exit Function
        End If

        ' Device IDs in these labels are literal numbers rather than ConstantLookup entries. Any
        ' device not listed, including 0, gets agy(1410).
        Select Case Me.intDeviceIDx(intDIndex)
            Case 1, 25, 26, 27
                LimitKValue = ConstantLookup.agy(180)
            Case 12, 36, 38
                LimitKValue = ConstantLookup.agy(193)
            Case 4
                LimitKValue = ConstantLookup.agy(236)
            Case 3, 5, 6, 7, 8, 11, 13
                LimitKValue = ConstantLookup.agy(1409)
            Case 9, 10, 32, 33
                LimitKValue = ConstantLookup.agy(602)
            Case 22
                ' For device 22, the limit depends on the thickness in inches compared with
                ' ConstantLookup.agy(453).
                If Me.MeshThicknessIn(intDIndex) < ConstantLookup.agy(453) Then
                    LimitKValue = ConstantLookup.agy(1409)
                Else
                    LimitKValue = ConstantLookup.agy(1410)
                End If
            Case 14, 15, 30
                LimitKValue = ConstantLookup.agy(1477)
            Case Else
                LimitKValue = ConstantLookup.agy(1410)
        End Select
    End Function
    Public Property PctOpenArea(ByVal intDIndex As Short) As Double
        Get
            PctOpenArea = mDesigns(intDIndex).PctOpenArea
        End Get
        Set(ByVal Value As Double)
            mDesigns(intDIndex).PctOpenArea = Value
        End Set
    End Property
    Public Property isCvModel(ByVal intDIndex As Short) As Boolean
        Get
            isCvModel = mDesigns(intDIndex)._isCvModel
        End Get
        Set(ByVal Value As Boolean)
            mDesigns(intDIndex)._isCvModel = Value
        End Set
    End Property
    ''' <summary>
    ''' No range check. SaveDesign treats the value as both a count and a slot index.
    ''' </summary>
    Public Property intTotalDesigns As Short
        Get
            Return mTotalDesigns
        End Get
        Set(ByVal Value As Short)
            mTotalDesigns = Value
        End Set
    End Property
    Public ReadOnly Property strDesignName(ByVal intDIndex As Short) As String
        Get
            strDesignName = mDesigns(intDIndex)._strDesignName
        End Get
    End Property
    Public Property intOldDesignID(ByVal intDIndex As Short) As Short
        Get
            intOldDesignID = mDesigns(intDIndex)._intOldDesignID
        End Get
        Set(ByVal Value As Short)
            mDesigns(intDIndex)._intOldDesignID = Value
        End Set
    End Property
    ''' <summary>
    ''' The setter trims spaces before storing, so a line of only blanks is stored empty and
    ''' isDesignNote treats it as absent.
    ''' </summary>
    Public Property DesignNoteLine(ByVal intDIndex As Short, ByVal intNIndex As Short) As String
        Get
            DesignNoteLine = mDesigns(intDIndex)._designNoteLines(intNIndex)
        End Get
        Set(ByVal value As String)
            mDesigns(intDIndex)._designNoteLines(intNIndex) = Trim(value)
        End Set
    End Property
    ''' <summary>
    ''' Labels and GoTo form a loop over note lines from index 0 upward, returning True at the first
    ''' line that is not empty and False once the bound is passed.
    ''' </summary>
    Public Function isDesignNote(ByVal intDIndex As Short) As Boolean
        'Return true if there is a Design Note
        Dim itj As Short
        itj = 0

GetNoteLine:
        'If Design Note Line (itj) exists, it is a Design Note:
        If Me.DesignNoteLine(intDIndex, itj) <> "" Then GoTo isaDesignNote

Increment:
        'Increment itj
        itj = itj + 1

KickOut:
        'If DesignNote Line does not exist by the last line, exit function:
        If itj > ConstantLookup.agu(9) Then
            isDesignNote = False
            Exit Function
        End If
        GoTo GetNoteLine

isaDesignNote:
        'It exists:  return True
        isDesignNote = True
        Exit Function
    End Function


#Region "Calculation Methods"
    ''' <summary>
    ''' Sizes one loading against one design, writes the results into mPad(intLIndex) and moves the
    ''' tower area held on mLoading. The order matters: styles and device are settled first,
    ''' ResetResults clears old results, PlateDPandVelocityL1 gives a flood-based area, then the
    ''' area is resized for K value or capacity, liquid load and finally pressure drop. Each step
    ''' works from the area the previous one left on mLoading.
    ''' </summary>
    Public Sub CalcNew(ByRef mLoading As KGLoadings.clsLoadings, ByVal intDIndex As Short, _
        ByVal intLIndex As Short, ByVal isMinRate As Boolean, ByVal isMaxRate As Boolean)
        'This routine calculates operating parameters for Applications other than Demisters
        Dim blnCCPlusTDP As Boolean = False
        Dim ADesignVelocity As Double, ADesignArea As Double, ADesignLiqLoad As Double
        Dim ACaLiqLoad As Double, ImpactLoad As Double, NewImpactLoad As Double
        Dim ADesignCFactor As Double, AFFactor As Double, ACriticalFFactor As Double
        Dim ADeltaP As Double, PlateDPExtraFac As Double, AreaRatio As Double, fltVDF As Double
        Dim iterCount As Short
        Dim x1 As Double, x2 As Double, DPDifference As Double, x3 As Double
        Dim iMinimize As Short
        Dim LowerDP As Double, HigherDP As Double, x4 As Double, x5 As Double
        Dim PadDPInW As Double, BestDPInW As Double, TotalDPInW As Double
        Dim iadesignarea As Double, ahydrdiaft As Double, PctKGEff As Double
        Dim DefUnitFloodVel As Double = ConstantLookup.agy(222)
        Dim fltFldCFactor As Double, aNewArea As Double
        Dim IsAreaDesignSet As Boolean, blnFTC As Boolean
        Dim GlobalStyle As Short, ADeviceID As Short, Style1 As Short, Style2 As Short, Style3 As Short
        ' Rate multipliers for the minimum or maximum case. Below they scale the base volumetric
        ' vapour and liquid rates from the loading.
        Dim AVapRate As Double = mLoading.rtVapRate(intLIndex, isMinRate, isMaxRate)
        Dim ALiqRate As Double = mLoading.rtLiqRate(intLIndex, isMinRate, isMaxRate)

        'Set Style-Devices in MeshZone1x, MeshZone2x, MeshZone3x
        StdStyleNumbers(intDIndex, GlobalStyle, Style1, Style2, Style3)

        'Set Design Flood Velocity for global styles:
        Select Case GlobalStyle
            ' Only these global styles scale the flood velocity by ConstantLookup.agy(625). Other
            ' styles keep agy(222).
            Case 3, 5, 6, 7, 8, 13
                DefUnitFloodVel = ConstantLookup.agy(625)
        End Select

        mLoading.isDemisterOverLimitx(intLIndex) = False

        'Reset Pad Results:
        ResetResults(intLIndex)
        Dim OpPressure As Double
        ' For application 0, the device is chosen from the loading pressure before LimitKValue and
        ' PDropCalc read intDeviceIDx.
        If Me.intApplicationIDx(intDIndex) = 0 Then
            'Get Device ID from estimated Design Operating Pressure:
            ADeviceID = intDeviceIDforApplication(intDIndex, mLoading.PressurePsia(intLIndex), OpPressure)
            DefDeviceIDNewX(intDIndex, ADeviceID, OpPressure, False)
        End If


        'Get Adjusted PctEntrainment as a Pct:
        PctKGEff = mLoading.PctLiquidEntrainedInGas(intLIndex, AVapRate, ALiqRate) * ConstantLookup.agy(223)

        Dim AdesignPressureDrop As Double, SmallestAreaError As Double, MinNewArea As Double
        ' Nothing is calculated unless the load is valid, zone 1's hydraulic diameter exceeds
        ' agy(492), and either the device is positive or the application is 2.
        ' StringTable.agu(20558) is the selector passed to each loading accessor in this method.
        If mLoading.isValidLoad(intLIndex, StringTable.agu(20558)) Then
            If Me.MeshZone1x(intDIndex).HydrDiaFt > ConstantLookup.agy(492) Then
                ' Square root of the loading's vapour density factor. A velocity multiplied by it
                ' gives the C factor used below.
                fltVDF = Sqrt(mLoading.VapDensFactor(intLIndex, StringTable.agu(20558)))
                If (Me.intDeviceIDx(intDIndex) > 0) Or Me.intApplicationIDx(intDIndex) = 2 Then
                    'Verify wire mesh devices for fiber content
                    If Me.MeshZone1x(intDIndex).WtFractionFiber > ConstantLookup.agy(492) Then blnCCPlusTDP = True
                    ' Zones beyond the zone count are not checked, so fiber data held in unused
                    ' zones does not switch the method.
                    If Me.intNoOfZonesx(intDIndex) > 1 Then
                        If Me.MeshZone2x(intDIndex).WtFractionFiber > ConstantLookup.agy(492) Then blnCCPlusTDP = True
                    End If
                    If Me.intNoOfZonesx(intDIndex) > 2 Then
                        If Me.MeshZone3x(intDIndex).WtFractionFiber > ConstantLookup.agy(492) Then blnCCPlusTDP = True
                    End If
                    ' Any fiber content switches to a hydraulic diameter from whole-pad void
                    ' fraction over surface area, scaled by agy(156). The same flag makes
                    ' PlateDPandVelocityL1 apply its chevron diameter factor.
                    If blnCCPlusTDP Then
                        ahydrdiaft = ConstantLookup.agy(156) * Me.TotalVoidFractionX(intDIndex) / Me.TotalSAFt2X(intDIndex)
                    Else
                        ahydrdiaft = Me.MeshZone1x(intDIndex).HydrDiaFt
                    End If

                    ' A user-set area fixes the tower size. The resizing steps below are then
                    ' skipped, and only the capacity percentages reflect the limits.
                    IsAreaDesignSet = mLoading.isAreaSet(intLIndex)
                    'obtain design tower area:
                    iadesignarea = mLoading.TwrAreaFt2(intLIndex, ConstantLookup.agy(492), StringTable.agu(20558))

                    ' Entrained load times the current area gives a liquid rate, so dividing by
                    ' any later area gives the load there. For example, 2 gpm/ft2 on 10 ft2 is 20,
                    ' which over 16 ft2 is 1.25.
                    ACaLiqLoad = mLoading.EntrainedLiquidLoadGpmFt2(intLIndex, AVapRate, ALiqRate) * iadesignarea


                    ' Returns the flood-limited velocity, area, liquid load, C factor and critical
                    ' F factor through the ByRef outputs. The vapour and liquid flows passed in
                    ' are already scaled by the rate multipliers.
                    PlateDPandVelocityL1(mLoading, intDIndex, intLIndex, Me.MaxAllowableLiqLoadGpmFt2x(intDIndex), _
                                        Me.MaxPctFloodX(intDIndex), mLoading.PctLiquidEntrainedInGas(intLIndex, AVapRate, ALiqRate), _
                                        ahydrdiaft, mLoading.VapVolRateFt3S(intLIndex, StringTable.agu(20558)) * AVapRate, _
                                        mLoading.LiqVolRateGPM(intLIndex, StringTable.agu(20558)) * ALiqRate, _
                                        isMinRate, isMaxRate, iadesignarea, IsAreaDesignSet, blnCCPlusTDP, DefUnitFloodVel, _
                                        ADesignVelocity, ADesignArea, ADesignLiqLoad, ADesignCFactor, _
                                        ACriticalFFactor)

                    If IsAreaDesignSet Then
                        ' With a fixed area, vapour capacity is the flood area over the set area.
                        ' For example, a flood area of 8 against a set area of 10 gives agy(560) *
                        ' 0.8.
                        Me.PctVapLoadCapacity(intLIndex, intDIndex) = ConstantLookup.agy(560) * ADesignArea / iadesignarea
                    End If

                    ' Area at the allowed flood percentage: the flood area scaled by agy(560) /
                    ' MaxPctFloodX, so a lower flood limit requires more area.
                    fltFldCFactor = ConstantLookup.agy(560) * ADesignArea / Me.MaxPctFloodX(intDIndex)

                    ' Replaces the C factor from PlateDPandVelocityL1 with one built from this
                    ' method's density factor.
                    ADesignCFactor = ADesignVelocity * fltVDF

                    If IsAreaDesignSet = False Then
                        If Me.intDeviceIDx(intDIndex) > 0 Then
                            ' Area that brings the C factor down to the K limit. At fixed flow,
                            ' area scales with C over K.
                            aNewArea = ADesignArea * ADesignCFactor / LimitKValue(intDIndex)
                        Else
                            aNewArea = ConstantLookup.agy(492)
                        End If

                        ' The larger of the two areas is used and sets the matching flag. For
                        ' example, a flood area of 12 against a K-value area of 10 sizes on
                        ' capacity with 12.
                        If fltFldCFactor > aNewArea Then
                            'Set Area Increase in Design Area:
                            mLoading.TwrAreaFt2(intLIndex, ConstantLookup.agy(492), StringTable.agu(20558)) = fltFldCFactor
                            Me.PctVapLoadCapacity(intLIndex, intDIndex) = Me.MaxPctFloodX(intDIndex)
                            Me.isPadSizedOnCapacityLimit(intLIndex) = True
                        Else
                            mLoading.TwrAreaFt2(intLIndex, ConstantLookup.agy(492), StringTable.agu(20558)) = aNewArea
                            Me.isPadSizedOnKValueLimit(intLIndex) = True
                            ' Percent of flood at the K-value area. This stays at or below
                            ' MaxPctFloodX because aNewArea is at least the flood-limited area.
                            Me.PctVapLoadCapacity(intLIndex, intDIndex) = ConstantLookup.agy(560) * ADesignArea / aNewArea
                        End If
                    End If

                    ' Stored after scaling by ConstantLookup.agy(638), and read back in current
                    ' units through CriticalFFactor.
                    Me.CriticalFFactorEng(intLIndex) = ACriticalFFactor

                    'Set Liquid Load Over-ride Factor
                    PlateDPExtraFac = ConstantLookup.agy(222)
                    ' Applies only when the area is free and the entrained load is not fixed by
                    ' the user. If the load at the current area exceeds the limit, the area is
                    ' enlarged.
                    If IsAreaDesignSet = False And mLoading.isEntrainedLiquidLoadF(intLIndex) = False _
                    And ACaLiqLoad / mLoading.TwrAreaFt2(intLIndex, ConstantLookup.agy(492), StringTable.agu(20558)) > Me.MaxAllowableLiqLoadGpmFt2x(intDIndex) Then
                        ' Ratio of allowed load to actual load, below 1 here. Dividing the area by
                        ' it raises the load to exactly the limit. For example, a limit of 1.5
                        ' with a load of 2.0 gives 0.75, and an area of 10 becomes 13.33.
                        PlateDPExtraFac = Me.MaxAllowableLiqLoadGpmFt2x(intDIndex) / (ACaLiqLoad / mLoading.TwrAreaFt2(intLIndex, ConstantLookup.agy(492), StringTable.agu(20558)))

                        Me.isPadSizedOnLiqLoadLimit(intLIndex) = True
                        Me.isPadSizedOnKValueLimit(intLIndex) = False
                        Me.isPadSizedOnCapacityLimit(intLIndex) = False

                        ' Overwritten a few lines later by ACaLiqLoad / ADesignArea, which gives
                        ' the same value at the new area.
                        ADesignLiqLoad = Me.MaxAllowableLiqLoadGpmFt2x(intDIndex)

                        'Reset Area
                        ADesignArea = mLoading.TwrAreaFt2(intLIndex, ConstantLookup.agy(492), StringTable.agu(20558)) / PlateDPExtraFac
                        ' Vapour capacity falls by the same ratio, because the area grew by its
                        ' inverse.
                        Me.PctVapLoadCapacity(intLIndex, intDIndex) = Me.PctVapLoadCapacity(intLIndex, intDIndex) * PlateDPExtraFac
                        mLoading.TwrAreaFt2(intLIndex, ConstantLookup.agy(492), StringTable.agu(20558)) = ADesignArea
                        'Reset velocity
                        ADesignVelocity = mLoading.VapVolRateFt3S(intLIndex, StringTable.agu(20558)) / ADesignArea
                        'Reset LiqLoad
                        ADesignLiqLoad = ACaLiqLoad / ADesignArea
                        'Reset CF
                        ADesignCFactor = ADesignVelocity * fltVDF
                    End If

                    'Add Impingement Load:
                    ImpactLoad = mLoading.EntrainedLiquidLoadGpmFt2(intLIndex, AVapRate, ALiqRate)
                    ' F factor from the loading at its current tower area, feeding the
                    ' pressure-drop calculation below.
                    AFFactor = mLoading.FFactorEng(intLIndex, AVapRate, ConstantLookup.agy(492), StringTable.agu(20558))
                    NewImpactLoad = ImpactLoad

                    ' Receives data for all three zones whatever the zone count, with the zone
                    ' count and device passed so it can choose which apply. The result is in
                    ' inches of water.
                    ADeltaP = PDropCalc(mLoading.LiqDensLbFt3(intLIndex, StringTable.agu(20558)), _
                                        mLoading.VapDensLbFt3(intLIndex, StringTable.agu(20558)), _
                                        mLoading.SurfTension(intLIndex, StringTable.agu(20558)), _
                                        AFFactor, _
                                        NewImpactLoad, Me.MeshZone1x(intDIndex).HydrDiaFt, _
                                        Me.MeshZone2x(intDIndex).HydrDiaFt, _
                                        Me.MeshZone3x(intDIndex).HydrDiaFt, _
                                        Me.MeshZone1x(intDIndex).TotalVoidFraction, _
                                        Me.MeshZone2x(intDIndex).TotalVoidFraction, _
                                        Me.MeshZone3x(intDIndex).TotalVoidFraction, _
                                        Me.MeshZone1x(intDIndex).MeshThicknessIn, _
                                        Me.MeshZone2x(intDIndex).MeshThicknessIn, _
                                        Me.MeshZone3x(intDIndex).MeshThicknessIn, _
                                        Me.intNoOfZonesx(intDIndex), Me.intDeviceIDx(intDIndex))
                    ' Stored through the inches-of-water setter, so DPmmHg below reads it in mmHg.
                    Me.DPInH2O(intLIndex) = ADeltaP

                    ' Stays at agy(222) unless the pressure-drop resize runs, leaving vapour
                    ' capacity unscaled.
                    AreaRatio = ConstantLookup.agy(222)
                    'Add Plate Dp and Set DeltaP:
                    AdesignPressureDrop = Me.DPmmHg(intLIndex) + Me.DPFromInWToMmHg(mLoading.PlateDPInW(Me.PctOpenArea(intDIndex), intLIndex, AVapRate, mLoading.TwrAreaM2(intLIndex, ConstantLookup.agy(492), StringTable.agu(20558))))

                    'Resize Area on Pressure Drop Limit:
                    If IsAreaDesignSet = False And mLoading.isEntrainedLiquidLoadF(intLIndex) = False _
                    And AdesignPressureDrop > Me.MaxAllowableDPMmHgX(intDIndex) Then
                        ' The pressure-drop resize is the final limit, so its flag replaces the
                        ' others set earlier.
                        Me.isPadSizedOnDPLimit(intLIndex) = True
                        Me.isPadSizedOnLiqLoadLimit(intLIndex) = False
                        Me.isPadSizedOnCapacityLimit(intLIndex) = False
                        Me.isPadSizedOnKValueLimit(intLIndex) = False
                        ' Starting state for the search. x1 is the divisor that turns the current
                        ' area into a trial area, and x5 holds the previous divisor. iMinimize,
                        ' LowerDP and HigherDP are passed to mTrayFunc.Iterate on each pass.
                        iMinimize = 1
                        x3 = ConstantLookup.agy(1466)
                        x1 = ConstantLookup.agy(625)
                        x2 = ConstantLookup.agy(175)
                        x4 = ConstantLookup.agy(626)
                        x5 = ConstantLookup.agy(222)
                        blnFTC = False
                        ' At most agu(80) passes. Once the count exceeds agu(146), the best trial
                        ' found so far is taken.
                        For iterCount = 1 To ConstantLookup.agu(80)
                            ' Trial area is the current area divided by x1, so a larger x1 gives a
                            ' smaller trial area.
                            iadesignarea = ADesignArea / x1
                            ImpactLoad = mLoading.EntrainedLiquidLoadGpmFt2(intLIndex, AVapRate, ALiqRate)
                            NewImpactLoad = ImpactLoad
                            ' F factor at the trial area: vapour flow over area times the square
                            ' root of vapour density.
                            AFFactor = mLoading.VapVolRateFt3S(intLIndex, StringTable.agu(20558)) * AVapRate / iadesignarea * Sqrt(mLoading.VapDensLbFt3(intLIndex, StringTable.agu(20558)))
                            ADeltaP = PDropCalc(mLoading.LiqDensLbFt3(intLIndex, StringTable.agu(20558)), _
                                                mLoading.VapDensLbFt3(intLIndex, StringTable.agu(20558)), _
                                                mLoading.SurfTension(intLIndex, StringTable.agu(20558)), _
                                                AFFactor, _
                                                NewImpactLoad, Me.MeshZone1x(intDIndex).HydrDiaFt, _
                                                Me.MeshZone2x(intDIndex).HydrDiaFt, _
                                                Me.MeshZone3x(intDIndex).HydrDiaFt, _
                                                Me.MeshZone1x(intDIndex).TotalVoidFraction, _
                                                Me.MeshZone2x(intDIndex).TotalVoidFraction, _
                                                Me.MeshZone3x(intDIndex).TotalVoidFraction, _
                                                Me.MeshZone1x(intDIndex).MeshThicknessIn, _
                                                Me.MeshZone2x(intDIndex).MeshThicknessIn, _
                                                Me.MeshZone3x(intDIndex).MeshThicknessIn, _
                                                Me.intNoOfZonesx(intDIndex), Me.intDeviceIDx(intDIndex))
                            PadDPInW = ADeltaP
                            TotalDPInW = PadDPInW
                            If Me.PctOpenArea(intDIndex) > ConstantLookup.agy(492) Then
                                ' The ft2 trial area times M2toFt2CFac gives m2, matching the
                                ' TwrAreaM2 argument used for plate drop elsewhere.
                                TotalDPInW = PadDPInW + mLoading.PlateDPInW(Me.PctOpenArea(intDIndex), intLIndex, AVapRate, iadesignarea * mUConv.M2toFt2CFac)
                            End If
                            ' Signed error in mmHg. A positive value means the trial area still
                            ' gives more pressure drop than allowed.
                            DPDifference = TotalDPInW * mUConv.mmHgtoInWCFac - Me.MaxAllowableDPMmHgX(intDIndex)
                            ' Keeps the trial with the smallest squared error. For example, errors
                            ' of 3, -1 and 2 keep the second trial.
                            If iterCount = 1 Then
                                BestDPInW = TotalDPInW
                                SmallestAreaError = DPDifference * DPDifference
                                MinNewArea = iadesignarea
                            Else
                                If DPDifference * DPDifference < SmallestAreaError Then
                                    BestDPInW = TotalDPInW
                                    SmallestAreaError = DPDifference * DPDifference
                                    MinNewArea = iadesignarea
                                End If
                            End If
                            ' On an overshoot while blnFTC is False, the divisor is saved in x5
                            ' and x1 is scaled by agy(216). blnFTC is cleared again on the next
                            ' pass that reaches the Else branch with iMinimize at 1.
                            If DPDifference > ConstantLookup.agy(492) And blnFTC = False Then
                                x5 = x1
                                x1 = x1 * ConstantLookup.agy(216)
                                iMinimize = 1
                                blnFTC = True
                            Else
                                If iMinimize = 1 Then blnFTC = False
                            End If
                            ' A positive return from Iterate ends the search, keeping the current
                            ' trial area and its pad-only drop.
                            If mTrayFunc.Iterate(x1, DPDifference, x2, x3, x4, x5, iMinimize, LowerDP, HigherDP) > 0 Then
                                Me.DPInH2O(intLIndex) = PadDPInW
                                Exit For
                            End If
                            ' After agu(146) passes, the search takes the area with the smallest
                            ' error and that trial's total drop, which includes plate drop when
                            ' open area is set.
                            If iterCount > ConstantLookup.agu(146) Then
                                iadesignarea = MinNewArea
                                Me.DPInH2O(intLIndex) = BestDPInW
                                Exit For
                            End If
                        Next
                        ' Writes the chosen area back to the loading, then rescales velocity,
                        ' liquid load, C factor and vapour capacity by the area ratio.
                        mLoading.TwrAreaFt2(intLIndex, ConstantLookup.agy(492), StringTable.agu(20558)) = iadesignarea
                        AreaRatio = ADesignArea / iadesignarea
                        ADesignArea = iadesignarea
                        ADesignVelocity = mLoading.VapVolRateFt3S(intLIndex, StringTable.agu(20558)) / ADesignArea
                        ADesignLiqLoad = ACaLiqLoad / ADesignArea
                        ADesignCFactor = ADesignVelocity * fltVDF
                        'Reset PctVapLoadCapacity to design condition:
                        Me.PctVapLoadCapacity(intLIndex, intDIndex) = Me.PctVapLoadCapacity(intLIndex, intDIndex) * AreaRatio
                    End If
                    ' Interim results. Velocity, area, C factor and F factor are rewritten from
                    ' the loading's final state a few lines below.
                    Me.DesignVelocityFtS(intLIndex) = ADesignVelocity
                    Me.DesignAreaFt2(intLIndex) = ADesignArea
                    'Set pad's LiqLoad in GPM
                    Me.DesignLiqLoadGpmFt2(intLIndex) = mLoading.EntrainedLiquidLoadGpmFt2(intLIndex, AVapRate, ALiqRate) * ConstantLookup.agy(560) / mLoading.PctLiquidEntrainedInGas(intLIndex, AVapRate, ALiqRate)

                    'Force Liquid Load Output for low liquid load loadings
                    If Me.DesignLiqLoadGpmFt2(intLIndex) = ConstantLookup.agy(492) Then Me.DesignLiqLoadGpmFt2(intLIndex) = mLoading.LiquidLoadGPMFt2(intLIndex, ALiqRate, ConstantLookup.agy(492), StringTable.agu(20558))
                    ' C and F factors at the final area, both overwritten from the loading below.
                    Me.DesignCFactorFtS(intLIndex) = ADesignCFactor
                    Me.DesignFFactorEng(intLIndex) = mLoading.FFactorEng(intLIndex, AVapRate, ConstantLookup.agy(492), StringTable.agu(20558))

                    'Reset DP
                    AdesignPressureDrop = Me.DPmmHg(intLIndex) + Me.DPFromInWToMmHg(mLoading.PlateDPInW(Me.PctOpenArea(intDIndex), intLIndex, AVapRate, mLoading.TwrAreaM2(intLIndex, ConstantLookup.agy(492), StringTable.agu(20558))))

                    'Set Pct DP Capacity
                    Me.PctDPCapacity(intLIndex) = ConstantLookup.agy(560) * AdesignPressureDrop / Me.MaxAllowableDPMmHgX(intDIndex)
                    ' The DP and liquid-load capacities are taken at the final area. While the pad
                    ' is sized on liquid load, the PctLiqLoadCapacity getter reports agy(560)
                    ' instead.
                    Me.PctLiqLoadCapacity(intLIndex) = ConstantLookup.agy(560) * mLoading.EntrainedLiquidLoadGpmFt2(intLIndex, AVapRate, ALiqRate) / Me.MaxAllowableLiqLoadGpmFt2x(intDIndex)
                    ' Final values are read back from the loading at its final tower area, so they
                    ' reflect whichever limit resized it last.
                    Me.DesignVelocityFtS(intLIndex) = mLoading.VapVolRateFt3S(intLIndex, StringTable.agu(20558)) * AVapRate / mLoading.TwrAreaFt2(intLIndex, ConstantLookup.agy(492), StringTable.agu(20558))
                    Me.DesignAreaFt2(intLIndex) = mLoading.TwrAreaFt2(intLIndex, ConstantLookup.agy(492), StringTable.agu(20558))
                    Me.DesignCFactorFtS(intLIndex) = mLoading.CFactorFtS(intLIndex, AVapRate, ConstantLookup.agy(492), StringTable.agu(20558))
                    Me.DesignFFactorEng(intLIndex) = mLoading.FFactorEng(intLIndex, AVapRate, ConstantLookup.agy(492), StringTable.agu(20558))
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Finds a flood-limited operating point. An F factor from a correlation in liquid load is
    ''' iterated against the area it implies; a C factor is then corrected for hydraulic diameter,
    ''' viscosity and surface tension and capped by a maximum velocity. Results return only through
    ''' the ByRef out parameters, and nothing in mPad is written.
    ''' </summary>
    Private Sub PlateDPandVelocityL1(ByRef aLoading As KGLoadings.clsLoadings, _
                                ByVal intDIndex As Short, ByVal intLIndex As Short, _
                                ByVal MaxLiqLoad As Double, _
                                ByVal MaxPctFlood As Double, _
                                ByVal PctEntrainment As Double, _
                                ByVal HydrDia As Double, _
                                ByVal VapLoad As Double, _
                                ByVal LiqLoad As Double, _
                                ByVal isMinRate As Boolean, _
                                ByVal isMaxRate As Boolean, _
                                ByVal AreaDesign As Double, ByVal isArea As Boolean, _
                                ByVal isChevron As Boolean, ByVal UnitFloodVel As Double, _
                                ByRef out_Velocity As Double, ByRef out_Area As Double, ByRef out_LiqLoad As Double, _
                                ByRef out_CFactor As Double, ByRef out_FFactor As Double)

        Dim FloodFac As Double, LiqDensFac As Double, DensDiffFac As Double
        Dim CapCorrFac As Double, SlopeFac As Double, InterceptFac As Double
        Dim ALiqLoad As Double, AVapArea As Double, NewLiqLoad As Double
        Dim AVelocity As Double, MaxVelocity As Double
        Dim ACFactor As Double, HydrDiaFac As Double, ViscFac As Double
        Dim SurfTenFac As Double, DropFac As Double, DensRatio As Double
        Dim LiqDens As Double, VapDens As Double, LiqVisc As Double, SurfTen As Double
        Dim AVapRate As Double, ALiqRate As Double
        Dim isEntrainedF As Boolean, isEntrainedLoad As Boolean, isRepeat As Boolean
        Dim isChevronPad As Boolean, isLowVisc As Boolean
        Dim iterCount As Short

        ' Properties here use the selector StringTable.agu(20555), whereas CalcNew uses
        ' agu(20558).
        AVapRate = aLoading.rtVapRate(intLIndex, isMinRate, isMaxRate)
        ALiqRate = aLoading.rtLiqRate(intLIndex, isMinRate, isMaxRate)
        LiqDens = aLoading.LiqDensLbFt3(intLIndex, StringTable.agu(20555))
        VapDens = aLoading.VapDensLbFt3(intLIndex, StringTable.agu(20555))
        ' Square root of vapour density over the density difference. Velocity times this gives the
        ' C factor. Equal densities make the divisor zero, which gives infinity or NaN under
        ' Double arithmetic.
        DensRatio = Sqrt(VapDens / (LiqDens - VapDens))
        LiqVisc = aLoading.LiqVisc(intLIndex, StringTable.agu(20555))
        SurfTen = aLoading.SurfTension(intLIndex, StringTable.agu(20555))
        FloodFac = ConstantLookup.agy(222)
        ' Density corrections: reference-density ratios raised to the power agy(602). They scale
        ' the slope and the intercept below.
        LiqDensFac = (ConstantLookup.agy(603) / LiqDens) ^ ConstantLookup.agy(602)
        DensDiffFac = (ConstantLookup.agy(601) / (LiqDens - VapDens)) ^ ConstantLookup.agy(602)
        CapCorrFac = ConstantLookup.agy(222)
        ' Slope and intercept of a straight line in square-root liquid load, built from four
        ' ConstantLookup points. The F factor below is this line raised to agy(69).
        SlopeFac = (Sqrt(ConstantLookup.agy(628)) - Sqrt(ConstantLookup.agy(629))) / (Sqrt(ConstantLookup.agy(24)) - Sqrt(ConstantLookup.agy(236))) / LiqDensFac
        InterceptFac = (Sqrt(ConstantLookup.agy(628)) + LiqDensFac * SlopeFac * Sqrt(ConstantLookup.agy(236))) / DensDiffFac
        ' Starts from the maximum allowed load, unless the loading fixes the entrained load or a
        ' set area lets the load be computed directly.
        ALiqLoad = MaxLiqLoad
        isEntrainedF = aLoading.isEntrainedLiquidLoadF(intLIndex)

        If isEntrainedF Then
            ALiqLoad = aLoading.EntrainedLiquidLoadGpmFt2(intLIndex, _
                        aLoading.rtVapRate(intLIndex, isMinRate, isMaxRate), _
                        aLoading.rtLiqRate(intLIndex, isMinRate, isMaxRate))
        Else
            If isArea Then ALiqLoad = LiqLoad * PctEntrainment * ConstantLookup.agy(223) / AreaDesign
        End If

        'Iterate on liquid load:
        For iterCount = 0 To ConstantLookup.agu(1)
            out_FFactor = (InterceptFac - SlopeFac * Sqrt(ALiqLoad)) ^ ConstantLookup.agy(69) * CapCorrFac * FloodFac
            AVapArea = VapLoad * Sqrt(VapDens) / out_FFactor
            isEntrainedLoad = aLoading.isEntrainedLiquidLoadF(intLIndex) Or aLoading.isPctEntrainedLiqLoadF(intLIndex)
            ' A fixed or percent-fixed entrained load is not iterated, so the first F factor and
            ' area stand.
            If isEntrainedLoad Then Exit For
            NewLiqLoad = LiqLoad * PctEntrainment * ConstantLookup.agy(223) / AVapArea
            isRepeat = iterCount > 0
            If isRepeat Then
                If Abs(NewLiqLoad - ALiqLoad) < ConstantLookup.agy(223) Then Exit For
            End If
            ALiqLoad = NewLiqLoad
        Next

        ' The area from the last pass sets the velocity. The C factor is then scaled by agy(633).
        AVelocity = VapLoad / AVapArea
        ACFactor = AVelocity * DensRatio
        ACFactor = ACFactor * ConstantLookup.agy(633)
        HydrDiaFac = ConstantLookup.agy(222)
        isChevronPad = isChevron
        ' Fiber-bearing pads get a power-law factor on hydraulic diameter relative to agy(630).
        ' Other pads keep agy(222).
        If isChevronPad Then HydrDiaFac = ConstantLookup.agy(625) * (HydrDia / ConstantLookup.agy(630)) ^ ConstantLookup.agy(631)

        ViscFac = ConstantLookup.agy(222)
        ' A viscosity above agy(222) reduces the C factor by a power of the viscosity.
        If LiqVisc > ConstantLookup.agy(222) Then ViscFac = ConstantLookup.agy(222) / LiqVisc ^ ConstantLookup.agy(632)

        SurfTenFac = (SurfTen / ConstantLookup.agy(600)) ^ ConstantLookup.agy(100)
        ' A linear hydraulic-diameter term is added before the multiplying factors. UnitFloodVel
        ' then scales the result for the global styles chosen in CalcNew.
        out_CFactor = (ACFactor + ConstantLookup.agy(417) * (HydrDia - ConstantLookup.agy(634))) * HydrDiaFac * ViscFac * SurfTenFac
        out_CFactor = out_CFactor * UnitFloodVel
        out_Velocity = out_CFactor / DensRatio

        'Limit velocity:
        isLowVisc = Not (LiqVisc > ConstantLookup.agy(622))
        ' Viscosity at or below agy(622) selects one droplet factor, and higher viscosity selects
        ' the other. The cap rises with surface tension and falls with vapour density.
        If isLowVisc Then
            DropFac = ConstantLookup.agy(622)
        Else
            DropFac = ConstantLookup.agy(561)
        End If
        MaxVelocity = Sqrt(DropFac * SurfTen * ConstantLookup.agy(59) / (VapDens * ConstantLookup.agy(635)))
        ' A capped velocity gives a larger area below and therefore a lower liquid load.
        If out_Velocity > MaxVelocity Then out_Velocity = MaxVelocity

        ' The area and load follow the final velocity, and the F factor is recomputed at that load
        ' so it matches the returned area.
        out_Area = VapLoad / out_Velocity
        out_LiqLoad = LiqLoad * PctEntrainment * ConstantLookup.agy(223) / out_Area
        out_FFactor = (InterceptFac - SlopeFac * Sqrt(out_LiqLoad)) ^ ConstantLookup.agy(69) * CapCorrFac * FloodFac
    End Sub
#End Region

    ''' <summary>
    ''' Effective flood limit: the stored percentage when above agy(492), otherwise the default.
    ''' CalcNew and PctVapLoadCapacity use this instead of the raw field.
    ''' </summary>
    Public ReadOnly Property MaxPctFloodX(ByVal intDIndex As Short) As Double
        Get
            If Me.MaxAllowablePctFlood(intDIndex) > ConstantLookup.agy(492) Then
                MaxPctFloodX = Me.MaxAllowablePctFlood(intDIndex)
            Else
                MaxPctFloodX = Me.DefaultMaxAllowablePctFloodX(intDIndex)
            End If
        End Get
    End Property
    ''' <summary>
    ''' intDIndex is not used, so every design gets the same ConstantLookup.agy(643) default.
    ''' </summary>
    Public ReadOnly Property DefaultMaxAllowablePctFloodX(ByVal intDIndex As Short) As Double
        Get
            DefaultMaxAllowablePctFloodX = ConstantLookup.agy(643)
        End Get
    End Property
    ''' <summary>
    ''' Gives the same result as MaxPctFloodX, including the fallback to the default.
    ''' </summary>
    Public ReadOnly Property MaxPctFloodCorrectedX(ByVal intDIndex As Short) As Double
        Get
            If Me.MaxAllowablePctFlood(intDIndex) > ConstantLookup.agy(492) Then
                MaxPctFloodCorrectedX = Me.MaxAllowablePctFlood(intDIndex)
            Else
                MaxPctFloodCorrectedX = Me.DefaultMaxAllowablePctFloodX(intDIndex)
            End If
        End Get
    End Property
End Class
End Namespace
