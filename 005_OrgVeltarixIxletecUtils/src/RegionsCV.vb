''' <summary>
''' Maps Cape Verdean subdivision keys to Region objects with country "CV", mixing two levels in one
''' flat dictionary. "CV-B*" and "CV-S*" are GEOGRAPHICAL_REGION entries, and the other 22 are
''' MUNICIPALITY, so code wanting one level must filter by category. Most codes end in an asterisk
''' that the key must include, as in "CV-PR*" for Praia, but "CV-SD" for São Domingos has none, so
''' every lookup must use the key exactly as listed. Codes have one or two letters before any
''' asterisk, and matching is case-sensitive under the default comparer.
''' </summary>
Public Module RegionsCV
 ' Source: https://en.wikipedia.org/wiki/ISO_3166-2:CV
    Public ReadOnly IsoRegionsCV As New Dictionary(Of String, Region) From {
 {"CV-BV*", New Region("BV*", "Boa Vista", "CV", ERegionCategory.MUNICIPALITY)},
 {"CV-BR*", New Region("BR*", "Brava", "CV", ERegionCategory.MUNICIPALITY)},
 {"CV-B*", New Region("B*", "Ilhas de Barlavento", "CV", ERegionCategory.GEOGRAPHICAL_REGION)},
 {"CV-S*", New Region("S*", "Ilhas de Sotavento", "CV", ERegionCategory.GEOGRAPHICAL_REGION)},
 {"CV-MA*", New Region("MA*", "Maio", "CV", ERegionCategory.MUNICIPALITY)},
 {"CV-MO*", New Region("MO*", "Mosteiros", "CV", ERegionCategory.MUNICIPALITY)},
 {"CV-PA*", New Region("PA*", "Paul", "CV", ERegionCategory.MUNICIPALITY)},
 {"CV-PN*", New Region("PN*", "Porto Novo", "CV", ERegionCategory.MUNICIPALITY)},
 {"CV-PR*", New Region("PR*", "Praia", "CV", ERegionCategory.MUNICIPALITY)},
 {"CV-RB*", New Region("RB*", "Ribeira Brava", "CV", ERegionCategory.MUNICIPALITY)},
 {"CV-RG*", New Region("RG*", "Ribeira Grande", "CV", ERegionCategory.MUNICIPALITY)},
 {"CV-RS*", New Region("RS*", "Ribeira Grande de Santiago", "CV", ERegionCategory.MUNICIPALITY)},
 {"CV-SL*", New Region("SL*", "Sal", "CV", ERegionCategory.MUNICIPALITY)},
 {"CV-CA*", New Region("CA*", "Santa Catarina", "CV", ERegionCategory.MUNICIPALITY)},
 {"CV-CF*", New Region("CF*", "Santa Catarina do Fogo", "CV", ERegionCategory.MUNICIPALITY)},
 {"CV-CR*", New Region("CR*", "Santa Cruz", "CV", ERegionCategory.MUNICIPALITY)},
 {"CV-SD", New Region("SD", "São Domingos", "CV", ERegionCategory.MUNICIPALITY)},
 {"CV-SF*", New Region("SF*", "São Filipe", "CV", ERegionCategory.MUNICIPALITY)},
 {"CV-SO*", New Region("SO*", "São Lourenço dos Órgãos", "CV", ERegionCategory.MUNICIPALITY)},
 {"CV-SM*", New Region("SM*", "São Miguel", "CV", ERegionCategory.MUNICIPALITY)},
 {"CV-SS*", New Region("SS*", "São Salvador do Mundo", "CV", ERegionCategory.MUNICIPALITY)},
 {"CV-SV*", New Region("SV*", "São Vicente", "CV", ERegionCategory.MUNICIPALITY)},
 {"CV-TA*", New Region("TA*", "Tarrafal", "CV", ERegionCategory.MUNICIPALITY)},
 {"CV-TS*", New Region("TS*", "Tarrafal de São Nicolau", "CV", ERegionCategory.MUNICIPALITY)}
}
End Module
