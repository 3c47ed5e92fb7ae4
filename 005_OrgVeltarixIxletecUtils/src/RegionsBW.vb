''' <summary>
''' Maps sixteen "BW-&lt;code&gt;" keys to Regions for country code BW across three categories. Ten
''' are DISTRICT, two are CITY (Francistown and Gaborone), and four are TOWN (Jwaneng, Lobatse,
''' Selibe Phikwe and Sowa Town).
''' </summary>
Public Module RegionsBW
    ''' <summary>
    ''' Every code ends in an asterisk that stays in the key, for example "BW-GA*" for Gaborone. A
    ''' lookup without the asterisk misses. Codes are not always name prefixes: Sowa Town is
    ''' "BW-ST*".
    ''' </summary>
    Public ReadOnly IsoRegionsBW As New Dictionary(Of String, Region) From {
        {"BW-CE*", New Region("CE*", "Central", "BW", ERegionCategory.DISTRICT)},
         {"BW-CH*", New Region("CH*", "Chobe", "BW", ERegionCategory.DISTRICT)},
         {"BW-FR*", New Region("FR*", "Francistown", "BW", ERegionCategory.CITY)},
         {"BW-GA*", New Region("GA*", "Gaborone", "BW", ERegionCategory.CITY)},
         {"BW-GH*", New Region("GH*", "Ghanzi", "BW", ERegionCategory.DISTRICT)},
         {"BW-JW*", New Region("JW*", "Jwaneng", "BW", ERegionCategory.TOWN)},
         {"BW-KG*", New Region("KG*", "Kgalagadi", "BW", ERegionCategory.DISTRICT)},
         {"BW-KL*", New Region("KL*", "Kgatleng", "BW", ERegionCategory.DISTRICT)},
         {"BW-KW*", New Region("KW*", "Kweneng", "BW", ERegionCategory.DISTRICT)},
         {"BW-LO*", New Region("LO*", "Lobatse", "BW", ERegionCategory.TOWN)},
         {"BW-NE*", New Region("NE*", "North East", "BW", ERegionCategory.DISTRICT)},
         {"BW-NW*", New Region("NW*", "North West", "BW", ERegionCategory.DISTRICT)},
         {"BW-SP*", New Region("SP*", "Selibe Phikwe", "BW", ERegionCategory.TOWN)},
         {"BW-SE*", New Region("SE*", "South East", "BW", ERegionCategory.DISTRICT)},
         {"BW-SO*", New Region("SO*", "Southern", "BW", ERegionCategory.DISTRICT)},
         {"BW-ST*", New Region("ST*", "Sowa Town", "BW", ERegionCategory.TOWN)}
        }
End Module
