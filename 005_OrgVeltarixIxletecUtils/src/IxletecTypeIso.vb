''' <summary>
''' Builds one lookup table per country, from GH to HU, each keyed by the full subdivision key
''' string and holding a Region built from the entry's code, its name, its country code and an
''' ERegionCategory. Each table is filled by a collection initializer before its module's field is
''' first read. A duplicate key would make Add throw there, so the whole module would fail to
''' initialize rather than lose one row. The modules share no state and never call each other. A
''' caller picks the field for the country and indexes it with the exact key string, including any
''' trailing asterisk.
''' </summary>
Public Module RegionsGH
	''' <summary>
	''' Each key is the country code, a hyphen and the entry's code, so "GH-AF*" goes with code
	''' "AF*" and country "GH". The asterisk is part of both strings, so looking up "GH-AF" finds
	''' nothing. The default comparer is case-sensitive, so "gh-ah" misses as well. ReadOnly only
	''' stops the field from being reassigned: Add or Remove on this shared instance still changes
	''' what every reader sees. Here AH, CP, EP, AA, NP, TV and WP are the keys without an asterisk;
	''' the other nine have one.
	''' </summary>
	Public ReadOnly IsoRegionsGH As Dictionary(Of String, Region) = New Dictionary(Of String, Region)() From {
		{"GH-AF*", New Region("AF*", "Ahafo", "GH", ERegionCategory.REGION)},
		{"GH-AH", New Region("AH", "Ashanti", "GH", ERegionCategory.REGION)},
		{"GH-BO*", New Region("BO*", "Bono", "GH", ERegionCategory.REGION)},
		{"GH-BE*", New Region("BE*", "Bono East", "GH", ERegionCategory.REGION)},
		{"GH-CP", New Region("CP", "Central", "GH", ERegionCategory.REGION)},
		{"GH-EP", New Region("EP", "Eastern", "GH", ERegionCategory.REGION)},
		{"GH-AA", New Region("AA", "Greater Accra", "GH", ERegionCategory.REGION)},
		{"GH-NE*", New Region("NE*", "North East", "GH", ERegionCategory.REGION)},
		{"GH-NP", New Region("NP", "Northern", "GH", ERegionCategory.REGION)},
		{"GH-OT*", New Region("OT*", "Oti", "GH", ERegionCategory.REGION)},
		{"GH-SV*", New Region("SV*", "Savannah", "GH", ERegionCategory.REGION)},
		{"GH-UE*", New Region("UE*", "Upper East", "GH", ERegionCategory.REGION)},
		{"GH-UW*", New Region("UW*", "Upper West", "GH", ERegionCategory.REGION)},
		{"GH-TV", New Region("TV", "Volta", "GH", ERegionCategory.REGION)},
		{"GH-WP", New Region("WP", "Western", "GH", ERegionCategory.REGION)},
		{"GH-WN*", New Region("WN*", "Western North", "GH", ERegionCategory.REGION)}
	}
End Module
''' <summary>
''' Every entry in this table uses MUNICIPALITY, and "GL-QT" is its only key without an asterisk.
''' </summary>
Public Module RegionsGL
	''' <summary>
	''' Nothing checks that a key's prefix matches the third constructor argument. For example,
	''' "GL-QT" only carries "GL" because both strings were typed to agree, so an edited row must
	''' keep them in step by hand.
	''' </summary>
	Public ReadOnly IsoRegionsGL As Dictionary(Of String, Region) = New Dictionary(Of String, Region)() From {
		{"GL-AV*", New Region("AV*", "Avannaata Kommunia", "GL", ERegionCategory.MUNICIPALITY)},
		{"GL-KU*", New Region("KU*", "Kommune Kujalleq", "GL", ERegionCategory.MUNICIPALITY)},
		{"GL-QT", New Region("QT", "Kommune Qeqertalik", "GL", ERegionCategory.MUNICIPALITY)},
		{"GL-SM*", New Region("SM*", "Kommuneqarfik Sermersooq", "GL", ERegionCategory.MUNICIPALITY)},
		{"GL-QE*", New Region("QE*", "Qeqqata Kommunia", "GL", ERegionCategory.MUNICIPALITY)}
	}
End Module
''' <summary>
''' Categories are mixed within this one country: "GM-B*" is a CITY while the other five entries are
''' DIVISION. Code that filters by category therefore cannot assume one category per country.
''' </summary>
Public Module RegionsGM
	''' <summary>
	''' The one-letter codes here also occur in other countries' tables, such as "GN-B*" and
	''' "GR-B*". They never collide because the country prefix differs, but the bare code alone does
	''' not identify a subdivision.
	''' </summary>
	Public ReadOnly IsoRegionsGM As Dictionary(Of String, Region) = New Dictionary(Of String, Region)() From {
		{"GM-B*", New Region("B*", "Banjul", "GM", ERegionCategory.CITY)},
		{"GM-M*", New Region("M*", "Central River", "GM", ERegionCategory.DIVISION)},
		{"GM-L*", New Region("L*", "Lower River", "GM", ERegionCategory.DIVISION)},
		{"GM-N*", New Region("N*", "North Bank", "GM", ERegionCategory.DIVISION)},
		{"GM-U*", New Region("U*", "Upper River", "GM", ERegionCategory.DIVISION)},
		{"GM-W*", New Region("W*", "Western", "GM", ERegionCategory.DIVISION)}
	}
End Module
''' <summary>
''' Two levels sit side by side in this table. There are seven one-letter ADMINISTRATIVE_REGION
''' entries (B*, F*, K*, D*, L*, M*, N*), one GOVERNORATE ("GN-C*") and thirty-three two-letter
''' PREFECTURE entries, 41 in all.
''' </summary>
Public Module RegionsGN
	''' <summary>
	''' Names repeat across levels. "Boké" is both "GN-B*" (ADMINISTRATIVE_REGION) and "GN-BK*"
	''' (PREFECTURE), and the same holds for Faranah, Kankan, Kindia, Labé, Mamou and Nzérékoré. A
	''' reverse lookup by name therefore returns two rows and needs the category to choose between
	''' them. The code is not always built from the name's first letter: Kindia is "D*" as a region
	''' but "KD*" as a prefecture.
	''' </summary>
	Public ReadOnly IsoRegionsGN As Dictionary(Of String, Region) = New Dictionary(Of String, Region)() From {
		{"GN-BE*", New Region("BE*", "Beyla", "GN", ERegionCategory.PREFECTURE)},
		{"GN-BF*", New Region("BF*", "Boffa", "GN", ERegionCategory.PREFECTURE)},
		{"GN-B*", New Region("B*", "Boké", "GN", ERegionCategory.ADMINISTRATIVE_REGION)},
		{"GN-BK*", New Region("BK*", "Boké", "GN", ERegionCategory.PREFECTURE)},
		{"GN-C*", New Region("C*", "Conakry", "GN", ERegionCategory.GOVERNORATE)},
		{"GN-CO*", New Region("CO*", "Coyah", "GN", ERegionCategory.PREFECTURE)},
		{"GN-DB*", New Region("DB*", "Dabola", "GN", ERegionCategory.PREFECTURE)},
		{"GN-DL*", New Region("DL*", "Dalaba", "GN", ERegionCategory.PREFECTURE)},
		{"GN-DI*", New Region("DI*", "Dinguiraye", "GN", ERegionCategory.PREFECTURE)},
		{"GN-DU*", New Region("DU*", "Dubréka", "GN", ERegionCategory.PREFECTURE)},
		{"GN-F*", New Region("F*", "Faranah", "GN", ERegionCategory.ADMINISTRATIVE_REGION)},
		{"GN-FA*", New Region("FA*", "Faranah", "GN", ERegionCategory.PREFECTURE)},
		{"GN-FO*", New Region("FO*", "Forécariah", "GN", ERegionCategory.PREFECTURE)},
		{"GN-FR*", New Region("FR*", "Fria", "GN", ERegionCategory.PREFECTURE)},
		{"GN-GA*", New Region("GA*", "Gaoual", "GN", ERegionCategory.PREFECTURE)},
		{"GN-GU*", New Region("GU*", "Guékédou", "GN", ERegionCategory.PREFECTURE)},
		{"GN-K*", New Region("K*", "Kankan", "GN", ERegionCategory.ADMINISTRATIVE_REGION)},
		{"GN-KA*", New Region("KA*", "Kankan", "GN", ERegionCategory.PREFECTURE)},
		{"GN-D*", New Region("D*", "Kindia", "GN", ERegionCategory.ADMINISTRATIVE_REGION)},
		{"GN-KD*", New Region("KD*", "Kindia", "GN", ERegionCategory.PREFECTURE)},
		{"GN-KS*", New Region("KS*", "Kissidougou", "GN", ERegionCategory.PREFECTURE)},
		{"GN-KB*", New Region("KB*", "Koubia", "GN", ERegionCategory.PREFECTURE)},
		{"GN-KN*", New Region("KN*", "Koundara", "GN", ERegionCategory.PREFECTURE)},
		{"GN-KO*", New Region("KO*", "Kouroussa", "GN", ERegionCategory.PREFECTURE)},
		{"GN-KE*", New Region("KE*", "Kérouané", "GN", ERegionCategory.PREFECTURE)},
		{"GN-L*", New Region("L*", "Labé", "GN", ERegionCategory.ADMINISTRATIVE_REGION)},
		{"GN-LA*", New Region("LA*", "Labé", "GN", ERegionCategory.PREFECTURE)},
		{"GN-LO*", New Region("LO*", "Lola", "GN", ERegionCategory.PREFECTURE)},
		{"GN-LE*", New Region("LE*", "Lélouma", "GN", ERegionCategory.PREFECTURE)},
		{"GN-MC*", New Region("MC*", "Macenta", "GN", ERegionCategory.PREFECTURE)},
		{"GN-ML*", New Region("ML*", "Mali", "GN", ERegionCategory.PREFECTURE)},
		{"GN-M*", New Region("M*", "Mamou", "GN", ERegionCategory.ADMINISTRATIVE_REGION)},
		{"GN-MM*", New Region("MM*", "Mamou", "GN", ERegionCategory.PREFECTURE)},
		{"GN-MD*", New Region("MD*", "Mandiana", "GN", ERegionCategory.PREFECTURE)},
		{"GN-N*", New Region("N*", "Nzérékoré", "GN", ERegionCategory.ADMINISTRATIVE_REGION)},
		{"GN-NZ*", New Region("NZ*", "Nzérékoré", "GN", ERegionCategory.PREFECTURE)},
		{"GN-PI*", New Region("PI*", "Pita", "GN", ERegionCategory.PREFECTURE)},
		{"GN-SI*", New Region("SI*", "Siguiri", "GN", ERegionCategory.PREFECTURE)},
		{"GN-TO*", New Region("TO*", "Tougué", "GN", ERegionCategory.PREFECTURE)},
		{"GN-TE*", New Region("TE*", "Télimélé", "GN", ERegionCategory.PREFECTURE)},
		{"GN-YO*", New Region("YO*", "Yomou", "GN", ERegionCategory.PREFECTURE)}
	}
End Module
''' <summary>
''' Seven entries are PROVINCE and two ("GQ-C*", "GQ-I*") are REGION, so this table also holds more
''' than one level.
''' </summary>
Public Module RegionsGQ
	''' <summary>
	''' The code "KN*" appears both here and in the GN table, and "BS*" both here and in GW. Only
	''' the full key, with its country prefix, tells them apart.
	''' </summary>
	Public ReadOnly IsoRegionsGQ As Dictionary(Of String, Region) = New Dictionary(Of String, Region)() From {
		{"GQ-AN*", New Region("AN*", "Annobon", "GQ", ERegionCategory.PROVINCE)},
		{"GQ-BN*", New Region("BN*", "Bioko Nord", "GQ", ERegionCategory.PROVINCE)},
		{"GQ-BS*", New Region("BS*", "Bioko Sud", "GQ", ERegionCategory.PROVINCE)},
		{"GQ-CS*", New Region("CS*", "Centro Sud", "GQ", ERegionCategory.PROVINCE)},
		{"GQ-KN*", New Region("KN*", "Kié-Ntem", "GQ", ERegionCategory.PROVINCE)},
		{"GQ-LI*", New Region("LI*", "Litoral", "GQ", ERegionCategory.PROVINCE)},
		{"GQ-C*", New Region("C*", "Região Continental", "GQ", ERegionCategory.REGION)},
		{"GQ-I*", New Region("I*", "Região Insular", "GQ", ERegionCategory.REGION)},
		{"GQ-WN*", New Region("WN*", "Wele-Nzas", "GQ", ERegionCategory.PROVINCE)}
	}
End Module
''' <summary>
''' Thirteen entries are starred ADMINISTRATIVE_REGION rows with one-letter codes. "GR-69" is the
''' only numeric, unstarred key and the only SELFGOVERNED_PART.
''' </summary>
Public Module RegionsGR
	''' <summary>
	''' Rows follow an ordinal sort of the name, which is why the names starting with accented "Á"
	''' and "Í" come after "Vóreio Aigaío". A Dictionary does not document its enumeration order, so
	''' any code that needs a sorted list should sort explicitly rather than rely on this layout.
	''' </summary>
	Public ReadOnly IsoRegionsGR As Dictionary(Of String, Region) = New Dictionary(Of String, Region)() From {
		{"GR-A*", New Region("A*", "Anatolikí Makedonía kai Thráki", "GR", ERegionCategory.ADMINISTRATIVE_REGION)},
		{"GR-I*", New Region("I*", "Attikí", "GR", ERegionCategory.ADMINISTRATIVE_REGION)},
		{"GR-G*", New Region("G*", "Dytikí Elláda", "GR", ERegionCategory.ADMINISTRATIVE_REGION)},
		{"GR-C*", New Region("C*", "Dytikí Makedonía", "GR", ERegionCategory.ADMINISTRATIVE_REGION)},
		{"GR-F*", New Region("F*", "Ionía Nísia", "GR", ERegionCategory.ADMINISTRATIVE_REGION)},
		{"GR-B*", New Region("B*", "Kentrikí Makedonía", "GR", ERegionCategory.ADMINISTRATIVE_REGION)},
		{"GR-M*", New Region("M*", "Kríti", "GR", ERegionCategory.ADMINISTRATIVE_REGION)},
		{"GR-L*", New Region("L*", "Nótio Aigaío", "GR", ERegionCategory.ADMINISTRATIVE_REGION)},
		{"GR-J*", New Region("J*", "Pelopónnisos", "GR", ERegionCategory.ADMINISTRATIVE_REGION)},
		{"GR-H*", New Region("H*", "Stereá Elláda", "GR", ERegionCategory.ADMINISTRATIVE_REGION)},
		{"GR-E*", New Region("E*", "Thessalía", "GR", ERegionCategory.ADMINISTRATIVE_REGION)},
		{"GR-K*", New Region("K*", "Vóreio Aigaío", "GR", ERegionCategory.ADMINISTRATIVE_REGION)},
		{"GR-69", New Region("69", "Ágion Óros", "GR", ERegionCategory.SELFGOVERNED_PART)},
		{"GR-D*", New Region("D*", "Ípeiros", "GR", ERegionCategory.ADMINISTRATIVE_REGION)}
	}
End Module
''' <summary>
''' All 22 entries are starred DEPARTMENT rows with two-letter codes.
''' </summary>
Public Module RegionsGT
	''' <summary>
	''' Several codes here also appear in other tables, such as "SM*" (GL), "GU*" and "TO*" (GN),
	''' and "ES*" (GY). Lookups must use the full prefixed key to reach the Guatemalan row.
	''' </summary>
	Public ReadOnly IsoRegionsGT As Dictionary(Of String, Region) = New Dictionary(Of String, Region)() From {
		{"GT-AV*", New Region("AV*", "Alta Verapaz", "GT", ERegionCategory.DEPARTMENT)},
		{"GT-BV*", New Region("BV*", "Baja Verapaz", "GT", ERegionCategory.DEPARTMENT)},
		{"GT-CM*", New Region("CM*", "Chimaltenango", "GT", ERegionCategory.DEPARTMENT)},
		{"GT-CQ*", New Region("CQ*", "Chiquimula", "GT", ERegionCategory.DEPARTMENT)},
		{"GT-PR*", New Region("PR*", "El Progreso", "GT", ERegionCategory.DEPARTMENT)},
		{"GT-ES*", New Region("ES*", "Escuintla", "GT", ERegionCategory.DEPARTMENT)},
		{"GT-GU*", New Region("GU*", "Guatemala", "GT", ERegionCategory.DEPARTMENT)},
		{"GT-HU*", New Region("HU*", "Huehuetenango", "GT", ERegionCategory.DEPARTMENT)},
		{"GT-IZ*", New Region("IZ*", "Izabal", "GT", ERegionCategory.DEPARTMENT)},
		{"GT-JA*", New Region("JA*", "Jalapa", "GT", ERegionCategory.DEPARTMENT)},
		{"GT-JU*", New Region("JU*", "Jutiapa", "GT", ERegionCategory.DEPARTMENT)},
		{"GT-PE*", New Region("PE*", "Petén", "GT", ERegionCategory.DEPARTMENT)},
		{"GT-QZ*", New Region("QZ*", "Quetzaltenango", "GT", ERegionCategory.DEPARTMENT)},
		{"GT-QC*", New Region("QC*", "Quiché", "GT", ERegionCategory.DEPARTMENT)},
		{"GT-RE*", New Region("RE*", "Retalhuleu", "GT", ERegionCategory.DEPARTMENT)},
		{"GT-SA*", New Region("SA*", "Sacatepéquez", "GT", ERegionCategory.DEPARTMENT)},
		{"GT-SM*", New Region("SM*", "San Marcos", "GT", ERegionCategory.DEPARTMENT)},
		{"GT-SR*", New Region("SR*", "Santa Rosa", "GT", ERegionCategory.DEPARTMENT)},
		{"GT-SO*", New Region("SO*", "Sololá", "GT", ERegionCategory.DEPARTMENT)},
		{"GT-SU*", New Region("SU*", "Suchitepéquez", "GT", ERegionCategory.DEPARTMENT)},
		{"GT-TO*", New Region("TO*", "Totonicapán", "GT", ERegionCategory.DEPARTMENT)},
		{"GT-ZA*", New Region("ZA*", "Zacapa", "GT", ERegionCategory.DEPARTMENT)}
	}
End Module
''' <summary>
''' Three categories are mixed here: PROVINCE for the one-letter codes L*, N* and S*,
''' AUTONOMOUS_SECTOR for "GW-BS*", and REGION for the other eight.
''' </summary>
Public Module RegionsGW
	''' <summary>
	''' "GW-BA*" shares its code with "GY-BA*", and "GW-GA*" shares its code with "GN-GA*" and
	''' "HT-GA*". The keys stay distinct only through their prefix.
	''' </summary>
	Public ReadOnly IsoRegionsGW As Dictionary(Of String, Region) = New Dictionary(Of String, Region)() From {
		{"GW-BA*", New Region("BA*", "Bafatá", "GW", ERegionCategory.REGION)},
		{"GW-BM*", New Region("BM*", "Biombo", "GW", ERegionCategory.REGION)},
		{"GW-BS*", New Region("BS*", "Bissau", "GW", ERegionCategory.AUTONOMOUS_SECTOR)},
		{"GW-BL*", New Region("BL*", "Bolama", "GW", ERegionCategory.REGION)},
		{"GW-CA*", New Region("CA*", "Cacheu", "GW", ERegionCategory.REGION)},
		{"GW-GA*", New Region("GA*", "Gabú", "GW", ERegionCategory.REGION)},
		{"GW-L*", New Region("L*", "Leste", "GW", ERegionCategory.PROVINCE)},
		{"GW-N*", New Region("N*", "Norte", "GW", ERegionCategory.PROVINCE)},
		{"GW-OI*", New Region("OI*", "Oio", "GW", ERegionCategory.REGION)},
		{"GW-QU*", New Region("QU*", "Quinara", "GW", ERegionCategory.REGION)},
		{"GW-S*", New Region("S*", "Sul", "GW", ERegionCategory.PROVINCE)},
		{"GW-TO*", New Region("TO*", "Tombali", "GW", ERegionCategory.REGION)}
	}
End Module
''' <summary>
''' All ten entries are starred REGION rows.
''' </summary>
Public Module RegionsGY
	''' <summary>
	''' Hyphens inside the names, such as "Barima-Waini", are part of the name only. The key's
	''' single hyphen, after the country code, is the only separator these tables use.
	''' </summary>
	Public ReadOnly IsoRegionsGY As Dictionary(Of String, Region) = New Dictionary(Of String, Region)() From {
		{"GY-BA*", New Region("BA*", "Barima-Waini", "GY", ERegionCategory.REGION)},
		{"GY-CU*", New Region("CU*", "Cuyuni-Mazaruni", "GY", ERegionCategory.REGION)},
		{"GY-DE*", New Region("DE*", "Demerara-Mahaica", "GY", ERegionCategory.REGION)},
		{"GY-EB*", New Region("EB*", "East Berbice-Corentyne", "GY", ERegionCategory.REGION)},
		{"GY-ES*", New Region("ES*", "Essequibo Islands-West Demerara", "GY", ERegionCategory.REGION)},
		{"GY-MA*", New Region("MA*", "Mahaica-Berbice", "GY", ERegionCategory.REGION)},
		{"GY-PM*", New Region("PM*", "Pomeroon-Supenaam", "GY", ERegionCategory.REGION)},
		{"GY-PT*", New Region("PT*", "Potaro-Siparuni", "GY", ERegionCategory.REGION)},
		{"GY-UD*", New Region("UD*", "Upper Demerara-Berbice", "GY", ERegionCategory.REGION)},
		{"GY-UT*", New Region("UT*", "Upper Takutu-Upper Essequibo", "GY", ERegionCategory.REGION)}
	}
End Module
''' <summary>
''' The codes are the numbers 01 to 21, each used once, stored as zero-padded strings. "HR-1"
''' therefore misses while "HR-01" hits. "HR-21" is the only CITY and the rest are COUNTY.
''' </summary>
Public Module RegionsHR
	''' <summary>
	''' Because the codes are padded to two digits, an ordinal sort of the keys also gives numeric
	''' order: "HR-09" comes before "HR-10", where unpadded "HR-9" would sort after it. The rows
	''' themselves are ordered by name, not by number.
	''' </summary>
	Public ReadOnly IsoRegionsHR As Dictionary(Of String, Region) = New Dictionary(Of String, Region)() From {
		{"HR-07", New Region("07", "Bjelovarsko-bilogorska županija", "HR", ERegionCategory.COUNTY)},
		{"HR-12", New Region("12", "Brodsko-posavska županija", "HR", ERegionCategory.COUNTY)},
		{"HR-19", New Region("19", "Dubrovačko-neretvanska županija", "HR", ERegionCategory.COUNTY)},
		{"HR-21", New Region("21", "Grad Zagreb", "HR", ERegionCategory.CITY)},
		{"HR-18", New Region("18", "Istarska županija", "HR", ERegionCategory.COUNTY)},
		{"HR-04", New Region("04", "Karlovačka županija", "HR", ERegionCategory.COUNTY)},
		{"HR-06", New Region("06", "Koprivničko-križevačka županija", "HR", ERegionCategory.COUNTY)},
		{"HR-02", New Region("02", "Krapinsko-zagorska županija", "HR", ERegionCategory.COUNTY)},
		{"HR-09", New Region("09", "Ličko-senjska županija", "HR", ERegionCategory.COUNTY)},
		{"HR-20", New Region("20", "Međimurska županija", "HR", ERegionCategory.COUNTY)},
		{"HR-14", New Region("14", "Osječko-baranjska županija", "HR", ERegionCategory.COUNTY)},
		{"HR-11", New Region("11", "Požeško-slavonska županija", "HR", ERegionCategory.COUNTY)},
		{"HR-08", New Region("08", "Primorsko-goranska županija", "HR", ERegionCategory.COUNTY)},
		{"HR-03", New Region("03", "Sisačko-moslavačka županija", "HR", ERegionCategory.COUNTY)},
		{"HR-17", New Region("17", "Splitsko-dalmatinska županija", "HR", ERegionCategory.COUNTY)},
		{"HR-05", New Region("05", "Varaždinska županija", "HR", ERegionCategory.COUNTY)},
		{"HR-10", New Region("10", "Virovitičko-podravska županija", "HR", ERegionCategory.COUNTY)},
		{"HR-16", New Region("16", "Vukovarsko-srijemska županija", "HR", ERegionCategory.COUNTY)},
		{"HR-13", New Region("13", "Zadarska županija", "HR", ERegionCategory.COUNTY)},
		{"HR-01", New Region("01", "Zagrebačka županija", "HR", ERegionCategory.COUNTY)},
		{"HR-15", New Region("15", "Šibensko-kninska županija", "HR", ERegionCategory.COUNTY)}
	}
End Module
''' <summary>
''' All ten entries are starred DEPARTMENT rows.
''' </summary>
Public Module RegionsHT
	''' <summary>
	''' The codes do not follow the names' first letters here, for example "OU*" for "Lwès" and
	''' "SD*"/"SE*" for "Sid"/"Sidès". Any code that derives a key from a name would produce the
	''' wrong key.
	''' </summary>
	Public ReadOnly IsoRegionsHT As Dictionary(Of String, Region) = New Dictionary(Of String, Region)() From {
		{"HT-AR*", New Region("AR*", "Artibonite", "HT", ERegionCategory.DEPARTMENT)},
		{"HT-CE*", New Region("CE*", "Centre", "HT", ERegionCategory.DEPARTMENT)},
		{"HT-GA*", New Region("GA*", "Grandans", "HT", ERegionCategory.DEPARTMENT)},
		{"HT-OU*", New Region("OU*", "Lwès", "HT", ERegionCategory.DEPARTMENT)},
		{"HT-NI*", New Region("NI*", "Nip", "HT", ERegionCategory.DEPARTMENT)},
		{"HT-ND*", New Region("ND*", "Nord", "HT", ERegionCategory.DEPARTMENT)},
		{"HT-NE*", New Region("NE*", "Nord-Est", "HT", ERegionCategory.DEPARTMENT)},
		{"HT-NO*", New Region("NO*", "Nord-Ouest", "HT", ERegionCategory.DEPARTMENT)},
		{"HT-SD*", New Region("SD*", "Sid", "HT", ERegionCategory.DEPARTMENT)},
		{"HT-SE*", New Region("SE*", "Sidès", "HT", ERegionCategory.DEPARTMENT)}
	}
End Module
''' <summary>
''' Three categories appear here: COUNTY, a single CAPITAL_CITY ("HU-BU") and
''' CITY_WITH_COUNTY_RIGHTS for the rest.
''' </summary>
Public Module RegionsHU
	''' <summary>
	''' "Veszprém" appears twice, as "HU-VE" (COUNTY) and "HU-VM" (CITY_WITH_COUNTY_RIGHTS), so
	''' names are not unique keys. "HU-ER*" is the table's only starred key. It sits last because
	''' "É" follows the plain letters in an ordinal sort of the names.
	''' </summary>
	Public ReadOnly IsoRegionsHU As Dictionary(Of String, Region) = New Dictionary(Of String, Region)() From {
		{"HU-BA", New Region("BA", "Baranya", "HU", ERegionCategory.COUNTY)},
		{"HU-BZ", New Region("BZ", "Borsod-Abaúj-Zemplén", "HU", ERegionCategory.COUNTY)},
		{"HU-BU", New Region("BU", "Budapest", "HU", ERegionCategory.CAPITAL_CITY)},
		{"HU-BK", New Region("BK", "Bács-Kiskun", "HU", ERegionCategory.COUNTY)},
		{"HU-BE", New Region("BE", "Békés", "HU", ERegionCategory.COUNTY)},
		{"HU-BC", New Region("BC", "Békéscsaba", "HU", ERegionCategory.CITY_WITH_COUNTY_RIGHTS)},
		{"HU-CS", New Region("CS", "Csongrád", "HU", ERegionCategory.COUNTY)},
		{"HU-DE", New Region("DE", "Debrecen", "HU", ERegionCategory.CITY_WITH_COUNTY_RIGHTS)},
		{"HU-DU", New Region("DU", "Dunaújváros", "HU", ERegionCategory.CITY_WITH_COUNTY_RIGHTS)},
		{"HU-EG", New Region("EG", "Eger", "HU", ERegionCategory.CITY_WITH_COUNTY_RIGHTS)},
		{"HU-FE", New Region("FE", "Fejér", "HU", ERegionCategory.COUNTY)},
		{"HU-GY", New Region("GY", "Győr", "HU", ERegionCategory.CITY_WITH_COUNTY_RIGHTS)},
		{"HU-GS", New Region("GS", "Győr-Moson-Sopron", "HU", ERegionCategory.COUNTY)},
		{"HU-HB", New Region("HB", "Hajdú-Bihar", "HU", ERegionCategory.COUNTY)},
		{"HU-HE", New Region("HE", "Heves", "HU", ERegionCategory.COUNTY)},
		{"HU-HV", New Region("HV", "Hódmezővásárhely", "HU", ERegionCategory.CITY_WITH_COUNTY_RIGHTS)},
		{"HU-JN", New Region("JN", "Jász-Nagykun-Szolnok", "HU", ERegionCategory.COUNTY)},
		{"HU-KV", New Region("KV", "Kaposvár", "HU", ERegionCategory.CITY_WITH_COUNTY_RIGHTS)},
		{"HU-KM", New Region("KM", "Kecskemét", "HU", ERegionCategory.CITY_WITH_COUNTY_RIGHTS)},
		{"HU-KE", New Region("KE", "Komárom-Esztergom", "HU", ERegionCategory.COUNTY)},
		{"HU-MI", New Region("MI", "Miskolc", "HU", ERegionCategory.CITY_WITH_COUNTY_RIGHTS)},
		{"HU-NK", New Region("NK", "Nagykanizsa", "HU", ERegionCategory.CITY_WITH_COUNTY_RIGHTS)},
		{"HU-NY", New Region("NY", "Nyíregyháza", "HU", ERegionCategory.CITY_WITH_COUNTY_RIGHTS)},
		{"HU-NO", New Region("NO", "Nógrád", "HU", ERegionCategory.COUNTY)},
		{"HU-PE", New Region("PE", "Pest", "HU", ERegionCategory.COUNTY)},
		{"HU-PS", New Region("PS", "Pécs", "HU", ERegionCategory.CITY_WITH_COUNTY_RIGHTS)},
		{"HU-ST", New Region("ST", "Salgótarján", "HU", ERegionCategory.CITY_WITH_COUNTY_RIGHTS)},
		{"HU-SO", New Region("SO", "Somogy", "HU", ERegionCategory.COUNTY)},
		{"HU-SN", New Region("SN", "Sopron", "HU", ERegionCategory.CITY_WITH_COUNTY_RIGHTS)},
		{"HU-SZ", New Region("SZ", "Szabolcs-Szatmár-Bereg", "HU", ERegionCategory.COUNTY)},
		{"HU-SD", New Region("SD", "Szeged", "HU", ERegionCategory.CITY_WITH_COUNTY_RIGHTS)},
		{"HU-SS", New Region("SS", "Szekszárd", "HU", ERegionCategory.CITY_WITH_COUNTY_RIGHTS)},
		{"HU-SK", New Region("SK", "Szolnok", "HU", ERegionCategory.CITY_WITH_COUNTY_RIGHTS)},
		{"HU-SH", New Region("SH", "Szombathely", "HU", ERegionCategory.CITY_WITH_COUNTY_RIGHTS)},
		{"HU-SF", New Region("SF", "Székesfehérvár", "HU", ERegionCategory.CITY_WITH_COUNTY_RIGHTS)},
		{"HU-TB", New Region("TB", "Tatabánya", "HU", ERegionCategory.CITY_WITH_COUNTY_RIGHTS)},
		{"HU-TO", New Region("TO", "Tolna", "HU", ERegionCategory.COUNTY)},
		{"HU-VA", New Region("VA", "Vas", "HU", ERegionCategory.COUNTY)},
		{"HU-VE", New Region("VE", "Veszprém", "HU", ERegionCategory.COUNTY)},
		{"HU-VM", New Region("VM", "Veszprém", "HU", ERegionCategory.CITY_WITH_COUNTY_RIGHTS)},
		{"HU-ZA", New Region("ZA", "Zala", "HU", ERegionCategory.COUNTY)},
		{"HU-ZE", New Region("ZE", "Zalaegerszeg", "HU", ERegionCategory.CITY_WITH_COUNTY_RIGHTS)},
		{"HU-ER*", New Region("ER*", "Érd", "HU", ERegionCategory.CITY_WITH_COUNTY_RIGHTS)}
	}
End Module
