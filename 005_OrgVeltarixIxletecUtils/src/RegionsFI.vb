''' <summary>
''' Maps FI subdivision keys to Region values, all of category REGION, whose codes are two digits
''' followed by an asterisk.
''' </summary>
Public Module RegionsFI

    ''' <summary>
    ''' Codes are strings, not numbers, so both the leading zero and the asterisk matter. A caller
    ''' holding the integer 1 must format it as 01 and append an asterisk to reach key FI-01*; FI-1
    ''' or FI-01 finds nothing. Entries are listed by name rather than by code, which does not
    ''' affect lookups.
    ''' </summary>
    Public ReadOnly IsoRegionsFI As New Dictionary(Of String, Region) From {
        {"FI-01*", New Region("01*", "Ahvenanmaan maakunta", "FI", ERegionCategory.REGION)},
        {"FI-11*", New Region("11*", "Birkaland", "FI", ERegionCategory.REGION)},
        {"FI-19*", New Region("19*", "Egentliga Finland", "FI", ERegionCategory.REGION)},
        {"FI-06*", New Region("06*", "Egentliga Tavastland", "FI", ERegionCategory.REGION)},
        {"FI-02*", New Region("02*", "Etelä-Karjala", "FI", ERegionCategory.REGION)},
        {"FI-03*", New Region("03*", "Etelä-Pohjanmaa", "FI", ERegionCategory.REGION)},
        {"FI-04*", New Region("04*", "Etelä-Savo", "FI", ERegionCategory.REGION)},
        {"FI-05*", New Region("05*", "Kainuu", "FI", ERegionCategory.REGION)},
        {"FI-07*", New Region("07*", "Keski-Pohjanmaa", "FI", ERegionCategory.REGION)},
        {"FI-08*", New Region("08*", "Keski-Suomi", "FI", ERegionCategory.REGION)},
        {"FI-09*", New Region("09*", "Kymenlaakso", "FI", ERegionCategory.REGION)},
        {"FI-10*", New Region("10*", "Lappi", "FI", ERegionCategory.REGION)},
        {"FI-13*", New Region("13*", "Norra Karelen", "FI", ERegionCategory.REGION)},
        {"FI-15*", New Region("15*", "Norra Savolax", "FI", ERegionCategory.REGION)},
        {"FI-14*", New Region("14*", "Norra Österbotten", "FI", ERegionCategory.REGION)},
        {"FI-18*", New Region("18*", "Nyland", "FI", ERegionCategory.REGION)},
        {"FI-12*", New Region("12*", "Pohjanmaa", "FI", ERegionCategory.REGION)},
        {"FI-16*", New Region("16*", "Päijänne-Tavastland", "FI", ERegionCategory.REGION)},
        {"FI-17*", New Region("17*", "Satakunda", "FI", ERegionCategory.REGION)}
       }
End Module
