''' <summary>
''' Exposes the five TG regions as one shared table, each keyed as "TG-" plus a one-letter code with
''' its asterisk.
''' </summary>
Public Module RegionsTG

    Public ReadOnly IsoRegionsTG As Dictionary(Of String, Region) = New Dictionary(Of String, Region) From {
        {"TG-C*", New Region("C*", "Centrale", "TG", ERegionCategory.REGION)},
        {"TG-K*", New Region("K*", "Kara", "TG", ERegionCategory.REGION)},
        {"TG-M*", New Region("M*", "Maritime (Région)", "TG", ERegionCategory.REGION)},
        {"TG-P*", New Region("P*", "Plateaux", "TG", ERegionCategory.REGION)},
        {"TG-S*", New Region("S*", "Savanes", "TG", ERegionCategory.REGION)}
    }
End Module
