' Maps 32 Mexican subdivisions to Region objects, held in one shared Dictionary that the
' collection initializer fills pair by pair before the module is first accessed. Every code is
' three uppercase letters with no asterisk, and each key is "MX-" plus that code. For example,
' "MX-JAL" returns the Jalisco Region with category STATE.
Option Explicit On
Option Infer Off
Option Strict On
''' <summary>
''' Only "MX-CMX" has a different category, FEDERAL_DISTRICT, so filtering for STATE leaves it out.
''' Keys compare ordinally and case-sensitively, so "mx-jal" is not found. Entries are listed by
''' name, so México (MEX) follows Morelos (MOR). ReadOnly stops reassignment of IsoRegionsMX, but
''' not changes to the contents every caller shares.
''' </summary>
Public Module RegionsMX
  '***************************************************************************  
  Public ReadOnly IsoRegionsMX As New Dictionary(Of String, Region) From {
    {"MX-AGU", New Region("AGU", "Aguascalientes", "MX", ERegionCategory.STATE)},
    {"MX-BCN", New Region("BCN", "Baja California", "MX", ERegionCategory.STATE)},
    {"MX-BCS", New Region("BCS", "Baja California Sur", "MX", ERegionCategory.STATE)},
    {"MX-CAM", New Region("CAM", "Campeche", "MX", ERegionCategory.STATE)},
    {"MX-CHP", New Region("CHP", "Chiapas", "MX", ERegionCategory.STATE)},
    {"MX-CHH", New Region("CHH", "Chihuahua", "MX", ERegionCategory.STATE)},
    {"MX-CMX", New Region("CMX", "Ciudad de México", "MX", ERegionCategory.FEDERAL_DISTRICT)},
    {"MX-COA", New Region("COA", "Coahuila de Zaragoza", "MX", ERegionCategory.STATE)},
    {"MX-COL", New Region("COL", "Colima", "MX", ERegionCategory.STATE)},
    {"MX-DUR", New Region("DUR", "Durango", "MX", ERegionCategory.STATE)},
    {"MX-GUA", New Region("GUA", "Guanajuato", "MX", ERegionCategory.STATE)},
    {"MX-GRO", New Region("GRO", "Guerrero", "MX", ERegionCategory.STATE)},
    {"MX-HID", New Region("HID", "Hidalgo", "MX", ERegionCategory.STATE)},
    {"MX-JAL", New Region("JAL", "Jalisco", "MX", ERegionCategory.STATE)},
    {"MX-MIC", New Region("MIC", "Michoacán de Ocampo", "MX", ERegionCategory.STATE)},
    {"MX-MOR", New Region("MOR", "Morelos", "MX", ERegionCategory.STATE)},
    {"MX-MEX", New Region("MEX", "México", "MX", ERegionCategory.STATE)},
    {"MX-NAY", New Region("NAY", "Nayarit", "MX", ERegionCategory.STATE)},
    {"MX-NLE", New Region("NLE", "Nuevo León", "MX", ERegionCategory.STATE)},
    {"MX-OAX", New Region("OAX", "Oaxaca", "MX", ERegionCategory.STATE)},
    {"MX-PUE", New Region("PUE", "Puebla", "MX", ERegionCategory.STATE)},
    {"MX-QUE", New Region("QUE", "Querétaro", "MX", ERegionCategory.STATE)},
    {"MX-ROO", New Region("ROO", "Quintana Roo", "MX", ERegionCategory.STATE)},
    {"MX-SLP", New Region("SLP", "San Luis Potosí", "MX", ERegionCategory.STATE)},
    {"MX-SIN", New Region("SIN", "Sinaloa", "MX", ERegionCategory.STATE)},
    {"MX-SON", New Region("SON", "Sonora", "MX", ERegionCategory.STATE)},
    {"MX-TAB", New Region("TAB", "Tabasco", "MX", ERegionCategory.STATE)},
    {"MX-TAM", New Region("TAM", "Tamaulipas", "MX", ERegionCategory.STATE)},
    {"MX-TLA", New Region("TLA", "Tlaxcala", "MX", ERegionCategory.STATE)},
    {"MX-VER", New Region("VER", "Veracruz de Ignacio de la Llave", "MX", ERegionCategory.STATE)},
    {"MX-YUC", New Region("YUC", "Yucatán", "MX", ERegionCategory.STATE)},
    {"MX-ZAC", New Region("ZAC", "Zacatecas", "MX", ERegionCategory.STATE)}
  }
  '***************************************************************************  
End Module
