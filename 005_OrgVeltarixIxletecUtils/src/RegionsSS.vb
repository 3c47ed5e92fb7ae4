''' <summary>
''' Maps each ISO-style key for the SS country code to a Region record for one of its ten states;
''' the table is built once, when the module is first used, and callers look entries up by the full
''' key.
''' </summary>
Public Module RegionsSS

    ''' <summary>
    ''' Each key is the country prefix, a hyphen and the Region's own code with its asterisk, so a
    ''' lookup must pass "SS-EC*"; "SS-EC" finds nothing because the default comparer matches
    ''' strings exactly.
    ''' </summary>
    Public ReadOnly IsoRegionsSS As Dictionary(Of String, Region) = New Dictionary(Of String, Region) From {
        {"SS-EC*", New Region("EC*", "Central Equatoria", "SS", ERegionCategory.STATE)},
        {"SS-EE*", New Region("EE*", "Eastern Equatoria", "SS", ERegionCategory.STATE)},
        {"SS-JG*", New Region("JG*", "Jonglei", "SS", ERegionCategory.STATE)},
        {"SS-LK*", New Region("LK*", "Lakes", "SS", ERegionCategory.STATE)},
        {"SS-BN*", New Region("BN*", "Northern Bahr el Ghazal", "SS", ERegionCategory.STATE)},
        {"SS-UY*", New Region("UY*", "Unity", "SS", ERegionCategory.STATE)},
        {"SS-NU*", New Region("NU*", "Upper Nile", "SS", ERegionCategory.STATE)},
        {"SS-WR*", New Region("WR*", "Warrap", "SS", ERegionCategory.STATE)},
        {"SS-BW*", New Region("BW*", "Western Bahr el Ghazal", "SS", ERegionCategory.STATE)},
        {"SS-EW*", New Region("EW*", "Western Equatoria", "SS", ERegionCategory.STATE)}
    }
End Module
