''' <summary>
''' Maps "SD-" keys to the 18 SD Region records, all of category STATE, in an order that follows
''' neither code nor name.
''' </summary>
Public Module RegionsSD
    ''' <summary>
    ''' Lookup uses the dictionary's default comparer, which is ordinal and case-sensitive, and the
    ''' asterisk is part of every key. So "SD-KH*" returns Khartoum, while "sd-kh*" or "SD-KH"
    ''' misses: TryGetValue then returns False and the indexer throws KeyNotFoundException.
    ''' </summary>
    Public ReadOnly IsoRegionsSD As New Dictionary(Of String, Region) From
    {
        {"SD-RS*", New Region("RS*", "Red Sea", "SD", ERegionCategory.STATE)},
        {"SD-GZ*", New Region("GZ*", "Gezira", "SD", ERegionCategory.STATE)},
        {"SD-KH*", New Region("KH*", "Khartoum", "SD", ERegionCategory.STATE)},
        {"SD-GD*", New Region("GD*", "Gedaref", "SD", ERegionCategory.STATE)},
        {"SD-NW*", New Region("NW*", "White Nile", "SD", ERegionCategory.STATE)},
        {"SD-NB*", New Region("NB*", "Blue Nile", "SD", ERegionCategory.STATE)},
        {"SD-NO*", New Region("NO*", "Northern", "SD", ERegionCategory.STATE)},
        {"SD-DC*", New Region("DC*", "Central Darfur", "SD", ERegionCategory.STATE)},
        {"SD-DE*", New Region("DE*", "East Darfur", "SD", ERegionCategory.STATE)},
        {"SD-DW*", New Region("DW*", "West Darfur", "SD", ERegionCategory.STATE)},
        {"SD-GK*", New Region("GK*", "West Kordofan", "SD", ERegionCategory.STATE)},
        {"SD-DS*", New Region("DS*", "South Darfur", "SD", ERegionCategory.STATE)},
        {"SD-KS*", New Region("KS*", "South Kordofan", "SD", ERegionCategory.STATE)},
        {"SD-KA*", New Region("KA*", "Kassala", "SD", ERegionCategory.STATE)},
        {"SD-NR*", New Region("NR*", "River Nile", "SD", ERegionCategory.STATE)},
        {"SD-DN*", New Region("DN*", "North Darfur", "SD", ERegionCategory.STATE)},
        {"SD-KN*", New Region("KN*", "North Kordofan", "SD", ERegionCategory.STATE)},
        {"SD-SI*", New Region("SI*", "Sennar", "SD", ERegionCategory.STATE)}
    }
End Module
