' Maps "AT-" plus each Region's first constructor argument to nine Austrian Region entries, all of
' category STATE.
Option Explicit On
Option Strict On

Imports System.Collections.Generic
Imports System.Linq


Public Module RegionsAT
    ''' <summary>
    ''' Codes are bare digits "1" to "9", so "AT-3" finds Niederösterreich, while "AT-03" or "at-3"
    ''' miss under the default ordinal, case-sensitive key comparison.
    ''' </summary>
    Public ReadOnly IsoRegionsAT As New Dictionary(Of String, Region) From {
        {"AT-1", New Region("1", "Burgenland", "AT", ERegionCategory.STATE)},
        {"AT-2", New Region("2", "Kärnten", "AT", ERegionCategory.STATE)},
        {"AT-3", New Region("3", "Niederösterreich", "AT", ERegionCategory.STATE)},
        {"AT-4", New Region("4", "Oberösterreich", "AT", ERegionCategory.STATE)},
        {"AT-5", New Region("5", "Salzburg", "AT", ERegionCategory.STATE)},
        {"AT-6", New Region("6", "Steiermark", "AT", ERegionCategory.STATE)},
        {"AT-7", New Region("7", "Tirol", "AT", ERegionCategory.STATE)},
        {"AT-8", New Region("8", "Vorarlberg", "AT", ERegionCategory.STATE)},
        {"AT-9", New Region("9", "Wien", "AT", ERegionCategory.STATE)}
    }
End Module
