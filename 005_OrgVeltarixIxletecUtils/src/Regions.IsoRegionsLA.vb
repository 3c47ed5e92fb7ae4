''' <summary>
''' Holds Lao subdivisions keyed by "LA-" plus a two-letter code. Every key except "LA-AT" ends in
''' an asterisk, which must be part of the lookup string. Two entries share the name "Viangchan":
''' "LA-VT*" is a PREFECTURE and "LA-VI*" is a PROVINCE. A name alone therefore does not pick one
''' entry, and the key or the category has to be used. Every other entry is a PROVINCE.
''' </summary>
Public Module RegionsLA
    Public ReadOnly IsoRegionsLA As New Dictionary(Of String, Region) From {
        {"LA-AT", New Region("AT", "Attapu", "LA", ERegionCategory.PROVINCE)},
        {"LA-BK*", New Region("BK*", "Bokèo", "LA", ERegionCategory.PROVINCE)},
        {"LA-BL*", New Region("BL*", "Bolikhamxai", "LA", ERegionCategory.PROVINCE)},
        {"LA-CH*", New Region("CH*", "Champasak", "LA", ERegionCategory.PROVINCE)},
        {"LA-HO*", New Region("HO*", "Houaphan", "LA", ERegionCategory.PROVINCE)},
        {"LA-KH*", New Region("KH*", "Khammouan", "LA", ERegionCategory.PROVINCE)},
        {"LA-LM*", New Region("LM*", "Louang Namtha", "LA", ERegionCategory.PROVINCE)},
        {"LA-LP*", New Region("LP*", "Louangphabang", "LA", ERegionCategory.PROVINCE)},
        {"LA-OU*", New Region("OU*", "Oudômxai", "LA", ERegionCategory.PROVINCE)},
        {"LA-PH*", New Region("PH*", "Phôngsali", "LA", ERegionCategory.PROVINCE)},
        {"LA-SL*", New Region("SL*", "Salavan", "LA", ERegionCategory.PROVINCE)},
        {"LA-SV*", New Region("SV*", "Savannakhét", "LA", ERegionCategory.PROVINCE)},
        {"LA-VT*", New Region("VT*", "Viangchan", "LA", ERegionCategory.PREFECTURE)},
        {"LA-VI*", New Region("VI*", "Viangchan", "LA", ERegionCategory.PROVINCE)},
        {"LA-XA*", New Region("XA*", "Xaignabouli", "LA", ERegionCategory.PROVINCE)},
        {"LA-XS*", New Region("XS*", "Xaisômboun", "LA", ERegionCategory.PROVINCE)},
        {"LA-XI*", New Region("XI*", "Xiangkhouang", "LA", ERegionCategory.PROVINCE)},
        {"LA-XE*", New Region("XE*", "Xékong", "LA", ERegionCategory.PROVINCE)}
    }
End Module
