''' <summary>
''' Maps seven "BY-&lt;code&gt;" keys to Regions for country code BY: six OBLAST and one CITY,
''' "BY-HM*" for Gorod Minsk.
''' </summary>
Public Module RegionsBY
    ''' <summary>
    ''' All codes carry an asterisk that lookups need. Codes don't follow the names' spellings; for
    ''' example, Gomel'skaja oblast' is "HO*".
    ''' </summary>
    Public ReadOnly IsoRegionsBY As New Dictionary(Of String, Region) From {
        {"BY-BR*", New Region("BR*", "Bresckaja voblasć", "BY", ERegionCategory.OBLAST)},
         {"BY-HO*", New Region("HO*", "Gomel'skaja oblast'", "BY", ERegionCategory.OBLAST)},
         {"BY-HM*", New Region("HM*", "Gorod Minsk", "BY", ERegionCategory.CITY)},
         {"BY-HR*", New Region("HR*", "Grodnenskaja oblast'", "BY", ERegionCategory.OBLAST)},
         {"BY-MA*", New Region("MA*", "Mahilioŭskaja voblasć", "BY", ERegionCategory.OBLAST)},
         {"BY-MI*", New Region("MI*", "Minskaja oblast'", "BY", ERegionCategory.OBLAST)},
         {"BY-VI*", New Region("VI*", "Viciebskaja voblasć", "BY", ERegionCategory.OBLAST)}
        }
End Module
