' Maps Namibia's 14 regions to Region objects in a Dictionary built before first use; every entry
' has category REGION and an asterisk-suffixed code. Each key is "NA-" plus the code, for example
' "NA-KH*" for Khomas.
Option Explicit On
Option Infer Off
Option Strict On
''' <summary>
''' Codes cannot be derived from names: Zambezi is keyed "NA-CA*" and listed last by name. The
''' default comparer needs the exact key, including the asterisk and the case.
''' </summary>
Public Module RegionsNA
  '***************************************************************************  
  Public ReadOnly IsoRegionsNA As New Dictionary(Of String, Region) From {
    {"NA-ER*", New Region("ER*", "Erongo", "NA", ERegionCategory.REGION)},
    {"NA-HA*", New Region("HA*", "Hardap", "NA", ERegionCategory.REGION)},
    {"NA-KA*", New Region("KA*", "Karas", "NA", ERegionCategory.REGION)},
    {"NA-KE*", New Region("KE*", "Kavango East", "NA", ERegionCategory.REGION)},
    {"NA-KW*", New Region("KW*", "Kavango West", "NA", ERegionCategory.REGION)},
    {"NA-KH*", New Region("KH*", "Khomas", "NA", ERegionCategory.REGION)},
    {"NA-KU*", New Region("KU*", "Kunene", "NA", ERegionCategory.REGION)},
    {"NA-OW*", New Region("OW*", "Ohangwena", "NA", ERegionCategory.REGION)},
    {"NA-OH*", New Region("OH*", "Omaheke", "NA", ERegionCategory.REGION)},
    {"NA-OS*", New Region("OS*", "Omusati", "NA", ERegionCategory.REGION)},
    {"NA-ON*", New Region("ON*", "Oshana", "NA", ERegionCategory.REGION)},
    {"NA-OT*", New Region("OT*", "Oshikoto", "NA", ERegionCategory.REGION)},
    {"NA-OD*", New Region("OD*", "Otjozondjupa", "NA", ERegionCategory.REGION)},
    {"NA-CA*", New Region("CA*", "Zambezi", "NA", ERegionCategory.REGION)}
  }
  '***************************************************************************  
End Module
