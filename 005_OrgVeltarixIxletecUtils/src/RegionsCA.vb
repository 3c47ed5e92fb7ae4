''' <summary>
''' Maps thirteen "CA-&lt;code&gt;" keys to Regions for country code CA. Ten are PROVINCE and three
''' are TERRITORY: Northwest Territories, Nunavut and Yukon.
''' </summary>
Public Module RegionsCA
    ''' <summary>
    ''' All codes are two letters without an asterisk, so "CA-QC" finds Quebec, while "ca-qc" misses
    ''' under the case-sensitive default comparer. Entries are listed by name, which places "CA-NT"
    ''' between "CA-NL" and "CA-NS"; this order does not affect lookups. A repeated key would throw
    ''' ArgumentException during initialization.
    ''' </summary>
    Public ReadOnly IsoRegionsCA As New Dictionary(Of String, Region) From {
        {"CA-AB", New Region("AB", "Alberta", "CA", ERegionCategory.PROVINCE)},
         {"CA-BC", New Region("BC", "British Columbia", "CA", ERegionCategory.PROVINCE)},
         {"CA-MB", New Region("MB", "Manitoba", "CA", ERegionCategory.PROVINCE)},
         {"CA-NB", New Region("NB", "New Brunswick", "CA", ERegionCategory.PROVINCE)},
         {"CA-NL", New Region("NL", "Newfoundland and Labrador", "CA", ERegionCategory.PROVINCE)},
         {"CA-NT", New Region("NT", "Northwest Territories", "CA", ERegionCategory.TERRITORY)},
         {"CA-NS", New Region("NS", "Nova Scotia", "CA", ERegionCategory.PROVINCE)},
         {"CA-NU", New Region("NU", "Nunavut", "CA", ERegionCategory.TERRITORY)},
         {"CA-ON", New Region("ON", "Ontario", "CA", ERegionCategory.PROVINCE)},
         {"CA-PE", New Region("PE", "Prince Edward Island", "CA", ERegionCategory.PROVINCE)},
         {"CA-QC", New Region("QC", "Quebec", "CA", ERegionCategory.PROVINCE)},
         {"CA-SK", New Region("SK", "Saskatchewan", "CA", ERegionCategory.PROVINCE)},
         {"CA-YT", New Region("YT", "Yukon", "CA", ERegionCategory.TERRITORY)}
        }
End Module
