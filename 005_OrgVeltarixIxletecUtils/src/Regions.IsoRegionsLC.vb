''' <summary>
''' Lists Saint Lucia DISTRICT entries keyed by "LC-" plus a two-digit code with a trailing
''' asterisk. The codes are not contiguous, since 04 and 09 have no key. Entries are listed by name,
''' which is why "LC-12*" Canaries comes right after "LC-01*".
''' </summary>
Public Module RegionsLC
    Public ReadOnly IsoRegionsLC As New Dictionary(Of String, Region) From {
        {"LC-01*", New Region("01*", "Anse la Raye", "LC", ERegionCategory.DISTRICT)},
        {"LC-12*", New Region("12*", "Canaries", "LC", ERegionCategory.DISTRICT)},
        {"LC-02*", New Region("02*", "Castries", "LC", ERegionCategory.DISTRICT)},
        {"LC-03*", New Region("03*", "Choiseul", "LC", ERegionCategory.DISTRICT)},
        {"LC-05*", New Region("05*", "Dennery", "LC", ERegionCategory.DISTRICT)},
        {"LC-06*", New Region("06*", "Gros Islet", "LC", ERegionCategory.DISTRICT)},
        {"LC-07*", New Region("07*", "Laborie", "LC", ERegionCategory.DISTRICT)},
        {"LC-08*", New Region("08*", "Micoud", "LC", ERegionCategory.DISTRICT)},
        {"LC-10*", New Region("10*", "Soufrière", "LC", ERegionCategory.DISTRICT)},
        {"LC-11*", New Region("11*", "Vieux Fort", "LC", ERegionCategory.DISTRICT)}
    }
End Module
