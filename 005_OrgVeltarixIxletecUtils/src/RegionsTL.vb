''' <summary>
''' Maps "TL-" keys to Region records for thirteen TL subdivisions, built once on first use of the
''' module.
''' </summary>
Public Module RegionsTL

    ''' <summary>
    ''' Every code keeps its asterisk, as in "TL-DI*". Twelve entries are MUNICIPALITY, and "TL-OE*"
    ''' is the one SPECIAL_ADMINISTRATIVE_REGION, so filtering by category separates it from the
    ''' rest. The key always equals "TL-" plus the Region's code, which keeps key and record
    ''' consistent when adding entries.
    ''' </summary>
    Public ReadOnly IsoRegionsTL As Dictionary(Of String, Region) = New Dictionary(Of String, Region) From {
        {"TL-AL*", New Region("AL*", "Aileu", "TL", ERegionCategory.MUNICIPALITY)},
        {"TL-AN*", New Region("AN*", "Ainaro", "TL", ERegionCategory.MUNICIPALITY)},
        {"TL-BA*", New Region("BA*", "Baucau", "TL", ERegionCategory.MUNICIPALITY)},
        {"TL-BO*", New Region("BO*", "Bobonaro", "TL", ERegionCategory.MUNICIPALITY)},
        {"TL-CO*", New Region("CO*", "Cova Lima", "TL", ERegionCategory.MUNICIPALITY)},
        {"TL-DI*", New Region("DI*", "Díli", "TL", ERegionCategory.MUNICIPALITY)},
        {"TL-ER*", New Region("ER*", "Ermera", "TL", ERegionCategory.MUNICIPALITY)},
        {"TL-LA*", New Region("LA*", "Lautein", "TL", ERegionCategory.MUNICIPALITY)},
        {"TL-LI*", New Region("LI*", "Likisá", "TL", ERegionCategory.MUNICIPALITY)},
        {"TL-MT*", New Region("MT*", "Manatuto", "TL", ERegionCategory.MUNICIPALITY)},
        {"TL-MF*", New Region("MF*", "Manufahi", "TL", ERegionCategory.MUNICIPALITY)},
        {"TL-OE*", New Region("OE*", "Oekusi-Ambenu", "TL", ERegionCategory.SPECIAL_ADMINISTRATIVE_REGION)},
        {"TL-VI*", New Region("VI*", "Vikeke", "TL", ERegionCategory.MUNICIPALITY)}
    }
End Module
