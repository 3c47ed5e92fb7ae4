''' <summary>
''' Holds 25 Cambodian subdivisions, all of category PROVINCE except "KH-12" Phnom Penh, which is
''' AUTONOMOUS_MUNICIPALITY. Code that groups or filters by category will therefore see Phnom Penh
''' apart from the provinces. Keys are "KH-" plus each Region's code.
''' </summary>
Public Module RegionsKH
    ''' <summary>
    ''' Codes are not padded, so "KH-2" is Baat Dambang and "KH-02" finds nothing. Only "24*" and
    ''' "25*" carry an asterisk, so "KH-24" without it misses Pailin. Some names hold non-ASCII
    ''' letters, as in "Stoĕng Trêng", so exact name comparisons depend on how those letters are
    ''' encoded and normalized.
    ''' </summary>
    Public ReadOnly IsoRegionsKH As New Dictionary(Of String, Region) From {
            {"KH-2", New Region("2", "Baat Dambang", "KH", ERegionCategory.PROVINCE)},
            {"KH-1", New Region("1", "Banteay Mean Chey", "KH", ERegionCategory.PROVINCE)},
            {"KH-23", New Region("23", "Kaeb", "KH", ERegionCategory.PROVINCE)},
            {"KH-3", New Region("3", "Kampong Chaam", "KH", ERegionCategory.PROVINCE)},
            {"KH-4", New Region("4", "Kampong Chhnang", "KH", ERegionCategory.PROVINCE)},
            {"KH-5", New Region("5", "Kampong Spueu", "KH", ERegionCategory.PROVINCE)},
            {"KH-6", New Region("6", "Kampong Thum", "KH", ERegionCategory.PROVINCE)},
            {"KH-7", New Region("7", "Kampot", "KH", ERegionCategory.PROVINCE)},
            {"KH-8", New Region("8", "Kandaal", "KH", ERegionCategory.PROVINCE)},
            {"KH-9", New Region("9", "Kaoh Kong", "KH", ERegionCategory.PROVINCE)},
            {"KH-10", New Region("10", "Kracheh", "KH", ERegionCategory.PROVINCE)},
            {"KH-11", New Region("11", "Mondol Kiri", "KH", ERegionCategory.PROVINCE)},
            {"KH-22", New Region("22", "Otdar Mean Chey", "KH", ERegionCategory.PROVINCE)},
            {"KH-24*", New Region("24*", "Pailin", "KH", ERegionCategory.PROVINCE)},
            {"KH-12", New Region("12", "Phnom Penh", "KH", ERegionCategory.AUTONOMOUS_MUNICIPALITY)},
            {"KH-15", New Region("15", "Pousaat", "KH", ERegionCategory.PROVINCE)},
            {"KH-18", New Region("18", "Preah Sihanouk", "KH", ERegionCategory.PROVINCE)},
            {"KH-13", New Region("13", "Preah Vihear", "KH", ERegionCategory.PROVINCE)},
            {"KH-14", New Region("14", "Prey Veaeng", "KH", ERegionCategory.PROVINCE)},
            {"KH-16", New Region("16", "Rotanak Kiri", "KH", ERegionCategory.PROVINCE)},
            {"KH-17", New Region("17", "Siem Reab", "KH", ERegionCategory.PROVINCE)},
            {"KH-19", New Region("19", "Stoĕng Trêng", "KH", ERegionCategory.PROVINCE)},
            {"KH-20", New Region("20", "Svaay Rieng", "KH", ERegionCategory.PROVINCE)},
            {"KH-21", New Region("21", "Taakaev", "KH", ERegionCategory.PROVINCE)},
            {"KH-25*", New Region("25*", "Tbong Khmum", "KH", ERegionCategory.PROVINCE)}
                                                                   }
End Module
