''' <summary>
''' Maps "TD-" keys to Region records for the TD regions, all with the REGION category. The table is
''' filled once, when the module is first accessed, and afterwards acts only as a lookup by exact
''' key.
''' </summary>
Public Module RegionsTD

    ''' <summary>
    ''' Starred and plain codes are mixed: 11 codes such as "BA", "CB" and "GR" have no asterisk,
    ''' and 12 such as "BG*" and "ND*" keep one. A caller must therefore know each exact code.
    ''' "TD-BA" and "TD-BG*" are both found, but "TD-BA*" and "TD-BG" are not. Code that builds keys
    ''' from user input cannot add or strip the asterisk uniformly for this country.
    ''' </summary>
    Public ReadOnly IsoRegionsTD As Dictionary(Of String, Region) = New Dictionary(Of String, Region) From {
        {"TD-BA", New Region("BA", "Al Baţḩah", "TD", ERegionCategory.REGION)},
        {"TD-LC", New Region("LC", "Al Buḩayrah", "TD", ERegionCategory.REGION)},
        {"TD-BG*", New Region("BG*", "Bahr el Ghazal", "TD", ERegionCategory.REGION)},
        {"TD-BO*", New Region("BO*", "Borkou", "TD", ERegionCategory.REGION)},
        {"TD-CB", New Region("CB", "Chari-Baguirmi", "TD", ERegionCategory.REGION)},
        {"TD-EE*", New Region("EE*", "Ennedi-Est", "TD", ERegionCategory.REGION)},
        {"TD-EO*", New Region("EO*", "Ennedi-Ouest", "TD", ERegionCategory.REGION)},
        {"TD-GR", New Region("GR", "Guéra", "TD", ERegionCategory.REGION)},
        {"TD-HL*", New Region("HL*", "Hadjer Lamis", "TD", ERegionCategory.REGION)},
        {"TD-KA", New Region("KA", "Kanem", "TD", ERegionCategory.REGION)},
        {"TD-LO", New Region("LO", "Logone-Occidental", "TD", ERegionCategory.REGION)},
        {"TD-LR", New Region("LR", "Logone-Oriental", "TD", ERegionCategory.REGION)},
        {"TD-ND*", New Region("ND*", "Madīnat Injamīnā", "TD", ERegionCategory.REGION)},
        {"TD-MA*", New Region("MA*", "Mandoul", "TD", ERegionCategory.REGION)},
        {"TD-ME*", New Region("ME*", "Mayo-Kebbi-Est", "TD", ERegionCategory.REGION)},
        {"TD-MO*", New Region("MO*", "Mayo-Kebbi-Ouest", "TD", ERegionCategory.REGION)},
        {"TD-MC", New Region("MC", "Moyen-Chari", "TD", ERegionCategory.REGION)},
        {"TD-OD", New Region("OD", "Ouaddaï", "TD", ERegionCategory.REGION)},
        {"TD-SA", New Region("SA", "Salamat", "TD", ERegionCategory.REGION)},
        {"TD-SI*", New Region("SI*", "Sila", "TD", ERegionCategory.REGION)},
        {"TD-TA", New Region("TA", "Tandjilé", "TD", ERegionCategory.REGION)},
        {"TD-TI*", New Region("TI*", "Tibastī", "TD", ERegionCategory.REGION)},
        {"TD-WF*", New Region("WF*", "Wadi Fira", "TD", ERegionCategory.REGION)}
    }
End Module
