' Fills a shared set of twenty pack-size menu items (indices 0 to 19) with labels and numeric Tag
' codes for a chosen packing type and material, then shows only the items that were filled.
' SetPackSizes records the type in mPackingType and resets every Tag to its index. Individual
' cases then override Tags so that a given label sends the same code in every branch, and plastic
' entries never share codes with metal ones. The grouped click handlers read the Tag of whichever
' item fired and pass it as a Short to a per-family Set...Packing routine. The single-item
' handlers raise SetPackingStyle with a fixed code, or raise SetPackingFactor.
Option Strict Off
Option Explicit On
Partial Public Class frmGlobalMenus
	Inherits System.Windows.Forms.Form

#Region "Packing Size Menu Items"
'Each sub of each packing type calls this function to fill the top-level menu item text fields and add a tag to each item
'The tag will be used to send the type and size of packing to whatever function uses the packing data.
Public Sub SetPackSizes(ByVal intPackType As Short, ByVal strMaterial As String, ByVal isKatamaxAccess As Boolean, ByVal isRandDAccess As Boolean, ByVal isObdeFen As Boolean)
	' Returns before mPackingType or any item is touched, so a negative type leaves the menu
	' exactly as the previous call left it.
	If intPackType < 0 Then Exit Sub
	
	Dim intItem As Short
	
	' Recorded even for types that no Case below lists.
	mPackingType = intPackType
	
	' Resets all twenty Tags to their own index before the cases run, because several cases
	' override Tags and those overrides would otherwise stay on the items. For example, after type
	' 16 plastic sets index 0 to 10, a following type 0 call needs index 0 back at 0.
	intItem = 0
	Do 
		cmnuPackSize(intItem).Tag = intItem
		intItem = intItem + 1
	Loop While intItem <= 19
	
	' Stays 0 if intPackType matches no Case, so only item 0 remains visible, still showing the
	' text from the previous call.
	Dim intMaxIndex As Short
	
	' Each case writes labels from index 0 upward and sets intMaxIndex to the last index it
	' filled. Items above that index keep old text, but they are hidden at the end.
	Select Case intPackType
		
		' isRandDAccess adds a third entry, raising the visible count from two to three. The Tags
		' stay at their index defaults of 0 to 2.
		Case 10
			cmnuPSize0.Text = "BX"
			cmnuPSize1.Text = "BX HC"
			intMaxIndex = 1
			If isRandDAccess Then
				cmnuPSize2.Text = "AX"
				intMaxIndex = 2
			End If
			
		Case 0
			cmnuPSize0.Text = "200"
			cmnuPSize1.Text = "300"
			cmnuPSize2.Text = "400"
			cmnuPSize3.Text = "700"
			intMaxIndex = 3
			
		Case 1
			' Plastic codes are 14 to 17, clear of the metal list's defaults 0 to 13 and its R&D
			' codes 18 and 19.
			If strMaterial = "PLASTIC" Then
				' With R&D access, the extra "2Y (thick)" entry takes code 14 at index 0. This
				' shifts the other three labels down one position, but they keep codes 15 to 17,
				' the same as in the branch below.
				If isRandDAccess Then
					cmnuPSize0.Text = "2Y (thick)"
					cmnuPSize1.Text = "2Y"
					cmnuPSize2.Text = "500Z (0.7mm)"
					cmnuPSize3.Text = "500Z (1.3mm)"
					cmnuPSize0.Tag = 14
					cmnuPSize1.Tag = 15
					cmnuPSize2.Tag = 16
					cmnuPSize3.Tag = 17
					intMaxIndex = 3
				Else
					cmnuPSize0.Text = "2Y"
					' isObdeFen changes only the wording of the two 500Z labels; their codes stay
					' 16 and 17.
					If isObdeFen Then
						cmnuPSize1.Text = "500Z (standard)"
						cmnuPSize2.Text = "500Z (high strength)"
					Else
						cmnuPSize1.Text = "500Z (0.7mm)"
						cmnuPSize2.Text = "500Z (1.3mm)"
					End If
					cmnuPSize0.Tag = 15
					cmnuPSize1.Tag = 16
					cmnuPSize2.Tag = 17
					intMaxIndex = 2
				End If
			Else
				cmnuPSize0.Text = "700Y"
				cmnuPSize1.Text = "700Y Aq."
				cmnuPSize2.Text = "500Y"
				cmnuPSize3.Text = "1Y"
				cmnuPSize4.Text = "350Y"
				cmnuPSize5.Text = "1.6Y"
				' This shorter list has no "2Y (45°-obs)", so from index 7 on each Tag is one more
				' than its index. "2Y" at index 7 sends 8, the code "2Y (49°)" gets at index 8 in
				' the full list.
				If isObdeFen Then
					cmnuPSize6.Text = "250Y"
					cmnuPSize7.Text = "2Y"
					cmnuPSize7.Tag = 8
					cmnuPSize8.Text = "2.2Y"
					cmnuPSize8.Tag = 9
					cmnuPSize9.Text = "2.5Y"
					cmnuPSize9.Tag = 10
					cmnuPSize10.Text = "500Z"
					cmnuPSize10.Tag = 11
					intMaxIndex = 10
				Else
					cmnuPSize6.Text = "250Y"
					cmnuPSize7.Text = "2Y (45°-obs)"
					cmnuPSize8.Text = "2Y (49°)"
					cmnuPSize9.Text = "2.2Y"
					cmnuPSize10.Text = "2.5Y"
					cmnuPSize11.Text = "500Z"
					cmnuPSize12.Text = "3Y"
					' Katamax access only widens the visible range to include "1000Y" at index 13,
					' which keeps its default code 13.
					If isKatamaxAccess Then
						cmnuPSize13.Text = "1000Y"
						intMaxIndex = 13
					Else
						intMaxIndex = 12
					End If
					' R&D access rewrites indices 6 to 15 in place, inserting "1.6Y HC (47.5°)"
					' with code 19 and "252Y" with code 18. Every other label keeps its full-list
					' code; for example, "250Y" moves from index 6 to 7 but still sends 6.
					' intMaxIndex becomes 15 whatever isKatamaxAccess is, so "1000Y" shows either
					' way.
					If isRandDAccess Then
						cmnuPSize6.Text = "1.6Y HC (47.5°)"
						cmnuPSize6.Tag = 19
						cmnuPSize7.Text = "250Y"
						cmnuPSize7.Tag = 6
						cmnuPSize8.Text = "252Y"
						cmnuPSize8.Tag = 18
						cmnuPSize9.Text = "2Y (45°-obs)"
						cmnuPSize9.Tag = 7
						cmnuPSize10.Text = "2Y (49°)"
						cmnuPSize10.Tag = 8
						cmnuPSize11.Text = "2.2Y"
						cmnuPSize11.Tag = 9
						cmnuPSize12.Text = "2.5Y"
						cmnuPSize12.Tag = 10
						cmnuPSize13.Text = "500Z"
						cmnuPSize13.Tag = 11
						cmnuPSize14.Text = "3Y"
						cmnuPSize14.Tag = 12
						cmnuPSize15.Text = "1000Y"
						cmnuPSize15.Tag = 13
						intMaxIndex = 15
					End If
				End If
			End If
			
		Case 2
			' Plastic codes start at 20, after the metal list's defaults of 0 to 19, so the code
			' alone tells the two materials apart.
			If strMaterial = "PLASTIC" Then
				cmnuPSize0.Text = "1Y"
				cmnuPSize1.Text = "2Y"
				cmnuPSize2.Text = "3Y"
				cmnuPSize3.Text = "3X"
				cmnuPSize0.Tag = 20
				cmnuPSize1.Tag = 21
				cmnuPSize2.Tag = 22
				cmnuPSize3.Tag = 23
				intMaxIndex = 3
			Else
				' The metal list fills all twenty items, with Y sizes at indices 0 to 10 and X
				' sizes at 11 to 19, each sending its own index.
				cmnuPSize0.Text = "700Y"
				cmnuPSize1.Text = "500Y"
				cmnuPSize2.Text = "1Y"
				cmnuPSize3.Text = "350Y"
				cmnuPSize4.Text = "1.6Y"
				cmnuPSize5.Text = "250Y"
				cmnuPSize6.Text = "2Y"
				cmnuPSize7.Text = "2.5Y"
				cmnuPSize8.Text = "3Y"
				cmnuPSize9.Text = "3.5Y"
				cmnuPSize10.Text = "4Y"
				
				cmnuPSize11.Text = "1X"
				cmnuPSize12.Text = "350X"
				cmnuPSize13.Text = "1.6X"
				cmnuPSize14.Text = "250X"
				cmnuPSize15.Text = "2X"
				cmnuPSize16.Text = "2.5X"
				cmnuPSize17.Text = "3X"
				cmnuPSize18.Text = "3.5X"
				cmnuPSize19.Text = "4X"
				intMaxIndex = 19
			End If
			
		Case 19
			' Tags stay at the defaults 0 to 7, one per label.
			cmnuPSize0.Text = "2.5YS"
			cmnuPSize1.Text = "3YS"
			cmnuPSize2.Text = "3.5YS"
			cmnuPSize3.Text = "4YS"
			cmnuPSize4.Text = "2.5XS"
			cmnuPSize5.Text = "3XS"
			cmnuPSize6.Text = "3.5XS"
			cmnuPSize7.Text = "4XS"
			intMaxIndex = 7
			
		Case 3
			If strMaterial = "PLASTIC" Then
				cmnuPSize0.Text = "1A"
				cmnuPSize1.Text = "2"
				cmnuPSize2.Text = "2A"
				cmnuPSize3.Text = "3A"
				
				' isObdeFen leaves out the three "(obs)" entries at the end, so it only lowers
				' intMaxIndex and no code shifts.
				If isObdeFen Then
					intMaxIndex = 3
				Else
					cmnuPSize4.Text = "0A (obs)"
					cmnuPSize5.Text = "1 (obs)"
					cmnuPSize6.Text = "3 (obs)"
					intMaxIndex = 6
				End If
				
				' This loop always covers indices 0 to 6, giving codes 9 to 15, even when
				' isObdeFen limits the list to indices 0 to 3. The extra items carry codes but are
				' hidden below. Metal sizes of this type keep codes 0 to 8, so the ranges do not
				' overlap.
				For intItem = 0 To 6
					cmnuPackSize(intItem).Tag = intItem + 9
				Next 
			Else
				cmnuPSize0.Text = "1"
				cmnuPSize1.Text = "1.5"
				cmnuPSize2.Text = "2"
				cmnuPSize3.Text = "2.5"
				cmnuPSize4.Text = "3"
				cmnuPSize5.Text = "4"
				cmnuPSize6.Text = "5"
				' Without isObdeFen, the two "(obs)" sizes at indices 7 and 8 are added, sending
				' their default codes 7 and 8.
				If isObdeFen Then
					intMaxIndex = 6
				Else
					cmnuPSize7.Text = "0 (obs)"
					cmnuPSize8.Text = "1.25 (obs)"
					intMaxIndex = 8
				End If
			End If
			
			
		Case 4
			cmnuPSize0.Text = "28"
			cmnuPSize1.Text = "48"
			cmnuPSize2.Text = "88"
			intMaxIndex = 2
			
		Case 5
			' The tower branch shows only items 0 and 1, carrying "2-45" and "3-45" with the
			' same codes as in the full list.
			If isObdeFen Then
				intMaxIndex = 1
				cmnuPSize0.Text = "2-45"
				cmnuPSize0.Tag = 1
				cmnuPSize1.Text = "3-45"
				cmnuPSize1.Tag = 4
			Else
				cmnuPSize0.Text = "2-33"
				cmnuPSize1.Text = "2-45"
				cmnuPSize2.Text = "2-67"
				cmnuPSize3.Text = "3-33"
				cmnuPSize4.Text = "3-45"
				cmnuPSize5.Text = "3-67"
				intMaxIndex = 5
			End If
			
		Case 23
			cmnuPSize0.Text = "45"
			cmnuPSize1.Text = "64"
			cmnuPSize2.Text = "40X"
			intMaxIndex = 2
			
		Case 6
			If strMaterial = "PLASTIC" Then
				cmnuPSize0.Text = "5/8"""
				cmnuPSize1.Text = "1"""
				cmnuPSize2.Text = "1.5"""
				cmnuPSize3.Text = "2"""
				cmnuPSize4.Text = "3.5"""
				cmnuPSize5.Text = "4"""
				If isObdeFen Then
					intMaxIndex = 5
				Else
					cmnuPSize6.Text = "1A (EU)"
					intMaxIndex = 6
				End If
				
				' Plastic codes run from 5 to 11, after the metal defaults of 0 to 4. A shared
				' label such as "5/8"" therefore sends 5 for plastic and 0 for metal.
				For intItem = 0 To 6
					cmnuPackSize(intItem).Tag = intItem + 5
				Next 
			Else
				cmnuPSize0.Text = "5/8"""
				cmnuPSize1.Text = "1"""
				cmnuPSize2.Text = "1.5"""
				cmnuPSize3.Text = "2"""
				cmnuPSize4.Text = "3.5"""
				intMaxIndex = 4
			End If
			
		Case 7
			cmnuPSize0.Text = "1"""
			cmnuPSize1.Text = "2"""
			cmnuPSize2.Text = "3"""
			intMaxIndex = 2
			
			
		Case 8
			cmnuPSize0.Text = "3/4"""
			cmnuPSize1.Text = "1"""
			cmnuPSize2.Text = "1.5"""
			cmnuPSize3.Text = "2"""
			cmnuPSize4.Text = "3"""
			intMaxIndex = 4
			
		Case 9
			cmnuPSize0.Text = "1"
			cmnuPSize1.Text = "1.5"
			cmnuPSize2.Text = "2"
			cmnuPSize3.Text = "3"
			intMaxIndex = 3
			
		Case 12
			cmnuPSize0.Text = "15"
			cmnuPSize1.Text = "25"
			cmnuPSize2.Text = "40"
			cmnuPSize3.Text = "50"
			cmnuPSize4.Text = "60"
			cmnuPSize5.Text = "70"
			intMaxIndex = 5
			
		Case 13
			cmnuPSize0.Text = "1T"
			cmnuPSize1.Text = "1.5T"
			cmnuPSize2.Text = "2T"
			cmnuPSize3.Text = "3T"
			cmnuPSize4.Text = "4T"
			cmnuPSize5.Text = "5T"
			cmnuPSize6.Text = "5TX"
			intMaxIndex = 6
			
		Case 14
			cmnuPSize0.Text = "0.5A (obs)"
			cmnuPSize1.Text = "0.75A (obs)"
			cmnuPSize2.Text = "1A (obs)"
			cmnuPSize3.Text = "1B (obs)"
			cmnuPSize4.Text = "1.5A (obs)"
			cmnuPSize5.Text = "2A (obs)"
			cmnuPSize6.Text = "2B (obs)"
			cmnuPSize7.Text = "2.5A (obs)"
			cmnuPSize8.Text = "3A (obs)"
			cmnuPSize9.Text = "4A (obs)"
			intMaxIndex = 9
			
		Case 15
			cmnuPSize0.Text = "EF-25A"
			cmnuPSize1.Text = "EF-300"
			cmnuPSize2.Text = "C-GRID(obs)"
			intMaxIndex = 2
			
		Case 16
			If strMaterial = "PLASTIC" Then
				cmnuPSize0.Text = "1"" Tri-Packs®"
				cmnuPSize1.Text = "2"" Tri-Packs®"
				' Plastic codes 10 and 11 follow the ten metal defaults of 0 to 9.
				cmnuPSize0.Tag = 10
				cmnuPSize1.Tag = 11
				intMaxIndex = 1
			Else
				cmnuPSize0.Text = "Mellapak 250Y"
				cmnuPSize1.Text = "Mellapak 500Y"
				cmnuPSize2.Text = "Mellapak Plus 202Y"
				cmnuPSize3.Text = "Mellapak Plus 252Y"
				cmnuPSize4.Text = "Nutter Snap-Grid"
				cmnuPSize5.Text = "Raschig Super-Ring #0.5"
				cmnuPSize6.Text = "Raschig Super-Ring #0.7"
				cmnuPSize7.Text = "Raschig Super-Ring #1"
				cmnuPSize8.Text = "Raschig Super-Ring #2"
				cmnuPSize9.Text = "Raschig Super-Pak 300"
				intMaxIndex = 9
			End If
			
		Case 17
			' This case splits three ways on material. METAL takes the defaults 0 to 7, PLASTIC
			' takes 8 to 12, and any other string falls to the last branch with codes 13 to 16. As
			' a result, "A-2" sends a different code in each of the three branches.
			If strMaterial = "METAL" Then
				cmnuPSize0.Text = "A-0"
				cmnuPSize1.Text = "A-1"
				cmnuPSize2.Text = "A-1.5"
				cmnuPSize3.Text = "A-2"
				cmnuPSize4.Text = "A-2.5"
				cmnuPSize5.Text = "A-3"
				cmnuPSize6.Text = "A-4"
				cmnuPSize7.Text = "A-5"
				intMaxIndex = 7
			ElseIf strMaterial = "PLASTIC" Then 
				cmnuPSize0.Text = "A-0A"
				cmnuPSize1.Text = "A-1A"
				cmnuPSize2.Text = "A-2A"
				cmnuPSize3.Text = "A-3A"
				cmnuPSize4.Text = "A-2"
				cmnuPSize0.Tag = 8
				cmnuPSize1.Tag = 9
				cmnuPSize2.Tag = 10
				cmnuPSize3.Tag = 11
				cmnuPSize4.Tag = 12
				intMaxIndex = 4
			Else
				cmnuPSize0.Text = "A-2"
				cmnuPSize1.Text = "A-3"
				cmnuPSize2.Text = "A-5"
				cmnuPSize3.Text = "A-7"
				cmnuPSize0.Tag = 13
				cmnuPSize1.Tag = 14
				cmnuPSize2.Tag = 15
				cmnuPSize3.Tag = 16
				intMaxIndex = 3
			End If
			
		Case 18
			If strMaterial = "PLASTIC" Then
				cmnuPSize0.Text = "1"
				cmnuPSize1.Text = "2"
				cmnuPSize2.Text = "3"
				' Plastic codes 4 to 6 follow the metal defaults of 0 to 3, even though the labels
				' "1", "2" and "3" appear in both lists.
				cmnuPSize0.Tag = 4
				cmnuPSize1.Tag = 5
				cmnuPSize2.Tag = 6
				intMaxIndex = 2
			Else
				cmnuPSize0.Text = "1"
				cmnuPSize1.Text = "2"
				cmnuPSize2.Text = "2.5"
				cmnuPSize3.Text = "3"
				intMaxIndex = 3
			End If
			
			
		Case 20
			cmnuPSize0.Text = "1"""
			cmnuPSize1.Text = "1.5"""
			cmnuPSize2.Text = "3"""
			' Codes 5 to 7 are set whatever the material, so items of this type never send 0 to 4.
			cmnuPSize0.Tag = 5
			cmnuPSize1.Tag = 6
			cmnuPSize2.Tag = 7
			intMaxIndex = 2
			
		Case 22
			' The Tags stay at the defaults 0 to 5, and the leading space is part of each label as
			' shown.
			cmnuPSize0.Text = " N"
			cmnuPSize1.Text = " T"
			cmnuPSize2.Text = " A"
			cmnuPSize3.Text = " L"
			cmnuPSize4.Text = " O"
			cmnuPSize5.Text = " X"
			intMaxIndex = 5
			
	End Select
	
	' Shows items 0 through intMaxIndex. This also brings back items that a shorter list hid in an
	' earlier call.
	For intItem = 0 To intMaxIndex
		cmnuPackSize(intItem).Visible = True
	Next 
	
	' Hides everything above the last filled index; for example, intMaxIndex 3 hides indices 4 to
	' 19. When a case fills all twenty items (type 2 metal), nothing is hidden.
	If intMaxIndex < 19 Then
		For intItem = intMaxIndex + 1 To 19
			cmnuPackSize(intItem).Visible = False
		Next 
	End If
End Sub

    ''' <summary>
    ''' Shared handler for twenty items. CType throws an InvalidCastException if the sender is not a
    ''' MenuItem. CShort turns the item's Tag into the code that SetFPHCPacking receives: an unset
    ''' Tag converts to 0, and a non-numeric one throws.
    ''' </summary>
    Private Sub cmnuFPHC_Click(eventSender As Object, eventArgs As EventArgs) Handles _
        cmnuFPHC0.Click, cmnuFPHC1.Click, cmnuFPHC2.Click, cmnuFPHC3.Click, cmnuFPHC4.Click, cmnuFPHC5.Click,
        cmnuFPHC6.Click, cmnuFPHC7.Click, cmnuFPHC8.Click, cmnuFPHC9.Click, cmnuFPHC10.Click,
        cmnuFPHC11.Click, cmnuFPHC12.Click, cmnuFPHC13.Click, cmnuFPHC14.Click, cmnuFPHC15.Click, cmnuFPHC16.Click, cmnuFPHC17.Click, cmnuFPHC18.Click, cmnuFPHC19.Click
        SetFPHCPacking(CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag))
    End Sub

    Private Sub cmnuISP_Click(eventSender As Object, eventArgs As EventArgs) Handles _
        cmnuISP0.Click, cmnuISP1.Click, cmnuISP2.Click, cmnuISP3.Click, cmnuISP4.Click, cmnuISP5.Click, cmnuISP6.Click

        ' Handles seven ISP items, 0 to 6, forwarding each item's Tag in the same way.
        SetISPPacking(CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag))
    End Sub
    Private Sub cmnuFP_Click(eventSender As Object, eventArgs As EventArgs) Handles _
        cmnuFP0.Click, cmnuFP1.Click, cmnuFP2.Click, cmnuFP3.Click, cmnuFP4.Click, cmnuFP5.Click, cmnuFP6.Click,
        cmnuFP7.Click, cmnuFP8.Click, cmnuFP9.Click, cmnuFP10.Click, cmnuFP11.Click, cmnuFP12.Click, cmnuFP13.Click,
        cmnuFP14.Click, cmnuFP15.Click, cmnuFP16.Click, cmnuFP17.Click, cmnuFP18.Click, cmnuFP19.Click, cmnuFP20.Click, cmnuFP21.Click, cmnuFP22.Click, cmnuFP23.Click

        ' Covers twenty-four items, 0 to 23, the largest group in this file, all passing their Tag
        ' code to SetFPPacking.
        SetFPPacking(CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag))
    End Sub

    Private Sub cmnuFPS_Click(eventSender As Object, eventArgs As EventArgs) Handles _
        cmnuFPS0.Click, cmnuFPS1.Click, cmnuFPS2.Click, cmnuFPS3.Click, cmnuFPS4.Click, cmnuFPS5.Click, cmnuFPS6.Click, cmnuFPS7.Click

        ' Eight FPS items, 0 to 7, each passing its Tag code.
        SetFPSPacking(CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag))
    End Sub
    Private Sub cmnuGP_Click(eventSender As Object, eventArgs As EventArgs) Handles _
        cmnuGP0.Click, cmnuGP1.Click, cmnuGP2.Click, cmnuGP3.Click, cmnuGP4.Click, cmnuGP5.Click, cmnuGP6.Click, cmnuGP7.Click, cmnuGP8.Click, cmnuGP9.Click

        ' Ten GP items, 0 to 9.
        SetGPPacking(CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag))
    End Sub


    Private Sub cmnuFGrid_Click(eventSender As Object, eventArgs As EventArgs) Handles _
        cmnuFGrid0.Click, cmnuFGrid1.Click, cmnuFGrid2.Click, cmnuFGrid3.Click, cmnuFGrid4.Click, cmnuFGrid5.Click

        ' Six FGrid items, 0 to 5.
        SetFGridPacking(CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag))
    End Sub

    Private Sub cmnuProflux_Click(eventSender As Object, eventArgs As EventArgs) Handles _
        cmnuProflux0.Click, cmnuProflux1.Click, cmnuProflux2.Click

        ' Three Proflux items, 0 to 2.
        SetProfluxPacking(CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag))
    End Sub

    Private Sub cmnuIMTP_Click(eventSender As Object, eventArgs As EventArgs) Handles _
        cmnuIMTP0.Click, cmnuIMTP1.Click, cmnuIMTP2.Click, cmnuIMTP3.Click, cmnuIMTP4.Click, cmnuIMTP5.Click

        ' Six IMTP items, 0 to 5.
        SetIMTPPacking(CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag))
    End Sub


    Private Sub cmnuCMR_Click(eventSender As Object, eventArgs As EventArgs) Handles _
        cmnuCMR0.Click, cmnuCMR1.Click, cmnuCMR2.Click, cmnuCMR3.Click, cmnuCMR4.Click, cmnuCMR5.Click, cmnuCMR6.Click,
        cmnuCMR7.Click, cmnuCMR8.Click, cmnuCMR9.Click, cmnuCMR10.Click, cmnuCMR11.Click, cmnuCMR12.Click,
        cmnuCMR13.Click, cmnuCMR14.Click, cmnuCMR15.Click

        ' Sixteen CMR items, 0 to 15.
        SetCMRPacking(CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag))
    End Sub

    Private Sub cmnuBetaRings_Click(eventSender As Object, eventArgs As EventArgs) Handles _
        cmnuBetaRings0.Click, cmnuBetaRings1.Click, cmnuBetaRings2.Click, cmnuBetaRings3.Click, cmnuBetaRings4.Click,
        cmnuBetaRings5.Click, cmnuBetaRings6.Click
        ' Seven BetaRings items, 0 to 6.
        SetBetaPacking(CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag))
    End Sub

    Private Sub cmnuHyPak_Click(eventSender As Object, eventArgs As EventArgs) Handles _
        cmnuHyPak0.Click, cmnuHyPak1.Click, cmnuHyPak2.Click, cmnuHyPak3.Click

        ' Four HyPak items, 0 to 3.
        SetHyPakPacking(CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag))
    End Sub

    Private Sub cmnuFR_Click(eventSender As Object, eventArgs As EventArgs) Handles _
        cmnuFR0.Click, cmnuFR1.Click, cmnuFR2.Click, cmnuFR3.Click, cmnuFR4.Click, cmnuFR5.Click, cmnuFR6.Click,
        cmnuFR7.Click, cmnuFR8.Click, cmnuFR9.Click, cmnuFr10.Click, cmnuFr11.Click

        ' Twelve FR items, 0 to 11.
        SetFRPacking(CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag))
    End Sub

    Private Sub cmnuIS_Click(eventSender As Object, eventArgs As EventArgs) Handles cmnuIS0.Click, cmnuIS1.Click, cmnuIS2.Click
        ' Three IS items, 0 to 2, following the same Tag-to-Short pattern.
        SetISPacking(CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag))
    End Sub

    Private Sub cmnuFM_Click(eventSender As Object, eventArgs As EventArgs) Handles cmnuFM0.Click, cmnuFM1.Click,
                                                                                   cmnuFM2.Click, cmnuFM3.Click
        ' Four FM items, 0 to 3.
        SetFMPacking(CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag))
    End Sub

    Private Sub cmnuFRC_Click(eventSender As Object, eventArgs As EventArgs) Handles cmnuFRC0.Click, cmnuFRC1.Click,
                                                                                    cmnuFRC2.Click
        ' Three FRC items, 0 to 2.
        SetFRCPacking(CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag))
    End Sub

    Private Sub cmnuFS_Click(eventSender As Object, eventArgs As EventArgs) Handles cmnuFS0.Click, cmnuFS1.Click,
                                                                                   cmnuFS2.Click, cmnuFS3.Click,
                                                                                   cmnuFS4.Click, cmnuFS5.Click,
                                                                                   cmnuFS6.Click, cmnuFS7.Click
        ' Eight FS items, 0 to 7.
        SetFSPacking(CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag))
    End Sub

    Public Sub cmnuCMRC_Click(eventSender As Object, eventArgs As EventArgs) Handles cmnuCMRC0.Click, cmnuCMRC1.Click,
                                                                                     cmnuCMRC2.Click, cmnuCMRC3.Click
        ' Public, unlike the other handlers, so other code can call it directly. It still needs a
        ' MenuItem sender whose Tag converts to a Short.
        SetCMRCPacking(CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag))
    End Sub

    Private Sub cmnuComp_Click(eventSender As Object, eventArgs As EventArgs) Handles cmnuComp0.Click, cmnuComp1.Click,
                                                                                      cmnuComp2.Click, cmnuComp3.Click,
                                                                                      cmnuComp4.Click, cmnuComp5.Click,
                                                                                      cmnuComp6.Click, cmnuComp7.Click,
                                                                                      cmnuComp8.Click, cmnuComp9.Click,
                                                                                      cmnuComp10.Click, cmnuComp11.Click

        ' Twelve Comp items, 0 to 11.
        SetCompPacking(CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag))
    End Sub

    Private Sub cmnuAmine_Click(eventSender As Object, eventArgs As EventArgs) Handles cmnuAmine0.Click,
                                                                                       cmnuAmine1.Click, cmnuAmine2.Click,
                                                                                       cmnuAmine3.Click, cmnuAmine4.Click,
                                                                                       cmnuAmine5.Click, cmnuAmine6.Click,
                                                                                       cmnuAmine7.Click, cmnuAmine8.Click,
                                                                                       cmnuAmine9.Click, cmnuAmine10.Click,
                                                                                       cmnuAmine11.Click,
                                                                                       cmnuAmine12.Click,
                                                                                       cmnuAmine13.Click,
                                                                                       cmnuAmine14.Click,
                                                                                       cmnuAmine15.Click,
                                                                                       cmnuAmine16.Click

        ' Seventeen Amine items, 0 to 16.
        SetAminePacking(CShort(CType(eventSender, System.Windows.Forms.MenuItem).Tag))
    End Sub

    Private Sub cmnuPFactor_Click(sender As Object, e As EventArgs) Handles cmnuPFactor.Click
        ' Raises SetPackingFactor with no arguments. If nothing handles the event, the click has
        ' no effect.
        RaiseEvent SetPackingFactor()
    End Sub

    Private Sub cmnuWireGauzeBX_Click(sender As Object, e As EventArgs) Handles cmnuWireGauzeBX.Click
        ' The single-item entries from here on skip the Tag lookup and raise SetPackingStyle with
        ' a code written into the handler. Changing a code therefore means editing the handler,
        ' not the menu item.
        RaiseEvent SetPackingStyle(37)
    End Sub

    Private Sub cmnuWireGauzeAX_Click(sender As Object, e As EventArgs) Handles cmnuWireGauzeAX.Click
        ' Sends fixed code 61, raised the same way as for cmnuWireGauzeBX.
        RaiseEvent SetPackingStyle(61)
    End Sub

    Private Sub cmnuKatamax_Click(sender As Object, e As EventArgs) Handles cmnuKatamax.Click
        ' Sends fixed code 137.
        RaiseEvent SetPackingStyle(137)
    End Sub


    Private Sub cmnuSnowFlake_Click(sender As Object, e As EventArgs) Handles cmnuSnowFlake.Click
        ' Sends fixed code 122.
        RaiseEvent SetPackingStyle(122)
    End Sub

    Private Sub cmnuEF25A_Click(sender As Object, e As EventArgs) Handles cmnuEF25A.Click
        ' Sends fixed code 40.
        RaiseEvent SetPackingStyle(40)
    End Sub

    Private Sub cmnuEF300_Click(sender As Object, e As EventArgs) Handles cmnuEF300.Click
        ' Sends fixed code 503.
        RaiseEvent SetPackingStyle(503)
    End Sub

    Private Sub cmnuGGrid0_Click(sender As Object, e As EventArgs) Handles cmnuGGrid0.Click
        ' Sends fixed code 504, one above the code raised by cmnuEF300_Click.
        RaiseEvent SetPackingStyle(504)
    End Sub

    Private Sub cmnuIntaloxUltraA_Click(sender As Object, e As EventArgs) Handles cmnuIntaloxUltraA.Click
        ' The five IntaloxUltra handlers send consecutive codes 859 to 863, in the order A, L, T,
        ' O, X.
        RaiseEvent SetPackingStyle(859)
    End Sub

    Private Sub cmnuIntaloxUltraL_Click(sender As Object, e As EventArgs) Handles cmnuIntaloxUltraL.Click
        ' Sends code 860, second in that run.
        RaiseEvent SetPackingStyle(860)
    End Sub

    Private Sub cmnuIntaloxUltraT_Click(sender As Object, e As EventArgs) Handles cmnuIntaloxUltraT.Click
        ' Sends code 861, third in that run.
        RaiseEvent SetPackingStyle(861)
    End Sub

    Private Sub cmnuIntaloxUltraO_Click(sender As Object, e As EventArgs) Handles cmnuIntaloxUltraO.Click
        ' Sends code 862, fourth in that run.
        RaiseEvent SetPackingStyle(862)
    End Sub

    Private Sub cmnuIntaloxUltraX_Click(sender As Object, e As EventArgs) Handles cmnuIntaloxUltraX.Click
        ' Sends code 863, the last in that run.
        RaiseEvent SetPackingStyle(863)
    End Sub

#End Region
End Class
