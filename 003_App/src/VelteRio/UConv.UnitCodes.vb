' Gives each kind of measured quantity, such as density, flow rate, pressure drop or currency, a
' fixed integer code, as an enum nested in UConv and reached as UConv.UnitCodesEnum.
Namespace VelteRio
    Partial Public Class UConv

        ''' <summary>
        ''' Every member has an explicit value, so reordering members keeps their codes. The numbers
        ''' start at 2, jump from 33 to 51 and skip 57 and 60, so CType(34, UnitCodesEnum) gives a
        ''' value with no member name, and Enum.IsDefined returns False for it.
        ''' </summary>
        Public Enum UnitCodesEnum As Integer
            LIQDENSITYID = 2
            MASSRATEID = 3
            VAPDENSITYID = 4
            VAPVOLUMERATEID = 5
            VAPSTDRATEID = 6
            VAPLOADPERVALVEID = 7
            LIQVOLUMERATEID = 8
            LIQLOADID = 9
            MASSRATEPERAREAID = 10
            TEMPERATUREID = 11
            PRESSUREID = 12
            TWRDIAID = 13
            AREAID = 14
            HEIGHTID = 15
            LENGTHID = 16
            SMALLDIMID = 17
            VELOCITYID = 18
            CVFACTORID = 19
            FSFACTORID = 20
            PDROPTRAYID = 21
            PDROPABSID = 22
            PDROPPACKID = 23
            WEIRLOADID = 24
            ENTHALPYID = 25
            SURFACETENSIONID = 26
            VISCOSITYID = 27
            WEIGHTID = 28
            CURRENCYID = 29
            PDROPINTID = 30
            VELOCHEADID = 31
            PDROPINTPERLGTID = 32
            TOTALVOLUMERATEID = 33
            ''' <summary>
            ''' A new member needs an unused number. Two members with the same value make ToString
            ''' ambiguous between their names.
            ''' </summary>
            LIQHEIGHTID = 51
            MOLRATEID = 52
            PRESSUREPRO2ID = 53
            THERMALCONDID = 54
            TIMEID = 55
            HEATRATEID = 56
            HEATTRANSCOEFID = 58
            HUMIDITYID = 59
            MATERIALDENSITYID = 61
            UNITDENSITYID = 62
            DESVELOCITYID = 63
            MOMENTUMID = 64
            PDROPPACKMMHGID = 65
            MISTLOADID = 66
            VOLUMEID = 67
            CURRENCYPERMASSID = 68
            CURRENCYPERVOLUMEID = 69
            PDROPHOTID = 70
            WEIGHTPERAREAID = 71
            ''' <summary>
            ''' AREASMALLID holds the highest code, 72.
            ''' </summary>
            AREASMALLID = 72
        End Enum

    End Class
End Namespace
