''' <summary>
''' Maps Ukraine's subdivisions to Region values, where each key is "UA-" plus a two-digit code
''' string that keeps its leading zero, as in "UA-05" for Vinnytska oblast. None of the 27 codes has
''' an asterisk. Categories are not uniform: 43 is a REPUBLIC, 30 (Kyiv) and 40 (Sevastopol) are
''' CITY, and all the rest are REGION, so grouping by ERegionCategory yields three buckets. Kyiv
''' (30) and Kyivska oblast (32) are separate entries with similar names. The table is filled once,
''' when the module is first used, and ReadOnly guards only the field reference, not the
''' dictionary's contents.
''' </summary>
Public Module RegionsUA
    'https://en.wikipedia.org/wiki/Administrative_divisions_of_Ukraine
    'http://www.geonames.org
    Public ReadOnly IsoRegionsUA As Dictionary(Of String, Region) = New Dictionary(Of String, Region) From {
        {"UA-43", New Region("43", "Avtonomna Respublika Krym", "UA", ERegionCategory.REPUBLIC)},
        {"UA-71", New Region("71", "Cherkaska oblast", "UA", ERegionCategory.REGION)},
        {"UA-74", New Region("74", "Chernihivska oblast", "UA", ERegionCategory.REGION)},
        {"UA-77", New Region("77", "Chernivetska oblast", "UA", ERegionCategory.REGION)},
        {"UA-12", New Region("12", "Dnipropetrovska oblast", "UA", ERegionCategory.REGION)},
        {"UA-14", New Region("14", "Donetska oblast", "UA", ERegionCategory.REGION)},
        {"UA-26", New Region("26", "Ivano-Frankivska oblast", "UA", ERegionCategory.REGION)},
        {"UA-63", New Region("63", "Kharkivska oblast", "UA", ERegionCategory.REGION)},
        {"UA-65", New Region("65", "Khersonska oblast", "UA", ERegionCategory.REGION)},
        {"UA-68", New Region("68", "Khmelnytska oblast", "UA", ERegionCategory.REGION)},
        {"UA-35", New Region("35", "Kirovohradska oblast", "UA", ERegionCategory.REGION)},
        {"UA-30", New Region("30", "Kyiv", "UA", ERegionCategory.CITY)},
        {"UA-32", New Region("32", "Kyivska oblast", "UA", ERegionCategory.REGION)},
        {"UA-09", New Region("09", "Luhanska oblast", "UA", ERegionCategory.REGION)},
        {"UA-46", New Region("46", "Lvivska oblast", "UA", ERegionCategory.REGION)},
        {"UA-48", New Region("48", "Mykolaivska oblast", "UA", ERegionCategory.REGION)},
        {"UA-51", New Region("51", "Odeska oblast", "UA", ERegionCategory.REGION)},
        {"UA-53", New Region("53", "Poltavska oblast", "UA", ERegionCategory.REGION)},
        {"UA-56", New Region("56", "Rivnenska oblast", "UA", ERegionCategory.REGION)},
        {"UA-40", New Region("40", "Sevastopol", "UA", ERegionCategory.CITY)},
        {"UA-59", New Region("59", "Sumska oblast", "UA", ERegionCategory.REGION)},
        {"UA-61", New Region("61", "Ternopilska oblast", "UA", ERegionCategory.REGION)},
        {"UA-05", New Region("05", "Vinnytska oblast", "UA", ERegionCategory.REGION)},
        {"UA-07", New Region("07", "Volynska oblast", "UA", ERegionCategory.REGION)},
        {"UA-21", New Region("21", "Zakarpatska oblast", "UA", ERegionCategory.REGION)},
        {"UA-23", New Region("23", "Zaporizka oblast", "UA", ERegionCategory.REGION)},
        {"UA-18", New Region("18", "Zhytomyrska oblast", "UA", ERegionCategory.REGION)}
    }

End Module
