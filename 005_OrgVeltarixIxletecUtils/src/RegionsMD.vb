''' <summary>
''' Builds, once, a shared lookup table of the regions under country code "MD" that callers read by
''' full key, such as "MD-CU*". Each key is the country prefix, a hyphen and the region code, and it
''' maps to a Region built from that same code, a display name, "MD" and a category. The table is a
''' public module field, so every caller reads the same dictionary instance. `ReadOnly` stops only
''' reassignment of the field, so an entry added or removed anywhere is seen program-wide.
''' </summary>
Public Module RegionsMD

    ''' <summary>
    ''' Keys keep the codes' trailing asterisk, and the default string comparer is ordinal and
    ''' case-sensitive. So "MD-CU*" finds Chișinău, while "MD-CU" and "md-cu*" find nothing: the
    ''' indexer then throws `KeyNotFoundException` and `TryGetValue` returns False. Of the 37
    ''' entries, 32 are DISTRICT, three are CITY (BD, BA, CU), one is AUTONOMOUS_TERRITORIAL_UNIT
    ''' (GA) and one is TERRITORIAL_UNIT (SN), so a category filter cannot assume one kind. The From
    ''' initializer calls Add per entry, so a repeated key would throw while the module initializes
    ''' and leave the table unusable.
    ''' </summary>
    Public ReadOnly IsoRegionsMD As New Dictionary(Of String, Region) From
    {
        {"MD-AN*", New Region("AN*", "Anenii Noi", "MD", ERegionCategory.DISTRICT)},
        {"MD-BS*", New Region("BS*", "Basarabeasca", "MD", ERegionCategory.DISTRICT)},
        {"MD-BD*", New Region("BD*", "Bender [Tighina]", "MD", ERegionCategory.CITY)},
        {"MD-BR*", New Region("BR*", "Briceni", "MD", ERegionCategory.DISTRICT)},
        {"MD-BA*", New Region("BA*", "Bălți", "MD", ERegionCategory.CITY)},
        {"MD-CA*", New Region("CA*", "Cahul", "MD", ERegionCategory.DISTRICT)},
        {"MD-CT*", New Region("CT*", "Cantemir", "MD", ERegionCategory.DISTRICT)},
        {"MD-CU*", New Region("CU*", "Chișinău", "MD", ERegionCategory.CITY)},
        {"MD-CM*", New Region("CM*", "Cimișlia", "MD", ERegionCategory.DISTRICT)},
        {"MD-CR*", New Region("CR*", "Criuleni", "MD", ERegionCategory.DISTRICT)},
        {"MD-CL*", New Region("CL*", "Călărași", "MD", ERegionCategory.DISTRICT)},
        {"MD-CS*", New Region("CS*", "Căușeni", "MD", ERegionCategory.DISTRICT)},
        {"MD-DO*", New Region("DO*", "Dondușeni", "MD", ERegionCategory.DISTRICT)},
        {"MD-DR*", New Region("DR*", "Drochia", "MD", ERegionCategory.DISTRICT)},
        {"MD-DU*", New Region("DU*", "Dubăsari", "MD", ERegionCategory.DISTRICT)},
        {"MD-ED*", New Region("ED*", "Edineț", "MD", ERegionCategory.DISTRICT)},
        {"MD-FL*", New Region("FL*", "Florești", "MD", ERegionCategory.DISTRICT)},
        {"MD-FA*", New Region("FA*", "Fălești", "MD", ERegionCategory.DISTRICT)},
        {"MD-GL*", New Region("GL*", "Glodeni", "MD", ERegionCategory.DISTRICT)},
        {"MD-GA*", New Region("GA*", "Găgăuzia, Unitatea teritorială autonomă (UTAG)", "MD", ERegionCategory.AUTONOMOUS_TERRITORIAL_UNIT)},
        {"MD-HI*", New Region("HI*", "Hîncești", "MD", ERegionCategory.DISTRICT)},
        {"MD-IA*", New Region("IA*", "Ialoveni", "MD", ERegionCategory.DISTRICT)},
        {"MD-LE*", New Region("LE*", "Leova", "MD", ERegionCategory.DISTRICT)},
        {"MD-NI*", New Region("NI*", "Nisporeni", "MD", ERegionCategory.DISTRICT)},
        {"MD-OC*", New Region("OC*", "Ocnița", "MD", ERegionCategory.DISTRICT)},
        {"MD-OR*", New Region("OR*", "Orhei", "MD", ERegionCategory.DISTRICT)},
        {"MD-RE*", New Region("RE*", "Rezina", "MD", ERegionCategory.DISTRICT)},
        {"MD-RI*", New Region("RI*", "Rîșcani", "MD", ERegionCategory.DISTRICT)},
        {"MD-SO*", New Region("SO*", "Soroca", "MD", ERegionCategory.DISTRICT)},
        {"MD-ST*", New Region("ST*", "Strășeni", "MD", ERegionCategory.DISTRICT)},
        {"MD-SN*", New Region("SN*", "Stînga Nistrului, unitatea teritorială din", "MD", ERegionCategory.TERRITORIAL_UNIT)},
        {"MD-SI*", New Region("SI*", "Sîngerei", "MD", ERegionCategory.DISTRICT)},
        {"MD-TA*", New Region("TA*", "Taraclia", "MD", ERegionCategory.DISTRICT)},
        {"MD-TE*", New Region("TE*", "Telenești", "MD", ERegionCategory.DISTRICT)},
        {"MD-UN*", New Region("UN*", "Ungheni", "MD", ERegionCategory.DISTRICT)},
        {"MD-SD*", New Region("SD*", "Șoldănești", "MD", ERegionCategory.DISTRICT)},
        {"MD-SV*", New Region("SV*", "Ștefan Vodă", "MD", ERegionCategory.DISTRICT)}
    }

End Module
