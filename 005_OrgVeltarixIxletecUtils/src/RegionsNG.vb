' Maps Nigeria's 37 entries, 36 STATE plus FC as CAPITAL_TERRITORY, to Region objects in one
' Dictionary that the collection initializer fills before first access. Each key joins "NG-" and
' the Region's code. Whether a code carries an asterisk varies from entry to entry: FC, AK, BA,
' KD, KN, KT, LA and SO have none, and the other 29 do. A lookup must use the exact code, for
' example "NG-LA" for Lagos but "NG-OY*" for Oyo.
Option Explicit On
Option Infer Off
Option Strict On
''' <summary>
''' Asterisked and plain keys differ only by that one character, so adding or trimming it blindly
''' turns a hit into a KeyNotFoundException from the indexer; TryGetValue returns False instead.
''' Entries are listed by name, so FC sits after Abia. A duplicate key throws during initialization.
''' Because ReadOnly covers only the reference, any caller's Add or Remove changes the table for
''' everyone.
''' </summary>
Public Module RegionsNG
  '***************************************************************************  
  Public ReadOnly IsoRegionsNG As New Dictionary(Of String, Region) From {
    {"NG-AB*", New Region("AB*", "Abia", "NG", ERegionCategory.STATE)},
    {"NG-FC", New Region("FC", "Abuja Federal Capital Territory", "NG", ERegionCategory.CAPITAL_TERRITORY)},
    {"NG-AD*", New Region("AD*", "Adamawa", "NG", ERegionCategory.STATE)},
    {"NG-AK", New Region("AK", "Akwa Ibom", "NG", ERegionCategory.STATE)},
    {"NG-AN*", New Region("AN*", "Anambra", "NG", ERegionCategory.STATE)},
    {"NG-BA", New Region("BA", "Bauchi", "NG", ERegionCategory.STATE)},
    {"NG-BY*", New Region("BY*", "Bayelsa", "NG", ERegionCategory.STATE)},
    {"NG-BE*", New Region("BE*", "Benue", "NG", ERegionCategory.STATE)},
    {"NG-BO*", New Region("BO*", "Borno", "NG", ERegionCategory.STATE)},
    {"NG-CR*", New Region("CR*", "Cross River", "NG", ERegionCategory.STATE)},
    {"NG-DE*", New Region("DE*", "Delta", "NG", ERegionCategory.STATE)},
    {"NG-EB*", New Region("EB*", "Ebonyi", "NG", ERegionCategory.STATE)},
    {"NG-ED*", New Region("ED*", "Edo", "NG", ERegionCategory.STATE)},
    {"NG-EK*", New Region("EK*", "Ekiti", "NG", ERegionCategory.STATE)},
    {"NG-EN*", New Region("EN*", "Enugu", "NG", ERegionCategory.STATE)},
    {"NG-GO*", New Region("GO*", "Gombe", "NG", ERegionCategory.STATE)},
    {"NG-IM*", New Region("IM*", "Imo", "NG", ERegionCategory.STATE)},
    {"NG-JI*", New Region("JI*", "Jigawa", "NG", ERegionCategory.STATE)},
    {"NG-KD", New Region("KD", "Kaduna", "NG", ERegionCategory.STATE)},
    {"NG-KN", New Region("KN", "Kano", "NG", ERegionCategory.STATE)},
    {"NG-KT", New Region("KT", "Katsina", "NG", ERegionCategory.STATE)},
    {"NG-KE*", New Region("KE*", "Kebbi", "NG", ERegionCategory.STATE)},
    {"NG-KO*", New Region("KO*", "Kogi", "NG", ERegionCategory.STATE)},
    {"NG-KW*", New Region("KW*", "Kwara", "NG", ERegionCategory.STATE)},
    {"NG-LA", New Region("LA", "Lagos", "NG", ERegionCategory.STATE)},
    {"NG-NA*", New Region("NA*", "Nasarawa", "NG", ERegionCategory.STATE)},
    {"NG-NI*", New Region("NI*", "Niger", "NG", ERegionCategory.STATE)},
    {"NG-OG*", New Region("OG*", "Ogun", "NG", ERegionCategory.STATE)},
    {"NG-ON*", New Region("ON*", "Ondo", "NG", ERegionCategory.STATE)},
    {"NG-OS*", New Region("OS*", "Osun", "NG", ERegionCategory.STATE)},
    {"NG-OY*", New Region("OY*", "Oyo", "NG", ERegionCategory.STATE)},
    {"NG-PL*", New Region("PL*", "Plateau", "NG", ERegionCategory.STATE)},
    {"NG-RI*", New Region("RI*", "Rivers", "NG", ERegionCategory.STATE)},
    {"NG-SO", New Region("SO", "Sokoto", "NG", ERegionCategory.STATE)},
    {"NG-TA*", New Region("TA*", "Taraba", "NG", ERegionCategory.STATE)},
    {"NG-YO*", New Region("YO*", "Yobe", "NG", ERegionCategory.STATE)},
    {"NG-ZA*", New Region("ZA*", "Zamfara", "NG", ERegionCategory.STATE)}
  }
  '***************************************************************************  
End Module
