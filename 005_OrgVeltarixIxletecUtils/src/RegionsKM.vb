''' <summary>
''' Maps the three Comorian islands to Regions of category ISLAND.
''' </summary>
Public Module RegionsKM
    ''' <summary>
    ''' A key's letter need not match the name's initial: "KM-G*" is Andjazîdja.
    ''' </summary>
    Public ReadOnly IsoRegionsKM As New Dictionary(Of String, Region) From {
            {"KM-G*", New Region("G*", "Andjazîdja", "KM", ERegionCategory.ISLAND)},
            {"KM-A*", New Region("A*", "Andjouân", "KM", ERegionCategory.ISLAND)},
            {"KM-M*", New Region("M*", "Mohéli", "KM", ERegionCategory.ISLAND)}
                                                                   }
End Module
