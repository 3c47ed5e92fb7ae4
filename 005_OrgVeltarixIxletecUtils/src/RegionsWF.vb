''' <summary>
''' Maps "WF-" keys to ADMINISTRATIVE_PRECINCT regions; every code keeps its asterisk, so "WF-AL"
''' alone misses.
''' </summary>
Public Module RegionsWF
    Public ReadOnly IsoRegionsWF As New Dictionary(Of String, Region) From {
{"WF-AL*", New Region("AL*", "Alo", "WF", ERegionCategory.ADMINISTRATIVE_PRECINCT)},
{"WF-SG*", New Region("SG*", "Sigave", "WF", ERegionCategory.ADMINISTRATIVE_PRECINCT)},
{"WF-UV*", New Region("UV*", "Uvea", "WF", ERegionCategory.ADMINISTRATIVE_PRECINCT)}
}
End Module
