''' <summary>
''' Maps Nauru's 14 district keys, "NR-01*" through "NR-14*", to Region records, all with category
''' DISTRICT.
''' </summary>
Public Module RegionsNR
    ''' <summary>
    ''' Each code is a zero-padded two-digit number plus an asterisk. A lookup built from the
    ''' integer 7 must therefore become "NR-07*" to find Buada; "NR-7" and "NR-07" both miss.
    ''' </summary>
    Public ReadOnly IsoRegionsNR As New Dictionary(Of String, Region) From {
    {"NR-01*",New Region("01*","Aiwo","NR",ERegionCategory.DISTRICT)},
    {"NR-02*",New Region("02*","Anabar","NR",ERegionCategory.DISTRICT)},
    {"NR-03*",New Region("03*","Anetan","NR",ERegionCategory.DISTRICT)},
    {"NR-04*",New Region("04*","Anibare","NR",ERegionCategory.DISTRICT)},
    {"NR-05*",New Region("05*","Baitsi","NR",ERegionCategory.DISTRICT)},
    {"NR-06*",New Region("06*","Boe","NR",ERegionCategory.DISTRICT)},
    {"NR-07*",New Region("07*","Buada","NR",ERegionCategory.DISTRICT)},
    {"NR-08*",New Region("08*","Denigomodu","NR",ERegionCategory.DISTRICT)},
    {"NR-09*",New Region("09*","Ewa","NR",ERegionCategory.DISTRICT)},
    {"NR-10*",New Region("10*","Ijuw","NR",ERegionCategory.DISTRICT)},
    {"NR-11*",New Region("11*","Meneng","NR",ERegionCategory.DISTRICT)},
    {"NR-12*",New Region("12*","Nibok","NR",ERegionCategory.DISTRICT)},
    {"NR-13*",New Region("13*","Uaboe","NR",ERegionCategory.DISTRICT)},
    {"NR-14*",New Region("14*","Yaren","NR",ERegionCategory.DISTRICT)}
    }
End Module
