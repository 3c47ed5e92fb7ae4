' Maps Mozambique's subdivisions to Region objects in one shared Dictionary. Only "MZ-A*" and
' "MZ-S*" keep an asterisk, in both the key and the code.
Option Explicit On
Option Infer Off
Option Strict On
''' <summary>
''' Maputo appears twice, as MPM (CITY) and L (PROVINCE), so the name alone does not select a single
''' entry.
''' </summary>
Public Module RegionsMZ
  '***************************************************************************  
  Public ReadOnly IsoRegionsMZ As New Dictionary(Of String, Region) From {
    {"MZ-P", New Region("P", "Cabo Delgado", "MZ", ERegionCategory.PROVINCE)},
    {"MZ-G", New Region("G", "Gaza", "MZ", ERegionCategory.PROVINCE)},
    {"MZ-I", New Region("I", "Inhambane", "MZ", ERegionCategory.PROVINCE)},
    {"MZ-B", New Region("B", "Manica", "MZ", ERegionCategory.PROVINCE)},
    {"MZ-MPM", New Region("MPM", "Maputo", "MZ", ERegionCategory.CITY)},
    {"MZ-L", New Region("L", "Maputo", "MZ", ERegionCategory.PROVINCE)},
    {"MZ-N", New Region("N", "Nampula", "MZ", ERegionCategory.PROVINCE)},
    {"MZ-A*", New Region("A*", "Niassa", "MZ", ERegionCategory.PROVINCE)},
    {"MZ-S*", New Region("S*", "Sofala", "MZ", ERegionCategory.PROVINCE)},
    {"MZ-T", New Region("T", "Tete", "MZ", ERegionCategory.PROVINCE)},
    {"MZ-Q", New Region("Q", "Zambézia", "MZ", ERegionCategory.PROVINCE)}
  }
  '***************************************************************************  
End Module
