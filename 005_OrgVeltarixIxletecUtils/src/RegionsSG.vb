''' <summary>
''' Maps the keys "SG-01*" to "SG-05*" to the five SG Region records, all DISTRICT, in code order; a
''' lookup only hits if the asterisk is included.
''' </summary>
Public Module RegionsSG
    Public ReadOnly IsoRegionsSG As New Dictionary(Of String, Region) From
    {
        {"SG-01*", New Region("01*", "Central Singapore", "SG", ERegionCategory.DISTRICT)},
        {"SG-02*", New Region("02*", "North East", "SG", ERegionCategory.DISTRICT)},
        {"SG-03*", New Region("03*", "North West", "SG", ERegionCategory.DISTRICT)},
        {"SG-04*", New Region("04*", "South East", "SG", ERegionCategory.DISTRICT)},
        {"SG-05*", New Region("05*", "South West", "SG", ERegionCategory.DISTRICT)}
    }
End Module
