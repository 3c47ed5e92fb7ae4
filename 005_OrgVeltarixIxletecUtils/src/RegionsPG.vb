''' <summary>
''' Maps Papua New Guinea's 22 subdivision keys, "PG-" plus a three-letter code, to Region records.
''' Twenty are PROVINCE, "PG-NSB" is AUTONOMOUS_REGION and "PG-NCD" is DISTRICT.
''' </summary>
Public Module RegionsPG
    ''' <summary>
    ''' Codes do not follow the names' initials; for example, West Sepik is "SAN" and Central is
    ''' "CPM", so never derive a key from a name. Only Hela and Jiwaka carry an asterisk ("PG-HLA*",
    ''' "PG-JWK*"). The whole table is one initializer, so a duplicate key anywhere makes Add throw
    ''' when the module is first used, and every later access to the module then fails as well.
    ''' </summary>
    Public ReadOnly IsoRegionsPG As New Dictionary(Of String, Region) From {
    {"PG-NSB",New Region("NSB","Bougainville","PG",ERegionCategory.AUTONOMOUS_REGION)},
    {"PG-CPM",New Region("CPM","Central","PG",ERegionCategory.PROVINCE)},
    {"PG-CPK",New Region("CPK","Chimbu","PG",ERegionCategory.PROVINCE)},
    {"PG-EBR",New Region("EBR","East New Britain","PG",ERegionCategory.PROVINCE)},
    {"PG-ESW",New Region("ESW","East Sepik","PG",ERegionCategory.PROVINCE)},
    {"PG-EHG",New Region("EHG","Eastern Highlands","PG",ERegionCategory.PROVINCE)},
    {"PG-EPW",New Region("EPW","Enga","PG",ERegionCategory.PROVINCE)},
    {"PG-GPK",New Region("GPK","Gulf","PG",ERegionCategory.PROVINCE)},
    {"PG-HLA*",New Region("HLA*","Hela","PG",ERegionCategory.PROVINCE)},
    {"PG-JWK*",New Region("JWK*","Jiwaka","PG",ERegionCategory.PROVINCE)},
    {"PG-MPM",New Region("MPM","Madang","PG",ERegionCategory.PROVINCE)},
    {"PG-MRL",New Region("MRL","Manus","PG",ERegionCategory.PROVINCE)},
    {"PG-MBA",New Region("MBA","Milne Bay","PG",ERegionCategory.PROVINCE)},
    {"PG-MPL",New Region("MPL","Morobe","PG",ERegionCategory.PROVINCE)},
    {"PG-NCD",New Region("NCD","National Capital District (Port Moresby)","PG",ERegionCategory.DISTRICT)},
    {"PG-NIK",New Region("NIK","New Ireland","PG",ERegionCategory.PROVINCE)},
    {"PG-NPP",New Region("NPP","Northern","PG",ERegionCategory.PROVINCE)},
    {"PG-SHM",New Region("SHM","Southern Highlands","PG",ERegionCategory.PROVINCE)},
    {"PG-WBK",New Region("WBK","West New Britain","PG",ERegionCategory.PROVINCE)},
    {"PG-SAN",New Region("SAN","West Sepik","PG",ERegionCategory.PROVINCE)},
    {"PG-WPD",New Region("WPD","Western","PG",ERegionCategory.PROVINCE)},
    {"PG-WHM",New Region("WHM","Western Highlands","PG",ERegionCategory.PROVINCE)}
    }
End Module
