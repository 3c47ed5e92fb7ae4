' Maps Malawi subdivision keys to Region objects in a single Dictionary filled before first use.
' Of its 31 entries, three are REGION with one-letter codes C*, N* and S*, placed between Blantyre
' and Chikwawa. The other 28 are DISTRICT with two-letter codes. Code length happens to separate
' the two groups, but only the category argument records which is which.
Option Explicit On
Option Infer Off
Option Strict On
''' <summary>
''' Every key ends in an asterisk that belongs to the key. "MW-MW*" (Mwanza) shows that keys are
''' plain concatenation of country code, hyphen and code, even where the code repeats the country
''' code. Splitting that key at its first hyphen still yields "MW" and "MW*". A duplicate key added
''' here would throw during initialization.
''' </summary>
Public Module RegionsMW
  '***************************************************************************  
  Public ReadOnly IsoRegionsMW As New Dictionary(Of String, Region) From {
    {"MW-BA*", New Region("BA*", "Balaka", "MW", ERegionCategory.DISTRICT)},
    {"MW-BL*", New Region("BL*", "Blantyre", "MW", ERegionCategory.DISTRICT)},
    {"MW-C*", New Region("C*", "Central Region", "MW", ERegionCategory.REGION)},
    {"MW-N*", New Region("N*", "Northern Region", "MW", ERegionCategory.REGION)},
    {"MW-S*", New Region("S*", "Southern Region", "MW", ERegionCategory.REGION)},
    {"MW-CK*", New Region("CK*", "Chikwawa", "MW", ERegionCategory.DISTRICT)},
    {"MW-CR*", New Region("CR*", "Chiradzulu", "MW", ERegionCategory.DISTRICT)},
    {"MW-CT*", New Region("CT*", "Chitipa", "MW", ERegionCategory.DISTRICT)},
    {"MW-DE*", New Region("DE*", "Dedza", "MW", ERegionCategory.DISTRICT)},
    {"MW-DO*", New Region("DO*", "Dowa", "MW", ERegionCategory.DISTRICT)},
    {"MW-KR*", New Region("KR*", "Karonga", "MW", ERegionCategory.DISTRICT)},
    {"MW-KS*", New Region("KS*", "Kasungu", "MW", ERegionCategory.DISTRICT)},
    {"MW-LK*", New Region("LK*", "Likoma", "MW", ERegionCategory.DISTRICT)},
    {"MW-LI*", New Region("LI*", "Lilongwe", "MW", ERegionCategory.DISTRICT)},
    {"MW-MH*", New Region("MH*", "Machinga", "MW", ERegionCategory.DISTRICT)},
    {"MW-MG*", New Region("MG*", "Mangochi", "MW", ERegionCategory.DISTRICT)},
    {"MW-MC*", New Region("MC*", "Mchinji", "MW", ERegionCategory.DISTRICT)},
    {"MW-MU*", New Region("MU*", "Mulanje", "MW", ERegionCategory.DISTRICT)},
    {"MW-MW*", New Region("MW*", "Mwanza", "MW", ERegionCategory.DISTRICT)},
    {"MW-MZ*", New Region("MZ*", "Mzimba", "MW", ERegionCategory.DISTRICT)},
    {"MW-NE*", New Region("NE*", "Neno", "MW", ERegionCategory.DISTRICT)},
    {"MW-NB*", New Region("NB*", "Nkhata Bay", "MW", ERegionCategory.DISTRICT)},
    {"MW-NK*", New Region("NK*", "Nkhotakota", "MW", ERegionCategory.DISTRICT)},
    {"MW-NS*", New Region("NS*", "Nsanje", "MW", ERegionCategory.DISTRICT)},
    {"MW-NU*", New Region("NU*", "Ntcheu", "MW", ERegionCategory.DISTRICT)},
    {"MW-NI*", New Region("NI*", "Ntchisi", "MW", ERegionCategory.DISTRICT)},
    {"MW-PH*", New Region("PH*", "Phalombe", "MW", ERegionCategory.DISTRICT)},
    {"MW-RU*", New Region("RU*", "Rumphi", "MW", ERegionCategory.DISTRICT)},
    {"MW-SA*", New Region("SA*", "Salima", "MW", ERegionCategory.DISTRICT)},
    {"MW-TH*", New Region("TH*", "Thyolo", "MW", ERegionCategory.DISTRICT)},
    {"MW-ZO*", New Region("ZO*", "Zomba", "MW", ERegionCategory.DISTRICT)}
  }
  '***************************************************************************  
End Module
