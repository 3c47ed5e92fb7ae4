''' <summary>
''' Maps the three Kiribati island groups to Regions of category GROUP_OF_ISLANDS.
''' </summary>
Public Module RegionsKI
    ''' <summary>
    ''' One-letter codes keep their asterisk, so a lookup must use "KI-G*", not "KI-G".
    ''' </summary>
    Public ReadOnly IsoRegionsKI As New Dictionary(Of String, Region) From {
            {"KI-G*", New Region("G*", "Gilbert Islands", "KI", ERegionCategory.GROUP_OF_ISLANDS)},
            {"KI-L*", New Region("L*", "Line Islands", "KI", ERegionCategory.GROUP_OF_ISLANDS)},
            {"KI-P*", New Region("P*", "Phoenix Islands", "KI", ERegionCategory.GROUP_OF_ISLANDS)}
                                                                   }
End Module
