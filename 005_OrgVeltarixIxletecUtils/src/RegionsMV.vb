' Maps Maldives subdivision keys to Region objects: 21 entries built once into a shared Dictionary
' before the module is first used. Entries 01 and MLE are CITY and the rest are
' ADMINISTRATIVE_ATOLL. Codes mix two-digit numbers with the letter code MLE and skip several
' numbers, so codes cannot be produced by counting upward.
Option Explicit On
Option Infer Off
Option Strict On
''' <summary>
''' Only "MV-00*" carries an asterisk; its neighbours have none. A key built as "MV-" &amp; "00"
''' therefore misses it, because the default comparer matches the whole key exactly. Entries follow
''' atoll names rather than codes, so 29 comes right after 04.
''' </summary>
Public Module RegionsMV
  '***************************************************************************  
  Public ReadOnly IsoRegionsMV As New Dictionary(Of String, Region) From {
    {"MV-01", New Region("01", "Addu City", "MV", ERegionCategory.CITY)},
    {"MV-00*", New Region("00*", "South Ari Atoll", "MV", ERegionCategory.ADMINISTRATIVE_ATOLL)},
    {"MV-02", New Region("02", "North Ari Atoll", "MV", ERegionCategory.ADMINISTRATIVE_ATOLL)},
    {"MV-03", New Region("03", "Faadhippolhu", "MV", ERegionCategory.ADMINISTRATIVE_ATOLL)},
    {"MV-04", New Region("04", "Felidhu Atoll", "MV", ERegionCategory.ADMINISTRATIVE_ATOLL)},
    {"MV-29", New Region("29", "Fuvammulah", "MV", ERegionCategory.ADMINISTRATIVE_ATOLL)},
    {"MV-05", New Region("05", "Hahdhunmathi", "MV", ERegionCategory.ADMINISTRATIVE_ATOLL)},
    {"MV-28", New Region("28", "South Huvadhu Atoll", "MV", ERegionCategory.ADMINISTRATIVE_ATOLL)},
    {"MV-27", New Region("27", "North Huvadhu Atoll", "MV", ERegionCategory.ADMINISTRATIVE_ATOLL)},
    {"MV-08", New Region("08", "Kolhumadulu", "MV", ERegionCategory.ADMINISTRATIVE_ATOLL)},
    {"MV-MLE", New Region("MLE", "Male", "MV", ERegionCategory.CITY)},
    {"MV-26", New Region("26", "Male Atoll", "MV", ERegionCategory.ADMINISTRATIVE_ATOLL)},
    {"MV-20", New Region("20", "South Maalhosmadulu", "MV", ERegionCategory.ADMINISTRATIVE_ATOLL)},
    {"MV-13", New Region("13", "North Maalhosmadulu", "MV", ERegionCategory.ADMINISTRATIVE_ATOLL)},
    {"MV-25", New Region("25", "South Miladhunmadulu", "MV", ERegionCategory.ADMINISTRATIVE_ATOLL)},
    {"MV-24", New Region("24", "North Miladhunmadulu", "MV", ERegionCategory.ADMINISTRATIVE_ATOLL)},
    {"MV-12", New Region("12", "Mulaku Atoll", "MV", ERegionCategory.ADMINISTRATIVE_ATOLL)},
    {"MV-17", New Region("17", "South Nilandhe Atoll", "MV", ERegionCategory.ADMINISTRATIVE_ATOLL)},
    {"MV-14", New Region("14", "North Nilandhe Atoll", "MV", ERegionCategory.ADMINISTRATIVE_ATOLL)},
    {"MV-07", New Region("07", "North Thiladhunmathi", "MV", ERegionCategory.ADMINISTRATIVE_ATOLL)},
    {"MV-23", New Region("23", "South Thiladhunmathi", "MV", ERegionCategory.ADMINISTRATIVE_ATOLL)}
  }
  '***************************************************************************  
End Module
