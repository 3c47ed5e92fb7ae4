''' <summary>
''' Holds a fixed table of Gabon's nine provinces, each a Region built from its number, name,
''' country code and province category.
''' </summary>
Public Module RegionsGA

    ''' <summary>
    ''' Each key joins the country code and province number, so looking up "GA-4" returns the Region
    ''' with code "4", Ngounié.
    ''' </summary>
    Public ReadOnly IsoRegionsGA As New Dictionary(Of String, Region) From {
        {"GA-1", New Region("1", "Estuaire", "GA", ERegionCategory.PROVINCE)},
        {"GA-2", New Region("2", "Haut-Ogooué", "GA", ERegionCategory.PROVINCE)},
        {"GA-3", New Region("3", "Moyen-Ogooué", "GA", ERegionCategory.PROVINCE)},
        {"GA-4", New Region("4", "Ngounié", "GA", ERegionCategory.PROVINCE)},
        {"GA-5", New Region("5", "Nyanga", "GA", ERegionCategory.PROVINCE)},
        {"GA-6", New Region("6", "Ogooué-Ivindo", "GA", ERegionCategory.PROVINCE)},
        {"GA-7", New Region("7", "Ogooué-Lolo", "GA", ERegionCategory.PROVINCE)},
        {"GA-8", New Region("8", "Ogooué-Maritime", "GA", ERegionCategory.PROVINCE)},
        {"GA-9", New Region("9", "Woleu-Ntem", "GA", ERegionCategory.PROVINCE)}
        }

End Module
