''' <summary>
''' Maps Panama's 13 subdivision keys to Region records: ten are PROVINCE and three are
''' INDIGENOUS_REGION.
''' </summary>
Public Module RegionsPA
    ''' <summary>
    ''' Province codes 1 to 9 are unpadded and have no asterisk, but the tenth is "10*". A key built
    ''' as "PA-" &amp; n therefore works only for 1 to 9, and 10 needs the asterisk. "PA-01" matches
    ''' nothing.
    ''' </summary>
    Public ReadOnly IsoRegionsPA As New Dictionary(Of String, Region) From {
    {"PA-1",New Region("1","Bocas del Toro","PA",ERegionCategory.PROVINCE)},
    {"PA-4",New Region("4","Chiriquí","PA",ERegionCategory.PROVINCE)},
    {"PA-2",New Region("2","Coclé","PA",ERegionCategory.PROVINCE)},
    {"PA-3",New Region("3","Colón","PA",ERegionCategory.PROVINCE)},
    {"PA-5",New Region("5","Darién","PA",ERegionCategory.PROVINCE)},
    {"PA-EM*",New Region("EM*","Emberá","PA",ERegionCategory.INDIGENOUS_REGION)},
    {"PA-KY*",New Region("KY*","Guna Yala","PA",ERegionCategory.INDIGENOUS_REGION)},
    {"PA-6",New Region("6","Herrera","PA",ERegionCategory.PROVINCE)},
    {"PA-7",New Region("7","Los Santos","PA",ERegionCategory.PROVINCE)},
    {"PA-NB*",New Region("NB*","Ngöbe-Buglé","PA",ERegionCategory.INDIGENOUS_REGION)},
    {"PA-8",New Region("8","Panamá","PA",ERegionCategory.PROVINCE)},
    {"PA-10*",New Region("10*","Panamá Oeste","PA",ERegionCategory.PROVINCE)},
    {"PA-9",New Region("9","Veraguas","PA",ERegionCategory.PROVINCE)}
    }
End Module
