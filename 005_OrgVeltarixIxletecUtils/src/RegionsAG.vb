''' <summary>
''' Maps eight "AG-" keys to Regions of two categories: 10* and 11* are DEPENDENCY and the six codes
''' 03* to 08* are PARISH. Each key repeats the first Region argument after "AG-", asterisk
''' included.
''' </summary>
Public Module RegionsAG

    Public ReadOnly IsoRegionsAG As New Dictionary(Of String, Region) From {
        {"AG-10*", New Region("10*", "Barbuda", "AG", ERegionCategory.DEPENDENCY)},
        {"AG-11*", New Region("11*", "Redonda", "AG", ERegionCategory.DEPENDENCY)},
        {"AG-03*", New Region("03*", "Saint George", "AG", ERegionCategory.PARISH)},
        {"AG-04*", New Region("04*", "Saint John", "AG", ERegionCategory.PARISH)},
        {"AG-05*", New Region("05*", "Saint Mary", "AG", ERegionCategory.PARISH)},
        {"AG-06*", New Region("06*", "Saint Paul", "AG", ERegionCategory.PARISH)},
        {"AG-07*", New Region("07*", "Saint Peter", "AG", ERegionCategory.PARISH)},
        {"AG-08*", New Region("08*", "Saint Philip", "AG", ERegionCategory.PARISH)}
    }

End Module
