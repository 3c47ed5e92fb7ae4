''' <summary>
''' Maps six "BZ-&lt;code&gt;" keys to DISTRICT Regions for country code BZ.
''' </summary>
Public Module RegionsBZ
    ''' <summary>
    ''' Codes are two or three letters with no asterisk, so Corozal is "BZ-CZL" and Toledo is
    ''' "BZ-TOL". "BZ-CZ" is not a key.
    ''' </summary>
    Public ReadOnly IsoRegionsBZ As New Dictionary(Of String, Region) From {
        {"BZ-BZ", New Region("BZ", "Belize", "BZ", ERegionCategory.DISTRICT)},
         {"BZ-CY", New Region("CY", "Cayo", "BZ", ERegionCategory.DISTRICT)},
         {"BZ-CZL", New Region("CZL", "Corozal", "BZ", ERegionCategory.DISTRICT)},
         {"BZ-OW", New Region("OW", "Orange Walk", "BZ", ERegionCategory.DISTRICT)},
         {"BZ-SC", New Region("SC", "Stann Creek", "BZ", ERegionCategory.DISTRICT)},
         {"BZ-TOL", New Region("TOL", "Toledo", "BZ", ERegionCategory.DISTRICT)}
        }
End Module
