''' <summary>
''' Maps "KP-" keys to North Korean Region entries. Nine of the twelve entries are PROVINCE, and one
''' each is CAPITAL_CITY, SPECIAL_CITY and METROPOLITIAN_CITY. Only Nampho's key and code carry an
''' asterisk, so it must be looked up as "KP-14*". The field is ReadOnly only as a reference, so
''' callers can still add or remove entries.
''' </summary>
Public Module RegionsKP
    Public ReadOnly IsoRegionsKP As New Dictionary(Of String, Region) From {
        {"KP-04", New Region("04", "Chagang-do", "KP", ERegionCategory.PROVINCE)},
        {"KP-09", New Region("09", "Hamgyǒng-bukto", "KP", ERegionCategory.PROVINCE)},
        {"KP-08", New Region("08", "Hamgyǒng-namdo", "KP", ERegionCategory.PROVINCE)},
        {"KP-06", New Region("06", "Hwanghae-bukto", "KP", ERegionCategory.PROVINCE)},
        {"KP-05", New Region("05", "Hwanghae-namdo", "KP", ERegionCategory.PROVINCE)},
        {"KP-07", New Region("07", "Kangweonto", "KP", ERegionCategory.PROVINCE)},
        {"KP-14*", New Region("14*", "Nampho", "KP", ERegionCategory.METROPOLITIAN_CITY)},
        {"KP-03", New Region("03", "P'yǒngan-bukto", "KP", ERegionCategory.PROVINCE)},
        {"KP-02", New Region("02", "P'yǒngan-namdo", "KP", ERegionCategory.PROVINCE)},
        {"KP-01", New Region("01", "P'yǒngyang", "KP", ERegionCategory.CAPITAL_CITY)},
        {"KP-13", New Region("13", "Raseon", "KP", ERegionCategory.SPECIAL_CITY)},
        {"KP-10", New Region("10", "Ryanggang-do", "KP", ERegionCategory.PROVINCE)}
    }
End Module
