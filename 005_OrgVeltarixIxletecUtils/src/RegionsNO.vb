''' <summary>
''' Maps Norway's 20 subdivision keys, "NO-" plus a two-digit code, to Region records. Eighteen are
''' COUNTY, and the two Arctic entries, 21 and 22, are ARCTIC_REGION.
''' </summary>
Public Module RegionsNO
    ''' <summary>
    ''' Codes are strings with leading zeros, so "NO-02" finds Akershus while "NO-2" finds nothing.
    ''' A caller holding a number must pad it to two digits first. No key here has an asterisk.
    ''' Entries are not in code order (02, 09, 06 and so on), and a Dictionary does not promise
    ''' insertion-order enumeration, so sort explicitly when order matters.
    ''' </summary>
    Public ReadOnly IsoRegionsNO As New Dictionary(Of String, Region) From {
    {"NO-02",New Region("02","Akershus","NO",ERegionCategory.COUNTY)},
    {"NO-09",New Region("09","Aust-Agder","NO",ERegionCategory.COUNTY)},
    {"NO-06",New Region("06","Buskerud","NO",ERegionCategory.COUNTY)},
    {"NO-20",New Region("20","Finnmark","NO",ERegionCategory.COUNTY)},
    {"NO-04",New Region("04","Hedmark","NO",ERegionCategory.COUNTY)},
    {"NO-12",New Region("12","Hordaland","NO",ERegionCategory.COUNTY)},
    {"NO-22",New Region("22","Jan Mayen (Arctic Region) (see also separate country code entry under SJ)","NO",ERegionCategory.ARCTIC_REGION)},
    {"NO-15",New Region("15","Møre og Romsdal","NO",ERegionCategory.COUNTY)},
    {"NO-18",New Region("18","Nordland","NO",ERegionCategory.COUNTY)},
    {"NO-05",New Region("05","Oppland","NO",ERegionCategory.COUNTY)},
    {"NO-03",New Region("03","Oslo","NO",ERegionCategory.COUNTY)},
    {"NO-11",New Region("11","Rogaland","NO",ERegionCategory.COUNTY)},
    {"NO-19",New Region("19","Romsa","NO",ERegionCategory.COUNTY)},
    {"NO-14",New Region("14","Sogn og Fjordane","NO",ERegionCategory.COUNTY)},
    {"NO-21",New Region("21","Svalbard (Arctic Region) (see also separate country code entry under SJ)","NO",ERegionCategory.ARCTIC_REGION)},
    {"NO-08",New Region("08","Telemark","NO",ERegionCategory.COUNTY)},
    {"NO-50",New Region("50","Trøndelag","NO",ERegionCategory.COUNTY)},
    {"NO-10",New Region("10","Vest-Agder","NO",ERegionCategory.COUNTY)},
    {"NO-07",New Region("07","Vestfold","NO",ERegionCategory.COUNTY)},
    {"NO-01",New Region("01","Østfold","NO",ERegionCategory.COUNTY)}
    }
End Module
