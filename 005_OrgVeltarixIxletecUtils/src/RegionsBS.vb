''' <summary>
''' Maps "BS-&lt;code&gt;" keys to Regions for country code BS, 32 entries in all. Each key is the
''' country code, a hyphen, and the Region's first argument. Thirty-one entries are DISTRICT; New
''' Providence ("BS-NP*") alone is ISLAND, so anything that groups or filters by category sees it
''' separately. The table is built once, when the module is first used, and every caller shares it.
''' </summary>
Public Module RegionsBS
    ''' <summary>
    ''' Every code is two letters plus an asterisk, and the asterisk must be in the lookup key.
    ''' "BS-EX*" yields Exuma, while "BS-EX" makes the indexer throw KeyNotFoundException and makes
    ''' TryGetValue return False. Codes can't be derived from names: City of Freeport is "FP*",
    ''' Central Abaco "CO*", Central Andros "CS*" and Central Eleuthera "CE*", while South Eleuthera
    ''' is "SE*". ReadOnly fixes only the field's reference, so entries added or removed through it
    ''' are seen by all users.
    ''' </summary>
    Public ReadOnly IsoRegionsBS As New Dictionary(Of String, Region) From {
        {"BS-AK*", New Region("AK*", "Acklins", "BS", ERegionCategory.DISTRICT)},
         {"BS-BY*", New Region("BY*", "Berry Islands", "BS", ERegionCategory.DISTRICT)},
         {"BS-BI*", New Region("BI*", "Bimini", "BS", ERegionCategory.DISTRICT)},
         {"BS-BP*", New Region("BP*", "Black Point", "BS", ERegionCategory.DISTRICT)},
         {"BS-CI*", New Region("CI*", "Cat Island", "BS", ERegionCategory.DISTRICT)},
         {"BS-CO*", New Region("CO*", "Central Abaco", "BS", ERegionCategory.DISTRICT)},
         {"BS-CS*", New Region("CS*", "Central Andros", "BS", ERegionCategory.DISTRICT)},
         {"BS-CE*", New Region("CE*", "Central Eleuthera", "BS", ERegionCategory.DISTRICT)},
         {"BS-FP*", New Region("FP*", "City of Freeport", "BS", ERegionCategory.DISTRICT)},
         {"BS-CK*", New Region("CK*", "Crooked Island and Long Cay", "BS", ERegionCategory.DISTRICT)},
         {"BS-EG*", New Region("EG*", "East Grand Bahama", "BS", ERegionCategory.DISTRICT)},
         {"BS-EX*", New Region("EX*", "Exuma", "BS", ERegionCategory.DISTRICT)},
         {"BS-GC*", New Region("GC*", "Grand Cay", "BS", ERegionCategory.DISTRICT)},
         {"BS-HI*", New Region("HI*", "Harbour Island", "BS", ERegionCategory.DISTRICT)},
         {"BS-HT*", New Region("HT*", "Hope Town", "BS", ERegionCategory.DISTRICT)},
         {"BS-IN*", New Region("IN*", "Inagua", "BS", ERegionCategory.DISTRICT)},
         {"BS-LI*", New Region("LI*", "Long Island", "BS", ERegionCategory.DISTRICT)},
         {"BS-MC*", New Region("MC*", "Mangrove Cay", "BS", ERegionCategory.DISTRICT)},
         {"BS-MG*", New Region("MG*", "Mayaguana", "BS", ERegionCategory.DISTRICT)},
         {"BS-MI*", New Region("MI*", "Moore's Island", "BS", ERegionCategory.DISTRICT)},
         {"BS-NP*", New Region("NP*", "New Providence", "BS", ERegionCategory.ISLAND)},
         {"BS-NO*", New Region("NO*", "North Abaco", "BS", ERegionCategory.DISTRICT)},
         {"BS-NS*", New Region("NS*", "North Andros", "BS", ERegionCategory.DISTRICT)},
         {"BS-NE*", New Region("NE*", "North Eleuthera", "BS", ERegionCategory.DISTRICT)},
         {"BS-RI*", New Region("RI*", "Ragged Island", "BS", ERegionCategory.DISTRICT)},
         {"BS-RC*", New Region("RC*", "Rum Cay", "BS", ERegionCategory.DISTRICT)},
         {"BS-SS*", New Region("SS*", "San Salvador", "BS", ERegionCategory.DISTRICT)},
         {"BS-SO*", New Region("SO*", "South Abaco", "BS", ERegionCategory.DISTRICT)},
         {"BS-SA*", New Region("SA*", "South Andros", "BS", ERegionCategory.DISTRICT)},
         {"BS-SE*", New Region("SE*", "South Eleuthera", "BS", ERegionCategory.DISTRICT)},
         {"BS-SW*", New Region("SW*", "Spanish Wells", "BS", ERegionCategory.DISTRICT)},
         {"BS-WG*", New Region("WG*", "West Grand Bahama", "BS", ERegionCategory.DISTRICT)}
        }
End Module
