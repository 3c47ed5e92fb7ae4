''' <summary>
''' Maps Grenada's (country code "GD") subdivision keys to Region values, each built from a code, a
''' name, the country code and a category.
''' </summary>
Public Module RegionsGD

    ''' <summary>
    ''' Each key is "GD-" followed by the entry's own code with its asterisk kept, so "GD-10*" finds
    ''' code "10*".
    ''' </summary>
    Public ReadOnly IsoRegionsGD As New Dictionary(Of String, Region) From {
        {"GD-01*", New Region("01*", "Saint Andrew", "GD", ERegionCategory.PARISH)},
        {"GD-02*", New Region("02*", "Saint David", "GD", ERegionCategory.PARISH)},
        {"GD-03*", New Region("03*", "Saint George", "GD", ERegionCategory.PARISH)},
        {"GD-04*", New Region("04*", "Saint John", "GD", ERegionCategory.PARISH)},
        {"GD-05*", New Region("05*", "Saint Mark", "GD", ERegionCategory.PARISH)},
        {"GD-06*", New Region("06*", "Saint Patrick", "GD", ERegionCategory.PARISH)},
        {"GD-10*", New Region("10*", "Southern Grenadine Islands", "GD", ERegionCategory.DEPENDENCY)}}
End Module
