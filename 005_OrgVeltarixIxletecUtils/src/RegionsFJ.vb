''' <summary>
''' Maps FJ subdivision keys to Region values in three categories in one flat table: numbered
''' PROVINCE entries 01 to 14, lettered DIVISION entries C, E, N and W, and the DEPENDENCY R.
''' </summary>
Public Module RegionsFJ

    ''' <summary>
    ''' All keys end in an asterisk. Provinces and divisions sit side by side with no link between
    ''' them, so filtering by category is the only way to get a single level, such as the four
    ''' divisions.
    ''' </summary>
    Public ReadOnly IsoRegionsFJ As New Dictionary(Of String, Region) From {
        {"FJ-01*", New Region("01*", "Ba", "FJ", ERegionCategory.PROVINCE)},
        {"FJ-02*", New Region("02*", "Bua", "FJ", ERegionCategory.PROVINCE)},
        {"FJ-03*", New Region("03*", "Cakaudrove", "FJ", ERegionCategory.PROVINCE)},
        {"FJ-C*", New Region("C*", "Central", "FJ", ERegionCategory.DIVISION)},
        {"FJ-E*", New Region("E*", "Eastern", "FJ", ERegionCategory.DIVISION)},
        {"FJ-04*", New Region("04*", "Kadavu", "FJ", ERegionCategory.PROVINCE)},
        {"FJ-05*", New Region("05*", "Lau", "FJ", ERegionCategory.PROVINCE)},
        {"FJ-06*", New Region("06*", "Lomaiviti", "FJ", ERegionCategory.PROVINCE)},
        {"FJ-07*", New Region("07*", "Macuata", "FJ", ERegionCategory.PROVINCE)},
        {"FJ-08*", New Region("08*", "Nadroga and Navosa", "FJ", ERegionCategory.PROVINCE)},
        {"FJ-09*", New Region("09*", "Naitasiri", "FJ", ERegionCategory.PROVINCE)},
        {"FJ-10*", New Region("10*", "Namosi", "FJ", ERegionCategory.PROVINCE)},
        {"FJ-N*", New Region("N*", "Northern", "FJ", ERegionCategory.DIVISION)},
        {"FJ-11*", New Region("11*", "Ra", "FJ", ERegionCategory.PROVINCE)},
        {"FJ-12*", New Region("12*", "Rewa", "FJ", ERegionCategory.PROVINCE)},
        {"FJ-R*", New Region("R*", "Rotuma", "FJ", ERegionCategory.DEPENDENCY)},
        {"FJ-13*", New Region("13*", "Serua", "FJ", ERegionCategory.PROVINCE)},
        {"FJ-14*", New Region("14*", "Tailevu", "FJ", ERegionCategory.PROVINCE)},
        {"FJ-W*", New Region("W*", "Western", "FJ", ERegionCategory.DIVISION)}
       }
End Module
