''' <summary>
''' Holds South Korean subdivisions keyed by "KR-" plus a two-digit code. No key or code here
''' carries an asterisk, so a lookup such as "KR-11" returns the Seoul-teukbyeolsi entry directly.
''' PROVINCE, METROPOLITIAN_CITY, SPECIAL_CITY and the two SPECIAL_SELF_GOVERNING categories share
''' one table, and the category is set per entry.
''' </summary>
Public Module RegionsKR

    ''' <summary>
    ''' Entries are listed by name, not by code, which does not affect lookup by key. A missing key
    ''' makes the indexer throw KeyNotFoundException, so TryGetValue suits unchecked input.
    ''' </summary>
    Public ReadOnly IsoRegionsKR As New Dictionary(Of String, Region) From {
        {"KR-26", New Region("26", "Busan-gwangyeoksi", "KR", ERegionCategory.METROPOLITIAN_CITY)},
        {"KR-43", New Region("43", "Chungcheongbuk-do", "KR", ERegionCategory.PROVINCE)},
        {"KR-44", New Region("44", "Chungcheongnam-do", "KR", ERegionCategory.PROVINCE)},
        {"KR-27", New Region("27", "Daegu-gwangyeoksi", "KR", ERegionCategory.METROPOLITIAN_CITY)},
        {"KR-30", New Region("30", "Daejeon-gwangyeoksi", "KR", ERegionCategory.METROPOLITIAN_CITY)},
        {"KR-42", New Region("42", "Gangwon-do", "KR", ERegionCategory.PROVINCE)},
        {"KR-29", New Region("29", "Gwangju-gwangyeoksi", "KR", ERegionCategory.METROPOLITIAN_CITY)},
        {"KR-41", New Region("41", "Gyeonggi-do", "KR", ERegionCategory.PROVINCE)},
        {"KR-47", New Region("47", "Gyeongsangbuk-do", "KR", ERegionCategory.PROVINCE)},
        {"KR-48", New Region("48", "Gyeongsangnam-do", "KR", ERegionCategory.PROVINCE)},
        {"KR-28", New Region("28", "Incheon-gwangyeoksi", "KR", ERegionCategory.METROPOLITIAN_CITY)},
        {"KR-49", New Region("49", "Jeju-teukbyeoljachido", "KR", ERegionCategory.SPECIAL_SELF_GOVERNING_PROVINCE)},
        {"KR-45", New Region("45", "Jeollabuk-do", "KR", ERegionCategory.PROVINCE)},
        {"KR-46", New Region("46", "Jeollanam-do", "KR", ERegionCategory.PROVINCE)},
        {"KR-50", New Region("50", "Sejong", "KR", ERegionCategory.SPECIAL_SELF_GOVERNING_CITY)},
        {"KR-11", New Region("11", "Seoul-teukbyeolsi", "KR", ERegionCategory.SPECIAL_CITY)},
        {"KR-31", New Region("31", "Ulsan-gwangyeoksi", "KR", ERegionCategory.METROPOLITIAN_CITY)}
    }
End Module
