Option Strict Off
Option Explicit On

''' <summary>
''' The gas density module that the loadings hub opens. It owns frmGasDensity, handles the
''' events the form raises, computes through clsGasCalc and UConv, and hands the density back
''' with CloseGasDensity. Values are kept in bar, °C, kg/h, m3/h, Nm3/h and kg/m3 and shown in
''' the current units.
''' </summary>
Public Class GasDensityMain

#Region "Events"
    Public Delegate Sub ActivateHelpEventHandler(ByVal intCode As Short)
    Public Delegate Sub CloseGasDensityEventHandler(ByVal isDensityDefined As Boolean, ByVal dblVapDensKgM3 As Double)
    Public Delegate Sub ChangeUnitsEventHandler()
    Public Event ActivateHelp As ActivateHelpEventHandler
    Public Event CloseGasDensity As CloseGasDensityEventHandler
    Public Event ChangeUnits As ChangeUnitsEventHandler
#End Region

#Region "Variable Declarations"
    Private WithEvents mfrmGasDensity As frmGasDensity
    Private WithEvents mUConv As VelteRio.UConv
    Private mGasCalc As clsGasCalc
    Private lblGasNames(), lblMolWeights() As System.Windows.Forms.Label
    Private txtMoleFracs(), txtWeightFracs(), txtDryRates() As System.Windows.Forms.TextBox
    Private strDefaultMessage As String

    Private strGasName(18) As String
    Private dblMolWt(18) As Double
    Private dblMoleFrac(18) As Double
    Private dblWeightFrac(18) As Double
    Private dblDryRateKgHr(18) As Double
    ''' <summary>Composition basis (OptChange 127): 1 mole fractions, 2 weight fractions, 3 dry rates.</summary>
    Private intCompBasis As Short = 1
    ''' <summary>cboCalcModel: 0 ideal gas with Z, 1 natural gas table, 2 and 3 natural gas at
    ''' saturation from the pressure or from the temperature.</summary>
    Private intCalcModel As Short
    ''' <summary>Humidity basis (OptChange 104): 0 the humidity is given, 1 the water mass rate.</summary>
    Private intRateBasis As Short
    ''' <summary>The rate field typed last (20 mass, 22 volume, 24 standard, 29 total dry); the
    ''' other rates follow from it.</summary>
    Private intRateField As Short = 29
    Private intGasIndex As Short

    Public dblPressBar As Double = 1.01325
    Public dblTempC As Double = 20.0#
    Public dblCompressFact As Double = 1.0#
    ''' <summary>Relative humidity, % of the saturated humidity.</summary>
    Public dblHumidityPct As Double
    Public dblWaterRateKgHr As Double
    Public dblDryRateTotalKgHr As Double
    Public dblMassRateKgHr As Double
    Public dblVolRateM3Hr As Double
    Public dblStdRateNM3Hr As Double
    Public dblMolWtDry As Double
    Public dblMolWtWet As Double
    ''' <summary>Saturated humidity, kg water per kg dry gas, at the gas pressure and temperature.</summary>
    Public dblSatHumidity As Double
    Public dblVapDensKgM3 As Double
    Public isDensityDefined As Boolean
    Public strMessage As String = ""

    Private Const CMOLWTWATER As Double = 18.016
    Private Const CGASCONSTANT As Double = 8314.46      'J/(kmol K)
    Private Const CSTDMOLARVOLUME As Double = 22.414   'Nm3/kmol at 0 °C and 1.01325 bar
    Private Const CFRACTIONTOLERANCE As Double = 0.001
    Private Const CKELVINUNITID As Short = 1
#End Region

    Public Sub New()
        mGasCalc = New clsGasCalc
        mUConv = New VelteRio.UConv
    End Sub

#Region "Form Start and Close"
    ''' <summary>
    ''' Opens the calculator for a zone of the loadings hub; the result comes back with
    ''' CloseGasDensity when the form is closed.
    ''' </summary>
    Public Sub ActivateGasDensity(ByVal strZoneName As String)
        ' The form's handlers attach when mfrmGasDensity is set below, so the settings made
        ' here raise nothing into values not yet shown.
        mfrmGasDensity = Nothing
        With frmGasDensity.DefInstance
            lblGasNames = New System.Windows.Forms.Label() {.lblGasName0, .lblGasName1, .lblGasName2, .lblGasName3, .lblGasName4, .lblGasName5, .lblGasName6, .lblGasName7, .lblGasName8, .lblGasName9, .lblGasName10, .lblGasName11, .lblGasName12, .lblGasName13, .lblGasName14, .lblGasName15, .lblGasName16, .lblGasName17, .lblGasName18}
            lblMolWeights = New System.Windows.Forms.Label() {.lblMolWeight0, .lblMolWeight1, .lblMolWeight2, .lblMolWeight3, .lblMolWeight4, .lblMolWeight5, .lblMolWeight6, .lblMolWeight7, .lblMolWeight8, .lblMolWeight9, .lblMolWeight10, .lblMolWeight11, .lblMolWeight12, .lblMolWeight13, .lblMolWeight14, .lblMolWeight15, .lblMolWeight16, .lblMolWeight17, .lblMolWeight18}
            txtMoleFracs = New System.Windows.Forms.TextBox() {.txtMoleFrac0, .txtMoleFrac1, .txtMoleFrac2, .txtMoleFrac3, .txtMoleFrac4, .txtMoleFrac5, .txtMoleFrac6, .txtMoleFrac7, .txtMoleFrac8, .txtMoleFrac9, .txtMoleFrac10, .txtMoleFrac11, .txtMoleFrac12, .txtMoleFrac13, .txtMoleFrac14, .txtMoleFrac15, .txtMoleFrac16, .txtMoleFrac17, .txtMoleFrac18}
            txtWeightFracs = New System.Windows.Forms.TextBox() {.txtWeightFrac0, .txtWeightFrac1, .txtWeightFrac2, .txtWeightFrac3, .txtWeightFrac4, .txtWeightFrac5, .txtWeightFrac6, .txtWeightFrac7, .txtWeightFrac8, .txtWeightFrac9, .txtWeightFrac10, .txtWeightFrac11, .txtWeightFrac12, .txtWeightFrac13, .txtWeightFrac14, .txtWeightFrac15, .txtWeightFrac16, .txtWeightFrac17, .txtWeightFrac18}
            txtDryRates = New System.Windows.Forms.TextBox() {.txtDryRate0, .txtDryRate1, .txtDryRate2, .txtDryRate3, .txtDryRate4, .txtDryRate5, .txtDryRate6, .txtDryRate7, .txtDryRate8, .txtDryRate9, .txtDryRate10, .txtDryRate11, .txtDryRate12, .txtDryRate13, .txtDryRate14, .txtDryRate15, .txtDryRate16, .txtDryRate17, .txtDryRate18}
            strDefaultMessage = .lblMessage.Text
            .lblZone.Text = strZoneName
            .cboCalcModel.SelectedIndex = intCalcModel
            .optMoleFrac.Checked = (intCompBasis = 1)
            .optWeightFrac.Checked = (intCompBasis = 2)
            .optDryRate.Checked = (intCompBasis = 3)
            .optSelection1.Checked = (intRateBasis = 1)
            .optSelection0.Checked = (intRateBasis = 0)
            mfrmGasDensity = frmGasDensity.DefInstance
            ShowValues()
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' Close button, File Exit and the window's own close box: the density goes back to the hub.
    ''' </summary>
    Public Sub CloseGasDensModule() Handles mfrmGasDensity.CloseGasDensModule
        ReadValues()
        Calculate()
        RaiseEvent CloseGasDensity(isDensityDefined, dblVapDensKgM3)
        mfrmGasDensity.Hide()
        mfrmGasDensity = Nothing
    End Sub

    Public Sub ActivateHelpFromForm(ByVal intCode As Short) Handles mfrmGasDensity.ActivateHelp
        RaiseEvent ActivateHelp(intCode)
    End Sub
#End Region

#Region "Form Events"
    ''' <summary>
    ''' Leave (71) and Enter in KeyDown (73) recalculate; a key typed (72) into a rate box makes
    ''' that rate the one the others follow.
    ''' </summary>
    Public Sub InputFieldAction(ByVal intActionCode As Short, ByVal intFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short) Handles mfrmGasDensity.InputFieldAction
        Select Case intActionCode
            Case 72
                If intFieldCode = 20 Or intFieldCode = 22 Or intFieldCode = 24 Or intFieldCode = 29 Then intRateField = intFieldCode
            Case 71
                UpdateValues()
            Case 73
                If KeyCode = System.Windows.Forms.Keys.Return Then UpdateValues()
        End Select
    End Sub

    Public Sub OptChange(ByVal intCode As Short, ByVal intNewValue As Short) Handles mfrmGasDensity.OptChange
        With mfrmGasDensity
            ' Each option raises on clearing as well as on setting, so the checked boxes decide.
            Select Case intCode
                Case 127
                    If .optMoleFrac.Checked Then intCompBasis = 1
                    If .optWeightFrac.Checked Then intCompBasis = 2
                    If .optDryRate.Checked Then intCompBasis = 3
                Case 104
                    If .optSelection1.Checked Then intRateBasis = 1 Else intRateBasis = 0
            End Select
        End With
        UpdateValues()
    End Sub

    ''' <summary>
    ''' 125: the calculation model changed. 126: a gas was picked from the list; the user-gas
    ''' panel opens with its name for the molecular weight.
    ''' </summary>
    Public Sub SelectionChange(ByVal intCode As Short, ByVal intNewValue As Short) Handles mfrmGasDensity.SelectionChange
        With mfrmGasDensity
            Select Case intCode
                Case 125
                    If intNewValue >= 0 Then intCalcModel = intNewValue
                    ' Z is the natural gas models' result; the ideal gas model starts again from 1.
                    If intCalcModel = 0 Then .txtCompressFact.Text = "1"
                    UpdateValues()
                Case 126
                    If .lstGasNames.SelectedIndex < 0 Then Exit Sub
                    .lstGasNames.Visible = False
                    .txtUserGasName.Text = .lstGasNames.Text
                    If dblMolWt(intGasIndex) > 0 Then .mskUserGasMW.Text = CStr(dblMolWt(intGasIndex)) Else .mskUserGasMW.Text = ""
                    .fraUGas.Visible = True
                    .fraUGas.BringToFront()
                    .mskUserGasMW.Focus()
            End Select
        End With
    End Sub

    ''' <summary>
    ''' A left click on a component's name opens the gas list for that row, a right click asks
    ''' to delete the row's gas.
    ''' </summary>
    Public Sub SetGasIndex(ByVal intIndex As Short, ByVal isRightButton As Boolean) Handles mfrmGasDensity.SetGasIndex
        intGasIndex = intIndex
        With mfrmGasDensity
            If isRightButton Then
                .fraDelete.Visible = True
                .fraDelete.BringToFront()
            Else
                .lstGasNames.Visible = True
                .lstGasNames.BringToFront()
                .lstGasNames.Focus()
            End If
        End With
    End Sub

    Public Sub SetUserGas() Handles mfrmGasDensity.SetUserGas
        With mfrmGasDensity
            ReadValues()
            strGasName(intGasIndex) = .txtUserGasName.Text
            dblMolWt(intGasIndex) = Val(.mskUserGasMW.Text)
            .fraUGas.Visible = False
        End With
        Calculate()
        ShowValues()
    End Sub

    Public Sub DeleteGas() Handles mfrmGasDensity.DeleteGas
        ReadValues()
        strGasName(intGasIndex) = ""
        dblMolWt(intGasIndex) = 0
        dblMoleFrac(intGasIndex) = 0
        dblWeightFrac(intGasIndex) = 0
        dblDryRateKgHr(intGasIndex) = 0
        mfrmGasDensity.fraDelete.Visible = False
        Calculate()
        ShowValues()
    End Sub

    ''' <summary>
    ''' Units menu: 8 metric, 7 English, 9 the custom units dialog, 10 the default units. In
    ''' UpdateUnitsForCase code 81 takes the first unit of each list (kg/hr, m, kg/m3 ...), the
    ''' other codes up to 86 the second set, and 87 the defaults.
    ''' </summary>
    Public Sub UpdateUnits(ByVal intCode As Short) Handles mfrmGasDensity.UpdateUnits
        ReadValues()
        Select Case intCode
            Case 7
                mUConv.UpdateUnitsForCase(70, "")
            Case 8
                mUConv.UpdateUnitsForCase(81, "")
            Case 9
                mUConv.ActivateCustomUnitsForm("")
                Exit Sub
            Case 10
                mUConv.UpdateUnitsForCase(87, "")
        End Select
        UnitsChanged()
    End Sub

    ''' <summary>
    ''' Raised by UConv after OK in the units dialog, or by UpdateUnits above.
    ''' </summary>
    Public Sub UnitsChanged() Handles mUConv.ChangeUnits
        ShowValues()
        RaiseEvent ChangeUnits()
    End Sub

    ''' <summary>
    ''' Print (False) or preview (True) the calculator as it is shown.
    ''' </summary>
    Public Sub PrintGasDensReport(ByVal isPreview As Boolean) Handles mfrmGasDensity.PrintGasDensReport
        Dim bmpForm As New System.Drawing.Bitmap(mfrmGasDensity.Width, mfrmGasDensity.Height)
        mfrmGasDensity.DrawToBitmap(bmpForm, New System.Drawing.Rectangle(0, 0, bmpForm.Width, bmpForm.Height))
        Dim docReport As New System.Drawing.Printing.PrintDocument
        AddHandler docReport.PrintPage, Sub(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) e.Graphics.DrawImage(bmpForm, e.MarginBounds.Location)
        If isPreview Then
            Dim dlgPreview As New System.Windows.Forms.PrintPreviewDialog
            dlgPreview.Document = docReport
            dlgPreview.ShowDialog()
        Else
            docReport.Print()
        End If
    End Sub
#End Region

#Region "Calculation"
    ''' <summary>
    ''' Reads the form, recalculates and shows the results.
    ''' </summary>
    Public Sub UpdateValues()
        ReadValues()
        Calculate()
        ShowValues()
    End Sub

    ''' <summary>
    ''' Density and rates from the values held: composition, humidity, pressure, temperature and
    ''' the calculation model. Fractions that do not add to one leave the density undefined and
    ''' say so in strMessage.
    ''' </summary>
    Public Sub Calculate()
        Dim dblTempK As Double = dblTempC + 273.15
        Dim dblTotal, dblSum As Double
        Dim intErr As Short
        Dim intRow As Short
        isDensityDefined = False
        strMessage = ""
        dblMolWtDry = 0

        ' Composition: fill the two other columns from the basis column.
        If intCompBasis = 3 Then
            dblTotal = 0
            For intRow = 0 To 18 : dblTotal += dblDryRateKgHr(intRow) : Next
            dblDryRateTotalKgHr = dblTotal
            For intRow = 0 To 18
                If dblTotal > 0 Then dblWeightFrac(intRow) = dblDryRateKgHr(intRow) / dblTotal Else dblWeightFrac(intRow) = 0
            Next
        End If
        dblTotal = 0
        dblSum = 0
        For intRow = 0 To 18
            If intCompBasis = 1 Then
                dblTotal += dblMoleFrac(intRow)
                dblSum += dblMoleFrac(intRow) * dblMolWt(intRow)
            ElseIf dblMolWt(intRow) > 0 Then
                dblTotal += dblWeightFrac(intRow)
                dblSum += dblWeightFrac(intRow) / dblMolWt(intRow)
            Else
                dblTotal += dblWeightFrac(intRow)
            End If
            If dblMolWt(intRow) <= 0 And (intCompBasis = 1 And dblMoleFrac(intRow) > 0 Or intCompBasis <> 1 And dblWeightFrac(intRow) > 0) Then
                strMessage = "Row " & (intRow + 1) & " has no molecular weight."
            End If
        Next
        If intCompBasis = 1 Then
            If dblTotal > 0 Then dblMolWtDry = dblSum / dblTotal
            If dblTotal > 0 And strMessage = "" Then
                For intRow = 0 To 18 : dblWeightFrac(intRow) = dblMoleFrac(intRow) * dblMolWt(intRow) / dblSum : Next
            End If
            If Math.Abs(dblTotal - 1.0#) > CFRACTIONTOLERANCE Then strMessage = "The mole fractions add up to " & Format(dblTotal, "0.0000") & ", not 1."
        Else
            If dblSum > 0 Then dblMolWtDry = dblTotal / dblSum
            If dblSum > 0 And strMessage = "" Then
                For intRow = 0 To 18
                    If dblMolWt(intRow) > 0 Then dblMoleFrac(intRow) = dblWeightFrac(intRow) / dblMolWt(intRow) / dblSum Else dblMoleFrac(intRow) = 0
                Next
            End If
            If Math.Abs(dblTotal - 1.0#) > CFRACTIONTOLERANCE Then strMessage = "The weight fractions add up to " & Format(dblTotal, "0.0000") & ", not 1."
        End If
        ' A composition in error gives no molecular weight; the natural gas models need none.
        If strMessage <> "" Then dblMolWtDry = 0
        If intCalcModel > 0 Then strMessage = ""

        ' Humidity: the water held per kg of dry gas, from the humidity or from the water rate.
        dblSatHumidity = mGasCalc.SaturatedHumidity(dblTempC * 1.8 + 32.0#, dblPressBar * 14.50377, dblMolWtDry)
        Dim dblWaterRatio As Double = dblHumidityPct / 100.0# * dblSatHumidity
        Dim intPass As Short
        For intPass = 1 To 20
            If intRateBasis = 1 Then
                If dblDryRateTotalKgHr > 0 Then dblWaterRatio = dblWaterRateKgHr / dblDryRateTotalKgHr Else dblWaterRatio = 0
                If dblSatHumidity > 0 Then dblHumidityPct = 100.0# * dblWaterRatio / dblSatHumidity
            End If
            If dblMolWtDry > 0 Then dblMolWtWet = (1.0# + dblWaterRatio) / (1.0# / dblMolWtDry + dblWaterRatio / CMOLWTWATER) Else dblMolWtWet = 0

            ' Density by the calculation model.
            Select Case intCalcModel
                Case 1
                    dblVapDensKgM3 = mGasCalc.NaturalGasDensityKgM3(dblTempK, dblPressBar, intErr)
                    If intErr = 1 Then strMessage = "The temperature lies outside the natural gas table (100 to 500 K)."
                    If intErr = 2 Then strMessage = "The pressure lies outside the natural gas table (1 to 500 bar)."
                Case 2, 3
                    Dim dblSatPressBar As Double = dblPressBar
                    If intCalcModel = 3 Then dblSatPressBar = 0
                    intErr = 0
                    dblVapDensKgM3 = mGasCalc.NaturalGasSaturatedDensityKgM3(dblTempK, dblSatPressBar, intErr)
                    If intErr <> 0 Then
                        strMessage = "The point lies outside the natural gas saturation line (90.7 to 190 K, 0.117 to 45.2 bar)."
                    Else
                        dblTempC = dblTempK - 273.15
                        dblPressBar = dblSatPressBar
                    End If
                Case Else
                    If dblMolWtWet > 0 Then dblVapDensKgM3 = dblPressBar * 100000.0# * dblMolWtWet / (dblCompressFact * CGASCONSTANT * dblTempK) Else dblVapDensKgM3 = 0
            End Select
            If intCalcModel > 0 And dblVapDensKgM3 > 0 And dblMolWtWet > 0 Then dblCompressFact = dblPressBar * 100000.0# * dblMolWtWet / (dblVapDensKgM3 * CGASCONSTANT * dblTempK)

            ' Rates: the one typed last gives the others.
            Select Case intRateField
                Case 20
                    If intRateBasis = 1 Then dblDryRateTotalKgHr = dblMassRateKgHr - dblWaterRateKgHr Else dblDryRateTotalKgHr = dblMassRateKgHr / (1.0# + dblWaterRatio)
                Case 22
                    dblDryRateTotalKgHr = dblVolRateM3Hr * dblVapDensKgM3 / (1.0# + dblWaterRatio)
                Case 24
                    dblDryRateTotalKgHr = dblStdRateNM3Hr / CSTDMOLARVOLUME * dblMolWtWet / (1.0# + dblWaterRatio)
            End Select
            If intRateBasis = 0 Or intRateField = 29 Or intPass > 1 And Math.Abs(dblWaterRatio * dblDryRateTotalKgHr - dblWaterRateKgHr) < 0.000001 * (1.0# + dblWaterRateKgHr) Then Exit For
        Next
        If intRateBasis = 0 Then dblWaterRateKgHr = dblWaterRatio * dblDryRateTotalKgHr
        dblMassRateKgHr = dblDryRateTotalKgHr * (1.0# + dblWaterRatio)
        If dblVapDensKgM3 > 0 Then dblVolRateM3Hr = dblMassRateKgHr / dblVapDensKgM3
        If dblMolWtWet > 0 Then dblStdRateNM3Hr = dblMassRateKgHr / dblMolWtWet * CSTDMOLARVOLUME
        For intRow = 0 To 18
            If intCompBasis <> 3 Then dblDryRateKgHr(intRow) = dblWeightFrac(intRow) * dblDryRateTotalKgHr
        Next
        If dblVapDensKgM3 > 0 And strMessage = "" Then isDensityDefined = True
    End Sub

    ''' <summary>
    ''' Takes the inputs from the form into the values held; the results shown are left alone.
    ''' </summary>
    Private Sub ReadValues()
        Dim intRow As Short
        With mfrmGasDensity
            dblPressBar = Val(.txtPressure.Text) * mUConv.PressureConversionFactor
            dblTempC = TempCFromShown(Val(.txtTemperature.Text))
            If intCalcModel = 0 Then dblCompressFact = Val(.txtCompressFact.Text)
            If dblCompressFact <= 0 Then dblCompressFact = 1.0#
            If intRateBasis = 0 Then dblHumidityPct = Val(.txtHumidity.Text) Else dblWaterRateKgHr = Val(.txtWaterMassRate.Text) * mUConv.MassRateConversionFactor
            Select Case intRateField
                Case 20
                    dblMassRateKgHr = Val(.txtMassRate.Text) * mUConv.MassRateConversionFactor
                Case 22
                    dblVolRateM3Hr = Val(.txtVolumeRate.Text) * mUConv.VapVolRateConversionFactor
                Case 24
                    dblStdRateNM3Hr = Val(.txtStandardRate.Text) * mUConv.VapStdRateConversionFactor
                Case 29
                    If intCompBasis <> 3 Then dblDryRateTotalKgHr = Val(.txtTotalDryRate.Text) * mUConv.MassRateConversionFactor
            End Select
            For intRow = 0 To 18
                Select Case intCompBasis
                    Case 1
                        dblMoleFrac(intRow) = Val(txtMoleFracs(intRow).Text)
                    Case 2
                        dblWeightFrac(intRow) = Val(txtWeightFracs(intRow).Text)
                    Case 3
                        dblDryRateKgHr(intRow) = Val(txtDryRates(intRow).Text) * mUConv.MassRateConversionFactor
                End Select
            Next
        End With
    End Sub

    ''' <summary>
    ''' Shows the values held, in the current units.
    ''' </summary>
    Private Sub ShowValues()
        Dim intRow As Short
        Dim dblMoleTotal, dblWeightTotal As Double
        With mfrmGasDensity
            For intRow = 0 To 18
                lblGasNames(intRow).Text = strGasName(intRow)
                If dblMolWt(intRow) > 0 Then lblMolWeights(intRow).Text = Format(dblMolWt(intRow), "0.000") Else lblMolWeights(intRow).Text = ""
                txtMoleFracs(intRow).Text = Format(dblMoleFrac(intRow), "0.0000")
                txtWeightFracs(intRow).Text = Format(dblWeightFrac(intRow), "0.0000")
                txtDryRates(intRow).Text = Format(dblDryRateKgHr(intRow) / mUConv.MassRateConversionFactor, "0.###")
                dblMoleTotal += dblMoleFrac(intRow)
                dblWeightTotal += dblWeightFrac(intRow)
            Next
            .lblTotalMoleFraction.Text = Format(dblMoleTotal, "0.0000")
            .lblTotalWeightFraction.Text = Format(dblWeightTotal, "0.0000")
            .lblTotalMolWt.Text = Format(dblMolWtDry, "0.000")
            .txtPressure.Text = Format(dblPressBar / mUConv.PressureConversionFactor, "0.#####")
            .txtTemperature.Text = Format(TempCToShown(dblTempC), "0.###")
            .txtCompressFact.Text = Format(dblCompressFact, "0.0000")
            .txtHumidity.Text = Format(dblHumidityPct, "0.##")
            .txtWaterMassRate.Text = Format(dblWaterRateKgHr / mUConv.MassRateConversionFactor, "0.###")
            .txtTotalDryRate.Text = Format(dblDryRateTotalKgHr / mUConv.MassRateConversionFactor, "0.###")
            .txtMassRate.Text = Format(dblMassRateKgHr / mUConv.MassRateConversionFactor, "0.###")
            .txtVolumeRate.Text = Format(dblVolRateM3Hr / mUConv.VapVolRateConversionFactor, "0.###")
            .txtStandardRate.Text = Format(dblStdRateNM3Hr / mUConv.VapStdRateConversionFactor, "0.###")
            If isDensityDefined Then .txtDensity.Text = Format(dblVapDensKgM3 / mUConv.VapDensityConversionFactor, "0.0000") Else .txtDensity.Text = ""
            If strMessage = "" Then .lblMessage.Text = strDefaultMessage Else .lblMessage.Text = strMessage
            .lblPressUnit.Text = mUConv.strCurUnitName(VelteRio.UConv.UnitCodesEnum.PRESSUREID, True)
            .lblTempUnit.Text = mUConv.strCurUnitName(VelteRio.UConv.UnitCodesEnum.TEMPERATUREID, True)
            .lblVDensUnit.Text = mUConv.strCurUnitName(VelteRio.UConv.UnitCodesEnum.VAPDENSITYID, True)
            .lblVMassUnit.Text = mUConv.strCurUnitName(VelteRio.UConv.UnitCodesEnum.MASSRATEID, True)
            .lblWMassUnit.Text = .lblVMassUnit.Text
            .lblDryMassUnit.Text = .lblVMassUnit.Text
            .lblVVolUnit.Text = mUConv.strCurUnitName(VelteRio.UConv.UnitCodesEnum.VAPVOLUMERATEID, True)
            .lblStdRateUnit.Text = mUConv.strCurUnitName(VelteRio.UConv.UnitCodesEnum.VAPSTDRATEID, True)
        End With
    End Sub

    ''' <summary>
    ''' UConv converts by factors alone, so the temperature goes by its unit: K where the current
    ''' temperature unit is the units dialog's K (list position 1), else °C.
    ''' </summary>
    Private Function TempCFromShown(ByVal dblShown As Double) As Double
        If VelteRio.UConv.intCurrentTemperatureUnitID = CKELVINUNITID Then Return dblShown - 273.15
        Return dblShown
    End Function

    Private Function TempCToShown(ByVal dblTempC As Double) As Double
        If VelteRio.UConv.intCurrentTemperatureUnitID = CKELVINUNITID Then Return dblTempC + 273.15
        Return dblTempC
    End Function
#End Region

End Class
