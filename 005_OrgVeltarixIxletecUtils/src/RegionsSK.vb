' Holds Slovakia's eight regional subdivisions as a lookup table keyed by the full code: the
' country prefix SK, a hyphen and the subdivision code, so "SK-ZI" yields the Region built from
' "ZI".
Option Explicit On

''' <summary>
''' All callers share this module's field, and ReadOnly fixes only the reference, so entries can
''' still be added to or removed from the dictionary.
''' </summary>
Public Module RegionsSK
    ''' <summary>
    ''' Regional-level subdivisions for Slovakia
    ''' </summary>
    ''' <see cref="http://www.iso.org/obp/ui/">
    ''' International Organization for Standardization (ISO)
    ''' </see>
    Public ReadOnly IsoRegionsSK As New Dictionary(Of String, Region) From {
        {"SK-BC", New Region("BC", "Banskobystrický kraj", "SK", ERegionCategory.REGION)},
        {"SK-BL", New Region("BL", "Bratislavský kraj", "SK", ERegionCategory.REGION)},
        {"SK-KI", New Region("KI", "Košický kraj", "SK", ERegionCategory.REGION)},
        {"SK-NI", New Region("NI", "Nitriansky kraj", "SK", ERegionCategory.REGION)},
        {"SK-PV", New Region("PV", "Prešovský kraj", "SK", ERegionCategory.REGION)},
        {"SK-TC", New Region("TC", "Trenčiansky kraj", "SK", ERegionCategory.REGION)},
        {"SK-TA", New Region("TA", "Trnavský kraj", "SK", ERegionCategory.REGION)},
        {"SK-ZI", New Region("ZI", "Žilinský kraj", "SK", ERegionCategory.REGION)}
        }
End Module
