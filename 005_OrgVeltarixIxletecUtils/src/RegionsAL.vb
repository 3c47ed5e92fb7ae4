''' <summary>
''' Maps twelve "AL-" keys, codes 01 through 12 with no asterisk, to COUNTY Regions.
''' </summary>
Public Module RegionsAL

    ''' <summary>
    ''' Entries run alphabetically by name, which is why 09 sits between 01 and 02; each key is
    ''' "AL-" plus the Region's first argument, so edit both together, and a repeated key makes the
    ''' initializer's Add throw when the module is first used.
    ''' </summary>
    Public ReadOnly IsoRegionsAL As New Dictionary(Of String, Region) From {
        {"AL-01", New Region("01", "Berat", "AL", ERegionCategory.COUNTY)},
        {"AL-09", New Region("09", "Dibër", "AL", ERegionCategory.COUNTY)},
        {"AL-02", New Region("02", "Durrës", "AL", ERegionCategory.COUNTY)},
        {"AL-03", New Region("03", "Elbasan", "AL", ERegionCategory.COUNTY)},
        {"AL-04", New Region("04", "Fier", "AL", ERegionCategory.COUNTY)},
        {"AL-05", New Region("05", "Gjirokastër", "AL", ERegionCategory.COUNTY)},
        {"AL-06", New Region("06", "Korçë", "AL", ERegionCategory.COUNTY)},
        {"AL-07", New Region("07", "Kukës", "AL", ERegionCategory.COUNTY)},
        {"AL-08", New Region("08", "Lezhë", "AL", ERegionCategory.COUNTY)},
        {"AL-10", New Region("10", "Shkodër", "AL", ERegionCategory.COUNTY)},
        {"AL-11", New Region("11", "Tiranë", "AL", ERegionCategory.COUNTY)},
        {"AL-12", New Region("12", "Vlorë", "AL", ERegionCategory.COUNTY)}
    }

End Module
