Imports GasDensity54

Public Class GasDensityTests

    Private Shared mLast As GasDensityMain

    ''' <summary>Opens the calculator and puts gases with these molecular weights in rows 0, 1 ...</summary>
    Private Shared Function OpenWithGases(ByVal ParamArray dblMolWts() As Double) As GasDensityMain
        ' The calculator from the previous call is closed before a new one opens, since the
        ' helpers reach the form only through frmGasDensity.DefInstance and mLast is shared by
        ' every test in the class.
        If mLast IsNot Nothing Then mLast.CloseGasDensModule()
        Dim m As New GasDensityMain()
        mLast = m
        m.ActivateGasDensity("Zone 1")
        Dim frm As frmGasDensity = frmGasDensity.DefInstance
        ' Each molecular weight goes into row i: SetGasIndex and the list selection pick the slot,
        ' the weight is typed into the user-gas box and SetUserGas stores it; with no arguments
        ' the range 0 To -1 is empty and no rows are filled.
        For i As Short = 0 To CShort(dblMolWts.Length - 1)
            m.SetGasIndex(i, False)
            frm.lstGasNames.SelectedIndex = i
            m.SelectionChange(126, 0)
            frm.mskUserGasMW.Text = CStr(dblMolWts(i))
            m.SetUserGas()
        Next
        Return m
    End Function

    Private Shared Sub SetConditions(ByVal dblPressBar As Double, ByVal dblTempC As Double)
        Dim uc As New VelteRio.UConv()
        Dim frm As frmGasDensity = frmGasDensity.DefInstance
        ' Pressure is given in bar and divided by the converter's pressure factor, so the box
        ' holds it in the form's current unit.
        frm.txtPressure.Text = CStr(dblPressBar / uc.PressureConversionFactor)
        ' When the temperature unit id is 1 the form takes kelvin, so 273.15 is added: 50 C
        ' becomes 323.15 K.
        frm.txtTemperature.Text = CStr(If(VelteRio.UConv.intCurrentTemperatureUnitID = 1, dblTempC + 273.15, dblTempC))
    End Sub

    <Fact>
    Public Sub MixtureDensitySameByMoleAndWeightFractions()
        Dim m As GasDensityMain = OpenWithGases(28.013, 31.999)
        Dim frm As frmGasDensity = frmGasDensity.DefInstance
        SetConditions(10, 50)
        frm.txtMoleFrac0.Text = "0.79"
        frm.txtMoleFrac1.Text = "0.21"
        m.InputFieldAction(71, 74, 0, 0)
        ' Mole-averaged weight: 0.79 × 28.013 + 0.21 × 31.999 = 22.130 + 6.720 ≈ 28.850.
        Dim dblMw As Double = 0.79 * 28.013 + 0.21 * 31.999
        Assert.True(m.isDensityDefined)
        ' Ideal gas rho = P·MW/(R·T): 1,000,000 Pa × 28.850 / (8314.46 × 323.15) ≈ 10.738 kg/m3.
        Assert.Equal(10.0 * 100000.0 * dblMw / (8314.46 * 323.15), m.dblVapDensKgM3, 6)
        Dim dblByMole As Double = m.dblVapDensKgM3

        frm.optWeightFrac.Checked = True
        ' Weight fractions of the same mixture, x·MW/MW_mix: 22.130/28.850 ≈ 0.7671 and
        ' 6.720/28.850 ≈ 0.2329, which sum to 1, so the density must not change.
        frm.txtWeightFrac0.Text = CStr(0.79 * 28.013 / dblMw)
        frm.txtWeightFrac1.Text = CStr(0.21 * 31.999 / dblMw)
        m.InputFieldAction(71, 75, 1, 0)
        Assert.True(m.isDensityDefined)
        Assert.Equal(dblByMole, m.dblVapDensKgM3, 6)

        ' The total becomes about 0.7671 + 0.1 = 0.8671, so no density is defined, the total label
        ' shows it to four places and the density box is emptied.
        frm.txtWeightFrac1.Text = "0.1"
        m.InputFieldAction(71, 75, 1, 0)
        Assert.False(m.isDensityDefined)
        Assert.Equal(Format(0.79 * 28.013 / dblMw + 0.1, "0.0000"), frm.lblTotalWeightFraction.Text)
        Assert.Contains("weight fractions", frm.lblMessage.Text)
        Assert.Equal("", frm.txtDensity.Text)
    End Sub

    <Fact>
    Public Sub HumidityAndHumidGasDensity()
        Dim calc As New clsGasCalc()
        ' WaterPressure takes kelvin and returns psia, giving one atmosphere at 373.15 K.
        Assert.Equal(14.696, calc.WaterPressure(373.15), 2)
        Dim dblPwPsia As Double = calc.WaterPressure(323.15)
        Assert.Equal(1.789, dblPwPsia, 2)
        ' 122 is 323.15 K in Fahrenheit, so saturated humidity is (18.016/28.85) × Pw/(14.696 −
        ' Pw) with the Pw just read.
        Assert.Equal(18.016 / 28.85 * dblPwPsia / (14.696 - dblPwPsia), calc.SaturatedHumidity(122.0, 14.696, 28.85), 9)

        Dim m As GasDensityMain = OpenWithGases(28.85)
        Dim frm As frmGasDensity = frmGasDensity.DefInstance
        SetConditions(1.01325, 50)
        frm.txtMoleFrac0.Text = "1"
        frm.txtHumidity.Text = "100"
        m.InputFieldAction(71, 71, 0, 0)
        ' At 100 percent humidity the water mole fraction is Pw over total pressure, 1.01325 bar ×
        ' 14.50377 ≈ 14.696 psia, about 1.789/14.696 ≈ 0.122.
        Dim yw As Double = dblPwPsia / (1.01325 * 14.50377)
        Assert.True(m.isDensityDefined)
        Assert.Equal(101325.0 * (28.85 * (1 - yw) + 18.016 * yw) / (8314.46 * 323.15), m.dblVapDensKgM3, 4)
        ' Water at 18.016 is lighter than the 28.85 gas, so humid gas must be lighter than dry
        ' gas.
        Assert.True(m.dblVapDensKgM3 < 101325.0 * 28.85 / (8314.46 * 323.15))
    End Sub

    <Fact>
    Public Sub NaturalGasDensityFromTable()
        Dim calc As New clsGasCalc()
        Dim intErr As Short
        Assert.Equal(27.5482, calc.NaturalGasDensityKgM3(300, 40, intErr), 3)
        Dim dblMid As Double = calc.NaturalGasDensityKgM3(325, 50, intErr)
        Assert.InRange(dblMid, 22.8311, 42.735)
        ' 600 is outside what the table covers, so the result is 0 and the error code 1.
        Assert.Equal(0.0, calc.NaturalGasDensityKgM3(600, 40, intErr))
        Assert.Equal(CShort(1), intErr)

        Dim m As GasDensityMain = OpenWithGases()
        Dim frm As frmGasDensity = frmGasDensity.DefInstance
        ' Index 1 of the model list uses the natural-gas table, so no gases are added and the same
        ' 27.5482 is expected at 40 bar and 300 K.
        frm.cboCalcModel.SelectedIndex = 1
        SetConditions(40, 300 - 273.15)
        m.InputFieldAction(71, 28, 0, 0)
        Assert.True(m.isDensityDefined)
        Assert.Equal(27.5482, m.dblVapDensKgM3, 3)
        SetConditions(600, 300 - 273.15)
        m.InputFieldAction(71, 28, 0, 0)
        Assert.False(m.isDensityDefined)
        Assert.Contains("pressure", frm.lblMessage.Text)
    End Sub

End Class
