''' <summary>
''' Maps "QA-" keys to Regions, and all eight entries are MUNICIPALITY. Every key and code here ends
''' in an asterisk, so exact lookups must include it: "QA-DA*" hits while "QA-DA" misses.
''' </summary>
Public Module RegionsQA
	Public ReadOnly IsoRegionsQA As New Dictionary(Of String, Region) From {{"QA-DA*", New Region("DA*", "Ad Dawḩah", "QA", ERegionCategory.MUNICIPALITY)}, {"QA-KH*", New Region("KH*", "Al Khawr wa adh Dhakhīrah", "QA", ERegionCategory.MUNICIPALITY)}, {"QA-WA*", New Region("WA*", "Al Wakrah", "QA", ERegionCategory.MUNICIPALITY)}, {"QA-RA*", New Region("RA*", "Ar Rayyān", "QA", ERegionCategory.MUNICIPALITY)}, {"QA-MS*", New Region("MS*", "Ash Shamāl", "QA", ERegionCategory.MUNICIPALITY)}, {"QA-SH*", New Region("SH*", "Ash Shīḩānīyah", "QA", ERegionCategory.MUNICIPALITY)}, {"QA-ZA*", New Region("ZA*", "Az̧ Z̧a‘āyin", "QA", ERegionCategory.MUNICIPALITY)}, {"QA-US*", New Region("US*", "Umm Şalāl", "QA", ERegionCategory.MUNICIPALITY)}}
End Module
