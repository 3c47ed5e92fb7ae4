''' <summary>
''' Maps Georgia's (country code "GE") subdivision keys to Region values, each built from a code, a
''' name, the country code and a category.
''' </summary>
Public Module RegionsGE

    ''' <summary>
    ''' Keys are "GE-" plus the region code with its asterisk kept, as in "GE-TB*" for "TB*".
    ''' ReadOnly only fixes the field's reference, and a repeated key would make the initializer's
    ''' Add throw.
    ''' </summary>
    Public ReadOnly IsoRegionsGE As New Dictionary(Of String, Region) From {
        {"GE-AB*", New Region("AB*", "Abkhazia", "GE", ERegionCategory.AUTONOMOUS_REPUBLIC)},
        {"GE-AJ*", New Region("AJ*", "Ajaria", "GE", ERegionCategory.AUTONOMOUS_REPUBLIC)},
        {"GE-GU*", New Region("GU*", "Guria", "GE", ERegionCategory.REGION)},
        {"GE-IM*", New Region("IM*", "Imereti", "GE", ERegionCategory.REGION)},
        {"GE-KA*", New Region("KA*", "K'akheti", "GE", ERegionCategory.REGION)},
        {"GE-KK*", New Region("KK*", "Kvemo Kartli", "GE", ERegionCategory.REGION)},
        {"GE-MM*", New Region("MM*", "Mtskheta-Mtianeti", "GE", ERegionCategory.REGION)},
        {"GE-RL*", New Region("RL*", "Rach'a-Lechkhumi-Kvemo Svaneti", "GE", ERegionCategory.REGION)},
        {"GE-SZ*", New Region("SZ*", "Samegrelo-Zemo Svaneti", "GE", ERegionCategory.REGION)},
        {"GE-SJ*", New Region("SJ*", "Samtskhe-Javakheti", "GE", ERegionCategory.REGION)},
        {"GE-SK*", New Region("SK*", "Shida Kartli", "GE", ERegionCategory.REGION)},
        {"GE-TB*", New Region("TB*", "Tbilisi", "GE", ERegionCategory.CITY)}}
End Module
