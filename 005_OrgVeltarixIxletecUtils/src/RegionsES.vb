''' <summary>
''' Holds one flat lookup table of ES subdivisions in three categories: provinces, autonomous
''' communities and two autonomous cities in North Africa. Each key is the country code, a hyphen
''' and the Region's own code. In every entry here, community codes end in an asterisk and province
''' and city codes do not. The Region constructor receives only code, name, country and category, so
''' the table alone cannot tell which community a province lies in.
''' </summary>
Public Module RegionsES

    ''' <summary>
    ''' Names are not unique, so only the key identifies an entry. Cantabria appears as ES-CB*
    ''' (AUTONOMOUS_COMMUNITY) and as ES-S (PROVINCE), and La Rioja appears as ES-RI* and ES-LO, so
    ''' a search by name finds two matches and the category decides between them. Some names keep
    ''' brackets or a trailing asterisk inside the string, so comparing against a plain place name
    ''' such as Alacant fails on Alacant*. A repeated key would throw during initialization, and
    ''' lookups are case-sensitive.
    ''' </summary>
    Public ReadOnly IsoRegionsES As New Dictionary(Of String, Region) From {
        {"ES-C", New Region("C", "A Coruña [La Coruña]", "ES", ERegionCategory.PROVINCE)},
        {"ES-A", New Region("A", "Alacant*", "ES", ERegionCategory.PROVINCE)},
        {"ES-AB", New Region("AB", "Albacete", "ES", ERegionCategory.PROVINCE)},
        {"ES-AL", New Region("AL", "Almería", "ES", ERegionCategory.PROVINCE)},
        {"ES-AN*", New Region("AN*", "Andalucía", "ES", ERegionCategory.AUTONOMOUS_COMMUNITY)},
        {"ES-VI", New Region("VI", "Araba*", "ES", ERegionCategory.PROVINCE)},
        {"ES-AR*", New Region("AR*", "Aragón", "ES", ERegionCategory.AUTONOMOUS_COMMUNITY)},
        {"ES-O", New Region("O", "Asturias", "ES", ERegionCategory.PROVINCE)},
        {"ES-AS*", New Region("AS*", "Asturias, Principado de", "ES", ERegionCategory.AUTONOMOUS_COMMUNITY)},
        {"ES-BA", New Region("BA", "Badajoz", "ES", ERegionCategory.PROVINCE)},
        {"ES-PM", New Region("PM", "Balears [Baleares]", "ES", ERegionCategory.PROVINCE)},
        {"ES-B", New Region("B", "Barcelona [Barcelona]", "ES", ERegionCategory.PROVINCE)},
        {"ES-BI", New Region("BI", "Bizkaia", "ES", ERegionCategory.PROVINCE)},
        {"ES-BU", New Region("BU", "Burgos", "ES", ERegionCategory.PROVINCE)},
        {"ES-CN*", New Region("CN*", "Canarias", "ES", ERegionCategory.AUTONOMOUS_COMMUNITY)},
        {"ES-CB*", New Region("CB*", "Cantabria", "ES", ERegionCategory.AUTONOMOUS_COMMUNITY)},
        {"ES-S", New Region("S", "Cantabria", "ES", ERegionCategory.PROVINCE)},
        {"ES-CS", New Region("CS", "Castelló*", "ES", ERegionCategory.PROVINCE)},
        {"ES-CL*", New Region("CL*", "Castilla y León", "ES", ERegionCategory.AUTONOMOUS_COMMUNITY)},
        {"ES-CM*", New Region("CM*", "Castilla-La Mancha", "ES", ERegionCategory.AUTONOMOUS_COMMUNITY)},
        {"ES-CT*", New Region("CT*", "Catalunya [Cataluña]", "ES", ERegionCategory.AUTONOMOUS_COMMUNITY)},
        {"ES-CE", New Region("CE", "Ceuta", "ES", ERegionCategory.AUTONOMOUS_CITY_IN_NORTH_AFRICA)},
        {"ES-CR", New Region("CR", "Ciudad Real", "ES", ERegionCategory.PROVINCE)},
        {"ES-CU", New Region("CU", "Cuenca", "ES", ERegionCategory.PROVINCE)},
        {"ES-CC", New Region("CC", "Cáceres", "ES", ERegionCategory.PROVINCE)},
        {"ES-CA", New Region("CA", "Cádiz", "ES", ERegionCategory.PROVINCE)},
        {"ES-CO", New Region("CO", "Córdoba", "ES", ERegionCategory.PROVINCE)},
        {"ES-PV*", New Region("PV*", "Euskal Herria", "ES", ERegionCategory.AUTONOMOUS_COMMUNITY)},
        {"ES-EX*", New Region("EX*", "Extremadura", "ES", ERegionCategory.AUTONOMOUS_COMMUNITY)},
        {"ES-GA*", New Region("GA*", "Galicia [Galicia]", "ES", ERegionCategory.AUTONOMOUS_COMMUNITY)},
        {"ES-SS", New Region("SS", "Gipuzkoa", "ES", ERegionCategory.PROVINCE)},
        {"ES-GI", New Region("GI", "Girona [Gerona]", "ES", ERegionCategory.PROVINCE)},
        {"ES-GR", New Region("GR", "Granada", "ES", ERegionCategory.PROVINCE)},
        {"ES-GU", New Region("GU", "Guadalajara", "ES", ERegionCategory.PROVINCE)},
        {"ES-H", New Region("H", "Huelva", "ES", ERegionCategory.PROVINCE)},
        {"ES-HU", New Region("HU", "Huesca", "ES", ERegionCategory.PROVINCE)},
        {"ES-IB*", New Region("IB*", "Illes Balears [Islas Baleares]", "ES", ERegionCategory.AUTONOMOUS_COMMUNITY)},
        {"ES-J", New Region("J", "Jaén", "ES", ERegionCategory.PROVINCE)},
        {"ES-RI*", New Region("RI*", "La Rioja", "ES", ERegionCategory.AUTONOMOUS_COMMUNITY)},
        {"ES-LO", New Region("LO", "La Rioja", "ES", ERegionCategory.PROVINCE)},
        {"ES-GC", New Region("GC", "Las Palmas", "ES", ERegionCategory.PROVINCE)},
        {"ES-LE", New Region("LE", "León", "ES", ERegionCategory.PROVINCE)},
        {"ES-L", New Region("L", "Lleida [Lérida]", "ES", ERegionCategory.PROVINCE)},
        {"ES-LU", New Region("LU", "Lugo [Lugo]", "ES", ERegionCategory.PROVINCE)},
        {"ES-M", New Region("M", "Madrid", "ES", ERegionCategory.PROVINCE)},
        {"ES-MD*", New Region("MD*", "Madrid, Comunidad de", "ES", ERegionCategory.AUTONOMOUS_COMMUNITY)},
        {"ES-ML", New Region("ML", "Melilla", "ES", ERegionCategory.AUTONOMOUS_CITY_IN_NORTH_AFRICA)},
        {"ES-MU", New Region("MU", "Murcia", "ES", ERegionCategory.PROVINCE)},
        {"ES-MC*", New Region("MC*", "Murcia, Región de", "ES", ERegionCategory.AUTONOMOUS_COMMUNITY)},
        {"ES-MA", New Region("MA", "Málaga", "ES", ERegionCategory.PROVINCE)},
        {"ES-NA", New Region("NA", "Nafarroa*", "ES", ERegionCategory.PROVINCE)},
        {"ES-NC*", New Region("NC*", "Nafarroako Foru Komunitatea*", "ES", ERegionCategory.AUTONOMOUS_COMMUNITY)},
        {"ES-OR", New Region("OR", "Ourense [Orense]", "ES", ERegionCategory.PROVINCE)},
        {"ES-P", New Region("P", "Palencia", "ES", ERegionCategory.PROVINCE)},
        {"ES-PO", New Region("PO", "Pontevedra [Pontevedra]", "ES", ERegionCategory.PROVINCE)},
        {"ES-SA", New Region("SA", "Salamanca", "ES", ERegionCategory.PROVINCE)},
        {"ES-TF", New Region("TF", "Santa Cruz de Tenerife", "ES", ERegionCategory.PROVINCE)},
        {"ES-SG", New Region("SG", "Segovia", "ES", ERegionCategory.PROVINCE)},
        {"ES-SE", New Region("SE", "Sevilla", "ES", ERegionCategory.PROVINCE)},
        {"ES-SO", New Region("SO", "Soria", "ES", ERegionCategory.PROVINCE)},
        {"ES-T", New Region("T", "Tarragona [Tarragona]", "ES", ERegionCategory.PROVINCE)},
        {"ES-TE", New Region("TE", "Teruel", "ES", ERegionCategory.PROVINCE)},
        {"ES-TO", New Region("TO", "Toledo", "ES", ERegionCategory.PROVINCE)},
        {"ES-V", New Region("V", "Valencia", "ES", ERegionCategory.PROVINCE)},
        {"ES-VC*", New Region("VC*", "Valenciana, Comunidad", "ES", ERegionCategory.AUTONOMOUS_COMMUNITY)},
        {"ES-VA", New Region("VA", "Valladolid", "ES", ERegionCategory.PROVINCE)},
        {"ES-ZA", New Region("ZA", "Zamora", "ES", ERegionCategory.PROVINCE)},
        {"ES-Z", New Region("Z", "Zaragoza", "ES", ERegionCategory.PROVINCE)},
        {"ES-AV", New Region("AV", "Ávila", "ES", ERegionCategory.PROVINCE)}
       }
End Module
