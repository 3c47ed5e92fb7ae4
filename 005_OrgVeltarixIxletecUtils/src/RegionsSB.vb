''' <summary>
''' Maps "SB-" keys to the ten SB Region records, one CAPITAL_TERRITORY and nine PROVINCE, so a
''' filter on PROVINCE alone leaves out the Honiara territory.
''' </summary>
Public Module RegionsSB
    ''' <summary>
    ''' Every code keeps its trailing asterisk in both the key and the Region, so "SB-GU*" finds
    ''' Guadalcanal but "SB-GU" does not.
    ''' </summary>
    Public ReadOnly IsoRegionsSB As New Dictionary(Of String, Region) From
    {
        {"SB-CT*", New Region("CT*", "Capital Territory (Honiara)", "SB", ERegionCategory.CAPITAL_TERRITORY)},
        {"SB-CE*", New Region("CE*", "Central", "SB", ERegionCategory.PROVINCE)},
        {"SB-CH*", New Region("CH*", "Choiseul", "SB", ERegionCategory.PROVINCE)},
        {"SB-GU*", New Region("GU*", "Guadalcanal", "SB", ERegionCategory.PROVINCE)},
        {"SB-IS*", New Region("IS*", "Isabel", "SB", ERegionCategory.PROVINCE)},
        {"SB-MK*", New Region("MK*", "Makira-Ulawa", "SB", ERegionCategory.PROVINCE)},
        {"SB-ML*", New Region("ML*", "Malaita", "SB", ERegionCategory.PROVINCE)},
        {"SB-RB*", New Region("RB*", "Rennell and Bellona", "SB", ERegionCategory.PROVINCE)},
        {"SB-TE*", New Region("TE*", "Temotu", "SB", ERegionCategory.PROVINCE)},
        {"SB-WE*", New Region("WE*", "Western", "SB", ERegionCategory.PROVINCE)}
    }
End Module
