''' <summary>
''' Maps seventeen "CF-&lt;code&gt;" keys to Regions for country code CF across three categories.
''' Fourteen are PREFECTURE, two are ECONOMIC_PREFECTURE (Gribingui "KB" and Sangha "SE"), and one
''' is COMMUNE (Bangui "BGF").
''' </summary>
Public Module RegionsCF
    ''' <summary>
    ''' No code has an asterisk, and codes are two or three letters, so Bangui needs "CF-BGF". Codes
    ''' are not name initials: Ouham is "AC" and Ombella-Mpoko is "MP". Kemö-Gïrïbïngï is "KG" while
    ''' Gribingui is "KB", so similar names must not be mapped to codes by guesswork.
    ''' </summary>
    Public ReadOnly IsoRegionsCF As New Dictionary(Of String, Region) From {
        {"CF-BB", New Region("BB", "Bamingui-Bangoran", "CF", ERegionCategory.PREFECTURE)},
         {"CF-BGF", New Region("BGF", "Bangui", "CF", ERegionCategory.COMMUNE)},
         {"CF-BK", New Region("BK", "Basse-Kotto", "CF", ERegionCategory.PREFECTURE)},
         {"CF-KB", New Region("KB", "Gribingui", "CF", ERegionCategory.ECONOMIC_PREFECTURE)},
         {"CF-HM", New Region("HM", "Haut-Mbomou", "CF", ERegionCategory.PREFECTURE)},
         {"CF-HK", New Region("HK", "Haute-Kotto", "CF", ERegionCategory.PREFECTURE)},
         {"CF-HS", New Region("HS", "Haute-Sangha / Mambéré-Kadéï", "CF", ERegionCategory.PREFECTURE)},
         {"CF-KG", New Region("KG", "Kemö-Gïrïbïngï", "CF", ERegionCategory.PREFECTURE)},
         {"CF-LB", New Region("LB", "Lobaye", "CF", ERegionCategory.PREFECTURE)},
         {"CF-MB", New Region("MB", "Mbomou", "CF", ERegionCategory.PREFECTURE)},
         {"CF-NM", New Region("NM", "Nana-Mambéré", "CF", ERegionCategory.PREFECTURE)},
         {"CF-MP", New Region("MP", "Ombella-Mpoko", "CF", ERegionCategory.PREFECTURE)},
         {"CF-UK", New Region("UK", "Ouaka", "CF", ERegionCategory.PREFECTURE)},
         {"CF-AC", New Region("AC", "Ouham", "CF", ERegionCategory.PREFECTURE)},
         {"CF-OP", New Region("OP", "Ouham-Pendé", "CF", ERegionCategory.PREFECTURE)},
         {"CF-SE", New Region("SE", "Sangha", "CF", ERegionCategory.ECONOMIC_PREFECTURE)},
         {"CF-VK", New Region("VK", "Vakaga", "CF", ERegionCategory.PREFECTURE)}
        }
End Module
