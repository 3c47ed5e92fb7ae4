''' <summary>
''' Holds a fixed lookup table of the governorates of EG as Region values. The table is built once,
''' when the module is first used, and is then read through its public field. Each key is the
''' country code, a hyphen and the code passed as the Region's first argument, so a caller holding
''' both parts can rebuild the key. Some of those codes end in an asterisk that is part of the key
''' itself.
''' </summary>
Public Module RegionsEG

''' <summary>
''' The collection initializer calls Add for each entry, so a repeated key would throw while the
''' module initializes. ReadOnly fixes only the field's reference, so callers can still add or
''' remove entries. Lookups use the default ordinal, case-sensitive comparer: EG-ALX is found, but
''' eg-alx, or EG-BA without its asterisk, is not.
''' </summary>
Public ReadOnly IsoRegionsEG As New Dictionary(Of String, Region) From {
    {"EG-DK", New Region("DK", "Ad Daqahlīyah", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-BA*", New Region("BA*", "Al Baḩr al Aḩmar", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-BH", New Region("BH", "Al Buḩayrah", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-FYM", New Region("FYM", "Al Fayyūm", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-GH", New Region("GH", "Al Gharbīyah", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-ALX", New Region("ALX", "Al Iskandarīyah", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-IS", New Region("IS", "Al Ismā'īlīyah", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-GZ", New Region("GZ", "Al Jīzah", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-MN", New Region("MN", "Al Minyā", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-MNF", New Region("MNF", "Al Minūfīyah", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-KB", New Region("KB", "Al Qalyūbīyah", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-C", New Region("C", "Al Qāhirah", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-LX*", New Region("LX*", "Al Uqşur", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-WAD", New Region("WAD", "Al Wādī al Jadīd", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-SUZ", New Region("SUZ", "As Suways", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-SHR", New Region("SHR", "Ash Sharqīyah", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-ASN", New Region("ASN", "Aswān", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-AST", New Region("AST", "Asyūţ", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-BNS", New Region("BNS", "Banī Suwayf", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-PTS", New Region("PTS", "Būr Sa‘īd", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-DT", New Region("DT", "Dumyāţ", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-JS*", New Region("JS*", "Janūb Sīnā'", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-KFS", New Region("KFS", "Kafr ash Shaykh", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-MT", New Region("MT", "Maţrūḩ", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-KN", New Region("KN", "Qinā", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-SIN", New Region("SIN", "Shamāl Sīnā'", "EG", ERegionCategory.GOVERNORATE)},
    {"EG-SHG", New Region("SHG", "Sūhāj", "EG", ERegionCategory.GOVERNORATE)}
   }
End Module
