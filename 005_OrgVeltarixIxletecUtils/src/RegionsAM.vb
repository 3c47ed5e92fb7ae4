''' <summary>
''' Maps eleven two-letter "AM-" keys, without asterisks, to Armenian Regions; ten are REGION and
''' only "AM-ER", Erevan, is CITY.
''' </summary>
Public Module RegionsAM

    ''' <summary>
    ''' Listed by name rather than code, so SH comes last; the initializer adds entries one by one
    ''' and a repeated key throws when the module initialises.
    ''' </summary>
    Public ReadOnly IsoRegionsAM As New Dictionary(Of String, Region) From {
        {"AM-AG", New Region("AG", "Aragac̣otn", "AM", ERegionCategory.REGION)},
        {"AM-AR", New Region("AR", "Ararat", "AM", ERegionCategory.REGION)},
        {"AM-AV", New Region("AV", "Armavir", "AM", ERegionCategory.REGION)},
        {"AM-ER", New Region("ER", "Erevan", "AM", ERegionCategory.CITY)},
        {"AM-GR", New Region("GR", "Geġark'unik'", "AM", ERegionCategory.REGION)},
        {"AM-KT", New Region("KT", "Kotayk'", "AM", ERegionCategory.REGION)},
        {"AM-LO", New Region("LO", "Loṙi", "AM", ERegionCategory.REGION)},
        {"AM-SU", New Region("SU", "Syunik'", "AM", ERegionCategory.REGION)},
        {"AM-TV", New Region("TV", "Tavuš", "AM", ERegionCategory.REGION)},
        {"AM-VD", New Region("VD", "Vayoć Jor", "AM", ERegionCategory.REGION)},
        {"AM-SH", New Region("SH", "Širak", "AM", ERegionCategory.REGION)}
    }

End Module
