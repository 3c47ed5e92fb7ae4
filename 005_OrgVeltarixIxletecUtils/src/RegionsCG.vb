''' <summary>
''' Maps twelve "CG-&lt;code&gt;" keys to DEPARTMENT Regions for country code CG. Each key is the
''' country code, a hyphen, and the Region's first argument.
''' </summary>
Public Module RegionsCG
    ''' <summary>
    ''' Numeric codes have no leading zero and no asterisk, so Cuvette is "CG-8" and "CG-08" is not
    ''' found. One-digit and two-digit codes sit side by side, and Brazzaville uses the letter code
    ''' "BZV". Entries are ordered by name, which lookups ignore.
    ''' </summary>
    Public ReadOnly IsoRegionsCG As New Dictionary(Of String, Region) From {
        {"CG-11", New Region("11", "Bouenza", "CG", ERegionCategory.DEPARTMENT)},
         {"CG-BZV", New Region("BZV", "Brazzaville", "CG", ERegionCategory.DEPARTMENT)},
         {"CG-8", New Region("8", "Cuvette", "CG", ERegionCategory.DEPARTMENT)},
         {"CG-15", New Region("15", "Cuvette-Ouest", "CG", ERegionCategory.DEPARTMENT)},
         {"CG-5", New Region("5", "Kouilou", "CG", ERegionCategory.DEPARTMENT)},
         {"CG-7", New Region("7", "Likouala", "CG", ERegionCategory.DEPARTMENT)},
         {"CG-2", New Region("2", "Lékoumou", "CG", ERegionCategory.DEPARTMENT)},
         {"CG-9", New Region("9", "Niari", "CG", ERegionCategory.DEPARTMENT)},
         {"CG-14", New Region("14", "Plateaux", "CG", ERegionCategory.DEPARTMENT)},
         {"CG-16", New Region("16", "Pointe-Noire", "CG", ERegionCategory.DEPARTMENT)},
         {"CG-12", New Region("12", "Pool", "CG", ERegionCategory.DEPARTMENT)},
         {"CG-13", New Region("13", "Sangha", "CG", ERegionCategory.DEPARTMENT)}
        }
End Module
