Imports AlleRio
Imports VelteRio
Imports KGLoadings

Partial Public Class AreaCalc

#Region " Opening and Applying "
    ''' <summary>
    ''' Opens the calculator on one zone of a load case. A closed form is disposed, so the form is
    ''' built again after each close.
    ''' </summary>
    Public Sub InitializeAreaForm(ByRef Load As clsLoadings, ByVal intLoadIndex As Short)
        If frmArea Is Nothing OrElse frmArea.IsDisposed Then frmArea = New frmCalcArea
        With Load
            dblTwrDiaM = .TwrDiaM(intLoadIndex)
            dblTwrAreaM2 = .TwrAreaM2(intLoadIndex)
            dblWidthM = .WidthM(intLoadIndex)
            dblHeightM = .HeightM(intLoadIndex)
            dblPadAngleDeg = .PadAngleDeg(intLoadIndex)
            dblElements = .intAreaElements(intLoadIndex)
            blnTwrDiaF = .isTwrDiaF(intLoadIndex)
            blnTwrAreaF = .isTwrAreaF(intLoadIndex)
            blnWidthF = .isWidthF(intLoadIndex)
            blnHeightF = .isHeightF(intLoadIndex)
            blnPadAngleF = .isPadAngleF(intLoadIndex)
            frmArea.mskZone.Text = .ZoneName(intLoadIndex)
            SetShapeParameters(.intAreaType(intLoadIndex))
        End With
        frmArea.Show()
    End Sub

    ''' <summary>
    ''' Hands the shape, its dimensions, the area and the tower diameter to the zone, after which
    ''' isAreaChange finds no difference.
    ''' </summary>
    Public Sub ApplyChanges(ByRef Load As clsLoadings, ByVal intLoadIndex As Short)
        With Load
            .intAreaType(intLoadIndex) = mintAreaType
            .isTwrDiaF(intLoadIndex) = blnTwrDiaF
            .isTwrAreaF(intLoadIndex) = blnTwrAreaF
            .WidthM(intLoadIndex) = dblWidthM
            .isWidthF(intLoadIndex) = blnWidthF
            .HeightM(intLoadIndex) = dblHeightM
            .isHeightF(intLoadIndex) = blnHeightF
            .PadAngleDeg(intLoadIndex) = dblPadAngleDeg
            .isPadAngleF(intLoadIndex) = blnPadAngleF
            .intAreaElements(intLoadIndex) = dblElements
            .SetTwrDiaM(intLoadIndex) = TowerDiaM
            .TwrAreaM2(intLoadIndex) = TowerAreaM2
        End With
    End Sub
#End Region

#Region " Form Events "
    ''' <summary>
    ''' Every field sends the same action, so each box is compared with what it shows: a changed
    ''' box is read in the current units and marked as set by the user. A typed diameter or
    ''' dimension releases a typed area, and a typed area releases the diameter.
    ''' </summary>
    Private Sub frmArea_AreaFieldAction(ByVal intActionCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short) Handles frmArea.AreaFieldAction
        Dim isDia, isArea, isSize1, isSize2, isAngle As Boolean
        With frmArea
            isDia = .txtDiameter.Text <> Format(TowerDiameter)
            isArea = .txtArea.Text <> Format(TowerArea)
            isSize1 = .txtSize1.Text <> Format(WidthOrInnerDia)
            isSize2 = .txtSize2.Text <> Format(Height)
            isAngle = .txtPadAngle.Text <> Format(PadAngle)
            If isDia Then dblTwrDiaM = Val(.txtDiameter.Text) * mUConv.TwrDiaConversionFactor : blnTwrDiaF = True : blnTwrAreaF = False
            If isSize1 Then dblWidthM = Val(.txtSize1.Text) * mUConv.LengthConversionFactor : blnWidthF = True : blnTwrAreaF = False
            If isSize2 Then dblHeightM = Val(.txtSize2.Text) * mUConv.LengthConversionFactor : blnHeightF = True : blnTwrAreaF = False
            If isAngle Then dblPadAngleDeg = Val(.txtPadAngle.Text) : blnPadAngleF = True : blnTwrAreaF = False
            If isArea Then dblTwrAreaM2 = Val(.txtArea.Text) * mUConv.AreaConversionFactor : blnTwrAreaF = True : blnTwrDiaF = False
            dblElements = Val(.txtElements.Text)
        End With
        UpdateAllValues()
    End Sub

    Private Sub frmArea_AreaExit(ByVal isClosed As Boolean) Handles frmArea.AreaExit
        RaiseEvent AreaExit(isClosed)
    End Sub
#End Region

#Region " Shape Values "
    ''' <summary>
    ''' Area in m2: a typed area, else the shape's area from its dimensions. Circle: the diameter;
    ''' rectangle: front times side width; slice: the circular segment of depth WidthM cut from the
    ''' diameter; sector: the PadAngleDeg share of the circle; donut: the ring between the
    ''' diameter and the inner diameter.
    ''' </summary>
    Private ReadOnly Property TowerAreaM2() As Double
        Get
            If blnTwrAreaF Then Return dblTwrAreaM2
            Select Case mintAreaType
                Case 2
                    Return dblWidthM * dblHeightM
                Case 3
                    Return mTrayFunc.SgmAreaCalc(dblTwrDiaM, dblWidthM, 0)
                Case 4
                    Return mTrayFunc.CircleAreaCalc(dblTwrDiaM) * dblPadAngleDeg / 360
                Case 5
                    Return mTrayFunc.CircleAreaCalc(dblTwrDiaM) - mTrayFunc.CircleAreaCalc(dblWidthM)
                Case Else
                    Return mTrayFunc.CircleAreaCalc(dblTwrDiaM)
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Tower diameter in m: for a rectangle or a typed area the diameter of the circle of area TowerAreaM2
    ''' (the equivalent tower diameter), else the diameter entered.
    ''' </summary>
    Private ReadOnly Property TowerDiaM() As Double
        Get
            If mintAreaType = 2 Or blnTwrAreaF Then Return mTrayFunc.CircleDiaCalc(TowerAreaM2)
            Return dblTwrDiaM
        End Get
    End Property

    ''' <summary>
    ''' The front width, or the inner diameter of a donut, in the current length unit.
    ''' </summary>
    Public ReadOnly Property WidthOrInnerDia() As Double
        Get
            Return dblWidthM / mUConv.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property Height() As Double
        Get
            Return dblHeightM / mUConv.LengthConversionFactor
        End Get
    End Property

    Public ReadOnly Property PadAngle() As Double
        Get
            Return dblPadAngleDeg
        End Get
    End Property

    ''' <summary>
    ''' Names the chosen shape on the form and drops the marks it cannot use: a rectangle's
    ''' diameter follows from its area, and the shapes after it show their area read-only.
    ''' </summary>
    Private Sub ShowShapeName(ByVal intShapeType As Short)
        frmArea.lblShapeName.Text = Choose(intShapeType, "Circle", "Rectangle", "Slice", "Sector", "Donut")
        If intShapeType = 2 Then blnTwrDiaF = False
        If intShapeType > 2 Then blnTwrAreaF = False
    End Sub
#End Region

End Class
