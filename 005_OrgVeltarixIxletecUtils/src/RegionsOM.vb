''' <summary>
''' Maps Oman's 11 governorate keys, "OM-" plus a two-letter code and an asterisk, to Region
''' records, all GOVERNORATE.
''' </summary>
Public Module RegionsOM
    ''' <summary>
    ''' Keys are plain ASCII while names carry transliteration marks such as ā and ţ. Match on the
    ''' key: comparing typed names against these strings fails unless exactly the same characters
    ''' are used.
    ''' </summary>
    Public ReadOnly IsoRegionsOM As New Dictionary(Of String, Region) From {
    {"OM-DA*",New Region("DA*","Ad Dākhilīyah","OM",ERegionCategory.GOVERNORATE)},
    {"OM-BU*",New Region("BU*","Al Buraymī","OM",ERegionCategory.GOVERNORATE)},
    {"OM-WU*",New Region("WU*","Al Wusţá","OM",ERegionCategory.GOVERNORATE)},
    {"OM-ZA*",New Region("ZA*","Az̧ Z̧āhirah","OM",ERegionCategory.GOVERNORATE)},
    {"OM-BJ*",New Region("BJ*","Janūb al Bāţinah","OM",ERegionCategory.GOVERNORATE)},
    {"OM-SJ*",New Region("SJ*","Janūb ash Sharqīyah","OM",ERegionCategory.GOVERNORATE)},
    {"OM-MA*",New Region("MA*","Masqaţ","OM",ERegionCategory.GOVERNORATE)},
    {"OM-MU*",New Region("MU*","Musandam","OM",ERegionCategory.GOVERNORATE)},
    {"OM-BS*",New Region("BS*","Shamāl al Bāţinah","OM",ERegionCategory.GOVERNORATE)},
    {"OM-SS*",New Region("SS*","Shamāl ash Sharqīyah","OM",ERegionCategory.GOVERNORATE)},
    {"OM-ZU*",New Region("ZU*","Z̧ufār","OM",ERegionCategory.GOVERNORATE)}
    }
End Module
