' Provides the tray design object's calculation entry point for a single load, a zone reset
' helper, and mechanical and compartment properties, most of them thin wrappers over private
' fields. Lengths are held in meters, and the unsuffixed display getters divide by a factor from
' _unitConverter, so the M-suffixed properties carry meters while the others return converted
' values. HydrCalcForLoad chooses between a full design run and a single-load design by tray type,
' then raises DesignUpdate so listeners refresh. AddCompInfoToNote writes one compartment line
' into the first free or matching design note slot.
Option Strict Off
Option Explicit On
Imports System.Math
Imports KGTrayObjects
Imports KGTrayCalcUF

Namespace KGTrayCalcDesign
    Partial Public Class TrDTray
#Region "Declarations"
#End Region

        ''' <summary>
        ''' With the activator angle override set, each load numbered 0 to 4 is reset through
        ''' LoadByNumber; otherwise only FirstZone and the two load-1 min and max zones are reset,
        ''' and the other zones keep their values.
        ''' </summary>
        Private Sub ResetZones()
            Dim intLoad As Short
            Dim Zone As TrDZone
            If _activatorAngleOverride Then
                For intLoad = 0 To 4
                    Zone = LoadByNumber(intLoad)
                    ResetZone(Zone)
                Next
            Else
                ResetZone(FirstZone)
                ResetZone(Load1MinZone)
                ResetZone(Load1MaxZone)
            End If
        End Sub

        ''' <summary>
        ''' Exits before any work, and raises no event, when isCalculationNeed is False.
        ''' </summary>
        Public Sub HydrCalcForLoad(ByRef Load As TrDZone)
            ' Hydraulics calculation on the design load
            '
            If (Me.isCalculationNeed = False) Then Exit Sub
            ' For max-frac, type 3 and sieve trays the whole design is rerun with
            ' RunDesignCalculations(1), and the Load passed in is not used on this branch; other
            ' trays are designed for that Load only.
            If Me.isMaxFrac Or Me.isSFrType3Trays Or Me.isSieveTray Then
                RunDesignCalculations(1)
            Else
                DesignTray(Load, 1, False)
            End If
            ' Raised after either branch so that listeners see the updated design.
            RaiseEvent DesignUpdate()
        End Sub

#Region "Tray Mech Properties"
        ''' <summary>
        ''' Stored inverted: _punchDownFlag False means punch-down is on, and setting True writes
        ''' False to the field.
        ''' </summary>
        Public Property isPunchDown() As Boolean
            Get
                Return (_punchDownFlag = False)
            End Get
            Set(ByVal Value As Boolean)
                _punchDownFlag = (Value = False)
            End Set
        End Property
        Public WriteOnly Property isDividedWallSet() As Boolean
            Set(ByVal Value As Boolean)
                _hasWallDistance = Value
            End Set
        End Property
        Public ReadOnly Property isWallOffsetF() As Boolean
            Get
                Return _wallOffsetFlag
            End Get
        End Property
        ''' <summary>
        ''' Converts the meter value WallOffsetM to display length units by dividing by the length
        ''' conversion factor.
        ''' </summary>
        Public ReadOnly Property WallOffset() As Double
            Get
                Return WallOffsetM / _unitConverter.LengthConversionFactor
            End Get
        End Property
        Public Property WallThicknessM() As Double
            Get
                Return _wallThicknessMeters
            End Get
            Set(ByVal Value As Double)
                _wallThicknessMeters = Value
            End Set
        End Property
        ''' <summary>
        ''' Display-unit counterpart of WallThicknessM, divided by the small-dimension factor rather
        ''' than the length factor used for WallOffset.
        ''' </summary>
        Public ReadOnly Property WallThickness() As Double
            Get
                Return WallThicknessM / _unitConverter.SmallDimConversionFactor
            End Get
        End Property
        ''' <summary>
        ''' Zero unless the tray has a divided wall; then _ledgeInfo.ZoneLoad is returned when the
        ''' ledge flag is set, or the ring width RingWdtM when it is clear.
        ''' </summary>
        Public ReadOnly Property SupportLedgeWidthM() As Double
            Get
                If isDividedWall Then
                    'ON Support (right) actually occupies the space of the weir in the offset downcomer.
                    '   so OFF (left) = 1/2 width of NORMAL Downcomer + .5" + wall thickness(3/8) 
                    '   = 2/2 width of NORMAL Downcomer + .5" + wall thickness(3/8) OVER
                    If _ledgeInfo.IsFlagged Then
                        Return _ledgeInfo.ZoneLoad
                    Else  ' ManFrac
                        Return RingWdtM
                    End If
                Else
                    Return 0
                End If
            End Get
        End Property
        Public ReadOnly Property SupportLedgeWidth() As Double
            Get
                Return SupportLedgeWidthM / _unitConverter.SmallDimConversionFactor
            End Get
        End Property
        ''' <summary>
        ''' Divides the same meter value by MtoInCFac, so it returns inches whatever display units
        ''' are selected.
        ''' </summary>
        Public ReadOnly Property SupportLedgeWidthIn() As Double
            Get
                Return SupportLedgeWidthM / _unitConverter.MtoInCFac
            End Get
        End Property
        Public ReadOnly Property isSupportLedgeWidthF() As Boolean
            Get
                Return _ledgeInfo.IsFlagged
            End Get
        End Property
#Region "Compartmented Tower"
        ''' <summary>
        ''' Reads the same _compUnitCount that intCompUnitsSet writes; AddCompInfoToNote also uses
        ''' this value to number its note prefix.
        ''' </summary>
        Public ReadOnly Property intCompUnits() As Short
            Get
                Return _compUnitCount
            End Get
        End Property
        Public WriteOnly Property intCompUnitsSet() As Short
            Set(ByVal Value As Short)
                _compUnitCount = Value
            End Set
        End Property
        'intCompUnits indicates specific compartment ID,
        ' To calculate Compartment info at translation the specific Comp data must be passed to dText            

        Public Property LegLgtComp() As Double
            Get
                Return _legLengthComp
            End Get
            Set(ByVal Value As Double)
                _legLengthComp = Value
            End Set
        End Property
        ''' <summary>
        ''' Backed by _holeSizeCode; in non-BD compartment designs AddCompInfoToNote prints this
        ''' value in the supports text.
        ''' </summary>
        Public Property NetRiseCompIn() As Double
            Get
                Return _holeSizeCode
            End Get
            Set(ByVal Value As Double)
                _holeSizeCode = Value
            End Set
        End Property
        Public Property intTrayThkGaComp() As Short
            Get
                Return _trayThkGaComp
            End Get
            Set(ByVal Value As Short)
                _trayThkGaComp = Value
            End Set
        End Property

        ''' <summary>
        ''' Builds one supports description and stores it in DesignNote, preceded by the compartment
        ''' prefix and strCompValveName.
        ''' </summary>
        Public Sub AddCompInfoToNote()
            Dim intCc As Short
            Dim strCompInfo As String
            Dim strNotePrefix As String
            If isCompBDDesign Then
                ' Both BD branches give thickness to two decimals and leg length in feet, and
                ' differ only in the "ga" marker before the inch sign. For example, gauge 10 and a
                ' positive length of 3.5 give Supports 10.00" Thick, 3.50 ft Long, where Chr(34)
                ' supplies the double quote.
                If LegLgtComp > 0 Then
                    strCompInfo = "Supports " & Format(intTrayThkGaComp, "0.00") & "" & Chr(34) & " Thick, " & Format(LegLgtComp, "0.00") & " ft Long"
                Else
                    strCompInfo = "Supports " & Format(intTrayThkGaComp, "0.00") & "ga" & Chr(34) & " Thick, " & Format(LegLgtComp, "0.00") & " ft Long"
                End If
            Else
                strCompInfo = "Supports " & Format(NetRiseCompIn, "#.# in") & "; "
            End If
            ' The "0.00" format gives the count two decimals, so compartment 3 gets the prefix
            ' "Compartment 3.00, ". The scan below matches this same prefix to replace an earlier
            ' note for that compartment.
            strNotePrefix = "Compartment " & Format(intCompUnits, "0.00") & ", "
            For intCc = 0 To 7
                ' Only the first eight note slots are scanned. The first one that is empty or
                ' starts with this compartment's prefix "Compartment n.nn, " is overwritten,
                ' and the method stops there. If every slot is taken by other text, no note is
                ' written.
                If DesignNote(intCc) = "" Or Left(DesignNote(intCc), Len(strNotePrefix)) = strNotePrefix Then
                    DesignNote(intCc) = strNotePrefix & strCompValveName & strCompInfo
                    Exit Sub
                End If
            Next
        End Sub
#End Region
#End Region

        ''' <summary>
        ''' Read-only view of _hasPitchWarning.
        ''' </summary>
        Public ReadOnly Property isWrongPitchEstimate() As Boolean
            Get
                Return _hasPitchWarning
            End Get
        End Property

        Public ReadOnly Property isHeavies() As Boolean
            Get
                Return _heaviesFlag
            End Get
        End Property
    End Class
End Namespace
