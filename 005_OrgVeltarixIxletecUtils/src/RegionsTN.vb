''' <summary>
''' Builds the TN governorate table once, on first use of the module, keyed by "TN-" plus a
''' two-digit code. Every entry has the GOVERNORATE category, so the key mainly serves to select a
''' name.
''' </summary>
Public Module RegionsTN

    ''' <summary>
    ''' The codes are strings, not numbers, so lookups must use the exact text. Only La Manouba's
    ''' code has an asterisk: "TN-14*" is found, but "TN-14" is not, while "TN-13" and "TN-12" have
    ''' none. The 24 entries are listed by name, not by code. A repeated key added here would make
    ''' Add throw during module initialization.
    ''' </summary>
    Public ReadOnly IsoRegionsTN As Dictionary(Of String, Region) = New Dictionary(Of String, Region) From {
        {"TN-13", New Region("13", "Ben Arous", "TN", ERegionCategory.GOVERNORATE)},
        {"TN-23", New Region("23", "Bizerte", "TN", ERegionCategory.GOVERNORATE)},
        {"TN-31", New Region("31", "Béja", "TN", ERegionCategory.GOVERNORATE)},
        {"TN-81", New Region("81", "Gabès", "TN", ERegionCategory.GOVERNORATE)},
        {"TN-71", New Region("71", "Gafsa", "TN", ERegionCategory.GOVERNORATE)},
        {"TN-32", New Region("32", "Jendouba", "TN", ERegionCategory.GOVERNORATE)},
        {"TN-41", New Region("41", "Kairouan", "TN", ERegionCategory.GOVERNORATE)},
        {"TN-42", New Region("42", "Kasserine", "TN", ERegionCategory.GOVERNORATE)},
        {"TN-73", New Region("73", "Kébili", "TN", ERegionCategory.GOVERNORATE)},
        {"TN-12", New Region("12", "L'Ariana", "TN", ERegionCategory.GOVERNORATE)},
        {"TN-14*", New Region("14*", "La Manouba", "TN", ERegionCategory.GOVERNORATE)},
        {"TN-33", New Region("33", "Le Kef", "TN", ERegionCategory.GOVERNORATE)},
        {"TN-53", New Region("53", "Mahdia", "TN", ERegionCategory.GOVERNORATE)},
        {"TN-52", New Region("52", "Monastir", "TN", ERegionCategory.GOVERNORATE)},
        {"TN-82", New Region("82", "Médenine", "TN", ERegionCategory.GOVERNORATE)},
        {"TN-21", New Region("21", "Nabeul", "TN", ERegionCategory.GOVERNORATE)},
        {"TN-61", New Region("61", "Sfax", "TN", ERegionCategory.GOVERNORATE)},
        {"TN-43", New Region("43", "Sidi Bouzid", "TN", ERegionCategory.GOVERNORATE)},
        {"TN-34", New Region("34", "Siliana", "TN", ERegionCategory.GOVERNORATE)},
        {"TN-51", New Region("51", "Sousse", "TN", ERegionCategory.GOVERNORATE)},
        {"TN-83", New Region("83", "Tataouine", "TN", ERegionCategory.GOVERNORATE)},
        {"TN-72", New Region("72", "Tozeur", "TN", ERegionCategory.GOVERNORATE)},
        {"TN-11", New Region("11", "Tunis", "TN", ERegionCategory.GOVERNORATE)},
        {"TN-22", New Region("22", "Zaghouan", "TN", ERegionCategory.GOVERNORATE)}
    }
End Module
