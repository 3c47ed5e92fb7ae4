''' <summary>
''' Maps New Zealand subdivision keys, "NZ-" plus a three-letter code, to Region records. Sixteen of
''' the 17 entries use REGION.
''' </summary>
Public Module RegionsNZ
    ''' <summary>
    ''' Only the Chatham Islands entry has an asterisk and the SPECIAL_ISLAND_AUTHORITY category, so
    ''' "NZ-CIT" misses while "NZ-CIT*" hits. Keys are upper case and the default comparer is
    ''' case-sensitive, so "nz-auk" is not found. A filter on REGION alone returns 16 entries, not
    ''' 17.
    ''' </summary>
    Public ReadOnly IsoRegionsNZ As New Dictionary(Of String, Region) From {
    {"NZ-AUK",New Region("AUK","Auckland","NZ",ERegionCategory.REGION)},
    {"NZ-BOP",New Region("BOP","Bay of Plenty","NZ",ERegionCategory.REGION)},
    {"NZ-CAN",New Region("CAN","Canterbury","NZ",ERegionCategory.REGION)},
    {"NZ-CIT*",New Region("CIT*","Chatham Islands Territory","NZ",ERegionCategory.SPECIAL_ISLAND_AUTHORITY)},
    {"NZ-GIS",New Region("GIS","Gisborne","NZ",ERegionCategory.REGION)},
    {"NZ-HKB",New Region("HKB","Hawke's Bay","NZ",ERegionCategory.REGION)},
    {"NZ-MWT",New Region("MWT","Manawatu-Wanganui","NZ",ERegionCategory.REGION)},
    {"NZ-MBH",New Region("MBH","Marlborough","NZ",ERegionCategory.REGION)},
    {"NZ-STL",New Region("STL","Southland","NZ",ERegionCategory.REGION)},
    {"NZ-NSN",New Region("NSN","Nelson","NZ",ERegionCategory.REGION)},
    {"NZ-NTL",New Region("NTL","Northland","NZ",ERegionCategory.REGION)},
    {"NZ-OTA",New Region("OTA","Otago","NZ",ERegionCategory.REGION)},
    {"NZ-TKI",New Region("TKI","Taranaki","NZ",ERegionCategory.REGION)},
    {"NZ-TAS",New Region("TAS","Tasman","NZ",ERegionCategory.REGION)},
    {"NZ-WTC",New Region("WTC","West Coast","NZ",ERegionCategory.REGION)},
    {"NZ-WGN",New Region("WGN","Wellington","NZ",ERegionCategory.REGION)},
    {"NZ-WKO",New Region("WKO","Waikato","NZ",ERegionCategory.REGION)}
    }
End Module
