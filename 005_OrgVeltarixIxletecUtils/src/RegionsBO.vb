''' <summary>
''' Maps nine "BO-&lt;letter&gt;" keys to DEPARTMENT Regions for country code BO.
''' </summary>
Public Module RegionsBO
    ''' <summary>
    ''' Codes are single letters with no asterisk, and they are not always the name's initial:
    ''' "BO-H" is Chuquisaca, "BO-N" is Pando and "BO-B" is El Beni. A code must therefore be looked
    ''' up here rather than derived from a name.
    ''' </summary>
    Public ReadOnly IsoRegionsBO As New Dictionary(Of String, Region) From {
        {"BO-H", New Region("H", "Chuquisaca", "BO", ERegionCategory.DEPARTMENT)},
         {"BO-C", New Region("C", "Cochabamba", "BO", ERegionCategory.DEPARTMENT)},
         {"BO-B", New Region("B", "El Beni", "BO", ERegionCategory.DEPARTMENT)},
         {"BO-L", New Region("L", "La Paz", "BO", ERegionCategory.DEPARTMENT)},
         {"BO-O", New Region("O", "Oruro", "BO", ERegionCategory.DEPARTMENT)},
         {"BO-N", New Region("N", "Pando", "BO", ERegionCategory.DEPARTMENT)},
         {"BO-P", New Region("P", "Potosí", "BO", ERegionCategory.DEPARTMENT)},
         {"BO-S", New Region("S", "Santa Cruz", "BO", ERegionCategory.DEPARTMENT)},
         {"BO-T", New Region("T", "Tarija", "BO", ERegionCategory.DEPARTMENT)}
        }
End Module
