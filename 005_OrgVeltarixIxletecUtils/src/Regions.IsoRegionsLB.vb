''' <summary>
''' Lists eight Lebanese GOVERNORATE entries, each keyed by "LB-" plus a two-letter code with a
''' trailing asterisk. "JA*" also appears in the Kuwait table, so a code without its "LB-" prefix
''' does not identify one region.
''' </summary>
Public Module RegionsLB
    Public ReadOnly IsoRegionsLB As New Dictionary(Of String, Region) From {
        {"LB-AK*", New Region("AK*", "Aakkâr", "LB", ERegionCategory.GOVERNORATE)},
        {"LB-BI*", New Region("BI*", "Al Biqā‘", "LB", ERegionCategory.GOVERNORATE)},
        {"LB-JA*", New Region("JA*", "Al Janūb", "LB", ERegionCategory.GOVERNORATE)},
        {"LB-NA*", New Region("NA*", "An Nabaţīyah", "LB", ERegionCategory.GOVERNORATE)},
        {"LB-AS*", New Region("AS*", "Ash Shimāl", "LB", ERegionCategory.GOVERNORATE)},
        {"LB-BH*", New Region("BH*", "Baalbek-Hermel", "LB", ERegionCategory.GOVERNORATE)},
        {"LB-BA*", New Region("BA*", "Bayrūt", "LB", ERegionCategory.GOVERNORATE)},
        {"LB-JL*", New Region("JL*", "Jabal Lubnān", "LB", ERegionCategory.GOVERNORATE)}
    }
End Module
