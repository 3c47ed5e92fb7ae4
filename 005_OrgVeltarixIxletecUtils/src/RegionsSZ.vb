''' <summary>
''' Holds the four SZ entries, all with the REGION category, keyed as "SZ-" plus the Region code
''' with its asterisk.
''' </summary>
Public Module RegionsSZ

    Public ReadOnly IsoRegionsSZ As Dictionary(Of String, Region) = New Dictionary(Of String, Region) From {
        {"SZ-HH*", New Region("HH*", "Hhohho", "SZ", ERegionCategory.REGION)},
        {"SZ-LU*", New Region("LU*", "Lubombo", "SZ", ERegionCategory.REGION)},
        {"SZ-MA*", New Region("MA*", "Manzini", "SZ", ERegionCategory.REGION)},
        {"SZ-SH*", New Region("SH*", "Shiselweni", "SZ", ERegionCategory.REGION)}
    }
End Module
