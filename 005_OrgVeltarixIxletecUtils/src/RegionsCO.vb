''' <summary>
''' Maps Colombian subdivision keys to Region objects with country "CO". Of these, 32 entries are
''' DEPARTMENT and the Bogotá capital district "CO-DC*" is CAPITAL_DISTRICT. Short codes are mostly
''' three letters, but "DC*" has two, so code must not assume a fixed code length. Every code ends
''' in an asterisk, so "CO-ANT*" finds Antioquia while "CO-ANT" does not, and the default comparer
''' makes the match case-sensitive. Because the From initializer calls Add for each pair, a repeated
''' key would throw ArgumentException while the module initializes, and every later access to this
''' dictionary would then fail.
''' </summary>
Public Module RegionsCO
 ' Source: https://en.wikipedia.org/wiki/ISO_3166-2:CO
    Public ReadOnly IsoRegionsCO As New Dictionary(Of String, Region) From {
 {"CO-AMA*", New Region("AMA*", "Amazonas", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-ANT*", New Region("ANT*", "Antioquia", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-ARA*", New Region("ARA*", "Arauca", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-ATL*", New Region("ATL*", "Atlántico", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-BOL*", New Region("BOL*", "Bolívar", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-BOY*", New Region("BOY*", "Boyacá", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-CAL*", New Region("CAL*", "Caldas", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-CAQ*", New Region("CAQ*", "Caquetá", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-CAS*", New Region("CAS*", "Casanare", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-CAU*", New Region("CAU*", "Cauca", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-CES*", New Region("CES*", "Cesar", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-CHO*", New Region("CHO*", "Chocó", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-CUN*", New Region("CUN*", "Cundinamarca", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-COR*", New Region("COR*", "Córdoba", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-DC*", New Region("DC*", "Distrito Capital de Bogotá", "CO", ERegionCategory.CAPITAL_DISTRICT)},
 {"CO-GUA*", New Region("GUA*", "Guainía", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-GUV*", New Region("GUV*", "Guaviare", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-HUI*", New Region("HUI*", "Huila", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-LAG*", New Region("LAG*", "La Guajira", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-MAG*", New Region("MAG*", "Magdalena", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-MET*", New Region("MET*", "Meta", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-NAR*", New Region("NAR*", "Nariño", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-NSA*", New Region("NSA*", "Norte de Santander", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-PUT*", New Region("PUT*", "Putumayo", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-QUI*", New Region("QUI*", "Quindío", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-RIS*", New Region("RIS*", "Risaralda", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-SAP*", New Region("SAP*", "San Andrés, Providencia y Santa Catalina", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-SAN*", New Region("SAN*", "Santander", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-SUC*", New Region("SUC*", "Sucre", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-TOL*", New Region("TOL*", "Tolima", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-VAC*", New Region("VAC*", "Valle del Cauca", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-VAU*", New Region("VAU*", "Vaupés", "CO", ERegionCategory.DEPARTMENT)},
 {"CO-VID*", New Region("VID*", "Vichada", "CO", ERegionCategory.DEPARTMENT)}
}
End Module
