''' <summary>
''' Maps ER subdivision keys to Region values, all of category REGION.
''' </summary>
Public Module RegionsER

    ''' <summary>
    ''' Every key ends in an asterisk, so a lookup of ER-MA without it fails.
    ''' </summary>
    Public ReadOnly IsoRegionsER As New Dictionary(Of String, Region) From {
        {"ER-MA*", New Region("MA*", "Al Awsaţ", "ER", ERegionCategory.REGION)},
        {"ER-DU*", New Region("DU*", "Al Janūbī", "ER", ERegionCategory.REGION)},
        {"ER-AN*", New Region("AN*", "Ansabā", "ER", ERegionCategory.REGION)},
        {"ER-DK*", New Region("DK*", "Debubawi K’eyyĭḥ Baḥri", "ER", ERegionCategory.REGION)},
        {"ER-GB*", New Region("GB*", "Gash-Barka", "ER", ERegionCategory.REGION)},
        {"ER-SK*", New Region("SK*", "Semienawi K’eyyĭḥ Baḥri", "ER", ERegionCategory.REGION)}
       }
End Module
