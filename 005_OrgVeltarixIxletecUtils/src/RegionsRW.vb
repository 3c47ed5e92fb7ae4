''' <summary>
''' Maps each RW key, the country code, a hyphen and the Region's asterisked code, to its Region;
''' four entries are PROVINCE and one is CITY.
''' </summary>
Public Module RegionsRW
    Public ReadOnly IsoRegionsRW As New Dictionary(Of String, Region) From
    {
        {"RW-03*", New Region("03*", "Northern", "RW", ERegionCategory.PROVINCE)},
        {"RW-05*", New Region("05*", "Southern", "RW", ERegionCategory.PROVINCE)},
        {"RW-01*", New Region("01*", "City of Kigali", "RW", ERegionCategory.CITY)},
        {"RW-02*", New Region("02*", "Eastern", "RW", ERegionCategory.PROVINCE)},
        {"RW-04*", New Region("04*", "Western", "RW", ERegionCategory.PROVINCE)}
    }
End Module
