''' <summary>
''' Computes a water pressure-versus-temperature curve (WaterPressure), a saturation fraction and a
''' boiling temperature from it, a reciprocal volume value from a separate coefficient set, and
''' natural gas densities from fixed tables. WaterPressure is the shared core: SaturatedHumidity
''' compares its result with the gas pressure, and BoilingTemp searches for the temperature at which
''' it matches a target pressure with help from TFU. The density methods bracket the inputs within
''' their tables, then either fit a linear surface through four points with TFU.Lisre or interpolate
''' along one table with Interpolate. Out-of-range inputs are reported through a ByRef error code,
''' not an exception.
''' </summary>
Public Class clsGasCalc
    Dim AU As VelteRio.UConv
    ''' <summary>
    ''' Used by BoilingTemp and by both fitting passes of NaturalGasDensityKgM3; it is created in
    ''' InitializeConstants.
    ''' </summary>
    Dim TFU As AlleRio.TrayFunc
    Dim AQ As Double

    Dim C1(4) As Double
    Dim C2(2) As Double
    Dim C3(7, 2) As Double
    Dim C4(6) As Double
    Dim CP(6) As Double
    Dim CN(6) As Double
    Dim C6(7, 2) As Double
    Dim CA(2) As Double
    Dim CJ(7) As Short
    ''' <summary>
    ''' Integer exponents whose entries match the O table that VM builds locally. CJ is 2 only for
    ''' rows 1 and 4, the two rows with a nonzero third exponent.
    ''' </summary>
    Dim CK(7, 2) As Short
    Dim SCVOP(12) As Double
    Dim C5(7) As Double

    ''' <summary>
    ''' All coefficient tables and both helper objects are set here once, so every public method can
    ''' rely on them.
    ''' </summary>
    Public Sub New()
        InitializeConstants()
    End Sub

    Private Sub InitializeConstants()

        C1(0) = 0.7633333333
        C1(1) = 0.4006073948
        C1(2) = 0.08636081627
        C1(3) = -0.8532322921
        C1(4) = 0.3460208861
        C2(0) = 15.74373327
        C2(1) = -34.17061978
        C2(2) = 19.31380707
        C3(0, 0) = 0.06670375918
        C3(0, 1) = 1.388983801
        C3(0, 2) = 0
        C3(1, 0) = 0.08390104328
        C3(1, 1) = 0.02614670893
        C3(1, 2) = -0.03373439453
        C3(2, 0) = 0.4520918904
        C3(2, 1) = 0.1069036614
        C3(2, 2) = 0
        C3(3, 0) = -0.5975336707
        C3(3, 1) = -0.08847535804
        C3(3, 2) = 0
        C3(4, 0) = 0.5958051609
        C3(4, 1) = -0.5159303373
        C3(4, 2) = 0.2075021122
        C3(5, 0) = 0.1190610271
        C3(5, 1) = -0.09867174132
        C3(5, 2) = 0
        C3(6, 0) = 0.1683998803
        C3(6, 1) = -0.05809438001
        C3(6, 2) = 0
        C3(7, 0) = 0.006552390126
        C3(7, 1) = 0.0005710218649
        C3(7, 2) = 0

        C4(0) = 193.6587558
        C4(1) = -1388.522425
        C4(2) = 4126.607219
        C4(3) = -6508.211677
        C4(4) = 5745.984054
        C4(5) = -2693.088365
        C4(6) = 523.5718623

        CJ(0) = 1
        CJ(1) = 2
        CJ(2) = 1
        CJ(3) = 1
        CJ(4) = 2
        CJ(5) = 1
        CJ(6) = 1
        CJ(7) = 1
        CK(0, 0) = 13
        CK(0, 1) = 3
        CK(0, 2) = 0
        CK(1, 0) = 18
        CK(1, 1) = 2
        CK(1, 2) = 1
        CK(2, 0) = 18
        CK(2, 1) = 10
        CK(2, 2) = 0
        CK(3, 0) = 25
        CK(3, 1) = 14
        CK(3, 2) = 0
        CK(4, 0) = 32
        CK(4, 1) = 28
        CK(4, 2) = 24
        CK(5, 0) = 12
        CK(5, 1) = 11
        CK(5, 2) = 0
        CK(6, 0) = 24
        CK(6, 1) = 18
        CK(6, 2) = 0
        CK(7, 0) = 24
        CK(7, 1) = 14
        CK(7, 2) = 0
        C5(0) = 1
        C5(1) = -7.691234564
        C5(2) = -26.08023696
        C5(3) = -168.1706546
        C5(4) = 64.23285504
        C5(5) = -118.9646225
        C5(6) = 4.16711732
        C5(7) = 20.9750676
        SCVOP(0) = 1
        SCVOP(1) = 1.52264682686
        SCVOP(2) = -0.682309517937
        SCVOP(3) = 0.164114951723
        SCVOP(4) = -0.00202321648831
        SCVOP(5) = -0.00192391110748
        SCVOP(6) = -0.000574549418696
        SCVOP(7) = 0.0000684115542402
        SCVOP(8) = 0.0000336500068426
        SCVOP(9) = -0.0000123422483951
        SCVOP(10) = 0.00000148265501702
        SCVOP(11) = -0.00000102116445578
        SCVOP(12) = -0.00000409080904092
        AU = New VelteRio.UConv
        TFU = New AlleRio.TrayFunc
    End Sub



    ''' <summary>
    ''' Returns WPress/(PressPsia - WPress) scaled by 18.016 over TotMolWt, with WPress taken from
    ''' WaterPressure. PressPsia must be in the units that WaterPressure returns. Example: WPress 1,
    ''' PressPsia 15 and TotMolWt 18.016 give 1/14, about 0.0714.
    ''' </summary>
    Public Function SaturatedHumidity(ByVal TempF As Double, ByVal PressPsia As Double, ByVal TotMolWt As Double) As Double
        Dim WPress As Double
        Dim Tkelvin As Double
        Dim SatFract As Double

        ' Converts Fahrenheit to kelvin, the unit WaterPressure expects; 212 F becomes 373.15 K.
        Tkelvin = (TempF + 459.67) / 1.8

Line100:
        WPress = WaterPressure(Tkelvin)
Line200:
        ' Guards the division below, because a curve pressure at or above the total pressure would
        ' make the denominator zero or negative. Outside WaterPressure's band WPress is 0, so the
        ' fraction becomes 0.
        If WPress >= PressPsia Then Return 1.0#
Line400:
        ' A molecular weight of zero or below cannot be divided by, so the fraction falls back to
        ' 1.
        If TotMolWt > 0.0# Then
Line500:
            SatFract = 18.016 / TotMolWt * WPress / (PressPsia - WPress)
        Else
Line600:
            SatFract = 1.0#
        End If

        Return SatFract

    End Function
    ''' <summary>
    ''' Evaluates the fit in TR = TemperatureK/647.3 and returns 0 as an out-of-range marker that
    ''' callers test for. The result is exp(ETR) scaled by 218.307 and 14.696, so at TR = 1 (ETR =
    ''' 0) it returns about 3208.2.
    ''' </summary>
    Public Function WaterPressure(ByVal TemperatureK As Double) As Double
        Dim W(9) As Double
        Dim TR As Double
        Dim SUM As Double
        Dim ETR As Double

        ' These match the C5 field values; W(8) and W(9) enter only the last correction term of
        ' ETR.
        W(0) = 1.0#
        W(1) = -7.691234564
        W(2) = -26.08023696
        W(3) = -168.1706546
        W(4) = 64.23285504
        W(5) = -118.9646225
        W(6) = 4.16711732
        W(7) = 20.9750676
        W(8) = 1000000000.0#
        W(9) = 6.0#

        TR = TemperatureK / 647.3
Line100:
        ' The valid band is 0.421 < TR <= 1, roughly 272.5 K up to 647.3 K. Anything else returns
        ' 0, and BoilingTemp answers that by stepping 10 K lower.
        If (TR > 1.0# Or TR <= 0.421) Then
            Return 0.0#
        End If
Line200:
        SUM = 0.0#
Line400:
        ' Sums W(1..5) times rising powers of (1 - TR), so at TR = 1 every term is zero.
        For index As Short = 1 To 5
            SUM = SUM + W(index) * (1.0# - TR) ^ index
        Next
Line500:
        ' Divides the sum by a quadratic in (1 - TR) and by TR, then subtracts a correction whose
        ' denominator is never below 6.
        ETR = SUM / (1.0# + W(6) * (1.0# - TR) + W(7) * (1.0# - TR) ^ 2) / TR - (1.0# - TR) / (W(8) * (1.0# - TR) ^ 2 + W(9))
Line600:
        WaterPressure = (218.307) * Math.Exp(ETR) * 14.696
        Return WaterPressure

    End Function
    ''' <summary>
    ''' Searches in kelvin from a 400 K start for the temperature whose WaterPressure equals P, and
    ''' returns it in Fahrenheit. P must be in WaterPressure's output units. The search ends when
    ''' TFU.Iterate returns a positive value or after 500 passes, and either way the current T0 is
    ''' converted.
    ''' </summary>
    Public Function BoilingTemp(ByVal P As Double) As Double

        Dim X4, X5 As Double
        Dim ITER As Short = 1
        Dim X3 As Double = 1.0#
        Dim tol As Double = 0.0001
        Dim T0, T1, V, X1, X2 As Double
        Dim NIT As Short

        T0 = 400.0#
        V = 0.0#
        X1 = 5000.0#
        For NIT = 1 To 500
            T1 = WaterPressure(T0)

Line100:
            ' A zero result, or one more than 5 above the target, makes the guess unusable. The
            ' current temperature is kept in X1, the guess drops 10 K and ITER restarts at 1.
            If T1 = 0.0# Or T1 > P + 5 Then
                X1 = T0
                T0 = X1 - 10.0#
                ITER = 1
            Else
                X2 = T1 - P
Line200:
                ' Only the residual WaterPressure(T0) - P is formed here. It goes to TFU.Iterate
                ' with the search state, and a positive return ends the loop.
                If TFU.Iterate(T0, X2, X3, tol, V, X1, ITER, X4, X5) > 0 Then GoTo Done
            End If
        Next
Done:

        ' Converts kelvin to Fahrenheit; 373.15 K gives 212 F.
        BoilingTemp = (T0 - 273.15) * 1.8 + 32.0#
    End Function
    ''' <summary>
    ''' Refines BO, which comes in as the starting guess, toward a root of A*BO^3 - B*BO^2 + C*BO -
    ''' D = 0. It makes up to 150 passes and leaves BO at its last value if the tolerance is never
    ''' met.
    ''' </summary>
    Friend Sub BAE(ByVal A As Double, ByVal B As Double, ByVal C As Double, ByVal D As Double, ByRef BO As Double)
        Dim RHFA As Double
        Dim RHSA As Double
        Dim BHS As Double
        Dim RHSB As Double
        RHSA = BO
        For K As Short = 1 To 150
            ' RHFA is the derivative of the cubic at BO, 3A*BO^2 - 2B*BO + C.
            RHFA = BO * (3.0# * A * BO - 2.0# * B) + C
            If RHFA <= 0.0# Then
                ' When the derivative is not positive, stepping stops and BO becomes B(1 - sqrt(1
                ' - 3AC/B^2))/(3A), the smaller root of the derivative. A negative discriminant is
                ' clamped to 0 so the square root stays real.
                BHS = 1.0# - 3.0# * A * C / B / B
                If BHS <= 0.0# Then BHS = 0.0#
                BO = B * (1.0# - Math.Sqrt(BHS)) / 3.0# / A
                Exit Sub
            Else
                ' RHSB is the Newton step, the cubic divided by its derivative.
                RHSB = (BO * (BO * (BO * A - B) + C) - D) / RHFA
Line100:
                ' The Newton step is divided by a factor built from the curvature term 3A*BO - B,
                ' adjusted by the step itself, to give a second-order correction.
                BO = BO - RHSB / (1.0# - RHSB * (3.0# * A * BO - B - RHSB) / RHFA)
                ' Stops once BO differs from the previous value by less than one part in a
                ' million.
                If Math.Abs(BO / RHSA - 1.0#) < 0.000001 Then Exit Sub
                RHSA = BO
            End If
        Next
Line200:
    End Sub
    ''' <summary>
    ''' Returns 1/AM, where AM sums power-series terms in ZA = (TK + 273.15)/647.3 and BBS =
    ''' PB*1e-6/22.12. The local tables start at index 1 and hold the same numbers as the C1, C2, C3
    ''' and C4 fields, shifted by one index.
    ''' </summary>
    Friend Function VM(ByVal TK As Double, ByVal PB As Double) As Double
        Dim ZA As Double
        Dim BBS As Double
        Dim UMP As Double
        Dim CC As Double
        Dim O(10, 5) As Double
        Dim S(10, 5) As Double
        Dim VSB(9) As Double
        Dim VCR(6) As Double
        Dim CNU(6) As Double
        Dim TKSP(10, 4) As Double
        Dim I, J, K, M1, M2, N1 As Short


        ZA = (TK + 273.15) / 647.3
        BBS = PB * 0.000001 / 22.12
        For I = 1 To 8
            For J = 1 To 3
                O(I, J) = 0.0#
                S(I, J) = 0.0#
            Next

            For J = 1 To 2
                TKSP(I, J) = 0.0#
            Next
        Next

        ' O holds the exponent applied to AE in each term. Only rows 2 and 5 have a third column,
        ' which is why the first loop sets M2 = 3 for them.
        O(1, 1) = 13.0#
        O(1, 2) = 3.0#
        O(2, 1) = 18.0#
        O(2, 2) = 2.0#
        O(2, 3) = 1.0#
        O(3, 1) = 18.0#
        O(3, 2) = 10.0#
        O(4, 1) = 25.0#
        O(4, 2) = 14.0#
        O(5, 1) = 32.0#
        O(5, 2) = 28.0#
        O(5, 3) = 24.0#
        O(6, 1) = 12.0#
        O(6, 2) = 11.0#
        O(7, 1) = 24.0#
        O(7, 2) = 18.0#
        O(8, 1) = 24.0#
        O(8, 2) = 14.0#

        TKSP(6, 1) = 14.0#
        TKSP(7, 1) = 19.0#
        TKSP(8, 1) = 54.0#
        TKSP(8, 2) = 27.0#

        CNU(1) = 28.56067796
        CNU(2) = -54.38923329
        CNU(3) = 0.4330662834
        CNU(4) = -0.6547711697
        CNU(5) = 0.08565182058


        S(1, 1) = 0.06670375918
        S(1, 2) = 1.388983801
        S(2, 1) = 0.08390104328
        S(2, 2) = 0.02614670893
        S(2, 3) = -0.03373439453
        S(3, 1) = 0.4520918904
        S(3, 2) = 0.1069036614
        S(4, 1) = -0.5975336707
        S(4, 2) = -0.08847535804
        S(5, 1) = 0.5958051609
        S(5, 2) = -0.5159303373
        S(5, 3) = 0.2075021122
        S(6, 1) = 0.1190610271
        S(6, 2) = -0.09867174132
        S(7, 1) = 0.1683998803
        S(7, 2) = -0.05809438001
        S(8, 1) = 0.006552390126
        S(8, 2) = 0.0005710218649

        VSB(1) = 193.6587558
        VSB(2) = -1388.522425
        VSB(3) = 4126.607219
        VSB(4) = -6508.211677
        VSB(5) = 5745.984054
        VSB(6) = -2693.088365
        VSB(7) = 523.5718623

        VCR(1) = 0.4006073948
        VCR(2) = 0.08636081627
        VCR(3) = -0.8532322921
        VCR(4) = 0.3460208861

        Dim AE, AF, AG, AQ1 As Double
        Dim VCN As Double = 0.7633333333
        Dim AM, DER, R, AO, Q, UMZA, CRR As Double
        ' Every tabulated exponent below is applied to AE = exp(0.7633333333*(1 - ZA)); at ZA = 1,
        ' AE is exactly 1.
        AE = VCN * (1.0# - ZA)
        AE = Math.Exp(AE)
        AF = 16.83599274 * ZA
        AG = (19.31380707 * ZA - 34.17061978) * ZA + 15.74373327
        ' AQ1 is the derivative of the quadratic AG with respect to ZA, since 38.62761414 is twice
        ' 19.31380707.
        AQ1 = -34.17061978 + 38.62761414 * ZA
        ' AM starts from a term in ZA/BBS, so a PB of zero divides by zero here.
        AM = 4.260321148 * ZA / BBS
        CC = 0.0#
        UMP = 0.0#
        R = 0.0#
        CRR = 0.0#
Line100:
        ' Counting K down builds CC and UMP by Horner's rule. Row K ends up in CC as K*BBS^(K-1)
        ' times its term sum and in UMP times BBS^K, and CC is then subtracted from AM.
        For K = 5 To 1 Step -1
            Dim AP1 As Double = 0.0#
            Dim AP As Double = 0.0#
            R = R * ZA + (K - 2) * CNU(K)
            M2 = 2
            If K = 2 Or K = 5 Then M2 = 3
Line200:
            For N1 = 1 To M2
                ' Each term is S(K,N1)*AE^O(K,N1); AP1 sums these terms for CC.
                CRR = S(K, N1) * AE ^ O(K, N1)
                AP1 = AP1 + CRR
                AP = AP + CRR * (1.0# + O(K, N1) * VCN * ZA)
Line300:
            Next
            CC = CC * BBS + K * AP1
            UMP = (UMP + AP) * BBS
Line400:
        Next
        AM = AM - CC
        AF = AF - UMP - R
Line500:
        ' Rows 6 to 8 take a rational form. Each sum AO is divided by Q squared, where Q adds the
        ' VCR*AE^TKSP terms to BBS^(2-K): one term for K = 6 and 7, and two for K = 8, so VCR(1)
        ' through VCR(4) are used.
        For K = 6 To 8
            AO = 0.0#
            Q = 0.0#
            M1 = 1
            If K = 8 Then M1 = 2
Line600:
            For N1 = 1 To M1
                UMZA = VCR(K + N1 - 6) * AE ^ TKSP(K, N1)
                Q = Q + UMZA
                CRR = CRR + UMZA * TKSP(K, N1)
Line700:
            Next
            Q = Q + BBS ^ (2 - K)
Line800:
            For N1 = 1 To 2
                DER = S(K, N1) * AE ^ O(K, N1)
                AO = AO + DER
                R = R + DER * (1.0# + O(K, N1) * VCN * ZA - VCN * ZA * CRR / Q)
            Next
Line900:
            ' For K = 6 this subtracts 4*BBS^-5*AO/Q^2.
            AM = AM - (K - 2) * BBS ^ (1 - K) * AO / Q / Q
            AF = AF - (R / Q)
        Next
Line1000:
        ' The last block evaluates a Horner polynomial in AE, AO = sum of VSB(K)*AE^(K-1), and
        ' weights it by Q = (BBS/AG)^10, so AM gains 11*Q*AO.
        Q = BBS / AG
        Q = Q ^ 10.0#
        AO = 0.0#
        R = 0.0#
Line1100:
        For K = 7 To 1 Step -1
            CRR = 10.0# * AQ1 / AG + K * VCN
            AO = AO * AE + VSB(K)
            R = R * AE + VSB(K) * (1.0# + ZA * CRR)
Line1200:
        Next
        AM = AM + 11.0# * Q * AO
        AF = AF + BBS * Q * R
Line1300:
        ' VM is 1/(0.00317*AM), and an AM of exactly 0 would divide by zero.
        AM = 0.00317 * AM
        AF = 70120.4 * AF
        VM = 1.0# / AM
        Return VM

    End Function

    ''' <summary>
    ''' Density comes from table T0, where each pressure row of L holds nine temperature columns of
    ''' Z, at index row*9 + column. Codes 1 and 2 are set only on failure, so on success intError
    ''' keeps whatever the caller passed in.
    ''' </summary>
    Public Function NaturalGasDensityKgM3(ByVal TempK As Double, ByVal PressBar As Double, ByRef intError As Short) As Double
        'Version 5.3 Added error handling.

        'Variables needed by subroutine:
        'TempK - gas temperature (K)
        'PressBar - Gas pressure (bars absolute)
        'Constants needed by subroutine:
        '(These constants for gas composition 70.05% methane, 24.718% ethane,
        '4.241% propane, 0.535% Isobutane, 0.456% n-butane)
        '   NaturalGasDensityKgM3 = density (kg/m3)
        'For gas composition 70.05% methane, 24.718% ethane,4.241% propane,
        '0.535% Isobutane, 0.456% n-butane
        '
        'Source code converted to Visual Basic

        Dim Y(10) As Double
        Dim Z(10) As Double
        Dim T(20) As Double
        Dim L(20) As Double, T1(20) As Double

        Dim Zi As Double
        Z(0) = 100  'Temperature values (K)
        Z(1) = 150
        Z(2) = 200
        Z(3) = 250
        Z(4) = 300
        Z(5) = 350
        Z(6) = 400
        Z(7) = 450
        Z(8) = 500
        L(0) = 1    'Pressure values (bar)
        L(1) = 5
        L(2) = 10
        L(3) = 20
        L(4) = 40
        L(5) = 60
        L(6) = 80
        L(7) = 100
        L(8) = 150
        L(9) = 200
        L(10) = 300
        L(11) = 400
        L(12) = 500
        Dim T0 As Object
        T0 = New Object() {438.5964, 1.3053, 0.9776, 0.7743, 0.6443, 0.5518, 0.4826, 0.4225, 0.3859, 438.5965, 6.9735, 4.985, 3.9231, 3.2436, 2.7693, 2.4178, 2.1473, 1.9301, 440.5286, 15.5521, 10.4167, 7.9745, 6.5445, 5.5617, 4.8473, 4.2974, 3.861, 440.5286, 361.0108, 22.4215, 16.5016, 13.3156, 11.2233, 9.737, 8.6058, 7.722, 442.4779, 364.9635, 56.8182, 35.5872, 27.5482, 22.8311, 19.6078, 17.2712, 15.4321, 442.4778, 369.00369, 162.601626, 57.80346821, 42.73504274, 34.84320557, 26.31578947, 25.90673575, 23.14814815, 444.4444444, 373.1343284, 243.309, 84.0336, 58.4795, 46.9484, 39.6825, 34.6021, 30.86419753, 446.4285714, 375.9398496, 266.6666667, 112.6126126, 76.9231, 59.17159763, 49.7512, 43.29, 38.4615, 448.4304933, 383.1417625, 270.2702703, 180.1801802, 117.370892, 90.0901, 74.6269, 64.5161, 57.1429, 452.4886878, 390.625, 314.4654088, 223.7136465, 155.2795031, 119.474313, 99.00990099, 84.7458, 76.9231, 458.7155963, 401.6064257, 337.8378378, 271.00271, 210.9704641, 168.6340641, 141.2429379, 122.2493888, 108.2251082, 1000.0#, 409.8360656, 354.6099291, 277.7777778, 246.3054187, 205.7613169, 175.7469244, 178.5714286, 137.1742112, 1000.0#, 418.41, 367.6470588, 317.4603175, 271.7391304, 233.6448598, 203.252, 180.1801802, 162.3376623}
        NaturalGasDensityKgM3 = 0.0#
        Dim PB As Short
        Dim PT As Short
        Dim TB As Short
        Dim TT As Short
        Dim Idx As Short

        'Added error code - temperature out of range
        If TempK < Z(0) Or TempK > Z(8) Then
            intError = 1
            Return 0
        End If

        'Added error code - pressure out of range
        If PressBar < L(0) Or PressBar > L(12) Then
            intError = 2
            Return 0
        End If

        ' Takes the first pressure bound at or above PressBar, so L(PT) <= PressBar <= L(PB), and
        ' 1 bar still lands in rows 0 and 1. For example, 30 bar gives PT = 3 (20 bar) and PB = 4
        ' (40 bar).
        For Idx = 1 To 12
            If PressBar <= L(Idx) Then PT = Idx - 1 : PB = Idx : Exit For

        Next Idx

        ' Temperature is bracketed the same way, so 275 K gives TB = 3 (250 K) and TT = 4 (300 K).
        ' The range checks above ensure both loops find a bracket.
        For Idx = 1 To 8
            If TempK <= Z(Idx) Then TB = Idx - 1 : TT = Idx : Exit For
        Next Idx
        ' T is filled in blocks of four, one slot per point: T(0..3) hold 1, T(4..7) temperatures
        ' and T(8..11) pressures. These match the three terms of Y(0) + Y(1)*TempK +
        ' Y(2)*PressBar, while T1(0..3) holds the density at each point.
        T(0) = 1.0#              'T1=no P, no T
        T(1) = 1.0#              'T2=no P
        T(2) = 1.0#              'T3=no T
        T(3) = 1.0#              'T4 = P,T
        T(8) = L(PT)
        T(9) = L(PT)
        T(10) = L(PB)
        T(11) = L(PB)

        T(4) = Z(TB)
        ' Corner densities are read at row*9 + column, so for 30 bar and 275 K the indices are 30,
        ' 31, 39 and 40.
        T1(0) = T0(PT * 9 + TB)

        T(5) = Z(TT)
        T1(1) = T0(PT * 9 + TT)

        T(6) = Z(TB)
        T1(2) = T0(PB * 9 + TB)

        T(7) = Z(TT)
        T1(3) = T0(PB * 9 + TT)


        TFU.Lisre(Y, T, T1, 3, 4)
        NaturalGasDensityKgM3 = Y(0) + Y(1) * TempK + Y(2) * PressBar

        'Temperature correction
        T(0) = 1.0#              'T1=no P, no T
        T(1) = 1.0#              'T2=no P
        T(2) = 1.0#              'T3=no T
        T(3) = 1.0#              'T4 = P,T
        ' This pass uses points on the cell edges through the input: two at TempK on the lower and
        ' upper pressure rows, interpolated along temperature, and two at PressBar on the two
        ' temperature columns, interpolated along pressure.
        T(8) = L(PT)
        T(9) = L(PB)

        T(4) = TempK
        ' Zi is the fraction of the way from Z(TB) to Z(TT), so 275 K gives 0.5. Idx + 1 is the TT
        ' column because TT = TB + 1.
        Zi = (TempK - Z(TB)) / (Z(TT) - Z(TB))
        Idx = PT * 9 + TB
        T1(0) = T0(Idx) + (T0(Idx + 1) - T0(Idx)) * Zi

        T(5) = TempK

        Idx = PB * 9 + TB
        T1(1) = T0(Idx) + (T0(Idx + 1) - T0(Idx)) * Zi

        T(6) = Z(TB)

        'Pressure correction
        T(10) = PressBar
        Idx = PT * 9 + TB
        ' Zi is the fraction from L(PT) to L(PB), so 30 bar gives 0.5. Adding 9 to an index moves
        ' one pressure row down, so PB*9 + TB is the entry directly below Idx.
        Zi = (PressBar - L(PT)) / (L(PB) - L(PT))
        T1(2) = T0(Idx) + (T0(PB * 9 + TB) - T0(Idx)) * Zi
        T(11) = PressBar
        T(7) = Z(TT)
        Idx = PT * 9 + TT
        T1(3) = T0(Idx) + (T0(PB * 9 + TT) - T0(Idx)) * Zi
        TFU.Lisre(Y, T, T1, 3, 4)
        NaturalGasDensityKgM3 = Y(0) + Y(1) * TempK + Y(2) * PressBar

    End Function


    ''' <summary>
    ''' Z, L and T are parallel saturation tables of 21 entries each, indexed 0..20. A positive
    ''' PressBar drives the lookup: TempK is overwritten with the interpolated temperature and that
    ''' pressure's density is returned. Otherwise TempK drives it and PressBar is overwritten, and
    ''' both ByRef arguments change in the caller.
    ''' </summary>
    Public Function NaturalGasSaturatedDensityKgM3(ByRef TempK As Double, ByRef PressBar As Double, ByRef intError As Short) As Double
        'Variables used by subroutine:
        'TempK - gas temperature (K)
        'PressBar - Gas pressure (bars absolute)
        '   NaturalGasDensityKgM3 = density (kg/m3)
        '
        'This is the saturated conditions sub. It takes the place of
        'the earlier natural gas saturation sub. Interpolation added to ask for
        ' an error code if conditions go beyond the chart.
        '
        'Version 5.3 Added error handling.
        'Source code converted to Visual Basic

        Dim Z As Object, L As Object
        Dim T As Object
        Dim LP As Boolean

        Z = New Object() {90.7, 95.0, 100.0, 105.0, 110.0, 115.0, 120.0, 125.0, 130.0, 135.0, 140.0, 145.0, 150.0, 155.0, 160.0, 165.0, 170.0, 175.0, 180.0, 185.0, 190.0}  'Temperature
        'Data values at saturated conditions
        L = New Object() {0.117, 0.198, 0.345, 0.565, 0.884, 1.325, 1.919, 2.693, 3.681, 4.912, 6.422, 8.246, 10.41, 12.97, 15.94, 19.39, 23.81, 27.81, 32.86, 38.59, 45.2}  'Saturation Pressure
        T = New Object() {0.2515, 0.406, 0.6761, 1.0638, 1.6, 2.3256, 3.268, 4.4843, 5.988, 7.874, 10.2041, 12.987, 16.3934, 20.4082, 25.641, 31.25, 38.4615, 50.0, 62.5, 83.3333, 125.0}    'Density

        NaturalGasSaturatedDensityKgM3 = 0
        If PressBar > 0 Then
            LP = True
        Else
            LP = False
        End If

        If LP Then
            ' Pressure is checked against L (code 3) when it drives the lookup and temperature
            ' against Z (code 4) otherwise, so Interpolate only receives an in-range X0.
            If PressBar < L(0) Or PressBar > L(20) Then
                intError = 3
                Return 0
            End If
        Else
            If TempK < Z(0) Or TempK > Z(20) Then
                intError = 4
                Return 0
            End If
        End If
        If LP Then
            ' Example: 1.0 bar lies between 0.884 and 1.325, giving TempK about 111.32 and a
            ' returned density about 1.791.
            TempK = Interpolate(L, Z, 20, PressBar, intError)
            Return Interpolate(L, T, 20, PressBar, intError)
        Else
            'Saturation Pressure
            PressBar = Interpolate(Z, L, 20, TempK, intError)
        End If
        ' Interpolate sets intError to 0 for an in-range value, so a success clears any code the
        ' caller passed in.
        NaturalGasSaturatedDensityKgM3 = Interpolate(Z, T, 20, TempK, intError)
    End Function

    ''' <summary>
    ''' The result is a straight line between X(j-1) and X(j), where j is the first index with X0
    ''' &lt;= X(j).
    ''' </summary>
    Public Function Interpolate(ByRef X As Object, ByRef Y As Object, ByVal N As Short, ByVal X0 As Double, ByRef IW As Short) As Double
        'Interpolate is a piecewise polynomial interpolation
        ' procedure that does not require the assumption
        ' of equally spaced first coordinates
        'X must be stored in increasing order
        ' X[] = first coordinate array (N-1)
        ' Y[] = second coordinate array (N-1)
        ' N = number of values - 1
        'X0 = value for which Y value is calculated
        'IW = status value, 0 = normal, 1 = no solution

        Dim EP As Double  'epsilon value
        Dim C, Q, c1 As Double
        Dim j As Short  'Array dimension

        ' X0 up to 1e-5 beyond either end of X still passes the end checks.
        EP = 0.00001

        'see if X lower than X value
        If X0 < X(0) - EP Then
            'X0 outside values of X()
            IW = 1  'IW = 1, no solution
            ' Input outside the table returns the nearest end value of Y and sets IW = 1.
            Return Y(0)
        End If
        If X0 > X(N) + EP Then
            'X0 above outside values of X()
            IW = 1  'IW = 1, no solution
            Return Y(N)
        End If
        'calculate Y value
        IW = 0  'IW = 0, normal operation
        For j = 1 To N
            If X0 <= X(j) Then
                ' (C + Q) divided by the interval width equals Y(j-1) + (Y(j) - Y(j-1))*(X0 -
                ' X(j-1))/(X(j) - X(j-1)), the two-point line rearranged.
                C = (Y(j) - Y(j - 1)) * X0
                Q = X(j) * Y(j - 1) - Y(j) * X(j - 1)
                c1 = (C + Q) / (X(j) - X(j - 1))
                Exit For
            End If
        Next
        Return c1
    End Function
End Class
