''' <summary>
''' Codes are single letters without an asterisk, keyed as in "LS-A".
''' </summary>
Public Module RegionsLS
    ''' <summary>
    ''' Order follows the names, so "LS-D" (Berea) comes first and "LS-A" fifth.
    ''' </summary>
    Public ReadOnly IsoRegionsLS As New Dictionary(Of String, Region) From {
        {"LS-D", New Region("D", "Berea", "LS", ERegionCategory.DISTRICT)},
        {"LS-B", New Region("B", "Butha-Buthe", "LS", ERegionCategory.DISTRICT)},
        {"LS-C", New Region("C", "Leribe", "LS", ERegionCategory.DISTRICT)},
        {"LS-E", New Region("E", "Mafeteng", "LS", ERegionCategory.DISTRICT)},
        {"LS-A", New Region("A", "Maseru", "LS", ERegionCategory.DISTRICT)},
        {"LS-F", New Region("F", "Mohale's Hoek", "LS", ERegionCategory.DISTRICT)},
        {"LS-J", New Region("J", "Mokhotlong", "LS", ERegionCategory.DISTRICT)},
        {"LS-H", New Region("H", "Qacha's Nek", "LS", ERegionCategory.DISTRICT)},
        {"LS-G", New Region("G", "Quthing", "LS", ERegionCategory.DISTRICT)},
        {"LS-K", New Region("K", "Thaba-Tseka", "LS", ERegionCategory.DISTRICT)}
    }
End Module
