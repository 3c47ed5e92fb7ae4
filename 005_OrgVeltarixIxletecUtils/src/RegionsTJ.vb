''' <summary>
''' Holds the five TJ entries, keyed as "TJ-" plus a starred code. Their categories differ per entry
''' (capital territory, region, autonomous region, districts under republic administration), so
''' callers must read each entry's category.
''' </summary>
Public Module RegionsTJ

    Public ReadOnly IsoRegionsTJ As Dictionary(Of String, Region) = New Dictionary(Of String, Region) From {
        {"TJ-DU*", New Region("DU*", "Dushanbe", "TJ", ERegionCategory.CAPITAL_TERRITORY)},
        {"TJ-KT*", New Region("KT*", "Khatlon", "TJ", ERegionCategory.REGION)},
        {"TJ-GB*", New Region("GB*", "Kŭhistoni Badakhshon", "TJ", ERegionCategory.AUTONOMOUS_REGION)},
        {"TJ-SU*", New Region("SU*", "Sughd", "TJ", ERegionCategory.REGION)},
        {"TJ-RA*", New Region("RA*", "nohiyahoi tobei jumhurí", "TJ", ERegionCategory.DISTRICTS_UNDER_REPUBLIC_ADMINISTRATION)}
    }
End Module
