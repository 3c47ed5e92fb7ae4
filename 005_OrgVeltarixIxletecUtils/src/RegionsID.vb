Option Explicit On
Option Infer Off
Option Strict On

Imports System.Collections.Generic

''' <summary>
''' Module containing the ISO codes for administrative divisions of ID (Indonesia).
''' </summary>
Public Module RegionsID

    ''' <summary>
    ''' Dictionary of available ISO Region codes, indexed with ISO3166-2 code
    ''' </summary>
    Public ReadOnly IsoRegionsID As Dictionary(Of String, Region) = New Dictionary(Of String, Region) _
    From {
        {"ID-AC", New Region("AC", "Aceh", "ID", ERegionCategory.PROVINCE)},
        {"ID-BA", New Region("BA", "Bali", "ID", ERegionCategory.PROVINCE)},
        {"ID-BT*", New Region("BT*", "Banten", "ID", ERegionCategory.PROVINCE)},
        {"ID-BE", New Region("BE", "Bengkulu", "ID", ERegionCategory.PROVINCE)},
        {"ID-GO*", New Region("GO*", "Gorontalo", "ID", ERegionCategory.PROVINCE)},
        {"ID-JK", New Region("JK", "Jakarta Raya", "ID", ERegionCategory.CAPITAL_DISTRICT)},
        {"ID-JA", New Region("JA", "Jambi", "ID", ERegionCategory.PROVINCE)},
        {"ID-JW*", New Region("JW*", "Jawa", "ID", ERegionCategory.GEOGRAPHICAL_UNIT)},
        {"ID-JB", New Region("JB", "Jawa Barat", "ID", ERegionCategory.PROVINCE)},
        {"ID-JT", New Region("JT", "Jawa Tengah", "ID", ERegionCategory.PROVINCE)},
        {"ID-JI", New Region("JI", "Jawa Timur", "ID", ERegionCategory.PROVINCE)},
        {"ID-KA*", New Region("KA*", "Kalimantan", "ID", ERegionCategory.GEOGRAPHICAL_UNIT)},
        {"ID-KB", New Region("KB", "Kalimantan Barat", "ID", ERegionCategory.PROVINCE)},
        {"ID-KS", New Region("KS", "Kalimantan Selatan", "ID", ERegionCategory.PROVINCE)},
        {"ID-KT", New Region("KT", "Kalimantan Tengah", "ID", ERegionCategory.PROVINCE)},
        {"ID-KI", New Region("KI", "Kalimantan Timur", "ID", ERegionCategory.PROVINCE)},
        {"ID-KU", New Region("KU", "Kalimantan Utara", "ID", ERegionCategory.PROVINCE)},
        {"ID-BB*", New Region("BB*", "Kepulauan Bangka Belitung", "ID", ERegionCategory.PROVINCE)},
        {"ID-KR*", New Region("KR*", "Kepulauan Riau", "ID", ERegionCategory.PROVINCE)},
        {"ID-LA", New Region("LA", "Lampung", "ID", ERegionCategory.PROVINCE)},
        {"ID-ML*", New Region("ML*", "Maluku", "ID", ERegionCategory.GEOGRAPHICAL_UNIT)},
        {"ID-MA", New Region("MA", "Maluku", "ID", ERegionCategory.PROVINCE)},
        {"ID-MU*", New Region("MU*", "Maluku Utara", "ID", ERegionCategory.PROVINCE)},
        {"ID-NU*", New Region("NU*", "Nusa Tenggara", "ID", ERegionCategory.GEOGRAPHICAL_UNIT)},
        {"ID-NB", New Region("NB", "Nusa Tenggara Barat", "ID", ERegionCategory.PROVINCE)},
        {"ID-NT", New Region("NT", "Nusa Tenggara Timur", "ID", ERegionCategory.PROVINCE)},
        {"ID-PP*", New Region("PP*", "Papua", "ID", ERegionCategory.GEOGRAPHICAL_UNIT)},
        {"ID-PA*", New Region("PA*", "Papua", "ID", ERegionCategory.PROVINCE)},
        {"ID-PB", New Region("PB", "Papua Barat", "ID", ERegionCategory.PROVINCE)},
        {"ID-RI", New Region("RI", "Riau", "ID", ERegionCategory.PROVINCE)},
        {"ID-SL*", New Region("SL*", "Sulawesi", "ID", ERegionCategory.GEOGRAPHICAL_UNIT)},
        {"ID-SR*", New Region("SR*", "Sulawesi Barat", "ID", ERegionCategory.PROVINCE)},
        {"ID-SN", New Region("SN", "Sulawesi Selatan", "ID", ERegionCategory.PROVINCE)},
        {"ID-ST", New Region("ST", "Sulawesi Tengah", "ID", ERegionCategory.PROVINCE)},
        {"ID-SG", New Region("SG", "Sulawesi Tenggara", "ID", ERegionCategory.PROVINCE)},
        {"ID-SA", New Region("SA", "Sulawesi Utara", "ID", ERegionCategory.PROVINCE)},
        {"ID-SM*", New Region("SM*", "Sumatera", "ID", ERegionCategory.GEOGRAPHICAL_UNIT)},
        {"ID-SB", New Region("SB", "Sumatera Barat", "ID", ERegionCategory.PROVINCE)},
        {"ID-SS", New Region("SS", "Sumatera Selatan", "ID", ERegionCategory.PROVINCE)},
        {"ID-SU", New Region("SU", "Sumatera Utara", "ID", ERegionCategory.PROVINCE)},
        {"ID-YO", New Region("YO", "Yogyakarta", "ID", ERegionCategory.SPECIAL_REGION)}
    }

End Module
