''' <summary>
''' Maps South African province keys to PROVINCE regions; codes are two or three letters, as in
''' "ZA-KZN".
''' </summary>
Public Module RegionsZA
    ''' <summary>
    ''' Only some codes carry the trailing asterisk: "ZA-NW", "ZA-FS", "ZA-KZN" and "ZA-GP" have
    ''' none, while "ZA-EC*" does. Each key must therefore be copied exactly.
    ''' </summary>
    Public ReadOnly IsoRegionsZA As New Dictionary(Of String, Region) From {
{"ZA-NW", New Region("NW", "North-West", "ZA", ERegionCategory.PROVINCE)},
{"ZA-EC*", New Region("EC*", "Eastern Cape", "ZA", ERegionCategory.PROVINCE)},
{"ZA-FS", New Region("FS", "Free State", "ZA", ERegionCategory.PROVINCE)},
{"ZA-KZN", New Region("KZN", "Kwazulu-Natal", "ZA", ERegionCategory.PROVINCE)},
{"ZA-GP", New Region("GP", "Gauteng", "ZA", ERegionCategory.PROVINCE)},
{"ZA-WC*", New Region("WC*", "Western Cape", "ZA", ERegionCategory.PROVINCE)},
{"ZA-NC*", New Region("NC*", "Northern Cape", "ZA", ERegionCategory.PROVINCE)},
{"ZA-LP*", New Region("LP*", "Limpopo", "ZA", ERegionCategory.PROVINCE)},
{"ZA-MP*", New Region("MP*", "Mpumalanga", "ZA", ERegionCategory.PROVINCE)}
}
End Module
