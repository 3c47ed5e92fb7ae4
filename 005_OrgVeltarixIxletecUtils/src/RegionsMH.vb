''' <summary>
''' Holds the shared lookup table of the 26 regions under country code "MH", each keyed by "MH-"
''' plus its region code with a trailing asterisk. Twenty-four entries are MUNICIPALITY and two are
''' CHAIN_ISLANDS. The chains sit in the same flat dictionary as the municipalities, and no entry
''' refers to another.
''' </summary>
Public Module RegionsMH

    ''' <summary>
    ''' Codes differ in length: the chains use one letter (L*, T*) and the municipalities use three
    ''' (ALK*, MAJ*), so any code parsing must not assume a fixed width. For example, "MH-L*"
    ''' returns Ralik chain. Display names may contain "&amp;", as in "Bikini &amp; Kili", so
    ''' callers that put names into markup or query strings must escape them.
    ''' </summary>
    Public ReadOnly IsoRegionsMH As New Dictionary(Of String, Region) From
    {
        {"MH-ALK*", New Region("ALK*", "Ailuk", "MH", ERegionCategory.MUNICIPALITY)},
        {"MH-ALL*", New Region("ALL*", "Ailinglaplap", "MH", ERegionCategory.MUNICIPALITY)},
        {"MH-ARN*", New Region("ARN*", "Arno", "MH", ERegionCategory.MUNICIPALITY)},
        {"MH-AUR*", New Region("AUR*", "Aur", "MH", ERegionCategory.MUNICIPALITY)},
        {"MH-KIL*", New Region("KIL*", "Bikini & Kili", "MH", ERegionCategory.MUNICIPALITY)},
        {"MH-EBO*", New Region("EBO*", "Ebon", "MH", ERegionCategory.MUNICIPALITY)},
        {"MH-LIB*", New Region("LIB*", "Lib", "MH", ERegionCategory.MUNICIPALITY)},
        {"MH-ENI*", New Region("ENI*", "Enewetak & Ujelang", "MH", ERegionCategory.MUNICIPALITY)},
        {"MH-JAB*", New Region("JAB*", "Jabat", "MH", ERegionCategory.MUNICIPALITY)},
        {"MH-JAL*", New Region("JAL*", "Jaluit", "MH", ERegionCategory.MUNICIPALITY)},
        {"MH-KWA*", New Region("KWA*", "Kwajalein", "MH", ERegionCategory.MUNICIPALITY)},
        {"MH-LAE*", New Region("LAE*", "Lae", "MH", ERegionCategory.MUNICIPALITY)},
        {"MH-LIK*", New Region("LIK*", "Likiep", "MH", ERegionCategory.MUNICIPALITY)},
        {"MH-MAJ*", New Region("MAJ*", "Majuro", "MH", ERegionCategory.MUNICIPALITY)},
        {"MH-MAL*", New Region("MAL*", "Maloelap", "MH", ERegionCategory.MUNICIPALITY)},
        {"MH-MEJ*", New Region("MEJ*", "Mejit", "MH", ERegionCategory.MUNICIPALITY)},
        {"MH-MIL*", New Region("MIL*", "Mili", "MH", ERegionCategory.MUNICIPALITY)},
        {"MH-NMK*", New Region("NMK*", "Namdrik", "MH", ERegionCategory.MUNICIPALITY)},
        {"MH-NMU*", New Region("NMU*", "Namu", "MH", ERegionCategory.MUNICIPALITY)},
        {"MH-L*", New Region("L*", "Ralik chain", "MH", ERegionCategory.CHAIN_ISLANDS)},
        {"MH-T*", New Region("T*", "Ratak chain", "MH", ERegionCategory.CHAIN_ISLANDS)},
        {"MH-RON*", New Region("RON*", "Rongelap", "MH", ERegionCategory.MUNICIPALITY)},
        {"MH-UJA*", New Region("UJA*", "Ujae", "MH", ERegionCategory.MUNICIPALITY)},
        {"MH-UTI*", New Region("UTI*", "Utrik", "MH", ERegionCategory.MUNICIPALITY)},
        {"MH-WTH*", New Region("WTH*", "Wotho", "MH", ERegionCategory.MUNICIPALITY)},
        {"MH-WTJ*", New Region("WTJ*", "Wotje", "MH", ERegionCategory.MUNICIPALITY)}
    }

End Module
