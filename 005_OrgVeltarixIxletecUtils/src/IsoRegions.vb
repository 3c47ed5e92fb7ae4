''' <summary>
''' Holds fixed lookup tables of first- and second-level subdivisions for several countries, one
''' module per country, each exposing a single shared field. Every table maps a key to a Region. The
''' key is the two-letter country code, a hyphen and the subdivision code. Each Region is built from
''' that subdivision code, its local name, the country code and a category value. There are no
''' methods: callers read the field and index or enumerate it, and the collection initializer fills
''' the field the first time the module is touched. The tables share no state, so a change to one
''' country's map never affects another's.
''' </summary>
Public Module RegionsCZ
    ''' <summary>
    ''' Mixes three kinds of entry in one flat map. Kraj-level entries have two-character codes such
    ''' as "CZ-20" and are REGION. Districts have three-character codes such as "CZ-201" and are
    ''' DISTRICT. "CZ-10" alone is CAPITAL_CITY. A district's kraj is only implied by its code
    ''' prefix, for example "201" starting with "20"; no Region here stores a parent. Codes such as
    ''' "20A", "20B" and "20C" contain letters, so treat every code as text and never parse it as a
    ''' number. To list only kraje, filter on the category rather than on code length.
    ''' </summary>
    Public ReadOnly IsoRegionsCZ As Dictionary(Of String, Region) = New Dictionary(Of String, Region)() From {
        {"CZ-201", New Region("201", "Benešov", "CZ", eRegionCategory.DISTRICT)}, {"CZ-202", New Region("202", "Beroun", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-641", New Region("641", "Blansko", "CZ", eRegionCategory.DISTRICT)}, {"CZ-642", New Region("642", "Brno-město", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-643", New Region("643", "Brno-venkov", "CZ", eRegionCategory.DISTRICT)}, {"CZ-801", New Region("801", "Bruntál", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-644", New Region("644", "Břeclav", "CZ", eRegionCategory.DISTRICT)}, {"CZ-411", New Region("411", "Cheb", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-422", New Region("422", "Chomutov", "CZ", eRegionCategory.DISTRICT)}, {"CZ-531", New Region("531", "Chrudim", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-321", New Region("321", "Domažlice", "CZ", eRegionCategory.DISTRICT)}, {"CZ-421", New Region("421", "Děčín", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-802", New Region("802", "Frýdek-Místek", "CZ", eRegionCategory.DISTRICT)}, {"CZ-631", New Region("631", "Havlíčkův Brod", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-645", New Region("645", "Hodonín", "CZ", eRegionCategory.DISTRICT)}, {"CZ-521", New Region("521", "Hradec Králové", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-512", New Region("512", "Jablonec nad Nisou", "CZ", eRegionCategory.DISTRICT)}, {"CZ-711", New Region("711", "Jeseník", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-632", New Region("632", "Jihlava", "CZ", eRegionCategory.DISTRICT)}, {"CZ-64", New Region("64", "Jihomoravský kraj", "CZ", eRegionCategory.REGION)},
        {"CZ-31", New Region("31", "Jihočeský kraj", "CZ", eRegionCategory.REGION)}, {"CZ-313", New Region("313", "Jindřichův Hradec", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-522", New Region("522", "Jičín", "CZ", eRegionCategory.DISTRICT)}, {"CZ-41", New Region("41", "Karlovarský kraj", "CZ", eRegionCategory.REGION)},
        {"CZ-412", New Region("412", "Karlovy Vary", "CZ", eRegionCategory.DISTRICT)}, {"CZ-803", New Region("803", "Karviná", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-203", New Region("203", "Kladno", "CZ", eRegionCategory.DISTRICT)}, {"CZ-322", New Region("322", "Klatovy", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-204", New Region("204", "Kolín", "CZ", eRegionCategory.DISTRICT)}, {"CZ-63", New Region("63", "Kraj Vysočina", "CZ", eRegionCategory.REGION)},
        {"CZ-721", New Region("721", "Kroměříž", "CZ", eRegionCategory.DISTRICT)}, {"CZ-52", New Region("52", "Královéhradecký kraj", "CZ", eRegionCategory.REGION)},
        {"CZ-205", New Region("205", "Kutná Hora", "CZ", eRegionCategory.DISTRICT)}, {"CZ-513", New Region("513", "Liberec", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-51", New Region("51", "Liberecký kraj", "CZ", eRegionCategory.REGION)}, {"CZ-423", New Region("423", "Litoměřice", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-424", New Region("424", "Louny", "CZ", eRegionCategory.DISTRICT)}, {"CZ-207", New Region("207", "Mladá Boleslav", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-80", New Region("80", "Moravskoslezský kraj", "CZ", eRegionCategory.REGION)}, {"CZ-425", New Region("425", "Most", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-206", New Region("206", "Mělník", "CZ", eRegionCategory.DISTRICT)}, {"CZ-804", New Region("804", "Nový Jičín", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-208", New Region("208", "Nymburk", "CZ", eRegionCategory.DISTRICT)}, {"CZ-523", New Region("523", "Náchod", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-712", New Region("712", "Olomouc", "CZ", eRegionCategory.DISTRICT)}, {"CZ-71", New Region("71", "Olomoucký kraj", "CZ", eRegionCategory.REGION)},
        {"CZ-805", New Region("805", "Opava", "CZ", eRegionCategory.DISTRICT)}, {"CZ-806", New Region("806", "Ostrava-město", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-532", New Region("532", "Pardubice", "CZ", eRegionCategory.DISTRICT)}, {"CZ-53", New Region("53", "Pardubický kraj", "CZ", eRegionCategory.REGION)},
        {"CZ-633", New Region("633", "Pelhřimov", "CZ", eRegionCategory.DISTRICT)}, {"CZ-324", New Region("324", "Plzeň-jih", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-323", New Region("323", "Plzeň-město", "CZ", eRegionCategory.DISTRICT)}, {"CZ-325", New Region("325", "Plzeň-sever", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-32", New Region("32", "Plzeňský kraj", "CZ", eRegionCategory.REGION)}, {"CZ-315", New Region("315", "Prachatice", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-10", New Region("10", "Praha, Hlavní město", "CZ", eRegionCategory.CAPITAL_CITY)}, {"CZ-209", New Region("209", "Praha-východ", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-20A", New Region("20A", "Praha-západ", "CZ", eRegionCategory.DISTRICT)}, {"CZ-713", New Region("713", "Prostějov", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-314", New Region("314", "Písek", "CZ", eRegionCategory.DISTRICT)}, {"CZ-714", New Region("714", "Přerov", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-20B", New Region("20B", "Příbram", "CZ", eRegionCategory.DISTRICT)}, {"CZ-20C", New Region("20C", "Rakovník", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-326", New Region("326", "Rokycany", "CZ", eRegionCategory.DISTRICT)}, {"CZ-524", New Region("524", "Rychnov nad Kněžnou", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-514", New Region("514", "Semily", "CZ", eRegionCategory.DISTRICT)}, {"CZ-413", New Region("413", "Sokolov", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-316", New Region("316", "Strakonice", "CZ", eRegionCategory.DISTRICT)}, {"CZ-20", New Region("20", "Středočeský kraj", "CZ", eRegionCategory.REGION)},
        {"CZ-533", New Region("533", "Svitavy", "CZ", eRegionCategory.DISTRICT)}, {"CZ-327", New Region("327", "Tachov", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-426", New Region("426", "Teplice", "CZ", eRegionCategory.DISTRICT)}, {"CZ-525", New Region("525", "Trutnov", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-317", New Region("317", "Tábor", "CZ", eRegionCategory.DISTRICT)}, {"CZ-634", New Region("634", "Třebíč", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-722", New Region("722", "Uherské Hradiště", "CZ", eRegionCategory.DISTRICT)}, {"CZ-723", New Region("723", "Vsetín", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-646", New Region("646", "Vyškov", "CZ", eRegionCategory.DISTRICT)}, {"CZ-724", New Region("724", "Zlín", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-72", New Region("72", "Zlínský kraj", "CZ", eRegionCategory.REGION)}, {"CZ-647", New Region("647", "Znojmo", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-42", New Region("42", "Ústecký kraj", "CZ", eRegionCategory.REGION)}, {"CZ-427", New Region("427", "Ústí nad Labem", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-534", New Region("534", "Ústí nad Orlicí", "CZ", eRegionCategory.DISTRICT)}, {"CZ-511", New Region("511", "Česká Lípa", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-311", New Region("311", "České Budějovice", "CZ", eRegionCategory.DISTRICT)}, {"CZ-312", New Region("312", "Český Krumlov", "CZ", eRegionCategory.DISTRICT)},
        {"CZ-715", New Region("715", "Šumperk", "CZ", eRegionCategory.DISTRICT)}, {"CZ-635", New Region("635", "Žďár nad Sázavou", "CZ", eRegionCategory.DISTRICT)}
    }
End Module

''' <summary>
''' Every entry in this module uses the LAND category and a two-letter code, so unlike the Czech
''' table there is no second level to filter out.
''' </summary>
Public Module RegionsDE
    ''' <summary>
    ''' The key is always "DE-" plus the Region's own code, so "DE-BY" yields Bayern. The dictionary
    ''' uses the default comparer, so lookups are ordinal and case-sensitive: "de-by" or "DE-By"
    ''' find nothing. The collection initializer calls Add for each pair, so a duplicated key would
    ''' throw when the module is first initialised, and every later access to this field would then
    ''' fail with a type initialisation error.
    ''' </summary>
    Public ReadOnly IsoRegionsDE As Dictionary(Of String, Region) = New Dictionary(Of String, Region)() From {
        {"DE-BW", New Region("BW", "Baden-Württemberg", "DE", eRegionCategory.LAND)}, {"DE-BY", New Region("BY", "Bayern", "DE", eRegionCategory.LAND)},
        {"DE-BE", New Region("BE", "Berlin", "DE", eRegionCategory.LAND)}, {"DE-BB", New Region("BB", "Brandenburg", "DE", eRegionCategory.LAND)},
        {"DE-HB", New Region("HB", "Bremen", "DE", eRegionCategory.LAND)}, {"DE-HH", New Region("HH", "Hamburg", "DE", eRegionCategory.LAND)},
        {"DE-HE", New Region("HE", "Hessen", "DE", eRegionCategory.LAND)}, {"DE-MV", New Region("MV", "Mecklenburg-Vorpommern", "DE", eRegionCategory.LAND)},
        {"DE-NI", New Region("NI", "Niedersachsen", "DE", eRegionCategory.LAND)}, {"DE-NW", New Region("NW", "Nordrhein-Westfalen", "DE", eRegionCategory.LAND)},
        {"DE-RP", New Region("RP", "Rheinland-Pfalz", "DE", eRegionCategory.LAND)}, {"DE-SL", New Region("SL", "Saarland", "DE", eRegionCategory.LAND)},
        {"DE-SN", New Region("SN", "Sachsen", "DE", eRegionCategory.LAND)}, {"DE-ST", New Region("ST", "Sachsen-Anhalt", "DE", eRegionCategory.LAND)},
        {"DE-SH", New Region("SH", "Schleswig-Holstein", "DE", eRegionCategory.LAND)}, {"DE-TH", New Region("TH", "Thüringen", "DE", eRegionCategory.LAND)}
    }
End Module

''' <summary>
''' All six codes here end in an asterisk, and the asterisk is part of both the key and the code
''' stored in the Region.
''' </summary>
Public Module RegionsDJ
    ''' <summary>
    ''' A lookup must include the trailing asterisk: "DJ-AS*" finds Ali Sabieh, while "DJ-AS" raises
    ''' KeyNotFoundException through the indexer or returns False from TryGetValue. The entry keyed
    ''' "DJ-DJ*" repeats the country code as its subdivision code and is the only one tagged CITY;
    ''' the other five are REGION.
    ''' </summary>
    Public ReadOnly IsoRegionsDJ As Dictionary(Of String, Region) = New Dictionary(Of String, Region)() From {
        {"DJ-AS*", New Region("AS*", "Ali Sabieh", "DJ", eRegionCategory.REGION)}, {"DJ-AR*", New Region("AR*", "Arta", "DJ", eRegionCategory.REGION)},
        {"DJ-OB*", New Region("OB*", "Awbūk", "DJ", eRegionCategory.REGION)}, {"DJ-DI*", New Region("DI*", "Dikhil", "DJ", eRegionCategory.REGION)},
        {"DJ-DJ*", New Region("DJ*", "Djibouti", "DJ", eRegionCategory.CITY)}, {"DJ-TA*", New Region("TA*", "Tadjourah", "DJ", eRegionCategory.REGION)}
    }
End Module

''' <summary>
''' Holds five REGION entries whose numeric codes 81 to 85 are listed in name order, not code order.
''' </summary>
Public Module RegionsDK
    ''' <summary>
    ''' Codes are stored as strings, so a caller holding the number 84 must format it as "DK-84"
    ''' before the lookup; "DK-084" would not match. ReadOnly only stops the field from being
    ''' reassigned, so code elsewhere may still add or remove entries, and every reader then sees
    ''' that change.
    ''' </summary>
    Public ReadOnly IsoRegionsDK As Dictionary(Of String, Region) = New Dictionary(Of String, Region)() From {
        {"DK-84", New Region("84", "Hovedstaden", "DK", eRegionCategory.REGION)}, {"DK-82", New Region("82", "Midtjylland", "DK", eRegionCategory.REGION)},
        {"DK-81", New Region("81", "Nordjylland", "DK", eRegionCategory.REGION)}, {"DK-85", New Region("85", "Sjælland", "DK", eRegionCategory.REGION)},
        {"DK-83", New Region("83", "Syddanmark", "DK", eRegionCategory.REGION)}
    }
End Module

''' <summary>
''' Ten PARISH entries with zero-padded codes from 02* to 11*, each carrying the trailing asterisk;
''' there is no "DM-01*" key in this map.
''' </summary>
Public Module RegionsDM
    ''' <summary>
    ''' Building a key from a parish number needs two-digit padding plus the asterisk: parish 4
    ''' becomes "DM-04*" (Saint George), while "DM-4*" or "DM-04" return nothing. Enumerating the
    ''' values yields Region objects whose code still includes the asterisk, so any comparison with
    ''' codes from elsewhere must treat the asterisk consistently.
    ''' </summary>
    Public ReadOnly IsoRegionsDM As Dictionary(Of String, Region) = New Dictionary(Of String, Region)() From {
        {"DM-02*", New Region("02*", "Saint Andrew", "DM", eRegionCategory.PARISH)}, {"DM-03*", New Region("03*", "Saint David", "DM", eRegionCategory.PARISH)},
        {"DM-04*", New Region("04*", "Saint George", "DM", eRegionCategory.PARISH)}, {"DM-05*", New Region("05*", "Saint John", "DM", eRegionCategory.PARISH)},
        {"DM-06*", New Region("06*", "Saint Joseph", "DM", eRegionCategory.PARISH)}, {"DM-07*", New Region("07*", "Saint Luke", "DM", eRegionCategory.PARISH)},
        {"DM-08*", New Region("08*", "Saint Mark", "DM", eRegionCategory.PARISH)}, {"DM-09*", New Region("09*", "Saint Patrick", "DM", eRegionCategory.PARISH)},
        {"DM-10*", New Region("10*", "Saint Paul", "DM", eRegionCategory.PARISH)}, {"DM-11*", New Region("11*", "Saint Peter", "DM", eRegionCategory.PARISH)}
    }
End Module

''' <summary>
''' Combines three categories. Provinces have plain two-digit codes, regions are coded 33* to 42*
''' with an asterisk, and the Distrito Nacional is a DISTRICT under "01". "Santo Domingo" under
''' "32*" is a PROVINCE yet carries the asterisk, so the asterisk cannot be used to tell provinces
''' from regions.
''' </summary>
Public Module RegionsDO
    ''' <summary>
    ''' To list provinces, filter on eRegionCategory.PROVINCE rather than on the code shape;
    ''' filtering on codes without an asterisk would drop "DO-32*" and keep "DO-01". Name lookups
    ''' need care too: "Santo Domingo" (DO-32*) and "Distrito Nacional (Santo Domingo)" (DO-01) are
    ''' distinct entries, and "Santiago" (DO-25) differs from "Santiago Rodríguez" (DO-26).
    ''' </summary>
    Public ReadOnly IsoRegionsDO As Dictionary(Of String, Region) = New Dictionary(Of String, Region)() From {
        {"DO-02", New Region("02", "Azua", "DO", eRegionCategory.PROVINCE)}, {"DO-03", New Region("03", "Baoruco", "DO", eRegionCategory.PROVINCE)},
        {"DO-04", New Region("04", "Barahona", "DO", eRegionCategory.PROVINCE)}, {"DO-33*", New Region("33*", "Cibao Nordeste", "DO", eRegionCategory.REGION)},
        {"DO-34*", New Region("34*", "Cibao Noroeste", "DO", eRegionCategory.REGION)}, {"DO-35*", New Region("35*", "Cibao Norte", "DO", eRegionCategory.REGION)},
        {"DO-36*", New Region("36*", "Cibao Sur", "DO", eRegionCategory.REGION)}, {"DO-05", New Region("05", "Dajabón", "DO", eRegionCategory.PROVINCE)},
        {"DO-01", New Region("01", "Distrito Nacional (Santo Domingo)", "DO", eRegionCategory.DISTRICT)}, {"DO-06", New Region("06", "Duarte", "DO", eRegionCategory.PROVINCE)},
        {"DO-08", New Region("08", "El Seibo", "DO", eRegionCategory.PROVINCE)}, {"DO-37*", New Region("37*", "El Valle", "DO", eRegionCategory.REGION)},
        {"DO-07", New Region("07", "Elías Piña", "DO", eRegionCategory.PROVINCE)}, {"DO-38*", New Region("38*", "Enriquillo", "DO", eRegionCategory.REGION)},
        {"DO-09", New Region("09", "Espaillat", "DO", eRegionCategory.PROVINCE)}, {"DO-30", New Region("30", "Hato Mayor", "DO", eRegionCategory.PROVINCE)},
        {"DO-19", New Region("19", "Hermanas Mirabal", "DO", eRegionCategory.PROVINCE)}, {"DO-39*", New Region("39*", "Higuamo", "DO", eRegionCategory.REGION)},
        {"DO-10", New Region("10", "Independencia", "DO", eRegionCategory.PROVINCE)}, {"DO-11", New Region("11", "La Altagracia", "DO", eRegionCategory.PROVINCE)},
        {"DO-12", New Region("12", "La Romana", "DO", eRegionCategory.PROVINCE)}, {"DO-13", New Region("13", "La Vega", "DO", eRegionCategory.PROVINCE)},
        {"DO-14", New Region("14", "María Trinidad Sánchez", "DO", eRegionCategory.PROVINCE)}, {"DO-28", New Region("28", "Monseñor Nouel", "DO", eRegionCategory.PROVINCE)},
        {"DO-15", New Region("15", "Monte Cristi", "DO", eRegionCategory.PROVINCE)}, {"DO-29", New Region("29", "Monte Plata", "DO", eRegionCategory.PROVINCE)},
        {"DO-40*", New Region("40*", "Ozama", "DO", eRegionCategory.REGION)}, {"DO-16", New Region("16", "Pedernales", "DO", eRegionCategory.PROVINCE)},
        {"DO-17", New Region("17", "Peravia", "DO", eRegionCategory.PROVINCE)}, {"DO-18", New Region("18", "Puerto Plata", "DO", eRegionCategory.PROVINCE)},
        {"DO-20", New Region("20", "Samaná", "DO", eRegionCategory.PROVINCE)}, {"DO-21", New Region("21", "San Cristóbal", "DO", eRegionCategory.PROVINCE)},
        {"DO-31", New Region("31", "San José de Ocoa", "DO", eRegionCategory.PROVINCE)}, {"DO-22", New Region("22", "San Juan", "DO", eRegionCategory.PROVINCE)},
        {"DO-23", New Region("23", "San Pedro de Macorís", "DO", eRegionCategory.PROVINCE)}, {"DO-25", New Region("25", "Santiago", "DO", eRegionCategory.PROVINCE)},
        {"DO-26", New Region("26", "Santiago Rodríguez", "DO", eRegionCategory.PROVINCE)}, {"DO-32*", New Region("32*", "Santo Domingo", "DO", eRegionCategory.PROVINCE)},
        {"DO-24", New Region("24", "Sánchez Ramírez", "DO", eRegionCategory.PROVINCE)}, {"DO-41*", New Region("41*", "Valdesia", "DO", eRegionCategory.REGION)},
        {"DO-27", New Region("27", "Valverde", "DO", eRegionCategory.PROVINCE)}, {"DO-42*", New Region("42*", "Yuma", "DO", eRegionCategory.REGION)}
    }
End Module

''' <summary>
''' The largest table after the Czech one, with 48 PROVINCE entries whose codes cover 01 to 48 with
''' no gaps.
''' </summary>
Public Module RegionsDZ
    ''' <summary>
    ''' Codes are zero-padded to two digits, so province 1 must be looked up as "DZ-01" (Adrar);
    ''' "DZ-1" misses. Because the codes are contiguous numbers, a caller can format an integer with
    ''' two digits to build the key, which the Czech and Ecuadorian tables do not allow. Names keep
    ''' their accents, as in "Béjaïa", so name comparisons must handle diacritics.
    ''' </summary>
    Public ReadOnly IsoRegionsDZ As Dictionary(Of String, Region) = New Dictionary(Of String, Region)() From {
        {"DZ-01", New Region("01", "Adrar", "DZ", eRegionCategory.PROVINCE)}, {"DZ-16", New Region("16", "Alger", "DZ", eRegionCategory.PROVINCE)},
        {"DZ-23", New Region("23", "Annaba", "DZ", eRegionCategory.PROVINCE)}, {"DZ-44", New Region("44", "Aïn Defla", "DZ", eRegionCategory.PROVINCE)},
        {"DZ-46", New Region("46", "Aïn Témouchent", "DZ", eRegionCategory.PROVINCE)}, {"DZ-05", New Region("05", "Batna", "DZ", eRegionCategory.PROVINCE)},
        {"DZ-07", New Region("07", "Biskra", "DZ", eRegionCategory.PROVINCE)}, {"DZ-09", New Region("09", "Blida", "DZ", eRegionCategory.PROVINCE)},
        {"DZ-34", New Region("34", "Bordj Bou Arréridj", "DZ", eRegionCategory.PROVINCE)}, {"DZ-10", New Region("10", "Bouira", "DZ", eRegionCategory.PROVINCE)},
        {"DZ-35", New Region("35", "Boumerdès", "DZ", eRegionCategory.PROVINCE)}, {"DZ-08", New Region("08", "Béchar", "DZ", eRegionCategory.PROVINCE)},
        {"DZ-06", New Region("06", "Béjaïa", "DZ", eRegionCategory.PROVINCE)}, {"DZ-02", New Region("02", "Chlef", "DZ", eRegionCategory.PROVINCE)},
        {"DZ-25", New Region("25", "Constantine", "DZ", eRegionCategory.PROVINCE)}, {"DZ-17", New Region("17", "Djelfa", "DZ", eRegionCategory.PROVINCE)},
        {"DZ-32", New Region("32", "El Bayadh", "DZ", eRegionCategory.PROVINCE)}, {"DZ-39", New Region("39", "El Oued", "DZ", eRegionCategory.PROVINCE)},
        {"DZ-36", New Region("36", "El Tarf", "DZ", eRegionCategory.PROVINCE)}, {"DZ-47", New Region("47", "Ghardaïa", "DZ", eRegionCategory.PROVINCE)},
        {"DZ-24", New Region("24", "Guelma", "DZ", eRegionCategory.PROVINCE)}, {"DZ-33", New Region("33", "Illizi", "DZ", eRegionCategory.PROVINCE)},
        {"DZ-18", New Region("18", "Jijel", "DZ", eRegionCategory.PROVINCE)}, {"DZ-40", New Region("40", "Khenchela", "DZ", eRegionCategory.PROVINCE)},
        {"DZ-03", New Region("03", "Laghouat", "DZ", eRegionCategory.PROVINCE)}, {"DZ-28", New Region("28", "M'sila", "DZ", eRegionCategory.PROVINCE)},
        {"DZ-29", New Region("29", "Mascara", "DZ", eRegionCategory.PROVINCE)}, {"DZ-43", New Region("43", "Mila", "DZ", eRegionCategory.PROVINCE)},
        {"DZ-27", New Region("27", "Mostaganem", "DZ", eRegionCategory.PROVINCE)}, {"DZ-26", New Region("26", "Médéa", "DZ", eRegionCategory.PROVINCE)},
        {"DZ-45", New Region("45", "Naama", "DZ", eRegionCategory.PROVINCE)}, {"DZ-31", New Region("31", "Oran", "DZ", eRegionCategory.PROVINCE)},
        {"DZ-30", New Region("30", "Ouargla", "DZ", eRegionCategory.PROVINCE)}, {"DZ-04", New Region("04", "Oum el Bouaghi", "DZ", eRegionCategory.PROVINCE)},
        {"DZ-48", New Region("48", "Relizane", "DZ", eRegionCategory.PROVINCE)}, {"DZ-20", New Region("20", "Saïda", "DZ", eRegionCategory.PROVINCE)},
        {"DZ-22", New Region("22", "Sidi Bel Abbès", "DZ", eRegionCategory.PROVINCE)}, {"DZ-21", New Region("21", "Skikda", "DZ", eRegionCategory.PROVINCE)},
        {"DZ-41", New Region("41", "Souk Ahras", "DZ", eRegionCategory.PROVINCE)}, {"DZ-19", New Region("19", "Sétif", "DZ", eRegionCategory.PROVINCE)},
        {"DZ-11", New Region("11", "Tamanrasset", "DZ", eRegionCategory.PROVINCE)}, {"DZ-14", New Region("14", "Tiaret", "DZ", eRegionCategory.PROVINCE)},
        {"DZ-37", New Region("37", "Tindouf", "DZ", eRegionCategory.PROVINCE)}, {"DZ-42", New Region("42", "Tipaza", "DZ", eRegionCategory.PROVINCE)},
        {"DZ-38", New Region("38", "Tissemsilt", "DZ", eRegionCategory.PROVINCE)}, {"DZ-15", New Region("15", "Tizi Ouzou", "DZ", eRegionCategory.PROVINCE)},
        {"DZ-13", New Region("13", "Tlemcen", "DZ", eRegionCategory.PROVINCE)}, {"DZ-12", New Region("12", "Tébessa", "DZ", eRegionCategory.PROVINCE)}
    }
End Module

''' <summary>
''' All 24 entries are PROVINCE. Most codes are a single letter, but "D*", "SE*" and "SD*" are
''' longer and carry the asterisk.
''' </summary>
Public Module RegionsEC
    ''' <summary>
    ''' Letters do not follow the province's initial: Cañar is "F", Galápagos "W" and Cotopaxi "X",
    ''' so a code cannot be derived from a name and must be read from this map. The three asterisked
    ''' keys must be written in full, for instance "EC-SE*" for Santa Elena. "EC-SE" finds nothing,
    ''' and "EC-S" is a different province, Morona Santiago.
    ''' </summary>
    Public ReadOnly IsoRegionsEC As Dictionary(Of String, Region) = New Dictionary(Of String, Region)() From {
        {"EC-A", New Region("A", "Azuay", "EC", eRegionCategory.PROVINCE)}, {"EC-B", New Region("B", "Bolívar", "EC", eRegionCategory.PROVINCE)},
        {"EC-C", New Region("C", "Carchi", "EC", eRegionCategory.PROVINCE)}, {"EC-F", New Region("F", "Cañar", "EC", eRegionCategory.PROVINCE)},
        {"EC-H", New Region("H", "Chimborazo", "EC", eRegionCategory.PROVINCE)}, {"EC-X", New Region("X", "Cotopaxi", "EC", eRegionCategory.PROVINCE)},
        {"EC-O", New Region("O", "El Oro", "EC", eRegionCategory.PROVINCE)}, {"EC-E", New Region("E", "Esmeraldas", "EC", eRegionCategory.PROVINCE)},
        {"EC-W", New Region("W", "Galápagos", "EC", eRegionCategory.PROVINCE)}, {"EC-G", New Region("G", "Guayas", "EC", eRegionCategory.PROVINCE)},
        {"EC-I", New Region("I", "Imbabura", "EC", eRegionCategory.PROVINCE)}, {"EC-L", New Region("L", "Loja", "EC", eRegionCategory.PROVINCE)},
        {"EC-R", New Region("R", "Los Ríos", "EC", eRegionCategory.PROVINCE)}, {"EC-M", New Region("M", "Manabí", "EC", eRegionCategory.PROVINCE)},
        {"EC-S", New Region("S", "Morona Santiago", "EC", eRegionCategory.PROVINCE)}, {"EC-N", New Region("N", "Napo", "EC", eRegionCategory.PROVINCE)},
        {"EC-D*", New Region("D*", "Orellana", "EC", eRegionCategory.PROVINCE)}, {"EC-Y", New Region("Y", "Pastaza", "EC", eRegionCategory.PROVINCE)},
        {"EC-P", New Region("P", "Pichincha", "EC", eRegionCategory.PROVINCE)}, {"EC-SE*", New Region("SE*", "Santa Elena", "EC", eRegionCategory.PROVINCE)},
        {"EC-SD*", New Region("SD*", "Santo Domingo de los Tsáchilas", "EC", eRegionCategory.PROVINCE)}, {"EC-U", New Region("U", "Sucumbíos", "EC", eRegionCategory.PROVINCE)},
        {"EC-T", New Region("T", "Tungurahua", "EC", eRegionCategory.PROVINCE)}, {"EC-Z", New Region("Z", "Zamora Chinchipe", "EC", eRegionCategory.PROVINCE)}
    }
End Module

''' <summary>
''' Fifteen COUNTY entries with two-digit codes between 37 and 86 that are not consecutive, so
''' iterating a numeric range to build keys would hit many missing ones.
''' </summary>
Public Module RegionsEE
    ''' <summary>
    ''' Look up a county with its exact code, as in "EE-78" for Tartumaa, or enumerate the values
    ''' when every county is needed. Names keep Estonian letters such as ä, õ and ü. A comparison
    ''' against unaccented input like "Parnumaa" will not match unless the caller normalises both
    ''' sides.
    ''' </summary>
    Public ReadOnly IsoRegionsEE As Dictionary(Of String, Region) = New Dictionary(Of String, Region)() From {
        {"EE-37", New Region("37", "Harjumaa", "EE", eRegionCategory.COUNTY)}, {"EE-39", New Region("39", "Hiiumaa", "EE", eRegionCategory.COUNTY)},
        {"EE-44", New Region("44", "Ida-Virumaa", "EE", eRegionCategory.COUNTY)}, {"EE-51", New Region("51", "Järvamaa", "EE", eRegionCategory.COUNTY)},
        {"EE-49", New Region("49", "Jõgevamaa", "EE", eRegionCategory.COUNTY)}, {"EE-59", New Region("59", "Lääne-Virumaa", "EE", eRegionCategory.COUNTY)},
        {"EE-57", New Region("57", "Läänemaa", "EE", eRegionCategory.COUNTY)}, {"EE-67", New Region("67", "Pärnumaa", "EE", eRegionCategory.COUNTY)},
        {"EE-65", New Region("65", "Põlvamaa", "EE", eRegionCategory.COUNTY)}, {"EE-70", New Region("70", "Raplamaa", "EE", eRegionCategory.COUNTY)},
        {"EE-74", New Region("74", "Saaremaa", "EE", eRegionCategory.COUNTY)}, {"EE-78", New Region("78", "Tartumaa", "EE", eRegionCategory.COUNTY)},
        {"EE-82", New Region("82", "Valgamaa", "EE", eRegionCategory.COUNTY)}, {"EE-84", New Region("84", "Viljandimaa", "EE", eRegionCategory.COUNTY)},
        {"EE-86", New Region("86", "Võrumaa", "EE", eRegionCategory.COUNTY)}
    }
End Module
