''' <summary>
''' Maps each key to a Region built from the same parts: "PS-GZA*" holds code "GZA*" with country
''' "PS". All sixteen entries are GOVERNORATE. The collection initializer calls Add for each pair,
''' so a repeated key would throw when the module is first initialised. Reading a missing key
''' through the indexer throws KeyNotFoundException, while TryGetValue returns False instead.
''' Suffixes with and without a trailing asterisk are distinct keys.
''' </summary>
Public Module RegionsPS
	Public ReadOnly IsoRegionsPS As New Dictionary(Of String, Region) From {{"PS-HBN", New Region("HBN", "Hebron", "PS", ERegionCategory.GOVERNORATE)}, {"PS-JEM", New Region("JEM", "Jerusalem", "PS", ERegionCategory.GOVERNORATE)}, {"PS-JRH", New Region("JRH", "Jericho and Al Aghwar", "PS", ERegionCategory.GOVERNORATE)}, {"PS-BTH", New Region("BTH", "Bethlehem", "PS", ERegionCategory.GOVERNORATE)}, {"PS-DEB", New Region("DEB", "Deir El Balah", "PS", ERegionCategory.GOVERNORATE)}, {"PS-GZA*", New Region("GZA*", "Gaza", "PS", ERegionCategory.GOVERNORATE)}, {"PS-JEN", New Region("JEN", "Jenin", "PS", ERegionCategory.GOVERNORATE)}, {"PS-KYS", New Region("KYS", "Khan Yunis", "PS", ERegionCategory.GOVERNORATE)}, {"PS-NBS", New Region("NBS", "Nablus", "PS", ERegionCategory.GOVERNORATE)}, {"PS-NGZ", New Region("NGZ", "North Gaza", "PS", ERegionCategory.GOVERNORATE)}, {"PS-QQA", New Region("QQA", "Qalqilya", "PS", ERegionCategory.GOVERNORATE)}, {"PS-RFH", New Region("RFH", "Rafah", "PS", ERegionCategory.GOVERNORATE)}, {"PS-RBH*", New Region("RBH*", "Ramallah", "PS", ERegionCategory.GOVERNORATE)}, {"PS-SLT", New Region("SLT", "Salfit", "PS", ERegionCategory.GOVERNORATE)}, {"PS-TBS", New Region("TBS", "Tubas", "PS", ERegionCategory.GOVERNORATE)}, {"PS-TKM", New Region("TKM", "Tulkarm", "PS", ERegionCategory.GOVERNORATE)}}
End Module
