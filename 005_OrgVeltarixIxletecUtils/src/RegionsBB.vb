' Maps "BB-" plus a code to the eleven Barbados parishes, every entry of category PARISH, so
' category alone never tells them apart.
Option Explicit On
Option Strict On

Imports System.Collections.Generic
Imports System.Linq


Public Module RegionsBB
    ''' <summary>
    ''' Codes run zero-padded from "01*" to "11*" with a trailing asterisk, so only "BB-08*" finds
    ''' Saint Michael, while "BB-8", "BB-08" and "BB-8*" all miss.
    ''' </summary>
    Public ReadOnly IsoRegionsBB As New Dictionary(Of String, Region) From {
        {"BB-01*", New Region("01*", "Christ Church", "BB", ERegionCategory.PARISH)},
        {"BB-02*", New Region("02*", "Saint Andrew", "BB", ERegionCategory.PARISH)},
        {"BB-03*", New Region("03*", "Saint George", "BB", ERegionCategory.PARISH)},
        {"BB-04*", New Region("04*", "Saint James", "BB", ERegionCategory.PARISH)},
        {"BB-05*", New Region("05*", "Saint John", "BB", ERegionCategory.PARISH)},
        {"BB-06*", New Region("06*", "Saint Joseph", "BB", ERegionCategory.PARISH)},
        {"BB-07*", New Region("07*", "Saint Lucy", "BB", ERegionCategory.PARISH)},
        {"BB-08*", New Region("08*", "Saint Michael", "BB", ERegionCategory.PARISH)},
        {"BB-09*", New Region("09*", "Saint Peter", "BB", ERegionCategory.PARISH)},
        {"BB-10*", New Region("10*", "Saint Philip", "BB", ERegionCategory.PARISH)},
        {"BB-11*", New Region("11*", "Saint Thomas", "BB", ERegionCategory.PARISH)}
    }
End Module
