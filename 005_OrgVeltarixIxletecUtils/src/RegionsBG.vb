''' <summary>
''' Builds a dictionary, once at module initialization, that maps keys such as "BG-16" to Region
''' objects for country code BG. Every entry uses category DISTRICT and a two-digit numeric code.
''' Each key is the country code, a hyphen, and the code passed as the Region's first argument.
''' </summary>
Public Module RegionsBG
    ''' <summary>
    ''' Lookups use the dictionary's default ordinal, case-sensitive comparer, so "BG-16" finds
    ''' Plovdiv, but "bg-16" and "BG-1" miss. TryGetValue returns False on a miss, while the indexer
    ''' throws KeyNotFoundException. Codes 01 to 28 each appear once and keep their leading zero.
    ''' Entries are listed by name rather than by code, so "BG-23" (Sofia) comes before "BG-22"
    ''' (Sofia (stolitsa)). The order has no effect on lookups. A repeated key would make
    ''' initialization throw.
    ''' </summary>
    Public ReadOnly IsoRegionsBG As New Dictionary(Of String, Region) From {
        {"BG-01", New Region("01", "Blagoevgrad", "BG", ERegionCategory.DISTRICT)},
         {"BG-02", New Region("02", "Burgas", "BG", ERegionCategory.DISTRICT)},
         {"BG-08", New Region("08", "Dobrich", "BG", ERegionCategory.DISTRICT)},
         {"BG-07", New Region("07", "Gabrovo", "BG", ERegionCategory.DISTRICT)},
         {"BG-26", New Region("26", "Haskovo", "BG", ERegionCategory.DISTRICT)},
         {"BG-09", New Region("09", "Kardzhali", "BG", ERegionCategory.DISTRICT)},
         {"BG-10", New Region("10", "Kyustendil", "BG", ERegionCategory.DISTRICT)},
         {"BG-11", New Region("11", "Lovech", "BG", ERegionCategory.DISTRICT)},
         {"BG-12", New Region("12", "Montana", "BG", ERegionCategory.DISTRICT)},
         {"BG-13", New Region("13", "Pazardzhik", "BG", ERegionCategory.DISTRICT)},
         {"BG-14", New Region("14", "Pernik", "BG", ERegionCategory.DISTRICT)},
         {"BG-15", New Region("15", "Pleven", "BG", ERegionCategory.DISTRICT)},
         {"BG-16", New Region("16", "Plovdiv", "BG", ERegionCategory.DISTRICT)},
         {"BG-17", New Region("17", "Razgrad", "BG", ERegionCategory.DISTRICT)},
         {"BG-18", New Region("18", "Ruse", "BG", ERegionCategory.DISTRICT)},
         {"BG-27", New Region("27", "Shumen", "BG", ERegionCategory.DISTRICT)},
         {"BG-19", New Region("19", "Silistra", "BG", ERegionCategory.DISTRICT)},
         {"BG-20", New Region("20", "Sliven", "BG", ERegionCategory.DISTRICT)},
         {"BG-21", New Region("21", "Smolyan", "BG", ERegionCategory.DISTRICT)},
         {"BG-23", New Region("23", "Sofia", "BG", ERegionCategory.DISTRICT)},
         {"BG-22", New Region("22", "Sofia (stolitsa)", "BG", ERegionCategory.DISTRICT)},
         {"BG-24", New Region("24", "Stara Zagora", "BG", ERegionCategory.DISTRICT)},
         {"BG-25", New Region("25", "Targovishte", "BG", ERegionCategory.DISTRICT)},
         {"BG-03", New Region("03", "Varna", "BG", ERegionCategory.DISTRICT)},
         {"BG-04", New Region("04", "Veliko Tarnovo", "BG", ERegionCategory.DISTRICT)},
         {"BG-05", New Region("05", "Vidin", "BG", ERegionCategory.DISTRICT)},
         {"BG-06", New Region("06", "Vratsa", "BG", ERegionCategory.DISTRICT)},
         {"BG-28", New Region("28", "Yambol", "BG", ERegionCategory.DISTRICT)}
        }
End Module
