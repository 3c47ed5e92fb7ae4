''' <summary>
''' Holds the shared lookup table of the 11 regions under country code "ML", keyed by "ML-" plus the
''' code with no trailing asterisk.
''' </summary>
Public Module RegionsML

    ''' <summary>
    ''' Numeric codes run from 1 to 10 without zero padding, so "ML-1" returns Kayes but "ML-01"
    ''' does not. BKO is the only DISTRICT and the only letter code.
    ''' </summary>
    Public ReadOnly IsoRegionsML As New Dictionary(Of String, Region) From
    {
        {"ML-BKO", New Region("BKO", "Bamako", "ML", ERegionCategory.DISTRICT)},
        {"ML-7", New Region("7", "Gao", "ML", ERegionCategory.REGION)},
        {"ML-1", New Region("1", "Kayes", "ML", ERegionCategory.REGION)},
        {"ML-8", New Region("8", "Kidal", "ML", ERegionCategory.REGION)},
        {"ML-2", New Region("2", "Koulikoro", "ML", ERegionCategory.REGION)},
        {"ML-5", New Region("5", "Mopti", "ML", ERegionCategory.REGION)},
        {"ML-9", New Region("9", "Ménaka", "ML", ERegionCategory.REGION)},
        {"ML-3", New Region("3", "Sikasso", "ML", ERegionCategory.REGION)},
        {"ML-4", New Region("4", "Ségou", "ML", ERegionCategory.REGION)},
        {"ML-10", New Region("10", "Taoudénit", "ML", ERegionCategory.REGION)},
        {"ML-6", New Region("6", "Tombouctou", "ML", ERegionCategory.REGION)}
    }

End Module
