''' <summary>
''' Gives callers one shared lookup from "SV-" keys to Region records for the fourteen SV
''' departments, all created with the DEPARTMENT category when the module is first touched.
''' </summary>
Public Module RegionsSV

    ''' <summary>
    ''' The country part of a key and the Region code can share letters, as in "SV-SV*", whose
    ''' prefix is SV and whose code is "SV*". Code that takes keys apart should split at the hyphen
    ''' rather than search for the country letters. Every code keeps its trailing asterisk, so the
    ''' key is always prefix + "-" + code.
    ''' </summary>
    Public ReadOnly IsoRegionsSV As Dictionary(Of String, Region) = New Dictionary(Of String, Region) From {
        {"SV-AH*", New Region("AH*", "Ahuachapán", "SV", ERegionCategory.DEPARTMENT)},
        {"SV-CA*", New Region("CA*", "Cabañas", "SV", ERegionCategory.DEPARTMENT)},
        {"SV-CH*", New Region("CH*", "Chalatenango", "SV", ERegionCategory.DEPARTMENT)},
        {"SV-CU*", New Region("CU*", "Cuscatlán", "SV", ERegionCategory.DEPARTMENT)},
        {"SV-LI*", New Region("LI*", "La Libertad", "SV", ERegionCategory.DEPARTMENT)},
        {"SV-PA*", New Region("PA*", "La Paz", "SV", ERegionCategory.DEPARTMENT)},
        {"SV-UN*", New Region("UN*", "La Unión", "SV", ERegionCategory.DEPARTMENT)},
        {"SV-MO*", New Region("MO*", "Morazán", "SV", ERegionCategory.DEPARTMENT)},
        {"SV-SM*", New Region("SM*", "San Miguel", "SV", ERegionCategory.DEPARTMENT)},
        {"SV-SS*", New Region("SS*", "San Salvador", "SV", ERegionCategory.DEPARTMENT)},
        {"SV-SV*", New Region("SV*", "San Vicente", "SV", ERegionCategory.DEPARTMENT)},
        {"SV-SA*", New Region("SA*", "Santa Ana", "SV", ERegionCategory.DEPARTMENT)},
        {"SV-SO*", New Region("SO*", "Sonsonate", "SV", ERegionCategory.DEPARTMENT)},
        {"SV-US*", New Region("US*", "Usulután", "SV", ERegionCategory.DEPARTMENT)}
    }
End Module
