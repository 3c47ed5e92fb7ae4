' Maps Malaysia's subdivisions to Region objects in one Dictionary built before first use. Codes
' run from 01 to 16, each used once. Thirteen entries are STATE, and the three with codes 14 to 16
' are FEDERAL_TERRITORY.
Option Explicit On
Option Infer Off
Option Strict On
''' <summary>
''' Entries follow names rather than codes, so 07 Pulau Pinang sits after 09, and 12 and 13 come
''' before 10. Lookup uses the key only, so this order does not affect results.
''' </summary>
Public Module RegionsMY
  '***************************************************************************  
  Public ReadOnly IsoRegionsMY As New Dictionary(Of String, Region) From {
    {"MY-01", New Region("01", "Johor", "MY", ERegionCategory.STATE)},
    {"MY-02", New Region("02", "Kedah", "MY", ERegionCategory.STATE)},
    {"MY-03", New Region("03", "Kelantan", "MY", ERegionCategory.STATE)},
    {"MY-04", New Region("04", "Melaka", "MY", ERegionCategory.STATE)},
    {"MY-05", New Region("05", "Negeri Sembilan", "MY", ERegionCategory.STATE)},
    {"MY-06", New Region("06", "Pahang", "MY", ERegionCategory.STATE)},
    {"MY-08", New Region("08", "Perak", "MY", ERegionCategory.STATE)},
    {"MY-09", New Region("09", "Perlis", "MY", ERegionCategory.STATE)},
    {"MY-07", New Region("07", "Pulau Pinang", "MY", ERegionCategory.STATE)},
    {"MY-12", New Region("12", "Sabah", "MY", ERegionCategory.STATE)},
    {"MY-13", New Region("13", "Sarawak", "MY", ERegionCategory.STATE)},
    {"MY-10", New Region("10", "Selangor", "MY", ERegionCategory.STATE)},
    {"MY-11", New Region("11", "Terengganu", "MY", ERegionCategory.STATE)},
    {"MY-14", New Region("14", "Wilayah Persekutuan Kuala Lumpur", "MY", ERegionCategory.FEDERAL_TERRITORY)},
    {"MY-15", New Region("15", "Wilayah Persekutuan Labuan", "MY", ERegionCategory.FEDERAL_TERRITORY)},
    {"MY-16", New Region("16", "Wilayah Persekutuan Putrajaya", "MY", ERegionCategory.FEDERAL_TERRITORY)}
  }
  '***************************************************************************  
End Module
