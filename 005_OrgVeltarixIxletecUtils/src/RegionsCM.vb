''' <summary>
''' Maps Cameroonian subdivision keys such as "CM-LT" to Region objects, all ten categorized as
''' REGION with country "CM". Codes are plain two-letter strings without asterisks, and names are
''' given in English, so "CM-OU" yields "West".
''' </summary>
Public Module RegionsCM
 ' Source: https://en.wikipedia.org/wiki/ISO_3166-2:CM
    Public ReadOnly IsoRegionsCM As New Dictionary(Of String, Region) From {
 {"CM-AD", New Region("AD", "Adamaoua", "CM", ERegionCategory.REGION)},
 {"CM-CE", New Region("CE", "Centre", "CM", ERegionCategory.REGION)},
 {"CM-ES", New Region("ES", "East", "CM", ERegionCategory.REGION)},
 {"CM-EN", New Region("EN", "Far North", "CM", ERegionCategory.REGION)},
 {"CM-LT", New Region("LT", "Littoral", "CM", ERegionCategory.REGION)},
 {"CM-NO", New Region("NO", "North", "CM", ERegionCategory.REGION)},
 {"CM-NW", New Region("NW", "North-West", "CM", ERegionCategory.REGION)},
 {"CM-OU", New Region("OU", "West", "CM", ERegionCategory.REGION)},
 {"CM-SU", New Region("SU", "South", "CM", ERegionCategory.REGION)},
 {"CM-SW", New Region("SW", "South-West", "CM", ERegionCategory.REGION)}
}
End Module
