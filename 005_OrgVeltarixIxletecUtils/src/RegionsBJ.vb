''' <summary>
''' Maps twelve "BJ-&lt;code&gt;" keys to DEPARTMENT Regions for country code BJ. Each key is the
''' country code, a hyphen, and the Region's first argument.
''' </summary>
Public Module RegionsBJ
    ''' <summary>
    ''' All codes end in an asterisk that lookups must include, for example "BJ-OU*" for Ouémé.
    ''' Codes are not always the name's first letters: Couffo is "KO*" and Atlantique is "AQ*".
    ''' </summary>
    Public ReadOnly IsoRegionsBJ As New Dictionary(Of String, Region) From {
        {"BJ-AL*", New Region("AL*", "Alibori", "BJ", ERegionCategory.DEPARTMENT)},
         {"BJ-AK*", New Region("AK*", "Atacora", "BJ", ERegionCategory.DEPARTMENT)},
         {"BJ-AQ*", New Region("AQ*", "Atlantique", "BJ", ERegionCategory.DEPARTMENT)},
         {"BJ-BO*", New Region("BO*", "Borgou", "BJ", ERegionCategory.DEPARTMENT)},
         {"BJ-CO*", New Region("CO*", "Collines", "BJ", ERegionCategory.DEPARTMENT)},
         {"BJ-KO*", New Region("KO*", "Couffo", "BJ", ERegionCategory.DEPARTMENT)},
         {"BJ-DO*", New Region("DO*", "Donga", "BJ", ERegionCategory.DEPARTMENT)},
         {"BJ-LI*", New Region("LI*", "Littoral", "BJ", ERegionCategory.DEPARTMENT)},
         {"BJ-MO*", New Region("MO*", "Mono", "BJ", ERegionCategory.DEPARTMENT)},
         {"BJ-OU*", New Region("OU*", "Ouémé", "BJ", ERegionCategory.DEPARTMENT)},
         {"BJ-PL*", New Region("PL*", "Plateau", "BJ", ERegionCategory.DEPARTMENT)},
         {"BJ-ZO*", New Region("ZO*", "Zou", "BJ", ERegionCategory.DEPARTMENT)}
        }
End Module
