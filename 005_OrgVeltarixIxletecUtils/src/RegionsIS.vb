Option Explicit On
Option Infer Off
Option Strict On

Imports System.Collections.Generic

''' <summary>
''' Module containing the ISO codes for administrative divisions of IS (Iceland).
''' </summary>
Public Module RegionsIS

    ''' <summary>
    ''' Dictionary of available ISO Region codes, indexed with ISO3166-2 code
    ''' </summary>
    Public ReadOnly IsoRegionsIS As Dictionary(Of String, Region) = New Dictionary(Of String, Region) _
    From {
        {"IS-7", New Region("7", "Austurland", "IS", ERegionCategory.REGION)},
        {"IS-1", New Region("1", "Höfuðborgarsvæði", "IS", ERegionCategory.REGION)},
        {"IS-6", New Region("6", "Norðurland eystra", "IS", ERegionCategory.REGION)},
        {"IS-5", New Region("5", "Norðurland vestra", "IS", ERegionCategory.REGION)},
        {"IS-8", New Region("8", "Suðurland", "IS", ERegionCategory.REGION)},
        {"IS-2", New Region("2", "Suðurnes", "IS", ERegionCategory.REGION)},
        {"IS-4", New Region("4", "Vestfirðir", "IS", ERegionCategory.REGION)},
        {"IS-3", New Region("3", "Vesturland", "IS", ERegionCategory.REGION)}
    }

End Module
