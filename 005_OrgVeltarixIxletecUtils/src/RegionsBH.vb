''' <summary>
''' Maps four keys of the form "BH-&lt;code&gt;" to GOVERNORATE Regions for country code BH.
''' </summary>
Public Module RegionsBH
    ''' <summary>
    ''' Every code ends in an asterisk, so a lookup needs the full "BH-13*"; "BH-13" is not a key.
    ''' </summary>
    Public ReadOnly IsoRegionsBH As New Dictionary(Of String, Region) From {
        {"BH-14*", New Region("14*", "Al Janūbīyah", "BH", ERegionCategory.GOVERNORATE)},
         {"BH-15*", New Region("15*", "Al Muḩarraq", "BH", ERegionCategory.GOVERNORATE)},
         {"BH-13*", New Region("13*", "Al ‘Āşimah", "BH", ERegionCategory.GOVERNORATE)},
         {"BH-17*", New Region("17*", "Ash Shamālīyah", "BH", ERegionCategory.GOVERNORATE)}
        }
End Module
