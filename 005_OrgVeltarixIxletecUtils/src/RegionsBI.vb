''' <summary>
''' Maps each of eighteen "BI-&lt;code&gt;" keys to a PROVINCE Region for country code BI. Each key
''' is the country code, a hyphen, and the Region's first argument.
''' </summary>
Public Module RegionsBI
    ''' <summary>
    ''' Each code is two letters followed by an asterisk that is part of the key. "BI-GI*" returns
    ''' Gitega, while "BI-GI" is not found and makes the indexer throw KeyNotFoundException. The
    ''' letters follow no single rule from the name: Bujumbura Rural is "BL*" and Karuzi is "KR*". A
    ''' repeated key would throw ArgumentException when the table is first built.
    ''' </summary>
    Public ReadOnly IsoRegionsBI As New Dictionary(Of String, Region) From {
        {"BI-BB*", New Region("BB*", "Bubanza", "BI", ERegionCategory.PROVINCE)},
         {"BI-BM*", New Region("BM*", "Bujumbura Mairie", "BI", ERegionCategory.PROVINCE)},
         {"BI-BL*", New Region("BL*", "Bujumbura Rural", "BI", ERegionCategory.PROVINCE)},
         {"BI-BR*", New Region("BR*", "Bururi", "BI", ERegionCategory.PROVINCE)},
         {"BI-CA*", New Region("CA*", "Cankuzo", "BI", ERegionCategory.PROVINCE)},
         {"BI-CI*", New Region("CI*", "Cibitoke", "BI", ERegionCategory.PROVINCE)},
         {"BI-GI*", New Region("GI*", "Gitega", "BI", ERegionCategory.PROVINCE)},
         {"BI-KR*", New Region("KR*", "Karuzi", "BI", ERegionCategory.PROVINCE)},
         {"BI-KY*", New Region("KY*", "Kayanza", "BI", ERegionCategory.PROVINCE)},
         {"BI-KI*", New Region("KI*", "Kirundo", "BI", ERegionCategory.PROVINCE)},
         {"BI-MA*", New Region("MA*", "Makamba", "BI", ERegionCategory.PROVINCE)},
         {"BI-MU*", New Region("MU*", "Muramvya", "BI", ERegionCategory.PROVINCE)},
         {"BI-MY*", New Region("MY*", "Muyinga", "BI", ERegionCategory.PROVINCE)},
         {"BI-MW*", New Region("MW*", "Mwaro", "BI", ERegionCategory.PROVINCE)},
         {"BI-NG*", New Region("NG*", "Ngozi", "BI", ERegionCategory.PROVINCE)},
         {"BI-RM*", New Region("RM*", "Rumonge", "BI", ERegionCategory.PROVINCE)},
         {"BI-RT*", New Region("RT*", "Rutana", "BI", ERegionCategory.PROVINCE)},
         {"BI-RY*", New Region("RY*", "Ruyigi", "BI", ERegionCategory.PROVINCE)}
        }
End Module
