''' <summary>
''' Maps Costa Rican subdivision keys to seven PROVINCE Regions. Codes are one letter except "SJ"
''' for San José, so "CR-A" is a complete key for Alajuela.
''' </summary>
Public Module RegionsCR
 ' Source: https://en.wikipedia.org/wiki/ISO_3166-2:CR
    Public ReadOnly IsoRegionsCR As New Dictionary(Of String, Region) From {
 {"CR-A", New Region("A", "Alajuela", "CR", ERegionCategory.PROVINCE)},
 {"CR-C", New Region("C", "Cartago", "CR", ERegionCategory.PROVINCE)},
 {"CR-G", New Region("G", "Guanacaste", "CR", ERegionCategory.PROVINCE)},
 {"CR-H", New Region("H", "Heredia", "CR", ERegionCategory.PROVINCE)},
 {"CR-L", New Region("L", "Limón", "CR", ERegionCategory.PROVINCE)},
 {"CR-P", New Region("P", "Puntarenas", "CR", ERegionCategory.PROVINCE)},
 {"CR-SJ", New Region("SJ", "San José", "CR", ERegionCategory.PROVINCE)}
}
End Module
