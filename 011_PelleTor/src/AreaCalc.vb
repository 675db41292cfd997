' Drives an area-entry form for a tower shape. When the form raises a shape change, the code shows
' or hides the diameter, size and pad-angle inputs, records the shape code, and redraws every
' value in the current units. Values are stored in metres, square metres and degrees. Each value
' has a flag; when the flag is set, that value's text is shown in red. isAreaChange checks this
' stored state against one load entry and reports whether any of it differs.
Option Compare Text
Imports System
Imports System.Drawing
Imports AlleRio
Imports VelteRio
Imports KGLoadings

Partial Public Class AreaCalc
    ''' <summary>
    ''' Only the unit and tray helpers are created here. frmArea is not assigned, and every form
    ''' method dereferences it, so it must be set before a shape change or refresh.
    ''' </summary>
    Public Sub New()
        mTrayFunc = New TrayFunc
        mUConv = New UConv
    End Sub

#Region "  Module Variavles  "

    Private WithEvents frmArea As frmCalcArea
    Private mTrayFunc As TrayFunc
    Private mUConv As UConv
    Private mUtType As UtType
    Private blnIsClosed As Boolean
    Private dblTwrDiaM As Double
    Private dblWidthM As Double
    Private dblHeightM As Double
    Private dblPadAngleDeg As Double
    Private dblTwrAreaM2 As Double
    Private dblElements As Double
    ''' <summary>
    ''' Holds the shape code from the last SetShapeParameters call, and isAreaChange compares it
    ''' against the load's area type.
    ''' </summary>
    Private mintAreaType As Short
    ''' <summary>
    ''' Each of these flags turns its value's text red on refresh, and in isAreaChange a set flag
    ''' means the value itself is compared.
    ''' </summary>
    Private blnTwrDiaF As Boolean
    Private blnWidthF As Boolean
    Private blnHeightF As Boolean
    Private blnPadAngleF As Boolean
    Private blnTwrAreaF As Boolean


#End Region

    Public Event AreaExit(ByVal isClosed As Boolean)

    ''' <summary>
    ''' Every optional control is first reset, with pad angle hidden, and each case then hides what
    ''' it does not use. Shape 1 keeps only the diameter. Shape 2 uses two widths with no diameter.
    ''' Both of these leave the area editable. Shape 5 uses the diameter and the inner diameter, and
    ''' the area's read-only state is left as it was. Any other code, for example 3, shows
    ''' everything including pad angle and locks the area.
    ''' </summary>
    Public Sub SetShapeParameters(ByVal intShapeType As Short) Handles frmArea.ShapeChange
        With frmArea
            .lblDiameter.Visible = True
            .txtDiameter.Visible = True
            .lblDiaUnit.Visible = True
            .lblSize1.Visible = True
            .txtSize1.Visible = True
            .lblSize1Unit.Visible = True
            .lblSize2.Visible = True
            .txtSize2.Visible = True
            .lblSize2Unit.Visible = True
            .lblPadAngle.Visible = False
            .txtPadAngle.Visible = False
            .lblPadAngleUnit.Visible = False
            ' The shape code is stored before the layout changes, so isAreaChange sees the new
            ' shape even if the refresh below fails.
            mintAreaType = intShapeType
            Select Case intShapeType
                Case 1
                    .lblSize1.Visible = False
                    .txtSize1.Visible = False
                    .lblSize1Unit.Visible = False
                    .lblSize2.Visible = False
                    .txtSize2.Visible = False
                    .lblSize2Unit.Visible = False
                    .txtArea.BackColor = Color.White
                    .txtArea.ReadOnly = False
                Case 2
                    .lblDiameter.Visible = False
                    .txtDiameter.Visible = False
                    .lblDiaUnit.Visible = False
                    .txtArea.BackColor = Color.White
                    .txtArea.ReadOnly = False
                    .lblSize1.Text = "Front Width"
                    .lblSize2.Text = "Side Width"
                Case 5
                    .lblSize1.Text = "Inner Dia"
                    .lblSize2.Visible = False
                    .txtSize2.Visible = False
                    .lblSize2Unit.Visible = False
                Case Else
                    .lblPadAngle.Visible = True
                    .txtPadAngle.Visible = True
                    .lblPadAngleUnit.Visible = True
                    .txtArea.BackColor = Color.Silver
                    .txtArea.ReadOnly = True
                    .lblSize1.Text = "Front Width"
                    .lblSize2.Text = "Side Width"
            End Select
            ShowShapeName(intShapeType)
        End With
        ' The refresh runs after the layout, so the labels and text match the shape just chosen.
        UpdateAllValues()
    End Sub

    Public Sub UpdateAllValues()
        With frmArea
            ' Unit index 1 gives the diameter unit, 0 the length unit for both sizes, and 2 the
            ' area unit.
            .lblDiaUnit.Text = mUConv.strCurUnitName(1, False)
            .lblSize1Unit.Text = mUConv.strCurUnitName(0, False)
            .lblSize2Unit.Text = .lblSize1Unit.Text
            .lblAreaUnit.Text = mUConv.strCurUnitName(2, False)
            .txtDiameter.Text = Format(TowerDiameter)
            If blnTwrDiaF = True Then
                .txtDiameter.ForeColor = Color.Red
            Else
                .txtDiameter.ForeColor = Color.Black
            End If
            .txtSize1.Text = Format(WidthOrInnerDia)
            If blnWidthF = True Then .txtSize1.ForeColor = Color.Red Else .txtSize1.ForeColor = Color.Black
            .txtSize2.Text = Format(Height)
            If blnHeightF = True Then .txtSize2.ForeColor = Color.Red Else .txtSize2.ForeColor = Color.Black
            .txtPadAngle.Text = Format(PadAngle)
            If blnPadAngleF = True Then .txtPadAngle.ForeColor = Color.Red Else .txtPadAngle.ForeColor = Color.Black

            ' A zero or negative element count shows N/A instead of a number.
            If dblElements > 0 Then
                .txtElements.Text = Format(dblElements)
            Else
                .txtElements.Text = "N/A"
            End If
            .txtArea.Text = Format(TowerArea)
            If blnTwrAreaF = True Then
                .txtArea.ForeColor = Color.Red
            Else
                .txtArea.ForeColor = Color.Black
            End If
            .lblCalcArea.Visible = False
        End With
    End Sub

    Public ReadOnly Property TowerArea() As Double
        Get
            ' The stored square-metre area is divided by the current factor, so with a factor of
            ' 2, an area of 10 shows as 5.
            TowerArea = TowerAreaM2 / mUConv.AreaConversionFactor
        End Get
    End Property

    Public ReadOnly Property TowerDiameter() As Double
        Get
            TowerDiameter = TowerDiaM / mUConv.TwrDiaConversionFactor
        End Get
    End Property

    Public Function isAreaChange(ByRef Load As clsLoadings, ByVal intLoadIndex As Short) As Boolean
        ' Checks go in order and stop at the first difference, so a different shape code alone
        ' reports a change.
        If (mintAreaType = Load.intAreaType(intLoadIndex)) = False Then Return True
        If blnTwrDiaF = True Then
            ' With the flag set, a change is reported if the load is not flagged or its value
            ' differs, and the doubles must match exactly. With the flag clear, a change is
            ' reported only if the load is flagged.
            If Load.isTwrDiaF(intLoadIndex) = False Or (dblTwrDiaM = Load.TwrDiaM(intLoadIndex, 0)) = False Then Return True
        Else
            If Load.isTwrDiaF(intLoadIndex) = True Then Return True
        End If
        If blnTwrAreaF = True Then
            If Load.isTwrAreaF(intLoadIndex) = False Or (dblTwrAreaM2 = Load.TwrAreaM2(intLoadIndex, (0))) = False Then Return True
        Else
            If Load.isTwrAreaF(intLoadIndex) = True Then Return True
        End If
        If blnWidthF = True Then
            If Load.isWidthF(intLoadIndex) = False Or (dblWidthM = Load.WidthM(intLoadIndex)) = False Then Return True
        Else
            If Load.isWidthF(intLoadIndex) = True Then Return True
        End If
        If blnHeightF = True Then
            If Load.isHeightF(intLoadIndex) = False Or (dblHeightM = Load.HeightM(intLoadIndex)) = False Then Return True
        Else
            If Load.isHeightF(intLoadIndex) = True Then Return True
        End If
        If blnPadAngleF = True Then
            If Load.isPadAngleF(intLoadIndex) = False _
                Or (dblPadAngleDeg = Load.PadAngleDeg(intLoadIndex)) = False Then Return True
        Else
            If Load.isPadAngleF(intLoadIndex) = True Then Return True
        End If
        ' The element count is always compared, whatever the flags, and any difference reports a
        ' change.
        If (dblElements = Load.intAreaElements(intLoadIndex)) = False Then Return True
        Return False
    End Function

End Class
