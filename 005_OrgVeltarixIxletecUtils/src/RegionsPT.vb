''' <summary>
''' Maps "PT-" keys with zero-padded two-digit suffixes to Regions. Lookups must keep the padding,
''' so "PT-7" misses where "PT-07" finds Évora. Of the twenty entries, codes 20 and 30 are
''' AUTONOMOUS_REGION and the other eighteen, 01 through 18, are DISTRICT. Callers filtering by
''' category therefore get two kinds from this table. Entries are written in name order, so 30
''' appears before 20 and 07 comes last. Any code needing numeric order must sort the keys itself.
''' </summary>
Public Module RegionsPT
	Public ReadOnly IsoRegionsPT As New Dictionary(Of String, Region) From {{"PT-01", New Region("01", "Aveiro", "PT", ERegionCategory.DISTRICT)}, {"PT-02", New Region("02", "Beja", "PT", ERegionCategory.DISTRICT)}, {"PT-03", New Region("03", "Braga", "PT", ERegionCategory.DISTRICT)}, {"PT-04", New Region("04", "Bragança", "PT", ERegionCategory.DISTRICT)}, {"PT-05", New Region("05", "Castelo Branco", "PT", ERegionCategory.DISTRICT)}, {"PT-06", New Region("06", "Coimbra", "PT", ERegionCategory.DISTRICT)}, {"PT-08", New Region("08", "Faro", "PT", ERegionCategory.DISTRICT)}, {"PT-09", New Region("09", "Guarda", "PT", ERegionCategory.DISTRICT)}, {"PT-10", New Region("10", "Leiria", "PT", ERegionCategory.DISTRICT)}, {"PT-11", New Region("11", "Lisboa", "PT", ERegionCategory.DISTRICT)}, {"PT-12", New Region("12", "Portalegre", "PT", ERegionCategory.DISTRICT)}, {"PT-13", New Region("13", "Porto", "PT", ERegionCategory.DISTRICT)}, {"PT-30", New Region("30", "Região Autónoma da Madeira", "PT", ERegionCategory.AUTONOMOUS_REGION)}, {"PT-20", New Region("20", "Região Autónoma dos Açores", "PT", ERegionCategory.AUTONOMOUS_REGION)}, {"PT-14", New Region("14", "Santarém", "PT", ERegionCategory.DISTRICT)}, {"PT-15", New Region("15", "Setúbal", "PT", ERegionCategory.DISTRICT)}, {"PT-16", New Region("16", "Viana do Castelo", "PT", ERegionCategory.DISTRICT)}, {"PT-17", New Region("17", "Vila Real", "PT", ERegionCategory.DISTRICT)}, {"PT-18", New Region("18", "Viseu", "PT", ERegionCategory.DISTRICT)}, {"PT-07", New Region("07", "Évora", "PT", ERegionCategory.DISTRICT)}}
End Module
