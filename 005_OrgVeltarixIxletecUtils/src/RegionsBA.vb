' Maps "BA-" plus each Region's code to three Region entries: one DISTRICT_WITH_SPECIAL_STATUS and
' two ENTITY.
Option Explicit On
Option Strict On

Imports System.Collections.Generic
Imports System.Linq


Public Module RegionsBA
    ''' <summary>
    ''' The asterisk belongs to the key, so "BA-BRC" without it finds nothing.
    ''' </summary>
    Public ReadOnly IsoRegionsBA As New Dictionary(Of String, Region) From {
        {"BA-BRC*", New Region("BRC*", "Brčko distrikt", "BA", ERegionCategory.DISTRICT_WITH_SPECIAL_STATUS)},
        {"BA-BIH*", New Region("BIH*", "Federacija Bosne i Hercegovine", "BA", ERegionCategory.ENTITY)},
        {"BA-SRP*", New Region("SRP*", "Republika Srpska", "BA", ERegionCategory.ENTITY)}
    }
End Module
