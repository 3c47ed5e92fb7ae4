' Holds a fixed lookup table of twelve LU subdivisions, each a Region of category CANTON. The
' module field is built once, when the module is first used, and callers then read entries from it
' by key.
Option Explicit On
Option Strict On

Imports System.Collections.Generic

Public Module RegionsLU
    ''' <summary>
    ''' Each key is the country code, a hyphen and the first constructor argument; for example "LU"
    ''' &amp; "-" &amp; "CA*" gives "LU-CA*". Lookups are case-sensitive and must include the
    ''' asterisk.
    ''' </summary>
    Public ReadOnly IsoRegionsLU As New Dictionary(Of String, Region) _
    From
                {
                {"LU-CA*", New Region("CA*", "Capellen", "LU", ERegionCategory.CANTON)},
                {"LU-CL*", New Region("CL*", "Clerf", "LU", ERegionCategory.CANTON)},
                {"LU-DI*", New Region("DI*", "Diekirch", "LU", ERegionCategory.CANTON)},
                {"LU-EC*", New Region("EC*", "Echternach", "LU", ERegionCategory.CANTON)},
                {"LU-ES*", New Region("ES*", "Esch an der Alzette", "LU", ERegionCategory.CANTON)},
                {"LU-GR*", New Region("GR*", "Grevenmacher", "LU", ERegionCategory.CANTON)},
                {"LU-LU*", New Region("LU*", "Luxembourg", "LU", ERegionCategory.CANTON)},
                {"LU-ME*", New Region("ME*", "Mersch", "LU", ERegionCategory.CANTON)},
                {"LU-RD*", New Region("RD*", "Redange", "LU", ERegionCategory.CANTON)},
                {"LU-RM*", New Region("RM*", "Remich", "LU", ERegionCategory.CANTON)},
                {"LU-VD*", New Region("VD*", "Veianen", "LU", ERegionCategory.CANTON)},
                {"LU-WI*", New Region("WI*", "Wiltz", "LU", ERegionCategory.CANTON)}
                }
End Module
