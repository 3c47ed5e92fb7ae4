''' <summary>
''' Maps the three asterisked SH keys to Region records of category GEOGRAPHICAL_ENTITY, one per
''' named area.
''' </summary>
Public Module RegionsSH
    Public ReadOnly IsoRegionsSH As New Dictionary(Of String, Region) From
    {
        {"SH-AC*", New Region("AC*", "Ascension", "SH", ERegionCategory.GEOGRAPHICAL_ENTITY)},
        {"SH-HL*", New Region("HL*", "Saint Helena", "SH", ERegionCategory.GEOGRAPHICAL_ENTITY)},
        {"SH-TA*", New Region("TA*", "Tristan da Cunha", "SH", ERegionCategory.GEOGRAPHICAL_ENTITY)}
    }
End Module
