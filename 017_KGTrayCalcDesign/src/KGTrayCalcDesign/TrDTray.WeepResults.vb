' Chooses which calculation model's weep, leak, dump and loads-at-weep-point percentages become
' the final values of the panel result for a tray. Tray-type flags are tested first and then the
' valve type number, so the order of the If tests decides priority when several flags are set.
' Each branch copies only the fields its model supplies, and any field a branch skips keeps the
' value the result already held. A last step may override weep and loads with the newer results.
Imports System.Math

Imports KGTrayObjects
Imports KGTrayCalcUF
Imports KGTrayCalcPDrop
Imports KGTrayCalcFlood
Imports GarvoNor
Imports KGTrayCalcDcm

Namespace KGTrayCalcDesign
Partial Public Class TrDTray

    ''' <summary>
    ''' Results are written back through wPnlRes, which is passed by reference so the caller sees
    ''' every assignment.
    ''' </summary>
    Private Sub ComputeWeepResults(ByVal wTray1 As wTray, ByRef wPnlRes As wPnlRes)

        ' Baffle trays leave every final field as it was, including the current-weep copy.
        If wTray1.isBaffleTray Then
            Exit Sub
        End If

        ' Kittel trays exit early, so neither the current-weep copy nor the newer-results override
        ' below is applied to them.
        If wTray1.isKittelTray Then
            wPnlRes.ispctWeepFinalOK = True
            wPnlRes.pctDumpFinal = 100
            wPnlRes.pctLeak25Final = 100
            wPnlRes.pctWeepFinal = wPnlRes.pctWeepKittel
            Exit Sub
        End If

        ' And binds tighter than Or, so the isProValve exclusion applies only to the second flag,
        ' and a type 3 or 4 tray takes this branch even with a Pro valve.
        If wTray1.isSFrType3or4Trays Or wTray1.isSFrWithMFTraysOr3T And Not wTray1.isProValve Then
            ' The SF path sets only loads and weep, leaving leak and dump untouched.
            If wTray1.isSFMethod Then
                wPnlRes.pctLoadsAtWeepPointFinal = wPnlRes.pctLoadsAtWeepPointSF
                wPnlRes.pctWeepFinal = wPnlRes.pctWeepSF
            Else
                wPnlRes.pctLoadsAtWeepPointFinal = wPnlRes.pctLoadsAtWeepPointTR123
                wPnlRes.pctLeak25Final = wPnlRes.pctLeak25TR123
                wPnlRes.pctDumpFinal = wPnlRes.pctDumpTR123
                wPnlRes.pctWeepFinal = wPnlRes.pctWeepTR123
            End If
        Else

            ' SSSU valves without the new sieve model fall through to the Sellavik list below.
            If wTray1.isNewSieveModel And wTray1.intValveTypeNum = CP.VNum_SSSU Then
                wPnlRes.pctLoadsAtWeepPointFinal = wPnlRes.pctLoadsAtWeepPointTR123
                wPnlRes.pctLeak25Final = wPnlRes.pctLeak25TR123
                wPnlRes.pctDumpFinal = wPnlRes.pctDumpTR123
                wPnlRes.pctWeepFinal = wPnlRes.pctWeepTR123

            Else 'Nor-Pro
                ' Pro valves set only weep and loads.
                If wTray1.isProValve Then
                    wPnlRes.pctWeepFinal = wPnlRes.pctWeepNorPro1
                    wPnlRes.pctLoadsAtWeepPointFinal = wPnlRes.pctLoadsAtWeepPointNorPro
                Else
                    If wTray1.intValveTypeNum = CP.VNum_GI1 Or
                        wTray1.intValveTypeNum = CP.VNum_GI1_HF Or
                        wTray1.intValveTypeNum = CP.VNum_GI2 Or
                        wTray1.intValveTypeNum = CP.VNum_GI2_LD Or
                        wTray1.intValveTypeNum = CP.VNum_Camp1 Or
                        wTray1.intValveTypeNum = CP.VNum_Camp1_HF Or
                        wTray1.intValveTypeNum = CP.VNum_UV_2_4 Or
                        wTray1.intValveTypeNum = CP.VNum_UV_2_3 Or
                        wTray1.intValveTypeNum = CP.VNum_UV_2_3_1 Or
                        wTray1.intValveTypeNum = CP.VNum_UVI Or
                        wTray1.intValveTypeNum = CP.VNum_SVI Or
                        wTray1.intValveTypeNum = CP.VNum_SV2_AJH_VD1 Or
                        wTray1.intValveTypeNum = CP.VNum_HF_V_2_8 Or
                        wTray1.intValveTypeNum = CP.VNum_SSSU Then

                        wPnlRes.pctLoadsAtWeepPointFinal = wPnlRes.pctLoadsAtWeepPointSellavik
                        wPnlRes.pctLeak25Final = wPnlRes.pctLeak25Sellavik
                        wPnlRes.pctWeepFinal = wPnlRes.pctWeepSellavik
                        wPnlRes.pctDumpFinal = wPnlRes.pctDumpSellavik

                    Else
                        ' BiFrac reports loads at the weep point as a flat 100 and leaves leak and
                        ' dump unchanged.
                        If wTray1.intValveTypeNum = CP.VNum_BiFrac Then
                            wPnlRes.pctWeepFinal = wPnlRes.pctWeepBiFrac
                            wPnlRes.pctLoadsAtWeepPointFinal = 100

                        Else

                            ' Weep comes from FRIKER, while leak and dump still come from Sellavik.
                            wPnlRes.pctLoadsAtWeepPointFinal = wPnlRes.pctLoadsAtWeepPointFRIKER
                            wPnlRes.pctLeak25Final = wPnlRes.pctLeak25Sellavik
                            wPnlRes.pctWeepFinal = wPnlRes.pctWeepFRIKER
                            wPnlRes.pctDumpFinal = wPnlRes.pctDumpSellavik

                        End If
                    End If
                End If
            End If
        End If

        ' Saved before the override below, so this keeps the model-selected weep even when
        ' pctWeepFinal is replaced.
        wPnlRes.pctWeepFinalCurr = wPnlRes.pctWeepFinal

        ' Replaces only weep and loads, so leak and dump stay as the model chosen above set them.
        If wTray1.isNewRDResult Then
            wPnlRes.pctLoadsAtWeepPointFinal = wPnlRes.PctLoadAtWeepPointSFNew
            wPnlRes.pctWeepFinal = wPnlRes.pctWeepSFNewX
        End If

    End Sub

End Class
End Namespace
