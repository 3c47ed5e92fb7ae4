''' <summary>
''' Maps three "BQ-&lt;code&gt;" keys to SPECIAL_MUNICIPALITY Regions for country code BQ.
''' </summary>
Public Module RegionsBQ
    ''' <summary>
    ''' The asterisk is part of each key, for example "BQ-SA*" for Saba.
    ''' </summary>
    Public ReadOnly IsoRegionsBQ As New Dictionary(Of String, Region) From {
        {"BQ-BO*", New Region("BO*", "Bonaire", "BQ", ERegionCategory.SPECIAL_MUNICIPALITY)},
         {"BQ-SA*", New Region("SA*", "Saba", "BQ", ERegionCategory.SPECIAL_MUNICIPALITY)},
         {"BQ-SE*", New Region("SE*", "Sint Eustatius", "BQ", ERegionCategory.SPECIAL_MUNICIPALITY)}
        }
End Module
