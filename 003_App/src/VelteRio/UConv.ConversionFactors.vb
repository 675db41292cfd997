' Turns the user's chosen display unit for each kind of quantity into a numeric factor. Every
' factor property passes a quantity code and one of the shared current unit IDs to ConvertValue,
' with 1 as the value, except the hot pressure-drop and head factors, which pass a liquid density
' in lb/ft3 instead. The unit IDs are Shared and so common to every UConv, while the units dialog
' is held per instance through UnitsForm. When that dialog raises SetCustomUnits, ApplyFormUnits
' copies each combo position into the shared IDs and only then raises ChangeUnits, so listeners
' read factors built from the new set.
Imports AlleRio

Namespace VelteRio
Partial Public Class UConv

#Region " Variable Declarations "
    ''' <summary>
    ''' These fields hold the fixed factors the constructor sets: metric units per English unit.
    ''' </summary>
    Private _mPerFt As Double
    Private _mPerIn As Double
    Private _kgHrPerLbHr As Double
    Private _m3HrPerGpm As Double
    Private _m3HrPerCfm As Double
    Private _kgM3PerLbFt3 As Double
    Private _m3HrPerFt3S As Double
    Private _mmHgPerInWater As Double
    Private _mmHgPerKPa As Double
    Private _mmHgPerPsi As Double
    Private _kcalPerKJ As Double
    Private _referenceDensity As Double
    Private _pi As Double
    Private _trayFunction As TrayFunc
    ''' <summary>
    ''' Declared WithEvents so that ApplyFormUnits can handle its SetCustomUnits event. The
    ''' constructor leaves it Nothing, so this instance reacts only once a dialog is assigned here.
    ''' </summary>
    Private WithEvents UnitsForm As frmUnits
    ''' <summary>
    ''' The quantity code of the density-dependent hot pressure drop.
    ''' </summary>
    Private Const inchWater As Short = UnitCodesEnum.PDROPHOTID
    ''' <summary>
    ''' The unit in use for each quantity (its index in the units dialog list), shared by every
    ''' UConv, and the defaults that code 87 of UpdateUnitsForCase restores.
    ''' </summary>
    Public Shared intCurrentMassRateUnitID, intCurrentVapDensityUnitID, intCurrentLiqDensityUnitID, intCurrentMaterialDensityUnitID As Short
    ''' <summary>
    ''' As Shared Short fields these start at 0 until something assigns them, so before the dialog
    ''' is first applied every factor uses list position 0 of its quantity.
    ''' </summary>
    Public Shared intCurrentVapVolRateUnitID, intCurrentTotalVolRateUnitID, intCurrentVapStdRateUnitID, intCurrentVapLoadUnitID As Short
    Public Shared intCurrentLiqVolRateUnitID, intCurrentLiqLoadUnitID, intCurrentMassRatePerAreaUnitID, intCurrentTemperatureUnitID As Short
    Public Shared intCurrentPressureUnitID, intCurrentTwrDiaUnitID, intCurrentAreaUnitID, intCurrentVolumeUnitID As Short
    Public Shared intCurrentHeightUnitID, intCurrentLengthUnitID, intCurrentSmallDimUnitID, intCurrentVelocityUnitID As Short
    Public Shared intCurrentCFactorUnitID, intCurrentFFactorUnitID, intCurrentPDropTrayUnitID, intCurrentPDropAbsUnitID As Short
    Public Shared intCurrentPDropIntUnitID, intCurrentPDropIntPerLgtUnitID, intCurrentHeadUnitID, intCurrentPDropPackUnitID As Short
    Public Shared intCurrentWeirLoadUnitID, intCurrentEnthalpyUnitID, intCurrentHeatRateUnitID, intCurrentWeightUnitID, intCurrentCurrencyUnitID As Short
    ''' <summary>
    ''' No factor property reads the default IDs; every factor follows the intCurrent values only.
    ''' </summary>
    Public Shared intDefaultMassRateUnitID, intDefaultVapDensityUnitID, intDefaultLiqDensityUnitID, intDefaultVapVolRateUnitID As Short
    Public Shared intDefaultTotalVolRateUnitID, intDefaultVapStdRateUnitID, intDefaultVapLoadUnitID, intDefaultLiqVolRateUnitID As Short
    Public Shared intDefaultLiqLoadUnitID, intDefaultMassRatePerAreaUnitID, intDefaultTemperatureUnitID, intDefaultPressureUnitID As Short
    Public Shared intDefaultTwrDiaUnitID, intDefaultAreaUnitID, intDefaultVolumeUnitID, intDefaultHeightUnitID As Short
    Public Shared intDefaultLengthUnitID, intDefaultSmallDimUnitID, intDefaultVelocityUnitID, intDefaultCFactorUnitID As Short
    Public Shared intDefaultFFactorUnitID, intDefaultPDropTrayUnitID, intDefaultPDropAbsUnitID, intDefaultPDropIntUnitID As Short
    Public Shared intDefaultPDropIntPerLgtUnitID, intDefaultHeadUnitID, intDefaultPDropPackUnitID, intDefaultWeirLoadUnitID As Short
    Public Shared intDefaultEnthalpyUnitID, intDefaultHeatRateUnitID, intDefaultWeightUnitID, intDefaultCurrencyUnitID As Short
#End Region
#Region " Events "
    ''' <summary>
    ''' Raised with no arguments after ApplyFormUnits has stored every new unit ID, so a handler can
    ''' re-read any factor property and get values in the new units.
    ''' </summary>
    Public Event ChangeUnits As ChangeUnitsEventHandler

#End Region
#Region " Shared Functions "
    ''' <summary>
    ''' Sets the fixed factors; each holds the metric units per English unit that its name gives.
    ''' </summary>
    Sub New()
        ' 0.3048 is exact by definition, and _mPerIn below is that divided by 12: 0.3048 / 12 =
        ' 0.0254.
        _mPerFt = 0.3048 ' m per ft
        _mPerIn = 0.0254 ' m per in
        ' The exact pound in kilograms; the density factor two lines down is built from it.
        _kgHrPerLbHr = 0.45359237 ' kg/hr per lb/hr
        ' One US gallon is 0.003785411784 m3, so one gallon per minute is 0.003785411784 × 60 =
        ' 0.22712470704 m3/hr.
        _m3HrPerGpm = 0.22712470704 ' m3/hr per US gpm
        ' Pound over cubic foot: 0.45359237 / 0.3048^3 = 0.45359237 / 0.028316846592 ≈ 16.01846337
        ' kg/m3.
        _kgM3PerLbFt3 = 16.0184633740 ' kg/m3 per lb/ft3
        ' A cubic foot is 0.3048^3 = 0.028316846592 m3; times 3600 seconds per hour this gives
        ' 101.9406477312.
        _m3HrPerFt3S = 101.9406477312 ' m3/hr per ft3/s
        ' The same cubic foot times 60 minutes per hour: 0.028316846592 × 60 = 1.69901079552.
        _m3HrPerCfm = 1.69901079552 ' m3/hr per ft3/min
        _mmHgPerInWater = 1.86832 ' mmHg per inch of water
        _mmHgPerKPa = 7.50061683 ' mmHg per kPa
        ' One psi is about 6.894757 kPa, and 6.894757 × 7.50061683 ≈ 51.7149, which agrees with
        ' the kPa factor above.
        _mmHgPerPsi = 51.7149326 ' mmHg per psi
        ' Stored as the reciprocal of 4.1868 kJ per kcal, so it comes to about 0.238846 kcal per
        ' kJ.
        _kcalPerKJ = 1 / 4.1868 ' kcal per kJ
        _referenceDensity = 1
        _pi = Math.PI
        _trayFunction = New TrayFunc()
    End Sub
    Public ReadOnly Property MassRateConversionFactor() As Double
        Get
            ' Each plain factor is ConvertValue called with a value of 1, a quantity code and the
            ' current unit ID for that quantity; only the code and the ID change from property to
            ' property.
            Return ConvertValue(UnitCodesEnum.MASSRATEID, intCurrentMassRateUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property VapVolRateConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.VAPVOLUMERATEID, intCurrentVapVolRateUnitID, 1)
        End Get
    End Property

    Public ReadOnly Property TotalVolRateConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.TOTALVOLUMERATEID, intCurrentTotalVolRateUnitID, 1)
        End Get
    End Property

    Public ReadOnly Property VapDensityConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.VAPDENSITYID, intCurrentVapDensityUnitID, 1)

        End Get
    End Property

    Public ReadOnly Property LiqDensityConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.LIQDENSITYID, intCurrentLiqDensityUnitID, 1)

        End Get
    End Property
    Public ReadOnly Property MaterialDensityConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.MATERIALDENSITYID, intCurrentMaterialDensityUnitID, 1)

        End Get
    End Property
    Public ReadOnly Property MeshAreaConversionFactor() As Double
        Get
            ' The three Booleans reduce to one test. F-factor unit ID 1 returns the plain F-factor
            ' factor, and every other ID, -1 for an empty combo included, is also divided by
            ' MtoFtCFac.
            Dim boo_special As Boolean = (intCurrentFFactorUnitID = 1)
            Dim blnIsFeet As Boolean = boo_special
            Dim blnNotFeet As Boolean = Not blnIsFeet
            If blnNotFeet Then
                Return ConvertValue(UnitCodesEnum.FSFACTORID, intCurrentFFactorUnitID, 1) / MtoFtCFac
            Else
                Return ConvertValue(UnitCodesEnum.FSFACTORID, intCurrentFFactorUnitID, 1)
            End If
        End Get
    End Property

    Public ReadOnly Property LiqVolRateConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.LIQVOLUMERATEID, intCurrentLiqVolRateUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property TwrDiaConversionFactor() As Double
        Get
            ' Tower diameter, height, length and small dimension all use the length code with
            ' separate unit IDs, so each can be shown in a different length unit.
            Return ConvertValue(UnitCodesEnum.LENGTHID, intCurrentTwrDiaUnitID, 1)

        End Get
    End Property
    Public ReadOnly Property LiqLoadConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.LIQLOADID, intCurrentLiqLoadUnitID, 1)
        End Get
    End Property
    ''' <summary>
    ''' Mist load follows the liquid-load unit.
    ''' </summary>
    Public ReadOnly Property MistLoadConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.MISTLOADID, intCurrentLiqLoadUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property MassRatePerAreaConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.MASSRATEPERAREAID, intCurrentMassRatePerAreaUnitID, 1)
        End Get
    End Property
    ''' <summary>
    ''' Weight per area follows the mass-rate-per-area unit.
    ''' </summary>
    Public ReadOnly Property WeightPerAreaConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.WEIGHTPERAREAID, intCurrentMassRatePerAreaUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property FFactorConversionFactor() As Double
        Get
            ' This property, MeshAreaConversionFactor and MomentumConversionFactor all key on
            ' intCurrentFFactorUnitID, so one F-factor choice moves all three.
            Return ConvertValue(UnitCodesEnum.FSFACTORID, intCurrentFFactorUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property CFactorConversionFactor() As Double
        Get
            ' The C-factor is converted with the velocity code but keeps its own unit ID, apart
            ' from intCurrentVelocityUnitID.
            Return ConvertValue(UnitCodesEnum.VELOCITYID, intCurrentCFactorUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property PackingPDropConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.PDROPPACKID, intCurrentPDropPackUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property HeightConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.LENGTHID, intCurrentHeightUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property AreaConversionFactor() As Double
        Get
            ' Changing the area unit also changes the unit density, small area and cost-per-volume
            ' factors, which read the same ID.
            Return ConvertValue(UnitCodesEnum.AREAID, intCurrentAreaUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property VolumeConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.VOLUMEID, intCurrentVolumeUnitID, 1)
        End Get
    End Property
    ''' <summary>
    ''' Unit density follows the area unit.
    ''' </summary>
    Public ReadOnly Property UnitDensityConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.UNITDENSITYID, intCurrentAreaUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property LengthConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.LENGTHID, intCurrentLengthUnitID, 1)

        End Get
    End Property
    Public ReadOnly Property SmallDimConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.LENGTHID, intCurrentSmallDimUnitID, 1)

        End Get
    End Property
    Public ReadOnly Property TrayPDropConversionFactor() As Double
        Get
            ' When the hot pressure-drop combo is visible, ApplyFormUnits sets the tray unit ID
            ' from it, so this factor and IntPDropHotConversionFactor then share the unit chosen
            ' on that combo.
            Return ConvertValue(UnitCodesEnum.PDROPTRAYID, intCurrentPDropTrayUnitID, 1)
        End Get

    End Property

    Public ReadOnly Property AbsPDropConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.PDROPABSID, intCurrentPDropAbsUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property IntPDropConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.PDROPINTID, intCurrentPDropIntUnitID, 1)
        End Get
    End Property

    Public ReadOnly Property IntPDropPerLgtConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.PDROPINTPERLGTID, intCurrentPDropIntPerLgtUnitID, 1)
        End Get
    End Property

    Default Public ReadOnly Property IntPDropHotConversionFactor(ByVal LiqDensLbFt3 As Double) As Double
        Get
            ' As the Default property, an instance can be indexed with a density to get this
            ' factor. The density goes where other factors pass 1, so the result depends on both
            ' the tray unit ID and the density, while the code inchWater, not the tray code,
            ' selects the quantity.
            Return ConvertValue(inchWater, intCurrentPDropTrayUnitID, LiqDensLbFt3)
        End Get
    End Property

    Public ReadOnly Property IntPDropHotConversionFactorPsiaToIn(ByVal LiqDensLbFt3 As Double) As Double
        Get
            ' Unlike the indexer above, the unit ID is fixed at 1, so the result ignores the
            ' user's tray unit choice and varies only with the density passed.
            Return ConvertValue(inchWater, 1, LiqDensLbFt3)
        End Get
    End Property

    Public ReadOnly Property HeadConversionFactor(ByVal LiqDensLbFt3 As Double) As Double
        Get
            ' Like the hot pressure drop, velocity head takes the liquid density in lb/ft3 as the
            ' value, so callers must supply a density rather than rely on 1.
            Return ConvertValue(UnitCodesEnum.VELOCHEADID, intCurrentHeadUnitID, LiqDensLbFt3)
        End Get
    End Property


    Public ReadOnly Property WeirLoadConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.WEIRLOADID, intCurrentWeirLoadUnitID, 1)

        End Get
    End Property

    Public ReadOnly Property PressureConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.PRESSUREID, intCurrentPressureUnitID, 1)
        End Get
    End Property
    ''' <summary>
    ''' The heat coefficient follows the enthalpy unit.
    ''' </summary>
    Public ReadOnly Property HeatCoefConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.HEATTRANSCOEFID, intCurrentEnthalpyUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property EnthalpyConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.ENTHALPYID, intCurrentEnthalpyUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property HeatRateConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.HEATRATEID, intCurrentHeatRateUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property WeightConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.WEIGHTID, intCurrentWeightUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property CurrencyConversionFactor() As Double
        Get
            ' The plain currency factor uses the currency ID unshifted, unlike the per-mass and
            ' per-volume factors below, which may add an offset.
            Return ConvertValue(UnitCodesEnum.CURRENCYID, intCurrentCurrencyUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property VapLoadConversionFactor() As Double
        Get
            ' Vapor load has its own unit ID but is converted with the vapor volume rate code, so
            ' that ID is read against the vapor volume rate quantity.
            Return ConvertValue(UnitCodesEnum.VAPVOLUMERATEID, intCurrentVapLoadUnitID, 1)
        End Get
    End Property

    Public ReadOnly Property VelocityConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.VELOCITYID, intCurrentVelocityUnitID, 1)
        End Get
    End Property
    ''' <summary>
    ''' Design velocity follows the velocity unit.
    ''' </summary>
    Public ReadOnly Property DesVelocityConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.DESVELOCITYID, intCurrentVelocityUnitID, 1)
        End Get
    End Property

    Public ReadOnly Property VapStdRateConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.VAPSTDRATEID, intCurrentVapStdRateUnitID, 1)
        End Get
    End Property
    ''' <summary>
    ''' Momentum follows the F-factor unit.
    ''' </summary>
    Public ReadOnly Property MomentumConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.MOMENTUMID, intCurrentFFactorUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property TemperatureConversionFactor() As Double
        Get
            Return ConvertValue(UnitCodesEnum.TEMPERATUREID, intCurrentTemperatureUnitID, 1)
        End Get
    End Property
    ''' <summary>
    ''' A standard area unit is shifted to its small area unit, as strCurUnitName names it.
    ''' </summary>
    Public ReadOnly Property AreaSmallConversionFactor() As Double
        Get
            ' An ID below LookupInteger(36) is moved up by that same amount, and an ID at or above
            ' it is used as it stands. With an offset N, ID 0 becomes N and ID N stays N, so both
            ' reach one entry; an empty combo's -1 also falls below and becomes N - 1.
            If intCurrentAreaUnitID < ConstantLookup.LookupInteger(36) Then
                Return ConvertValue(UnitCodesEnum.AREAID, CShort(intCurrentAreaUnitID + ConstantLookup.LookupInteger(36)), 1)
            Else
                Return ConvertValue(UnitCodesEnum.AREAID, intCurrentAreaUnitID, 1)
            End If
        End Get
    End Property
    ''' <summary>
    ''' Mesh wire and fiber lengths are shown in the length unit.
    ''' </summary>
    Public ReadOnly Property MeshLgtConversionFactor() As Double
        Get
            ' Delegates instead of calling ConvertValue, so it has no quantity code of its own and
            ' changes whenever intCurrentLengthUnitID does.
            Return LengthConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Mesh hydraulic diameters are shown in the small dimension unit.
    ''' </summary>
    Public ReadOnly Property MeshDiaConversionFactor() As Double
        Get
            Return SmallDimConversionFactor
        End Get
    End Property
    ''' <summary>
    ''' Cost per mass: with a weight unit other than LookupInteger(1) the currency takes its
    ''' per-pound entry, as strCurUnitName names it.
    ''' </summary>
    Public ReadOnly Property CurrencyPerMassConversionFactor() As Double
        Get
            ' Only an exact match with LookupInteger(1) keeps the currency ID unchanged. Any other
            ' weight ID, -1 included, adds LookupInteger(2), so with currency ID 0 and an offset M
            ' the lookup index is 0 or M, chosen by the weight unit alone.
            If intCurrentWeightUnitID = ConstantLookup.LookupInteger(1) Then
                Return ConvertValue(UnitCodesEnum.CURRENCYPERMASSID, intCurrentCurrencyUnitID, 1)
            Else
                ' CShort narrows the Integer sum to Short; a sum beyond the Short range would
                ' throw OverflowException rather than wrap.
                Return ConvertValue(UnitCodesEnum.CURRENCYPERMASSID, CShort(intCurrentCurrencyUnitID + ConstantLookup.LookupInteger(2)), 1)
            End If
        End Get
    End Property
    ''' <summary>
    ''' Cost per volume, keyed on the area unit the same way.
    ''' </summary>
    Public ReadOnly Property CurrencyPerVolumeConversionFactor() As Double
        Get
            ' Keyed on intCurrentAreaUnitID, not a volume ID, so changing the area unit can switch
            ' the cost-per-volume entry, while intCurrentVolumeUnitID has no effect here.
            If intCurrentAreaUnitID = ConstantLookup.LookupInteger(1) Then
                Return ConvertValue(UnitCodesEnum.CURRENCYPERVOLUMEID, intCurrentCurrencyUnitID, 1)
            Else
                Return ConvertValue(UnitCodesEnum.CURRENCYPERVOLUMEID, CShort(intCurrentCurrencyUnitID + ConstantLookup.LookupInteger(2)), 1)
            End If
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Unit IDs are combo positions, so reordering a combo's items changes which unit each stored
    ''' ID names. A combo with no selection gives -1. The material density ID is not read from the
    ''' form and keeps its earlier value.
    ''' </summary>
    Private Sub ApplyFormUnits(ByVal blnDisplayForm As Boolean) Handles UnitsForm.SetCustomUnits

        ' Every combo is read and stored in this block before any event is raised.
        With UnitsForm

            intCurrentMassRateUnitID = .cboMassRate.SelectedIndex

            intCurrentVapDensityUnitID = .cboVapDensity.SelectedIndex

            intCurrentLiqDensityUnitID = .cboLiqDensity.SelectedIndex

            intCurrentVapVolRateUnitID = .cboVapVolumeRate.SelectedIndex

            intCurrentTotalVolRateUnitID = .cboTotalVolRate.SelectedIndex

            intCurrentVapStdRateUnitID = .cboVapStdRate.SelectedIndex

            intCurrentVapLoadUnitID = .cboVapLoad.SelectedIndex

            intCurrentLiqVolRateUnitID = .cboLiqVolumeRate.SelectedIndex

            intCurrentLiqLoadUnitID = .cboLiqLoad.SelectedIndex
            intCurrentMassRatePerAreaUnitID = .cboMassRatePerArea.SelectedIndex

            intCurrentTemperatureUnitID = .cboTemperature.SelectedIndex

            intCurrentPressureUnitID = .cboPressure.SelectedIndex
            intCurrentTwrDiaUnitID = .cboTwrDia.SelectedIndex

            intCurrentAreaUnitID = .cboArea.SelectedIndex

            intCurrentVolumeUnitID = .cboVolume.SelectedIndex
            intCurrentHeightUnitID = .cboHeight.SelectedIndex

            intCurrentLengthUnitID = .cboLength.SelectedIndex

            intCurrentSmallDimUnitID = .cboSmallDim.SelectedIndex

            intCurrentVelocityUnitID = .cboVelocity.SelectedIndex

            intCurrentCFactorUnitID = .cboCFactor.SelectedIndex

            intCurrentFFactorUnitID = .cboFFactor.SelectedIndex

            intCurrentPDropAbsUnitID = .cboPDropAbs.SelectedIndex

            intCurrentPDropIntUnitID = .cboPDropInt.SelectedIndex

            intCurrentHeadUnitID = .cboHead.SelectedIndex

            ' Only one of the two tray combos is read. When cboPDropHot is visible its selection
            ' wins and cboPDropTray is ignored, so the stored tray ID follows whichever combo the
            ' dialog shows.
            If .cboPDropHot.Visible = True Then
                intCurrentPDropTrayUnitID = .cboPDropHot.SelectedIndex
            Else
                intCurrentPDropTrayUnitID = .cboPDropTray.SelectedIndex
            End If

            intCurrentPDropIntPerLgtUnitID = .cboPDropPerLgt.SelectedIndex

            intCurrentPDropPackUnitID = .cboPDropPack.SelectedIndex

            intCurrentWeirLoadUnitID = .cboWeirLoad.SelectedIndex

            intCurrentEnthalpyUnitID = .cboEnthalpy.SelectedIndex

            intCurrentHeatRateUnitID = .cboHeatRate.SelectedIndex

            ' The weight and area IDs stored here also decide which currency-per-mass and
            ' currency-per-volume entries the cost factors use.
            intCurrentWeightUnitID = .cboWeight.SelectedIndex

            intCurrentCurrencyUnitID = .cboCurrency.SelectedIndex

        End With

        ' Defaults are saved only when blnDisplayForm is True; otherwise the new units drive the
        ' current factors, and this method itself assigns no intDefault field.
        If blnDisplayForm Then
            SaveCurrentUnitsAsDefaults()
        End If

        ' Raised last so that handlers see the complete new unit set. Because the IDs are Shared,
        ' factors on every other UConv change too, though only this instance raises the event.
        RaiseEvent ChangeUnits()
    End Sub

End Class
End Namespace
