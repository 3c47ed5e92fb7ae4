''' <summary>
''' Holds the two ST province entries, each keyed as "ST-" plus the Region's code, asterisk
''' included.
''' </summary>
Public Module RegionsST

    Public ReadOnly IsoRegionsST As Dictionary(Of String, Region) = New Dictionary(Of String, Region) From {
        {"ST-P*", New Region("P*", "Príncipe", "ST", ERegionCategory.PROVINCE)},
        {"ST-S*", New Region("S*", "São Tomé", "ST", ERegionCategory.PROVINCE)}
    }
End Module
