Imports System.Linq
Imports System.Windows.Forms
Imports App.Binding
Imports VelteRio

''' <summary>
''' 003 App: the unit converter VelteRio.UConv and its units dialog frmUnits.
''' </summary>
Public Class UConvTests

    ''' <summary>
    ''' Each quantity has a factor to the current units in the metric, English and custom
    ''' unit sets, and the custom set's saved defaults change what UConv reports.
    ''' </summary>
    <Fact>
    Public Sub ConvertsEachQuantityToTheCurrentUnitsInEveryUnitSet()
        Dim u As New UConv()
        Dim factors As New Dictionary(Of String, Func(Of Double)) From {
            {"Length", Function() u.LengthConversionFactor}, {"Height", Function() u.HeightConversionFactor},
            {"TwrDia", Function() u.TwrDiaConversionFactor}, {"Area", Function() u.AreaConversionFactor},
            {"Velocity", Function() u.VelocityConversionFactor}, {"MassRate", Function() u.MassRateConversionFactor},
            {"VapVolRate", Function() u.VapVolRateConversionFactor}, {"LiqVolRate", Function() u.LiqVolRateConversionFactor},
            {"VapDensity", Function() u.VapDensityConversionFactor}, {"LiqDensity", Function() u.LiqDensityConversionFactor},
            {"Pressure", Function() u.PressureConversionFactor}, {"Temperature", Function() u.TemperatureConversionFactor},
            {"TrayPDrop", Function() u.TrayPDropConversionFactor}, {"WeirLoad", Function() u.WeirLoadConversionFactor}}
        Dim seen As New List(Of String)
        ' 81 is the metric set, 70 the English one, 87 the saved (custom) defaults.
        For Each intSet As Short In New Short() {81, 70, 87}
            If intSet = 87 Then
                UConv.intDefaultLengthUnitID = 3
                UConv.intDefaultMassRateUnitID = 2
            End If
            u.UpdateUnitsForCase(intSet, "Valve Tray")
            For Each kv In factors
                Dim dblFactor As Double = kv.Value.Invoke()
                Assert.True(dblFactor > 0 AndAlso Not Double.IsInfinity(dblFactor), kv.Key)
            Next
            seen.Add(UConv.intCurrentLengthUnitID & "/" & UConv.intCurrentMassRateUnitID & "/" & u.LengthConversionFactor)
        Next
        Assert.NotEqual(seen(0), seen(2))
        Assert.Equal("3/2", seen(2).Substring(0, 3))
    End Sub

    ''' <summary>
    ''' The units dialog; OK applies the chosen unit and tells the owner, Cancel keeps the units.
    ''' </summary>
    <Fact>
    Public Sub UnitsDialogOkAppliesTheChoiceAndCancelLeavesTheUnits()
        Dim u As New UConv()
        Dim intHeard As Integer
        AddHandler u.ChangeUnits, Sub() intHeard += 1
        u.UpdateUnitsForCase(81, "Valve Tray")
        Dim intBefore As Short = UConv.intCurrentTwrDiaUnitID

        u.ActivateCustomUnitsForm("Valve Tray")
        Dim frm As frmUnits = Application.OpenForms.OfType(Of frmUnits)().Last()
        Assert.True(frm.Visible)
        frm.cboTwrDia.SelectedIndex = 3
        frm.cmdCancel.PerformClick()
        Assert.False(frm.Visible)
        Assert.Equal(intBefore, UConv.intCurrentTwrDiaUnitID)
        Assert.Equal(0, intHeard)

        u.ActivateCustomUnitsForm("Valve Tray")
        Assert.Equal(CInt(intBefore), frm.cboTwrDia.SelectedIndex)
        frm.cboTwrDia.SelectedIndex = 3
        frm.cmdOK.PerformClick()
        Assert.False(frm.Visible)
        Assert.Equal(3S, UConv.intCurrentTwrDiaUnitID)
        Assert.Equal(1, intHeard)
    End Sub

    ''' <summary>
    ''' A simulator's unit text becomes the factor and code of that unit, and an unknown
    ''' unit is reported as code -1 with no factor.
    ''' </summary>
    <Fact>
    Public Sub GetConversionConstantTurnsUnitTextIntoFactorAndCode()
        Dim u As New UConv()
        Dim intCode As Short
        ' Mass rate family and its second unit.
        Dim dblFactor As Double = u.GetConversionConstant(ResourceStrings.LookupString(10512), intCode, ResourceStrings.LookupString(11716), False)
        Assert.Equal(CShort(ConstantLookup.LookupValue(66)), intCode)
        UConv.intCurrentMassRateUnitID = intCode
        Assert.Equal(u.MassRateConversionFactor, dblFactor)
        Assert.True(dblFactor > 0)

        dblFactor = u.GetConversionConstant(ResourceStrings.LookupString(10512), intCode, "no such unit", False)
        Assert.Equal(-1S, intCode)
        Assert.Equal(0.0, dblFactor)

        dblFactor = u.GetConversionConstant("no such family", intCode, ResourceStrings.LookupString(11716), False)
        Assert.Equal(-1S, intCode)
        Assert.Equal(0.0, dblFactor)
    End Sub

End Class
