''' <summary>
''' Builds a dictionary of 27 entries from "BR-&lt;code&gt;" keys to Regions for country code BR.
''' Each key is the country code, a hyphen, and the two-letter code given as the Region's first
''' argument. Twenty-six entries are STATE. The one exception, "BR-DF" (Distrito Federal), is
''' FEDERAL_DISTRICT, so code that filters by category treats it apart from the rest.
''' </summary>
Public Module RegionsBR
    ''' <summary>
    ''' No code has an asterisk, so plain two-letter keys such as "BR-SP" work; the case-sensitive
    ''' default comparer makes "br-sp" miss. Several codes differ from a name's first two letters:
    ''' Paraná is "PR", Paraíba "PB" and Pará "PA", and Rondônia is "RO" while Roraima is "RR".
    ''' Entries are ordered by name, which lookups ignore. Adding a key that is already present
    ''' makes the initializer throw ArgumentException.
    ''' </summary>
    Public ReadOnly IsoRegionsBR As New Dictionary(Of String, Region) From {
        {"BR-AC", New Region("AC", "Acre", "BR", ERegionCategory.STATE)},
         {"BR-AL", New Region("AL", "Alagoas", "BR", ERegionCategory.STATE)},
         {"BR-AP", New Region("AP", "Amapá", "BR", ERegionCategory.STATE)},
         {"BR-AM", New Region("AM", "Amazonas", "BR", ERegionCategory.STATE)},
         {"BR-BA", New Region("BA", "Bahia", "BR", ERegionCategory.STATE)},
         {"BR-CE", New Region("CE", "Ceará", "BR", ERegionCategory.STATE)},
         {"BR-DF", New Region("DF", "Distrito Federal", "BR", ERegionCategory.FEDERAL_DISTRICT)},
         {"BR-ES", New Region("ES", "Espírito Santo", "BR", ERegionCategory.STATE)},
         {"BR-GO", New Region("GO", "Goiás", "BR", ERegionCategory.STATE)},
         {"BR-MA", New Region("MA", "Maranhão", "BR", ERegionCategory.STATE)},
         {"BR-MT", New Region("MT", "Mato Grosso", "BR", ERegionCategory.STATE)},
         {"BR-MS", New Region("MS", "Mato Grosso do Sul", "BR", ERegionCategory.STATE)},
         {"BR-MG", New Region("MG", "Minas Gerais", "BR", ERegionCategory.STATE)},
         {"BR-PR", New Region("PR", "Paraná", "BR", ERegionCategory.STATE)},
         {"BR-PB", New Region("PB", "Paraíba", "BR", ERegionCategory.STATE)},
         {"BR-PA", New Region("PA", "Pará", "BR", ERegionCategory.STATE)},
         {"BR-PE", New Region("PE", "Pernambuco", "BR", ERegionCategory.STATE)},
         {"BR-PI", New Region("PI", "Piauí", "BR", ERegionCategory.STATE)},
         {"BR-RN", New Region("RN", "Rio Grande do Norte", "BR", ERegionCategory.STATE)},
         {"BR-RS", New Region("RS", "Rio Grande do Sul", "BR", ERegionCategory.STATE)},
         {"BR-RJ", New Region("RJ", "Rio de Janeiro", "BR", ERegionCategory.STATE)},
         {"BR-RO", New Region("RO", "Rondônia", "BR", ERegionCategory.STATE)},
         {"BR-RR", New Region("RR", "Roraima", "BR", ERegionCategory.STATE)},
         {"BR-SC", New Region("SC", "Santa Catarina", "BR", ERegionCategory.STATE)},
         {"BR-SE", New Region("SE", "Sergipe", "BR", ERegionCategory.STATE)},
         {"BR-SP", New Region("SP", "São Paulo", "BR", ERegionCategory.STATE)},
         {"BR-TO", New Region("TO", "Tocantins", "BR", ERegionCategory.STATE)}
        }
End Module
