''' <summary>
''' Exposes the six TM entries, keyed by "TM-" plus a one-letter starred code. Five are REGION,
''' while "TM-S*" is the one CITY.
''' </summary>
Public Module RegionsTM

    Public ReadOnly IsoRegionsTM As Dictionary(Of String, Region) = New Dictionary(Of String, Region) From {
        {"TM-A*", New Region("A*", "Ahal", "TM", ERegionCategory.REGION)},
        {"TM-S*", New Region("S*", "Aşgabat", "TM", ERegionCategory.CITY)},
        {"TM-B*", New Region("B*", "Balkan", "TM", ERegionCategory.REGION)},
        {"TM-D*", New Region("D*", "Daşoguz", "TM", ERegionCategory.REGION)},
        {"TM-L*", New Region("L*", "Lebap", "TM", ERegionCategory.REGION)},
        {"TM-M*", New Region("M*", "Mary", "TM", ERegionCategory.REGION)}
    }
End Module
