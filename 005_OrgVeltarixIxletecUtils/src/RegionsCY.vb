''' <summary>
''' Maps Cypriot subdivision keys to six DISTRICT Regions keyed by two-digit, zero-padded numbers,
''' so "CY-01" finds Lefkosia and "CY-1" finds nothing.
''' </summary>
Public Module RegionsCY
 ' Source: https://en.wikipedia.org/wiki/ISO_3166-2:CY
    Public ReadOnly IsoRegionsCY As New Dictionary(Of String, Region) From {
 {"CY-04", New Region("04", "Ammochostos", "CY", ERegionCategory.DISTRICT)},
 {"CY-05", New Region("05", "Baf", "CY", ERegionCategory.DISTRICT)},
 {"CY-06", New Region("06", "Girne", "CY", ERegionCategory.DISTRICT)},
 {"CY-03", New Region("03", "Larnaka", "CY", ERegionCategory.DISTRICT)},
 {"CY-01", New Region("01", "Lefkosia", "CY", ERegionCategory.DISTRICT)},
 {"CY-02", New Region("02", "Lemesos", "CY", ERegionCategory.DISTRICT)}
}
End Module
