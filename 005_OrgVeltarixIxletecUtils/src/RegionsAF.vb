''' <summary>
''' Holds one shared lookup table of Afghanistan's 34 provinces, each stored as a Region with
''' country "AF" and category PROVINCE. Each key is "AF-" followed by that Region's code, asterisk
''' included, so "KAB*" is found under "AF-KAB*" and a bare "AF-KAB" finds nothing. ReadOnly only
''' stops the field from being reassigned: the dictionary itself still accepts Add, Remove and item
''' assignment, and any such change is seen by every caller. Names keep their diacritics, so "Kābul"
''' and "Kabul" do not compare as equal strings.
''' </summary>
Public Module RegionsAF

    ''' <summary>
    ''' From calls Add for each pair, so a repeated key throws while the module initializes and
    ''' leaves the whole table unusable. Entries are listed by name, not by key, and a
    ''' Dictionary's enumeration order is not guaranteed, so sort explicitly when order matters.
    ''' Lookups use the default case-sensitive comparer, so "af-kab*" finds nothing.
    ''' </summary>
    Public ReadOnly IsoRegionsAF As New Dictionary(Of String, Region) From {
        {"AF-BDS*", New Region("BDS*", "Badakhshān", "AF", ERegionCategory.PROVINCE)},
        {"AF-BGL*", New Region("BGL*", "Baghlān", "AF", ERegionCategory.PROVINCE)},
        {"AF-BAL*", New Region("BAL*", "Balkh", "AF", ERegionCategory.PROVINCE)},
        {"AF-BDG*", New Region("BDG*", "Bādghīs", "AF", ERegionCategory.PROVINCE)},
        {"AF-BAM*", New Region("BAM*", "Bāmyān", "AF", ERegionCategory.PROVINCE)},
        {"AF-DAY*", New Region("DAY*", "Dāykundī", "AF", ERegionCategory.PROVINCE)},
        {"AF-FRA*", New Region("FRA*", "Farāh", "AF", ERegionCategory.PROVINCE)},
        {"AF-FYB*", New Region("FYB*", "Fāryāb", "AF", ERegionCategory.PROVINCE)},
        {"AF-GHA*", New Region("GHA*", "Ghaznī", "AF", ERegionCategory.PROVINCE)},
        {"AF-GHO*", New Region("GHO*", "Ghōr", "AF", ERegionCategory.PROVINCE)},
        {"AF-HEL*", New Region("HEL*", "Helmand", "AF", ERegionCategory.PROVINCE)},
        {"AF-HER*", New Region("HER*", "Herāt", "AF", ERegionCategory.PROVINCE)},
        {"AF-JOW*", New Region("JOW*", "Jowzjān", "AF", ERegionCategory.PROVINCE)},
        {"AF-KAN*", New Region("KAN*", "Kandahār", "AF", ERegionCategory.PROVINCE)},
        {"AF-KHO*", New Region("KHO*", "Khōst", "AF", ERegionCategory.PROVINCE)},
        {"AF-KNR*", New Region("KNR*", "Kunaṟ", "AF", ERegionCategory.PROVINCE)},
        {"AF-KDZ*", New Region("KDZ*", "Kunduz", "AF", ERegionCategory.PROVINCE)},
        {"AF-KAB*", New Region("KAB*", "Kābul", "AF", ERegionCategory.PROVINCE)},
        {"AF-KAP*", New Region("KAP*", "Kāpīsā", "AF", ERegionCategory.PROVINCE)},
        {"AF-LAG*", New Region("LAG*", "Laghmān", "AF", ERegionCategory.PROVINCE)},
        {"AF-LOG*", New Region("LOG*", "Lōgar", "AF", ERegionCategory.PROVINCE)},
        {"AF-NAN*", New Region("NAN*", "Nangarhār", "AF", ERegionCategory.PROVINCE)},
        {"AF-NIM*", New Region("NIM*", "Nīmrōz", "AF", ERegionCategory.PROVINCE)},
        {"AF-NUR*", New Region("NUR*", "Nūristān", "AF", ERegionCategory.PROVINCE)},
        {"AF-PIA*", New Region("PIA*", "Paktiyā", "AF", ERegionCategory.PROVINCE)},
        {"AF-PKA*", New Region("PKA*", "Paktīkā", "AF", ERegionCategory.PROVINCE)},
        {"AF-PAN*", New Region("PAN*", "Panjshayr", "AF", ERegionCategory.PROVINCE)},
        {"AF-PAR*", New Region("PAR*", "Parwān", "AF", ERegionCategory.PROVINCE)},
        {"AF-SAM*", New Region("SAM*", "Samangān", "AF", ERegionCategory.PROVINCE)},
        {"AF-SAR*", New Region("SAR*", "Sar-e Pul", "AF", ERegionCategory.PROVINCE)},
        {"AF-TAK*", New Region("TAK*", "Takhār", "AF", ERegionCategory.PROVINCE)},
        {"AF-URU*", New Region("URU*", "Uruzgān", "AF", ERegionCategory.PROVINCE)},
        {"AF-WAR*", New Region("WAR*", "Wardak", "AF", ERegionCategory.PROVINCE)},
        {"AF-ZAB*", New Region("ZAB*", "Zābul", "AF", ERegionCategory.PROVINCE)}
    }

End Module
