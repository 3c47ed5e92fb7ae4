''' <summary>
''' Puts Sri Lankan provinces and districts in one table keyed by "LK-" plus a code. Province codes
''' are one digit followed by an asterisk, like "LK-1*", and district codes are two digits with no
''' asterisk, like "LK-11". The two kinds therefore never collide as keys, and because the
''' dictionary does no prefix matching, looking up "LK-1" finds nothing. No link between a district
''' and a province is stored. Apart from the code format, only the PROVINCE or DISTRICT category
''' tells them apart. The table holds nine PROVINCE and twenty-five DISTRICT entries, not sorted by
''' code.
''' </summary>
Public Module RegionsLK
    Public ReadOnly IsoRegionsLK As New Dictionary(Of String, Region) From {
        {"LK-52", New Region("52", "Ampara", "LK", ERegionCategory.DISTRICT)},
        {"LK-33", New Region("33", "Hambantota", "LK", ERegionCategory.DISTRICT)},
        {"LK-71", New Region("71", "Anuradhapura", "LK", ERegionCategory.DISTRICT)},
        {"LK-81", New Region("81", "Badulla", "LK", ERegionCategory.DISTRICT)},
        {"LK-1*", New Region("1*", "Western Province", "LK", ERegionCategory.PROVINCE)},
        {"LK-51", New Region("51", "Batticaloa", "LK", ERegionCategory.DISTRICT)},
        {"LK-2*", New Region("2*", "Central Province", "LK", ERegionCategory.PROVINCE)},
        {"LK-9*", New Region("9*", "Sabaragamuwa Province", "LK", ERegionCategory.PROVINCE)},
        {"LK-11", New Region("11", "Colombo", "LK", ERegionCategory.DISTRICT)},
        {"LK-3*", New Region("3*", "Southern Province", "LK", ERegionCategory.PROVINCE)},
        {"LK-5*", New Region("5*", "Eastern Province", "LK", ERegionCategory.PROVINCE)},
        {"LK-31", New Region("31", "Galle", "LK", ERegionCategory.DISTRICT)},
        {"LK-12", New Region("12", "Gampaha", "LK", ERegionCategory.DISTRICT)},
        {"LK-91", New Region("91", "Ratnapura", "LK", ERegionCategory.DISTRICT)},
        {"LK-41", New Region("41", "Jaffna", "LK", ERegionCategory.DISTRICT)},
        {"LK-13", New Region("13", "Kalutara", "LK", ERegionCategory.DISTRICT)},
        {"LK-21", New Region("21", "Kandy", "LK", ERegionCategory.DISTRICT)},
        {"LK-92", New Region("92", "Kegalla", "LK", ERegionCategory.DISTRICT)},
        {"LK-42", New Region("42", "Kilinochchi", "LK", ERegionCategory.DISTRICT)},
        {"LK-61", New Region("61", "Kurunegala", "LK", ERegionCategory.DISTRICT)},
        {"LK-43", New Region("43", "Mannar", "LK", ERegionCategory.DISTRICT)},
        {"LK-22", New Region("22", "Matale", "LK", ERegionCategory.DISTRICT)},
        {"LK-32", New Region("32", "Matara", "LK", ERegionCategory.DISTRICT)},
        {"LK-82", New Region("82", "Monaragala", "LK", ERegionCategory.DISTRICT)},
        {"LK-45", New Region("45", "Mullaittivu", "LK", ERegionCategory.DISTRICT)},
        {"LK-7*", New Region("7*", "North Central Province", "LK", ERegionCategory.PROVINCE)},
        {"LK-6*", New Region("6*", "North Western Province", "LK", ERegionCategory.PROVINCE)},
        {"LK-4*", New Region("4*", "Northern Province", "LK", ERegionCategory.PROVINCE)},
        {"LK-23", New Region("23", "Nuwara Eliya", "LK", ERegionCategory.DISTRICT)},
        {"LK-72", New Region("72", "Polonnaruwa", "LK", ERegionCategory.DISTRICT)},
        {"LK-62", New Region("62", "Puttalam", "LK", ERegionCategory.DISTRICT)},
        {"LK-53", New Region("53", "Trincomalee", "LK", ERegionCategory.DISTRICT)},
        {"LK-8*", New Region("8*", "Uva Province", "LK", ERegionCategory.PROVINCE)},
        {"LK-44", New Region("44", "Vavuniya", "LK", ERegionCategory.DISTRICT)}
    }
End Module
