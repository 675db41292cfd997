Option Strict Off
Option Explicit On

Imports KGTrayCalcDesign


Partial Public Class frmTrayResultsXL
	Inherits System.Windows.Forms.Form

	Public Delegate Sub ActivateHelpEventHandler(ByVal intCode As Short, ByVal intModuleID As Short)
	Public Delegate Sub ActivateLoadingsEventHandler()
	Public Delegate Sub ActivateMeshpadEventHandler()
	Public Delegate Sub ActivatePackingsEventHandler()
	Public Delegate Sub ActivateReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean)
	Public Delegate Sub ActivateTraysEventHandler()
	Public Delegate Sub CloseApplicationEventHandler(ByVal isExit As Boolean)
	Public Delegate Sub DisplayCommentEventHandler()
	Public Delegate Sub DisplayPictureEventHandler(ByVal intPictureIndex As Short)
	Public Delegate Sub DisplayWarningEventHandler(ByVal intIndex As Short)
	Public Delegate Sub EraseResultsEventHandler()
	Public Delegate Sub LoadFieldActionEventHandler(ByVal intActionCode As Short, ByVal intLoadFieldCode As Short, ByVal intIndex As Short, ByVal KeyCode As Short)
	Public Delegate Sub MenuClickEventHandler(ByVal intCode As Short, ByVal strTxt As String)
	Public Delegate Sub OptChangeEventHandler(ByVal intCode As Short, ByVal intNewValue As Short)
	Public Delegate Sub PrintReportEventHandler(ByVal intModuleID As Short, ByVal isPreview As Boolean)
	Public Delegate Sub SelectHPTResultEventHandler(ByVal intType As Short)
	Public Delegate Sub SetCursorEventHandler(ByVal intIndex As Short)
	Public Delegate Sub UpdateUnitsEventHandler(ByVal intCode As Short, ByVal strEqType As String)

	
	Private Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
		' The form is hidden, not closed, so this instance stays alive and the host can show the
		' trays window again.
		Me.Hide()
		RaiseEvent ActivateTrays()
	End Sub
	
	Private Sub mnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Click
        ' All three help menus send module 26, and only the topic code differs between them.
        RaiseEvent ActivateHelp(162, 26)
	End Sub
	Private Sub mnuLoading_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLoading.Click
        RaiseEvent ActivateHelp(242, 26)
    End Sub
    Private Sub mnuPacking_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPacking.Click
        RaiseEvent ActivateHelp(241, 26)

    End Sub

End Class


    Public Class TraySupport
        ''' <summary>
        ''' Maps indices between paired ranges in both directions: 7-9 and 33-35, 13 and 36, 15-21
        ''' and 37-43, 23-24 and 44-45. For example, 8 gives 34 and 34 gives 8. Any index not listed
        ''' returns 0.
        ''' </summary>
        Public Function OffcIndex2(ByVal intIndex1 As Short) As Short
            Select Case intIndex1
                Case 7, 8, 9
                    OffcIndex2 = intIndex1 + 26
                Case 13
                    OffcIndex2 = 36
                Case 15, 16, 17, 18, 19, 20, 21
                    OffcIndex2 = intIndex1 + 22
                Case 23, 24
                    OffcIndex2 = intIndex1 + 21
                Case 33, 34, 35
                    OffcIndex2 = intIndex1 - 26
                Case 36
                    OffcIndex2 = 13
                Case 37, 38, 39, 40, 41, 42, 43
                    OffcIndex2 = intIndex1 - 22
                Case 44, 45
                    OffcIndex2 = intIndex1 - 21
            End Select
        End Function
        Public Function AreaFactor(ByVal mintPasses As Short, ByVal intDcmType As Short) As Double
            AreaFactor = 1

            Dim ncl As Boolean

            'Correzione per stage doppio turno
            ncl = (mintPasses = 2) Or (mintPasses = 4)

            ' The factor is 2 only for 2 or 4 passes combined with type 1, 3 or 4. Every other
            ' combination keeps 1.
            If ncl Then
                If intDcmType = 1 Or intDcmType = 3 Or intDcmType = 4 Then
                    AreaFactor = 2

                End If

            End If
        End Function
        'UPGRADE_NOTE: Object objField may not be destroyed until it is explicitly set to Nothing. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        Public Sub ArrangeField(ByVal isAvailable As Boolean, ByRef objField As Object)

            ' The field is late-bound, so it must expose BackColor, ReadOnly and TabStop, or this
            ' fails at run time. A locked field is greyed and skipped by the Tab key.
            If isAvailable Then
                objField.BackColor = System.Drawing.Color.White
                objField.ReadOnly = False
                objField.TabStop = True
            Else
                objField.BackColor = System.Drawing.Color.Silver
                objField.ReadOnly = True
                objField.TabStop = False

            End If

        End Sub
        ''' <summary>
        ''' Result rows 20, 21 and 22 fill in order, and rows that are switched off are skipped.
        ''' With no turndown but a unit flow row, the flow goes in 20, "% of Flood" in 21, and 22
        ''' stays empty.
        ''' </summary>
        Public Sub LastResultsTexts(ByVal isTurndownHere As Boolean, ByVal isUnitRefHere As Boolean, ByVal isHeavies As Boolean, ByRef strName20 As String, ByRef strName21 As String, ByRef strName22 As String)
            Dim varCell As String
            Dim intIndex As Short

            intIndex = 20

            strName20 = ""
            strName21 = ""
            strName22 = ""

            If isTurndownHere Then
                strName20 = "Turndown (%)"
                intIndex = 21
            End If
            If isUnitRefHere Then
                If isHeavies Then
                    varCell = "Light Lift  (Mt/h)"
                Else
                    varCell = "Vapor Flow (Kg/h)"
                End If
                ' The index here can only be 20 or 21, so Case Else always means slot 21.
                Select Case intIndex
                    Case 20
                        strName20 = varCell
                    Case Else

                        strName21 = varCell
                End Select
                intIndex = intIndex + 1


            End If


            varCell = "% of Flood"


            ' "% of Flood" always goes in the first free slot, which is never past 22.
            Select Case intIndex
                Case 20
                    strName20 = varCell
                Case 21
                    strName21 = varCell
                Case 22
                    strName22 = varCell
            End Select

        End Sub
        ''' <summary>
        ''' Uses the same slot order as LastResultsTexts, so each value lines up with its label. Any
        ''' change to the order has to be made in both methods.
        ''' </summary>
        Public Sub LastResultsValues(ByVal mLoad As TrDZone, ByVal isTurndownHere As Boolean, ByVal isUnitRefHere As Boolean, ByVal isHeavies As Boolean, ByRef strValue20 As String, ByRef strValue21 As String, ByRef strValue22 As String)

            Dim varCell As String
            Dim intIndex As Short

            intIndex = 20

            strValue20 = ""
            strValue21 = ""
            strValue22 = ""

            If isTurndownHere Then
                ' "#,##0.0" groups thousands and rounds to one decimal, so 1234.56 shows as
                ' "1,234.6".
                strValue20 = Format(mLoad.pctTurnDown, "#,##0.0")
                intIndex = 21
            End If
            'LightLift
            If isUnitRefHere Then
                ' When the flag is off, the row shows "Not Available" instead of a number. With
                ' heavies, the light and heavy flows are joined as, for example, "1,234.5 /
                ' 678.9".
                If mLoad.isUnitRefLightsOK Then
                    varCell = Format(mLoad.UnitRefLights, "#,##0.0")
                    If isHeavies Then
                        varCell = varCell & " / " & Format(mLoad.UnitRefHeavys, "#,##0.0")
                    End If
                Else
                    varCell = "Not Available"
                End If
                Select Case intIndex
                    Case 20
                        strValue20 = varCell

                    Case Else

                        strValue21 = varCell
                End Select
                intIndex = intIndex + 1


            End If


            varCell = Format(mLoad.pctFldEq13, "#,##0.0")


            Select Case intIndex
                Case 20
                    strValue20 = varCell
                Case 21
                    strValue21 = varCell
                Case 22
                    strValue22 = varCell
            End Select

        End Sub
        Public Function strValveTypeName(ByVal isMaxFrac As Boolean, ByVal intValveType As Short) As String
            ' The isMaxFrac flag overrides the valve type. Codes that are not listed return
            ' "Unknown".
            If isMaxFrac Then
                strValveTypeName = "Valves"
            Else
                Select Case intValveType
                    Case 0
                        strValveTypeName = "High Efficiency"
                    Case 1
                        strValveTypeName = "Valves"
                    Case 2
                        strValveTypeName = "Y Valves"
                    Case 7
                        strValveTypeName = "Multi Downcomers"
                    Case 9
                        strValveTypeName = "SuperFrac"
                    Case 6
                        strValveTypeName = "Multi Downcomers Plates"
                    Case 24
                        strValveTypeName = "As Above (HiTray)"
                    Case 15
                        strValveTypeName = "VSTSS Intensified Plates"
                    Case Else
                        strValveTypeName = "Unknown"
                End Select
            End If
        End Function

       
    End Class
