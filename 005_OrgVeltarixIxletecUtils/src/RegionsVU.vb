''' <summary>
''' Maps each Vanuatu key, "VU-" plus the Region code such as "VU-MAP*", to a PROVINCE Region; every
''' code here ends in an asterisk, which lookups must include.
''' </summary>
Public Module RegionsVU
    Public ReadOnly IsoRegionsVU As New Dictionary(Of String, Region) From {
{"VU-MAP*", New Region("MAP*", "Malampa", "VU", ERegionCategory.PROVINCE)},
{"VU-PAM*", New Region("PAM*", "Pénama", "VU", ERegionCategory.PROVINCE)},
{"VU-SAM*", New Region("SAM*", "Sanma", "VU", ERegionCategory.PROVINCE)},
{"VU-SEE*", New Region("SEE*", "Shéfa", "VU", ERegionCategory.PROVINCE)},
{"VU-TAE*", New Region("TAE*", "Taféa", "VU", ERegionCategory.PROVINCE)},
{"VU-TOB*", New Region("TOB*", "Torba", "VU", ERegionCategory.PROVINCE)}
}
End Module
