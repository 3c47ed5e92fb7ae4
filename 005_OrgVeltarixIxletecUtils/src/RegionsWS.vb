''' <summary>
''' Maps each Samoan key to a DISTRICT Region; the key is "WS-" followed by the Region's two-letter
''' code and an asterisk.
''' </summary>
Public Module RegionsWS
    ''' <summary>
    ''' Keys must match exactly, asterisk included: "WS-AL*" finds Aiga-i-le-Tai, while "WS-AL"
    ''' misses. The code "AL*" also appears in the WF table, and only the country prefix in the key
    ''' tells the two apart.
    ''' </summary>
    Public ReadOnly IsoRegionsWS As New Dictionary(Of String, Region) From {
{"WS-AA*", New Region("AA*", "A'ana", "WS", ERegionCategory.DISTRICT)},
{"WS-AL*", New Region("AL*", "Aiga-i-le-Tai", "WS", ERegionCategory.DISTRICT)},
{"WS-AT*", New Region("AT*", "Atua", "WS", ERegionCategory.DISTRICT)},
{"WS-FA*", New Region("FA*", "Fa'asaleleaga", "WS", ERegionCategory.DISTRICT)},
{"WS-GE*", New Region("GE*", "Gaga'emauga", "WS", ERegionCategory.DISTRICT)},
{"WS-GI*", New Region("GI*", "Gagaifomauga", "WS", ERegionCategory.DISTRICT)},
{"WS-PA*", New Region("PA*", "Palauli", "WS", ERegionCategory.DISTRICT)},
{"WS-SA*", New Region("SA*", "Satupa'itea", "WS", ERegionCategory.DISTRICT)},
{"WS-TU*", New Region("TU*", "Tuamasaga", "WS", ERegionCategory.DISTRICT)},
{"WS-VF*", New Region("VF*", "Va'a-o-Fonoti", "WS", ERegionCategory.DISTRICT)},
{"WS-VS*", New Region("VS*", "Vaisigano", "WS", ERegionCategory.DISTRICT)}
}
End Module
