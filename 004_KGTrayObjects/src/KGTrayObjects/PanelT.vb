' Part of the Panel class that holds its layout inputs: unit count, unit density, pitch, row
' pitch, base pitch and rows per path. Each of these is a FlaggedValue, which pairs a Value with
' an IsFixed flag. Direct setters such as UnitsSetFP and PitchFPM store a positive value, mark it
' or a related value fixed depending on ks, kr and fo, and clear other flags. The Set* writers
' store a value only while its flag is clear, so they never overwrite a fixed entry. Lengths are
' kept in metres and densities per square metre, and getters convert them through m_Convert
' factors.
Imports AlleRio
Imports VelteRio

Namespace KGTrayObjects
Partial Public Class Panel

    Dim clsTray As TrayFunc

    ''' <summary>
    ''' Chord1Lgt is its only reader here, and while it is 0 or negative that property returns 0.
    ''' </summary>
    Private mvarTwrDia As Double
    ''' <summary>
    ''' The Set* writers below test IsFixed before writing, but the direct setters write whatever
    ''' the flag says.
    ''' </summary>
    Private mvarNoOfRowsPerPathFP As FlaggedValue
    Private mvarUnitsFP As FlaggedValue
    Private mvarUnitsDensFP As FlaggedValue
    Private mvarPitchFP As FlaggedValue
    ''' <summary>
    ''' Written only by SetGlobalPitchFP, and only when the pitch is not fixed.
    ''' </summary>
    Private kb As Boolean
    Private mvarRowPitchFP As FlaggedValue
    Private mvarBasePitchFP As FlaggedValue
    ''' <summary>
    ''' go backs WallDistanceM and an backs pctHeavys; both stay 0 until set.
    ''' </summary>
    Private go, an As Double
    ''' <summary>
    ''' Back TValveAreaRatio, HydrDiaIn, UnitOpAreaFt2 and ValveEqDiaIn, which store and return
    ''' values without any conversion or checks.
    ''' </summary>
    Private lc, ld, le, lf As Double
    Private mvarisProvalve As Boolean

    Public ReadOnly Property Chord1Lgt() As Double
        Get
            ' The length is 0 unless both WidthM and mvarTwrDia are positive. Both tests are always
            ' evaluated, because And does not short-circuit.
            If WidthM > 0 And mvarTwrDia > 0 Then
                ' SgmLgtCalc receives the stored diameter, EtoWDistM and the current
                ' WallDistanceM, and its result is returned unchanged.
                Return clsTray.SgmLgtCalc(mvarTwrDia, EtoWDistM, Me.WallDistanceM)
            Else
                Return 0
            End If
        End Get
    End Property

    Public Property WallDistanceM As Double
        Get
            Return go
        End Get
        Set(value As Double)
            go = value
        End Set
    End Property

    Public WriteOnly Property pctHeavysSet As Double
        Set(value As Double)
            ' lcl is True only when 0 <= value <= 6. For 7, value <= 6 is False, so lcl is False
            ' and an keeps its old value. NaN fails both comparisons and is rejected the same way.
            Dim lcl As Boolean = (Not (value >= 0)) = False And (Not (value <= 6)) = False
            If lcl = False Then Exit Property
            an = value
        End Set
    End Property

    Public ReadOnly Property pctHeavys As Double
        Get
            Return an
        End Get
    End Property

    Public Property TValveAreaRatio As Double
        Get
            Return lc
        End Get
        Set(value As Double)
            lc = value
        End Set
    End Property

    Public Property HydrDiaIn As Double
        Get
            Return ld
        End Get
        Set(value As Double)
            ld = value
        End Set
    End Property

    Public Property UnitOpAreaFt2 As Double
        Get
            Return le
        End Get
        Set(value As Double)
            le = value
        End Set
    End Property

    Public Property ValveEqDiaIn As Double
        Get
            Return lf
        End Get
        Set(value As Double)
            lf = value
        End Set
    End Property

    Public Property isProvalve As Boolean
        Get
            Return mvarisProvalve
        End Get
        Set(value As Boolean)
            mvarisProvalve = value
        End Set
    End Property

    Public ReadOnly Property UnitsFP As Double
        Get
            Return (mvarUnitsFP.Value)
        End Get
    End Property

    Public WriteOnly Property UnitsSetFP As Double
        Set(value As Double)
            Dim lcl As Boolean
            ' Only a positive count is stored. Zero or a negative count clears the fixed flag and
            ' keeps the old count.
            If value > 0 = True Then
                Select Case True
                    ' True when ks is off, or when ks and kr are both on. In that case the count
                    ' itself is marked fixed. Otherwise the count is stored without its fixed
                    ' flag, and the pitch (mvarPitchFP) is fixed in its place.
                    Case (ks = False) Or (ks And kr = True)
                        lcl = True
                    Case Else
                        lcl = False
                End Select
                If lcl = True Then
                    mvarUnitsFP.IsFixed = True
                Else
                    ' ji and e lose their fixed flags, and kl is fixed unless fo is set. The pitch
                    ' is then fixed so it is held in place of the count.
                    If ji.IsFixed = True Then ji.IsFixed = False
                    If e.IsFixed = True Then e.IsFixed = False
                    If fo = False Then kl.IsFixed = True
                    mvarPitchFP.IsFixed = True
                End If
                ' Clearing the density flag in both positive branches lets SetUnitsDensFP
                ' overwrite the density afterwards.
                mvarUnitsDensFP.IsFixed = False
            Else
                mvarUnitsFP.IsFixed = False
                Exit Property
            End If
            mvarUnitsFP.Value = value
        End Set
    End Property

    Public WriteOnly Property SetUnitsFP As Double
        Set(value As Double)
            ' A count fixed through UnitsSetFP or isUnitsFPF makes this writer do nothing.
            Dim lcl As Boolean = (mvarUnitsFP.IsFixed = True)
            If lcl = True Then Exit Property
            mvarUnitsFP.Value = value
        End Set
    End Property

    Public Property isUnitsFPF As Boolean
        Get
            Return (mvarUnitsFP.IsFixed)
        End Get
        Set(value As Boolean)
            mvarUnitsFP.IsFixed = value
        End Set
    End Property

    Public ReadOnly Property UnitsDensFP As Double
        Get
            ' mvarUnitsDensFP.Value is held per square metre. Dividing by
            ' UnitDensityConversionFactor gives the density in the factor's unit.
            Return (mvarUnitsDensFP.Value / m_Convert.UnitDensityConversionFactor)
        End Get
    End Property

    Public ReadOnly Property UnitsDensFPpSqFt As Double
        Get
            ' The density factor cancels out, so this is mvarUnitsDensFP.Value times M2toFt2CFac. mvarUnitsDensFP.Value holds the
            ' density per square metre.
            Return UnitsDensFP * m_Convert.UnitDensityConversionFactor * m_Convert.M2toFt2CFac

        End Get
    End Property

    Public ReadOnly Property UnitsDensFPpM2 As Double
        Get
            Return (mvarUnitsDensFP.Value)
        End Get
    End Property

    Public WriteOnly Property SetUnitsDensFP As Double
        Set(value As Double)
            Dim lcl As Boolean
            lcl = (mvarUnitsDensFP.IsFixed = True)
            If lcl = True Then Exit Property
            mvarUnitsDensFP.Value = value
        End Set
    End Property

    Public Property isUnitsDensFPF As Boolean
        Get
            Return mvarUnitsDensFP.IsFixed
        End Get
        Set(value As Boolean)
            mvarUnitsDensFP.IsFixed = value
        End Set
    End Property

    Public ReadOnly Property PitchFP As Double
        Get
            ' Only a division is applied, so the stored pitch stays in metres whichever unit is
            ' read.
            Return (PitchFPM / m_Convert.SmallDimConversionFactor)
        End Get
    End Property

    Public ReadOnly Property PitchFPIn As Double
        Get
            Return (PitchFPM / m_Convert.MtoInCFac)
        End Get
    End Property

    Public Property PitchFPM As Double
        Get
            Return mvarPitchFP.Value
        End Get
        Set(value As Double)
            Dim lcl, lcl2, lcl3 As Boolean
            ' This follows the same ks/kr rule as UnitsSetFP. Here, though, the else branch fixes
            ' f rather than kl and fixes neither the pitch nor the count.
            If value > 0 = True Then
                Select Case True
                    Case (ks = False) Or (ks And kr = True)
                        lcl = True
                    Case Else
                        lcl = False
                End Select
                If lcl = True Then
                    mvarPitchFP.IsFixed = True
                Else
                    lcl2 = (fo = True)
                    If lcl2 = True Then
                        lcl3 = True
                    Else
                        lcl3 = False
                    End If
                    If lcl3 = False Then f.IsFixed = True
                    If ji.IsFixed = True Then ji.IsFixed = False
                    If e.IsFixed = True Then e.IsFixed = False
                End If
            Else
                ' A zero or negative pitch fixes kl and leaves the pitch value and its flag
                ' unchanged.
                kl.IsFixed = True
                Exit Property
            End If
            mvarPitchFP.Value = value
        End Set
    End Property

    Public WriteOnly Property SetGlobalPitchFP As Double
        Set(value As Double)
            ' When the pitch is fixed, both mvarPitchFP.Value and kb keep their old values.
            Dim lcl As Boolean = (mvarPitchFP.IsFixed = False)
            Dim lcl2 As Boolean
            If lcl = False Then Exit Property
            lcl2 = (value > 0)
            If lcl2 = True Then
                ' kb records whether the last global pitch applied was positive. A zero or
                ' negative value is still stored in mvarPitchFP.Value.
                kb = True
            Else
                kb = False
            End If
            mvarPitchFP.Value = value
        End Set
    End Property

    Public Property isPitchFPF As Boolean
        Get
            Return mvarPitchFP.IsFixed
        End Get
        Set(value As Boolean)
            mvarPitchFP.IsFixed = value
        End Set
    End Property

    Public ReadOnly Property RowPitchFP As Double
        Get
            ' Both this value and RowPitchFPIn are derived from the metre value in mvarRowPitchFP.
            Return (RowPitchFPM / m_Convert.SmallDimConversionFactor)
        End Get
    End Property

    Public WriteOnly Property SetRowPitchFP As Double
        Set(value As Double)
            Dim lcl As Boolean = (mvarRowPitchFP.IsFixed = True)
            If lcl = True Then Exit Property
            mvarRowPitchFP.Value = value
        End Set
    End Property
    Public Property RowPitchFPIn As Double
        Get
            Return (RowPitchFPM / m_Convert.MtoInCFac)
        End Get
        Set(ByVal Value As Double)
            ' Inches are multiplied by MtoInCFac, which is the factor the getter divides by, so
            ' the result is stored in metres. Unlike RowPitchFPM, this skips the sign check and
            ' leaves ji and e alone.
            If mvarRowPitchFP.IsFixed = False Then mvarRowPitchFP.Value = Value * m_Convert.MtoInCFac
        End Set
    End Property

    Public Property RowPitchFPM As Double
        Get
            Return mvarRowPitchFP.Value
        End Get
        Set(value As Double)
            ' Both branches reset ji.IsFixed and e.IsFixed. A zero or negative value marks mvarRowPitchFP fixed and
            ' leaves the old row pitch in place.
            If value > 0 = True Then
                mvarRowPitchFP.Value = value
                ' Assigning Nothing to a Boolean gives False, so this clears the fixed flags of ji
                ' and e. The positive branch writes even when mvarRowPitchFP is fixed and does not
                ' touch its flag.
                ji.IsFixed = Nothing
                e.IsFixed = Nothing
            Else
                mvarRowPitchFP.IsFixed = True
                ji.IsFixed = Nothing
                e.IsFixed = Nothing
            End If
        End Set
    End Property

    Public Property isRowPitchFPF As Boolean
        Get
            Return mvarRowPitchFP.IsFixed
        End Get
        Set(value As Boolean)
            mvarRowPitchFP.IsFixed = value
        End Set
    End Property

    Public ReadOnly Property BasePitchFP As Double
        Get
            ' This divides the metre value by SmallDimConversionFactor, as PitchFP and RowPitchFP
            ' do.
            Return (BasePitchFPM / m_Convert.SmallDimConversionFactor)
        End Get
    End Property

    Public Property BasePitchFPIn As Double
        Get
            Return (BasePitchFPM / m_Convert.MtoInCFac)
        End Get
        Set(value As Double)
            ' A fixed base pitch ignores new input, with no sign check on what is accepted.
            Dim lcl As Boolean = (mvarBasePitchFP.IsFixed = True)
            If lcl = True Then Exit Property
            ' Inches are converted with the same factor the getter divides by, so mvarBasePitchFP.Value holds
            ' metres.
            mvarBasePitchFP.Value = value * m_Convert.MtoInCFac
        End Set
    End Property

    Public Property isBasePitchFPF As Boolean
        Get
            Return mvarBasePitchFP.IsFixed
        End Get
        Set(value As Boolean)
            mvarBasePitchFP.IsFixed = value
        End Set
    End Property

    Public WriteOnly Property SetNoOfRowsPerPathFP As Double
        Set(value As Double)
            ' The row count is stored as a Double and is only written while its flag is clear.
            Dim lcl As Boolean = (mvarNoOfRowsPerPathFP.IsFixed = True)
            If lcl = True Then Exit Property
            mvarNoOfRowsPerPathFP.Value = value
        End Set
    End Property

    Public Property isNoOfRowsPerPathFPF As Boolean
        Get
            Return mvarNoOfRowsPerPathFP.IsFixed
        End Get
        Set(value As Boolean)
            mvarNoOfRowsPerPathFP.IsFixed = value
        End Set
    End Property


End Class
End Namespace 'KGTrayObjects
