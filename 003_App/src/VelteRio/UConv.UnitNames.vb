Option Compare Text

Imports KGTools
Imports KGTools.Tasks
Imports App.Binding

Namespace VelteRio
Partial Public Class UConv

    ''' <summary>
    ''' The delegate carries no arguments, so handlers receive no unit data from the event itself.
    ''' </summary>
    Public Delegate Sub ChangeUnitsEventHandler()

#Region "Traditional Conversion Factor Assignments "

    ''' <summary>
    ''' The getter returns the _mmHgPerInWater field as stored, with no arithmetic. The property is
    ''' read-only, so the factor changes only where that field is assigned elsewhere in the class.
    ''' </summary>
    Public ReadOnly Property mmHgtoInWCFac() As Double
        Get
            Return _mmHgPerInWater
        End Get
    End Property

    ''' <summary>
    ''' This follows the same pattern as mmHgtoInWCFac: every read returns the backing field
    ''' unchanged, and callers multiply or divide by it themselves.
    ''' </summary>
    Public ReadOnly Property mmHgtokPaCFac() As Double
        Get
            Return _mmHgPerKPa
        End Get
    End Property

    ''' <summary>
    ''' _mmHgPerPsi is returned as stored. A read has no side effect, so repeated reads give the
    ''' same value until the field is reassigned.
    ''' </summary>
    Public ReadOnly Property mmHgtoPsiaCFac() As Double
        Get
            Return _mmHgPerPsi
        End Get
    End Property

    ''' <summary>
    ''' The property takes a parameter, so callers read it as PDropmmHgCfac(density), and it is
    ''' recomputed on every read with nothing cached. It multiplies two other conversion factors of
    ''' this class and divides by a looked-up constant times the density. The sign of the density is
    ''' not checked, so a negative density gives a negative factor.
    ''' </summary>
    Public ReadOnly Property PDropmmHgCfac(ByVal LiqDensKgM3 As Double) As Double
        Get
            ' The factor is inverse in density: doubling LiqDensKgM3 halves it. A density of 0
            ' makes Double division return Infinity, or NaN when the numerator is also 0, rather
            ' than throwing.
            Return MtoInCFac * KgM3toLbFt3CFac / (ConstantLookup.LookupDouble(178) * LiqDensKgM3)
        End Get
    End Property

    ''' <summary>
    ''' This is another stored factor, returned unchanged. Unlike the two currency properties below,
    ''' it does not read the user settings.
    ''' </summary>
    Public ReadOnly Property KcaltoKJCFac() As Double
        Get
            Return _kcalPerKJ
        End Get
    End Property

    ''' <summary>
    ''' The value comes from the settings store, not from a field, so two reads can differ if the
    ''' setting is saved between them. With three arguments, GetSetting takes them as application
    ''' name, section and key, all of which come from ResourceStrings here.
    ''' </summary>
    Public ReadOnly Property PoundToEuro() As Double
        Get
            ' GetSetting reads the per-user Visual Basic program settings and returns the third
            ' argument when the key is missing. Val parses only the leading number, always with a
            ' period as decimal separator whatever the culture, and gives 0 for text that does not
            ' start with a number. The setting is read on every access, so a saved change applies
            ' at once.
            PoundToEuro = Val(GetSetting(ResourceStrings.LookupString(15525), ResourceStrings.LookupString(15571), ResourceStrings.LookupString(15573)))
        End Get
    End Property

    ''' <summary>
    ''' This rate uses its own application, section and key strings, separate from PoundToEuro's.
    ''' The two rates are therefore stored and changed independently.
    ''' </summary>
    Public ReadOnly Property USDToEuro() As Double
        Get
            ' The same rules as PoundToEuro apply: the default comes from the third argument, Val
            ' parsing is culture-independent, and non-numeric text gives 0.
            USDToEuro = Val(GetSetting(ResourceStrings.LookupString(15588), ResourceStrings.LookupString(786), ResourceStrings.LookupString(788)))
        End Get
    End Property

#End Region

#Region "Form Activation Routine "

    'This sub will be called by the host application when user selects to modify the preferences
    Public Sub ActivateCustomUnitsForm(ByVal StrEqType As String)
        ' Visibility is set in two passes: a baseline for every control, then overrides for the
        ' equipment type. The baseline must come first so that, if UnitsForm returns the same
        ' instance again, no control keeps the state an earlier equipment type gave it.
        Dim frm As frmUnits
        ' The form is made on first use; that connects its SetCustomUnits event to ApplyFormUnits.
        If Me.UnitsForm Is Nothing Then Me.UnitsForm = New frmUnits()
        ' frm is only a shorter alias for the UnitsForm instance the class keeps. Every change
        ' below lands on that shared instance, so a later call starts from whatever state this
        ' call leaves on it.
        frm = Me.UnitsForm

        ' Every assignment inside the With acts on one form instance. The block closes only after
        ' Show, so all visibility, label text and selections are set before the form appears.
        With frm
            ' In the baseline, each control's visibility depends on whether a looked-up flag is
            ' nonzero. A label and its combo always read the same flag, so each pair shows or
            ' hides together.
            .lblCurrency.Visible = ConstantLookup.LookupInteger(1) <> 0
            .cboCurrency.Visible = ConstantLookup.LookupInteger(1) <> 0
            .lblWeight.Visible = ConstantLookup.LookupInteger(1) <> 0
            .cboWeight.Visible = ConstantLookup.LookupInteger(1) <> 0
            .lblPDrop.Visible = ConstantLookup.LookupInteger(1) <> 0
            .cboPDropPack.Visible = ConstantLookup.LookupInteger(1) <> 0
            .lblPDrop.Visible = ConstantLookup.LookupInteger(1) <> 0
            .cboPDropTray.Visible = ConstantLookup.LookupInteger(1) <> 0
            ' This text is reset before the Select so that types which set no label of their own
            ' do not keep one from an earlier call.
            .lblPDropAbs.Text = ResourceStrings.LookupString(803)
            ' cboPDropInt starts on the LookupInteger(1) flag while cboPDropAbs starts on
            ' LookupInteger(66). Only the equipment type matched at LookupString(844) swaps them.
            .cboPDropInt.Visible = ConstantLookup.LookupInteger(1) <> 0
            .cboPDropAbs.Visible = ConstantLookup.LookupInteger(66) <> 0
            ' The head, hot pressure-drop and per-length pairs all share the LookupInteger(1)
            ' baseline. Only the LookupString(844) case moves them to the other flag.
            .lblHead.Visible = ConstantLookup.LookupInteger(1) <> 0
            .cboHead.Visible = ConstantLookup.LookupInteger(1) <> 0
            .lblPDropHot.Visible = ConstantLookup.LookupInteger(1) <> 0
            .cboPDropHot.Visible = ConstantLookup.LookupInteger(1) <> 0
            .lblPDropPerLgt.Visible = ConstantLookup.LookupInteger(1) <> 0
            .cboPDropPerLgt.Visible = ConstantLookup.LookupInteger(1) <> 0
            ' The lblSpecMassRate/cboMassRatePerArea pair begins on the LookupInteger(66) flag,
            ' and the lblMixedVolRate/cboTotalVolRate pair on LookupInteger(1).
            .lblSpecMassRate.Visible = ConstantLookup.LookupInteger(66) <> 0
            .cboMassRatePerArea.Visible = ConstantLookup.LookupInteger(66) <> 0
            .lblMixedVolRate.Visible = ConstantLookup.LookupInteger(1) <> 0
            .cboTotalVolRate.Visible = ConstantLookup.LookupInteger(1) <> 0
            ' Option Compare Text makes these string matches case-insensitive. The first matching
            ' case wins, and an unmatched type keeps the baseline set above.
            Select Case StrEqType
                ' The Case expressions are evaluated in order until one equals StrEqType, so the
                ' later resource lookups are skipped once a case matches. This type changes only
                ' the currency and weight pairs and leaves the lblPDropAbs text at its reset
                ' value.
                Case ResourceStrings.LookupString(861)
                    .lblCurrency.Visible = ConstantLookup.LookupInteger(66) <> 0
                    .cboCurrency.Visible = ConstantLookup.LookupInteger(66) <> 0
                    .lblWeight.Visible = ConstantLookup.LookupInteger(66) <> 0
                    .cboWeight.Visible = ConstantLookup.LookupInteger(66) <> 0
                ' This type switches lblPDrop and cboPDropPack to the LookupInteger(66) flag and
                ' relabels lblPDropAbs. cboPDropTray keeps its baseline, so this case and the next
                ' never change the same combo.
                Case ResourceStrings.LookupString(854)
                    .lblPDrop.Visible = ConstantLookup.LookupInteger(66) <> 0
                    .cboPDropPack.Visible = ConstantLookup.LookupInteger(66) <> 0
                    .lblPDropAbs.Text = ResourceStrings.LookupString(833)
                ' This case mirrors the one above, with cboPDropTray in place of cboPDropPack and
                ' a different lblPDropAbs text. lblPDrop is shared, so it takes the
                ' LookupInteger(66) flag in both cases.
                Case ResourceStrings.LookupString(843)
                    .lblPDrop.Visible = ConstantLookup.LookupInteger(66) <> 0
                    .cboPDropTray.Visible = ConstantLookup.LookupInteger(66) <> 0
                    .lblPDropAbs.Text = ResourceStrings.LookupString(875)
                ' This type changes twelve controls, the most of any case. It does not touch the
                ' lblPDropAbs text, so that label keeps the text reset before the Select.
                Case ResourceStrings.LookupString(844)
                    ' For this type cboPDropAbs switches from the LookupInteger(66) flag to the
                    ' LookupInteger(1) flag, the reverse of its baseline.
                    .cboPDropAbs.Visible = ConstantLookup.LookupInteger(1) <> 0
                    ' cboPDropInt, the head pair, the hot pair and the per-length pair all move
                    ' from the LookupInteger(1) baseline to the LookupInteger(66) flag.
                    .cboPDropInt.Visible = ConstantLookup.LookupInteger(66) <> 0
                    .lblHead.Visible = ConstantLookup.LookupInteger(66) <> 0
                    .cboHead.Visible = ConstantLookup.LookupInteger(66) <> 0
                    .lblPDropHot.Visible = ConstantLookup.LookupInteger(66) <> 0
                    .cboPDropHot.Visible = ConstantLookup.LookupInteger(66) <> 0
                    .lblPDropPerLgt.Visible = ConstantLookup.LookupInteger(66) <> 0
                    .cboPDropPerLgt.Visible = ConstantLookup.LookupInteger(66) <> 0

                    ' These two controls also swap flags for this type, in the opposite direction
                    ' to their baseline.
                    .lblSpecMassRate.Visible = ConstantLookup.LookupInteger(1) <> 0
                    .cboMassRatePerArea.Visible = ConstantLookup.LookupInteger(1) <> 0
                    .lblMixedVolRate.Visible = ConstantLookup.LookupInteger(66) <> 0
                    .cboTotalVolRate.Visible = ConstantLookup.LookupInteger(66) <> 0
            End Select

            'set combo box to current value
            .cboMassRate.SelectedIndex = intCurrentMassRateUnitID
            ' Each stored id here and below must be -1 or less than its combo's item count.
            ' Otherwise SelectedIndex throws ArgumentOutOfRangeException and the form is never
            ' shown. Any SelectedIndexChanged handlers on the form run during these assignments,
            ' before Show.
            .cboVapDensity.SelectedIndex = intCurrentVapDensityUnitID
            ' Each of these assignments selects a combo item by position. An item's position in
            ' the combo and the unit id that strCurUnitName passes to BuildUnitName are the same
            ' stored value.
            .cboLiqDensity.SelectedIndex = intCurrentLiqDensityUnitID
            .cboVapVolumeRate.SelectedIndex = intCurrentVapVolRateUnitID
            .cboTotalVolRate.SelectedIndex = intCurrentTotalVolRateUnitID
            .cboVapStdRate.SelectedIndex = intCurrentVapStdRateUnitID
            .cboVapLoad.SelectedIndex = intCurrentVapLoadUnitID
            .cboLiqVolumeRate.SelectedIndex = intCurrentLiqVolRateUnitID
            .cboLiqLoad.SelectedIndex = intCurrentLiqLoadUnitID
            .cboMassRatePerArea.SelectedIndex = intCurrentMassRatePerAreaUnitID

            ' The per-quantity ids below are read from the same fields that strCurUnitName uses.
            ' Changing one of these fields changes both the form's initial selection and the
            ' returned unit name.
            .cboTemperature.SelectedIndex = intCurrentTemperatureUnitID
            .cboPressure.SelectedIndex = intCurrentPressureUnitID
            .cboTwrDia.SelectedIndex = intCurrentTwrDiaUnitID
            .cboArea.SelectedIndex = intCurrentAreaUnitID
            .cboVolume.SelectedIndex = intCurrentVolumeUnitID
            .cboHeight.SelectedIndex = intCurrentHeightUnitID
            .cboLength.SelectedIndex = intCurrentLengthUnitID
            .cboSmallDim.SelectedIndex = intCurrentSmallDimUnitID
            .cboVelocity.SelectedIndex = intCurrentVelocityUnitID
            .cboCFactor.SelectedIndex = intCurrentCFactorUnitID
            .cboFFactor.SelectedIndex = intCurrentFFactorUnitID
            .cboPDropTray.SelectedIndex = intCurrentPDropTrayUnitID
            ' cboPDropHot is set from intCurrentPDropTrayUnitID, the same id as cboPDropTray. That
            ' id must therefore be in range for both combos' item counts.
            .cboPDropHot.SelectedIndex = intCurrentPDropTrayUnitID
            .cboPDropPerLgt.SelectedIndex = intCurrentPDropIntPerLgtUnitID
            .cboPDropAbs.SelectedIndex = intCurrentPDropAbsUnitID
            .cboPDropInt.SelectedIndex = intCurrentPDropIntUnitID
            .cboPDropPerLgt.SelectedIndex = intCurrentPDropIntPerLgtUnitID
            .cboHead.SelectedIndex = intCurrentHeadUnitID
            .cboPDropPack.SelectedIndex = intCurrentPDropPackUnitID
            ' The stored id goes through CInt before it is assigned, so it is converted to Integer
            ' first. Like the other ids, it must still fall within the combo's range.
            .cboWeirLoad.SelectedIndex = CInt(intCurrentWeirLoadUnitID)
            .cboEnthalpy.SelectedIndex = intCurrentEnthalpyUnitID
            .cboHeatRate.SelectedIndex = intCurrentHeatRateUnitID
            .cboWeight.SelectedIndex = intCurrentWeightUnitID
            ' Currency is selected last. The form's visibility rules do not affect these
            ' assignments, so a hidden combo still gets its selection set.
            .cboCurrency.SelectedIndex = intCurrentCurrencyUnitID
            ' Show is modeless, so this method returns while the form is still open. Nothing here
            ' waits for or reads the user's choices.
            .Show()
        End With
        ' This clears only the local reference; the open form stays alive.
        frm = Nothing
    End Sub

#End Region

#Region "Unit Name Lookup"

    ''' <summary>
    ''' Maps a name-table key and a unit id to a display name from ResourceStrings. The key is the
    ''' looked-up constant that strCurUnitName passes, not the quantity offset the caller asked for.
    ''' </summary>
    Private Function BuildUnitName(ByVal unitTypeId As Short, ByVal unitId As Short, Optional ByVal isShortName As Boolean = False) As String
        ' This name is returned whenever the type offset or the unit id matches no case, so an
        ' unknown combination yields a name rather than an error.
        Dim unitName As String = ResourceStrings.LookupString(14797)
        ' The case labels are offsets from ConstantLookup.LookupInteger(36), not raw type ids. A
        ' table is reached only when the caller's key minus that base equals its label.
        Select Case unitTypeId - ConstantLookup.LookupInteger(36)
            ' The outer labels are literal offsets, so at most one table is searched per call.
            ' This table maps ids 0 to 3; any other id, including a negative one, keeps the
            ' default name.
            Case 14
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(14785)
                    Case 1
                        unitName = ResourceStrings.LookupString(14791)
                    Case 2
                        unitName = ResourceStrings.LookupString(14842)
                    Case 3
                        unitName = ResourceStrings.LookupString(14841)
                End Select
            ' Ids 2 and 3 here return the same strings as the two entries of the table at offset
            ' 19, so those names appear under both offsets.
            Case 49
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(14844)
                    Case 1
                        unitName = ResourceStrings.LookupString(14838)
                    Case 2
                        unitName = ResourceStrings.LookupString(14825)
                    Case 3
                        unitName = ResourceStrings.LookupString(14816)
                End Select
            ' This table has four entries, for ids 0 to 3. An id of 4 or more keeps the default
            ' name.
            Case 1
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(14363)
                    Case 1
                        unitName = ResourceStrings.LookupString(14365)
                    Case 2
                        unitName = ResourceStrings.LookupString(14359)
                    Case 3
                        unitName = ResourceStrings.LookupString(14350)
                End Select
            ' Offsets 0 and 2 share this table, and within it ids 0 and 3 share one name.
            Case 0, 2
                ' strCurUnitName's offset 0 passes LookupInteger(36) itself as the key, so
                ' BuildUnitName computes offset 0 and lands here with intCurrentLiqDensityUnitID.
                ' Valid ids run from 0 to 7; id 8 or a negative id gets the default name.
                Select Case unitId
                    Case 0, 3
                        unitName = ResourceStrings.LookupString(14337)
                    Case 1
                        unitName = ResourceStrings.LookupString(14395)
                    Case 2
                        unitName = ResourceStrings.LookupString(14386)
                    Case 4
                        unitName = ResourceStrings.LookupString(14388)
                    Case 5
                        unitName = ResourceStrings.LookupString(14383)
                    Case 6
                        unitName = ResourceStrings.LookupString(14374)
                    Case 7
                        unitName = ResourceStrings.LookupString(14425)
                End Select
            ' This table covers ids 0 to 5. The name for id 5 is the same string as id 3 of the
            ' table at offset 6.
            Case 3
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(14416)
                    Case 1
                        unitName = ResourceStrings.LookupString(14421)
                    Case 2
                        unitName = ResourceStrings.LookupString(14414)
                    Case 3
                        ' isShortName changes the result only here and in the table at offset 18;
                        ' every other table ignores it.
                        If isShortName Then
                            unitName = ResourceStrings.LookupString(14400)
                        Else
                            unitName = ResourceStrings.LookupString(14405)
                        End If
                    Case 4
                        unitName = ResourceStrings.LookupString(14460)
                    Case 5
                        unitName = ResourceStrings.LookupString(14449)
                End Select
            ' Ids 0 to 2 give the same strings as ids 0 to 2 of the table at offset 3. Id 3 has a
            ' name of its own, and ids 4 and 5, which offset 3 maps, fall to the default here.
            Case 31
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(14416)
                    Case 1
                        unitName = ResourceStrings.LookupString(14421)
                    Case 2
                        unitName = ResourceStrings.LookupString(14414)
                    Case 3
                        unitName = ResourceStrings.LookupString(14440)
                End Select
            ' This is the largest table, with ids 0 to 25. Id 0 reuses the string of offset 3's id
            ' 2, and id 11 reuses that of offset 3's id 0.
            Case 6
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(14414)
                    Case 1
                        unitName = ResourceStrings.LookupString(14435)
                    Case 2
                        unitName = ResourceStrings.LookupString(14439)
                    Case 3
                        unitName = ResourceStrings.LookupString(14449)
                    Case 4
                        unitName = ResourceStrings.LookupString(14491)
                    Case 5
                        unitName = ResourceStrings.LookupString(14483)
                    Case 6
                        unitName = ResourceStrings.LookupString(14485)
                    Case 7
                        unitName = ResourceStrings.LookupString(14479)
                    Case 8
                        unitName = ResourceStrings.LookupString(14465)
                    Case 9
                        unitName = ResourceStrings.LookupString(14520)
                    Case 10
                        unitName = ResourceStrings.LookupString(14515)
                    Case 11
                        unitName = ResourceStrings.LookupString(14416)
                    Case 12
                        unitName = ResourceStrings.LookupString(14506)
                    Case 13
                        unitName = ResourceStrings.LookupString(14510)
                    Case 14
                        unitName = ResourceStrings.LookupString(14498)
                    Case 15
                        unitName = ResourceStrings.LookupString(14500)
                    Case 16
                        unitName = ResourceStrings.LookupString(14558)
                    Case 17
                        unitName = ResourceStrings.LookupString(14550)
                    Case 18
                        unitName = ResourceStrings.LookupString(14542)
                    Case 19
                        unitName = ResourceStrings.LookupString(14528)
                    Case 20
                        unitName = ResourceStrings.LookupString(14584)
                    Case 21
                        unitName = ResourceStrings.LookupString(14589)
                    Case 22
                        unitName = ResourceStrings.LookupString(14580)
                    Case 23
                        unitName = ResourceStrings.LookupString(14569)
                    Case 24
                        unitName = ResourceStrings.LookupString(14560)
                    Case 25
                        unitName = ResourceStrings.LookupString(16154)
                End Select
            ' This table maps ids 0 to 3 to four names not used by any other table.
            Case 12
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(16146)
                    Case 1
                        unitName = ResourceStrings.LookupString(16145)
                    Case 2
                        unitName = ResourceStrings.LookupString(16149)
                    Case 3
                        unitName = ResourceStrings.LookupString(16137)
                End Select
            ' This table covers ids 0 to 3. An id of 4 or more keeps the default name.
            Case 65
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(16141)
                    Case 1
                        unitName = ResourceStrings.LookupString(16128)
                    Case 2
                        unitName = ResourceStrings.LookupString(16132)
                    Case 3
                        unitName = ResourceStrings.LookupString(16184)
                End Select
            ' This table covers ids 0 to 6, and each id has a distinct name.
            Case 22
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(16188)
                    Case 1
                        unitName = ResourceStrings.LookupString(16183)
                    Case 2
                        unitName = ResourceStrings.LookupString(16174)
                    Case 3
                        unitName = ResourceStrings.LookupString(16167)
                    Case 4
                        unitName = ResourceStrings.LookupString(16222)
                    Case 5
                        unitName = ResourceStrings.LookupString(16214)
                    Case 6
                        unitName = ResourceStrings.LookupString(16201)
                End Select
            ' This table covers ids 0 to 3. The names for ids 0 and 1 are the same strings that
            ' offset 18 returns as short names.
            Case 16
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(16192)
                    Case 1
                        unitName = ResourceStrings.LookupString(16196)
                    Case 2
                        unitName = ResourceStrings.LookupString(16249)
                    Case 3
                        unitName = ResourceStrings.LookupString(16243)
                End Select
            ' In this two-entry table, the second entry is keyed on a looked-up value rather than
            ' on 1.
            Case 61
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(16234)
                    ' This case compares unitId with a looked-up value rather than a literal. Only
                    ' that exact value picks the second name; any other nonzero id falls through
                    ' to the default.
                    Case ConstantLookup.LookupInteger(66)
                        unitName = ResourceStrings.LookupString(16226)
                End Select
            Case 62
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(16283)
                    ' If LookupInteger(66) evaluated to 0, the Case 0 above would win, because
                    ' Select Case takes the first match. The second name would then never be
                    ' returned. The same holds for every table keyed this way.
                    Case ConstantLookup.LookupInteger(66)
                        unitName = ResourceStrings.LookupString(16275)
                End Select
            ' Both entries here return a different string for the short and the long form. The
            ' short forms are the same strings as ids 0 and 1 at offset 16.
            Case 18
                Select Case unitId
                    Case 0
                        If isShortName Then
                            unitName = ResourceStrings.LookupString(16192)
                        Else
                            unitName = ResourceStrings.LookupString(16264)
                        End If
                    Case ConstantLookup.LookupInteger(66)
                        If isShortName Then
                            unitName = ResourceStrings.LookupString(16196)
                        Else
                            unitName = ResourceStrings.LookupString(16312)
                        End If
                End Select
            ' This two-entry table has the same shape as offset 61: id 0 and the looked-up id each
            ' give a name, and anything else gives the default.
            Case 7
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(16302)
                    Case ConstantLookup.LookupInteger(66)
                        unitName = ResourceStrings.LookupString(16295)
                End Select
            ' This is another two-entry table with a looked-up second id.
            Case 64
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(16351)
                    Case ConstantLookup.LookupInteger(66)
                        unitName = ResourceStrings.LookupString(16337)
                End Select
            ' This is another two-entry table of the same shape. isShortName has no effect here.
            Case 8
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(16328)
                    Case ConstantLookup.LookupInteger(66)
                        unitName = ResourceStrings.LookupString(16320)
                End Select
            ' This table covers ids 0 to 4. Its strings for ids 0 and 2 are reused by the table at
            ' offset 63.
            Case 21
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(16382)
                    Case 1
                        unitName = ResourceStrings.LookupString(16369)
                    Case 2
                        unitName = ResourceStrings.LookupString(16364)
                    Case 3
                        unitName = ResourceStrings.LookupString(16356)
                    Case 4
                        unitName = ResourceStrings.LookupString(15903)
                End Select
            ' Every non-empty name here is borrowed from offset 21. Id 1 gives the string of
            ' offset 21's id 2, and ids 3 and 4 both give the string of offset 21's id 0.
            Case 63
                Select Case unitId
                    Case 0
                        ' Ids 0 and 2 give an empty string here rather than the default name.
                        unitName = ""
                    Case 1
                        unitName = ResourceStrings.LookupString(16364)
                    Case 2
                        unitName = ""
                    Case 3
                        unitName = ResourceStrings.LookupString(16382)
                    Case 4
                        unitName = ResourceStrings.LookupString(16382)
                End Select
            ' This table covers ids 0 to 21. Id 2 is listed before id 1, but Select Case matches
            ' by value, so the order of the labels does not change the result.
            Case 10
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(15893)
                    Case 2
                        unitName = ResourceStrings.LookupString(15884)
                    Case 1
                        unitName = ResourceStrings.LookupString(15879)
                    Case 3
                        unitName = ResourceStrings.LookupString(15928)
                    Case 4
                        unitName = ResourceStrings.LookupString(15933)
                    Case 5
                        unitName = ResourceStrings.LookupString(15913)
                    Case 6
                        unitName = ResourceStrings.LookupString(15905)
                    Case 7
                        unitName = ResourceStrings.LookupString(15954)
                    Case 8
                        unitName = ResourceStrings.LookupString(15947)
                    Case 9
                        unitName = ResourceStrings.LookupString(15943)
                    Case 10
                        unitName = ResourceStrings.LookupString(15999)
                    Case 11
                        unitName = ResourceStrings.LookupString(15978)
                    Case 12
                        unitName = ResourceStrings.LookupString(15969)
                    Case 13
                        unitName = ResourceStrings.LookupString(16031)
                    Case 14
                        unitName = ResourceStrings.LookupString(16021)
                    Case 15
                        unitName = ResourceStrings.LookupString(16013)
                    Case 16
                        unitName = ResourceStrings.LookupString(16005)
                    Case 17
                        unitName = ResourceStrings.LookupString(16050)
                    Case 18
                        unitName = ResourceStrings.LookupString(16043)
                    Case 19
                        unitName = ResourceStrings.LookupString(16038)
                    Case 20
                        unitName = ResourceStrings.LookupString(16093)
                    Case 21
                        unitName = ResourceStrings.LookupString(16084)
                End Select
            ' Both entries reuse strings from offset 49's ids 2 and 3, as the first entry and the
            ' looked-up entry of this table.
            Case 19
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(14825)
                    Case ConstantLookup.LookupInteger(66)
                        unitName = ResourceStrings.LookupString(14816)
                End Select
            ' Ids 0 to 2 and 5 give the same strings here as at offset 28. At id 3 this table has
            ' 16125 where offset 28 has 16108, and at id 4 it has 16116 where offset 28 has 16125.
            Case 20
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(16079)
                    Case 1
                        unitName = ResourceStrings.LookupString(16065)
                    Case 2
                        unitName = ResourceStrings.LookupString(16120)
                    Case 3
                        unitName = ResourceStrings.LookupString(16125)
                    Case 4
                        unitName = ResourceStrings.LookupString(16116)
                    Case 5
                        unitName = ResourceStrings.LookupString(16104)
                End Select
            ' This table is the same as offset 20 except at ids 3 and 4, so an id of 3 or 4 names
            ' differently depending on which key the caller passed.
            Case 28
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(16079)
                    Case 1
                        unitName = ResourceStrings.LookupString(16065)
                    Case 2
                        unitName = ResourceStrings.LookupString(16120)
                    Case 3
                        unitName = ResourceStrings.LookupString(16108)
                    Case 4
                        unitName = ResourceStrings.LookupString(16125)
                    Case 5
                        unitName = ResourceStrings.LookupString(16104)
                End Select
            ' This table covers ids 0 to 4. Id 5 or a negative id keeps the default name.
            Case 30
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(16096)
                    Case 1
                        unitName = ResourceStrings.LookupString(15646)
                    Case 2
                        unitName = ResourceStrings.LookupString(15636)
                    Case 3
                        unitName = ResourceStrings.LookupString(15629)
                    Case 4
                        unitName = ResourceStrings.LookupString(15673)
                End Select
            ' The two names here reappear as ids 3 and 4 of the table at offset 29.
            Case 68
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(15668)
                    Case ConstantLookup.LookupInteger(66)
                        unitName = ResourceStrings.LookupString(15651)
                End Select
            ' This table is built only from other tables' strings. Ids 0, 1 and 2 give offset 20's
            ' ids 0, 3 and 1, and ids 3 and 4 give offset 68's two names.
            Case 29
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(16079)
                    Case 1
                        unitName = ResourceStrings.LookupString(16125)
                    Case 2
                        unitName = ResourceStrings.LookupString(16065)
                    Case 3
                        unitName = ResourceStrings.LookupString(15668)
                    Case 4
                        unitName = ResourceStrings.LookupString(15651)
                End Select
            ' Case Else also catches negative ids, which therefore get the shared string. That
            ' string is the same as id 1 in the table for offsets 0 and 2.
            Case 59
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(15710)
                    ' Unlike the other tables, every id other than 0 gets this name, so this type
                    ' never returns the default.
                    Case Else
                        unitName = ResourceStrings.LookupString(14395)
                End Select
            ' This table covers ids 0 to 2. Id 3 or more keeps the default name.
            Case 23
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(15697)
                    Case 1
                        unitName = ResourceStrings.LookupString(15691)
                    Case 2
                        unitName = ResourceStrings.LookupString(15682)
                End Select
            ' This three-entry table is used by strCurUnitName's offset 54 key for
            ' intCurrentHeatRateUnitID. Any id above 2 gets the default name.
            Case 54
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(15738)
                    Case 1
                        unitName = ResourceStrings.LookupString(15730)
                    Case 2
                        unitName = ResourceStrings.LookupString(15720)
                End Select
            ' This table covers ids 0 to 10, with a distinct string for each.
            Case 4
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(15719)
                    Case 1
                        unitName = ResourceStrings.LookupString(15763)
                    Case 2
                        unitName = ResourceStrings.LookupString(15756)
                    Case 3
                        unitName = ResourceStrings.LookupString(15800)
                    Case 4
                        unitName = ResourceStrings.LookupString(15796)
                    Case 5
                        unitName = ResourceStrings.LookupString(15777)
                    Case 6
                        unitName = ResourceStrings.LookupString(15826)
                    Case 7
                        unitName = ResourceStrings.LookupString(15822)
                    Case 8
                        unitName = ResourceStrings.LookupString(15866)
                    Case 9
                        unitName = ResourceStrings.LookupString(15862)
                    Case 10
                        unitName = ResourceStrings.LookupString(15842)
                End Select
            ' This is a two-entry table keyed on 0 and the looked-up id.
            Case 56
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(15385)
                    Case ConstantLookup.LookupInteger(66)
                        unitName = ResourceStrings.LookupString(15368)
                End Select
            ' This table covers ids 0 to 2. Id 3 or more keeps the default name.
            Case 9
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(15419)
                    Case 1
                        unitName = ResourceStrings.LookupString(15423)
                    Case 2
                        unitName = ResourceStrings.LookupString(15411)
                End Select
            ' This is another two-entry table with a looked-up second id.
            Case 57
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(15409)
                    Case ConstantLookup.LookupInteger(66)
                        unitName = ResourceStrings.LookupString(15407)
                End Select
            ' This table covers ids 0 to 3, each with its own name.
            Case 60
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(15397)
                    Case 1
                        unitName = ResourceStrings.LookupString(15454)
                    Case 2
                        unitName = ResourceStrings.LookupString(15440)
                    Case 3
                        unitName = ResourceStrings.LookupString(15434)
                End Select
            ' This is a two-entry table of the same shape as offset 57.
            Case 26
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(15436)
                    Case ConstantLookup.LookupInteger(66)
                        unitName = ResourceStrings.LookupString(15427)
                End Select
            ' This table covers ids 0 to 2. Id 3 or more gets the default name.
            Case 27
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(15430)
                    Case 1
                        unitName = ResourceStrings.LookupString(15483)
                    Case 2
                        unitName = ResourceStrings.LookupString(15486)
                End Select
            ' This table covers ids 0 to 5. If a caller shifts its id by a block offset, the
            ' shifted id must still fall within 0 to 5 to avoid the default.
            Case 66
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(15474)
                    Case 1
                        unitName = ResourceStrings.LookupString(15466)
                    Case 2
                        unitName = ResourceStrings.LookupString(15468)
                    Case 3
                        unitName = ResourceStrings.LookupString(15463)
                    Case 4
                        unitName = ResourceStrings.LookupString(15519)
                    Case 5
                        unitName = ResourceStrings.LookupString(15505)
                End Select
            ' This table has six entries, 0 to 5, like offset 66. A shifted id past 5 returns the
            ' default name.
            Case 67
                Select Case unitId
                    Case 0
                        unitName = ResourceStrings.LookupString(15496)
                    Case 1
                        unitName = ResourceStrings.LookupString(15488)
                    Case 2
                        unitName = ResourceStrings.LookupString(15546)
                    Case 3
                        unitName = ResourceStrings.LookupString(15549)
                    Case 4
                        unitName = ResourceStrings.LookupString(15530)
                    Case 5
                        unitName = ResourceStrings.LookupString(15533)
                End Select
        End Select
        ' Every path reaches this line with a table name, the default name, or the empty string
        ' from offset 63. No Case here throws for an unknown type or id.
        Return unitName
    End Function

#End Region

#Region "StrCurUnitName Function"

    'This routine will return a string to identify the current unit in use
    Public Function strCurUnitName(ByVal intUnitTypeID As Short, Optional ByVal isShortName As Boolean = False) As String
        ' An offset that matches no case returns this empty string, not the default name that
        ' BuildUnitName gives for an unknown unit.
        Dim strReturnValue As String = ""
        ' Each quantity offset picks a name table and the current unit id for that quantity.
        ' Several quantities share one table: height, length, small dimension and tower diameter
        ' all pass LookupInteger(10). Their ids must therefore index the same list.
        Select Case intUnitTypeID - ConstantLookup.LookupInteger(36)
            ' These offsets are numbered independently of BuildUnitName's table offsets. Case 1
            ' passes key LookupInteger(2), which BuildUnitName turns into LookupInteger(2) minus
            ' LookupInteger(36) before it picks a table.
            Case 1
                ' CShort throws OverflowException if a looked-up key here or in the cases below
                ' lies outside the Short range.
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(2)), intCurrentMassRateUnitID, isShortName)
            Case 2
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(8)), intCurrentVapDensityUnitID, isShortName)
            ' Offset 0 passes the base itself as the key, so BuildUnitName computes offset 0 and
            ' uses its shared offset-0/2 table with the liquid density id.
            Case 0
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(36)), intCurrentLiqDensityUnitID, isShortName)
            ' Offsets 3 and 5 pass the same key, LookupInteger(71), so intCurrentVapVolRateUnitID
            ' and intCurrentVapLoadUnitID index one name table.
            Case 3
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(71)), intCurrentVapVolRateUnitID, isShortName)
            ' Offset 31 is listed out of numeric order. Select Case matches by value, so where a
            ' case sits does not matter.
            Case 31
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(3)), intCurrentTotalVolRateUnitID, isShortName)
            Case 4
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(72)), intCurrentVapStdRateUnitID, isShortName)
            Case 5
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(71)), intCurrentVapLoadUnitID, isShortName)
            Case 6
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(13)), intCurrentLiqVolRateUnitID, isShortName)
            Case 7
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(32)), intCurrentLiqLoadUnitID, isShortName)
            ' This reads intCurrentLiqLoadUnitID like offset 7 but uses a different table, so both
            ' names change together when the liquid load unit changes.
            Case 64
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(374)), intCurrentLiqLoadUnitID, isShortName)
            Case 8
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(86)), intCurrentMassRatePerAreaUnitID, isShortName)
            ' For example, a call with intUnitTypeID equal to LookupInteger(36) plus 9 lands here.
            ' BuildUnitName then takes LookupInteger(83) minus LookupInteger(36) as its offset and
            ' indexes that table by intCurrentTemperatureUnitID.
            Case 9
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(83)), intCurrentTemperatureUnitID, isShortName)
            Case 10
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(37)), intCurrentPressureUnitID, isShortName)
            Case 11
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(10)), intCurrentTwrDiaUnitID, isShortName)
            ' Offsets 70 and 12 pass the same key and read the same area id. Only offset 70 shifts
            ' an id below the base, so an area id of 0 reaches BuildUnitName as LookupInteger(36)
            ' here but as 0 through offset 12. At or above the base, both offsets give the same
            ' name.
            Case 70
                'If area unit is standard, the standard area requires a different conversion
                If intCurrentAreaUnitID < ConstantLookup.LookupInteger(36) Then
                    ' CShort throws OverflowException if the shifted id falls outside the Short
                    ' range.
                    strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(46)), CShort(intCurrentAreaUnitID + ConstantLookup.LookupInteger(36)), isShortName)
                Else
                    strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(46)), intCurrentAreaUnitID, isShortName)
                End If
            Case 12
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(46)), intCurrentAreaUnitID, isShortName)
            ' intCurrentVolumeUnitID is read only here, with its own key.
            Case 65
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(5)), intCurrentVolumeUnitID, isShortName)
            Case 13
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(10)), intCurrentHeightUnitID, isShortName)
            Case 14
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(10)), intCurrentLengthUnitID, isShortName)
            Case 15
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(10)), intCurrentSmallDimUnitID, isShortName)
            ' Offsets 16 and 17 share key LookupInteger(91) but read different ids, so both
            ' quantities must use that table's numbering.
            Case 16
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(91)), intCurrentVelocityUnitID, isShortName)
            Case 17
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(91)), intCurrentCFactorUnitID, isShortName)
            Case 18
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(93)), intCurrentFFactorUnitID, isShortName)
            ' Offsets 19 and 68 both read intCurrentPDropTrayUnitID with different keys, so one
            ' stored id names the unit in two tables.
            Case 19
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(15)), intCurrentPDropTrayUnitID, isShortName)
            Case 68
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(25)), intCurrentPDropTrayUnitID, isShortName)
            ' Offsets 20, 28, 30 and 29 each read their own stored id and pass their own key, so
            ' none of them shares a table with another here.
            Case 20
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(6)), intCurrentPDropAbsUnitID, isShortName)
            Case 28
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(303)), intCurrentPDropIntUnitID, isShortName)
            Case 30
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(305)), intCurrentPDropIntPerLgtUnitID, isShortName)
            Case 29
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(304)), intCurrentHeadUnitID, isShortName)
            ' Offsets 21 and 63 both read intCurrentPDropPackUnitID. Through offset 63, some ids
            ' can yield an empty string instead of a name.
            Case 21
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(94)), intCurrentPDropPackUnitID, isShortName)
            Case 63
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(73)), intCurrentPDropPackUnitID, isShortName)
            Case 22
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(20)), intCurrentWeirLoadUnitID, isShortName)
            ' Offsets 56 and 23 read the same intCurrentEnthalpyUnitID through different keys, so
            ' the two names change together.
            Case 56
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(376)), intCurrentEnthalpyUnitID, isShortName)
            Case 23
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(51)), intCurrentEnthalpyUnitID, isShortName)
            ' Offsets 26 and 27 pass the weight and currency ids unshifted, unlike offsets 66 and
            ' 67 below, which shift the currency id.
            Case 26
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(301)), intCurrentWeightUnitID, isShortName)
            Case 27
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(302)), intCurrentCurrencyUnitID, isShortName)
            Case 66
                ' The currency table holds two blocks. When the weight unit equals
                ' LookupInteger(1), the currency id is used directly. Otherwise it is shifted by
                ' LookupInteger(2) to reach the second block, so currency id 1 with another weight
                ' unit reads entry 1 + LookupInteger(2).
                If intCurrentWeightUnitID = ConstantLookup.LookupInteger(1) Then
                    strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(31)), intCurrentCurrencyUnitID, isShortName)
                Else
                    strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(31)), CShort(intCurrentCurrencyUnitID + ConstantLookup.LookupInteger(2)), isShortName)
                End If
            Case 67
                ' This follows the same two-block rule as the case above, but keyed on the area
                ' unit instead of the weight unit.
                If intCurrentAreaUnitID = ConstantLookup.LookupInteger(1) Then
                    strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(29)), intCurrentCurrencyUnitID, isShortName)
                Else
                    strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(29)), CShort(intCurrentCurrencyUnitID + ConstantLookup.LookupInteger(2)), isShortName)
                End If
            ' Offset 49 reads intCurrentHeightUnitID like offset 13 but through its own key, so
            ' both names follow one stored id.
            Case 49
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(377)), intCurrentHeightUnitID, isShortName)
            Case 54
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(369)), intCurrentHeatRateUnitID, isShortName)
            ' intCurrentMassRateUnitID is read by offsets 1, 57 and 62, each with a different key.
            Case 57
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(76)), intCurrentMassRateUnitID, isShortName)
            ' This is the only place here that reads intCurrentMaterialDensityUnitID.
            ' ActivateCustomUnitsForm sets no combo from it.
            Case 59
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(373)), intCurrentMaterialDensityUnitID, isShortName)
            ' Offset 60 is the third reader of intCurrentAreaUnitID, along with offsets 12 and 70,
            ' and it does not shift the id.
            Case 60
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(375)), intCurrentAreaUnitID, isShortName)
            ' Offset 61 reads intCurrentVelocityUnitID like offset 16, but through a two-entry
            ' table keyed on 0 and a looked-up id.
            Case 61
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(74)), intCurrentVelocityUnitID, isShortName)
            Case 62
                strReturnValue = BuildUnitName(CShort(ConstantLookup.LookupInteger(38)), intCurrentMassRateUnitID, isShortName)
        End Select
        ' An unmatched offset returns the empty string set at the start. That lets a caller tell
        ' an unknown quantity apart from an unknown unit, which gets BuildUnitName's default name.
        Return strReturnValue
    End Function
#End Region

End Class

End Namespace
