''' <summary>
''' Holds a lookup table of Vietnamese subdivisions. Each entry is a Region built from four values:
''' its subdivision code, its display name, the country code "VN" and a category. The table is
''' filled once, when the module's shared field is first initialized, and is then read by key. Each
''' key is the country code, a hyphen and the Region's first argument, so "VN-44" maps to a Region
''' with code "44". Codes ending in an asterisk keep it in both the key and the Region code. Five
''' entries, keyed CT*, DN*, HN*, HP* and SG*, are MUNICIPALITY; every other entry is PROVINCE.
''' </summary>
Public Module RegionsVN
    ''' <summary>
    ''' Lookups use the default Dictionary comparer, which matches strings exactly and by case. So
    ''' "VN-57" and "vn-44" find nothing, while "VN-57*" finds Bình Dương. On a miss the indexer
    ''' throws KeyNotFoundException, and TryGetValue returns False. Keys must be unique: a repeated
    ''' key makes Add throw during initialization, which shows up as a TypeInitializationException
    ''' on first use of the module. ReadOnly only stops the field being reassigned, so the
    ''' dictionary stays mutable and any Add or Remove changes it for every user. Dictionary does
    ''' not guarantee enumeration order.
    ''' </summary>
    Public ReadOnly IsoRegionsVN As New Dictionary(Of String, Region) From {
        {"VN-44", New Region("44", "An Giang", "VN", ERegionCategory.PROVINCE)},
        {"VN-43", New Region("43", "Bà Rịa - Vũng Tàu", "VN", ERegionCategory.PROVINCE)},
        {"VN-57*", New Region("57*", "Bình Dương", "VN", ERegionCategory.PROVINCE)},
        {"VN-58*", New Region("58*", "Bình Phước", "VN", ERegionCategory.PROVINCE)},
        {"VN-40", New Region("40", "Bình Thuận", "VN", ERegionCategory.PROVINCE)},
        {"VN-31", New Region("31", "Bình Định", "VN", ERegionCategory.PROVINCE)},
        {"VN-55*", New Region("55*", "Bạc Liêu", "VN", ERegionCategory.PROVINCE)},
        {"VN-54*", New Region("54*", "Bắc Giang", "VN", ERegionCategory.PROVINCE)},
        {"VN-53*", New Region("53*", "Bắc Kạn", "VN", ERegionCategory.PROVINCE)},
        {"VN-56*", New Region("56*", "Bắc Ninh", "VN", ERegionCategory.PROVINCE)},
        {"VN-50", New Region("50", "Bến Tre", "VN", ERegionCategory.PROVINCE)},
        {"VN-CT*", New Region("CT*", "Can Tho", "VN", ERegionCategory.MUNICIPALITY)},
        {"VN-04", New Region("04", "Cao Bằng", "VN", ERegionCategory.PROVINCE)},
        {"VN-59*", New Region("59*", "Cà Mau", "VN", ERegionCategory.PROVINCE)},
        {"VN-DN*", New Region("DN*", "Da Nang", "VN", ERegionCategory.MUNICIPALITY)},
        {"VN-30", New Region("30", "Gia Lai", "VN", ERegionCategory.PROVINCE)},
        {"VN-HN*", New Region("HN*", "Ha Noi", "VN", ERegionCategory.MUNICIPALITY)},
        {"VN-HP*", New Region("HP*", "Hai Phong", "VN", ERegionCategory.MUNICIPALITY)},
        {"VN-SG*", New Region("SG*", "Ho Chi Minh", "VN", ERegionCategory.MUNICIPALITY)},
        {"VN-03", New Region("03", "Hà Giang", "VN", ERegionCategory.PROVINCE)},
        {"VN-63*", New Region("63*", "Hà Nam", "VN", ERegionCategory.PROVINCE)},
        {"VN-23", New Region("23", "Hà Tĩnh", "VN", ERegionCategory.PROVINCE)},
        {"VN-14", New Region("14", "Hòa Bình", "VN", ERegionCategory.PROVINCE)},
        {"VN-66*", New Region("66*", "Hưng Yên", "VN", ERegionCategory.PROVINCE)},
        {"VN-61*", New Region("61*", "Hải Dương", "VN", ERegionCategory.PROVINCE)},
        {"VN-73", New Region("73", "Hậu Giang", "VN", ERegionCategory.PROVINCE)},
        {"VN-34", New Region("34", "Khánh Hòa", "VN", ERegionCategory.PROVINCE)},
        {"VN-47", New Region("47", "Kiến Giang", "VN", ERegionCategory.PROVINCE)},
        {"VN-28", New Region("28", "Kon Tum", "VN", ERegionCategory.PROVINCE)},
        {"VN-01", New Region("01", "Lai Châu", "VN", ERegionCategory.PROVINCE)},
        {"VN-41", New Region("41", "Long An", "VN", ERegionCategory.PROVINCE)},
        {"VN-02", New Region("02", "Lào Cai", "VN", ERegionCategory.PROVINCE)},
        {"VN-35", New Region("35", "Lâm Đồng", "VN", ERegionCategory.PROVINCE)},
        {"VN-09", New Region("09", "Lạng Sơn", "VN", ERegionCategory.PROVINCE)},
        {"VN-67*", New Region("67*", "Nam Định", "VN", ERegionCategory.PROVINCE)},
        {"VN-22", New Region("22", "Nghệ An", "VN", ERegionCategory.PROVINCE)},
        {"VN-18", New Region("18", "Ninh Bình", "VN", ERegionCategory.PROVINCE)},
        {"VN-36", New Region("36", "Ninh Thuận", "VN", ERegionCategory.PROVINCE)},
        {"VN-68*", New Region("68*", "Phú Thọ", "VN", ERegionCategory.PROVINCE)},
        {"VN-32", New Region("32", "Phú Yên", "VN", ERegionCategory.PROVINCE)},
        {"VN-24", New Region("24", "Quảng Bình", "VN", ERegionCategory.PROVINCE)},
        {"VN-27", New Region("27", "Quảng Nam", "VN", ERegionCategory.PROVINCE)},
        {"VN-29", New Region("29", "Quảng Ngãi", "VN", ERegionCategory.PROVINCE)},
        {"VN-13", New Region("13", "Quảng Ninh", "VN", ERegionCategory.PROVINCE)},
        {"VN-25", New Region("25", "Quảng Trị", "VN", ERegionCategory.PROVINCE)},
        {"VN-52", New Region("52", "Sóc Trăng", "VN", ERegionCategory.PROVINCE)},
        {"VN-05", New Region("05", "Sơn La", "VN", ERegionCategory.PROVINCE)},
        {"VN-21", New Region("21", "Thanh Hóa", "VN", ERegionCategory.PROVINCE)},
        {"VN-20", New Region("20", "Thái Bình", "VN", ERegionCategory.PROVINCE)},
        {"VN-69*", New Region("69*", "Thái Nguyên", "VN", ERegionCategory.PROVINCE)},
        {"VN-26", New Region("26", "Thừa Thiên-Huế", "VN", ERegionCategory.PROVINCE)},
        {"VN-46", New Region("46", "Tiền Giang", "VN", ERegionCategory.PROVINCE)},
        {"VN-51", New Region("51", "Trà Vinh", "VN", ERegionCategory.PROVINCE)},
        {"VN-07", New Region("07", "Tuyên Quang", "VN", ERegionCategory.PROVINCE)},
        {"VN-37", New Region("37", "Tây Ninh", "VN", ERegionCategory.PROVINCE)},
        {"VN-49", New Region("49", "Vĩnh Long", "VN", ERegionCategory.PROVINCE)},
        {"VN-70*", New Region("70*", "Vĩnh Phúc", "VN", ERegionCategory.PROVINCE)},
        {"VN-06", New Region("06", "Yên Bái", "VN", ERegionCategory.PROVINCE)},
        {"VN-71", New Region("71", "Điện Biên", "VN", ERegionCategory.PROVINCE)},
        {"VN-33", New Region("33", "Đắk Lắk", "VN", ERegionCategory.PROVINCE)},
        {"VN-72", New Region("72", "Đắk Nông", "VN", ERegionCategory.PROVINCE)},
        {"VN-39", New Region("39", "Đồng Nai", "VN", ERegionCategory.PROVINCE)},
        {"VN-45", New Region("45", "Đồng Tháp", "VN", ERegionCategory.PROVINCE)}
    }
End Module
