''' <summary>
''' Holds the 25 SC Region records, all DISTRICT, each reachable by a key built from "SC-" and its
''' code, trailing asterisk included. The key suffix always equals the code passed to the Region
''' constructor, so a key can be rebuilt as country + "-" + code from the same two strings.
''' </summary>
Public Module RegionsSC
    ''' <summary>
    ''' Codes 01* to 25* each appear once, and rows follow name order, which is why 16*, 24* and 25*
    ''' sit out of numeric order. The collection initializer calls Add, so a repeated key would
    ''' throw ArgumentException while the module initializes and fail every later access to it.
    ''' ReadOnly only fixes the reference, so entries can still be added or removed at run time.
    ''' </summary>
    Public ReadOnly IsoRegionsSC As New Dictionary(Of String, Region) From
    {
        {"SC-02*", New Region("02*", "Anse Boileau", "SC", ERegionCategory.DISTRICT)},
        {"SC-03*", New Region("03*", "Anse Etoile", "SC", ERegionCategory.DISTRICT)},
        {"SC-05*", New Region("05*", "Anse Royale", "SC", ERegionCategory.DISTRICT)},
        {"SC-01*", New Region("01*", "Anse aux Pins", "SC", ERegionCategory.DISTRICT)},
        {"SC-04*", New Region("04*", "Au Cap", "SC", ERegionCategory.DISTRICT)},
        {"SC-06*", New Region("06*", "Baie Lazare", "SC", ERegionCategory.DISTRICT)},
        {"SC-07*", New Region("07*", "Baie Sainte Anne", "SC", ERegionCategory.DISTRICT)},
        {"SC-08*", New Region("08*", "Beau Vallon", "SC", ERegionCategory.DISTRICT)},
        {"SC-09*", New Region("09*", "Bel Air", "SC", ERegionCategory.DISTRICT)},
        {"SC-10*", New Region("10*", "Bel Ombre", "SC", ERegionCategory.DISTRICT)},
        {"SC-11*", New Region("11*", "Cascade", "SC", ERegionCategory.DISTRICT)},
        {"SC-16*", New Region("16*", "English River", "SC", ERegionCategory.DISTRICT)},
        {"SC-12*", New Region("12*", "Glacis", "SC", ERegionCategory.DISTRICT)},
        {"SC-13*", New Region("13*", "Grand Anse Mahe", "SC", ERegionCategory.DISTRICT)},
        {"SC-14*", New Region("14*", "Grand Anse Praslin", "SC", ERegionCategory.DISTRICT)},
        {"SC-15*", New Region("15*", "La Digue", "SC", ERegionCategory.DISTRICT)},
        {"SC-24*", New Region("24*", "Les Mamelles", "SC", ERegionCategory.DISTRICT)},
        {"SC-17*", New Region("17*", "Mont Buxton", "SC", ERegionCategory.DISTRICT)},
        {"SC-18*", New Region("18*", "Mont Fleuri", "SC", ERegionCategory.DISTRICT)},
        {"SC-19*", New Region("19*", "Plaisance", "SC", ERegionCategory.DISTRICT)},
        {"SC-20*", New Region("20*", "Pointe Larue", "SC", ERegionCategory.DISTRICT)},
        {"SC-21*", New Region("21*", "Port Glaud", "SC", ERegionCategory.DISTRICT)},
        {"SC-25*", New Region("25*", "Roche Caiman", "SC", ERegionCategory.DISTRICT)},
        {"SC-22*", New Region("22*", "Saint Louis", "SC", ERegionCategory.DISTRICT)},
        {"SC-23*", New Region("23*", "Takamaka", "SC", ERegionCategory.DISTRICT)}
    }
End Module
