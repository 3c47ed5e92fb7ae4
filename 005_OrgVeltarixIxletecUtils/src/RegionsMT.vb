' Holds a fixed lookup table of Malta's local councils: 68 entries with codes 01 to 68, each code
' used once, and every entry has category ERegionCategory.LOCAL_COUNCIL. The table is one
' module-level Dictionary built once, before its first use, by the collection initializer, which
' calls Add for each pair. Callers read it by key and get back the Region instance that every
' caller shares. Each key is the country code "MT", a hyphen and the Region's first argument. For
' example, "MT-46*" maps to Region("46*", "Rabat Malta", "MT", LOCAL_COUNCIL).
Option Explicit On
Option Infer Off
Option Strict On
''' <summary>
''' Every code here ends in an asterisk, and that asterisk is part of the key string. The Dictionary
''' uses the default String comparer, which is ordinal and case-sensitive, so "MT-46" and "mt-46*"
''' both miss. The indexer throws KeyNotFoundException for such a key, while TryGetValue returns
''' False. Entries are listed by place name, so codes run out of order; for example, MT-18 Ħamrun
''' sits near the end. Lookup uses the key only, so this order does not affect results. ReadOnly
''' fixes only the field reference, so Add or Remove through IsoRegionsMT changes the one shared
''' table. A duplicate key in the initializer throws during initialization.
''' </summary>
Public Module RegionsMT
  '***************************************************************************  
  Public ReadOnly IsoRegionsMT As New Dictionary(Of String, Region) From {
    {"MT-01*", New Region("01*", "Attard", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-02*", New Region("02*", "Balzan", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-03*", New Region("03*", "Birgu", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-04*", New Region("04*", "Birkirkara", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-05*", New Region("05*", "Birżebbuġa", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-06*", New Region("06*", "Bormla", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-07*", New Region("07*", "Dingli", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-08*", New Region("08*", "Fgura", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-09*", New Region("09*", "Floriana", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-10*", New Region("10*", "Fontana", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-11*", New Region("11*", "Gudja", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-13*", New Region("13*", "Għajnsielem", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-14*", New Region("14*", "Għarb", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-15*", New Region("15*", "Għargħur", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-16*", New Region("16*", "Għasri", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-17*", New Region("17*", "Għaxaq", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-12*", New Region("12*", "Gżira", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-19*", New Region("19*", "Iklin", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-20*", New Region("20*", "Isla", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-21*", New Region("21*", "Kalkara", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-22*", New Region("22*", "Kerċem", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-23*", New Region("23*", "Kirkop", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-24*", New Region("24*", "Lija", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-25*", New Region("25*", "Luqa", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-26*", New Region("26*", "Marsa", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-27*", New Region("27*", "Marsaskala", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-28*", New Region("28*", "Marsaxlokk", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-29*", New Region("29*", "Mdina", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-30*", New Region("30*", "Mellieħa", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-32*", New Region("32*", "Mosta", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-33*", New Region("33*", "Mqabba", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-34*", New Region("34*", "Msida", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-35*", New Region("35*", "Mtarfa", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-36*", New Region("36*", "Munxar", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-31*", New Region("31*", "Mġarr", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-37*", New Region("37*", "Nadur", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-38*", New Region("38*", "Naxxar", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-39*", New Region("39*", "Paola", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-40*", New Region("40*", "Pembroke", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-41*", New Region("41*", "Pietà", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-42*", New Region("42*", "Qala", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-43*", New Region("43*", "Qormi", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-44*", New Region("44*", "Qrendi", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-45*", New Region("45*", "Rabat Gozo", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-46*", New Region("46*", "Rabat Malta", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-47*", New Region("47*", "Safi", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-49*", New Region("49*", "Saint John", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-48*", New Region("48*", "Saint Julian's", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-50*", New Region("50*", "Saint Lawrence", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-53*", New Region("53*", "Saint Lucia's", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-51*", New Region("51*", "Saint Paul's Bay", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-52*", New Region("52*", "Sannat", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-54*", New Region("54*", "Santa Venera", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-55*", New Region("55*", "Siġġiewi", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-56*", New Region("56*", "Sliema", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-57*", New Region("57*", "Swieqi", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-58*", New Region("58*", "Ta' Xbiex", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-59*", New Region("59*", "Tarxien", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-60*", New Region("60*", "Valletta", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-61*", New Region("61*", "Xagħra", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-62*", New Region("62*", "Xewkija", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-63*", New Region("63*", "Xgħajra", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-18*", New Region("18*", "Ħamrun", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-64*", New Region("64*", "Żabbar", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-65*", New Region("65*", "Żebbuġ Gozo", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-66*", New Region("66*", "Żebbuġ Malta", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-67*", New Region("67*", "Żejtun", "MT", ERegionCategory.LOCAL_COUNCIL)},
    {"MT-68*", New Region("68*", "Żurrieq", "MT", ERegionCategory.LOCAL_COUNCIL)}
  }
  '***************************************************************************  
End Module
