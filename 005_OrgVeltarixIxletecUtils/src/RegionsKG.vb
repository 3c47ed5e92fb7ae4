''' <summary>
''' Lists Kyrgyz subdivisions as a shared dictionary in which seven entries are REGION and two,
''' Bishkek and Gorod Osh, are CITY.
''' </summary>
Public Module RegionsKG
    ''' <summary>
    ''' Codes differ in length and all end in an asterisk. "KG-GO*" is the city of Osh while "KG-O*"
    ''' is the Osh region, so a key must match exactly to pick between them.
    ''' </summary>
    Public ReadOnly IsoRegionsKG As New Dictionary(Of String, Region) From {
            {"KG-B*", New Region("B*", "Batken", "KG", ERegionCategory.REGION)},
            {"KG-GB*", New Region("GB*", "Bishkek", "KG", ERegionCategory.CITY)},
            {"KG-C*", New Region("C*", "Chuyskaya oblast'", "KG", ERegionCategory.REGION)},
            {"KG-J*", New Region("J*", "Dzhalal-Abadskaya oblast'", "KG", ERegionCategory.REGION)},
            {"KG-GO*", New Region("GO*", "Gorod Osh", "KG", ERegionCategory.CITY)},
            {"KG-Y*", New Region("Y*", "Issyk-Kul'skaja oblast'", "KG", ERegionCategory.REGION)},
            {"KG-N*", New Region("N*", "Naryn", "KG", ERegionCategory.REGION)},
            {"KG-O*", New Region("O*", "Osh", "KG", ERegionCategory.REGION)},
            {"KG-T*", New Region("T*", "Talas", "KG", ERegionCategory.REGION)}
                                                                   }
End Module
