''' <summary>
''' Maps keys of the form "UM-" plus a numeric code to Region objects for nine United States Minor
''' Outlying Islands entries. Each Region is built from the code after the hyphen, the island name,
''' "UM" and the ISLANDS_GROUPS_OF_ISLANDS category. For example, looking up "UM-86" returns the
''' Region whose code is "86".
''' </summary>
Public Module RegionsUM
Public ReadOnly IsoRegionsUM As New Dictionary(Of String, Region) From {{"UM-81", New Region("81", "Baker Island", "UM", ERegionCategory.ISLANDS_GROUPS_OF_ISLANDS)}, {"UM-84", New Region("84", "Howland Island", "UM", ERegionCategory.ISLANDS_GROUPS_OF_ISLANDS)}, {"UM-86", New Region("86", "Jarvis Island", "UM", ERegionCategory.ISLANDS_GROUPS_OF_ISLANDS)}, {"UM-67", New Region("67", "Johnston Atoll", "UM", ERegionCategory.ISLANDS_GROUPS_OF_ISLANDS)}, {"UM-89", New Region("89", "Kingman Reef", "UM", ERegionCategory.ISLANDS_GROUPS_OF_ISLANDS)}, {"UM-71", New Region("71", "Midway Islands", "UM", ERegionCategory.ISLANDS_GROUPS_OF_ISLANDS)}, {"UM-76", New Region("76", "Navassa Island", "UM", ERegionCategory.ISLANDS_GROUPS_OF_ISLANDS)}, {"UM-95", New Region("95", "Palmyra Atoll", "UM", ERegionCategory.ISLANDS_GROUPS_OF_ISLANDS)}, {"UM-79", New Region("79", "Wake Island", "UM", ERegionCategory.ISLANDS_GROUPS_OF_ISLANDS)}}
End Module
