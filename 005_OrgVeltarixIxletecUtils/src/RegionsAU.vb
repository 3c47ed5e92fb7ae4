' Maps "AU-" plus each Region's code to the eight Australian Region entries, each built with
' country "AU".
Option Explicit On
Option Strict On

Imports System.Collections.Generic
Imports System.Linq


Public Module RegionsAU
    ''' <summary>
    ''' Only "AU-ACT" and "AU-NT" are TERRITORY and the other six are STATE, so a category filter
    ''' yields two and six; keys match case-sensitively, so "AU-nsw" misses.
    ''' </summary>
    Public ReadOnly IsoRegionsAU As New Dictionary(Of String, Region) From {
        {"AU-ACT", New Region("ACT", "Australian Capital Territory", "AU", ERegionCategory.TERRITORY)},
        {"AU-NSW", New Region("NSW", "New South Wales", "AU", ERegionCategory.STATE)},
        {"AU-NT", New Region("NT", "Northern Territory", "AU", ERegionCategory.TERRITORY)},
        {"AU-QLD", New Region("QLD", "Queensland", "AU", ERegionCategory.STATE)},
        {"AU-SA", New Region("SA", "South Australia", "AU", ERegionCategory.STATE)},
        {"AU-TAS", New Region("TAS", "Tasmania", "AU", ERegionCategory.STATE)},
        {"AU-VIC", New Region("VIC", "Victoria", "AU", ERegionCategory.STATE)},
        {"AU-WA", New Region("WA", "Western Australia", "AU", ERegionCategory.STATE)}
    }
End Module
