''' <summary>
''' Maps ET subdivision keys to Region values in two categories: ADMINISTRATION for ET-AA* and
''' ET-DD*, and REGIONAL_STATE for the rest.
''' </summary>
Public Module RegionsET

    ''' <summary>
    ''' Every key keeps its trailing asterisk, so the lookup string must be built from the Region
    ''' code exactly as given: ET- plus OR* gives ET-OR*.
    ''' </summary>
    Public ReadOnly IsoRegionsET As New Dictionary(Of String, Region) From {
        {"ET-AA*", New Region("AA*", "Addis Ababa", "ET", ERegionCategory.ADMINISTRATION)},
        {"ET-AF*", New Region("AF*", "Afar", "ET", ERegionCategory.REGIONAL_STATE)},
        {"ET-AM*", New Region("AM*", "Amara", "ET", ERegionCategory.REGIONAL_STATE)},
        {"ET-BE*", New Region("BE*", "Benshangul-Gumaz", "ET", ERegionCategory.REGIONAL_STATE)},
        {"ET-DD*", New Region("DD*", "Dire Dawa", "ET", ERegionCategory.ADMINISTRATION)},
        {"ET-GA*", New Region("GA*", "Gambela Peoples", "ET", ERegionCategory.REGIONAL_STATE)},
        {"ET-HA*", New Region("HA*", "Harari People", "ET", ERegionCategory.REGIONAL_STATE)},
        {"ET-OR*", New Region("OR*", "Oromia", "ET", ERegionCategory.REGIONAL_STATE)},
        {"ET-SO*", New Region("SO*", "Somali", "ET", ERegionCategory.REGIONAL_STATE)},
        {"ET-SN*", New Region("SN*", "Southern Nations, Nationalities and Peoples", "ET", ERegionCategory.REGIONAL_STATE)},
        {"ET-TI*", New Region("TI*", "Tigrai", "ET", ERegionCategory.REGIONAL_STATE)}
       }
End Module
