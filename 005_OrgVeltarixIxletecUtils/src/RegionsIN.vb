Option Explicit On
Option Infer Off
Option Strict On

Imports System.Collections.Generic

''' <summary>
''' Module containing the ISO codes for administrative divisions of IN (India).
''' </summary>
Public Module RegionsIN

    ''' <summary>
    ''' Dictionary of available ISO Region codes, indexed with ISO3166-2 code
    ''' </summary>
    Public ReadOnly IsoRegionsIN As Dictionary(Of String, Region) = New Dictionary(Of String, Region) _
    From {
        {"IN-AN", New Region("AN", "Andaman and Nicobar Islands", "IN", ERegionCategory.UNIONTERRITORY)},
        {"IN-AP", New Region("AP", "Andhra Pradesh", "IN", ERegionCategory.STATE)},
        {"IN-AR", New Region("AR", "Arunachal Pradesh", "IN", ERegionCategory.STATE)},
        {"IN-AS", New Region("AS", "Assam", "IN", ERegionCategory.STATE)},
        {"IN-BR", New Region("BR", "Bihar", "IN", ERegionCategory.STATE)},
        {"IN-CH", New Region("CH", "Chandigarh", "IN", ERegionCategory.UNIONTERRITORY)},
        {"IN-CT*", New Region("CT*", "Chhattisgarh", "IN", ERegionCategory.STATE)},
        {"IN-DN", New Region("DN", "Dadra and Nagar Haveli", "IN", ERegionCategory.UNIONTERRITORY)},
        {"IN-DD", New Region("DD", "Daman and Diu", "IN", ERegionCategory.UNIONTERRITORY)},
        {"IN-DL", New Region("DL", "Delhi", "IN", ERegionCategory.UNIONTERRITORY)},
        {"IN-GA", New Region("GA", "Goa", "IN", ERegionCategory.STATE)},
        {"IN-GJ", New Region("GJ", "Gujarat", "IN", ERegionCategory.STATE)},
        {"IN-HR", New Region("HR", "Haryana", "IN", ERegionCategory.STATE)},
        {"IN-HP", New Region("HP", "Himachal Pradesh", "IN", ERegionCategory.STATE)},
        {"IN-JK", New Region("JK", "Jammu and Kashmir", "IN", ERegionCategory.UNIONTERRITORY)},
        {"IN-JH*", New Region("JH*", "Jharkhand", "IN", ERegionCategory.STATE)},
        {"IN-KA", New Region("KA", "Karnataka", "IN", ERegionCategory.STATE)},
        {"IN-KL", New Region("KL", "Kerala", "IN", ERegionCategory.STATE)},
        {"IN-LA", New Region("LA", "Ladakh", "IN", ERegionCategory.UNIONTERRITORY)},
        {"IN-LD", New Region("LD", "Lakshadweep", "IN", ERegionCategory.UNIONTERRITORY)},
        {"IN-MP", New Region("MP", "Madhya Pradesh", "IN", ERegionCategory.STATE)},
        {"IN-MH", New Region("MH", "Maharashtra", "IN", ERegionCategory.STATE)},
        {"IN-MN", New Region("MN", "Manipur", "IN", ERegionCategory.STATE)},
        {"IN-ML", New Region("ML", "Meghalaya", "IN", ERegionCategory.STATE)},
        {"IN-MZ", New Region("MZ", "Mizoram", "IN", ERegionCategory.STATE)},
        {"IN-NL", New Region("NL", "Nagaland", "IN", ERegionCategory.STATE)},
        {"IN-OR", New Region("OR", "Odisha", "IN", ERegionCategory.STATE)},
        {"IN-PY", New Region("PY", "Puducherry", "IN", ERegionCategory.UNIONTERRITORY)},
        {"IN-PB", New Region("PB", "Punjab", "IN", ERegionCategory.STATE)},
        {"IN-RJ", New Region("RJ", "Rajasthan", "IN", ERegionCategory.STATE)},
        {"IN-SK", New Region("SK", "Sikkim", "IN", ERegionCategory.STATE)},
        {"IN-TN", New Region("TN", "Tamil Nadu", "IN", ERegionCategory.STATE)},
        {"IN-TG*", New Region("TG*", "Telangana", "IN", ERegionCategory.STATE)},
        {"IN-TR", New Region("TR", "Tripura", "IN", ERegionCategory.STATE)},
        {"IN-UP", New Region("UP", "Uttar Pradesh", "IN", ERegionCategory.STATE)},
        {"IN-UT*", New Region("UT*", "Uttarakhand", "IN", ERegionCategory.STATE)},
        {"IN-WB", New Region("WB", "West Bengal", "IN", ERegionCategory.STATE)}
    }

End Module
