''' <summary>
''' Maps each Yemeni key, "YE-" plus a two-letter code with a trailing asterisk, to its Region.
''' Every entry is a GOVERNORATE except "YE-SA*", the city entry, which is a MUNICIPALITY. Code that
''' filters by category will therefore split this table.
''' </summary>
Public Module RegionsYE
    ''' <summary>
    ''' Display names keep transliteration marks such as ḑ, ḩ and ‘ as literal characters, so
    ''' comparing names against plain ASCII text fails where the key would match. Keys such as
    ''' "YE-SA*" and "YE-SN*" differ by one letter and name different regions.
    ''' </summary>
    Public ReadOnly IsoRegionsYE As New Dictionary(Of String, Region) From {
{"YE-AB*", New Region("AB*", "Abyan", "YE", ERegionCategory.GOVERNORATE)},
{"YE-BA*", New Region("BA*", "Al Bayḑā’", "YE", ERegionCategory.GOVERNORATE)},
{"YE-JA*", New Region("JA*", "Al Jawf", "YE", ERegionCategory.GOVERNORATE)},
{"YE-MR*", New Region("MR*", "Al Mahrah", "YE", ERegionCategory.GOVERNORATE)},
{"YE-MW*", New Region("MW*", "Al Maḩwīt", "YE", ERegionCategory.GOVERNORATE)},
{"YE-HU*", New Region("HU*", "Al Ḩudaydah", "YE", ERegionCategory.GOVERNORATE)},
{"YE-SA*", New Region("SA*", "Amānat al ‘Āşimah [city]", "YE", ERegionCategory.MUNICIPALITY)},
{"YE-SU*", New Region("SU*", "Arkhabīl Suquţrá", "YE", ERegionCategory.GOVERNORATE)},
{"YE-DA*", New Region("DA*", "Aḑ Ḑāli‘", "YE", ERegionCategory.GOVERNORATE)},
{"YE-DH*", New Region("DH*", "Dhamār", "YE", ERegionCategory.GOVERNORATE)},
{"YE-IB*", New Region("IB*", "Ibb", "YE", ERegionCategory.GOVERNORATE)},
{"YE-LA*", New Region("LA*", "Laḩij", "YE", ERegionCategory.GOVERNORATE)},
{"YE-MA*", New Region("MA*", "Ma’rib", "YE", ERegionCategory.GOVERNORATE)},
{"YE-RA*", New Region("RA*", "Raymah", "YE", ERegionCategory.GOVERNORATE)},
{"YE-SH*", New Region("SH*", "Shabwah", "YE", ERegionCategory.GOVERNORATE)},
{"YE-TA*", New Region("TA*", "Tāʻizz", "YE", ERegionCategory.GOVERNORATE)},
{"YE-SN*", New Region("SN*", "Şanʻā’", "YE", ERegionCategory.GOVERNORATE)},
{"YE-SD*", New Region("SD*", "Şāʻdah", "YE", ERegionCategory.GOVERNORATE)},
{"YE-HJ*", New Region("HJ*", "Ḩajjah", "YE", ERegionCategory.GOVERNORATE)},
{"YE-HD*", New Region("HD*", "Ḩaḑramawt", "YE", ERegionCategory.GOVERNORATE)},
{"YE-AD*", New Region("AD*", "‘Adan", "YE", ERegionCategory.GOVERNORATE)},
{"YE-AM*", New Region("AM*", "‘Amrān", "YE", ERegionCategory.GOVERNORATE)}
}
End Module
