''' <summary>
''' Provides the 47 Japanese prefectures as one shared dictionary, built the first time the module
''' is touched. Each key joins "JP", a hyphen and the two-digit code that the Region also stores, so
''' the key and the Region's code can be derived from each other. Every entry has a plain romanized
''' name and the PREFECTURE category. Entries are listed alphabetically by name, not by code.
''' </summary>
Public Module RegionsJP
    ''' <summary>
    ''' Codes are zero-padded to two digits and compared exactly, so "JP-13" returns Tokyo while
    ''' "JP-13 " or "JP-013" return nothing. TryGetValue avoids the KeyNotFoundException that the
    ''' indexer raises for such misses. A Dictionary does not promise to enumerate in insertion
    ''' order, so code needing a sorted list should sort explicitly, for example by code to put "01"
    ''' Hokkaido first and "47" Okinawa last. Because the field is ReadOnly but the dictionary is
    ''' not, an Add or Remove anywhere changes the table for every caller.
    ''' </summary>
    Public ReadOnly IsoRegionsJP As New Dictionary(Of String, Region) From {
            {"JP-23", New Region("23", "Aichi", "JP", ERegionCategory.PREFECTURE)},
            {"JP-05", New Region("05", "Akita", "JP", ERegionCategory.PREFECTURE)},
            {"JP-02", New Region("02", "Aomori", "JP", ERegionCategory.PREFECTURE)},
            {"JP-12", New Region("12", "Chiba", "JP", ERegionCategory.PREFECTURE)},
            {"JP-38", New Region("38", "Ehime", "JP", ERegionCategory.PREFECTURE)},
            {"JP-18", New Region("18", "Fukui", "JP", ERegionCategory.PREFECTURE)},
            {"JP-40", New Region("40", "Fukuoka", "JP", ERegionCategory.PREFECTURE)},
            {"JP-07", New Region("07", "Fukushima", "JP", ERegionCategory.PREFECTURE)},
            {"JP-21", New Region("21", "Gifu", "JP", ERegionCategory.PREFECTURE)},
            {"JP-10", New Region("10", "Gunma", "JP", ERegionCategory.PREFECTURE)},
            {"JP-34", New Region("34", "Hiroshima", "JP", ERegionCategory.PREFECTURE)},
            {"JP-01", New Region("01", "Hokkaido", "JP", ERegionCategory.PREFECTURE)},
            {"JP-28", New Region("28", "Hyogo", "JP", ERegionCategory.PREFECTURE)},
            {"JP-08", New Region("08", "Ibaraki", "JP", ERegionCategory.PREFECTURE)},
            {"JP-17", New Region("17", "Ishikawa", "JP", ERegionCategory.PREFECTURE)},
            {"JP-03", New Region("03", "Iwate", "JP", ERegionCategory.PREFECTURE)},
            {"JP-37", New Region("37", "Kagawa", "JP", ERegionCategory.PREFECTURE)},
            {"JP-46", New Region("46", "Kagoshima", "JP", ERegionCategory.PREFECTURE)},
            {"JP-14", New Region("14", "Kanagawa", "JP", ERegionCategory.PREFECTURE)},
            {"JP-39", New Region("39", "Kochi", "JP", ERegionCategory.PREFECTURE)},
            {"JP-43", New Region("43", "Kumamoto", "JP", ERegionCategory.PREFECTURE)},
            {"JP-26", New Region("26", "Kyoto", "JP", ERegionCategory.PREFECTURE)},
            {"JP-24", New Region("24", "Mie", "JP", ERegionCategory.PREFECTURE)},
            {"JP-04", New Region("04", "Miyagi", "JP", ERegionCategory.PREFECTURE)},
            {"JP-45", New Region("45", "Miyazaki", "JP", ERegionCategory.PREFECTURE)},
            {"JP-20", New Region("20", "Nagano", "JP", ERegionCategory.PREFECTURE)},
            {"JP-42", New Region("42", "Nagasaki", "JP", ERegionCategory.PREFECTURE)},
            {"JP-29", New Region("29", "Nara", "JP", ERegionCategory.PREFECTURE)},
            {"JP-15", New Region("15", "Niigata", "JP", ERegionCategory.PREFECTURE)},
            {"JP-44", New Region("44", "Oita", "JP", ERegionCategory.PREFECTURE)},
            {"JP-33", New Region("33", "Okayama", "JP", ERegionCategory.PREFECTURE)},
            {"JP-47", New Region("47", "Okinawa", "JP", ERegionCategory.PREFECTURE)},
            {"JP-27", New Region("27", "Osaka", "JP", ERegionCategory.PREFECTURE)},
            {"JP-41", New Region("41", "Saga", "JP", ERegionCategory.PREFECTURE)},
            {"JP-11", New Region("11", "Saitama", "JP", ERegionCategory.PREFECTURE)},
            {"JP-25", New Region("25", "Shiga", "JP", ERegionCategory.PREFECTURE)},
            {"JP-32", New Region("32", "Shimane", "JP", ERegionCategory.PREFECTURE)},
            {"JP-22", New Region("22", "Shizuoka", "JP", ERegionCategory.PREFECTURE)},
            {"JP-09", New Region("09", "Tochigi", "JP", ERegionCategory.PREFECTURE)},
            {"JP-36", New Region("36", "Tokushima", "JP", ERegionCategory.PREFECTURE)},
            {"JP-13", New Region("13", "Tokyo", "JP", ERegionCategory.PREFECTURE)},
            {"JP-31", New Region("31", "Tottori", "JP", ERegionCategory.PREFECTURE)},
            {"JP-16", New Region("16", "Toyama", "JP", ERegionCategory.PREFECTURE)},
            {"JP-30", New Region("30", "Wakayama", "JP", ERegionCategory.PREFECTURE)},
            {"JP-06", New Region("06", "Yamagata", "JP", ERegionCategory.PREFECTURE)},
            {"JP-35", New Region("35", "Yamaguchi", "JP", ERegionCategory.PREFECTURE)},
            {"JP-19", New Region("19", "Yamanashi", "JP", ERegionCategory.PREFECTURE)}
                                                                   }
End Module
