''' <summary>
''' Holds the shared table of six "MG" provinces, keyed by "MG-" plus a one-letter code with no
''' trailing asterisk, so "MG-T" returns Antananarivo.
''' </summary>
Public Module RegionsMG

    Public ReadOnly IsoRegionsMG As New Dictionary(Of String, Region) From
    {
        {"MG-T", New Region("T", "Antananarivo", "MG", ERegionCategory.PROVINCE)},
        {"MG-D", New Region("D", "Antsiranana", "MG", ERegionCategory.PROVINCE)},
        {"MG-F", New Region("F", "Fianarantsoa", "MG", ERegionCategory.PROVINCE)},
        {"MG-M", New Region("M", "Mahajanga", "MG", ERegionCategory.PROVINCE)},
        {"MG-A", New Region("A", "Toamasina", "MG", ERegionCategory.PROVINCE)},
        {"MG-U", New Region("U", "Toliara", "MG", ERegionCategory.PROVINCE)}
    }

End Module
