''' <summary>
''' Eleven COMMUNE entries with codes "01*" through "11*", one per number. Code order and name
''' order agree here.
''' </summary>
Public Module RegionsLI
    ''' <summary>
    ''' Maps each key, "LI-" followed by the region's own code, to one Liechtenstein commune Region,
    ''' built once per process. Keys compare ordinally and keep the asterisk, so "LI-01" or "li-01*"
    ''' finds nothing; ReadOnly fixes only the field, so entries can still be added or removed.
    ''' </summary>
    Public ReadOnly IsoRegionsLI As New Dictionary(Of String, Region) From {
        {"LI-01*", New Region("01*", "Balzers", "LI", ERegionCategory.COMMUNE)},
        {"LI-02*", New Region("02*", "Eschen", "LI", ERegionCategory.COMMUNE)},
        {"LI-03*", New Region("03*", "Gamprin", "LI", ERegionCategory.COMMUNE)},
        {"LI-04*", New Region("04*", "Mauren", "LI", ERegionCategory.COMMUNE)},
        {"LI-05*", New Region("05*", "Planken", "LI", ERegionCategory.COMMUNE)},
        {"LI-06*", New Region("06*", "Ruggell", "LI", ERegionCategory.COMMUNE)},
        {"LI-07*", New Region("07*", "Schaan", "LI", ERegionCategory.COMMUNE)},
        {"LI-08*", New Region("08*", "Schellenberg", "LI", ERegionCategory.COMMUNE)},
        {"LI-09*", New Region("09*", "Triesen", "LI", ERegionCategory.COMMUNE)},
        {"LI-10*", New Region("10*", "Triesenberg", "LI", ERegionCategory.COMMUNE)},
        {"LI-11*", New Region("11*", "Vaduz", "LI", ERegionCategory.COMMUNE)}
    }
End Module
