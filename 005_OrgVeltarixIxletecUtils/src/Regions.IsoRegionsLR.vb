''' <summary>
''' Lists fifteen Liberian COUNTY entries keyed by "LR-" plus a two-letter code ending in an
''' asterisk, which both the key and the Region code keep. Because every key here has the asterisk,
''' a caller that builds keys from a bare code such as "BM" must append it and look up "LR-BM*".
''' Otherwise ContainsKey returns False and the indexer throws KeyNotFoundException.
''' </summary>
Public Module RegionsLR
    Public ReadOnly IsoRegionsLR As New Dictionary(Of String, Region) From {
        {"LR-BM*", New Region("BM*", "Bomi", "LR", ERegionCategory.COUNTY)},
        {"LR-BG*", New Region("BG*", "Bong", "LR", ERegionCategory.COUNTY)},
        {"LR-GP*", New Region("GP*", "Gbarpolu", "LR", ERegionCategory.COUNTY)},
        {"LR-GB*", New Region("GB*", "Grand Bassa", "LR", ERegionCategory.COUNTY)},
        {"LR-CM*", New Region("CM*", "Grand Cape Mount", "LR", ERegionCategory.COUNTY)},
        {"LR-GG*", New Region("GG*", "Grand Gedeh", "LR", ERegionCategory.COUNTY)},
        {"LR-GK*", New Region("GK*", "Grand Kru", "LR", ERegionCategory.COUNTY)},
        {"LR-LO*", New Region("LO*", "Lofa", "LR", ERegionCategory.COUNTY)},
        {"LR-MG*", New Region("MG*", "Margibi", "LR", ERegionCategory.COUNTY)},
        {"LR-MY*", New Region("MY*", "Maryland", "LR", ERegionCategory.COUNTY)},
        {"LR-MO*", New Region("MO*", "Montserrado", "LR", ERegionCategory.COUNTY)},
        {"LR-NI*", New Region("NI*", "Nimba", "LR", ERegionCategory.COUNTY)},
        {"LR-RI*", New Region("RI*", "River Cess", "LR", ERegionCategory.COUNTY)},
        {"LR-RG*", New Region("RG*", "River Gee", "LR", ERegionCategory.COUNTY)},
        {"LR-SI*", New Region("SI*", "Sinoe", "LR", ERegionCategory.COUNTY)}
    }
End Module
