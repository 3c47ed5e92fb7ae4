''' <summary>
''' Maps 26 "CD-&lt;code&gt;" keys to Regions for country code CD. Each key is the country code, a
''' hyphen, and the Region's first argument. Twenty-five entries are PROVINCE, and Kinshasa
''' ("CD-KN") is CITY. The table is built once, when the module is first used, and a duplicate key
''' would make that initialization throw.
''' </summary>
Public Module RegionsCD
    ''' <summary>
    ''' Codes take two forms: 23 end in an asterisk, while "CD-KE", "CD-KN" and "CD-EQ" have none. A
    ''' caller therefore can't add or strip the asterisk by rule and must use each key exactly as
    ''' listed. Codes also don't track names; Kongo Central, for example, is "BC*". Équateur comes
    ''' last in the name order, after Tshuapa, which has no effect on lookups.
    ''' </summary>
    Public ReadOnly IsoRegionsCD As New Dictionary(Of String, Region) From {
        {"CD-BU*", New Region("BU*", "Bas-Uélé", "CD", ERegionCategory.PROVINCE)},
         {"CD-HK*", New Region("HK*", "Haut-Katanga", "CD", ERegionCategory.PROVINCE)},
         {"CD-HL*", New Region("HL*", "Haut-Lomami", "CD", ERegionCategory.PROVINCE)},
         {"CD-HU*", New Region("HU*", "Haut-Uélé", "CD", ERegionCategory.PROVINCE)},
         {"CD-IT*", New Region("IT*", "Ituri", "CD", ERegionCategory.PROVINCE)},
         {"CD-KS*", New Region("KS*", "Kasaï", "CD", ERegionCategory.PROVINCE)},
         {"CD-KC*", New Region("KC*", "Kasaï Central", "CD", ERegionCategory.PROVINCE)},
         {"CD-KE", New Region("KE", "Kasaï Oriental", "CD", ERegionCategory.PROVINCE)},
         {"CD-KN", New Region("KN", "Kinshasa", "CD", ERegionCategory.CITY)},
         {"CD-BC*", New Region("BC*", "Kongo Central", "CD", ERegionCategory.PROVINCE)},
         {"CD-KG*", New Region("KG*", "Kwango", "CD", ERegionCategory.PROVINCE)},
         {"CD-KL*", New Region("KL*", "Kwilu", "CD", ERegionCategory.PROVINCE)},
         {"CD-LO*", New Region("LO*", "Lomami", "CD", ERegionCategory.PROVINCE)},
         {"CD-LU*", New Region("LU*", "Lualaba", "CD", ERegionCategory.PROVINCE)},
         {"CD-MN*", New Region("MN*", "Mai-Ndombe", "CD", ERegionCategory.PROVINCE)},
         {"CD-MA*", New Region("MA*", "Maniema", "CD", ERegionCategory.PROVINCE)},
         {"CD-MO*", New Region("MO*", "Mongala", "CD", ERegionCategory.PROVINCE)},
         {"CD-NK*", New Region("NK*", "Nord-Kivu", "CD", ERegionCategory.PROVINCE)},
         {"CD-NU*", New Region("NU*", "Nord-Ubangi", "CD", ERegionCategory.PROVINCE)},
         {"CD-SA*", New Region("SA*", "Sankuru", "CD", ERegionCategory.PROVINCE)},
         {"CD-SK*", New Region("SK*", "Sud-Kivu", "CD", ERegionCategory.PROVINCE)},
         {"CD-SU*", New Region("SU*", "Sud-Ubangi", "CD", ERegionCategory.PROVINCE)},
         {"CD-TA*", New Region("TA*", "Tanganyika", "CD", ERegionCategory.PROVINCE)},
         {"CD-TO*", New Region("TO*", "Tshopo", "CD", ERegionCategory.PROVINCE)},
         {"CD-TU*", New Region("TU*", "Tshuapa", "CD", ERegionCategory.PROVINCE)},
         {"CD-EQ", New Region("EQ", "Équateur", "CD", ERegionCategory.PROVINCE)}
        }
End Module
