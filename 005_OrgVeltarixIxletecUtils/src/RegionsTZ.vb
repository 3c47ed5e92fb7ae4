''' <summary>
''' Maps Tanzania's regions to Region values, with all 31 entries in category REGION and keyed by
''' "TZ-" plus a two-digit code string. The codes are strings, so the leading zero matters: "TZ-01"
''' finds Arusha, while "TZ-1" finds nothing. Codes 26 through 30 carry a trailing asterisk in both
''' the key and the Region ("TZ-27*" for Geita), but 31 does not, so a caller that builds keys from
''' numbers must append the asterisk for exactly those codes. Entries are listed by name rather than
''' by code, so 19 Coast follows 01 Arusha, and callers needing code order should sort explicitly.
''' </summary>
Public Module RegionsTZ
    'http://www.geonames.org
    Public ReadOnly IsoRegionsTZ As Dictionary(Of String, Region) = New Dictionary(Of String, Region) From {
        {"TZ-01", New Region("01", "Arusha", "TZ", ERegionCategory.REGION)},
        {"TZ-19", New Region("19", "Coast", "TZ", ERegionCategory.REGION)},
        {"TZ-02", New Region("02", "Dar es Salaam", "TZ", ERegionCategory.REGION)},
        {"TZ-03", New Region("03", "Dodoma", "TZ", ERegionCategory.REGION)},
        {"TZ-27*", New Region("27*", "Geita", "TZ", ERegionCategory.REGION)},
        {"TZ-04", New Region("04", "Iringa", "TZ", ERegionCategory.REGION)},
        {"TZ-05", New Region("05", "Kagera", "TZ", ERegionCategory.REGION)},
        {"TZ-06", New Region("06", "Pemba North", "TZ", ERegionCategory.REGION)},
        {"TZ-07", New Region("07", "Zanzibar North", "TZ", ERegionCategory.REGION)},
        {"TZ-28*", New Region("28*", "Katavi", "TZ", ERegionCategory.REGION)},
        {"TZ-08", New Region("08", "Kigoma", "TZ", ERegionCategory.REGION)},
        {"TZ-09", New Region("09", "Kilimanjaro", "TZ", ERegionCategory.REGION)},
        {"TZ-10", New Region("10", "Pemba South", "TZ", ERegionCategory.REGION)},
        {"TZ-11", New Region("11", "Zanzibar South", "TZ", ERegionCategory.REGION)},
        {"TZ-12", New Region("12", "Lindi", "TZ", ERegionCategory.REGION)},
        {"TZ-26*", New Region("26*", "Manyara", "TZ", ERegionCategory.REGION)},
        {"TZ-13", New Region("13", "Mara", "TZ", ERegionCategory.REGION)},
        {"TZ-14", New Region("14", "Mbeya", "TZ", ERegionCategory.REGION)},
        {"TZ-15", New Region("15", "Zanzibar West", "TZ", ERegionCategory.REGION)},
        {"TZ-16", New Region("16", "Morogoro", "TZ", ERegionCategory.REGION)},
        {"TZ-17", New Region("17", "Mtwara", "TZ", ERegionCategory.REGION)},
        {"TZ-18", New Region("18", "Mwanza", "TZ", ERegionCategory.REGION)},
        {"TZ-29*", New Region("29*", "Njombe", "TZ", ERegionCategory.REGION)},
        {"TZ-20", New Region("20", "Rukwa", "TZ", ERegionCategory.REGION)},
        {"TZ-21", New Region("21", "Ruvuma", "TZ", ERegionCategory.REGION)},
        {"TZ-22", New Region("22", "Shinyanga", "TZ", ERegionCategory.REGION)},
        {"TZ-30*", New Region("30*", "Simiyu", "TZ", ERegionCategory.REGION)},
        {"TZ-23", New Region("23", "Singida", "TZ", ERegionCategory.REGION)},
        {"TZ-31", New Region("31", "Songwe", "TZ", ERegionCategory.REGION)},
        {"TZ-24", New Region("24", "Tabora", "TZ", ERegionCategory.REGION)},
        {"TZ-25", New Region("25", "Tanga", "TZ", ERegionCategory.REGION)}
    }

End Module
