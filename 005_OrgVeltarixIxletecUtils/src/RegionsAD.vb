''' <summary>
''' Maps seven "AD-" keys to PARISH Regions; each key is "AD-" plus the Region's first argument,
''' trailing asterisk included, as in "AD-07*".
''' </summary>
Public Module RegionsAD

    Public ReadOnly IsoRegionsAD As New Dictionary(Of String, Region) From {
        {"AD-07*", New Region("07*", "Andorra la Vella", "AD", ERegionCategory.PARISH)},
        {"AD-02*", New Region("02*", "Canillo", "AD", ERegionCategory.PARISH)},
        {"AD-03*", New Region("03*", "Encamp", "AD", ERegionCategory.PARISH)},
        {"AD-08*", New Region("08*", "Escaldes-Engordany", "AD", ERegionCategory.PARISH)},
        {"AD-04*", New Region("04*", "La Massana", "AD", ERegionCategory.PARISH)},
        {"AD-05*", New Region("05*", "Ordino", "AD", ERegionCategory.PARISH)},
        {"AD-06*", New Region("06*", "Sant Julià de Lòria", "AD", ERegionCategory.PARISH)}
    }

End Module
