' Maps Niger's eight subdivisions, with codes "1" to "8", to Region objects. Seven are REGION, and
' Niamey ("NE-8") is URBAN_COMMUNITY.
Option Explicit On
Option Infer Off
Option Strict On
''' <summary>
''' Codes are single unpadded digits, so "NE-08" is not a key; only "NE-8" matches.
''' </summary>
Public Module RegionsNE
  '***************************************************************************  
  Public ReadOnly IsoRegionsNE As New Dictionary(Of String, Region) From {
    {"NE-1", New Region("1", "Agadez", "NE", ERegionCategory.REGION)},
    {"NE-2", New Region("2", "Diffa", "NE", ERegionCategory.REGION)},
    {"NE-3", New Region("3", "Dosso", "NE", ERegionCategory.REGION)},
    {"NE-4", New Region("4", "Maradi", "NE", ERegionCategory.REGION)},
    {"NE-8", New Region("8", "Niamey", "NE", ERegionCategory.URBAN_COMMUNITY)},
    {"NE-5", New Region("5", "Tahoua", "NE", ERegionCategory.REGION)},
    {"NE-6", New Region("6", "Tillabéri", "NE", ERegionCategory.REGION)},
    {"NE-7", New Region("7", "Zinder", "NE", ERegionCategory.REGION)}
  }
  '***************************************************************************  
End Module
