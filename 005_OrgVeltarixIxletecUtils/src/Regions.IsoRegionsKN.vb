''' <summary>
''' Builds a lookup table of Saint Kitts and Nevis subdivisions. Each key is "KN-" followed by the
''' same code passed as the first Region argument, asterisk included, so "KN-01*" finds Christ
''' Church Nichola Town while "KN-01" finds nothing. The table holds two STATE entries and fourteen
''' PARISH entries in one flat dictionary, with no link stored between them. Keys are case-sensitive
''' under the default string comparer. A repeated key would throw an ArgumentException while the
''' module initializes.
''' </summary>
Public Module RegionsKN
    Public ReadOnly IsoRegionsKN As New Dictionary(Of String, Region) From {
        {"KN-01*", New Region("01*", "Christ Church Nichola Town", "KN", ERegionCategory.PARISH)},
        {"KN-N", New Region("N", "Nevis", "KN", ERegionCategory.STATE)},
        {"KN-02*", New Region("02*", "Saint Anne Sandy Point", "KN", ERegionCategory.PARISH)},
        {"KN-03*", New Region("03*", "Saint George Basseterre", "KN", ERegionCategory.PARISH)},
        {"KN-04*", New Region("04*", "Saint George Gingerland", "KN", ERegionCategory.PARISH)},
        {"KN-05*", New Region("05*", "Saint James Windward", "KN", ERegionCategory.PARISH)},
        {"KN-06*", New Region("06*", "Saint John Capisterre", "KN", ERegionCategory.PARISH)},
        {"KN-07*", New Region("07*", "Saint John Figtree", "KN", ERegionCategory.PARISH)},
        {"KN-K", New Region("K", "Saint Kitts", "KN", ERegionCategory.STATE)},
        {"KN-08*", New Region("08*", "Saint Mary Cayon", "KN", ERegionCategory.PARISH)},
        {"KN-09*", New Region("09*", "Saint Paul Capisterre", "KN", ERegionCategory.PARISH)},
        {"KN-10*", New Region("10*", "Saint Paul Charlestown", "KN", ERegionCategory.PARISH)},
        {"KN-11*", New Region("11*", "Saint Peter Basseterre", "KN", ERegionCategory.PARISH)},
        {"KN-12*", New Region("12*", "Saint Thomas Lowland", "KN", ERegionCategory.PARISH)},
        {"KN-13*", New Region("13*", "Saint Thomas Middle Island", "KN", ERegionCategory.PARISH)},
        {"KN-15*", New Region("15*", "Trinity Palmetto Point", "KN", ERegionCategory.PARISH)}
    }
End Module
