' Provides Somalia's seventeen regions, all in the REGION category, as a dictionary from "SO-"
' plus the code to the matching Region, and every code here ends in an asterisk that both the key
' and the Region's own code include.
Option Explicit On

''' <summary>
''' The table is built once, when the module is first initialised, and a repeated key in the
''' initializer would make Add throw an ArgumentException at that point; "SO-SO*" is a valid key,
''' because Sool's code matches the country prefix and the key is the prefix, a hyphen, then that
''' code.
''' </summary>
Public Module RegionsSO
    ''' <summary>
    ''' Regional-level subdivisions for Somalia
    ''' </summary>
    ''' <see cref="http://www.iso.org/obp/ui/">
    ''' International Organization for Standardization (ISO)
    ''' </see>
    Public ReadOnly IsoRegionsSO As New Dictionary(Of String, Region) From {
        {"SO-BK*", New Region("BK*", "Bakool", "SO", ERegionCategory.REGION)},
        {"SO-BN*", New Region("BN*", "Banaadir", "SO", ERegionCategory.REGION)},
        {"SO-BR*", New Region("BR*", "Bari", "SO", ERegionCategory.REGION)},
        {"SO-BY*", New Region("BY*", "Bay", "SO", ERegionCategory.REGION)},
        {"SO-GA*", New Region("GA*", "Galguduud", "SO", ERegionCategory.REGION)},
        {"SO-GE*", New Region("GE*", "Gedo", "SO", ERegionCategory.REGION)},
        {"SO-HI*", New Region("HI*", "Hiiraan", "SO", ERegionCategory.REGION)},
        {"SO-JD*", New Region("JD*", "Jubbada Dhexe", "SO", ERegionCategory.REGION)},
        {"SO-JH*", New Region("JH*", "Jubbada Hoose", "SO", ERegionCategory.REGION)},
        {"SO-MU*", New Region("MU*", "Mudug", "SO", ERegionCategory.REGION)},
        {"SO-NU*", New Region("NU*", "Nugaal", "SO", ERegionCategory.REGION)},
        {"SO-SA*", New Region("SA*", "Sanaag", "SO", ERegionCategory.REGION)},
        {"SO-SD*", New Region("SD*", "Shabeellaha Dhexe", "SO", ERegionCategory.REGION)},
        {"SO-SH*", New Region("SH*", "Shabeellaha Hoose", "SO", ERegionCategory.REGION)},
        {"SO-SO*", New Region("SO*", "Sool", "SO", ERegionCategory.REGION)},
        {"SO-TO*", New Region("TO*", "Togdheer", "SO", ERegionCategory.REGION)},
        {"SO-WO*", New Region("WO*", "Woqooyi Galbeed", "SO", ERegionCategory.REGION)}
        }
End Module
