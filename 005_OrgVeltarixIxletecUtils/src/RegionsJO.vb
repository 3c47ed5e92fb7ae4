''' <summary>
''' Maps the twelve Jordanian governorate keys to Regions whose code, name, country "JO" and
''' GOVERNORATE category are fixed here when the module is first used.
''' </summary>
Public Module RegionsJO
    ''' <summary>
    ''' Every key and code here ends in an asterisk, and the asterisk is part of the exact string,
    ''' so "JO-IR*" finds Irbid while "JO-IR" finds nothing. A duplicate key in this initializer
    ''' would make Add throw while the module initializes, failing its first access.
    ''' </summary>
    Public ReadOnly IsoRegionsJO As New Dictionary(Of String, Region) From {
            {"JO-BA*", New Region("BA*", "Al Balqā’", "JO", ERegionCategory.GOVERNORATE)},
            {"JO-KA*", New Region("KA*", "Al Karak", "JO", ERegionCategory.GOVERNORATE)},
            {"JO-MA*", New Region("MA*", "Al Mafraq", "JO", ERegionCategory.GOVERNORATE)},
            {"JO-AQ*", New Region("AQ*", "Al ‘Aqabah", "JO", ERegionCategory.GOVERNORATE)},
            {"JO-AM*", New Region("AM*", "Al ‘A̅şimah", "JO", ERegionCategory.GOVERNORATE)},
            {"JO-AZ*", New Region("AZ*", "Az Zarqā’", "JO", ERegionCategory.GOVERNORATE)},
            {"JO-AT*", New Region("AT*", "Aţ Ţafīlah", "JO", ERegionCategory.GOVERNORATE)},
            {"JO-IR*", New Region("IR*", "Irbid", "JO", ERegionCategory.GOVERNORATE)},
            {"JO-JA*", New Region("JA*", "Jarash", "JO", ERegionCategory.GOVERNORATE)},
            {"JO-MN*", New Region("MN*", "Ma‘ān", "JO", ERegionCategory.GOVERNORATE)},
            {"JO-MD*", New Region("MD*", "Mādabā", "JO", ERegionCategory.GOVERNORATE)},
            {"JO-AJ*", New Region("AJ*", "‘Ajlūn", "JO", ERegionCategory.GOVERNORATE)}
                                                                   }
End Module
