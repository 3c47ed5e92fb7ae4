' Lists Senegal's fourteen regions as Region objects keyed by "SN-" plus each region's code, where
' four codes (KA*, KE*, MT*, SE*) carry an asterisk and the other ten do not, so a key cannot be
' built by always adding or always stripping one.
Option Explicit On

''' <summary>
''' The country prefix in each key keeps codes that clash across modules apart: "TC" is Tambacounda
''' here and Trenčiansky kraj in RegionsSK, yet "SN-TC" and "SK-TC" are distinct keys that each find
''' their own Region.
''' </summary>
Public Module RegionsSN
    ''' <summary>
    ''' Regional-level subdivisions for Senegal
    ''' </summary>
    ''' <see cref="http://www.iso.org/obp/ui/">
    ''' International Organization for Standardization (ISO)
    ''' </see>
    Public ReadOnly IsoRegionsSN As New Dictionary(Of String, Region) From {
        {"SN-DK", New Region("DK", "Dakar", "SN", ERegionCategory.REGION)},
        {"SN-DB", New Region("DB", "Diourbel", "SN", ERegionCategory.REGION)},
        {"SN-FK", New Region("FK", "Fatick", "SN", ERegionCategory.REGION)},
        {"SN-KA*", New Region("KA*", "Kaffrine", "SN", ERegionCategory.REGION)},
        {"SN-KL", New Region("KL", "Kaolack", "SN", ERegionCategory.REGION)},
        {"SN-KD", New Region("KD", "Kolda", "SN", ERegionCategory.REGION)},
        {"SN-KE*", New Region("KE*", "Kédougou", "SN", ERegionCategory.REGION)},
        {"SN-LG", New Region("LG", "Louga", "SN", ERegionCategory.REGION)},
        {"SN-MT*", New Region("MT*", "Matam", "SN", ERegionCategory.REGION)},
        {"SN-SL", New Region("SL", "Saint-Louis", "SN", ERegionCategory.REGION)},
        {"SN-SE*", New Region("SE*", "Sédhiou", "SN", ERegionCategory.REGION)},
        {"SN-TC", New Region("TC", "Tambacounda", "SN", ERegionCategory.REGION)},
        {"SN-TH", New Region("TH", "Thiès", "SN", ERegionCategory.REGION)},
        {"SN-ZG", New Region("ZG", "Ziguinchor", "SN", ERegionCategory.REGION)}
        }
End Module
