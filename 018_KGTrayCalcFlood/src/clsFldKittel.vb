' Evaluates two Kittel tray correlations for a CT and an RT section in one call each: percent
' entrainment and jet-flood percent. Both results come back through ByRef arguments.
' PctEntrainment works only from coefficients in ConstantTable, building functions of liquid load
' that feed an exponent. JetFloodKittel fetches fit constants through the shared TrayFunc field
' and forms a capacity factor from liquid load, corrected for open area and tray spacing, then
' divides the C-factor by it. The methods do not call each other and need no call order; the
' TrayFunc instance is the only state the class holds.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports AlleRio
Imports MethodBodyCodec

Public Class clsFldKittel
    ''' <summary>
    ''' Created with the class and reused on every JetFloodKittel call for intKittelIndex,
    ''' GetKittelConstants, BasicSpacingIn and BasicPctOpenArea; PctEntrainment never touches it.
    ''' </summary>
    Private GenEngr As New TrayFunc
    ''' <summary>
    ''' Computes CT and RT percent entrainment as ap(20) times ap(25) raised to an exponent built
    ''' from each section's C-factor and liquid load. Only types ak(31) and ak(34) are handled; for
    ''' any other intKittelType both ByRef outputs keep whatever the caller passed in. Both sections
    ''' share one set of coefficient variables, so the CT result must be finished before the RT
    ''' coefficients overwrite them.
    ''' </summary>
    Public Sub PctEntrainment(ByVal intKittelType As Short, ByVal TSInCT As Double, ByVal TSInRT As Double, ByVal PctOpenCT As Double, _
                                 ByVal PctOpenRT As Double, ByVal CFactorCTFtS As Double, ByVal CFactorRTFtS As Double, _
                                 ByVal LiqLoadAACTGpmFt2 As Double, ByVal LiqLoadAARTGpmFt2 As Double, ByRef PctEntrainmentCT As Double, _
                                 ByRef PctEntrainmentRT As Double)

      ' Coefficient slots shared by both sections: A–H for the CT fit, and A–C, E–G and I–Q for
      ' the RT fit. D and H are not read by the RT formulas.
      Dim ConstA As Double, ConstB As Double, ConstC As Double, ConstD As Double, ConstE As Double
      Dim ConstF As Double, ConstG As Double, ConstH As Double, ConstI As Double, ConstJ As Double
      Dim ConstK As Double, ConstL As Double, ConstM As Double, ConstN As Double, ConstO As Double
      Dim ConstP As Double, ConstQ As Double


      If intKittelType = ConstantTable.ak(31) Or intKittelType = ConstantTable.ak(34) Then
         Dim AdjA As Double, AdjB As Double, AdjC As Double, AdjD As Double, AdjE As Double, AdjF As Double
         Dim AdjG As Double, AdjH As Double, AdjI As Double, AdjJ As Double, AdjK As Double
         Dim ResultFactor1 As Double, ResultFactor2 As Double, ResultFactor3 As Double, ResultFactor4 As Double, ResultFactor5 As Double
         Dim Adjusted As Double, ResultExpPower As Double
         ' One scale factor is applied to both the liquid load and the C-factor before they enter
         ' either fit.
         Dim ConversionFactor As Double = ConstantTable.ap(2)
         Dim ResultPctEntrainment As Double
         Dim intKittelIndex As Short = CShort(ConstantTable.ak(0))

         ' For type ak(31) the CT coefficients depend on open area. The base set A–H is loaded
         ' first, and the Adj set holds the values the fit moves toward as PctOpenCT grows.
         If intKittelType = ConstantTable.ak(31) Then
            ConstA = ConstantTable.ap(412)

            ConstB = ConstantTable.ap(413)

            ConstC = ConstantTable.ap(414)

            ConstD = ConstantTable.ap(415)

            ConstE = ConstantTable.ap(416)

            ConstF = ConstantTable.ap(417)

            ConstG = ConstantTable.ap(418)

            ConstH = ConstantTable.ap(419)

            AdjA = ConstantTable.ap(420)

            AdjB = ConstantTable.ap(421)

            AdjC = ConstantTable.ap(422)

            AdjD = ConstantTable.ap(19)

            AdjE = ConstantTable.ap(423)

            AdjF = ConstantTable.ap(424)

            AdjG = ConstantTable.ap(425)

            AdjH = ConstantTable.ap(19)

            ' Open areas at or below ap(287) keep the base set unchanged. Above it, each
            ' coefficient moves linearly: Adjusted is 0 when PctOpenCT equals ap(426), giving the
            ' base value, and 1 when it equals ap(426)+ap(327), giving the Adj value. Adjusted is
            ' not clamped, so larger open areas extrapolate past the Adj set.
            If PctOpenCT > ConstantTable.ap(287) Then
               Adjusted = (PctOpenCT - ConstantTable.ap(426)) / ConstantTable.ap(327)
               ConstA = ConstA + (AdjA - ConstA) * Adjusted
               ConstB = ConstB + (AdjB - ConstB) * Adjusted
               ConstC = ConstC + (AdjC - ConstC) * Adjusted
               ConstD = ConstD + (AdjD - ConstD) * Adjusted
               ConstE = ConstE + (AdjE - ConstE) * Adjusted
               ConstF = ConstF + (AdjF - ConstF) * Adjusted
               ConstG = ConstG + (AdjG - ConstG) * Adjusted
               ConstH = ConstH + (AdjH - ConstH) * Adjusted
            End If

         End If

         ' For type ak(34) the CT coefficients are fixed, with no open-area dependence. D and H
         ' take ap(19), the same entry ak(31) uses for AdjD and AdjH.
         If intKittelType = ConstantTable.ak(34) Then
            ConstA = ConstantTable.ap(427)

            ConstB = ConstantTable.ap(428)

            ConstC = ConstantTable.ap(429)

            ConstE = ConstantTable.ap(430)

            ConstF = ConstantTable.ap(431)

            ConstG = ConstantTable.ap(432)

            ConstD = ConstantTable.ap(19)

            ConstH = ConstantTable.ap(19)
         End If


         Dim LiqLoadIndex As Short = CShort(ConstantTable.ak(1))
         ' X_Coeff is the scaled CT liquid load and ConvCFtS the scaled CT C-factor; the fit below
         ' is evaluated in these scaled units.
         Dim X_Coeff As Double = LiqLoadAACTGpmFt2 * ConversionFactor
         Dim ConvCFtS As Double = CFactorCTFtS * ConversionFactor


         'correlation of Kittel equation using coefficients:
         ResultFactor1 = ConstA + ConstB * X_Coeff + ConstC * X_Coeff ^ ConstantTable.ap(35) + ConstD * X_Coeff ^ ConstantTable.ap(363)
         ' ResultFactor1 is the slope and ResultFactor2 the intercept of the exponent against
         ' ConvCFtS. Each is a four-term series in X_Coeff with powers 1, ap(35) and ap(363). For
         ' a fixed liquid load the exponent is therefore linear in the scaled C-factor.
         ResultFactor2 = ConstE + ConstF * X_Coeff + ConstG * X_Coeff ^ ConstantTable.ap(35) + ConstH * X_Coeff ^ ConstantTable.ap(363)
         ResultExpPower = ResultFactor1 * ConvCFtS + ResultFactor2

         ' Entrainment is exponential in ResultExpPower: raising the exponent by 1 multiplies
         ' PctEntrainmentCT by ap(25), and ap(20) then sets the reported scale.
         ResultPctEntrainment = ConstantTable.ap(25) ^ ResultExpPower
         PctEntrainmentCT = ResultPctEntrainment * ConstantTable.ap(20)


         ' The RT coefficients for type ak(31) overwrite the CT slots, which is why
         ' PctEntrainmentCT is stored first. This fit uses fifteen coefficients; L–Q load fixed
         ' values and are not shifted by open area.
         If intKittelType = ConstantTable.ak(31) Then

            ConstA = ConstantTable.ap(433)

            ConstB = ConstantTable.ap(434)

            ConstC = ConstantTable.ap(435)

            ConstE = ConstantTable.ap(436)

            ConstF = ConstantTable.ap(437)

            ConstG = ConstantTable.ap(438)

            ConstI = ConstantTable.ap(19)

            ConstJ = ConstantTable.ap(19)

            ConstK = ConstantTable.ap(19)

            ConstL = ConstantTable.ap(439)

            ConstM = ConstantTable.ap(440)

            ConstN = ConstantTable.ap(441)

            ConstO = ConstantTable.ap(442)

            ConstP = ConstantTable.ap(443)

            ConstQ = ConstantTable.ap(444)

            AdjA = ConstantTable.ap(445)

            AdjB = ConstantTable.ap(19)

            AdjC = ConstantTable.ap(19)

            AdjE = ConstantTable.ap(446)

            AdjF = ConstantTable.ap(447)

            AdjG = ConstantTable.ap(448)

            AdjI = ConstantTable.ap(449)

            AdjJ = ConstantTable.ap(450)

            AdjK = ConstantTable.ap(451)

            ' This is the same open-area blend as on the CT side, now driven by PctOpenRT and
            ' applied only to A–C, E–G and I–K. For example, at PctOpenRT = ap(426)+ap(327) each
            ' of these equals its Adj value, while L–Q keep the values just loaded.
            If PctOpenRT > ConstantTable.ap(287) Then
               Adjusted = (PctOpenRT - ConstantTable.ap(426)) / ConstantTable.ap(327)
               ConstA = ConstA + (AdjA - ConstA) * Adjusted
               ConstB = ConstB + (AdjB - ConstB) * Adjusted
               ConstC = ConstC + (AdjC - ConstC) * Adjusted
               ConstE = ConstE + (AdjE - ConstE) * Adjusted
               ConstF = ConstF + (AdjF - ConstF) * Adjusted
               ConstG = ConstG + (AdjG - ConstG) * Adjusted
               ConstI = ConstI + (AdjI - ConstI) * Adjusted
               ConstJ = ConstJ + (AdjJ - ConstJ) * Adjusted
               ConstK = ConstK + (AdjK - ConstK) * Adjusted
            End If

         End If

         ' For type ak(34) the RT fit takes only A, B, E and F from the table; every other
         ' coefficient used below is set to ap(19).
         If intKittelType = ConstantTable.ak(34) Then
            ConstA = ConstantTable.ap(452)

            ConstB = ConstantTable.ap(453)

            ConstE = ConstantTable.ap(454)

            ConstF = ConstantTable.ap(455)

            ConstC = ConstantTable.ap(19)

            ConstG = ConstantTable.ap(19)

            ConstI = ConstantTable.ap(19)

            ConstJ = ConstantTable.ap(19)

            ConstK = ConstantTable.ap(19)

            ConstL = ConstantTable.ap(19)

            ConstM = ConstantTable.ap(19)

            ConstN = ConstantTable.ap(19)

            ConstO = ConstantTable.ap(19)

            ConstP = ConstantTable.ap(19)

            ConstQ = ConstantTable.ap(19)
         End If
         intKittelIndex = CShort(ConstantTable.ak(0))
         ConversionFactor = ConstantTable.ap(2)
         LiqLoadIndex = CShort(ConstantTable.ak(1))
         ' The liquid load and C-factor are recomputed from the RT inputs with the same
         ' ConversionFactor as the CT side.
         X_Coeff = LiqLoadAARTGpmFt2 * ConversionFactor
         ConvCFtS = CFactorRTFtS * ConversionFactor


         'correlation of Kittel equation using coefficients:
         ResultFactor1 = ConstA + ConstB * X_Coeff + ConstC * X_Coeff * X_Coeff
         ' Each RT factor is a quadratic in X_Coeff, written as X_Coeff*X_Coeff, unlike the CT
         ' series with table exponents; ResultFactor1 above follows the same pattern.
         ResultFactor2 = ConstE + ConstF * X_Coeff + ConstG * X_Coeff * X_Coeff
         ResultFactor3 = ConstI + ConstJ * X_Coeff + ConstK * X_Coeff * X_Coeff
         ResultFactor4 = ConstL + ConstM * X_Coeff + ConstN * X_Coeff * X_Coeff
         ResultFactor5 = ConstO + ConstP * X_Coeff + ConstQ * X_Coeff * X_Coeff
         ' The RT exponent is a linear part, ResultFactor1·ConvCFtS + ResultFactor2, plus a step
         ' term. Math.Tanh stays between −1 and 1, so the bracket stays between ap(2)−1 and
         ' ap(2)+1 and the step term is bounded by ResultFactor3 times those limits. The step is
         ' centred on ConvCFtS = ResultFactor5, where Tanh(0) = 0 makes the bracket exactly ap(2).
         ' ResultFactor4 sets how sharply it switches.
         ResultExpPower = ResultFactor1 * ConvCFtS + ResultFactor2 + ResultFactor3 * (ConstantTable.ap(2) + Math.Tanh(ResultFactor4 * (ConvCFtS - ResultFactor5)))

         ResultPctEntrainment = ConstantTable.ap(25) ^ ResultExpPower
         ' The RT result uses the same ap(25) base and ap(20) scale as the CT result, so the two
         ' outputs differ only through their exponents.
         PctEntrainmentRT = ResultPctEntrainment * ConstantTable.ap(20)

      End If


   End Sub
    ''' <summary>
    ''' Computes CT and RT jet flood as ap(395)·CFactor/FcBase, where FcBase is a capacity factor
    ''' built from TrayFunc constants and the section's liquid load. The branch is chosen by
    ''' intKittelType − ak(30); only offsets 0, 1, 2, 4, 5 and 6 are handled, so any other offset
    ''' leaves both ByRef outputs untouched. Each branch first finds FcOpen for the section's open
    ''' area, then scales it to the actual spacing TSIn unless that equals ap(287).
    ''' </summary>
    Public Sub JetFloodKittel(ByVal intKittelType As Short, ByVal TSInCT As Double, ByVal TSInRT As Double, ByVal PctOpenCT As Double, _
                               ByVal PctOpenRT As Double, ByVal CFactorCTFtS As Double, ByVal CFactorRTFtS As Double, _
                               ByVal LiqLoadAACTGpmFt2 As Double, ByVal LiqLoadAARTGpmFt2 As Double, ByRef JetFloodCT As Double, _
                               ByRef JetFloodRT As Double)
      Dim ConstA As Double, ConstB As Double, ConstC As Double, ConstD As Double
      Dim FcBase As Double, FcOpen As Double, FcSpacingRef As Double, FcSpacingAdj As Double
      Dim FcSpacingAdjCT As Double, FcSpacingAdjRT As Double, SpacingExp As Double
      Dim PctOpenArea As Integer
      Dim FcOpenHigh As Double, FcOpenLow As Double, FcInterpLow As Double, FcInterpHigh As Double
      Dim KitIndex As Short = GenEngr.intKittelIndex(intKittelType, ConstantTable.ak(0) <> 0, GenEngr.BasicSpacingIn(intKittelType), GenEngr.BasicPctOpenArea(intKittelType))
      ' Only ConstA, ConstB and ConstC are read after GetKittelConstants calls; the last five
      ' arguments all name ConstD.
      GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
      '
      'correlation of Kittel equation using coefficients:
      '
      Select Case intKittelType - ConstantTable.ak(30)
         Case 0
            KitIndex = GenEngr.intKittelIndex(intKittelType, ConstantTable.ak(0) <> 0, ConstantTable.ap(287), PctOpenCT)
            GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
            ' Every branch uses the same capacity-factor form: Fc = A / (ap(2) + B·L + C/L) for
            ' liquid load L. The C/L term grows as L falls. At L = 0 the Double division gives
            ' infinity or NaN instead of an exception, and that value flows into the jet-flood
            ' result.
            FcOpen = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)
            ' Only exact equality with ap(287) skips the spacing correction. Any other spacing
            ' goes through the power law below, which would itself give a factor of 1 at ap(287).
            If TSInCT = ConstantTable.ap(287) Then
               FcBase = FcOpen
            Else
               ' CInt rounds to the nearest whole number, with halves going to the even neighbour
               ' (12.5 gives 12, 13.5 gives 14). Open areas above ap(456) are replaced by ak(30)
               ' before the lookup.
               PctOpenArea = CInt(PctOpenCT)
               If PctOpenCT > ConstantTable.ap(456) Then PctOpenArea = ConstantTable.ak(30)
               KitIndex = GenEngr.intKittelIndex(intKittelType, ConstantTable.ak(0) <> 0, ConstantTable.ap(287), PctOpenArea)
               GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
               ' Two fits at the same rounded open area but at spacings ap(287) and ap(248) supply
               ' the two points from which the spacing exponent is taken.
               FcSpacingRef = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)

               KitIndex = GenEngr.intKittelIndex(intKittelType, ConstantTable.ak(0) <> 0, ConstantTable.ap(248), PctOpenArea)
               GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
               FcSpacingAdjCT = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)
               'LOG_OF_POWER_LAW
               SpacingExp = (Math.Log(FcSpacingAdjCT) - Math.Log(FcSpacingRef)) / (Math.Log(ConstantTable.ap(457)))

               ' SpacingExp is the log-ratio of the two fits divided by Math.Log(ap(457)). For
               ' example, if FcSpacingAdjCT is ap(457) times FcSpacingRef, the exponent is 1 and
               ' FcBase scales in direct proportion to TSInCT/ap(287). If the two fits are equal,
               ' the exponent is 0 and spacing has no effect. A non-positive Fc makes Math.Log
               ' return NaN or negative infinity.
               FcBase = FcOpen * (TSInCT / ConstantTable.ap(287)) ^ SpacingExp

            End If

            ' Jet flood is linear in the C-factor and inverse in FcBase; doubling CFactorCTFtS
            ' doubles JetFloodCT, and a smaller capacity factor raises it.
            JetFloodCT = ConstantTable.ap(395) * CFactorCTFtS / FcBase
            '
            'RT Section
            If PctOpenRT < ConstantTable.ap(240) Then
               ' RT open areas below ap(240) use a direct lookup at PctOpenRT. RT lookups pass
               ' ak(1) <> 0 as the flag where CT lookups pass ak(0) <> 0.
               KitIndex = GenEngr.intKittelIndex(intKittelType, ConstantTable.ak(1) <> 0, ConstantTable.ap(287), PctOpenRT)
               GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
               FcOpen = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)
            Else
               KitIndex = GenEngr.intKittelIndex(intKittelType, ConstantTable.ak(1) <> 0, ConstantTable.ap(287), ConstantTable.ap(458))
               GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
               ' At or above ap(240), FcOpen is built from two fits at fixed open areas ap(458)
               ' and ap(459) rather than from PctOpenRT itself.
               FcInterpLow = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)

               KitIndex = GenEngr.intKittelIndex(intKittelType, ConstantTable.ak(1) <> 0, ConstantTable.ap(287), ConstantTable.ap(459))
               GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
               FcInterpHigh = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)

               ' The blending weight ap(248)/ap(242) comes only from the table, so every PctOpenRT
               ' at or above ap(240) gives the same FcOpen for a given liquid load.
               FcOpen = FcInterpLow + (ConstantTable.ap(248) * (FcInterpHigh - FcInterpLow) / ConstantTable.ap(242))
            End If
            If TSInRT = ConstantTable.ap(287) Then
               FcBase = FcOpen
            Else
               ' The RT spacing step uses the same rounding and ap(456) cap as the CT side. Its
               ' second fit is at spacing ap(460), and the log base is ap(461) instead of ap(457).
               PctOpenArea = CInt(PctOpenRT)
               If PctOpenRT > ConstantTable.ap(456) Then PctOpenArea = ConstantTable.ak(30)

               KitIndex = GenEngr.intKittelIndex(intKittelType, ConstantTable.ak(1) <> 0, ConstantTable.ap(287), PctOpenArea)
               GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
               FcSpacingRef = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)

               KitIndex = GenEngr.intKittelIndex(intKittelType, ConstantTable.ak(1) <> 0, ConstantTable.ap(460), PctOpenArea)
               GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
               FcSpacingAdjRT = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)
               'LOG_OF_POWER_LAW
               SpacingExp = (Math.Log(FcSpacingAdjRT) - Math.Log(FcSpacingRef)) / (Math.Log(ConstantTable.ap(461)))

               FcBase = FcOpen * (TSInRT / ConstantTable.ap(287)) ^ SpacingExp

            End If
            JetFloodRT = ConstantTable.ap(395) * CFactorRTFtS / FcBase
            '
         Case 1
            ' In Case 1, FcOpen is taken between a low fit at open area ap(426) and a high fit at
            ' ap(219). Up to ap(462) only the low fit is used, and above ap(463) only the high
            ' fit.
            KitIndex = GenEngr.intKittelIndex(intKittelType, ConstantTable.ak(0) <> 0, ConstantTable.ap(287), ConstantTable.ap(426))
            GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
            FcOpenLow = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)
            FcOpen = FcOpenLow

            If PctOpenCT > ConstantTable.ap(462) Then
               KitIndex = GenEngr.intKittelIndex(intKittelType, ConstantTable.ak(0) <> 0, ConstantTable.ap(287), ConstantTable.ap(219))
               GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
               FcOpenHigh = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)

               If PctOpenCT > ConstantTable.ap(463) Then
                  FcOpen = FcOpenHigh
               Else
                  ' Between the two thresholds the weight is (PctOpenCT − ap(426))/ap(327). It is
                  ' 0 at PctOpenCT = ap(426), giving FcOpenLow, and 1 at ap(426)+ap(327), giving
                  ' FcOpenHigh.
                  FcOpen = FcOpenLow + (PctOpenCT - ConstantTable.ap(426)) * (FcOpenHigh - FcOpenLow) / ConstantTable.ap(327)

               End If
            End If
            If TSInCT = ConstantTable.ap(287) Then
               FcBase = FcOpen
            Else
               PctOpenArea = CInt(PctOpenCT)
               If PctOpenCT > ConstantTable.ap(456) Then PctOpenArea = ConstantTable.ak(30)

               ' The spacing exponent here uses the constants of type ak(30), the type whose
               ' offset selects Case 0, while FcOpen uses this type's own constants.
               KitIndex = GenEngr.intKittelIndex(CShort(ConstantTable.ak(30)), ConstantTable.ak(0) <> 0, ConstantTable.ap(287), PctOpenArea)
               GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
               FcSpacingRef = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)

               KitIndex = GenEngr.intKittelIndex(CShort(ConstantTable.ak(30)), ConstantTable.ak(0) <> 0, ConstantTable.ap(248), PctOpenArea)
               GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
               FcSpacingAdjCT = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)

               'LOG_OF_POWER_LAW
               SpacingExp = (Math.Log(FcSpacingAdjCT) - Math.Log(FcSpacingRef)) / (Math.Log(ConstantTable.ap(457)))

               FcBase = FcOpen * (TSInCT / ConstantTable.ap(287)) ^ SpacingExp

            End If
            JetFloodCT = ConstantTable.ap(395) * CFactorCTFtS / FcBase
            '
            'RT Section
            KitIndex = GenEngr.intKittelIndex(intKittelType, ConstantTable.ak(1) <> 0, ConstantTable.ap(287), ConstantTable.ap(426))
            ' The RT side repeats the CT steps using PctOpenRT, the RT liquid load and the ak(1)
            ' <> 0 flag.
            GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
            FcOpenLow = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)
            FcOpen = FcOpenLow

            If PctOpenRT > ConstantTable.ap(462) Then
               KitIndex = GenEngr.intKittelIndex(intKittelType, ConstantTable.ak(1) <> 0, ConstantTable.ap(287), ConstantTable.ap(219))
               GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
               FcOpenHigh = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)

               If PctOpenRT > ConstantTable.ap(463) Then
                  FcOpen = FcOpenHigh
               Else
                  FcOpen = FcOpenLow + (PctOpenRT - ConstantTable.ap(426)) * (FcOpenHigh - FcOpenLow) / ConstantTable.ap(327)

               End If
            End If
            If TSInRT = ConstantTable.ap(287) Then
               FcBase = FcOpen
            Else
               PctOpenArea = CInt(PctOpenRT)
               If PctOpenRT > ConstantTable.ap(456) Then PctOpenArea = ConstantTable.ak(30)

               ' As on the CT side, the RT spacing exponent borrows type ak(30) constants, with
               ' the RT spacing ap(460) and log base ap(461).
               KitIndex = GenEngr.intKittelIndex(CShort(ConstantTable.ak(30)), ConstantTable.ak(1) <> 0, ConstantTable.ap(287), PctOpenArea)
               GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
               FcSpacingRef = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)

               KitIndex = GenEngr.intKittelIndex(CShort(ConstantTable.ak(30)), ConstantTable.ak(1) <> 0, ConstantTable.ap(460), PctOpenArea)
               GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
               FcSpacingAdjRT = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)

               'LOG_OF_POWER_LAW
               SpacingExp = (Math.Log(FcSpacingAdjRT) - Math.Log(FcSpacingRef)) / (Math.Log(ConstantTable.ap(461)))

               FcBase = FcOpen * ((TSInRT / ConstantTable.ap(287)) ^ SpacingExp)

            End If
            JetFloodRT = ConstantTable.ap(395) * CFactorRTFtS / FcBase
            '
         Case 4
            ' In Case 4, every lookup uses open area ap(19), so PctOpenCT and PctOpenRT have no
            ' effect in this branch.
            KitIndex = GenEngr.intKittelIndex(intKittelType, ConstantTable.ak(0) <> 0, ConstantTable.ap(287), ConstantTable.ap(19))
            GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
            FcOpen = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)
            If TSInCT = ConstantTable.ap(287) Then
               FcBase = FcOpen
            Else
               ' The reference fit is FcOpen itself, since both are looked up at spacing ap(287).
               ' Only the second fit, at spacing ap(213), is fetched, and the exponent uses log
               ' base ap(367).
               FcSpacingRef = FcOpen
               KitIndex = GenEngr.intKittelIndex(intKittelType, ConstantTable.ak(0) <> 0, ConstantTable.ap(213), ConstantTable.ap(19))
               GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
               FcSpacingAdj = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)

               'LOG_OF_POWER_LAW
               SpacingExp = (Math.Log(FcSpacingAdj) - Math.Log(FcSpacingRef)) / (Math.Log(ConstantTable.ap(367)))

               FcBase = FcOpen * (TSInCT / ConstantTable.ap(287)) ^ SpacingExp

            End If
            JetFloodCT = ConstantTable.ap(395) * CFactorCTFtS / FcBase
            '
            'RT Section
            KitIndex = GenEngr.intKittelIndex(intKittelType, ConstantTable.ak(1) <> 0, ConstantTable.ap(287), ConstantTable.ap(19))
            GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
            FcOpen = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)
            If TSInRT = ConstantTable.ap(287) Then
               FcBase = FcOpen
            Else
               FcSpacingRef = FcOpen
               KitIndex = GenEngr.intKittelIndex(intKittelType, ConstantTable.ak(1) <> 0, ConstantTable.ap(213), ConstantTable.ap(19))
               GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
               FcSpacingAdj = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)

               'LOG_OF_POWER_LAW
               SpacingExp = (Math.Log(FcSpacingAdj) - Math.Log(FcSpacingRef)) / (Math.Log(ConstantTable.ap(367)))

               FcBase = FcOpen * (TSInRT / ConstantTable.ap(287)) ^ SpacingExp

            End If
            JetFloodRT = ConstantTable.ap(395) * CFactorRTFtS / FcBase
            '
         Case 2
            ' In Case 2, FcOpen is looked up with spacing and open area both set to ap(19); the
            ' open-area inputs are not used in this branch.
            KitIndex = GenEngr.intKittelIndex(intKittelType, ConstantTable.ak(0) <> 0, ConstantTable.ap(19), ConstantTable.ap(19))
            GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
            FcOpen = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)
            If TSInCT = ConstantTable.ap(287) Then
               FcBase = FcOpen
            Else
               ' The spacing exponent borrows type ak(34) constants, fitted at spacings ap(287)
               ' and ap(213), while FcOpen comes from this type's own constants.
               KitIndex = GenEngr.intKittelIndex(CShort(ConstantTable.ak(34)), ConstantTable.ak(0) <> 0, ConstantTable.ap(287), ConstantTable.ap(19))
               GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
               FcSpacingRef = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)

               KitIndex = GenEngr.intKittelIndex(CShort(ConstantTable.ak(34)), ConstantTable.ak(0) <> 0, ConstantTable.ap(213), ConstantTable.ap(19))
               GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
               FcSpacingAdj = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)

               'LOG_OF_POWER_LAW
               SpacingExp = (Math.Log(FcSpacingAdj) - Math.Log(FcSpacingRef)) / (Math.Log(ConstantTable.ap(367)))

               FcBase = FcOpen * (TSInCT / ConstantTable.ap(287)) ^ SpacingExp

            End If
            JetFloodCT = ConstantTable.ap(395) * CFactorCTFtS / FcBase
            '
            'RT Section
            KitIndex = GenEngr.intKittelIndex(intKittelType, ConstantTable.ak(1) <> 0, ConstantTable.ap(19), ConstantTable.ap(19))
            GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
            FcOpen = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)
            If TSInRT = ConstantTable.ap(287) Then
               FcBase = FcOpen
            Else
               KitIndex = GenEngr.intKittelIndex(CShort(ConstantTable.ak(34)), ConstantTable.ak(1) <> 0, ConstantTable.ap(287), ConstantTable.ap(19))
               GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
               FcSpacingRef = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)

               KitIndex = GenEngr.intKittelIndex(CShort(ConstantTable.ak(34)), ConstantTable.ak(1) <> 0, ConstantTable.ap(213), ConstantTable.ap(19))
               GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
               FcSpacingAdj = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)

               'LOG_OF_POWER_LAW
               SpacingExp = (Math.Log(FcSpacingAdj) - Math.Log(FcSpacingRef)) / (Math.Log(ConstantTable.ap(367)))

               FcBase = FcOpen * (TSInRT / ConstantTable.ap(287)) ^ SpacingExp

            End If
            JetFloodRT = ConstantTable.ap(395) * CFactorRTFtS / FcBase
            '
         Case 6
            ' Case 6 follows the same steps as Case 4: fixed open area ap(19), FcOpen reused as
            ' the reference fit, and a second fit at spacing ap(213) with log base ap(367).
            KitIndex = GenEngr.intKittelIndex(intKittelType, ConstantTable.ak(0) <> 0, ConstantTable.ap(287), ConstantTable.ap(19))
            GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
            FcOpen = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)
            If TSInCT = ConstantTable.ap(287) Then
               FcBase = FcOpen
            Else
               FcSpacingRef = FcOpen
               KitIndex = GenEngr.intKittelIndex(intKittelType, ConstantTable.ak(0) <> 0, ConstantTable.ap(213), ConstantTable.ap(19))
               GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
               FcSpacingAdj = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)
               'LOG_OF_POWER_LAW
               SpacingExp = (Math.Log(FcSpacingAdj) - Math.Log(FcSpacingRef)) / (Math.Log(ConstantTable.ap(367)))

               FcBase = FcOpen * (TSInCT / ConstantTable.ap(287)) ^ SpacingExp
            End If
            JetFloodCT = ConstantTable.ap(395) * CFactorCTFtS / FcBase
            '
            'RT Section
            KitIndex = GenEngr.intKittelIndex(intKittelType, ConstantTable.ak(1) <> 0, ConstantTable.ap(287), ConstantTable.ap(19))
            GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
            FcOpen = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)
            If TSInRT = ConstantTable.ap(287) Then
               FcBase = FcOpen
            Else
               FcSpacingRef = FcOpen
               KitIndex = GenEngr.intKittelIndex(intKittelType, ConstantTable.ak(1) <> 0, ConstantTable.ap(213), ConstantTable.ap(19))
               GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
               FcSpacingAdj = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)
               'LOG_OF_POWER_LAW
               SpacingExp = (Math.Log(FcSpacingAdj) - Math.Log(FcSpacingRef)) / (Math.Log(ConstantTable.ap(367)))

               FcBase = FcOpen * (TSInRT / ConstantTable.ap(287)) ^ SpacingExp
            End If
            JetFloodRT = ConstantTable.ap(395) * CFactorRTFtS / FcBase
            '
         Case 5
            ' Case 5 follows Case 2, except that the spacing exponent borrows type ak(36)
            ' constants.
            KitIndex = GenEngr.intKittelIndex(intKittelType, ConstantTable.ak(0) <> 0, ConstantTable.ap(19), ConstantTable.ap(19))
            GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
            FcOpen = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)
            If TSInCT = ConstantTable.ap(287) Then
               FcBase = FcOpen
            Else
               KitIndex = GenEngr.intKittelIndex(CShort(ConstantTable.ak(36)), ConstantTable.ak(0) <> 0, ConstantTable.ap(287), ConstantTable.ap(19))
               GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
               FcSpacingRef = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)

               KitIndex = GenEngr.intKittelIndex(CShort(ConstantTable.ak(36)), ConstantTable.ak(0) <> 0, ConstantTable.ap(213), ConstantTable.ap(19))
               GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
               FcSpacingAdj = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAACTGpmFt2 + ConstC / LiqLoadAACTGpmFt2)

               'LOG_OF_POWER_LAW
               SpacingExp = (Math.Log(FcSpacingAdj) - Math.Log(FcSpacingRef)) / (Math.Log(ConstantTable.ap(367)))

               FcBase = FcOpen * (TSInCT / ConstantTable.ap(287)) ^ SpacingExp
            End If
            JetFloodCT = ConstantTable.ap(395) * CFactorCTFtS / FcBase
            '
            'RT Section
            KitIndex = GenEngr.intKittelIndex(intKittelType, ConstantTable.ak(1) <> 0, ConstantTable.ap(19), ConstantTable.ap(19))
            ' The RT lookups here also use spacing and open area ap(19) with the ak(1) <> 0 flag,
            ' and the same ak(36) borrowing for the spacing exponent.
            GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
            FcOpen = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)
            If TSInRT = ConstantTable.ap(287) Then
               FcBase = FcOpen
            Else
               KitIndex = GenEngr.intKittelIndex(CShort(ConstantTable.ak(36)), ConstantTable.ak(1) <> 0, ConstantTable.ap(287), ConstantTable.ap(19))
               GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
               FcSpacingRef = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)

               KitIndex = GenEngr.intKittelIndex(CShort(ConstantTable.ak(36)), ConstantTable.ak(1) <> 0, ConstantTable.ap(213), ConstantTable.ap(19))
               GenEngr.GetKittelConstants(KitIndex, ConstA, ConstB, ConstC, ConstD, ConstD, ConstD, ConstD, ConstD)
               FcSpacingAdj = ConstA / (ConstantTable.ap(2) + ConstB * LiqLoadAARTGpmFt2 + ConstC / LiqLoadAARTGpmFt2)

               'LOG_OF_POWER_LAW
               SpacingExp = (Math.Log(FcSpacingAdj) - Math.Log(FcSpacingRef)) / (Math.Log(ConstantTable.ap(367)))

               FcBase = FcOpen * (TSInRT / ConstantTable.ap(287)) ^ SpacingExp
            End If
            ' Every handled case writes both JetFloodCT and JetFloodRT with the same ap(395)
            ' scale, so the two outputs differ only through their C-factors and capacity factors.
            JetFloodRT = ConstantTable.ap(395) * CFactorRTFtS / FcBase
      End Select
   End Sub

End Class
