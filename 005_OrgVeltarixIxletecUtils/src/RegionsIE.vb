Option Explicit On
Option Infer Off
Option Strict On

Imports System.Collections.Generic

''' <summary>
''' Module containing the ISO codes for administrative divisions of IE (Ireland).
''' </summary>
Public Module RegionsIE

    ''' <summary>
    ''' Dictionary of available ISO Region codes, indexed with ISO3166-2 code
    ''' </summary>
    Public ReadOnly IsoRegionsIE As Dictionary(Of String, Region) = New Dictionary(Of String, Region) _
    From {
        {"IE-CN", New Region("CN", "Cavan", "IE", ERegionCategory.COUNTY)},
        {"IE-CE", New Region("CE", "Clare", "IE", ERegionCategory.COUNTY)},
        {"IE-WH", New Region("WH", "Westmeath", "IE", ERegionCategory.COUNTY)},
        {"IE-LD", New Region("LD", "Longford", "IE", ERegionCategory.COUNTY)},
        {"IE-M", New Region("M", "Munster", "IE", ERegionCategory.PROVINCE)},
        {"IE-MH", New Region("MH", "Meath", "IE", ERegionCategory.COUNTY)},
        {"IE-D", New Region("D", "Dublin", "IE", ERegionCategory.COUNTY)},
        {"IE-CW", New Region("CW", "Carlow", "IE", ERegionCategory.COUNTY)},
        {"IE-KY", New Region("KY", "Kerry", "IE", ERegionCategory.COUNTY)},
        {"IE-KK", New Region("KK", "Kilkenny", "IE", ERegionCategory.COUNTY)},
        {"IE-KE", New Region("KE", "Kildare", "IE", ERegionCategory.COUNTY)},
        {"IE-WW", New Region("WW", "Wicklow", "IE", ERegionCategory.COUNTY)},
        {"IE-C", New Region("C", "Connaught", "IE", ERegionCategory.PROVINCE)},
        {"IE-CO*", New Region("CO*", "Cork", "IE", ERegionCategory.COUNTY)},
        {"IE-DL", New Region("DL", "Donegal", "IE", ERegionCategory.COUNTY)},
        {"IE-G", New Region("G", "Galway", "IE", ERegionCategory.COUNTY)},
        {"IE-L", New Region("L", "Leinster", "IE", ERegionCategory.PROVINCE)},
        {"IE-LS", New Region("LS", "Laois", "IE", ERegionCategory.COUNTY)},
        {"IE-LM", New Region("LM", "Leitrim", "IE", ERegionCategory.COUNTY)},
        {"IE-LK", New Region("LK", "Limerick", "IE", ERegionCategory.COUNTY)},
        {"IE-WX", New Region("WX", "Wexford", "IE", ERegionCategory.COUNTY)},
        {"IE-LH", New Region("LH", "Louth", "IE", ERegionCategory.COUNTY)},
        {"IE-MO", New Region("MO", "Mayo", "IE", ERegionCategory.COUNTY)},
        {"IE-MN", New Region("MN", "Monaghan", "IE", ERegionCategory.COUNTY)},
        {"IE-OY", New Region("OY", "Offaly", "IE", ERegionCategory.COUNTY)},
        {"IE-WD", New Region("WD", "Waterford", "IE", ERegionCategory.COUNTY)},
        {"IE-RN", New Region("RN", "Roscommon", "IE", ERegionCategory.COUNTY)},
        {"IE-SO", New Region("SO", "Sligo", "IE", ERegionCategory.COUNTY)},
        {"IE-TA*", New Region("TA*", "Tipperary", "IE", ERegionCategory.COUNTY)},
        {"IE-U", New Region("U", "Ulster", "IE", ERegionCategory.PROVINCE)}
    }

End Module
