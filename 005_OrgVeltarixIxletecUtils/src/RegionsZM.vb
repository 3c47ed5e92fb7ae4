''' <summary>
''' Maps Zambian keys, "ZM-" plus a two-digit code, to PROVINCE regions.
''' </summary>
Public Module RegionsZM
    ''' <summary>
    ''' Codes are zero-padded strings, not numbers, so "ZM-1" does not find "ZM-01". "ZM-10*" is the
    ''' only entry with an asterisk, so "ZM-10" finds nothing.
    ''' </summary>
    Public ReadOnly IsoRegionsZM As New Dictionary(Of String, Region) From {
        {"ZM-02", New Region("02", "Central", "ZM", ERegionCategory.PROVINCE)},
        {"ZM-08", New Region("08", "Copperbelt", "ZM", ERegionCategory.PROVINCE)},
        {"ZM-03", New Region("03", "Eastern", "ZM", ERegionCategory.PROVINCE)},
        {"ZM-04", New Region("04", "Luapula", "ZM", ERegionCategory.PROVINCE)},
        {"ZM-09", New Region("09", "Lusaka", "ZM", ERegionCategory.PROVINCE)},
        {"ZM-10*", New Region("10*", "Muchinga", "ZM", ERegionCategory.PROVINCE)},
        {"ZM-06", New Region("06", "North-Western", "ZM", ERegionCategory.PROVINCE)},
        {"ZM-05", New Region("05", "Northern", "ZM", ERegionCategory.PROVINCE)},
        {"ZM-07", New Region("07", "Southern", "ZM", ERegionCategory.PROVINCE)},
        {"ZM-01", New Region("01", "Western", "ZM", ERegionCategory.PROVINCE)}
    }
End Module
