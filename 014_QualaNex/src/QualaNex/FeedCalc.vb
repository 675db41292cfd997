' Binds a clsFeedPar feed model to a PelleTor.frmFeed sheet of side-by-side columns indexed 0 to
' 4, pushing model values into the sheet and user edits back into the model. Control runs both
' ways: when the model raises UpdateAndCalculate, DisplayColumn refreshes that column's controls,
' and when the form raises LoadFieldAction, FieldEvent handles keys, edit mode and lost-focus
' commits. The blnFocusOnMe flag, read and written through isFocusOnMe, joins the two halves,
' because numeric fields are written to the model on lost focus only while it is set. isDirty
' records that an edit reached the model, and GetFieldText formats one quantity for a column and
' load case as text.
Imports System.Drawing
Imports VelteRio
Namespace QualaNex
Partial Public Class FeedCalc

    ''' <summary>
    ''' WithEvents lets FeedPar_UpdateAndCalculate receive this model's events; replacing the object
    ''' through the FeedPar property moves that wiring to the new instance.
    ''' </summary>
    Private WithEvents m_FeedPar As clsFeedPar
    Dim objQuote As AlleRio.Quote
    ''' <summary>
    ''' The sheet whose DisplayGraph and LoadFieldAction events are handled below; every control
    ''' lookup in DisplayColumn and FieldEvent goes through it.
    ''' </summary>
    Private WithEvents frmFeedForm As PelleTor.frmFeed
    Dim objTrayFunc As AlleRio.TrayFunc
    Dim WithEvents objUConv As VelteRio.UConv
    Dim objGlobalInfo As AlleRio.GlobalInfo
    Private WithEvents frmLoadDeleForm As AlleRio.frmLoadDele

    Dim intTabOrder(92) As Short
    ''' <summary>
    ''' Last column passed to SetColumnFont, in the range 0 to 4.
    ''' </summary>
    Dim intActiveCol As Short
    ''' <summary>
    ''' Set when the user starts typing in or editing a field; FieldEvent commits a numeric entry on
    ''' lost focus only while this is True.
    ''' </summary>
    Dim blnFocusOnMe As Boolean
    ''' <summary>
    ''' True after F2; while set, left and right arrows never move focus to another column.
    ''' </summary>
    Dim blnEditMode As Boolean
    ''' <summary>
    ''' blnMinLoad and blnMaxLoad go to every load-dependent FeedPar call in DisplayColumn, so the
    ''' sheet shows the load case they select.
    ''' </summary>
    Dim isDirty, blnMinLoad, blnMaxLoad As Boolean

    Public Event ExitFeed(ByVal isChange As Boolean)
    Public Event DisplayEffGraph(ByVal intZone As Short)
    Public Event ActivateEvenflowForm(ByVal intZone As Short, ByVal TwrDiaM As Double, ByVal NozzleIDM As Double, ByVal FeedMomentumKgMS2 As Double)

    ''' <summary>
    ''' Marks intCol as the active column and passes each of the five column labels to
    ''' UtFunc.SetLabelFont with True only for the label whose index equals intCol.
    ''' </summary>
    Private Sub SetColumnFont(ByVal intCol As Short)
        'Set the font formats

        intActiveCol = intCol
        With Me.frmFeedForm
            Call UtFunc.SetLabelFont(.lblColumnID0, intActiveCol = 0, True)
            Call UtFunc.SetLabelFont(.lblColumnID1, intActiveCol = 1, True)
            Call UtFunc.SetLabelFont(.lblColumnID2, intActiveCol = 2, True)
            Call UtFunc.SetLabelFont(.lblColumnID3, intActiveCol = 3, True)
            Call UtFunc.SetLabelFont(.lblColumnID4, intActiveCol = 4, True)
        End With

    End Sub

    ''' <summary>
    ''' Redraws one column from FeedPar: first the column's visibility, then, for a visible column,
    ''' every text field, its colour, its read-only state and its button enable flags.
    ''' </summary>
    Private Sub DisplayColumn(ByVal intCol As Short)

        'Purpose: To display changes on screen after changes
        'have been made. 

        Dim blnEffVis As Boolean
        Dim strVap As String = ""


        blnEffVis = True


        ' A column whose default indexed FeedPar value is zero is treated as empty and hidden.
        If Me.FeedPar(intCol) = 0 Then blnEffVis = False


        With Me.frmFeedForm
            ' Only columns 1 to 4 have panels to toggle, so column 0 is never hidden here,
            ' although its fields are still skipped when blnEffVis is False.
            Select Case intCol
                Case 1
                    .pnlColumn1.Visible = blnEffVis
                Case 2
                    .pnlColumn2.Visible = blnEffVis
                Case 3
                    .pnlColumn3.Visible = blnEffVis
                Case 4
                    .pnlColumn4.Visible = blnEffVis
                    .lblColumnID4.Visible = blnEffVis
                    ' Column 4 hides its KGDS button on this pass, while a visible column has the
                    ' button set again at the end of the method.
                    .btnKGDS(4).Visible = False

            End Select
        End With

        ' Hidden columns stop here, so none of their fields are refreshed until the column becomes
        ' visible again.
        If blnEffVis = 0 Then Exit Sub

        With Me.frmFeedForm

            ' Zone name and description turn red when FeedPar reports them as changed, and black
            ' otherwise.
            Me.ZoneName(intCol).Text = Me.FeedPar.ZoneName(intCol)
            If Me.FeedPar.isZoneNameChanged(intCol) Then
                Me.ZoneName(intCol).ForeColor = Color.Red
            Else
                Me.ZoneName(intCol).ForeColor = Color.Black
            End If
            Me.Description(intCol).Text = Me.FeedPar.Description(intCol)
            If Me.FeedPar.isDescriptionChanged(intCol) Then
                Me.Description(intCol).ForeColor = Color.Red
            Else
                Me.Description(intCol).ForeColor = Color.Black
            End If

            ' Tower diameter and tower area are mutually exclusive inputs: when an area is set,
            ' the diameter box turns silver and read-only and the area box is editable, and
            ' otherwise the reverse holds.
            If Me.FeedPar.isTwrAreaSet(intCol) Then
                Me.TwrDia(intCol).Text = CStr(System.Windows.Forms.DialogResult.None)
                Me.TwrDia(intCol).BackColor = Color.Silver
                Me.TwrDia(intCol).ReadOnly = 1
                If Me.FeedPar.isTwrAreaF(intCol) Then
                    Me.TwrArea(intCol).ForeColor = Color.Red
                Else
                    Me.TwrArea(intCol).ForeColor = Color.Black
                End If
                Me.TwrArea(intCol).BackColor = Color.White
                Me.TwrArea(intCol).ReadOnly = 0
            Else
                ' "##,##0.00" adds thousands separators and two decimals, so 1234.5 shows as
                ' "1,234.50".
                Me.TwrDia(intCol).Text = Format(Me.FeedPar.TwrDia(intCol), "##,##0.00")
                Me.TwrDia(intCol).BackColor = Color.White
                Me.TwrDia(intCol).ReadOnly = 0
                If Me.FeedPar.isTwrDiaF(intCol) Then
                    Me.TwrDia(intCol).ForeColor = Color.Red
                Else
                    Me.TwrDia(intCol).ForeColor = Color.Black
                End If
                Me.TwrArea(intCol).BackColor = Color.Silver
                Me.TwrArea(intCol).ReadOnly = 1
            End If


            ' Area is written on both branches, so even when it is read-only it still shows the
            ' value FeedPar holds.
            Me.TwrArea(intCol).Text = Format(Me.FeedPar.TwrArea(intCol), "##,##0.0")
            ' strVap is passed to UtFunc.SetFieldFlag with the CFactor box, and it then becomes
            ' that box's tooltip text.
            Me.CFactor(intCol).Text = Format(Me.FeedPar.CFactor(intCol, blnMinLoad, blnMaxLoad), "##,##0.000")
            Call UtFunc.SetFieldFlag(strVap, CType(Me.CFactor(intCol), System.Windows.Forms.TextBox), 0)
            .ToolTip1.SetToolTip(Me.CFactor(intCol), strVap)
            Me.InletNozzleDia(intCol).Text = Format(Me.FeedPar.InletNozzleDia(intCol), "##,##0.00")
            If Me.FeedPar.isInletNozzleIDF(intCol) Then
                Me.InletNozzleDia(intCol).ForeColor = Color.Red
            Else
                Me.InletNozzleDia(intCol).ForeColor = Color.Black
            End If
            Me.OutletNozzleDia(intCol).Text = Format(Me.FeedPar.OutletNozzleDia(intCol), "##,##0.00")
            If Me.FeedPar.isOutletNozzleIDF(intCol) Then
                Me.OutletNozzleDia(intCol).ForeColor = Color.Red
            Else
                Me.OutletNozzleDia(intCol).ForeColor = Color.Black
            End If
            Me.InletDevice(intCol).Text = Me.FeedPar.strInletDevice(intCol, blnMinLoad, blnMaxLoad)
            ' The fraction is scaled to a percentage, so 0.0345 shows as "3.45".
            Me.EntrainmentFraction(intCol).Text = Format(Me.FeedPar.EntrainmentFraction(intCol, blnMinLoad, blnMaxLoad) * 100, "##,##0.00")
            ' The last argument picks the minimum entrainment with 1 and the maximum with 0,
            ' matching the True and False that GetFieldText passes for PR_MinEntrainment and
            ' PR_MaxEntrainment.
            Me.MiniEntrainment(intCol).Text = Format(Me.FeedPar.Entrainment(intCol, blnMinLoad, blnMaxLoad, 1), "##,##0.00")
            Me.MaxiEntrainment(intCol).Text = Format(Me.FeedPar.Entrainment(intCol, blnMinLoad, blnMaxLoad, 0), "##,##0.00")
            Me.AvgFeedDensity(intCol).Text = Format(Me.FeedPar.AvgFeedDensity(intCol, blnMinLoad, blnMaxLoad), "##,##0.000")
            Me.MaxDropletSizeMicron(intCol).Text = Format(Me.FeedPar.MaxDropletSizeMicron(intCol, blnMinLoad, blnMaxLoad), "##,##0.00")
            Me.FeedMomentum(intCol).Text = Format(Me.FeedPar.FeedMomentum(intCol, blnMinLoad, blnMaxLoad), "##,##0.00")
            Me.InletNozzleArea(intCol).Text = Format(Me.FeedPar.InletNozzleArea(intCol), "##,##0.00")
            Me.InletNozzleVelocity(intCol).Text = Format(Me.FeedPar.InletNozzleVelocity(intCol, blnMinLoad, blnMaxLoad), "##,##0.00")
            Me.InletNozzleDP(intCol).Text = Format(Me.FeedPar.InletNozzleDP(intCol, blnMinLoad, blnMaxLoad), "##,##0.00")
            Me.OutletNozzleArea(intCol).Text = Format(Me.FeedPar.OutletNozzleArea(intCol), "##,##0.00")
            Me.OutletNozzleVelocity(intCol).Text = Format(Me.FeedPar.OutletVapVelocity(intCol, blnMinLoad, blnMaxLoad), "##,##0.00")
            Me.OutletNozzleDP(intCol).Text = Format(Me.FeedPar.OutletNozzleDP(intCol, blnMinLoad, blnMaxLoad), "##,##0.00")
            Me.VapOutletMomentum(intCol).Text = Format(Me.FeedPar.VapOutMomentum(intCol, blnMinLoad, blnMaxLoad), "##,##0.00")
            Me.LiqOutletMomentum(intCol).Text = Format(Me.FeedPar.LiqOutMomentum(intCol, blnMinLoad, blnMaxLoad), "##,##0.00")
            ' The dispersion-load button is enabled only when FeedPar reports a valid load and the
            ' inlet nozzle diameter in metres is positive; VB's And evaluates both sides.
            If Me.FeedPar.isValidLoad(intCol) And Me.FeedPar.InletNozzleDiaM(intCol) > 0 Then Me.btnLoadDispersion(intCol).Enabled = 1 Else Me.btnLoadDispersion(intCol).Enabled = 0

            Me.PipeStyle(intCol).Text = Me.FeedPar.strPipeStyle(intCol)
            Me.VapFroude(intCol).Text = Format(Me.FeedPar.VapFroudNumber(intCol, blnMinLoad, blnMaxLoad), "##,##0.000")
            Me.LiqFroude(intCol).Text = Format(Me.FeedPar.LiqFroudNumber(intCol, blnMinLoad, blnMaxLoad), "##,##0.000")
            Me.FlowType(intCol).Text = Me.FeedPar.strFlowType(intCol, blnMinLoad, blnMaxLoad)

            ' Feed loads can be fetched only once both tower diameter and inlet nozzle diameter
            ' are positive.
            If Me.FeedPar.TwrDia(intCol) > 0 And Me.FeedPar.InletNozzleDia(intCol) > 0 Then Me.GetFeedLoad(intCol).Enabled = 1 Else Me.GetFeedLoad(intCol).Enabled = 0
            ' The KGDS button is hidden first and shown again only in PLM mode, so leaving PLM
            ' mode hides it on the next redraw.
            .btnKGDS(intCol).Visible = 0
            If objGlobalInfo.isPLMMode Then .btnKGDS(intCol).Visible = 1 ' is PLM mode
        End With
    End Sub


    ''' <summary>
    ''' Each UpdateAndCalculate from the model redraws only the column it names.
    ''' </summary>
    Private Sub FeedPar_UpdateAndCalculate(ByVal intCol As Short) Handles m_FeedPar.UpdateAndCalculate

        'Purpose:   Update Form when tower is changed.

        Call DisplayColumn(intCol)


    End Sub

    ''' <summary>
    ''' Setting this only swaps the model and its event wiring; no column is redrawn until the model
    ''' raises UpdateAndCalculate.
    ''' </summary>
    Public Property FeedPar() As clsFeedPar
        Get
            Return m_FeedPar
        End Get
        Set(ByVal Value As clsFeedPar)

            m_FeedPar = Value

        End Set

    End Property


    ''' <summary>
    ''' Passes the sheet's graph request on unchanged as DisplayEffGraph, with the same zone
    ''' pointer.
    ''' </summary>
    Private Sub RaiseDisplayEffGraph(ByVal pntr As Short) Handles frmFeedForm.DisplayGraph

        RaiseEvent DisplayEffGraph(pntr)

    End Sub
    ''' <summary>
    ''' Central dispatcher for sheet field events. intMsg picks the event kind, intFld the field
    ''' row, intCol the column (0 to 4), and KeyCode the key for the key messages.
    ''' </summary>
    Private Sub FieldEvent(ByVal intMsg As Short, ByVal intFld As Short, ByVal intCol As Short, ByVal KeyCode As Short) Handles frmFeedForm.LoadFieldAction

        Dim objFeedPar As clsFeedPar
        Dim blnVertical As Boolean


        Select Case intMsg

            Case FeedSheetCodes.M_KeyDown

                ' Zone name and description are free text, so the focus flag is set directly; that
                ' skips the isFocusOnMe setter and does not mark the form dirty.
                If intFld = FeedSheetCodes.FEEDTOF_NewZoneName Or intFld = FeedSheetCodes.FEEDTOF_NewDescription Then
                    blnFocusOnMe = True
                Else
                    ' Other fields pass the flag, the key and the field control to
                    ' UtFunc.vbKeyPrs.
                    Call UtFunc.vbKeyPrs(blnFocusOnMe, KeyCode, Me.GetFldPtr(intFld, intCol))
                End If

            Case FeedSheetCodes.M_KeyPress
                Select Case KeyCode
                    ' Escape and Delete go through the isFocusOnMe setter, which also sets isDirty
                    ' when the flag was already True.
                    Case FeedSheetCodes.KEY_Escape, FeedSheetCodes.KEY_Delete
                        isFocusOnMe = True
                    ' Enter and Down arrow move focus to the GetPrPtr control and end edit mode,
                    ' so arrows navigate again afterwards.
                    Case FeedSheetCodes.KEY_Enter, FeedSheetCodes.KEY_DownArrow
                        Me.GetPrPtr(intFld, intCol).Focus()
                        blnEditMode = False
                    Case FeedSheetCodes.KEY_UpArrow
                        Me.GetPtrN(intFld, intCol).Focus()

                    Case FeedSheetCodes.KEY_RightArrow
                        ' move right

                        If Not blnEditMode Then
                            ' Right arrow moves to the same field in the next column only if that
                            ' control is visible; from column 4 it falls back to the GetPrPtr
                            ' control.
                            If intCol < 4 Then
                                If Me.GetFldPtr(intFld, intCol + 1).Visible Then Me.GetFldPtr(intFld, intCol + 1).Focus()
                            Else
                                Me.GetPrPtr(intFld, intCol).Focus()
                            End If
                        End If

                    Case FeedSheetCodes.KEY_LeftArrow
                        ' move left
                        If Not blnEditMode Then
                            ' Left arrow mirrors right: it goes to the previous visible column, or
                            ' to GetPrPtr from column 0.
                            If intCol > 0 Then
                                If Me.GetFldPtr(intFld, intCol - 1).Visible Then Me.GetFldPtr(intFld, intCol - 1).Focus()
                            Else
                                Me.GetPrPtr(intFld, intCol).Focus()
                            End If
                        End If

                    ' F2 enters edit mode only when the focus flag is not set yet.
                    Case FeedSheetCodes.KEY_F2
                        If Not blnFocusOnMe Then
                            isFocusOnMe = True
                            blnEditMode = True
                        End If
                End Select

            Case FeedSheetCodes.M_LostFocus

                ' Leaving any field makes its column the active one, so the column labels follow
                ' the user's position.
                Call SetColumnFont(intCol)
                objFeedPar = Me.FeedPar
                Select Case intFld
                    Case FeedSheetCodes.FEEDTOF_NewZoneName
                        ' Zone names are compared without leading spaces, so " A" against "A" is
                        ' not a change; descriptions are compared exactly.
                        If LTrim(objFeedPar.ZoneName(intCol)) <> LTrim(Me.ZoneName(intCol).Text) Then
                            objFeedPar.ZoneName(intCol) = Me.ZoneName(intCol).Text
                            isDirty = True
                        End If

                    Case FeedSheetCodes.FEEDTOF_NewDescription
                        If objFeedPar.Description(intCol) <> Me.Description(intCol).Text Then
                            objFeedPar.Description(intCol) = Me.Description(intCol).Text
                            isDirty = True
                        End If

                    Case FeedSheetCodes.FEEDTOF_TwrDia

                        ' A numeric entry is committed only when a key set the flag; clearing the
                        ' flag through the setter then marks the form dirty, because the flag was
                        ' True.
                        If isFocusOnMe Then
                            ' Val reads the leading number in the text, so "12.5 m" gives 12.5 and
                            ' "abc" gives 0.
                            objFeedPar.TwrDia(intCol) = Val(Me.TwrDia(intCol).Text)
                            isFocusOnMe = False
                        End If

                    Case FeedSheetCodes.FEEDTOF_NewTwrArea

                        If isFocusOnMe Then
                            objFeedPar.TwrArea(intCol) = Val(Me.TwrArea(intCol).Text)
                            isFocusOnMe = False
                        End If

                    Case FeedSheetCodes.FEEDTOF_NewInletNozzle

                        If isFocusOnMe Then
                            objFeedPar.InletNozzleDia(intCol) = Val(Me.InletNozzleDia(intCol).Text)
                            isFocusOnMe = False
                        End If


                    Case FeedSheetCodes.FEEDTOF_NewOutletNozzle

                        If isFocusOnMe Then
                            objFeedPar.OutletNozzleDia(intCol) = Val(Me.OutletNozzleDia(intCol).Text)
                            isFocusOnMe = False
                        End If

                End Select
                ' Releases only the local reference; FeedPar keeps the model.
                objFeedPar = Nothing

            ' A click flips the column's pipe orientation to the opposite of what isPipeVertical
            ' reports and always marks the form dirty.
            Case FeedSheetCodes.M_Click

                Me.InletNozzleDia(intCol).Focus()
                Call SetColumnFont(intCol)
                blnVertical = Me.FeedPar.isPipeVertical(intCol)
                If blnVertical Then
                    Me.FeedPar.isPipeVerticalSet(intCol) = False
                Else
                    Me.FeedPar.isPipeVerticalSet(intCol) = True
                End If
                isDirty = True

        End Select

    End Sub

    ''' <summary>
    ''' The setter marks the form dirty whenever the old value was True, whatever the new value is:
    ''' True to False after a commit sets isDirty, and False to True does not.
    ''' </summary>
    Private Property isFocusOnMe() As Boolean
        Get
            Return blnFocusOnMe
        End Get
        Set(ByVal value As Boolean)

            'purpose:   Flag whether or not to take over the typed
            'tower dia, tower area and nozzle values

            If blnFocusOnMe Then isDirty = True

            blnFocusOnMe = value
        End Set

    End Property


    ''' <summary>
    ''' Returns in strValue the text for one quantity, chosen by intTitle, for column intCol and the
    ''' load case given by isMinLoad and isMaxLoad.
    ''' </summary>
    Private Sub GetFieldText(ByVal intTitle As Short, ByVal intCol As Short, ByRef strValue As String, ByVal isMinLoad As Boolean, ByVal isMaxLoad As Boolean)

        ' An intTitle that matches no case returns an empty string.
        strValue = ""
        Dim strZone As String
        Dim thisFeed As clsFeedPar
        Dim LiqRate, VapRate As Double


        thisFeed = Me.FeedPar

        ' The load multipliers scale only the flow rates below; densities, viscosity and geometry
        ' are shown unscaled.
        VapRate = thisFeed.rtVapRate(intCol, isMinLoad, isMaxLoad)
        LiqRate = thisFeed.rtLiqRate(intCol, isMinLoad, isMaxLoad)


        ' Define the title or field name on the content control

        Select Case intTitle

            Case FeedSheetCodes.PR_VapMassRate
                ' For example, a vapour mass rate of 1000 with a multiplier of 0.6 gives "600.00".
                strValue = Format(thisFeed.VapMassRate(intCol) * VapRate, "##,##0.00")

            Case FeedSheetCodes.PR_VapDens
                strValue = Format(thisFeed.VapDens(intCol), "##,##0.00")

            Case FeedSheetCodes.PR_VapVolRate
                strValue = Format(thisFeed.VapVolRate(intCol) * VapRate, "##,##0.00")

            Case FeedSheetCodes.PR_VapVisc
                strValue = Format(thisFeed.VapViscCp(intCol), "##,##0.000")

            Case FeedSheetCodes.PR_LiqMassRate
                strValue = Format(thisFeed.LiqMassRate(intCol) * LiqRate, "##,##0.00")

            Case FeedSheetCodes.PR_LiqDens
                strValue = Format(thisFeed.LiqDens(intCol), "##,##0.00")

            Case FeedSheetCodes.PR_LiqVolRate
                ' Liquid volume rate uses four decimals, more than the other rates.
                strValue = Format(thisFeed.LiqVolRate(intCol) * LiqRate, "##,##0.0000")

            Case FeedSheetCodes.PR_STension
                strValue = Format(thisFeed.SurfTensionDynCm2(intCol), "##,##0.00")

            Case FeedSheetCodes.PR_TemperatureDia

                strValue = Format(thisFeed.TwrDia(intCol), "##,##0.00")

            Case FeedSheetCodes.PR_TemperatureArea
                strValue = Format(thisFeed.TwrArea(intCol), "##,##0.000")

            Case FeedSheetCodes.PR_InletNozzleDia
                strValue = Format(thisFeed.InletNozzleDia(intCol), "##,##0.00")

            Case FeedSheetCodes.PR_InletNozzleArea
                strValue = Format(thisFeed.InletNozzleArea(intCol), "##,##0.000")

            Case FeedSheetCodes.PR_InletNozzleVelocity
                strValue = Format(thisFeed.InletNozzleVelocity(intCol, isMinLoad, isMaxLoad), "##,##0.00")

            Case FeedSheetCodes.PR_AvgFeedDensity
                strValue = Format(thisFeed.AvgFeedDensity(intCol, isMinLoad, isMaxLoad), "##,##0.000")

            Case FeedSheetCodes.PR_FeedMomentum
                strValue = Format(thisFeed.FeedMomentum(intCol, isMinLoad, isMaxLoad), "##,##0.00")

            Case FeedSheetCodes.PR_InletDevice
                strValue = thisFeed.strInletDevice(intCol, isMinLoad, isMaxLoad)

            Case FeedSheetCodes.PR_MaxDropletSize
                strValue = Format(thisFeed.MaxDropletSizeMicron(intCol, isMinLoad, isMaxLoad), "##,##0.00")

            Case FeedSheetCodes.PR_MinEntrainment
                ' True selects the minimum entrainment and False the maximum, as in DisplayColumn.
                strValue = Format(thisFeed.Entrainment(intCol, isMinLoad, isMaxLoad, True), "##,##0.00")

            Case FeedSheetCodes.PR_PipeStyle
                strValue = thisFeed.strPipeStyle(intCol)

            Case FeedSheetCodes.PR_VapFroude
                strValue = Format(thisFeed.VapFroudNumber(intCol, isMinLoad, isMaxLoad), "##,##0.000")

            Case FeedSheetCodes.PR_LiqFroude
                strValue = Format(thisFeed.LiqFroudNumber(intCol, isMinLoad, isMaxLoad), "##,##0.000")

            Case FeedSheetCodes.PR_FlowType
                strValue = thisFeed.strFlowType(intCol, isMinLoad, isMaxLoad)

            Case FeedSheetCodes.PR_InletNozzleDP
                strValue = Format(thisFeed.InletNozzleDP(intCol, isMinLoad, isMaxLoad), "##,##0.00")

            Case FeedSheetCodes.PR_OutletNozzleDP
                strValue = Format(thisFeed.OutletNozzleDP(intCol, isMinLoad, isMaxLoad), "##,##0.00")

            Case FeedSheetCodes.PR_OutletNozzleDia
                strValue = Format(thisFeed.OutletNozzleDia(intCol), "##,##0.00")

            Case FeedSheetCodes.PR_OutletNozzleArea
                strValue = Format(thisFeed.OutletNozzleArea(intCol), "##,##0.000")

            Case FeedSheetCodes.PR_OutletNozzleVelocity
                strValue = Format(thisFeed.OutletVapVelocity(intCol, isMinLoad, isMaxLoad), "##,##0.00")

            Case FeedSheetCodes.PR_EntrainmentFraction
                strValue = Format(thisFeed.EntrainmentFraction(intCol, isMinLoad, isMaxLoad) * 100, "##,##0.00")

            Case FeedSheetCodes.PR_MaxEntrainment
                strValue = Format(thisFeed.Entrainment(intCol, isMinLoad, isMaxLoad, False), "##,##0.00")

            ' Select Case True takes the first true case, so if both load flags are set the
            ' minimum-load label wins.
            Case FeedSheetCodes.PR_strST
                Select Case True
                    Case isMinLoad
                        strValue = FeedSheetCodes.sFEEDLABEL_MinLoad

                    Case isMaxLoad
                        strValue = FeedSheetCodes.sFEEDLABEL_MaxLoad
                    Case Else
                        strZone = Trim(thisFeed.ZoneName(intCol))
                        ' An empty zone name falls back to the column number plus one; Str puts a
                        ' leading space before positive numbers, so column 0 gives " 1".
                        If Len(strZone) = 0 Then strZone = Str(intCol + 1)
                        strValue = strZone
                End Select

            Case FeedSheetCodes.PR_Load
                ' add % load to each phase to the description

                Select Case True
                    ' When the vapour and liquid minimum-load percentages are equal, one value is
                    ' shown with the sAreaPCT suffix; otherwise the vapour value, sLIQUIDPORTION
                    ' and the liquid value are joined.
                    Case isMinLoad
                        If thisFeed.pctMinLoadVap(intCol) = thisFeed.pctMinLoadLiq(intCol) Then
                            ' if the load is the same, then just display once
                            strValue = Format(thisFeed.pctMinLoadVap(intCol), "##0.0") & FeedSheetCodes.sAreaPCT

                        Else
                            ' if the load are not the same, then mention vapor load and liquid load separately
                            strValue = Format(thisFeed.pctMinLoadVap(intCol), "##0.0")
                            ' For example, 80 and 60 give "80.0" followed by sLIQUIDPORTION and
                            ' then "60.0", with no sAreaPCT suffix.
                            strValue = strValue & FeedSheetCodes.sLIQUIDPORTION & Format(thisFeed.pctMinLoadLiq(intCol), "##0.0")

                        End If
                    Case isMaxLoad
                        If thisFeed.pctMaxLoadVap(intCol) = thisFeed.pctMaxLoadLiq(intCol) Then
                            ' if the load is the same, then just display once
                            strValue = Format(thisFeed.pctMaxLoadVap(intCol), "##0.0") & FeedSheetCodes.sAreaPCT

                        Else
                            ' if the load are not the same, then mention vapor load and liquid load separately
                            strValue = Format(thisFeed.pctMaxLoadVap(intCol), "##0.0")
                            strValue = strValue & FeedSheetCodes.sLIQUIDPORTION & Format(thisFeed.pctMaxLoadLiq(intCol), "##0.0")

                        End If


                    Case Else

                        strValue = thisFeed.Description(intCol)
                End Select

        End Select

        ' Drops only the local reference; the model stays attached to FeedPar.
        thisFeed = Nothing


    End Sub

End Class
End Namespace
