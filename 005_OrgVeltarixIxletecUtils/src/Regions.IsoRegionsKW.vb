''' <summary>
''' Lists six Kuwaiti GOVERNORATE entries, each keyed by "KW-" plus a two-letter code ending in an
''' asterisk that both the key and the Region code keep, so "KW-AH" without it is not found.
''' </summary>
Public Module RegionsKW
    Public ReadOnly IsoRegionsKW As New Dictionary(Of String, Region) From {
        {"KW-AH*", New Region("AH*", "Al Aḩmadī", "KW", ERegionCategory.GOVERNORATE)},
        {"KW-FA*", New Region("FA*", "Al Farwānīyah", "KW", ERegionCategory.GOVERNORATE)},
        {"KW-JA*", New Region("JA*", "Al Jahrā’", "KW", ERegionCategory.GOVERNORATE)},
        {"KW-KU*", New Region("KU*", "Al ‘Āşimah", "KW", ERegionCategory.GOVERNORATE)},
        {"KW-MU*", New Region("MU*", "Mubārak al Kabīr", "KW", ERegionCategory.GOVERNORATE)},
        {"KW-HA*", New Region("HA*", "Ḩawallī", "KW", ERegionCategory.GOVERNORATE)}
    }
End Module
