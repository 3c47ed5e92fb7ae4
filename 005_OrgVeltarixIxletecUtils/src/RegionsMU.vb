' Maps Mauritius subdivision keys to Region objects in one shared Dictionary, filled once before
' first use, with 17 entries spread across the CITY, DISTRICT and DEPENDENCY categories. Each key
' is "MU-" followed by the Region's code, asterisk included, so callers must look up "MU-PU*"
' rather than "MU-PU".
Option Explicit On
Option Infer Off
Option Strict On
''' <summary>
''' Names are not unique here. "Port Louis" appears twice, as PU* (CITY) and PL* (DISTRICT), so
''' resolving an entry by name needs the category as well as the text.
''' </summary>
Public Module RegionsMU
  '***************************************************************************  
  Public ReadOnly IsoRegionsMU As New Dictionary(Of String, Region) From {
    {"MU-AG*", New Region("AG*", "Agalega Islands", "MU", ERegionCategory.DEPENDENCY)},
    {"MU-BR*", New Region("BR*", "Beau Bassin-Rose Hill", "MU", ERegionCategory.CITY)},
    {"MU-BL*", New Region("BL*", "Black River", "MU", ERegionCategory.DISTRICT)},
    {"MU-CC*", New Region("CC*", "Cargados Carajos Shoals", "MU", ERegionCategory.DEPENDENCY)},
    {"MU-CU*", New Region("CU*", "Curepipe", "MU", ERegionCategory.CITY)},
    {"MU-FL*", New Region("FL*", "Flacq", "MU", ERegionCategory.DISTRICT)},
    {"MU-GP*", New Region("GP*", "Grand Port", "MU", ERegionCategory.DISTRICT)},
    {"MU-MO*", New Region("MO*", "Moka", "MU", ERegionCategory.DISTRICT)},
    {"MU-PA*", New Region("PA*", "Pamplemousses", "MU", ERegionCategory.DISTRICT)},
    {"MU-PW*", New Region("PW*", "Plaines Wilhems", "MU", ERegionCategory.DISTRICT)},
    {"MU-PU*", New Region("PU*", "Port Louis", "MU", ERegionCategory.CITY)},
    {"MU-PL*", New Region("PL*", "Port Louis", "MU", ERegionCategory.DISTRICT)},
    {"MU-QB*", New Region("QB*", "Quatre Bornes", "MU", ERegionCategory.CITY)},
    {"MU-RR*", New Region("RR*", "Rivière du Rempart", "MU", ERegionCategory.DISTRICT)},
    {"MU-RO*", New Region("RO*", "Rodrigues Island", "MU", ERegionCategory.DEPENDENCY)},
    {"MU-SA*", New Region("SA*", "Savanne", "MU", ERegionCategory.DISTRICT)},
    {"MU-VP*", New Region("VP*", "Vacoas-Phoenix", "MU", ERegionCategory.CITY)}
  }
  '***************************************************************************  
End Module
