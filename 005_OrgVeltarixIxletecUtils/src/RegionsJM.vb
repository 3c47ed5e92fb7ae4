''' <summary>
''' Holds a fixed lookup table of the fourteen Jamaican parishes. Each key is the country code, a
''' hyphen and a subdivision code, and each value is a Region carrying that same code, the parish
''' name, the country code and the PARISH category.
''' </summary>
Public Module RegionsJM
    ''' <summary>
    ''' Each key is "JM-" plus the Region's own code, so "JM-01" finds Kingston. Keys match exactly
    ''' and case-sensitively, so "jm-01" or "JM-1" miss. ReadOnly only fixes the field's reference:
    ''' callers can still add or remove entries, and every user shares those changes.
    ''' </summary>
    Public ReadOnly IsoRegionsJM As New Dictionary(Of String, Region) From {
            {"JM-13", New Region("13", "Clarendon", "JM", ERegionCategory.PARISH)},
            {"JM-09", New Region("09", "Hanover", "JM", ERegionCategory.PARISH)},
            {"JM-01", New Region("01", "Kingston", "JM", ERegionCategory.PARISH)},
            {"JM-12", New Region("12", "Manchester", "JM", ERegionCategory.PARISH)},
            {"JM-04", New Region("04", "Portland", "JM", ERegionCategory.PARISH)},
            {"JM-02", New Region("02", "Saint Andrew", "JM", ERegionCategory.PARISH)},
            {"JM-06", New Region("06", "Saint Ann", "JM", ERegionCategory.PARISH)},
            {"JM-14", New Region("14", "Saint Catherine", "JM", ERegionCategory.PARISH)},
            {"JM-11", New Region("11", "Saint Elizabeth", "JM", ERegionCategory.PARISH)},
            {"JM-08", New Region("08", "Saint James", "JM", ERegionCategory.PARISH)},
            {"JM-05", New Region("05", "Saint Mary", "JM", ERegionCategory.PARISH)},
            {"JM-03", New Region("03", "Saint Thomas", "JM", ERegionCategory.PARISH)},
            {"JM-07", New Region("07", "Trelawny", "JM", ERegionCategory.PARISH)},
            {"JM-10", New Region("10", "Westmoreland", "JM", ERegionCategory.PARISH)}
                                                                   }
End Module
