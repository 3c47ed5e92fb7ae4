Option Explicit On
Option Infer Off
Option Strict On

Imports System.Collections.Generic

''' <summary>
''' Module containing the ISO codes for administrative divisions of IL (Israel).
''' </summary>
Public Module RegionsIL

    ''' <summary>
    ''' Dictionary of available ISO Region codes, indexed with ISO3166-2 code
    ''' </summary>
    Public ReadOnly IsoRegionsIL As Dictionary(Of String, Region) = New Dictionary(Of String, Region) _
    From {
        {"IL-M", New Region("M", "Al Awsaţ", "IL", ERegionCategory.DISTRICT)},
        {"IL-D", New Region("D", "Al Janūbī", "IL", ERegionCategory.DISTRICT)},
        {"IL-JM", New Region("JM", "Al Quds", "IL", ERegionCategory.DISTRICT)},
        {"IL-Z", New Region("Z", "Ash Shamālī", "IL", ERegionCategory.DISTRICT)},
        {"IL-HA", New Region("HA", "H̱efa", "IL", ERegionCategory.DISTRICT)},
        {"IL-TA", New Region("TA", "Tall Abīb", "IL", ERegionCategory.DISTRICT)}
    }

End Module
