Imports AlleRio

Namespace VelteRio
Partial Public Class UConv

#Region " Variable Declarations "
    ''' <summary>
    ''' These fields hold factors copied once in the constructor. ApplyFormUnits does not recompute
    ''' them, so after a unit change they still reflect the units in force at construction.
    ''' </summary>
    Private _conversionFactor1 As Double
    Private _conversionFactor2 As Double
    Private _conversionFactor3 As Double
    Private _conversionFactor4 As Double
    Private _conversionFactor5 As Double
    Private _conversionFactor6 As Double
    Private _conversionFactor7 As Double
    Private _conversionFactor8 As Double
    Private _conversionFactor9 As Double
    Private _areaFactor As Double
    Private _conversionFactor11 As Double
    Private _conversionFactor12 As Double
    Private _angleConversionFactor As Double
    Private _trayFunction As TrayFunc
    ''' <summary>
    ''' WithEvents lets the Handles clause on ApplyFormUnits attach to this form. Assigning a new
    ''' frmUnits moves the handler to the new instance.
    ''' </summary>
    Private WithEvents UnitsForm As frmUnits
#End Region
#Region " Events "
    ''' <summary>
    ''' Raised only at the end of ApplyFormUnits, after every unit ID from the form has been stored,
    ''' so handlers read the new selections.
    ''' </summary>
    Public Event ChangeUnits As ChangeUnitsEventHandler

#End Region
#Region " Shared Functions "
    ''' <summary>
    ''' Each factor below reads the current unit IDs, so those IDs must already be set before a
    ''' UConv is created.
    ''' </summary>
    Sub New()
        _conversionFactor1 = VapLoadConversionFactor
        _conversionFactor2 = TemperatureConversionFactor
        _conversionFactor3 = LiqDensityConversionFactor
        _conversionFactor4 = VapDensityConversionFactor
        _conversionFactor6 = FFactorConversionFactor
        _conversionFactor7 = CurrencyConversionFactor
        _conversionFactor5 = VelocityConversionFactor
        _conversionFactor8 = WeightConversionFactor
        _conversionFactor9 = MassRateConversionFactor
        _areaFactor = VolumeConversionFactor
        _conversionFactor11 = MomentumConversionFactor
        ' Fixed at 1, so it does not follow any unit selection.
        _conversionFactor12 = 1
        ' atan(20/180) is about 0.11066 radians. Multiplying by 180/PI gives about 6.34 degrees.
        _angleConversionFactor = Math.Atan(20 / 180) * (180 / Math.PI)
        _trayFunction = New TrayFunc()
        ' Creating the form here is what connects its SetCustomUnits event to ApplyFormUnits.
        UnitsForm = New frmUnits()
    End Sub
    ''' <summary>
    ''' Unlike the constructor fields, each property below calls ConvertValue again on every read,
    ''' using the unit IDs current at that moment.
    ''' </summary>
    Public ReadOnly Property MassRateConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentMassRateUnitID, intCurrentMassRateUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property VapVolRateConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentVapVolRateUnitID, intCurrentVapVolRateUnitID, 1)
        End Get
    End Property

    Public ReadOnly Property TotalVolRateConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentTotalVolRateUnitID, intCurrentTotalVolRateUnitID, 1)
        End Get
    End Property

    Public ReadOnly Property VapDensityConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentVapDensityUnitID, intCurrentVapDensityUnitID, 1)

        End Get
    End Property

    Public ReadOnly Property LiqDensityConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentLiqDensityUnitID, intCurrentLiqDensityUnitID, 1)

        End Get
    End Property
    Public ReadOnly Property MaterialDensityConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentMaterialDensityUnitID, intCurrentMaterialDensityUnitID, 1)

        End Get
    End Property
    ''' <summary>
    ''' Only F-factor unit index 1 returns the plain factor. Every other index is divided by
    ''' MtoFtCFac.
    ''' </summary>
    Public ReadOnly Property MeshAreaConversionFactor() As Double
        Get
            Dim boo_special As Boolean = (intCurrentFFactorUnitID = 1)
            Dim blnIsFeet As Boolean = boo_special
            Dim blnNotFeet As Boolean = Not blnIsFeet
            If blnNotFeet Then
                Return ConvertValue(intCurrentFFactorUnitID, intCurrentFFactorUnitID, 1) / MtoFtCFac
            Else
                Return ConvertValue(intCurrentFFactorUnitID, intCurrentFFactorUnitID, 1)
            End If
        End Get
    End Property

    Public ReadOnly Property LiqVolRateConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentLiqVolRateUnitID, intCurrentLiqVolRateUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property TwrDiaConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentTwrDiaUnitID, intCurrentTwrDiaUnitID, 1)

        End Get
    End Property
    Public ReadOnly Property LiqLoadConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentLiqLoadUnitID, intCurrentLiqLoadUnitID, 1)
        End Get
    End Property
    ''' <summary>
    ''' Takes the mist-load ID and the liquid-load ID, so a change to either selection changes this
    ''' factor.
    ''' </summary>
    Public ReadOnly Property MistLoadConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentMistLoadUnitID, intCurrentLiqLoadUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property MassRatePerAreaConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentMassRatePerAreaUnitID, intCurrentMassRatePerAreaUnitID, 1)
        End Get
    End Property
    ''' <summary>
    ''' Combines the weight-per-area ID with the mass-rate-per-area ID.
    ''' </summary>
    Public ReadOnly Property WeightPerAreaConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentWeightPerAreaUnitID, intCurrentMassRatePerAreaUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property FFactorConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentFFactorUnitID, intCurrentFFactorUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property CFactorConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentCFactorUnitID, intCurrentCFactorUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property PackingPDropConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentPDropPackUnitID, intCurrentPDropPackUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property HeightConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentHeightUnitID, intCurrentHeightUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property AreaConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentAreaUnitID, intCurrentAreaUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property VolumeConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentVolumeUnitID, intCurrentVolumeUnitID, 1)
        End Get
    End Property
    ''' <summary>
    ''' Combines the unit-density ID with the area ID.
    ''' </summary>
    Public ReadOnly Property UnitDensityConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentUnitDensityUnitID, intCurrentAreaUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property LengthConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentLengthUnitID, intCurrentLengthUnitID, 1)

        End Get
    End Property
    Public ReadOnly Property SmallDimConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentSmallDimUnitID, intCurrentSmallDimUnitID, 1)

        End Get
    End Property
    Public ReadOnly Property TrayPDropConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentPDropTrayUnitID, intCurrentPDropTrayUnitID, 1)
        End Get

    End Property

    Public ReadOnly Property AbsPDropConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentPDropAbsUnitID, intCurrentPDropAbsUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property IntPDropConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentPDropIntUnitID, intCurrentPDropIntUnitID, 1)
        End Get
    End Property

    Public ReadOnly Property IntPDropPerLgtConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentPDropIntPerLgtUnitID, intCurrentPDropIntPerLgtUnitID, 1)
        End Get
    End Property

    ''' <summary>
    ''' As the default property, an indexer call such as conv(density) resolves here. The density
    ''' goes in the argument the plain factors fill with 1, so the result depends on the density
    ''' passed in.
    ''' </summary>
    Default Public ReadOnly Property IntPDropHotConversionFactor(ByVal LiqDensLbFt3 As Double) As Double
        Get
            Return ConvertValue(inchWater, intCurrentPDropTrayUnitID, LiqDensLbFt3)
        End Get
    End Property

    ''' <summary>
    ''' Same conversion from inchWater, but the target is always unit ID 1, whatever tray unit is
    ''' selected.
    ''' </summary>
    Public ReadOnly Property IntPDropHotConversionFactorPsiaToIn(ByVal LiqDensLbFt3 As Double) As Double
        Get
            Return ConvertValue(inchWater, 1, LiqDensLbFt3)
        End Get
    End Property

    ''' <summary>
    ''' Needs a density for the same reason as the hot pressure-drop factors.
    ''' </summary>
    Public ReadOnly Property HeadConversionFactor(ByVal LiqDensLbFt3 As Double) As Double
        Get
            Return ConvertValue(intCurrentHeadUnitID, intCurrentHeadUnitID, LiqDensLbFt3)
        End Get
    End Property


    Public ReadOnly Property WeirLoadConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentWeirLoadUnitID, intCurrentWeirLoadUnitID, 1)

        End Get
    End Property

    Public ReadOnly Property PressureConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentPressureUnitID, intCurrentPressureUnitID, 1)
        End Get
    End Property
    ''' <summary>
    ''' Combines the heat-coefficient ID with the enthalpy ID.
    ''' </summary>
    Public ReadOnly Property HeatCoefConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentHeatCoefUnitID, intCurrentEnthalpyUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property EnthalpyConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentEnthalpyUnitID, intCurrentEnthalpyUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property HeatRateConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentHeatRateUnitID, intCurrentHeatRateUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property WeightConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentWeightUnitID, intCurrentWeightUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property CurrencyConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentCurrencyUnitID, intCurrentCurrencyUnitID, 1)
        End Get
    End Property
    Public ReadOnly Property VapLoadConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentVapLoadUnitID, intCurrentVapLoadUnitID, 1)
        End Get
    End Property

    Public ReadOnly Property VelocityConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentVelocityUnitID, intCurrentVelocityUnitID, 1)
        End Get
    End Property
    ''' <summary>
    ''' Combines the design-velocity ID with the velocity ID.
    ''' </summary>
    Public ReadOnly Property DesVelocityConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentDesVelocityUnitID, intCurrentVelocityUnitID, 1)
        End Get
    End Property

    Public ReadOnly Property VapStdRateConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentVapStdRateUnitID, intCurrentVapStdRateUnitID, 1)
        End Get
    End Property
    ''' <summary>
    ''' Combines the momentum ID with the F-factor ID.
    ''' </summary>
    Public ReadOnly Property MomentumConversionFactor() As Double
        Get
            Return ConvertValue(intCurrentMomentumUnitID, intCurrentFFactorUnitID, 1)
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Unit IDs are combo positions, so reordering a combo's items changes which unit each stored
    ''' ID names. A combo with no selection gives -1. Material density, mist load, weight per area,
    ''' unit density, heat coefficient, design velocity and momentum IDs are not read from the form
    ''' and keep their earlier values.
    ''' </summary>
    Private Sub ApplyFormUnits(ByVal blnDisplayForm As Boolean) Handles UnitsForm.SetCustomUnits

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

            ' Both combos write the same tray ID, and the visible one wins. Visible reads False
            ' while the form itself is not shown, so in that case the tray combo is used.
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

            intCurrentWeightUnitID = .cboWeight.SelectedIndex

            intCurrentCurrencyUnitID = .cboCurrency.SelectedIndex

        End With

        ' The flag only decides whether the selections are saved as defaults. ChangeUnits is
        ' raised either way.
        If blnDisplayForm Then
            SaveCurrentUnitsAsDefaults()
        End If

        RaiseEvent ChangeUnits()
    End Sub

End Class
End Namespace
