' Sizes a bank of cylindrical fiber-bed elements. It derives an effective filtering area from the
' element geometry, then either computes the pressure drop from the gas velocity or back-solves
' the velocity from a given pressure drop, and finally works out outlet and annulus velocities
' from the tower diameter. All results leave through ByRef arguments of the one public method.
' Every numeric constant comes from App.ConstantLookup. The caller's J1 to J9 coefficients feed
' whichever correlation the device ID and isModel select.
Namespace QualaNex
Public Class FiberBedPressureCalc


#Region "Global enumerations, constants and variables"
    Private UConv As VelteRio.UConv
    ''' <summary>
    ''' TrayFunc supplies the circle-area calculation used for the inner-element outlet areas.
    ''' </summary>
    Private TrayFunc As AlleRio.TrayFunc
#End Region
    Public Sub New()
        UConv = New VelteRio.UConv
        TrayFunc = New AlleRio.TrayFunc
    End Sub
    ''' <summary>
    ''' Velocity, PressureDropAW and PDrop90 are in/out: on some paths velocity is recomputed from
    ''' the supplied pressure drop, on others the reverse. The outlet outputs are assigned only when
    ''' TwrDia passes the threshold test; otherwise they keep the caller's values.
    ''' </summary>
    Public Sub CalculateFiberBedPressureDrop(ByVal intDeviceID As Short, ByVal MistLoad As Double, ByVal GasTotRateFt3Min As Double,
     ByVal TwrDia As Double, ByVal BedThickness As Double, ByVal FiberDia As Double, ByVal BedDensLbFt3 As Double, ByVal NoOfElements As Short,
           ByVal ElementOD As Double, ByVal ElementHt As Double, ByVal VapDensLbFt3 As Double, ByVal InnerElementOD As Double, ByVal InnerElementHt As Double, ByVal IsHanging As Boolean, ByVal VapVisc As Double, ByRef EffectiveAreaFt2 As Double,
    ByRef Velocity As Double, ByRef VelocityA As Double, ByRef OutVelocity As Double, ByRef OutVelocityInner As Double, ByRef PressureDropAW As Double, ByRef PDrop90 As Double, ByVal isModel As Boolean, ByVal isForwardFlow As Boolean, ByVal J1 As Double, ByVal J2 As Double, ByVal J3 As Double, ByVal J4 As Double, ByVal J5 As Double, ByVal J6 As Double, ByVal J7 As Double, ByVal J8 As Double, ByVal J9 As Double, ByRef Fs_FbedVel As Double, ByRef OutVelocityGlobal As Double)
        Dim ECoeff, Coefficient, BedDensityFactor, G, FHolddown, F, Alpha, Exponent, p, et, q, Ri, Ro As Double
        Dim T, TInner, ELEMS, OLEMS, rt, rtInner As Double
        Dim EtLargeDiameterElements, PlugDiaLargeEls, OutletAnnulusArea, OutInnerArea, PlugDiaInnerEls, ElementAreaLargeDiameterElements, ElementAreaInner As Double
        Dim PetTubeInner, PetTube, VelLargeEls, VelAnnulus, VelInnerZone, VelOuterZone As Double
        ''
        ' equation constants
        ' For all Beds
        T = ElementOD - App.ConstantLookup.agy(69) * BedThickness
        Ri = ElementOD - T
        Ro = ElementOD / T
        ' When the diameter ratio is not above the lookup threshold, a fixed fallback radius
        ' replaces the log expression.
        If Ro > App.ConstantLookup.agy(492) Then
            rt = Ri / Math.Log(Ro)
        Else
            rt = App.ConstantLookup.agy(553)
        End If
        ELEMS = ElementHt - BedThickness


        ' Element area scales linearly with NoOfElements, rt and the usable height ELEMS, which is
        ' the element height less the bed thickness.
        ElementAreaLargeDiameterElements = NoOfElements * (App.ConstantLookup.agy(1313) * rt * ELEMS / App.ConstantLookup.agy(1085))
        ElementAreaInner = App.ConstantLookup.agy(492)
        ' The inner area is replaced only for shell-and-tube layouts, where the inner OD and
        ' height both pass the threshold; it uses the same NoOfElements count.
        If InnerElementOD > App.ConstantLookup.agy(492) And InnerElementHt > App.ConstantLookup.agy(492) Then
            'SHELL & TUBE
            'Calc the element area of the inner elements
            TInner = InnerElementOD - App.ConstantLookup.agy(69) * BedThickness
            ' Ri and Ro are reused here, so their outer-element values are lost after this block;
            ' only rt keeps the outer result.
            Ri = InnerElementOD - TInner
            Ro = InnerElementOD / TInner
            If Ro > App.ConstantLookup.agy(492) Then
                rtInner = Ri / Math.Log(Ro)
            Else
                rtInner = App.ConstantLookup.agy(553)
            End If
            OLEMS = InnerElementHt - BedThickness
            ElementAreaInner = NoOfElements * (App.ConstantLookup.agy(1313) * rtInner * OLEMS / App.ConstantLookup.agy(1085))
        End If
        EffectiveAreaFt2 = ElementAreaLargeDiameterElements + ElementAreaInner
        ' If the effective area is zero, Double division gives Infinity or NaN rather than an
        ' error. For example, 1200 ft3/min over 40 ft2 gives a velocity of 30.
        Velocity = GasTotRateFt3Min / EffectiveAreaFt2
        Fs_FbedVel = Velocity / App.ConstantLookup.agy(636) * Math.Sqrt(VapDensLbFt3)

        'equation constants
        If If(Not (MistLoad >= App.ConstantLookup.agy(1080)), 1, 0) = App.ConstantLookup.agu(2) Then
            Coefficient = ((MistLoad + App.ConstantLookup.agy(222)) / App.ConstantLookup.agy(1314)) ^ App.ConstantLookup.agy(611) * (J9 / FiberDia) ^ App.ConstantLookup.agy(69)
        Else
            Coefficient = App.ConstantLookup.agy(222) * (J9 / FiberDia) ^ App.ConstantLookup.agy(69)
        End If
        BedDensityFactor = BedThickness * BedDensLbFt3 / (J8 * J7) * VapVisc / App.ConstantLookup.agy(1315)
        ' ECoeff multiplies the pressure-drop formulas, or divides the velocity formulas, on every
        ' non-DOE path below.
        ECoeff = Coefficient * BedDensityFactor

        'check the element flow path
        If intDeviceID = App.ConstantLookup.agu(63) Or intDeviceID = App.ConstantLookup.agu(62) Or intDeviceID = App.ConstantLookup.agu(56) Or intDeviceID = App.ConstantLookup.agu(34) Or intDeviceID = App.ConstantLookup.agu(36) Or intDeviceID = App.ConstantLookup.agu(61) Then
            'Pressure drop
            PressureDropAW = J1 * (Velocity * App.ConstantLookup.agy(223)) ^ J2 * ECoeff
        Else
            If If(isModel, 1, 0) = App.ConstantLookup.agu(2) Then
                If intDeviceID = App.ConstantLookup.agu(60) Then 'Elements
                    ' A 0/1 flag for Velocity above the threshold decides whether velocity is
                    ' back-solved from the supplied PressureDropAW or pressure drop is computed
                    ' from velocity.
                    If If(Not (Velocity <= App.ConstantLookup.agy(492)), 1, 0) = App.ConstantLookup.agu(2) Then
                        Velocity = J4 * PressureDropAW ^ J5 / ECoeff
                    Else
                        PressureDropAW = J1 * Velocity ^ J2 * ECoeff
                    End If
                Else
                    ' Other model devices use a quadratic in velocity above the threshold.
                    ' Otherwise velocity is back-solved from PressureDropAW and the scaled PDrop90
                    ' input.
                    If Velocity > App.ConstantLookup.agy(626) Then
                        'Pressure drop
                        PressureDropAW = (J1 + J2 * Velocity + J3 * Velocity ^ App.ConstantLookup.agy(69)) * ECoeff
                    Else
                        'Velocity
                        Velocity = (J4 + J5 * PressureDropAW + J6 * (PDrop90 * App.ConstantLookup.agy(555)) ^ App.ConstantLookup.agy(69)) / ECoeff
                    End If
                End If
            Else 'DOE Model
                ' These are the DOE defaults. Only case 13 overrides Exponent, p, et and q; every
                ' other case sets Alpha alone.
                Exponent = App.ConstantLookup.agy(222)
                p = App.ConstantLookup.agy(492)
                et = App.ConstantLookup.agy(222)
                q = App.ConstantLookup.agy(69)
                Dim StateProvider As Short = intDeviceID
                ' The device ID is offset by agu(3). An ID equal to agu(3) + 13 selects the case
                ' that sets all five parameters, while an unlisted offset such as 14 leaves Alpha
                ' at its default of zero.
                Select Case CInt(StateProvider) - App.ConstantLookup.agu(3)
                    Case 0, 1, 2
                        Alpha = App.ConstantLookup.agy(1316)
                    Case 3, 4, 17, 20
                        Alpha = App.ConstantLookup.agy(1041)
                    Case 5, 6, 7, 8
                        Alpha = App.ConstantLookup.agy(1317)
                    Case 9, 10, 11, 12
                        Alpha = App.ConstantLookup.agy(1041)
                    Case 13
                        Alpha = App.ConstantLookup.agy(1318)
                        Exponent = App.ConstantLookup.agy(1319)
                        p = App.ConstantLookup.agy(1320)
                        et = App.ConstantLookup.agy(1321)
                        q = App.ConstantLookup.agy(1322)
                    Case 18
                        Alpha = App.ConstantLookup.agy(1323)
                End Select
                ' This repeats the mist-load test from the coefficient above but raises J9 over
                ' FiberDia to q, so case 13 changes the fiber-size sensitivity.
                If If(Not (MistLoad >= App.ConstantLookup.agy(1080)), 1, 0) = App.ConstantLookup.agu(2) Then
                    FHolddown = ((MistLoad + App.ConstantLookup.agy(222)) / App.ConstantLookup.agy(1314)) ^ App.ConstantLookup.agy(611) * (J9 / FiberDia) ^ q
                Else
                    FHolddown = App.ConstantLookup.agy(222) * (J9 / FiberDia) ^ q
                End If
                'Check flow regime
                F = (VapDensLbFt3 / App.ConstantLookup.agy(611)) ^ p * (VapVisc / App.ConstantLookup.agy(1315)) ^ et
                G = FHolddown * F
                ' The velocity branch inverts the pressure-drop relation. It treats PDrop90 times
                ' a lookup factor as the pressure drop and raises the quotient to agy(222) divided
                ' by Exponent.
                If Velocity > App.ConstantLookup.agy(626) Then
                    'Pressure drop
                    PressureDropAW = Alpha * Velocity ^ Exponent * BedThickness * BedDensLbFt3 * (App.ConstantLookup.agy(1324) / FiberDia) ^ q * G
                Else
                    'Velocity
                    Velocity = (PDrop90 * App.ConstantLookup.agy(555) / (Alpha * BedThickness * BedDensLbFt3 * (App.ConstantLookup.agy(1324) / FiberDia) ^ q * G)) ^ (App.ConstantLookup.agy(222) / Exponent)
                End If
            End If
        End If
        ' This runs on every path. Where velocity was back-solved, PressureDropAW is unchanged, so
        ' the input PDrop90 is replaced by PressureDropAW divided by the lookup factor.
        PDrop90 = PressureDropAW / App.ConstantLookup.agy(555)
        ' calculations of outlet area and velocities
        If TwrDia > App.ConstantLookup.agy(492) Then
            PlugDiaLargeEls = NoOfElements * App.ConstantLookup.agy(1313) / App.ConstantLookup.agy(156) * ((T - App.ConstantLookup.agy(216)) / App.ConstantLookup.agy(1027)) ^ App.ConstantLookup.agy(69)
            OutInnerArea = NoOfElements * ((ElementOD + App.ConstantLookup.agy(216)) / App.ConstantLookup.agy(1027)) ^ App.ConstantLookup.agy(69)
            ' OutInnerArea is the space taken by the element outer diameters. If it reaches the
            ' tower term, the annulus area is zero or negative, and so is the annulus velocity's
            ' sign.
            OutletAnnulusArea = App.ConstantLookup.agy(1325) * (TwrDia ^ App.ConstantLookup.agy(69) - OutInnerArea)
            VelLargeEls = GasTotRateFt3Min / PlugDiaLargeEls / App.ConstantLookup.agy(636)
            VelAnnulus = GasTotRateFt3Min / OutletAnnulusArea / App.ConstantLookup.agy(636)
            ' Without inner elements, both zone velocities and OutVelocityGlobal equal the annulus
            ' velocity.
            VelInnerZone = VelAnnulus
            VelOuterZone = VelAnnulus
            PlugDiaInnerEls = App.ConstantLookup.agy(492)
            OutVelocityGlobal = VelAnnulus
            'Determine if there are any inner elements
            If InnerElementOD > App.ConstantLookup.agy(492) And InnerElementHt > App.ConstantLookup.agy(492) Then
                ' TInner is set only when the same inner-element test passed above. That test must
                ' stay identical to the earlier one, or TInner is read as 0.
                PlugDiaInnerEls = NoOfElements * TrayFunc.CircleAreaCalc((TInner - App.ConstantLookup.agy(216)) / App.ConstantLookup.agy(1027))
                ' This area is subtracted from the large-element plug area, so gas leaving the
                ' large elements passes only through space not occupied by the inner elements.
                EtLargeDiameterElements = NoOfElements * TrayFunc.CircleAreaCalc((InnerElementOD + App.ConstantLookup.agy(216)) / App.ConstantLookup.agy(1027))
                ' In going forward flow through the shell and tube, the two flowpaths are NOT aligned in series like they are
                ' for tangential outlets: hence, the velocities are area weighted
                PetTubeInner = ElementAreaInner / EffectiveAreaFt2
                ' For example, with 30 ft2 outer and 10 ft2 inner element area, PetTube is 0.75
                ' and PetTubeInner 0.25, so a quarter of the gas rate goes to the inner zone.
                PetTube = ElementAreaLargeDiameterElements / EffectiveAreaFt2
                VelLargeEls = GasTotRateFt3Min / (PlugDiaLargeEls - EtLargeDiameterElements) / App.ConstantLookup.agy(636)
                VelAnnulus = GasTotRateFt3Min / (OutletAnnulusArea + PlugDiaInnerEls) / App.ConstantLookup.agy(636)
                VelInnerZone = PetTubeInner * GasTotRateFt3Min / PlugDiaInnerEls / App.ConstantLookup.agy(636)
                VelOuterZone = PetTube * GasTotRateFt3Min / OutletAnnulusArea / App.ConstantLookup.agy(636)
            End If
            ' And binds before Or, so this reads as (isForwardFlow And flag of IsHanging = agu(2))
            ' Or (flag of isForwardFlow = agu(2) And IsHanging).
            If isForwardFlow And If(IsHanging, 1, 0) = App.ConstantLookup.agu(2) Or If(isForwardFlow, 1, 0) = App.ConstantLookup.agu(2) And IsHanging Then 'Inner Outlets
                VelocityA = VelAnnulus
                OutVelocity = VelLargeEls
                OutVelocityInner = App.ConstantLookup.agy(492)
                ' Only this branch overwrites OutVelocityGlobal with the large-element velocity
                ' and zeroes the inner outlet velocity via the lookup constant.
                OutVelocityGlobal = VelLargeEls
            Else 'Tangential
                ' The tangential path keeps the OutVelocityGlobal value set earlier. With inner
                ' elements present, OutVelocity and OutVelocityInner are the area-weighted zone
                ' velocities.
                VelocityA = VelLargeEls
                OutVelocity = VelOuterZone
                OutVelocityInner = VelInnerZone
            End If 'If InnerOutlet
        End If 'IF TwrDia > 0 Then
    End Sub
End Class
End Namespace
