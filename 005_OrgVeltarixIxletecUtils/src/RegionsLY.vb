' Maps twenty-two LY subdivision keys to Region values, all of category POPULARATE. The table has
' the same shape as the LU and MC tables: each key joins the third constructor argument, a hyphen
' and the first. Callers read entries from the shared field by exact key, so this dictionary is
' the single list for the country.
Option Explicit On
Option Strict On

Imports System.Collections.Generic

Public Module RegionsLY
    ''' <summary>
    ''' The From initializer calls Add for each pair, so a repeated key would throw while the module
    ''' initializes, and the field could not then be used. Keep keys unique when adding entries.
    ''' Names keep their diacritics, so the source file's encoding must preserve them.
    ''' </summary>
    Public ReadOnly IsoRegionsLY As New Dictionary(Of String, Region) _
    From
                {
                {"LY-BU*", New Region("BU*", "Al Buţnān", "LY", ERegionCategory.POPULARATE)},
                {"LY-JA*", New Region("JA*", "Al Jabal al Akhḑar", "LY", ERegionCategory.POPULARATE)},
                {"LY-JG*", New Region("JG*", "Al Jabal al Gharbī", "LY", ERegionCategory.POPULARATE)},
                {"LY-JI*", New Region("JI*", "Al Jafārah", "LY", ERegionCategory.POPULARATE)},
                {"LY-JU*", New Region("JU*", "Al Jufrah", "LY", ERegionCategory.POPULARATE)},
                {"LY-KF*", New Region("KF*", "Al Kufrah", "LY", ERegionCategory.POPULARATE)},
                {"LY-MJ*", New Region("MJ*", "Al Marj", "LY", ERegionCategory.POPULARATE)},
                {"LY-MB*", New Region("MB*", "Al Marqab", "LY", ERegionCategory.POPULARATE)},
                {"LY-WA*", New Region("WA*", "Al Wāḩāt", "LY", ERegionCategory.POPULARATE)},
                {"LY-NQ*", New Region("NQ*", "An Nuqāţ al Khams", "LY", ERegionCategory.POPULARATE)},
                {"LY-ZA*", New Region("ZA*", "Az Zāwiyah", "LY", ERegionCategory.POPULARATE)},
                {"LY-BA*", New Region("BA*", "Banghāzī", "LY", ERegionCategory.POPULARATE)},
                {"LY-DR*", New Region("DR*", "Darnah", "LY", ERegionCategory.POPULARATE)},
                {"LY-GT*", New Region("GT*", "Ghāt", "LY", ERegionCategory.POPULARATE)},
                {"LY-MI*", New Region("MI*", "Mişrātah", "LY", ERegionCategory.POPULARATE)},
                {"LY-MQ*", New Region("MQ*", "Murzuq", "LY", ERegionCategory.POPULARATE)},
                {"LY-NL*", New Region("NL*", "Nālūt", "LY", ERegionCategory.POPULARATE)},
                {"LY-SB*", New Region("SB*", "Sabhā", "LY", ERegionCategory.POPULARATE)},
                {"LY-SR*", New Region("SR*", "Surt", "LY", ERegionCategory.POPULARATE)},
                {"LY-WD*", New Region("WD*", "Wādī al Ḩayāt", "LY", ERegionCategory.POPULARATE)},
                {"LY-WS*", New Region("WS*", "Wādī ash Shāţi’", "LY", ERegionCategory.POPULARATE)},
                {"LY-TB*", New Region("TB*", "Ţarābulus", "LY", ERegionCategory.POPULARATE)}
                }
End Module
