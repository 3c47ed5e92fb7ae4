''' <summary>
''' Maps each of Tuvalu's eight subdivision keys, built as "TV-" plus the Region's own code, to a
''' Region, and every code ends in an asterisk. Funafuti is the only TOWN_COUNCIL, and the other
''' seven entries are ISLAND_COUNCIL.
''' </summary>
Public Module RegionsTV
    'http://www.geonames.org
    Public ReadOnly IsoRegionsTV As Dictionary(Of String, Region) = New Dictionary(Of String, Region) From {
        {"TV-FUN*", New Region("FUN*", "Funafuti", "TV", ERegionCategory.TOWN_COUNCIL)},
        {"TV-NMG*", New Region("NMG*", "Nanumaga", "TV", ERegionCategory.ISLAND_COUNCIL)},
        {"TV-NMA*", New Region("NMA*", "Nanumea", "TV", ERegionCategory.ISLAND_COUNCIL)},
        {"TV-NIT*", New Region("NIT*", "Niutao", "TV", ERegionCategory.ISLAND_COUNCIL)},
        {"TV-NUI*", New Region("NUI*", "Nui", "TV", ERegionCategory.ISLAND_COUNCIL)},
        {"TV-NKF*", New Region("NKF*", "Nukufetau", "TV", ERegionCategory.ISLAND_COUNCIL)},
        {"TV-NKL*", New Region("NKL*", "Nukulaelae", "TV", ERegionCategory.ISLAND_COUNCIL)},
        {"TV-VAI*", New Region("VAI*", "Vaitupu", "TV", ERegionCategory.ISLAND_COUNCIL)}
    }

End Module
