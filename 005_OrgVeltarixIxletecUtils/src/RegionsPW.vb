''' <summary>
''' Maps "PW-" keys to Regions whose codes are three digits followed by an asterisk, and all sixteen
''' entries are STATE. The asterisk is part of both the key and the stored code, so "PW-150*"
''' returns Koror but "PW-150" is not found. The codes are strings, so "002*" and "2*" are different
''' keys, and numeric parsing of them fails because of the asterisk.
''' </summary>
Public Module RegionsPW
	Public ReadOnly IsoRegionsPW As New Dictionary(Of String, Region) From {{"PW-002*", New Region("002*", "Aimeliik", "PW", ERegionCategory.STATE)}, {"PW-004*", New Region("004*", "Airai", "PW", ERegionCategory.STATE)}, {"PW-010*", New Region("010*", "Angaur", "PW", ERegionCategory.STATE)}, {"PW-050*", New Region("050*", "Hatohobei", "PW", ERegionCategory.STATE)}, {"PW-100*", New Region("100*", "Kayangel", "PW", ERegionCategory.STATE)}, {"PW-150*", New Region("150*", "Koror", "PW", ERegionCategory.STATE)}, {"PW-212*", New Region("212*", "Melekeok", "PW", ERegionCategory.STATE)}, {"PW-214*", New Region("214*", "Ngaraard", "PW", ERegionCategory.STATE)}, {"PW-218*", New Region("218*", "Ngarchelong", "PW", ERegionCategory.STATE)}, {"PW-222*", New Region("222*", "Ngardmau", "PW", ERegionCategory.STATE)}, {"PW-224*", New Region("224*", "Ngatpang", "PW", ERegionCategory.STATE)}, {"PW-226*", New Region("226*", "Ngchesar", "PW", ERegionCategory.STATE)}, {"PW-227*", New Region("227*", "Ngeremlengui", "PW", ERegionCategory.STATE)}, {"PW-228*", New Region("228*", "Ngiwal", "PW", ERegionCategory.STATE)}, {"PW-350*", New Region("350*", "Peleliu", "PW", ERegionCategory.STATE)}, {"PW-370*", New Region("370*", "Sonsorol", "PW", ERegionCategory.STATE)}}
End Module
