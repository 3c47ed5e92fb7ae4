''' <summary>
''' Holds a fixed lookup from keys such as "SA-01" to the thirteen Region records for country code
''' SA, all of category REGION.
''' </summary>
Public Module RegionsSA
    ''' <summary>
    ''' Each key repeats the Region's own code after "SA-", so "SA-01" yields Ar Riyāḑ. Names carry
    ''' diacritics, so matching by name needs the exact Unicode text, while the ASCII keys avoid
    ''' that.
    ''' </summary>
    Public ReadOnly IsoRegionsSA As New Dictionary(Of String, Region) From
    {
        {"SA-14", New Region("14", "'Asīr", "SA", ERegionCategory.REGION)},
        {"SA-11", New Region("11", "Al Bāḩah", "SA", ERegionCategory.REGION)},
        {"SA-12", New Region("12", "Al Jawf", "SA", ERegionCategory.REGION)},
        {"SA-03", New Region("03", "Al Madīnah al Munawwarah", "SA", ERegionCategory.REGION)},
        {"SA-05", New Region("05", "Al Qaşīm", "SA", ERegionCategory.REGION)},
        {"SA-08", New Region("08", "Al Ḩudūd ash Shamālīyah", "SA", ERegionCategory.REGION)},
        {"SA-01", New Region("01", "Ar Riyāḑ", "SA", ERegionCategory.REGION)},
        {"SA-04", New Region("04", "Ash Sharqīyah", "SA", ERegionCategory.REGION)},
        {"SA-09", New Region("09", "Jāzān", "SA", ERegionCategory.REGION)},
        {"SA-02", New Region("02", "Makkah al Mukarramah", "SA", ERegionCategory.REGION)},
        {"SA-10", New Region("10", "Najrān", "SA", ERegionCategory.REGION)},
        {"SA-07", New Region("07", "Tabūk", "SA", ERegionCategory.REGION)},
        {"SA-06", New Region("06", "Ḩā'il", "SA", ERegionCategory.REGION)}
    }
End Module
