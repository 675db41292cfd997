' Converts a pair of unit-related texts, a quantity family text and a unit text within that
' family, into a numeric unit code, then into the value that ConvertValue returns for that code.
' ResolveUnitCode does the string matching and optionally warns the user with a message box.
' GetConversionConstant chains it with QuantityCode and ConvertValue. QuantityCode repeats
' ResolveUnitCode's family matching to pick the UnitCodesEnum quantity. Every comparison text and
' every code is read through ResourceStrings.LookupString and ConstantLookup.LookupValue at call
' time. Nothing is cached or stored between calls.
Imports App.Binding

Namespace VelteRio
Partial Public Class UConv
#Region "Private Methods"
#Region "String Conversion Methods"
    'This method takes two quantity or unit strings and converts them into the constant short code
    'of Unit2 within the unit family of Unit1.
    Private Function ResolveUnitCode(ByVal sUnit1 As String, ByVal sUnit2 As String, ByVal bShowErrorMsg As Boolean) As Short
        ' Every branch below assigns uTo, so its default of 0 is never returned. The value -1 is
        ' reserved as the "not found" marker, which means no listed unit may map to a constant
        ' that is itself -1.
        Dim uTo As Short

        ' VB evaluates Case expressions top to bottom and stops at the first match, so each call
        ' performs one LookupString per case tried until a family matches. The comparison follows
        ' the file's Option Compare setting, which is Binary (case-sensitive) unless stated
        ' otherwise.
        Select Case sUnit1
            ' Within a family, the LookupValue index picks the code, and the same indexes (1, 66,
            ' 36, 2, 8, 71, 72, 70, 13, 32, 86, …) recur across families. The unit text is what
            ' decides which index applies; the family text only selects which list of texts is
            ' searched.
            Case ResourceStrings.LookupString(10974)
                Select Case sUnit2
                    Case ResourceStrings.LookupString(10517)
                        ' CShort raises OverflowException if the looked-up constant lies outside
                        ' the Short range, and it rounds a fractional value to the nearest even
                        ' integer. Every code assignment in this method depends on LookupValue
                        ' returning a small integral number.
                        uTo = CShort(ConstantLookup.LookupValue(1))
                    Case ResourceStrings.LookupString(10504)
                        uTo = CShort(ConstantLookup.LookupValue(66))
                    Case ResourceStrings.LookupString(10508)
                        uTo = CShort(ConstantLookup.LookupValue(36))
                    Case ResourceStrings.LookupString(10496)
                        uTo = CShort(ConstantLookup.LookupValue(2))
                    Case ResourceStrings.LookupString(10500)
                        uTo = CShort(ConstantLookup.LookupValue(8))
                    Case ResourceStrings.LookupString(10552)
                        uTo = CShort(ConstantLookup.LookupValue(71))
                    Case ResourceStrings.LookupString(10556)
                        uTo = CShort(ConstantLookup.LookupValue(72))
                    Case ResourceStrings.LookupString(10544)
                        uTo = CShort(ConstantLookup.LookupValue(70))
                    Case ResourceStrings.LookupString(10549)
                        uTo = CShort(ConstantLookup.LookupValue(13))
                    Case ResourceStrings.LookupString(10542)
                        uTo = CShort(ConstantLookup.LookupValue(32))
                    Case ResourceStrings.LookupString(10530)
                        uTo = CShort(ConstantLookup.LookupValue(86))
                    ' A unit text not listed for the matched family yields -1. Whether a warning
                    ' is shown is decided later, at the end of the method, not here.
                    Case Else
                        uTo = -1
                End Select
            ' When a unit text is not found in this family, the method returns -1 silently even if
            ' bShowErrorMsg is True, because this family text is one of four excluded from the
            ' warning test at the end.
            Case ResourceStrings.LookupString(10963)
                Select Case sUnit2
                    Case ResourceStrings.LookupString(10534)
                        uTo = CShort(ConstantLookup.LookupValue(1))
                    Case ResourceStrings.LookupString(10578)
                        uTo = CShort(ConstantLookup.LookupValue(66))
                    Case ResourceStrings.LookupString(10574)
                        uTo = CShort(ConstantLookup.LookupValue(36))
                    Case ResourceStrings.LookupString(10560)
                        uTo = CShort(ConstantLookup.LookupValue(2))
                    Case ResourceStrings.LookupString(10622)
                        uTo = CShort(ConstantLookup.LookupValue(8))
                    ' A Case with several texts matches if sUnit2 equals any of them, so alias
                    ' texts such as these two both produce the code from index 71.
                    Case ResourceStrings.LookupString(10611), ResourceStrings.LookupString(10613)
                        uTo = CShort(ConstantLookup.LookupValue(71))
                    Case ResourceStrings.LookupString(10607)
                        uTo = CShort(ConstantLookup.LookupValue(72))
                    Case ResourceStrings.LookupString(10650)
                        uTo = CShort(ConstantLookup.LookupValue(70))
                    Case Else
                        uTo = -1
                End Select
            ' This family adds index 83 to the common set and accepts several alias texts for
            ' indexes 1, 66, 36 and 13. It has no entry for index 2, so a text meaning that code
            ' in other families gives -1 here.
            Case ResourceStrings.LookupString(10964)
                Select Case sUnit2
                    Case ResourceStrings.LookupString(10641), ResourceStrings.LookupString(10635), ResourceStrings.LookupString(10639)
                        uTo = CShort(ConstantLookup.LookupValue(1))
                    Case ResourceStrings.LookupString(10630), ResourceStrings.LookupString(10681)
                        uTo = CShort(ConstantLookup.LookupValue(66))
                    Case ResourceStrings.LookupString(10673), ResourceStrings.LookupString(10667)
                        uTo = CShort(ConstantLookup.LookupValue(36))
                    Case ResourceStrings.LookupString(10669)
                        uTo = CShort(ConstantLookup.LookupValue(8))
                    Case ResourceStrings.LookupString(10660)
                        uTo = CShort(ConstantLookup.LookupValue(71))
                    Case ResourceStrings.LookupString(10719)
                        uTo = CShort(ConstantLookup.LookupValue(72))
                    Case ResourceStrings.LookupString(10710)
                        uTo = CShort(ConstantLookup.LookupValue(70))
                    Case ResourceStrings.LookupString(10697), ResourceStrings.LookupString(10689)
                        uTo = CShort(ConstantLookup.LookupValue(13))
                    Case ResourceStrings.LookupString(10746)
                        uTo = CShort(ConstantLookup.LookupValue(32))
                    Case ResourceStrings.LookupString(10739)
                        uTo = CShort(ConstantLookup.LookupValue(86))
                    Case ResourceStrings.LookupString(10730)
                        uTo = CShort(ConstantLookup.LookupValue(83))
                    Case Else
                        uTo = -1
                End Select
            ' Worked example: sUnit1 = LookupString(10953) and sUnit2 = LookupString(10266). The
            ' outer match is the fourth case and the inner match is the fourth case, so uTo =
            ' CShort(LookupValue(2)).
            Case ResourceStrings.LookupString(10953)
                Select Case sUnit2
                    Case ResourceStrings.LookupString(10722)
                        uTo = CShort(ConstantLookup.LookupValue(1))
                    Case ResourceStrings.LookupString(10720)
                        uTo = CShort(ConstantLookup.LookupValue(66))
                    Case ResourceStrings.LookupString(10727)
                        uTo = CShort(ConstantLookup.LookupValue(36))
                    Case ResourceStrings.LookupString(10266)
                        uTo = CShort(ConstantLookup.LookupValue(2))
                    Case ResourceStrings.LookupString(10265)
                        uTo = CShort(ConstantLookup.LookupValue(8))
                    Case ResourceStrings.LookupString(10269)
                        uTo = CShort(ConstantLookup.LookupValue(71))
                    Case ResourceStrings.LookupString(10262)
                        uTo = CShort(ConstantLookup.LookupValue(72))
                    Case ResourceStrings.LookupString(10250)
                        uTo = CShort(ConstantLookup.LookupValue(70))
                    Case ResourceStrings.LookupString(10249)
                        uTo = CShort(ConstantLookup.LookupValue(13))
                    Case ResourceStrings.LookupString(10252)
                        uTo = CShort(ConstantLookup.LookupValue(32))
                    Case ResourceStrings.LookupString(10243)
                        uTo = CShort(ConstantLookup.LookupValue(86))
                    Case ResourceStrings.LookupString(10246)
                        uTo = CShort(ConstantLookup.LookupValue(83))
                    Case Else
                        uTo = -1
                End Select
            ' Four different texts on one Case line all resolve to index 66. Any of them gives the
            ' same code, so callers need not normalise between these spellings.
            Case ResourceStrings.LookupString(10946)
                Select Case sUnit2
                    Case ResourceStrings.LookupString(10245)
                        uTo = CShort(ConstantLookup.LookupValue(1))
                    Case ResourceStrings.LookupString(10296), ResourceStrings.LookupString(10291), ResourceStrings.LookupString(10295), ResourceStrings.LookupString(10280)
                        uTo = CShort(ConstantLookup.LookupValue(66))
                    Case ResourceStrings.LookupString(10278)
                        uTo = CShort(ConstantLookup.LookupValue(36))
                    Case ResourceStrings.LookupString(10328)
                        uTo = CShort(ConstantLookup.LookupValue(2))
                    Case ResourceStrings.LookupString(10333)
                        uTo = CShort(ConstantLookup.LookupValue(8))
                    Case ResourceStrings.LookupString(10326)
                        uTo = CShort(ConstantLookup.LookupValue(71))
                    Case ResourceStrings.LookupString(10315)
                        uTo = CShort(ConstantLookup.LookupValue(72))
                    Case ResourceStrings.LookupString(10317)
                        uTo = CShort(ConstantLookup.LookupValue(70))
                    Case ResourceStrings.LookupString(10311)
                        uTo = CShort(ConstantLookup.LookupValue(13))
                    Case ResourceStrings.LookupString(10361)
                        uTo = CShort(ConstantLookup.LookupValue(32))
                    Case ResourceStrings.LookupString(10355)
                        uTo = CShort(ConstantLookup.LookupValue(86))
                    Case Else
                        uTo = -1
                End Select
            ' The aliases here (two for 36, 8, 71 and 70, three for 32) mean several displayed
            ' texts collapse to one code. A new alias therefore only needs to be added to the
            ' right Case line.
            Case ResourceStrings.LookupString(10951)
                Select Case sUnit2
                    Case ResourceStrings.LookupString(10357)
                        uTo = CShort(ConstantLookup.LookupValue(1))
                    Case ResourceStrings.LookupString(10345)
                        uTo = CShort(ConstantLookup.LookupValue(66))
                    Case ResourceStrings.LookupString(10349), ResourceStrings.LookupString(10342)
                        uTo = CShort(ConstantLookup.LookupValue(36))
                    Case ResourceStrings.LookupString(10395)
                        uTo = CShort(ConstantLookup.LookupValue(2))
                    Case ResourceStrings.LookupString(10386), ResourceStrings.LookupString(10390)
                        uTo = CShort(ConstantLookup.LookupValue(8))
                    Case ResourceStrings.LookupString(10379), ResourceStrings.LookupString(10380)
                        uTo = CShort(ConstantLookup.LookupValue(71))
                    Case ResourceStrings.LookupString(10374)
                        uTo = CShort(ConstantLookup.LookupValue(72))
                    Case ResourceStrings.LookupString(10424), ResourceStrings.LookupString(10431)
                        uTo = CShort(ConstantLookup.LookupValue(70))
                    Case ResourceStrings.LookupString(10417)
                        uTo = CShort(ConstantLookup.LookupValue(13))
                    Case ResourceStrings.LookupString(10410), ResourceStrings.LookupString(10414), ResourceStrings.LookupString(10402)
                        uTo = CShort(ConstantLookup.LookupValue(32))
                    Case ResourceStrings.LookupString(10406)
                        uTo = CShort(ConstantLookup.LookupValue(86))
                    Case Else
                        uTo = -1
                End Select
            ' This family is also excluded from the warning at the end, so an unknown unit text
            ' here returns -1 with no message box.
            Case ResourceStrings.LookupString(11000)
                Select Case sUnit2
                    Case ResourceStrings.LookupString(10458), ResourceStrings.LookupString(10460)
                        uTo = CShort(ConstantLookup.LookupValue(1))
                    Case ResourceStrings.LookupString(10448)
                        uTo = CShort(ConstantLookup.LookupValue(66))
                    Case ResourceStrings.LookupString(10443), ResourceStrings.LookupString(10435), ResourceStrings.LookupString(10437)
                        uTo = CShort(ConstantLookup.LookupValue(36))
                    Case ResourceStrings.LookupString(10495)
                        uTo = CShort(ConstantLookup.LookupValue(2))
                    Case ResourceStrings.LookupString(10480)
                        uTo = CShort(ConstantLookup.LookupValue(8))
                    Case ResourceStrings.LookupString(10485)
                        uTo = CShort(ConstantLookup.LookupValue(71))
                    Case ResourceStrings.LookupString(10478)
                        uTo = CShort(ConstantLookup.LookupValue(72))
                    Case ResourceStrings.LookupString(10467)
                        uTo = CShort(ConstantLookup.LookupValue(70))
                    Case ResourceStrings.LookupString(10469)
                        uTo = CShort(ConstantLookup.LookupValue(13))
                    ' Six alias texts all map to index 32, the largest alias group in this family.
                    Case ResourceStrings.LookupString(12060), ResourceStrings.LookupString(12055), ResourceStrings.LookupString(12041), ResourceStrings.LookupString(12032), ResourceStrings.LookupString(12090), ResourceStrings.LookupString(12093)
                        uTo = CShort(ConstantLookup.LookupValue(32))
                    Case Else
                        uTo = -1
                End Select
            ' Texts 12066, 12144, 12174 and 12182 also appear in the family at 10977, where they
            ' map to different indexes (51, 94, 89, 20). Because the outer Select picks the family
            ' first, the same unit text can yield different codes depending on sUnit1. This family
            ' is also exempt from the warning.
            Case ResourceStrings.LookupString(11005)
                Select Case sUnit2
                    Case ResourceStrings.LookupString(12084), ResourceStrings.LookupString(12066), ResourceStrings.LookupString(12069)
                        uTo = CShort(ConstantLookup.LookupValue(1))
                    Case ResourceStrings.LookupString(12125), ResourceStrings.LookupString(12107)
                        uTo = CShort(ConstantLookup.LookupValue(66))
                    Case ResourceStrings.LookupString(12096), ResourceStrings.LookupString(12153), ResourceStrings.LookupString(12144), ResourceStrings.LookupString(12138), ResourceStrings.LookupString(12129), ResourceStrings.LookupString(12190)
                        uTo = CShort(ConstantLookup.LookupValue(36))
                    Case ResourceStrings.LookupString(12182)
                        uTo = CShort(ConstantLookup.LookupValue(2))
                    Case ResourceStrings.LookupString(12174)
                        uTo = CShort(ConstantLookup.LookupValue(8))
                    Case ResourceStrings.LookupString(12166)
                        uTo = CShort(ConstantLookup.LookupValue(71))
                    Case ResourceStrings.LookupString(12216)
                        uTo = CShort(ConstantLookup.LookupValue(72))
                    Case ResourceStrings.LookupString(12208)
                        uTo = CShort(ConstantLookup.LookupValue(70))
                    Case ResourceStrings.LookupString(12203)
                        uTo = CShort(ConstantLookup.LookupValue(13))
                    Case Else
                        uTo = -1
                End Select
            ' The shortest list: only four unit texts, for indexes 1, 66, 36 and 2. Anything else
            ' in this family returns -1 and shows the warning when bShowErrorMsg is True.
            Case ResourceStrings.LookupString(10998)
                Select Case sUnit2
                    Case ResourceStrings.LookupString(12195)
                        uTo = CShort(ConstantLookup.LookupValue(1))
                    Case ResourceStrings.LookupString(12251)
                        uTo = CShort(ConstantLookup.LookupValue(66))
                    Case ResourceStrings.LookupString(12255)
                        uTo = CShort(ConstantLookup.LookupValue(36))
                    Case ResourceStrings.LookupString(12240)
                        uTo = CShort(ConstantLookup.LookupValue(2))
                    Case Else
                        uTo = -1
                End Select
            ' Pairs of alias texts map to indexes 1, 66 and 36, and a single text maps to index 2.
            Case ResourceStrings.LookupString(10987)
                Select Case sUnit2
                    Case ResourceStrings.LookupString(12234), ResourceStrings.LookupString(12236)
                        uTo = CShort(ConstantLookup.LookupValue(1))
                    Case ResourceStrings.LookupString(12226), ResourceStrings.LookupString(12228)
                        uTo = CShort(ConstantLookup.LookupValue(66))
                    Case ResourceStrings.LookupString(12282), ResourceStrings.LookupString(12284)
                        uTo = CShort(ConstantLookup.LookupValue(36))
                    Case ResourceStrings.LookupString(12274)
                        uTo = CShort(ConstantLookup.LookupValue(2))
                    Case Else
                        uTo = -1
                End Select
            ' This list stops at index 72. Texts that give 70, 13 or other codes in other families
            ' return -1 here.
            Case ResourceStrings.LookupString(10988)
                Select Case sUnit2
                    Case ResourceStrings.LookupString(12272)
                        uTo = CShort(ConstantLookup.LookupValue(1))
                    Case ResourceStrings.LookupString(12279)
                        uTo = CShort(ConstantLookup.LookupValue(66))
                    Case ResourceStrings.LookupString(12267)
                        uTo = CShort(ConstantLookup.LookupValue(36))
                    Case ResourceStrings.LookupString(12271)
                        uTo = CShort(ConstantLookup.LookupValue(2))
                    Case ResourceStrings.LookupString(12259)
                        uTo = CShort(ConstantLookup.LookupValue(8))
                    Case ResourceStrings.LookupString(12262)
                        uTo = CShort(ConstantLookup.LookupValue(71))
                    Case ResourceStrings.LookupString(11802)
                        uTo = CShort(ConstantLookup.LookupValue(72))
                    Case Else
                        uTo = -1
                End Select
            ' The longest list, and the only one using indexes 300–306, 3 and 69. It is also
            ' exempt from the warning, so a misspelled unit text here fails silently with -1.
            Case ResourceStrings.LookupString(10977)
                Select Case sUnit2
                    Case ResourceStrings.LookupString(11801)
                        uTo = CShort(ConstantLookup.LookupValue(1))
                    Case ResourceStrings.LookupString(11793), ResourceStrings.LookupString(11791)
                        uTo = CShort(ConstantLookup.LookupValue(66))
                    Case ResourceStrings.LookupString(11780)
                        uTo = CShort(ConstantLookup.LookupValue(36))
                    Case ResourceStrings.LookupString(11826), ResourceStrings.LookupString(11829), ResourceStrings.LookupString(11816)
                        uTo = CShort(ConstantLookup.LookupValue(2))
                    Case ResourceStrings.LookupString(11821), ResourceStrings.LookupString(11814)
                        uTo = CShort(ConstantLookup.LookupValue(8))
                    Case ResourceStrings.LookupString(11866)
                        uTo = CShort(ConstantLookup.LookupValue(71))
                    Case ResourceStrings.LookupString(11868)
                        uTo = CShort(ConstantLookup.LookupValue(72))
                    Case ResourceStrings.LookupString(11857)
                        uTo = CShort(ConstantLookup.LookupValue(70))
                    Case ResourceStrings.LookupString(11851)
                        uTo = CShort(ConstantLookup.LookupValue(13))
                    Case ResourceStrings.LookupString(11842)
                        uTo = CShort(ConstantLookup.LookupValue(32))
                    Case ResourceStrings.LookupString(11844)
                        uTo = CShort(ConstantLookup.LookupValue(86))
                    Case ResourceStrings.LookupString(11903)
                        uTo = CShort(ConstantLookup.LookupValue(83))
                    Case ResourceStrings.LookupString(11889)
                        uTo = CShort(ConstantLookup.LookupValue(37))
                    Case ResourceStrings.LookupString(11881)
                        uTo = CShort(ConstantLookup.LookupValue(90))
                    Case ResourceStrings.LookupString(11872)
                        uTo = CShort(ConstantLookup.LookupValue(46))
                    Case ResourceStrings.LookupString(11928)
                        uTo = CShort(ConstantLookup.LookupValue(45))
                    Case ResourceStrings.LookupString(11933)
                        uTo = CShort(ConstantLookup.LookupValue(10))
                    Case ResourceStrings.LookupString(11924)
                        uTo = CShort(ConstantLookup.LookupValue(40))
                    Case ResourceStrings.LookupString(11918)
                        uTo = CShort(ConstantLookup.LookupValue(91))
                    Case ResourceStrings.LookupString(11905)
                        uTo = CShort(ConstantLookup.LookupValue(92))
                    Case ResourceStrings.LookupString(11963)
                        uTo = CShort(ConstantLookup.LookupValue(93))
                    Case ResourceStrings.LookupString(11955)
                        uTo = CShort(ConstantLookup.LookupValue(15))
                    Case ResourceStrings.LookupString(11946)
                        uTo = CShort(ConstantLookup.LookupValue(6))
                    ' Example of family-dependent mapping: with sUnit1 = LookupString(10977) this
                    ' text gives CShort(LookupValue(94)), while with sUnit1 = LookupString(11005)
                    ' the same text gives CShort(LookupValue(36)).
                    Case ResourceStrings.LookupString(12144)
                        uTo = CShort(ConstantLookup.LookupValue(94))
                    Case ResourceStrings.LookupString(12182)
                        uTo = CShort(ConstantLookup.LookupValue(20))
                    Case ResourceStrings.LookupString(12066)
                        uTo = CShort(ConstantLookup.LookupValue(51))
                    Case ResourceStrings.LookupString(12174)
                        uTo = CShort(ConstantLookup.LookupValue(89))
                    ' Indexes 300 to 306 appear only in this family, so codes from them are never
                    ' produced for any other sUnit1.
                    Case ResourceStrings.LookupString(11938)
                        uTo = CShort(ConstantLookup.LookupValue(300))
                    Case ResourceStrings.LookupString(11941)
                        uTo = CShort(ConstantLookup.LookupValue(301))
                    Case ResourceStrings.LookupString(11986)
                        uTo = CShort(ConstantLookup.LookupValue(302))
                    Case ResourceStrings.LookupString(11978)
                        uTo = CShort(ConstantLookup.LookupValue(303))
                    Case ResourceStrings.LookupString(11971)
                        uTo = CShort(ConstantLookup.LookupValue(304))
                    Case ResourceStrings.LookupString(11973)
                        uTo = CShort(ConstantLookup.LookupValue(305))
                    Case ResourceStrings.LookupString(12029)
                        uTo = CShort(ConstantLookup.LookupValue(3))
                    Case ResourceStrings.LookupString(12020)
                        uTo = CShort(ConstantLookup.LookupValue(306))
                    Case ResourceStrings.LookupString(12012)
                        uTo = CShort(ConstantLookup.LookupValue(69))
                    Case Else
                        uTo = -1
                End Select
            ' Either of these two family texts searches the same inner list. QuantityCode groups
            ' the same two texts, so both end up with the same quantity in GetConversionConstant.
            Case ResourceStrings.LookupString(10522), ResourceStrings.LookupString(10527)
                Select Case sUnit2
                    Case ResourceStrings.LookupString(12003)
                        uTo = CShort(ConstantLookup.LookupValue(1))
                    Case ResourceStrings.LookupString(12005), ResourceStrings.LookupString(11545)
                        uTo = CShort(ConstantLookup.LookupValue(66))
                    Case ResourceStrings.LookupString(11537)
                        uTo = CShort(ConstantLookup.LookupValue(36))
                    Case ResourceStrings.LookupString(11528)
                        uTo = CShort(ConstantLookup.LookupValue(2))
                    Case ResourceStrings.LookupString(11523)
                        uTo = CShort(ConstantLookup.LookupValue(8))
                    Case ResourceStrings.LookupString(11579)
                        uTo = CShort(ConstantLookup.LookupValue(71))
                    Case ResourceStrings.LookupString(11570)
                        uTo = CShort(ConstantLookup.LookupValue(72))
                    Case ResourceStrings.LookupString(11572)
                        uTo = CShort(ConstantLookup.LookupValue(70))
                    Case ResourceStrings.LookupString(11567)
                        uTo = CShort(ConstantLookup.LookupValue(13))
                    Case ResourceStrings.LookupString(11558)
                        uTo = CShort(ConstantLookup.LookupValue(32))
                    Case ResourceStrings.LookupString(11614)
                        uTo = CShort(ConstantLookup.LookupValue(86))
                    Case ResourceStrings.LookupString(11607), ResourceStrings.LookupString(11592)
                        uTo = CShort(ConstantLookup.LookupValue(83))
                    Case ResourceStrings.LookupString(11587), ResourceStrings.LookupString(11591)
                        uTo = CShort(ConstantLookup.LookupValue(37))
                    Case ResourceStrings.LookupString(11641)
                        uTo = CShort(ConstantLookup.LookupValue(90))
                    Case ResourceStrings.LookupString(11634)
                        uTo = CShort(ConstantLookup.LookupValue(46))
                    Case ResourceStrings.LookupString(11636), ResourceStrings.LookupString(11630)
                        uTo = CShort(ConstantLookup.LookupValue(45))
                    Case ResourceStrings.LookupString(11622)
                        uTo = CShort(ConstantLookup.LookupValue(10))
                    Case ResourceStrings.LookupString(11678)
                        uTo = CShort(ConstantLookup.LookupValue(40))
                    Case ResourceStrings.LookupString(11670), ResourceStrings.LookupString(11656)
                        uTo = CShort(ConstantLookup.LookupValue(91))
                    Case ResourceStrings.LookupString(11648)
                        uTo = CShort(ConstantLookup.LookupValue(92))
                    Case ResourceStrings.LookupString(11704), ResourceStrings.LookupString(11709)
                        uTo = CShort(ConstantLookup.LookupValue(93))
                    Case ResourceStrings.LookupString(11700)
                        uTo = CShort(ConstantLookup.LookupValue(15))
                    Case ResourceStrings.LookupString(11695)
                        uTo = CShort(ConstantLookup.LookupValue(6))
                    Case ResourceStrings.LookupString(11681)
                        uTo = CShort(ConstantLookup.LookupValue(94))
                    Case ResourceStrings.LookupString(11736), ResourceStrings.LookupString(11730)
                        uTo = CShort(ConstantLookup.LookupValue(20))
                    Case ResourceStrings.LookupString(11722)
                        uTo = CShort(ConstantLookup.LookupValue(51))
                    Case Else
                        uTo = -1
                End Select
            ' In this family, four texts map to index 8 and several pairs share indexes 71, 72,
            ' 13, 83 and 45. The list stops at index 93.
            Case ResourceStrings.LookupString(10512)
                Select Case sUnit2
                    Case ResourceStrings.LookupString(11714)
                        uTo = CShort(ConstantLookup.LookupValue(1))
                    Case ResourceStrings.LookupString(11716)
                        uTo = CShort(ConstantLookup.LookupValue(66))
                    Case ResourceStrings.LookupString(11774)
                        uTo = CShort(ConstantLookup.LookupValue(36))
                    Case ResourceStrings.LookupString(11761)
                        uTo = CShort(ConstantLookup.LookupValue(2))
                    Case ResourceStrings.LookupString(11752), ResourceStrings.LookupString(11744), ResourceStrings.LookupString(11290), ResourceStrings.LookupString(11282)
                        uTo = CShort(ConstantLookup.LookupValue(8))
                    Case ResourceStrings.LookupString(11274), ResourceStrings.LookupString(11266)
                        uTo = CShort(ConstantLookup.LookupValue(71))
                    Case ResourceStrings.LookupString(11322), ResourceStrings.LookupString(11327)
                        uTo = CShort(ConstantLookup.LookupValue(72))
                    Case ResourceStrings.LookupString(11318)
                        uTo = CShort(ConstantLookup.LookupValue(70))
                    Case ResourceStrings.LookupString(11305), ResourceStrings.LookupString(11298)
                        uTo = CShort(ConstantLookup.LookupValue(13))
                    Case ResourceStrings.LookupString(11301)
                        uTo = CShort(ConstantLookup.LookupValue(32))
                    Case ResourceStrings.LookupString(11356)
                        uTo = CShort(ConstantLookup.LookupValue(86))
                    Case ResourceStrings.LookupString(11351), ResourceStrings.LookupString(11336)
                        uTo = CShort(ConstantLookup.LookupValue(83))
                    Case ResourceStrings.LookupString(11331)
                        uTo = CShort(ConstantLookup.LookupValue(37))
                    Case ResourceStrings.LookupString(11386)
                        uTo = CShort(ConstantLookup.LookupValue(90))
                    Case ResourceStrings.LookupString(11388)
                        uTo = CShort(ConstantLookup.LookupValue(46))
                    Case ResourceStrings.LookupString(11383), ResourceStrings.LookupString(11368)
                        uTo = CShort(ConstantLookup.LookupValue(45))
                    Case ResourceStrings.LookupString(11363)
                        uTo = CShort(ConstantLookup.LookupValue(10))
                    Case ResourceStrings.LookupString(11418)
                        uTo = CShort(ConstantLookup.LookupValue(40))
                    Case ResourceStrings.LookupString(11423)
                        uTo = CShort(ConstantLookup.LookupValue(91))
                    Case ResourceStrings.LookupString(11414)
                        uTo = CShort(ConstantLookup.LookupValue(92))
                    Case ResourceStrings.LookupString(11400)
                        uTo = CShort(ConstantLookup.LookupValue(93))
                    Case Else
                        uTo = -1
                End Select
            ' An unrecognised family text yields -1. Because it is none of the four exempt
            ' families, the warning below appears when bShowErrorMsg is True.
            Case Else
                uTo = -1
        End Select

        ' The warning fires only when nothing matched, the caller asked for messages, and sUnit1
        ' is not one of the four families 11005, 10977, 11000 or 10963. VB's And does not
        ' short-circuit, so all four LookupString calls run even when uTo is a valid code.
        If uTo = -1 And bShowErrorMsg And sUnit1 <> ResourceStrings.LookupString(11005) And sUnit1 <> ResourceStrings.LookupString(10977) And sUnit1 <> ResourceStrings.LookupString(11000) And sUnit1 <> ResourceStrings.LookupString(10963) Then
            ' The message is assembled as fragment 11395 + unit text + fragment 11439 + family
            ' text + fragment 11481. MsgBox blocks until dismissed, and the method then still
            ' returns -1.
            MsgBox(ResourceStrings.LookupString(11395) & sUnit2 & ResourceStrings.LookupString(11439) & sUnit1 & ResourceStrings.LookupString(11481), MsgBoxStyle.OkOnly)
        End If

        ' A caller receives either a code from ConstantLookup or -1. Callers must test for -1
        ' before using the result as a unit code.
        Return uTo


    End Function

#End Region
#End Region
#Region "Public Methods"
    ''' <summary>
    ''' Turns a unit text of the quantity family sUnit1 into its unit code (returned in intUnitCode,
    ''' -1 when the family does not list it) and the factor that brings a value in that unit to
    ''' the program's own unit (0 for an unknown unit).
    ''' </summary>
    Public Function GetConversionConstant(ByVal sUnit1 As String, ByRef intUnitCode As Short, ByVal sUnit2 As String, ByVal bShowErrorMsg As Boolean) As Double
        ' intUnitCode is written on every call, including to -1 on failure. A warning box may
        ' appear here, before any conversion, according to bShowErrorMsg and the family rule in
        ' ResolveUnitCode.
        intUnitCode = ResolveUnitCode(sUnit1, sUnit2, bShowErrorMsg)
        ' A result of 0 together with intUnitCode = -1 signals an unknown unit. Callers should
        ' check intUnitCode rather than rely on 0 alone.
        If intUnitCode = -1 Then Return 0
        ' QuantityCode re-matches sUnit1 to choose the quantity, and ConvertValue is then called
        ' with that quantity and the resolved unit code.
        Return ConvertValue(QuantityCode(sUnit1), intUnitCode)
    End Function

    ''' <summary>
    ''' The ConvertValue quantity of each family that ResolveUnitCode lists: the family whose
    ''' list is as long as that quantity's table of units.
    ''' </summary>
    Private Function QuantityCode(ByVal sUnit1 As String) As Short
        ' These family texts must stay the same as the outer Case list in ResolveUnitCode. A
        ' family added there but not here would resolve a unit code yet reach ConvertValue with
        ' quantity 0.
        Select Case sUnit1
            Case ResourceStrings.LookupString(10974)
                ' The UnitCodesEnum member is returned through the Short return type, so its value
                ' must fit in a Short.
                Return UnitCodesEnum.VAPSTDRATEID
            Case ResourceStrings.LookupString(10963)
                Return UnitCodesEnum.THERMALCONDID
            Case ResourceStrings.LookupString(10964)
                Return UnitCodesEnum.LIQDENSITYID
            Case ResourceStrings.LookupString(10953)
                Return UnitCodesEnum.LENGTHID
            Case ResourceStrings.LookupString(10946)
                Return UnitCodesEnum.VISCOSITYID
            Case ResourceStrings.LookupString(10951)
                Return UnitCodesEnum.PRESSUREPRO2ID
            Case ResourceStrings.LookupString(11000)
                Return UnitCodesEnum.ENTHALPYID
            Case ResourceStrings.LookupString(11005)
                Return UnitCodesEnum.MOLRATEID
            Case ResourceStrings.LookupString(10998)
                Return UnitCodesEnum.TEMPERATUREID
            Case ResourceStrings.LookupString(10987)
                Return UnitCodesEnum.SURFACETENSIONID
            Case ResourceStrings.LookupString(10988)
                Return UnitCodesEnum.VAPVOLUMERATEID
            Case ResourceStrings.LookupString(10977)
                Return UnitCodesEnum.HEATRATEID
            ' Both family texts that share one unit list in ResolveUnitCode share one quantity
            ' here too.
            Case ResourceStrings.LookupString(10522), ResourceStrings.LookupString(10527)
                Return UnitCodesEnum.LIQVOLUMERATEID
            Case ResourceStrings.LookupString(10512)
                Return UnitCodesEnum.MASSRATEID
            ' When called from GetConversionConstant this branch is not reached while the two
            ' family lists agree, because an unmatched sUnit1 already returned -1 and then 0
            ' before QuantityCode is called.
            Case Else
                Return 0
        End Select
    End Function
#End Region
End Class   'UConv
End Namespace
