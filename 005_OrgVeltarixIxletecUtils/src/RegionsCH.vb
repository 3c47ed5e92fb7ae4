''' <summary>
''' Holds Swiss cantons as a public dictionary that maps a full subdivision key such as "CH-ZH" to a
''' Region built from the short code "ZH", the name "Zürich", the country "CH" and the CANTON
''' category. Every key is the country code, a hyphen and the Region's first constructor argument,
''' and all 26 entries share the same country and category. Lookups use the default string comparer,
''' so they are case-sensitive: "ch-zh" finds nothing, and the indexer then throws
''' KeyNotFoundException while TryGetValue returns False. ReadOnly only fixes the field's reference,
''' so the dictionary's contents can still be changed by any caller.
''' </summary>
Public Module RegionsCH
 ' Source: https://en.wikipedia.org/wiki/ISO_3166-2:CH
    Public ReadOnly IsoRegionsCH As New Dictionary(Of String, Region) From {
 {"CH-AG", New Region("AG", "Aargau", "CH", ERegionCategory.CANTON)},
 {"CH-AR", New Region("AR", "Appenzell Ausserrhoden", "CH", ERegionCategory.CANTON)},
 {"CH-AI", New Region("AI", "Appenzell Innerrhoden", "CH", ERegionCategory.CANTON)},
 {"CH-BL", New Region("BL", "Basel-Landschaft", "CH", ERegionCategory.CANTON)},
 {"CH-BS", New Region("BS", "Basel-Stadt", "CH", ERegionCategory.CANTON)},
 {"CH-BE", New Region("BE", "Bern", "CH", ERegionCategory.CANTON)},
 {"CH-FR", New Region("FR", "Freiburg", "CH", ERegionCategory.CANTON)},
 {"CH-GE", New Region("GE", "Genève", "CH", ERegionCategory.CANTON)},
 {"CH-GL", New Region("GL", "Glarus", "CH", ERegionCategory.CANTON)},
 {"CH-GR", New Region("GR", "Graubünden", "CH", ERegionCategory.CANTON)},
 {"CH-JU", New Region("JU", "Jura", "CH", ERegionCategory.CANTON)},
 {"CH-LU", New Region("LU", "Luzern", "CH", ERegionCategory.CANTON)},
 {"CH-NE", New Region("NE", "Neuchâtel", "CH", ERegionCategory.CANTON)},
 {"CH-NW", New Region("NW", "Nidwalden", "CH", ERegionCategory.CANTON)},
 {"CH-OW", New Region("OW", "Obwalden", "CH", ERegionCategory.CANTON)},
 {"CH-SG", New Region("SG", "Sankt Gallen", "CH", ERegionCategory.CANTON)},
 {"CH-SH", New Region("SH", "Schaffhausen", "CH", ERegionCategory.CANTON)},
 {"CH-SZ", New Region("SZ", "Schwyz", "CH", ERegionCategory.CANTON)},
 {"CH-SO", New Region("SO", "Solothurn", "CH", ERegionCategory.CANTON)},
 {"CH-TG", New Region("TG", "Thurgau", "CH", ERegionCategory.CANTON)},
 {"CH-TI", New Region("TI", "Ticino", "CH", ERegionCategory.CANTON)},
 {"CH-UR", New Region("UR", "Uri", "CH", ERegionCategory.CANTON)},
 {"CH-VS", New Region("VS", "Valais", "CH", ERegionCategory.CANTON)},
 {"CH-VD", New Region("VD", "Vaud", "CH", ERegionCategory.CANTON)},
 {"CH-ZG", New Region("ZG", "Zug", "CH", ERegionCategory.CANTON)},
 {"CH-ZH", New Region("ZH", "Zürich", "CH", ERegionCategory.CANTON)}
}
End Module
