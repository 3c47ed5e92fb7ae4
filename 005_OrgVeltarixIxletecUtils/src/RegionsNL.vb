''' <summary>
''' Maps each Dutch subdivision key, "NL-" plus the Region's code, to a Region record with country
''' "NL" and a category. Of the 18 entries, 12 are PROVINCE, three are COUNTRY and three are
''' SPECIAL_MUNICIPALITY.
''' </summary>
Public Module RegionsNL
    ''' <summary>
    ''' The three SPECIAL_MUNICIPALITY codes are kept distinct as BQ1*, BQ2* and BQ3*. If two of
    ''' them shared a key, the collection initializer's Add would throw and the module would fail to
    ''' load. Six names embed a "see also" note, so any code that shows names verbatim shows that
    ''' text. Only seven keys end in an asterisk, for example "NL-DR" but "NL-FL*", so lookups must
    ''' match that exactly.
    ''' </summary>
    Public ReadOnly IsoRegionsNL As New Dictionary(Of String, Region) From {
    {"NL-AW*",New Region("AW*","Aruba (see also separate country code entry under AW)","NL",ERegionCategory.COUNTRY)},
    {"NL-BQ1*",New Region("BQ1*","Bonaire (see also separate country code entry under BQ)","NL",ERegionCategory.SPECIAL_MUNICIPALITY)},
    {"NL-CW*",New Region("CW*","Curaçao (see also separate country code entry under CW)","NL",ERegionCategory.COUNTRY)},
    {"NL-DR",New Region("DR","Drenthe","NL",ERegionCategory.PROVINCE)},
    {"NL-FL*",New Region("FL*","Flevoland","NL",ERegionCategory.PROVINCE)},
    {"NL-FR",New Region("FR","Fryslân","NL",ERegionCategory.PROVINCE)},
    {"NL-GE",New Region("GE","Gelderland","NL",ERegionCategory.PROVINCE)},
    {"NL-GR",New Region("GR","Groningen","NL",ERegionCategory.PROVINCE)},
    {"NL-LI",New Region("LI","Limburg","NL",ERegionCategory.PROVINCE)},
    {"NL-NB",New Region("NB","Noord-Brabant","NL",ERegionCategory.PROVINCE)},
    {"NL-NH",New Region("NH","Noord-Holland","NL",ERegionCategory.PROVINCE)},
    {"NL-OV",New Region("OV","Overijssel","NL",ERegionCategory.PROVINCE)},
    {"NL-BQ2*",New Region("BQ2*","Saba (see also separate country code entry under BQ)","NL",ERegionCategory.SPECIAL_MUNICIPALITY)},
    {"NL-BQ3*",New Region("BQ3*","Sint Eustatius (see also separate country code entry under BQ)","NL",ERegionCategory.SPECIAL_MUNICIPALITY)},
    {"NL-SX*",New Region("SX*","Sint Maarten (see also separate country code entry under SX)","NL",ERegionCategory.COUNTRY)},
    {"NL-UT",New Region("UT","Utrecht","NL",ERegionCategory.PROVINCE)},
    {"NL-ZE",New Region("ZE","Zeeland","NL",ERegionCategory.PROVINCE)},
    {"NL-ZH",New Region("ZH","Zuid-Holland","NL",ERegionCategory.PROVINCE)}
    }
End Module
