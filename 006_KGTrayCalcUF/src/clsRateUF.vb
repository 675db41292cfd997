' Sizes tray separators and downcomer quantities from tower and liquid inputs. Tower diameter in
' inches is scaled to mm and checked against one table of breakpoints, once to pick a separator
' count and once to flag diameters just under a breakpoint. Deflector height is half the separator
' height, which comes from tray spacing. The band functions of one input feed the sweep
' coefficient.
Imports KGDefinitions.TrayFunc
Imports KGUnitConversion.UConv

Public Class clsRateUF

#Region "Unit Conversior"
    Private UF As New AlleRio.TrayFunc
    ''' <summary>
    ''' Supplies the Pi used for the large-tower separator count and the downcomer area.
    ''' </summary>
    Private UnitConv As New VelteRio.UConv
#End Region


#Region "Sep Functions Jul09"

    Public Function NoOfSeparatorsCalcNew(TwrDiaIn As Double) As Double
        ' A match at JTList index i returns DiaList(i-1), so the two lists must stay the same
        ' length and in step.
        Dim JTList As Object = New Object() {1, 2, 100, 200, 300, 400, 500, 600, 700, 750, 800, 900, 1000, 1100, 1200, 1300, 1400, _
                        1500, 1600, 1700, 1800, 1900, 2000, 2100, 2200, 2300, 2400, 2450, 2500, 2600, 2700, 2800, 2900, 3000, 4000}
        Dim DiaList As Object = New Object() {1, 2, 0, 1, 2, 3, 4, 5, 6, 7, 8, 10, 12, 14, 16, 18, 20, 22, 24, 26, 28, 30, 32, 34, 36, 38, 39, 40, 42, 44, 46, 48, 50, 60, 0}
        Const cc As Double = 0.006
        Dim iindex As Short
        ' TwrDiaIn is passed ByVal, so the caller's inch value stays unchanged.
        TwrDiaIn = TwrDiaIn * 25.4 ' the breakpoints are in mm

        If TwrDiaIn < JTList(1) Then
            NoOfSeparatorsCalcNew = 2
            Exit Function
        End If

        ' From 4000 mm up, the count is 0.006 per square inch of tower area, truncated by Int.
        If TwrDiaIn >= 4000 Then NoOfSeparatorsCalcNew = Int(cc * UnitConv.Pi * (TwrDiaIn / 25.4) ^ 2 / 4) : Exit Function
        ' Adding 1 moves each band edge down 1 mm. For example, 10 in is 254 mm, and 255 first
        ' falls under 300 at index 4, giving DiaList(3) = 1.
        For iindex = 2 To 34
            If TwrDiaIn + 1 < JTList(iindex) Then
                NoOfSeparatorsCalcNew = DiaList(iindex - 1)
                Exit Function
            End If
        Next
    End Function


    Public Function isTwrDiaUFWarning(TwrDiaIn As Double) As Boolean
        Dim JTList As Object = New Object() {1, 2, 100, 200, 300, 400, 500, 600, 700, 750, 800, 900, 1000, 1100, 1200, 1300, 1400, _
                        1500, 1600, 1700, 1800, 1900, 2000, 2100, 2200, 2300, 2400, 2450, 2500, 2600, 2700, 2800, 2900, 3000, 4000}

        Dim intBreakpoint As Short
        TwrDiaIn = TwrDiaIn * 25.4 ' the breakpoints are in mm
        For intBreakpoint = 1 To 34
            ' This is true when the mm value plus 1 falls strictly between a breakpoint minus 2
            ' and that breakpoint. For example, 11.75 in is 298.45 mm, and 299.45 lies between 298
            ' and 300.
            If TwrDiaIn + 1 < JTList(intBreakpoint) And TwrDiaIn + 1 > JTList(intBreakpoint) - 2 Then
                isTwrDiaUFWarning = True
                Exit Function
            End If
        Next
        Return False
    End Function


    'Sep Ht hread 'C' file separators.def
    Public Function SeparatorHtMCalc(SpacingM As Double) As Double
        'key Function cal the Sep ht                    
        SeparatorHtMCalc = SpacingM - 0.25
    End Function

    'Deflector Height input taken in 'C' file as:
    Public Function DeflectorHtMCalc(SpacingM As Double) As Double

        ' A spacing of 0.6 gives a separator height of 0.35 and a deflector height of 0.175.
        DeflectorHtMCalc = SeparatorHtMCalc(SpacingM) * 0.5
    End Function


#End Region

#Region "Deviser Calc Functions Q10 Jan 09"
    Private Function DAl(a As Double) As Double
        ' Dividing by 57.2958 converts a from degrees to radians before Sin.
        DAl = (5.97 * (0.0554 * Math.Sin(-0.0369 * a / 57.2958) - 0.0328))
    End Function
    Public Function DcmAreaM2(DcmDiaM As Double) As Double
        DcmAreaM2 = UnitConv.Pi * DcmDiaM * DcmDiaM / 4
    End Function
    '*******************************************************
    Private Function DBl(a As Double) As Double
        ' The bands are at most 2000, then linear in a − 2000 up to 3500, then linear in (a −
        ' 3500) / 4. DAt, DBt, DCl and DCt share these bands. For example, a = 2500 gives 2.95 −
        ' 0.000653 × 500 = 2.6235.
        If a <= 2000 Then
            DBl = 2.95
        ElseIf a <= 3500 Then
            DBl = 2.95 - (0.000653 * ((a - 2000) / 1))
        Else : DBl = 1.97 - (0.015 * ((a - 3500) / 4))
        End If
    End Function
    '*******************************************************
    Private Function DAt(a As Double) As Double
        If a <= 2000 Then
            DAt = 20600
        ElseIf a <= 3500 Then
            DAt = 20600 - (3800 * ((a - 2000) / 1))
        Else : DAt = 17000 - (35900 * ((a - 3500) / 4))
        End If
    End Function
    '*******************************************************
    Private Function DBt(a As Double) As Double
        If a <= 2000 Then
            DBt = 6590
        ElseIf a <= 3500 Then
            DBt = 6590 - (1220 * ((a - 2000) / 1))
        Else : DBt = 5470 - (48400 * ((a - 3500) / 4))
        End If
    End Function
    '*******************************************************
    Private Function DCl(a As Double) As Double
        If a <= 2000 Then
            DCl = 0.87
        ElseIf a <= 3500 Then
            DCl = 0.87 + (0.0388 * ((a - 2000) / 1))
        Else : DCl = 0.806 + (0.0181 * ((a - 3500) / 4))
        End If
    End Function
    '*******************************************************
    Private Function DCt(a As Double) As Double
        If a <= 2000 Then
            DCt = 0.0204
        ElseIf a <= 3500 Then
            DCt = 0.0204 + (0.0015 * ((a - 2000) / 1))
        Else : DCt = 0.0249 - (0.0009 * ((a - 3500) / 4))
        End If
    End Function

    Public Function CsWeep(Angle As Double, LiqRateSepGPM As Double) As Double
        ' Angle is the band input for DCl and DCt. For example, Angle 0 at 100 GPM gives 0.87 /
        ' (7.48 + 2.04) ≈ 0.0914.
        CsWeep = DCl(Angle) / (7.48 + DCt(Angle) * LiqRateSepGPM)
    End Function


    'Equations along with files 'cddcl.c' as function DCClMaxM

    'Q2.10 Jan09
    Public Function DCClMaxM(LiqLoadSepM3Hr As Double, DcmDiaM As Double) As Double
        ' Dividing by 3.6 converts m3/h to litres per second. DcmDiaM does not enter the result.
        DCClMaxM = (7.2 * (LiqLoadSepM3Hr / 3.6) ^ 2) ^ 12
    End Function

    Public Function PctDCFloodUF(LiqRateSepGPM As Double) As Double
        ' The result is a percentage of a fixed 19.2 GPM, so 9.6 GPM gives 50.
        PctDCFloodUF = 100 * LiqRateSepGPM / 19.2
    End Function


#End Region

End Class
