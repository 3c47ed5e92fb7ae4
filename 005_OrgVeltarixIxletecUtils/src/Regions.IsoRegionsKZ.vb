''' <summary>
''' Looks up Kazakh subdivisions by "KZ-" plus a three-letter code. Every key carries a trailing
''' asterisk except "KZ-ALA", so "KZ-ALA" finds Almaty, but "KZ-AST" finds nothing and "KZ-AST*" is
''' needed. REGION and CITY entries share the table. Names such as "Akmolinskaja oblast'" and
''' "Pavlodar oblysy" are stored exactly as written. A search by name would have to scan the values,
''' since only codes form the keys.
''' </summary>
Public Module RegionsKZ
    Public ReadOnly IsoRegionsKZ As New Dictionary(Of String, Region) From {
        {"KZ-AKM*", New Region("AKM*", "Akmolinskaja oblast'", "KZ", ERegionCategory.REGION)},
        {"KZ-AKT*", New Region("AKT*", "Aktjubinskaja oblast'", "KZ", ERegionCategory.REGION)},
        {"KZ-ALM*", New Region("ALM*", "Almatinskaja oblast'", "KZ", ERegionCategory.REGION)},
        {"KZ-ALA", New Region("ALA", "Almaty", "KZ", ERegionCategory.CITY)},
        {"KZ-AST*", New Region("AST*", "Astana", "KZ", ERegionCategory.CITY)},
        {"KZ-ATY*", New Region("ATY*", "Atyrauskaja oblast'", "KZ", ERegionCategory.REGION)},
        {"KZ-BAY*", New Region("BAY*", "Bajkonyr", "KZ", ERegionCategory.CITY)},
        {"KZ-ZAP*", New Region("ZAP*", "Batys Qazaqstan oblysy", "KZ", ERegionCategory.REGION)},
        {"KZ-KAR*", New Region("KAR*", "Karagandinskaja oblast'", "KZ", ERegionCategory.REGION)},
        {"KZ-KUS*", New Region("KUS*", "Kostanajskaja oblast'", "KZ", ERegionCategory.REGION)},
        {"KZ-KZY*", New Region("KZY*", "Kyzylordinskaja oblast'", "KZ", ERegionCategory.REGION)},
        {"KZ-MAN*", New Region("MAN*", "Mangghystaū oblysy", "KZ", ERegionCategory.REGION)},
        {"KZ-PAV*", New Region("PAV*", "Pavlodar oblysy", "KZ", ERegionCategory.REGION)},
        {"KZ-SEV*", New Region("SEV*", "Severo-Kazahstanskaja oblast'", "KZ", ERegionCategory.REGION)},
        {"KZ-VOS*", New Region("VOS*", "Shyghys Qazaqstan oblysy", "KZ", ERegionCategory.REGION)},
        {"KZ-SHY*", New Region("SHY*", "Shymkent", "KZ", ERegionCategory.CITY)},
        {"KZ-YUZ*", New Region("YUZ*", "Turkestankaya oblast'", "KZ", ERegionCategory.REGION)},
        {"KZ-ZHA*", New Region("ZHA*", "Zhambyl oblysy", "KZ", ERegionCategory.REGION)}
    }
End Module
