''' <summary>
''' Holds the shared lookup table of the 15 regions under country code "MM". Each is keyed by "MM-"
''' plus a two-digit code and stored with category REGION, STATE or UNION_TERRITORY.
''' </summary>
Public Module RegionsMM

    ''' <summary>
    ''' In this data the seven REGION entries use codes 01–07, the seven STATE entries use 11–17,
    ''' and 18 alone is UNION_TERRITORY. So "MM-18" returns Nay Pyi Taw, while "MM-8" finds nothing.
    ''' </summary>
    Public ReadOnly IsoRegionsMM As New Dictionary(Of String, Region) From
    {
        {"MM-07", New Region("07", "Ayeyarwady", "MM", ERegionCategory.REGION)},
        {"MM-02", New Region("02", "Bago", "MM", ERegionCategory.REGION)},
        {"MM-14", New Region("14", "Chin", "MM", ERegionCategory.STATE)},
        {"MM-11", New Region("11", "Kachin", "MM", ERegionCategory.STATE)},
        {"MM-12", New Region("12", "Kayah", "MM", ERegionCategory.STATE)},
        {"MM-13", New Region("13", "Kayin", "MM", ERegionCategory.STATE)},
        {"MM-03", New Region("03", "Magway", "MM", ERegionCategory.REGION)},
        {"MM-04", New Region("04", "Mandalay", "MM", ERegionCategory.REGION)},
        {"MM-15", New Region("15", "Mon", "MM", ERegionCategory.STATE)},
        {"MM-18", New Region("18", "Nay Pyi Taw", "MM", ERegionCategory.UNION_TERRITORY)},
        {"MM-16", New Region("16", "Rakhine", "MM", ERegionCategory.STATE)},
        {"MM-01", New Region("01", "Sagaing", "MM", ERegionCategory.REGION)},
        {"MM-17", New Region("17", "Shan", "MM", ERegionCategory.STATE)},
        {"MM-05", New Region("05", "Tanintharyi", "MM", ERegionCategory.REGION)},
        {"MM-06", New Region("06", "Yangon", "MM", ERegionCategory.REGION)}
    }

End Module
