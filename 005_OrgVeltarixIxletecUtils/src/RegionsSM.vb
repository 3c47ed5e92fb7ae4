' Maps San Marino's nine municipality codes to Region objects, keyed by "SM-" plus the code the
' Region itself holds, and every key and code here ends in an asterisk.
Option Explicit On

''' <summary>
''' Lookups must include the asterisk and use the exact case, since the dictionary's default string
''' comparer is case-sensitive: "SM-07*" finds San Marino, while "SM-07" finds nothing and
''' TryGetValue returns False.
''' </summary>
Public Module RegionsSM
    ''' <summary>
    ''' Regional-level subdivisions for San Marino
    ''' </summary>
    ''' <see cref="http://www.iso.org/obp/ui/">
    ''' International Organization for Standardization (ISO)
    ''' </see>
    Public ReadOnly IsoRegionsSM As New Dictionary(Of String, Region) From {
        {"SM-01*", New Region("01*", "Acquaviva", "SM", ERegionCategory.MUNICIPALITY)},
        {"SM-06*", New Region("06*", "Borgo Maggiore", "SM", ERegionCategory.MUNICIPALITY)},
        {"SM-02*", New Region("02*", "Chiesanuova", "SM", ERegionCategory.MUNICIPALITY)},
        {"SM-03*", New Region("03*", "Domagnano", "SM", ERegionCategory.MUNICIPALITY)},
        {"SM-04*", New Region("04*", "Faetano", "SM", ERegionCategory.MUNICIPALITY)},
        {"SM-05*", New Region("05*", "Fiorentino", "SM", ERegionCategory.MUNICIPALITY)},
        {"SM-08*", New Region("08*", "Montegiardino", "SM", ERegionCategory.MUNICIPALITY)},
        {"SM-07*", New Region("07*", "San Marino", "SM", ERegionCategory.MUNICIPALITY)},
        {"SM-09*", New Region("09*", "Serravalle", "SM", ERegionCategory.MUNICIPALITY)}
        }
End Module
