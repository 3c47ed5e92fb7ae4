Option Explicit On
Option Infer Off
Option Strict On

Imports System.Collections.Generic

''' <summary>
''' Module containing the ISO codes for administrative divisions of IQ (Iraq).
''' </summary>
Public Module RegionsIQ

    ''' <summary>
    ''' Dictionary of available ISO Region codes, indexed with ISO3166-2 code
    ''' </summary>
    Public ReadOnly IsoRegionsIQ As Dictionary(Of String, Region) = New Dictionary(Of String, Region) _
    From {
        {"IQ-AN*", New Region("AN*", "Al Anbār", "IQ", ERegionCategory.GOVERNORATE)},
        {"IQ-BA*", New Region("BA*", "Al Başrah", "IQ", ERegionCategory.GOVERNORATE)},
        {"IQ-MU*", New Region("MU*", "Al Muthanná", "IQ", ERegionCategory.GOVERNORATE)},
        {"IQ-QA*", New Region("QA*", "Al Qādisīyah", "IQ", ERegionCategory.GOVERNORATE)},
        {"IQ-NA*", New Region("NA*", "An Najaf", "IQ", ERegionCategory.GOVERNORATE)},
        {"IQ-AR*", New Region("AR*", "Arbīl", "IQ", ERegionCategory.GOVERNORATE)},
        {"IQ-SU*", New Region("SU*", "As Sulaymānīyah", "IQ", ERegionCategory.GOVERNORATE)},
        {"IQ-BG*", New Region("BG*", "Baghdād", "IQ", ERegionCategory.GOVERNORATE)},
        {"IQ-BB*", New Region("BB*", "Bābil", "IQ", ERegionCategory.GOVERNORATE)},
        {"IQ-DA*", New Region("DA*", "Dahūk", "IQ", ERegionCategory.GOVERNORATE)},
        {"IQ-DQ*", New Region("DQ*", "Dhī Qār", "IQ", ERegionCategory.GOVERNORATE)},
        {"IQ-DI*", New Region("DI*", "Diyālá", "IQ", ERegionCategory.GOVERNORATE)},
        {"IQ-KA*", New Region("KA*", "Karbalā’", "IQ", ERegionCategory.GOVERNORATE)},
        {"IQ-KI*", New Region("KI*", "Kirkūk", "IQ", ERegionCategory.GOVERNORATE)},
        {"IQ-MA*", New Region("MA*", "Maysān", "IQ", ERegionCategory.GOVERNORATE)},
        {"IQ-NI*", New Region("NI*", "Nīnawá", "IQ", ERegionCategory.GOVERNORATE)},
        {"IQ-WA*", New Region("WA*", "Wāsiţ", "IQ", ERegionCategory.GOVERNORATE)},
        {"IQ-SD*", New Region("SD*", "Şalāḩ ad Dīn", "IQ", ERegionCategory.GOVERNORATE)}
    }

End Module
