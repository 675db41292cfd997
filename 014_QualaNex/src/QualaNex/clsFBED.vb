' Keeps a set of fiber-bed element designs in two parallel arrays that share one short index:
' _designs holds each design's inputs and fixed-value flags, and _values holds the results
' calculated for it. Values are stored in one base unit and read back through properties that
' divide by a factor from _units or from the constant table, while the Eng and FtS setters
' multiply by the same factor. Getters whose fixed flag is off fall back to device-based defaults.
' The slot at index agu(2) is the working design: changing its element counts or flow direction
' raises Calculate, and SaveDesign copies it into the saved slots agu(3) through intTotalDesigns.
Namespace QualaNex
Partial Public Class clsFBED

    Private _pressureCalc As FiberBedPressureCalc
    Private _effCalc As QualaNex.clsEffCalc

    ''' <summary>
    ''' Supplies every conversion factor used below, so it must be assigned before any converting
    ''' property is read, or the read throws a NullReferenceException.
    ''' </summary>
    Private _units As VelteRio.UConv

    ''' <summary>
    ''' Calculate is raised by the element-count and flow-direction setters, and only when the
    ''' working slot at index agu(2) is the one changed.
    ''' </summary>
    Public Event UpdateValues()
    Public Event Calculate()

    ''' <summary>
    ''' Results calculated for one design, kept at the same index as the matching DesignRecord so
    ''' that both arrays describe one design.
    ''' </summary>
    Private Structure DesignValues

        Dim PressureDrop As Double
        Dim FbVelocity As Double
        Dim GasVelocityA As Double
        Dim GasVelocityOuter As Double
        Dim GasVelocityInner As Double
        Dim GasVelocityGlobal As Double
        Dim FsFbVelocity As Double
        Dim FsVelocityOut As Double
        Dim FsVelocityOutInner As Double
        Dim EffArea As Double
        Dim Efficiency As Double

        Dim Diameter100Micron As Double
        Dim Diameter99Micron As Double
        Dim Diameter90Micron As Double
        Dim Diameter50Micron As Double
        Dim Diameter10Micron As Double


    End Structure

    ''' <summary>
    ''' Elements are structures held in an array, so a statement such as _values(i).EffArea = x
    ''' writes into the array in place; copying an element into a local first would change only the
    ''' copy.
    ''' </summary>
    Private _values() As DesignValues

    ''' <summary>
    ''' Stored and returned as given, with no unit conversion, unlike most result properties here.
    ''' </summary>
    Public Property Efficiency(ByVal intIndex As Short) As Double
        Get
            Return _values(intIndex).Efficiency
        End Get
        Set(ByVal Value As Double)
            _values(intIndex).Efficiency = Value
        End Set
    End Property

    ''' <summary>
    ''' Inputs for one design; each Is...Fixed flag decides whether the matching getter returns the
    ''' stored value or a computed default.
    ''' </summary>
    Private Structure DesignRecord

        Dim ReservedValue As Double

        ' Flags to indicate if input value or calculated value.
        Dim IsElementOdFixed As Boolean
        Dim ElementHeight As Double

        Dim IsElementHeightFixed As Boolean
        Dim ReservedDimension As Double
        Dim IsInnerElementOdFixed As Boolean
        Dim InnerElementHeight As Double
        Dim IsInnerElementHeightFixed As Boolean

        Dim TowerDiameter As Double
        Dim MistLoad As Double

        Dim ReservedLoad As Double
        Dim IsBedDensityFixed As Boolean
        Dim ReservedDensity As Double
        Dim IsBedThicknessFixed As Boolean
        Dim FiberDiameter As Double
        Dim IsFiberDiameterFixed As Boolean

        ''' <summary>
        ''' Element counts for the base layout and two alternatives; only the base count has a
        ''' fallback in its getter.
        ''' </summary>
        Dim BaseElementCount As Short
        Dim Alt1ElementCount As Short
        Dim Alt2ElementCount As Short
        Dim ReservedIndex As Short

        Dim ReservedFlag As Boolean
        Dim IsForwardFlow As Boolean
        Dim ReservedFlagA As Boolean
        Dim IsConcentric As Boolean

        Dim IsSelectionByApplication As Boolean ' selection by application box.

        Dim ApplicationId As Short
        Dim IsImpactionCylinder As Boolean

        Dim ServiceId As Short
        Dim ApplicationOptionId As Short
        Dim DesignName As String
        Dim OldDesignId As Short

        ' 12/15/01. Adding design notes.
        Dim DesignNotes() As String
        ''' <summary>
        ''' Must run before DesignNoteLine or isDesignNote touch this record, because DesignNotes
        ''' stays Nothing until then and indexing it would throw.
        ''' </summary>
        Public Sub AllocateNotes()

            ' ReDim takes an upper bound, so this gives agu(38) elements, indexed from zero up to
            ' agu(38) - 1.
            ReDim DesignNotes(App.ConstantLookup.agu(38) - 1)

        End Sub
    End Structure

    ''' <summary>
    ''' Design inputs indexed by design number; saved designs run from agu(3) up to intTotalDesigns,
    ''' and agu(2) is the working slot.
    ''' </summary>
    Private _designs() As DesignRecord
    Public Property intBaseNoOfElements(ByVal intDIndex As Short) As Short
        Get
            ' A stored count that is not above agu(2) reads back as agu(3), so a record that was
            ' never set still reports a usable element count.
            Select Case Me._designs(intDIndex).BaseElementCount
                Case Is > App.ConstantLookup.agu(2)
                    Return Me._designs(intDIndex).BaseElementCount
                Case Else
                    Return App.ConstantLookup.agu(3)
            End Select
        End Get
        Set(ByVal Value As Short)
            If Value > App.ConstantLookup.agu(2) Then
                Me._designs(intDIndex).BaseElementCount = Value
            Else
                ' Debug.Assert does nothing in release builds, so a rejected value just leaves the
                ' old count in place.
                Debug.Assert(False, "Invalid value: FBED.set_intBaseNoOfElements().")
            End If
            ' This check runs whether or not the value was accepted, so even a rejected assignment
            ' to the working slot raises Calculate.
            If intDIndex = App.ConstantLookup.agu(2) Then
                ' Reset everything.
                RaiseEvent Calculate()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Unlike the base count, this getter returns the stored value as is, with no fallback.
    ''' </summary>
    Public Property intAlt1NoOfElementsX(ByVal intDIndex As Short) As Short
        Get
            Return Me._designs(intDIndex).Alt1ElementCount
        End Get
        Set(ByVal Value As Short)
            If Value > App.ConstantLookup.agu(2) Then
                Me._designs(intDIndex).Alt1ElementCount = Value
            Else
                Debug.Assert(False, "Illegal value: FBED.set_intAlt1NoOfElementsX.")
            End If
            If intDIndex = App.ConstantLookup.agu(2) Then
                RaiseEvent Calculate()
            End If

        End Set
    End Property
    Public Property intAlt2NoOfElementsX(ByVal intDIndex As Short) As Short
        Get
            Return Me._designs(intDIndex).Alt2ElementCount
        End Get
        Set(ByVal Value As Short)
            If Value > App.ConstantLookup.agu(2) Then
                Me._designs(intDIndex).Alt2ElementCount = Value
            Else
                Debug.Assert(False, "Illegal value: FBED.set_intAlt2NoOfElementsX.")
            End If
            If intDIndex = App.ConstantLookup.agu(2) Then
                RaiseEvent Calculate()
            End If

        End Set
    End Property

    ''' <summary>
    ''' Both density views start from BedDensKgM3x and divide by a different factor, so they always
    ''' describe the same underlying value.
    ''' </summary>
    Public ReadOnly Property BedDensLbFt3x(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            Return Me.BedDensKgM3x(intDIndex, intDevID) / _units.KgM3toLbFt3CFac
        End Get
    End Property
    Public ReadOnly Property BedDensX(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            Return Me.BedDensKgM3x(intDIndex, intDevID) / _units.LiqDensityConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Only designs whose EffClass equals agu(63) consult the stored flag; every other class falls
    ''' through and returns False, the Boolean default.
    ''' </summary>
    Public ReadOnly Property isBedDensFx(ByVal intIndex As Short) As Boolean
        Get
            Select Case Me.EffClass(intIndex)
                Case App.ConstantLookup.agu(63)
                    Return _designs(intIndex).IsBedDensityFixed
            End Select
        End Get
    End Property

    Public ReadOnly Property ElementHtx(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            Return Me.ElementHtMx(intDIndex, intDevID) / _units.HeightConversionFactor
        End Get
    End Property
    Public ReadOnly Property ElementHtInx(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            Return Me.ElementHtMx(intDIndex, intDevID) / _units.MtoInCFac
        End Get
    End Property
    ''' <summary>
    ''' With a fixed height the stored value is returned. Otherwise the device's default in inches
    ''' is multiplied by MtoInCFac, so ElementHtInx divides that factor back out: a default of 120
    ''' reads back as exactly 120 from ElementHtInx, whatever the factor is.
    ''' </summary>
    Public ReadOnly Property ElementHtMx(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            If Me.isElementHtFx(intDIndex) Then
                Return Me._designs(intDIndex).ElementHeight
            Else
                Return Me.DefaultElementHtIn(intDevID) * _units.MtoInCFac
            End If
        End Get
    End Property
    Public ReadOnly Property isElementHtFx(ByVal intDIndex As Short) As Boolean
        Get
            Return Me._designs(intDIndex).IsElementHeightFixed
        End Get
    End Property

    Public ReadOnly Property InnerElementHtX(ByVal intDIndex As Short) As Double
        Get
            Return Me.InnerElementHtMx(intDIndex) / _units.HeightConversionFactor
        End Get
    End Property
    Public ReadOnly Property InnerElementHtMx(ByVal intDIndex As Short) As Double
        Get
            If Me.isInnerElementHtFx(intDIndex) Then
                Return Me._designs(intDIndex).InnerElementHeight
            Else
                ' Without a fixed inner height the inner element takes the outer element's height
                ' for the design's device.
                Return Me.ElementHtMx(intDIndex, Me.intDeviceIDx(intDIndex))
            End If
        End Get
    End Property
    Public ReadOnly Property isInnerElementHtFx(ByVal intDIndex As Short) As Boolean
        Get
            Return Me._designs(intDIndex).IsInnerElementHeightFixed
        End Get
    End Property


    ''' <summary>
    ''' Element OD is displayed with the tower-diameter factor, so both follow the same length unit
    ''' setting.
    ''' </summary>
    Public ReadOnly Property ElementODx(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            Return Me.ElementODMx(intDIndex, intDevID) / _units.TwrDiaConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Device ID agu(2) gets its own default; any other device gets one of two defaults, chosen by
    ''' isICStyle.
    ''' </summary>
    Public ReadOnly Property DefaultElementODIn(ByVal intDevID As Short) As Double
        Get
            If intDevID = App.ConstantLookup.agu(2) Then
                Return App.ConstantLookup.agy(492)
            Else
                If Me.isICStyle(intDevID) Then
                    Return App.ConstantLookup.agy(645)
                Else
                    Return App.ConstantLookup.agy(646)
                End If
            End If
        End Get
    End Property
    Public ReadOnly Property ElementODInx(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            Return Me.ElementODMx(intDIndex, intDevID) / _units.MtoInCFac
        End Get
    End Property


    Public ReadOnly Property isElementODFx(ByVal intDIndex As Short) As Boolean
        Get
            Return Me._designs(intDIndex).IsElementOdFixed
        End Get
    End Property

    Public ReadOnly Property InnerElementODx(ByVal intDIndex As Short) As Double
        Get
            Return Me.InnerElementODMx(intDIndex) / _units.TwrDiaConversionFactor
        End Get
    End Property

    Public ReadOnly Property isInnerElementODFx(ByVal intDIndex As Short) As Boolean
        Get
            Return Me._designs(intDIndex).IsInnerElementOdFixed
        End Get
    End Property
    ''' <summary>
    ''' Both thickness views divide BedThickMx by a factor; the fixed flag is read inside
    ''' BedThickMx, not here.
    ''' </summary>
    Public ReadOnly Property BedThickX(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            Return Me.BedThickMx(intDIndex, intDevID) / _units.SmallDimConversionFactor
        End Get
    End Property
    Public ReadOnly Property BedThickInX(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            Return Me.BedThickMx(intDIndex, intDevID) / _units.MtoInCFac
        End Get
    End Property
    Public ReadOnly Property isBedThickFx(ByVal intDIndex As Short) As Boolean
        Get
            ' As with density, only EffClass agu(63) reports a fixed thickness; other classes
            ' return False.
            Select Case Me.EffClass(intDIndex)
                Case App.ConstantLookup.agu(63)
                    Return Me._designs(intDIndex).IsBedThicknessFixed
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Because isFiberDiaFx is False for every class other than agu(63), those designs always get
    ''' DefaultFiberDia, even if a fiber diameter was stored.
    ''' </summary>
    Public ReadOnly Property FiberDiaX(ByVal intDIndex As Short, ByVal intDevID As Short) As Double
        Get
            If Me.isFiberDiaFx(intDIndex) Then
                Return Me._designs(intDIndex).FiberDiameter
            Else
                Return Me.DefaultFiberDia(intDevID)
            End If
        End Get
    End Property
    Public ReadOnly Property isFiberDiaFx(ByVal intIndex As Short) As Boolean
        Get
            Select Case Me.EffClass(intIndex)
                Case App.ConstantLookup.agu(63)
                    Return Me._designs(intIndex).IsFiberDiameterFixed
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Pressure drop is stored once in _values; DP divides it by the absolute pressure-drop factor
    ''' for display, and DPinW uses the inch-of-water factor.
    ''' </summary>
    Public ReadOnly Property DP(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).PressureDrop / _units.AbsPDropConversionFactor
        End Get
    End Property
    Public Property DPinW(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).PressureDrop / _units.mmHgtoInWCFac
        End Get
        Set(ByVal Value As Double)
            ' Multiplying here undoes the division in the getter, so a value written through DPinW
            ' reads back unchanged from DPinW.
            Me._values(intIndex).PressureDrop = Value * _units.mmHgtoInWCFac
        End Set
    End Property
    ''' <summary>
    ''' Converts without touching stored state, and gives the same number DP would return after
    ''' DPinW was set to DPInW. For example, if both factors were 2, an input of 10 gives 10 * 2 / 2
    ''' = 10.
    ''' </summary>
    Public Function DPFromInWToCurrentUnits(ByVal DPInW As Double) As Double
        Return DPInW * _units.mmHgtoInWCFac / _units.AbsPDropConversionFactor
    End Function
    ''' <summary>
    ''' EffAreaFt2 and EffArea share one stored area and differ only in the factor they divide by.
    ''' </summary>
    Public Property EffAreaFt2(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).EffArea / _units.M2toFt2CFac
        End Get
        Set(ByVal Value As Double)
            Me._values(intIndex).EffArea = Value * _units.M2toFt2CFac
        End Set
    End Property

    Public ReadOnly Property EffArea(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).EffArea / _units.AreaConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Reads as stored / MtoFtCFac * agy(636); the setter applies the inverse, stored = value *
    ''' MtoFtCFac / agy(636), so the pair round-trips exactly.
    ''' </summary>
    Public Property FBVelFtMin1(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).FbVelocity / _units.MtoFtCFac * App.ConstantLookup.agy(636)
        End Get
        Set(ByVal Value As Double)
            Me._values(intIndex).FbVelocity = Value * _units.MtoFtCFac / App.ConstantLookup.agy(636)
        End Set
    End Property

    ''' <summary>
    ''' This view and FBVelMS read the same stored velocity; FBVelMS applies no factor at all.
    ''' </summary>
    Public ReadOnly Property FBVel(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).FbVelocity / _units.VelocityConversionFactor
        End Get
    End Property

    Public ReadOnly Property FBVelMS(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).FbVelocity
        End Get
    End Property

    ''' <summary>
    ''' Each gas velocity comes as a pair: the FtS property converts through MtoFtCFac both ways,
    ''' and the plain getter divides by VelocityConversionFactor for display.
    ''' </summary>
    Public Property GasVelAFtS(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).GasVelocityA / _units.MtoFtCFac
        End Get
        Set(ByVal Value As Double)
            Me._values(intIndex).GasVelocityA = Value * _units.MtoFtCFac
        End Set
    End Property
    Public ReadOnly Property GasVelA(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).GasVelocityA / _units.VelocityConversionFactor
        End Get
    End Property
    Public Property GasVelOOuterFtS(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).GasVelocityOuter / _units.MtoFtCFac
        End Get
        Set(ByVal Value As Double)
            Me._values(intIndex).GasVelocityOuter = Value * _units.MtoFtCFac
        End Set
    End Property

    Public ReadOnly Property GasVelOOuter(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).GasVelocityOuter / _units.VelocityConversionFactor
        End Get
    End Property
    Public Property GasVelOInnerFtS(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).GasVelocityInner / _units.MtoFtCFac
        End Get
        Set(ByVal Value As Double)
            Me._values(intIndex).GasVelocityInner = Value * _units.MtoFtCFac
        End Set
    End Property
    Public ReadOnly Property GasVelOInner(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).GasVelocityInner / _units.VelocityConversionFactor
        End Get
    End Property
    Public Property GasVelOGlobalFtS(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).GasVelocityGlobal / _units.MtoFtCFac
        End Get
        Set(ByVal Value As Double)
            Me._values(intIndex).GasVelocityGlobal = Value * _units.MtoFtCFac
        End Set
    End Property

    Public ReadOnly Property GasVelOGlobal(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).GasVelocityGlobal / _units.VelocityConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' The Eng pairs scale through the constant agy(638) rather than through _units; the matching
    ''' display getters divide by FFactorConversionFactor instead.
    ''' </summary>
    Public Property FSVelOutEng(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).FsVelocityOut / App.ConstantLookup.agy(638)
        End Get
        Set(ByVal Value As Double)
            Me._values(intIndex).FsVelocityOut = Value * App.ConstantLookup.agy(638)
        End Set
    End Property

    ''' <summary>
    ''' Reads the same stored value as FSVelOutEng, but divides by FFactorConversionFactor.
    ''' </summary>
    Public ReadOnly Property FSVelOut(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).FsVelocityOut / _units.FFactorConversionFactor
        End Get
    End Property
    Public Property FSVelOutInnerEng(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).FsVelocityOutInner / App.ConstantLookup.agy(638)
        End Get
        Set(ByVal Value As Double)
            Me._values(intIndex).FsVelocityOutInner = Value * App.ConstantLookup.agy(638)
        End Set
    End Property

    Public ReadOnly Property FSVelOutInner(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).FsVelocityOutInner / _units.FFactorConversionFactor
        End Get
    End Property
    Public Property FSFBVelEng(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).FsFbVelocity / App.ConstantLookup.agy(638)
        End Get
        Set(ByVal Value As Double)
            Me._values(intIndex).FsFbVelocity = Value * App.ConstantLookup.agy(638)
        End Set
    End Property

    Public ReadOnly Property FSFBVel(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).FsFbVelocity / _units.FFactorConversionFactor
        End Get
    End Property

    ''' <summary>
    ''' Read-only here, so this flag is changed only through whatever fills the record, such as
    ''' CopyFBEDDesign.
    ''' </summary>
    Public ReadOnly Property isConcentricX(ByVal intDIndex As Short) As Boolean
        Get
            Return Me._designs(intDIndex).IsConcentric
        End Get
    End Property

    Public Property isForwardFlowX(ByVal intDIndex As Short) As Boolean
        Get
            Return Me._designs(intDIndex).IsForwardFlow
        End Get
        Set(ByVal Value As Boolean)
            ' Writes and raises Calculate only when the value actually changes, so setting the
            ' same value again does not trigger a recalculation.
            If Me._designs(intDIndex).IsForwardFlow <> Value Then
                Me._designs(intDIndex).IsForwardFlow = Value
                If intDIndex = App.ConstantLookup.agu(2) Then
                    RaiseEvent Calculate()
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' The five droplet-diameter results are stored and returned as given, with no unit conversion.
    ''' </summary>
    Public Property DiamAt100Mic(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).Diameter100Micron
        End Get
        Set(ByVal Value As Double)
            Me._values(intIndex).Diameter100Micron = Value
        End Set
    End Property

    Public Property DiamAt99Mic(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).Diameter99Micron
        End Get
        Set(ByVal Value As Double)
            Me._values(intIndex).Diameter99Micron = Value
        End Set
    End Property

    Public Property DiamAt90Mic(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).Diameter90Micron
        End Get
        Set(ByVal Value As Double)
            Me._values(intIndex).Diameter90Micron = Value
        End Set
    End Property

    Public Property DiamAt50Mic(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).Diameter50Micron
        End Get
        Set(ByVal Value As Double)
            Me._values(intIndex).Diameter50Micron = Value
        End Set
    End Property

    Public Property DiamAt10Mic(ByVal intIndex As Short) As Double
        Get
            Return Me._values(intIndex).Diameter10Micron
        End Get
        Set(ByVal Value As Double)
            Me._values(intIndex).Diameter10Micron = Value
        End Set
    End Property

    ''' <summary>
    ''' A source index below agu(2) copies nothing; it only sets the working slot's pressure drop to
    ''' agy(492) and leaves every design record unchanged.
    ''' </summary>
    Public Sub CopyDesign(ByVal intFrom As Short, ByVal intTo As Short)

        If intFrom < App.ConstantLookup.agu(2) Then
            Me._values(App.ConstantLookup.agu(2)).PressureDrop = App.ConstantLookup.agy(492)
            Exit Sub
        End If

        ' The whole record move is handed to CopyFBEDDesign, source first and destination second.
        Me.CopyFBEDDesign(Me._designs(intFrom), Me._designs(intTo))

    End Sub

    ''' <summary>
    ''' Saves the working slot under a name. If the working design still carries the name from
    ''' string table entry 24227, a new slot is created; otherwise the first saved design named
    ''' strOldDesignName is overwritten.
    ''' </summary>
    Public Sub SaveDesign(ByVal strOldDesignName As String, ByVal strNewDesignName As String)

        Dim intTDIndex As Short
        Dim blnFound As Boolean

        If Me._designs(App.ConstantLookup.agu(2)).DesignName = App.StringTable.agu(24227) Then

            ' Once intTotalDesigns is above agu(45), the user is told and nothing is saved.
            If Me.intTotalDesigns > App.ConstantLookup.agu(45) Then
                MsgBox(App.StringTable.agu(24223), App.ConstantLookup.agu(2), Nothing)
                Exit Sub
            End If

            ' InitFbedDesign runs before the name is assigned and before the copy, and the copy's
            ' destination index is read from intTotalDesigns only after that call.
            Me.InitFbedDesign(strNewDesignName)

            ' Renaming the working slot before the copy makes the saved copy carry the new name as
            ' well.
            Me._designs(App.ConstantLookup.agu(2)).DesignName = strNewDesignName

            Me.CopyFBEDDesign(Me._designs(App.ConstantLookup.agu(2)), Me._designs(Me.intTotalDesigns))

            Exit Sub
        End If

        ' Scans the saved slots in order. If two slots share the old name, only the first is
        ' overwritten; if none matches, nothing is saved.
        For intTDIndex = App.ConstantLookup.agu(3) To Me.intTotalDesigns Step App.ConstantLookup.agu(3)

            blnFound = Me._designs(intTDIndex).DesignName = strOldDesignName
            If blnFound Then
                ' Here the working slot is the source, so its current inputs replace the matching
                ' saved record.
                Me.CopyFBEDDesign(Me._designs(App.ConstantLookup.agu(2)), Me._designs(intTDIndex))

                Exit For

            End If

        Next

    End Sub


    ''' <summary>
    ''' Tower diameter and mist load are stored and returned as given, with no conversion.
    ''' </summary>
    Public Property TwrDiaM(ByVal intDIndex As Short) As Double
        Get
            Return Me._designs(intDIndex).TowerDiameter
        End Get
        Set(ByVal Value As Double)
            Me._designs(intDIndex).TowerDiameter = Value
        End Set
    End Property


    Public Property MistLoadMgM3(ByVal intDIndex As Short) As Double
        Get
            Return Me._designs(intDIndex).MistLoad
        End Get
        Set(ByVal Value As Double)
            Me._designs(intDIndex).MistLoad = Value
        End Set
    End Property

    ' Calculated during a run. Do not save.
    Public ReadOnly Property DrainPipeLengthIn(ByVal intIndex As Short, ByVal LiqDensLbFt3 As Double) As Double
        Get
            ' Scales with pressure drop and inversely with liquid density: doubling LiqDensLbFt3
            ' halves the length. A density of zero gives Infinity, because Double division does
            ' not throw.
            Return App.ConstantLookup.agy(69) * Me.DPinW(intIndex) * (App.ConstantLookup.agy(603) / LiqDensLbFt3)
        End Get
    End Property

    Public ReadOnly Property DrainPipeLength(ByVal intIndex As Short, ByVal LiqDensLbFt3 As Double) As Double
        Get
            ' MtoInCFac turns the length in inches back into the base unit before it is divided by
            ' the display length factor.
            Return Me.DrainPipeLengthIn(intIndex, LiqDensLbFt3) * _units.MtoInCFac / _units.LengthConversionFactor
        End Get
    End Property
    Public ReadOnly Property SealCupVolume(ByVal intIndex As Short, ByVal LiqDensLbFt3 As Double) As Double
        Get
            Return Me.SealCupVolumeM3(intIndex, LiqDensLbFt3) / _units.VolumeConversionFactor
        End Get
    End Property
    Public ReadOnly Property SealCupVolumeM3(ByVal intIndex As Short, ByVal LiqDensLbFt3 As Double) As Double
        Get
            ' Derived from the drain pipe length in inches, multiplied by agy(1402) and by
            ' MtoInCFac raised to the power agy(21), so this value and SealCupVolume change with
            ' pressure drop and liquid density exactly as the drain length does.
            Return Me.DrainPipeLengthIn(intIndex, LiqDensLbFt3) * App.ConstantLookup.agy(1402) * System.Math.Pow(_units.MtoInCFac, App.ConstantLookup.agy(21))
        End Get
    End Property

    ''' <summary>
    ''' SaveDesign matches saved designs by this exact string, so renaming a slot changes which slot
    ''' a later save overwrites.
    ''' </summary>
    Public Property strDesignName(ByVal intDIndex As Short) As String
        Get
            Return Me._designs(intDIndex).DesignName
        End Get
        Set(ByVal value As String)
            Me._designs(intDIndex).DesignName = value
        End Set
    End Property
    Public Property intOldDesignID(ByVal intDIndex As Short) As Short
        Get
            Return Me._designs(intDIndex).OldDesignId
        End Get

        Set(ByVal Value As Short)
            Me._designs(intDIndex).OldDesignId = Value
        End Set
    End Property

    ''' <summary>
    ''' The highest saved design index; SaveDesign scans up to it and compares it against agu(45) to
    ''' limit new saves.
    ''' </summary>
    Private _totalDesigns As Short
    ''' <summary>
    ''' The setter accepts any value without checks; the loops and copies that read it index
    ''' _designs directly.
    ''' </summary>
    Public Property intTotalDesigns() As Short
        Get
            Return _totalDesigns
        End Get
        Set(ByVal Value As Short)
            _totalDesigns = Value
        End Set
    End Property

    ''' <summary>
    ''' The selection and ID properties below store and return raw record fields, with no side
    ''' effects and no events.
    ''' </summary>
    Public Property isSelectionByApplication(ByVal intDIndex As Short) As Boolean
        Get
            Return Me._designs(intDIndex).IsSelectionByApplication
        End Get
        Set(ByVal value As Boolean)
            Me._designs(intDIndex).IsSelectionByApplication = value
        End Set
    End Property

    Public Property intServiceIDx(ByVal intDIndex As Short) As Short
        Get
            Return Me._designs(intDIndex).ServiceId
        End Get
        Set(ByVal Value As Short)
            Me._designs(intDIndex).ServiceId = Value
        End Set
    End Property
    Public Property intApplicationIDx(ByVal intDIndex As Short) As Short
        Get
            Return Me._designs(intDIndex).ApplicationId
        End Get
        Set(ByVal Value As Short)
            Me._designs(intDIndex).ApplicationId = Value
        End Set
    End Property

    Public Property intApplicationOptionIDx(ByVal intDIndex As Short) As Short
        Get
            Return Me._designs(intDIndex).ApplicationOptionId
        End Get
        Set(ByVal Value As Short)
            Me._designs(intDIndex).ApplicationOptionId = Value
        End Set
    End Property

    Public Property isImpactionCylinder(ByVal intDIndex As Short) As Boolean
        Get
            Return Me._designs(intDIndex).IsImpactionCylinder
        End Get
        Set(ByVal value As Boolean)
            Me._designs(intDIndex).IsImpactionCylinder = value
        End Set
    End Property
    ''' <summary>
    ''' The setter trims spaces at both ends, so padded input is saved without them; the getter
    ''' returns the line as stored.
    ''' </summary>
    Public Property DesignNoteLine(ByVal intDIndex As Short, ByVal intIndex As Short) As String
        Get
            Return Me._designs(intDIndex).DesignNotes(intIndex)
        End Get
        Set(ByVal value As String)
            Me._designs(intDIndex).DesignNotes(intIndex) = Trim(value)
        End Set
    End Property
    ''' <summary>
    ''' Returns agu(3) as soon as any note line from agu(2) to agu(9) is non-empty; otherwise it
    ''' returns agu(2). Either constant is converted to Boolean on return.
    ''' </summary>
    Public Function isDesignNote(ByVal intDIndex As Short) As Boolean
        Dim intIndex As Short
        For intIndex = App.ConstantLookup.agu(2) To App.ConstantLookup.agu(9)
            ' In Visual Basic, Nothing compares equal to an empty string, so a line that was never
            ' set counts as empty here.
            Select Case Me.DesignNoteLine(intDIndex, intIndex)

                Case Is <> ""
                    Return App.ConstantLookup.agu(3)
            End Select
        Next
        Return App.ConstantLookup.agu(2)
    End Function
End Class
End Namespace
