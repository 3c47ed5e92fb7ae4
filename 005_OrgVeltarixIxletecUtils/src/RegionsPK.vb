''' <summary>
''' Maps keys made of the country code, a hyphen and the region code to Region values. Lookups use
''' the default ordinal, case-sensitive string comparer and need an exact match, so "PK-GB" misses
''' while "PK-GB*" hits.
''' </summary>
Public Module RegionsPK
	Public ReadOnly IsoRegionsPK As New Dictionary(Of String, Region) From {{"PK-JK", New Region("JK", "Azad Jammu and Kashmir", "PK", ERegionCategory.PAKISTAN_ADMINISTERED_AREA)}, {"PK-BA", New Region("BA", "Balochistan", "PK", ERegionCategory.PROVINCE)}, {"PK-GB*", New Region("GB*", "Gilgit-Baltistan", "PK", ERegionCategory.PAKISTAN_ADMINISTERED_AREA)}, {"PK-IS", New Region("IS", "Islamabad", "PK", ERegionCategory.FEDERAL_CAPITAL_TERRITORY)}, {"PK-KP*", New Region("KP*", "Khyber Pakhtunkhwa", "PK", ERegionCategory.PROVINCE)}, {"PK-PB", New Region("PB", "Punjab", "PK", ERegionCategory.PROVINCE)}, {"PK-SD", New Region("SD", "Sindh", "PK", ERegionCategory.PROVINCE)}}
End Module
