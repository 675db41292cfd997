' Turns menu choices into numeric packing style codes and chevron device IDs, then hands them on
' by raising events for whatever listens to this form. Each Set...Packing routine maps a
' zero-based position within one submenu to a fixed style code and raises SetPackingStyle, and an
' index it does not list raises nothing. intChevDeviceID does the same for a chevron category and
' style pair and returns a device ID, which the vane click handlers pass on through
' SetChevronDevice. The FG and FGD handlers instead record category 5 and the clicked item's Tag
' in the form's mChevronCategory and mStyleFGD fields before raising ShowWashingOption.
' cmnuPackSize and cmnuN look up menu items by number and fall back to item 0 for any number they
' do not list.
Option Strict Off
Option Explicit On
Partial Public Class frmGlobalMenus
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Signature of SetChevronDevice: a device ID from intChevDeviceID plus a washing option index,
    ''' which the vane handlers in this class always pass as 0.
    ''' </summary>
    Public Delegate Sub SetChevronDeviceEventHandler(ByVal intDeviceID As Short, ByVal intWashingOptionIndex As Short)
    Public Delegate Sub SetPackingFactorEventHandler()
    ''' <summary>
    ''' Signature of SetPackingStyle, which carries a numeric style code straight from the mapping
    ''' tables below; the code is passed on unchanged and listeners give it its meaning.
    ''' </summary>
    Public Delegate Sub SetPackingStyleEventHandler(ByVal intPackingStyle As Short)
    Public Delegate Sub SetWashingOptionEventHandler(ByVal intOptionIndex As Short)
    ''' <summary>
    ''' Signature of ShowWashingOption, which carries the Tag of the clicked FG or FGD menu item
    ''' rather than a device ID.
    ''' </summary>
    Public Delegate Sub ShowWashingOptionEventHandler(ByVal intSelectedItem As Short)

    ''' <summary>
    ''' Maps a position in this submenu to a style code, e.g. index 1 raises SetPackingStyle(54).
    ''' Indexes outside 0 to 2 match no Case and raise nothing, so callers must pass the position
    ''' within this group, not a position across all menus.
    ''' </summary>
    Private Sub SetProfluxPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(59)

            Case 1
                RaiseEvent SetPackingStyle(54)

            Case 2
                RaiseEvent SetPackingStyle(52)
        End Select
    End Sub

    ''' <summary>
    ''' Twelve entries whose codes are not in index order: 0 to 4 give 1 to 5, 5 to 9 give 9 to 13,
    ''' then index 10 gives 8 and 11 gives 6, and 7 is never produced. No offset formula can replace
    ''' this table, so moving a menu item means editing its Case.
    ''' </summary>
    Private Sub SetFRPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(1)

            Case 1
                RaiseEvent SetPackingStyle(2)

            Case 2
                RaiseEvent SetPackingStyle(3)

            Case 3
                RaiseEvent SetPackingStyle(4)

            Case 4
                RaiseEvent SetPackingStyle(5)

            Case 5
                RaiseEvent SetPackingStyle(9)

            Case 6
                RaiseEvent SetPackingStyle(10)

            Case 7
                RaiseEvent SetPackingStyle(11)

            Case 8
                RaiseEvent SetPackingStyle(12)

            Case 9
                RaiseEvent SetPackingStyle(13)

            Case 10
                RaiseEvent SetPackingStyle(8)

            Case 11
                RaiseEvent SetPackingStyle(6)

        End Select
    End Sub

    ''' <summary>
    ''' Index 0 to 2 gives 14 to 16, so the code here is always index plus 14; any other index
    ''' raises nothing.
    ''' </summary>
    Private Sub SetISPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(14)

            Case 1
                RaiseEvent SetPackingStyle(15)

            Case 2
                RaiseEvent SetPackingStyle(16)

        End Select
    End Sub

    ''' <summary>
    ''' Codes interleave two ranges: 0 gives 17, 1 gives 45, 3 gives 44, 5 gives 18 and 7 gives 46.
    ''' If the submenu items are reordered, these cases must be reordered with them or a click
    ''' raises another item's code.
    ''' </summary>
    Private Sub SetFSPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(17)

            Case 1
                RaiseEvent SetPackingStyle(45)

            Case 2
                RaiseEvent SetPackingStyle(19)

            Case 3
                RaiseEvent SetPackingStyle(44)

            Case 4
                RaiseEvent SetPackingStyle(21)

            Case 5
                RaiseEvent SetPackingStyle(18)

            Case 6
                RaiseEvent SetPackingStyle(20)

            Case 7
                RaiseEvent SetPackingStyle(46)

        End Select
    End Sub

    ''' <summary>
    ''' Four entries in the order 77, 75, 76, 78, so index 0 gives the highest-but-one code, not the
    ''' lowest.
    ''' </summary>
    Private Sub SetHyPakPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(77)

            Case 1
                RaiseEvent SetPackingStyle(75)

            Case 2
                RaiseEvent SetPackingStyle(76)

            Case 3
                RaiseEvent SetPackingStyle(78)

        End Select
    End Sub

    ''' <summary>
    ''' Contiguous range: index n gives 801 plus n, e.g. index 3 raises 804; indexes past 5 raise
    ''' nothing.
    ''' </summary>
    Private Sub SetIMTPPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(801)

            Case 1
                RaiseEvent SetPackingStyle(802)

            Case 2
                RaiseEvent SetPackingStyle(803)

            Case 3
                RaiseEvent SetPackingStyle(804)

            Case 4
                RaiseEvent SetPackingStyle(805)

            Case 5
                RaiseEvent SetPackingStyle(806)

        End Select
    End Sub

    ''' <summary>
    ''' Index 0 to 5 gives 851 to 856, but index 6 jumps to 858, so 857 is never raised from here.
    ''' </summary>
    Private Sub SetISPPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(851)

            Case 1
                RaiseEvent SetPackingStyle(852)

            Case 2
                RaiseEvent SetPackingStyle(853)

            Case 3
                RaiseEvent SetPackingStyle(854)

            Case 4
                RaiseEvent SetPackingStyle(855)

            Case 5
                RaiseEvent SetPackingStyle(856)

            Case 6
                RaiseEvent SetPackingStyle(858)
        End Select
    End Sub

    ''' <summary>
    ''' Ten entries spread over unrelated values, e.g. index 4 gives 149, 7 gives 190 and 9 gives
    ''' 81; any index above 9 raises nothing.
    ''' </summary>
    Private Sub SetGPPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(129)

            Case 1
                RaiseEvent SetPackingStyle(133)

            Case 2
                RaiseEvent SetPackingStyle(128)

            Case 3
                RaiseEvent SetPackingStyle(132)

            Case 4
                RaiseEvent SetPackingStyle(149)

            Case 5
                RaiseEvent SetPackingStyle(127)

            Case 6
                RaiseEvent SetPackingStyle(131)

            Case 7
                RaiseEvent SetPackingStyle(190)

            Case 8
                RaiseEvent SetPackingStyle(126)

            Case 9
                RaiseEvent SetPackingStyle(81)

        End Select
    End Sub

    ''' <summary>
    ''' Mixes several code ranges in one menu: 38, 79, then 306 and 307, then 41, then 301 to 305
    ''' for indexes 5 to 9, and finally 73 and 74 for 10 and 11.
    ''' </summary>
    Private Sub SetCompPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(38)

            Case 1
                RaiseEvent SetPackingStyle(79)

            Case 2
                RaiseEvent SetPackingStyle(306)

            Case 3
                RaiseEvent SetPackingStyle(307)

            Case 4
                RaiseEvent SetPackingStyle(41)

            Case 5
                RaiseEvent SetPackingStyle(301)

            Case 6
                RaiseEvent SetPackingStyle(302)

            Case 7
                RaiseEvent SetPackingStyle(303)

            Case 8
                RaiseEvent SetPackingStyle(304)

            Case 9
                RaiseEvent SetPackingStyle(305)

            Case 10
                RaiseEvent SetPackingStyle(73)

            Case 11
                RaiseEvent SetPackingStyle(74)
        End Select
    End Sub

    ''' <summary>
    ''' Seventeen entries: indexes 0 to 7 give 708 to 715, 8 to 10 give 701 to 703, 11 gives 707
    ''' before 12 gives 706, and 13 to 16 give 716 to 719. Codes 704 and 705 are never produced
    ''' here.
    ''' </summary>
    Private Sub SetAminePacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(708)

            Case 1
                RaiseEvent SetPackingStyle(709)

            Case 2
                RaiseEvent SetPackingStyle(710)

            Case 3
                RaiseEvent SetPackingStyle(711)

            Case 4
                RaiseEvent SetPackingStyle(712)

            Case 5
                RaiseEvent SetPackingStyle(713)

            Case 6
                RaiseEvent SetPackingStyle(714)

            Case 7
                RaiseEvent SetPackingStyle(715)

            Case 8
                RaiseEvent SetPackingStyle(701)

            Case 9
                RaiseEvent SetPackingStyle(702)

            Case 10
                RaiseEvent SetPackingStyle(703)

            Case 11
                RaiseEvent SetPackingStyle(707)

            Case 12
                RaiseEvent SetPackingStyle(706)

            Case 13
                RaiseEvent SetPackingStyle(716)

            Case 14
                RaiseEvent SetPackingStyle(717)

            Case 15
                RaiseEvent SetPackingStyle(718)
            Case 16
                RaiseEvent SetPackingStyle(719)
        End Select
    End Sub

    ''' <summary>
    ''' Index 0 to 3 gives 900 to 903 and 4 to 6 give 905 to 907, so 904 is skipped and index 4 does
    ''' not equal 900 plus index.
    ''' </summary>
    Private Sub SetBetaPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(900)

            Case 1
                RaiseEvent SetPackingStyle(901)

            Case 2
                RaiseEvent SetPackingStyle(902)

            Case 3
                RaiseEvent SetPackingStyle(903)

            Case 4
                RaiseEvent SetPackingStyle(905)

            Case 5
                RaiseEvent SetPackingStyle(906)

            Case 6
                RaiseEvent SetPackingStyle(907)

        End Select
    End Sub

    ''' <summary>
    ''' Four entries with unrelated codes; index 2, for example, raises 60.
    ''' </summary>
    Private Sub SetFMPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(87)

            Case 1
                RaiseEvent SetPackingStyle(51)

            Case 2
                RaiseEvent SetPackingStyle(60)

            Case 3
                RaiseEvent SetPackingStyle(88)

        End Select
    End Sub

    ''' <summary>
    ''' Index 1 raises 62, the same code that cmnuWireGauzeBXHC_Click raises directly, so both
    ''' routes give listeners an identical style.
    ''' </summary>
    Private Sub SetWireGauzePacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(37)

            Case 1
                RaiseEvent SetPackingStyle(62)

            Case 2
                RaiseEvent SetPackingStyle(61)

        End Select
    End Sub

    ''' <summary>
    ''' Contiguous range: index n gives 522 plus n, up to 525 for index 3.
    ''' </summary>
    Private Sub SetCMRCPacking(ByVal Index As Short)
        Select Case Index
            Case 0
                RaiseEvent SetPackingStyle(522)

            Case 1
                RaiseEvent SetPackingStyle(523)

            Case 2
                RaiseEvent SetPackingStyle(524)

            Case 3
                RaiseEvent SetPackingStyle(525)

        End Select
    End Sub

    ''' <summary>
    ''' Returns one of twenty ToolStripMenuItem fields by number. Numbers 1 to 19 pick their
    ''' matching item; 0, negatives and anything above 19 all fall to Case Else and return
    ''' cmnuPSize0, so a bad number never throws but quietly yields the first item.
    ''' </summary>
    Private Function cmnuPackSize(ByVal intIndex As Short) As System.Windows.Forms.ToolStripMenuItem
        Select Case intIndex

            ' Cases run from high to low; since none overlap, their order does not change the
            ' result.
            Case 19
                Return cmnuPSize19
            Case 18
                Return cmnuPSize18
            Case 17
                Return cmnuPSize17
            Case 16
                Return cmnuPSize16
            Case 15
                Return cmnuPSize15
            Case 14
                Return cmnuPSize14
            Case 13
                Return cmnuPSize13
            Case 12
                Return cmnuPSize12
            Case 11
                Return cmnuPSize11
            Case 10
                Return cmnuPSize10
            Case 9
                Return cmnuPSize9
            Case 8
                Return cmnuPSize8
            Case 7
                Return cmnuPSize7
            Case 6
                Return cmnuPSize6
            Case 5
                Return cmnuPSize5
            Case 4
                Return cmnuPSize4
            Case 3
                Return cmnuPSize3
            Case 2
                Return cmnuPSize2
            Case 1
                Return cmnuPSize1
            Case Else
                Return cmnuPSize0
        End Select
    End Function

    ''' <summary>
    ''' Same lookup pattern as cmnuPackSize but over MenuItem fields 0 to 20, again with Case Else
    ''' returning item 0 for any unlisted number, including negatives.
    ''' </summary>
    Private Function cmnuN(ByVal intIndex As Short) As MenuItem
        Select Case intIndex
            Case 20
                Return cmnuN20
            Case 19
                Return cmnuN19
            Case 18
                Return cmnuN18
            Case 17
                Return cmnuN17
            Case 16
                Return cmnuN16
            Case 15
                Return cmnuN15
            Case 14
                Return cmnuN14
            Case 13
                Return cmnuN13
            Case 12
                Return cmnuN12
            Case 11
                Return cmnuN11
            Case 10
                Return cmnuN10
            Case 9
                Return cmnuN9
            Case 8
                Return cmnuN8
            Case 7
                Return cmnuN7
            Case 6
                Return cmnuN6
            Case 5
                Return cmnuN5
            Case 4
                Return cmnuN4
            Case 3
                Return cmnuN3
            Case 2
                Return cmnuN2
            Case 1
                Return cmnuN1
            Case Else
                Return cmnuN0
        End Select
    End Function

    ''' <summary>
    ''' Two-level table: the outer Select picks the category and the inner one the style within it.
    ''' When either level has no matching Case the result is never assigned and VB returns the Short
    ''' default of 0, a value no listed case produces, e.g. intChevDeviceID(6, 2) gives 0.
    ''' </summary>
    Public Function intChevDeviceID(ByVal intCategoryID As Short, ByVal intStyleID As Short) As Short
        Select Case intCategoryID
            ' Category 1 covers styles 0 to 30 with scattered IDs, e.g. style 2 gives 55 and style
            ' 8 gives 77, so neighbouring styles do not have neighbouring IDs.
            Case 1
                Select Case intStyleID
                    Case 0
                        intChevDeviceID = 76

                    Case 1
                        intChevDeviceID = 1

                    Case 2
                        intChevDeviceID = 55

                    Case 3
                        intChevDeviceID = 4

                    Case 4
                        intChevDeviceID = 7

                    Case 5
                        intChevDeviceID = 8

                    Case 6
                        intChevDeviceID = 10

                    Case 7
                        intChevDeviceID = 21

                    Case 8
                        intChevDeviceID = 77

                    Case 9
                        intChevDeviceID = 22

                    Case 10
                        intChevDeviceID = 42

                    Case 11
                        intChevDeviceID = 41

                    Case 12
                        intChevDeviceID = 40

                    Case 13
                        intChevDeviceID = 79

                    Case 14
                        intChevDeviceID = 90

                    Case 15
                        intChevDeviceID = 91

                    Case 16
                        intChevDeviceID = 92

                    Case 17
                        intChevDeviceID = 44

                    Case 18
                        intChevDeviceID = 43

                    Case 19
                        intChevDeviceID = 78

                    Case 20
                        intChevDeviceID = 25

                    Case 21
                        intChevDeviceID = 23

                    Case 22
                        intChevDeviceID = 50

                    Case 23
                        intChevDeviceID = 26

                    Case 24
                        intChevDeviceID = 24

                    Case 25
                        intChevDeviceID = 45

                    Case 26
                        intChevDeviceID = 46

                    Case 27
                        intChevDeviceID = 47

                    Case 28
                        intChevDeviceID = 56

                    Case 29
                        intChevDeviceID = 57

                    Case 30
                        intChevDeviceID = 58

                End Select
            ' Category 2 covers styles 0 to 17 with IDs between 100 and 126 in no set order, e.g.
            ' style 0 gives 120 and style 3 gives 100.
            Case 2
                Select Case intStyleID
                    Case 0
                        intChevDeviceID = 120

                    Case 1
                        intChevDeviceID = 101

                    Case 2
                        intChevDeviceID = 118

                    Case 3
                        intChevDeviceID = 100

                    Case 4
                        intChevDeviceID = 103

                    Case 5
                        intChevDeviceID = 102

                    Case 6
                        intChevDeviceID = 123

                    Case 7
                        intChevDeviceID = 117

                    Case 8
                        intChevDeviceID = 124

                    Case 9
                        intChevDeviceID = 115

                    Case 10
                        intChevDeviceID = 125

                    Case 11
                        intChevDeviceID = 126

                    Case 12
                        intChevDeviceID = 110

                    Case 13
                        intChevDeviceID = 119

                    Case 14
                        intChevDeviceID = 111

                    Case 15
                        intChevDeviceID = 121

                    Case 16
                        intChevDeviceID = 122

                    Case 17
                        intChevDeviceID = 116

                End Select
            ' Category 3 gives 28 plus style for styles 0 to 9, then 52 to 54 for 10 to 12, 112
            ' and 113 for 13 and 14, and 38 and 39 for 15 and 16.
            Case 3
                Select Case intStyleID
                    Case 0
                        intChevDeviceID = 28

                    Case 1
                        intChevDeviceID = 29

                    Case 2
                        intChevDeviceID = 30

                    Case 3
                        intChevDeviceID = 31

                    Case 4
                        intChevDeviceID = 32

                    Case 5
                        intChevDeviceID = 33

                    Case 6
                        intChevDeviceID = 34

                    Case 7
                        intChevDeviceID = 35

                    Case 8
                        intChevDeviceID = 36

                    Case 9
                        intChevDeviceID = 37

                    Case 10
                        intChevDeviceID = 52

                    Case 11
                        intChevDeviceID = 53

                    Case 12
                        intChevDeviceID = 54

                    Case 13
                        intChevDeviceID = 112

                    Case 14
                        intChevDeviceID = 113

                    Case 15
                        intChevDeviceID = 38

                    Case 16
                        intChevDeviceID = 39

                End Select
            ' Category 4 is contiguous: the ID is 60 plus style for styles 0 to 12, e.g. style 5
            ' gives 65.
            Case 4
                Select Case intStyleID
                    Case 0
                        intChevDeviceID = 60

                    Case 1
                        intChevDeviceID = 61

                    Case 2
                        intChevDeviceID = 62

                    Case 3
                        intChevDeviceID = 63

                    Case 4
                        intChevDeviceID = 64

                    Case 5
                        intChevDeviceID = 65

                    Case 6
                        intChevDeviceID = 66

                    Case 7
                        intChevDeviceID = 67

                    Case 8
                        intChevDeviceID = 68

                    Case 9
                        intChevDeviceID = 69

                    Case 10
                        intChevDeviceID = 70

                    Case 11
                        intChevDeviceID = 71

                    Case 12
                        intChevDeviceID = 72

                End Select
            ' Category 5 gives 80 plus style for styles 0 to 7; 5 is also the value the FG and FGD
            ' click handlers store in mChevronCategory.
            Case 5
                Select Case intStyleID
                    Case 0
                        intChevDeviceID = 80

                    Case 1
                        intChevDeviceID = 81

                    Case 2
                        intChevDeviceID = 82

                    Case 3
                        intChevDeviceID = 83

                    Case 4
                        intChevDeviceID = 84

                    Case 5
                        intChevDeviceID = 85

                    Case 6
                        intChevDeviceID = 86

                    Case 7
                        intChevDeviceID = 87

                End Select
            ' Category 6 has only two styles, 0 giving 200 and 1 giving 201; the vane click
            ' handlers below look up exactly these two.
            Case 6
                Select Case intStyleID
                    Case 0
                        intChevDeviceID = 200
                    Case 1
                        intChevDeviceID = 201
                End Select

        End Select
    End Function

    ''' <summary>
    ''' One handler serves eight menu items; the clicked item is told apart only by its Tag, so each
    ''' item's Tag must hold a number CShort can convert or the click throws.
    ''' </summary>
    Private Sub cmnuFG_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuFG1.Click, cmnuFG8.Click, cmnuFG2.Click, cmnuFG3.Click, cmnuFG4.Click, cmnuFG5.Click, cmnuFG6.Click, cmnuFG7.Click
        ' Both fields are set before the event is raised because RaiseEvent runs listeners
        ' synchronously, and any listener that reads the form's state during ShowWashingOption
        ' sees these new values.
        mChevronCategory = 5
        mStyleFGD = CShort(CType(eventSender, MenuItem).Tag)
        RaiseEvent ShowWashingOption(CShort(CType(eventSender, MenuItem).Tag))

    End Sub

    ''' <summary>
    ''' Does exactly what cmnuFG_Click does, so after a click from either group the form holds
    ''' category 5 and the Tag value, and only the Tag differs between the two groups.
    ''' </summary>
    Private Sub cmnuFGD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuFGD1.Click, cmnuFGD8.Click, cmnuFGD2.Click, cmnuFGD3.Click, cmnuFGD4.Click, cmnuFGD5.Click, cmnuFGD6.Click, cmnuFGD7.Click
        mChevronCategory = 5
        mStyleFGD = CShort(CType(eventSender, MenuItem).Tag)
        RaiseEvent ShowWashingOption(CShort(CType(eventSender, MenuItem).Tag))
    End Sub

    ''' <summary>
    ''' Shared by two menu items; the lookup of category 6, style 0 yields device ID 200, sent with
    ''' washing option index 0.
    ''' </summary>
    Private Sub cmnuVane250_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuVane250.Click, cmnuDPV0.Click
        RaiseEvent SetChevronDevice(intChevDeviceID(6, 0), 0)
    End Sub
    ''' <summary>
    ''' Shared by two menu items; category 6, style 1 yields device ID 201, again with washing
    ''' option index 0.
    ''' </summary>
    Private Sub cmnuVane350_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuVane350.Click, cmnuDPV1.Click
        RaiseEvent SetChevronDevice(intChevDeviceID(6, 1), 0)
    End Sub
    ''' <summary>
    ''' Raises code 62 directly, the same value as index 1 in SetWireGauzePacking.
    ''' </summary>
    Private Sub cmnuWireGauzeBXHC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuWireGauzeBXHC.Click
        RaiseEvent SetPackingStyle(62)
    End Sub
    ''' <summary>
    ''' Raises 864 directly; none of the Set...Packing tables in this class produce that code.
    ''' </summary>
    Private Sub cmnuIntaloxUltraN_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmnuIntaloxUltraN.Click
        RaiseEvent SetPackingStyle(864)
    End Sub

End Class
