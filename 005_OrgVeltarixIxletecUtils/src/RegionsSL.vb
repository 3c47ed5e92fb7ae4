Option Explicit On

''' <summary>
''' Every key and local code here ends in an asterisk, so "SL-E" finds nothing and only "SL-E*"
''' matches. The category differs within this one table: four entries are PROVINCE, while
''' Western Area is AREA.
''' </summary>
Public Module RegionsSL
    ''' <summary>
    ''' Regional-level subdivisions for Sierra Leone
    ''' </summary>
    ''' <see cref="http://www.iso.org/obp/ui/">
    ''' International Organization for Standardization (ISO)
    ''' </see>
    Public ReadOnly IsoRegionsSL As New Dictionary(Of String, Region) From {
        {"SL-E*", New Region("E*", "Eastern", "SL", ERegionCategory.PROVINCE)},
        {"SL-NW*", New Region("NW*", "North Western", "SL", ERegionCategory.PROVINCE)},
        {"SL-N*", New Region("N*", "Northern", "SL", ERegionCategory.PROVINCE)},
        {"SL-S*", New Region("S*", "Southern", "SL", ERegionCategory.PROVINCE)},
        {"SL-W*", New Region("W*", "Western Area (Freetown)", "SL", ERegionCategory.AREA)}
        }
End Module
