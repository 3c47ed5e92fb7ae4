''' <summary>
''' Holds the five TO division entries, with codes kept as strings so the leading zero stays:
''' "TO-01*" is found, but "TO-1*" is not.
''' </summary>
Public Module RegionsTO

    Public ReadOnly IsoRegionsTO As Dictionary(Of String, Region) = New Dictionary(Of String, Region) From {
        {"TO-01*", New Region("01*", "'Eua", "TO", ERegionCategory.DIVISION)},
        {"TO-02*", New Region("02*", "Ha'apai", "TO", ERegionCategory.DIVISION)},
        {"TO-03*", New Region("03*", "Niuas", "TO", ERegionCategory.DIVISION)},
        {"TO-04*", New Region("04*", "Tongatapu", "TO", ERegionCategory.DIVISION)},
        {"TO-05*", New Region("05*", "Vava'u", "TO", ERegionCategory.DIVISION)}
    }
End Module
