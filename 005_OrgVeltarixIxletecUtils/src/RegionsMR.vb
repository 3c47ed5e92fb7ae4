''' <summary>
''' Holds the shared lookup table of the 15 regions under country code "MR". Each is stored as a
''' Region of category REGION and keyed by "MR-" plus a two-digit code.
''' </summary>
Public Module RegionsMR

    ''' <summary>
    ''' Codes 01 through 15 each appear once, zero-padded, so "MR-01" returns Hodh ech Chargui while
    ''' "MR-1" finds nothing. Entries are listed by display name, which is why 07 Adrar comes first.
    ''' </summary>
    Public ReadOnly IsoRegionsMR As New Dictionary(Of String, Region) From
    {
        {"MR-07", New Region("07", "Adrar", "MR", ERegionCategory.REGION)},
        {"MR-03", New Region("03", "Assaba", "MR", ERegionCategory.REGION)},
        {"MR-05", New Region("05", "Brakna", "MR", ERegionCategory.REGION)},
        {"MR-08", New Region("08", "Dakhlet Nouâdhibou", "MR", ERegionCategory.REGION)},
        {"MR-04", New Region("04", "Gorgol", "MR", ERegionCategory.REGION)},
        {"MR-10", New Region("10", "Guidimaka", "MR", ERegionCategory.REGION)},
        {"MR-01", New Region("01", "Hodh ech Chargui", "MR", ERegionCategory.REGION)},
        {"MR-02", New Region("02", "Hodh el Gharbi", "MR", ERegionCategory.REGION)},
        {"MR-12", New Region("12", "Inchiri", "MR", ERegionCategory.REGION)},
        {"MR-14", New Region("14", "Nouakchott Nord", "MR", ERegionCategory.REGION)},
        {"MR-13", New Region("13", "Nouakchott Ouest", "MR", ERegionCategory.REGION)},
        {"MR-15", New Region("15", "Nouakchott Sud", "MR", ERegionCategory.REGION)},
        {"MR-09", New Region("09", "Tagant", "MR", ERegionCategory.REGION)},
        {"MR-11", New Region("11", "Tiris Zemmour", "MR", ERegionCategory.REGION)},
        {"MR-06", New Region("06", "Trarza", "MR", ERegionCategory.REGION)}
    }

End Module
