''' <summary>
''' Supplies the 47 Kenyan counties as a shared dictionary whose entries run in code order from
''' "KE-01*" Baringo to "KE-47*" West Pokot, each with the COUNTY category. The key is "KE-"
''' followed by the same code the Region holds, asterisk included. A caller building a key from a
''' Region's code therefore only needs to prefix the country code and hyphen. The table is created
''' once on first use of the module and is then shared by all code that reads it.
''' </summary>
Public Module RegionsKE
    ''' <summary>
    ''' Every code carries a trailing asterisk, and lookups compare the whole string ordinally, so
    ''' "KE-30*" yields Nairobi City but "KE-30" or "ke-30*" yield nothing. Names keep their
    ''' punctuation, such as the slash in "Elgeyo/Marakwet" and "Taita/Taveta" and the apostrophe in
    ''' "Murang'a", so code that splits or escapes names must allow for these characters. Adding a
    ''' county means one new pair whose key and code agree. Reusing an existing key makes the
    ''' initializer's Add throw, which surfaces as a type initialization failure on the module's
    ''' first use.
    ''' </summary>
    Public ReadOnly IsoRegionsKE As New Dictionary(Of String, Region) From {
            {"KE-01*", New Region("01*", "Baringo", "KE", ERegionCategory.COUNTY)},
            {"KE-02*", New Region("02*", "Bomet", "KE", ERegionCategory.COUNTY)},
            {"KE-03*", New Region("03*", "Bungoma", "KE", ERegionCategory.COUNTY)},
            {"KE-04*", New Region("04*", "Busia", "KE", ERegionCategory.COUNTY)},
            {"KE-05*", New Region("05*", "Elgeyo/Marakwet", "KE", ERegionCategory.COUNTY)},
            {"KE-06*", New Region("06*", "Embu", "KE", ERegionCategory.COUNTY)},
            {"KE-07*", New Region("07*", "Garissa", "KE", ERegionCategory.COUNTY)},
            {"KE-08*", New Region("08*", "Homa Bay", "KE", ERegionCategory.COUNTY)},
            {"KE-09*", New Region("09*", "Isiolo", "KE", ERegionCategory.COUNTY)},
            {"KE-10*", New Region("10*", "Kajiado", "KE", ERegionCategory.COUNTY)},
            {"KE-11*", New Region("11*", "Kakamega", "KE", ERegionCategory.COUNTY)},
            {"KE-12*", New Region("12*", "Kericho", "KE", ERegionCategory.COUNTY)},
            {"KE-13*", New Region("13*", "Kiambu", "KE", ERegionCategory.COUNTY)},
            {"KE-14*", New Region("14*", "Kilifi", "KE", ERegionCategory.COUNTY)},
            {"KE-15*", New Region("15*", "Kirinyaga", "KE", ERegionCategory.COUNTY)},
            {"KE-16*", New Region("16*", "Kisii", "KE", ERegionCategory.COUNTY)},
            {"KE-17*", New Region("17*", "Kisumu", "KE", ERegionCategory.COUNTY)},
            {"KE-18*", New Region("18*", "Kitui", "KE", ERegionCategory.COUNTY)},
            {"KE-19*", New Region("19*", "Kwale", "KE", ERegionCategory.COUNTY)},
            {"KE-20*", New Region("20*", "Laikipia", "KE", ERegionCategory.COUNTY)},
            {"KE-21*", New Region("21*", "Lamu", "KE", ERegionCategory.COUNTY)},
            {"KE-22*", New Region("22*", "Machakos", "KE", ERegionCategory.COUNTY)},
            {"KE-23*", New Region("23*", "Makueni", "KE", ERegionCategory.COUNTY)},
            {"KE-24*", New Region("24*", "Mandera", "KE", ERegionCategory.COUNTY)},
            {"KE-25*", New Region("25*", "Marsabit", "KE", ERegionCategory.COUNTY)},
            {"KE-26*", New Region("26*", "Meru", "KE", ERegionCategory.COUNTY)},
            {"KE-27*", New Region("27*", "Migori", "KE", ERegionCategory.COUNTY)},
            {"KE-28*", New Region("28*", "Mombasa", "KE", ERegionCategory.COUNTY)},
            {"KE-29*", New Region("29*", "Murang'a", "KE", ERegionCategory.COUNTY)},
            {"KE-30*", New Region("30*", "Nairobi City", "KE", ERegionCategory.COUNTY)},
            {"KE-31*", New Region("31*", "Nakuru", "KE", ERegionCategory.COUNTY)},
            {"KE-32*", New Region("32*", "Nandi", "KE", ERegionCategory.COUNTY)},
            {"KE-33*", New Region("33*", "Narok", "KE", ERegionCategory.COUNTY)},
            {"KE-34*", New Region("34*", "Nyamira", "KE", ERegionCategory.COUNTY)},
            {"KE-35*", New Region("35*", "Nyandarua", "KE", ERegionCategory.COUNTY)},
            {"KE-36*", New Region("36*", "Nyeri", "KE", ERegionCategory.COUNTY)},
            {"KE-37*", New Region("37*", "Samburu", "KE", ERegionCategory.COUNTY)},
            {"KE-38*", New Region("38*", "Siaya", "KE", ERegionCategory.COUNTY)},
            {"KE-39*", New Region("39*", "Taita/Taveta", "KE", ERegionCategory.COUNTY)},
            {"KE-40*", New Region("40*", "Tana River", "KE", ERegionCategory.COUNTY)},
            {"KE-41*", New Region("41*", "Tharaka-Nithi", "KE", ERegionCategory.COUNTY)},
            {"KE-42*", New Region("42*", "Trans Nzoia", "KE", ERegionCategory.COUNTY)},
            {"KE-43*", New Region("43*", "Turkana", "KE", ERegionCategory.COUNTY)},
            {"KE-44*", New Region("44*", "Uasin Gishu", "KE", ERegionCategory.COUNTY)},
            {"KE-45*", New Region("45*", "Vihiga", "KE", ERegionCategory.COUNTY)},
            {"KE-46*", New Region("46*", "Wajir", "KE", ERegionCategory.COUNTY)},
            {"KE-47*", New Region("47*", "West Pokot", "KE", ERegionCategory.COUNTY)}
                                                                   }
End Module
