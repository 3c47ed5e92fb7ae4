''' <summary>
''' Holds Lithuanian subdivisions across four categories: ten COUNTY entries with two-letter codes,
''' plus sixty DISTRICT_MUNICIPALITY, CITY_MUNICIPALITY and MUNICIPALITY entries numbered 01* to 60*
''' with no gap. Every key and code ends in an asterisk. Similar names belong to different entries,
''' for example "Alytus" ("LT-03*", DISTRICT_MUNICIPALITY), "Alytaus miestas" ("LT-02*",
''' CITY_MUNICIPALITY) and "Alytaus apskritis" ("LT-AL*", COUNTY). The code and category, not a
''' similar name, identify an entry. No link from a municipality to a county is stored. Names
''' starting with "Š" are written last.
''' </summary>
Public Module RegionsLT
    Public ReadOnly IsoRegionsLT As New Dictionary(Of String, Region) From {
        {"LT-01*", New Region("01*", "Akmenė", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-AL*", New Region("AL*", "Alytaus apskritis", "LT", ERegionCategory.COUNTY)},
        {"LT-02*", New Region("02*", "Alytaus miestas", "LT", ERegionCategory.CITY_MUNICIPALITY)},
        {"LT-03*", New Region("03*", "Alytus", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-04*", New Region("04*", "Anykščiai", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-05*", New Region("05*", "Birštono", "LT", ERegionCategory.MUNICIPALITY)},
        {"LT-06*", New Region("06*", "Biržai", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-07*", New Region("07*", "Druskininkai", "LT", ERegionCategory.MUNICIPALITY)},
        {"LT-08*", New Region("08*", "Elektrėnai", "LT", ERegionCategory.MUNICIPALITY)},
        {"LT-09*", New Region("09*", "Ignalina", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-10*", New Region("10*", "Jonava", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-11*", New Region("11*", "Joniškis", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-12*", New Region("12*", "Jurbarkas", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-13*", New Region("13*", "Kaišiadorys", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-14*", New Region("14*", "Kalvarijos", "LT", ERegionCategory.MUNICIPALITY)},
        {"LT-16*", New Region("16*", "Kaunas", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-KU*", New Region("KU*", "Kauno apskritis", "LT", ERegionCategory.COUNTY)},
        {"LT-15*", New Region("15*", "Kauno miestas", "LT", ERegionCategory.CITY_MUNICIPALITY)},
        {"LT-17*", New Region("17*", "Kazlų Rūdos", "LT", ERegionCategory.MUNICIPALITY)},
        {"LT-19*", New Region("19*", "Kelmė", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-21*", New Region("21*", "Klaipėda", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-KL*", New Region("KL*", "Klaipėdos apskritis", "LT", ERegionCategory.COUNTY)},
        {"LT-20*", New Region("20*", "Klaipėdos miestas", "LT", ERegionCategory.CITY_MUNICIPALITY)},
        {"LT-22*", New Region("22*", "Kretinga", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-23*", New Region("23*", "Kupiškis", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-18*", New Region("18*", "Kėdainiai", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-24*", New Region("24*", "Lazdijai", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-25*", New Region("25*", "Marijampolė", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-MR*", New Region("MR*", "Marijampolės apskritis", "LT", ERegionCategory.COUNTY)},
        {"LT-26*", New Region("26*", "Mažeikiai", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-27*", New Region("27*", "Molėtai", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-28*", New Region("28*", "Neringa", "LT", ERegionCategory.MUNICIPALITY)},
        {"LT-29*", New Region("29*", "Pagėgiai", "LT", ERegionCategory.MUNICIPALITY)},
        {"LT-30*", New Region("30*", "Pakruojis", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-31*", New Region("31*", "Palangos miestas", "LT", ERegionCategory.CITY_MUNICIPALITY)},
        {"LT-PN*", New Region("PN*", "Panevėžio apskritis", "LT", ERegionCategory.COUNTY)},
        {"LT-32*", New Region("32*", "Panevėžio miestas", "LT", ERegionCategory.CITY_MUNICIPALITY)},
        {"LT-33*", New Region("33*", "Panevėžys", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-34*", New Region("34*", "Pasvalys", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-35*", New Region("35*", "Plungė", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-36*", New Region("36*", "Prienai", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-37*", New Region("37*", "Radviliškis", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-38*", New Region("38*", "Raseiniai", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-39*", New Region("39*", "Rietavo", "LT", ERegionCategory.MUNICIPALITY)},
        {"LT-40*", New Region("40*", "Rokiškis", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-48*", New Region("48*", "Skuodas", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-50*", New Region("50*", "Tauragė", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-TA*", New Region("TA*", "Tauragės apskritis", "LT", ERegionCategory.COUNTY)},
        {"LT-51*", New Region("51*", "Telšiai", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-TE*", New Region("TE*", "Telšių apskritis", "LT", ERegionCategory.COUNTY)},
        {"LT-52*", New Region("52*", "Trakai", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-53*", New Region("53*", "Ukmergė", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-54*", New Region("54*", "Utena", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-UT*", New Region("UT*", "Utenos apskritis", "LT", ERegionCategory.COUNTY)},
        {"LT-55*", New Region("55*", "Varėna", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-56*", New Region("56*", "Vilkaviškis", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-VL*", New Region("VL*", "Vilniaus apskritis", "LT", ERegionCategory.COUNTY)},
        {"LT-57*", New Region("57*", "Vilniaus miestas", "LT", ERegionCategory.CITY_MUNICIPALITY)},
        {"LT-58*", New Region("58*", "Vilnius", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-59*", New Region("59*", "Visaginas", "LT", ERegionCategory.MUNICIPALITY)},
        {"LT-60*", New Region("60*", "Zarasai", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-41*", New Region("41*", "Šakiai", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-42*", New Region("42*", "Šalčininkai", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-44*", New Region("44*", "Šiauliai", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-SA*", New Region("SA*", "Šiaulių apskritis", "LT", ERegionCategory.COUNTY)},
        {"LT-43*", New Region("43*", "Šiaulių miestas", "LT", ERegionCategory.CITY_MUNICIPALITY)},
        {"LT-45*", New Region("45*", "Šilalė", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-46*", New Region("46*", "Šilutė", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-47*", New Region("47*", "Širvintos", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)},
        {"LT-49*", New Region("49*", "Švenčionys", "LT", ERegionCategory.DISTRICT_MUNICIPALITY)}
    }
End Module
