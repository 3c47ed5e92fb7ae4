' Holds Suriname's ten districts keyed by "SR-" plus each asterisk-suffixed code, and every entry
' uses ERegionCategory.DISTRICT.
Option Explicit On

''' <summary>
''' Callers holding only a country code and a subdivision code must join them with a hyphen and keep
''' the asterisk: for Paramaribo, "SR" and "PM*" give "SR-PM*", while ContainsKey("SR-PM") is False.
''' </summary>
Public Module RegionsSR
    ''' <summary>
    ''' Regional-level subdivisions for Suriname
    ''' </summary>
    ''' <see cref="http://www.iso.org/obp/ui/">
    ''' International Organization for Standardization (ISO)
    ''' </see>
    Public ReadOnly IsoRegionsSR As New Dictionary(Of String, Region) From {
        {"SR-BR*", New Region("BR*", "Brokopondo", "SR", ERegionCategory.DISTRICT)},
        {"SR-CM*", New Region("CM*", "Commewijne", "SR", ERegionCategory.DISTRICT)},
        {"SR-CR*", New Region("CR*", "Coronie", "SR", ERegionCategory.DISTRICT)},
        {"SR-MA*", New Region("MA*", "Marowijne", "SR", ERegionCategory.DISTRICT)},
        {"SR-NI*", New Region("NI*", "Nickerie", "SR", ERegionCategory.DISTRICT)},
        {"SR-PR*", New Region("PR*", "Para", "SR", ERegionCategory.DISTRICT)},
        {"SR-PM*", New Region("PM*", "Paramaribo", "SR", ERegionCategory.DISTRICT)},
        {"SR-SA*", New Region("SA*", "Saramacca", "SR", ERegionCategory.DISTRICT)},
        {"SR-SI*", New Region("SI*", "Sipaliwini", "SR", ERegionCategory.DISTRICT)},
        {"SR-WA*", New Region("WA*", "Wanica", "SR", ERegionCategory.DISTRICT)}
        }
End Module
