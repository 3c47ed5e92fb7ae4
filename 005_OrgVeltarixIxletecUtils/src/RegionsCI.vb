''' <summary>
''' Maps Ivorian subdivision keys to Region objects in the same key-to-Region form as the other
''' region modules, here with 14 entries. Every key and short code ends in an asterisk, so a lookup
''' must include it: "CI-AB*" finds Abidjan but "CI-AB" does not. Abidjan and Yamoussoukro carry
''' AUTONOMOUS_DISTRICT, and the other twelve are DISTRICT.
''' </summary>
Public Module RegionsCI
 ' Source: https://en.wikipedia.org/wiki/ISO_3166-2:CI
    Public ReadOnly IsoRegionsCI As New Dictionary(Of String, Region) From {
 {"CI-AB*", New Region("AB*", "Abidjan", "CI", ERegionCategory.AUTONOMOUS_DISTRICT)},
 {"CI-BS*", New Region("BS*", "Bas-Sassandra", "CI", ERegionCategory.DISTRICT)},
 {"CI-CM*", New Region("CM*", "Comoé", "CI", ERegionCategory.DISTRICT)},
 {"CI-DN*", New Region("DN*", "Denguélé", "CI", ERegionCategory.DISTRICT)},
 {"CI-GD*", New Region("GD*", "Gôh-Djiboua", "CI", ERegionCategory.DISTRICT)},
 {"CI-LC*", New Region("LC*", "Lacs", "CI", ERegionCategory.DISTRICT)},
 {"CI-LG*", New Region("LG*", "Lagunes", "CI", ERegionCategory.DISTRICT)},
 {"CI-MG*", New Region("MG*", "Montagnes", "CI", ERegionCategory.DISTRICT)},
 {"CI-SM*", New Region("SM*", "Sassandra-Marahoué", "CI", ERegionCategory.DISTRICT)},
 {"CI-SV*", New Region("SV*", "Savanes", "CI", ERegionCategory.DISTRICT)},
 {"CI-VB*", New Region("VB*", "Vallée du Bandama", "CI", ERegionCategory.DISTRICT)},
 {"CI-WR*", New Region("WR*", "Woroba", "CI", ERegionCategory.DISTRICT)},
 {"CI-YM*", New Region("YM*", "Yamoussoukro", "CI", ERegionCategory.AUTONOMOUS_DISTRICT)},
 {"CI-ZZ*", New Region("ZZ*", "Zanzan", "CI", ERegionCategory.DISTRICT)}
}
End Module
