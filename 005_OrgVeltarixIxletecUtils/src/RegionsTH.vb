''' <summary>
''' Builds the TH subdivision table once, on first use of the module, mapping "TH-" keys to Region
''' records. Callers resolve a key such as "TH-50" straight to its Region and read its name and
''' category from it. Of the 78 entries, 77 use two-digit numeric codes and 1 uses the letter code
''' "S". None carries an asterisk, so keys here never end in "*", unlike most neighbouring country
''' tables.
''' </summary>
Public Module RegionsTH

    ''' <summary>
    ''' Entries are listed by name, not by code, so "TH-10" sits between Krabi and Lampang. Only the
    ''' key decides a lookup. Categories vary by entry: 76 are PROVINCE, "TH-10" is
    ''' METROPOLITIAN_ADMINISTRATION and "TH-S" is SPECIAL_ADMINISTRATIVE_CITY, so callers must not
    ''' assume one category for the whole country. The From initializer calls Add for each pair, so
    ''' a repeated key throws while the module initializes, and the failure shows up on first access
    ''' as a TypeInitializationException. ReadOnly fixes only the field reference; Add or Remove on
    ''' the dictionary still changes the table every caller shares.
    ''' </summary>
    Public ReadOnly IsoRegionsTH As Dictionary(Of String, Region) = New Dictionary(Of String, Region) From {
        {"TH-37", New Region("37", "Amnat Charoen", "TH", ERegionCategory.PROVINCE)},
        {"TH-15", New Region("15", "Ang Thong", "TH", ERegionCategory.PROVINCE)},
        {"TH-38", New Region("38", "Bueng Kan", "TH", ERegionCategory.PROVINCE)},
        {"TH-31", New Region("31", "Buri Ram", "TH", ERegionCategory.PROVINCE)},
        {"TH-24", New Region("24", "Chachoengsao", "TH", ERegionCategory.PROVINCE)},
        {"TH-18", New Region("18", "Chai Nat", "TH", ERegionCategory.PROVINCE)},
        {"TH-36", New Region("36", "Chaiyaphum", "TH", ERegionCategory.PROVINCE)},
        {"TH-22", New Region("22", "Chanthaburi", "TH", ERegionCategory.PROVINCE)},
        {"TH-50", New Region("50", "Chiang Mai", "TH", ERegionCategory.PROVINCE)},
        {"TH-57", New Region("57", "Chiang Rai", "TH", ERegionCategory.PROVINCE)},
        {"TH-20", New Region("20", "Chon Buri", "TH", ERegionCategory.PROVINCE)},
        {"TH-86", New Region("86", "Chumphon", "TH", ERegionCategory.PROVINCE)},
        {"TH-46", New Region("46", "Kalasin", "TH", ERegionCategory.PROVINCE)},
        {"TH-62", New Region("62", "Kamphaeng Phet", "TH", ERegionCategory.PROVINCE)},
        {"TH-71", New Region("71", "Kanchanaburi", "TH", ERegionCategory.PROVINCE)},
        {"TH-40", New Region("40", "Khon Kaen", "TH", ERegionCategory.PROVINCE)},
        {"TH-81", New Region("81", "Krabi", "TH", ERegionCategory.PROVINCE)},
        {"TH-10", New Region("10", "Krung Thep Maha Nakhon", "TH", ERegionCategory.METROPOLITIAN_ADMINISTRATION)},
        {"TH-52", New Region("52", "Lampang", "TH", ERegionCategory.PROVINCE)},
        {"TH-51", New Region("51", "Lamphun", "TH", ERegionCategory.PROVINCE)},
        {"TH-42", New Region("42", "Loei", "TH", ERegionCategory.PROVINCE)},
        {"TH-16", New Region("16", "Lop Buri", "TH", ERegionCategory.PROVINCE)},
        {"TH-58", New Region("58", "Mae Hong Son", "TH", ERegionCategory.PROVINCE)},
        {"TH-44", New Region("44", "Maha Sarakham", "TH", ERegionCategory.PROVINCE)},
        {"TH-49", New Region("49", "Mukdahan", "TH", ERegionCategory.PROVINCE)},
        {"TH-26", New Region("26", "Nakhon Nayok", "TH", ERegionCategory.PROVINCE)},
        {"TH-73", New Region("73", "Nakhon Pathom", "TH", ERegionCategory.PROVINCE)},
        {"TH-48", New Region("48", "Nakhon Phanom", "TH", ERegionCategory.PROVINCE)},
        {"TH-30", New Region("30", "Nakhon Ratchasima", "TH", ERegionCategory.PROVINCE)},
        {"TH-60", New Region("60", "Nakhon Sawan", "TH", ERegionCategory.PROVINCE)},
        {"TH-80", New Region("80", "Nakhon Si Thammarat", "TH", ERegionCategory.PROVINCE)},
        {"TH-55", New Region("55", "Nan", "TH", ERegionCategory.PROVINCE)},
        {"TH-96", New Region("96", "Narathiwat", "TH", ERegionCategory.PROVINCE)},
        {"TH-39", New Region("39", "Nong Bua Lam Phu", "TH", ERegionCategory.PROVINCE)},
        {"TH-43", New Region("43", "Nong Khai", "TH", ERegionCategory.PROVINCE)},
        {"TH-12", New Region("12", "Nonthaburi", "TH", ERegionCategory.PROVINCE)},
        {"TH-13", New Region("13", "Pathum Thani", "TH", ERegionCategory.PROVINCE)},
        {"TH-94", New Region("94", "Pattani", "TH", ERegionCategory.PROVINCE)},
        {"TH-82", New Region("82", "Phangnga", "TH", ERegionCategory.PROVINCE)},
        {"TH-93", New Region("93", "Phatthalung", "TH", ERegionCategory.PROVINCE)},
        {"TH-S", New Region("S", "Phatthaya", "TH", ERegionCategory.SPECIAL_ADMINISTRATIVE_CITY)},
        {"TH-56", New Region("56", "Phayao", "TH", ERegionCategory.PROVINCE)},
        {"TH-67", New Region("67", "Phetchabun", "TH", ERegionCategory.PROVINCE)},
        {"TH-76", New Region("76", "Phetchaburi", "TH", ERegionCategory.PROVINCE)},
        {"TH-66", New Region("66", "Phichit", "TH", ERegionCategory.PROVINCE)},
        {"TH-65", New Region("65", "Phitsanulok", "TH", ERegionCategory.PROVINCE)},
        {"TH-14", New Region("14", "Phra Nakhon Si Ayutthaya", "TH", ERegionCategory.PROVINCE)},
        {"TH-54", New Region("54", "Phrae", "TH", ERegionCategory.PROVINCE)},
        {"TH-83", New Region("83", "Phuket", "TH", ERegionCategory.PROVINCE)},
        {"TH-25", New Region("25", "Prachin Buri", "TH", ERegionCategory.PROVINCE)},
        {"TH-77", New Region("77", "Prachuap Khiri Khan", "TH", ERegionCategory.PROVINCE)},
        {"TH-85", New Region("85", "Ranong", "TH", ERegionCategory.PROVINCE)},
        {"TH-70", New Region("70", "Ratchaburi", "TH", ERegionCategory.PROVINCE)},
        {"TH-21", New Region("21", "Rayong", "TH", ERegionCategory.PROVINCE)},
        {"TH-45", New Region("45", "Roi Et", "TH", ERegionCategory.PROVINCE)},
        {"TH-27", New Region("27", "Sa Kaeo", "TH", ERegionCategory.PROVINCE)},
        {"TH-47", New Region("47", "Sakon Nakhon", "TH", ERegionCategory.PROVINCE)},
        {"TH-11", New Region("11", "Samut Prakan", "TH", ERegionCategory.PROVINCE)},
        {"TH-74", New Region("74", "Samut Sakhon", "TH", ERegionCategory.PROVINCE)},
        {"TH-75", New Region("75", "Samut Songkhram", "TH", ERegionCategory.PROVINCE)},
        {"TH-19", New Region("19", "Saraburi", "TH", ERegionCategory.PROVINCE)},
        {"TH-91", New Region("91", "Satun", "TH", ERegionCategory.PROVINCE)},
        {"TH-33", New Region("33", "Si Sa Ket", "TH", ERegionCategory.PROVINCE)},
        {"TH-17", New Region("17", "Sing Buri", "TH", ERegionCategory.PROVINCE)},
        {"TH-90", New Region("90", "Songkhla", "TH", ERegionCategory.PROVINCE)},
        {"TH-64", New Region("64", "Sukhothai", "TH", ERegionCategory.PROVINCE)},
        {"TH-72", New Region("72", "Suphan Buri", "TH", ERegionCategory.PROVINCE)},
        {"TH-84", New Region("84", "Surat Thani", "TH", ERegionCategory.PROVINCE)},
        {"TH-32", New Region("32", "Surin", "TH", ERegionCategory.PROVINCE)},
        {"TH-63", New Region("63", "Tak", "TH", ERegionCategory.PROVINCE)},
        {"TH-92", New Region("92", "Trang", "TH", ERegionCategory.PROVINCE)},
        {"TH-23", New Region("23", "Trat", "TH", ERegionCategory.PROVINCE)},
        {"TH-34", New Region("34", "Ubon Ratchathani", "TH", ERegionCategory.PROVINCE)},
        {"TH-41", New Region("41", "Udon Thani", "TH", ERegionCategory.PROVINCE)},
        {"TH-61", New Region("61", "Uthai Thani", "TH", ERegionCategory.PROVINCE)},
        {"TH-53", New Region("53", "Uttaradit", "TH", ERegionCategory.PROVINCE)},
        {"TH-95", New Region("95", "Yala", "TH", ERegionCategory.PROVINCE)},
        {"TH-35", New Region("35", "Yasothon", "TH", ERegionCategory.PROVINCE)}
    }
End Module
