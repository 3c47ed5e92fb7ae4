''' <summary>
''' Maps Cuban subdivision keys to Region objects using two-digit, zero-padded numeric strings, so
''' "CU-01" matches Pinar del Río while "CU-1" does not. Artemisa and Mayabeque use the codes "15*"
''' and "16*", and the lookup key must repeat their trailing asterisk, unlike the other 14 codes.
''' Isla de la Juventud, under "CU-99", is a SPECIAL_MUNICIPALITY, and all other entries are
''' PROVINCE.
''' </summary>
Public Module RegionsCU
 ' Source: https://en.wikipedia.org/wiki/ISO_3166-2:CU
    Public ReadOnly IsoRegionsCU As New Dictionary(Of String, Region) From {
 {"CU-15*", New Region("15*", "Artemisa", "CU", ERegionCategory.PROVINCE)},
 {"CU-09", New Region("09", "Camagüey", "CU", ERegionCategory.PROVINCE)},
 {"CU-08", New Region("08", "Ciego de Ávila", "CU", ERegionCategory.PROVINCE)},
 {"CU-06", New Region("06", "Cienfuegos", "CU", ERegionCategory.PROVINCE)},
 {"CU-12", New Region("12", "Granma", "CU", ERegionCategory.PROVINCE)},
 {"CU-14", New Region("14", "Guantánamo", "CU", ERegionCategory.PROVINCE)},
 {"CU-11", New Region("11", "Holguín", "CU", ERegionCategory.PROVINCE)},
 {"CU-99", New Region("99", "Isla de la Juventud", "CU", ERegionCategory.SPECIAL_MUNICIPALITY)},
 {"CU-03", New Region("03", "La Habana", "CU", ERegionCategory.PROVINCE)},
 {"CU-10", New Region("10", "Las Tunas", "CU", ERegionCategory.PROVINCE)},
 {"CU-04", New Region("04", "Matanzas", "CU", ERegionCategory.PROVINCE)},
 {"CU-16*", New Region("16*", "Mayabeque", "CU", ERegionCategory.PROVINCE)},
 {"CU-01", New Region("01", "Pinar del Río", "CU", ERegionCategory.PROVINCE)},
 {"CU-07", New Region("07", "Sancti Spíritus", "CU", ERegionCategory.PROVINCE)},
 {"CU-13", New Region("13", "Santiago de Cuba", "CU", ERegionCategory.PROVINCE)},
 {"CU-05", New Region("05", "Villa Clara", "CU", ERegionCategory.PROVINCE)}
}
End Module
