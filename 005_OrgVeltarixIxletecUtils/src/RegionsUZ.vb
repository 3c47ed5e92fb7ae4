''' <summary>
''' Maps keys of the form "UZ-" plus a subdivision code to Region objects. Each Region holds that
''' code, the name, "UZ" and a category, which is REGION for all entries except one REPUBLIC and one
''' CITY. Two entries share the name "Toshkent" and differ only in key and category, so a search by
''' name can return either of them. Keys must match exactly, including any trailing asterisk.
''' </summary>
Public Module RegionsUZ
Public ReadOnly IsoRegionsUZ As New Dictionary(Of String, Region) From {{"UZ-AN*", New Region("AN*", "Andijon", "UZ", ERegionCategory.REGION)}, {"UZ-BU*", New Region("BU*", "Buxoro", "UZ", ERegionCategory.REGION)}, {"UZ-FA*", New Region("FA*", "Farg‘ona", "UZ", ERegionCategory.REGION)}, {"UZ-JI*", New Region("JI*", "Jizzax", "UZ", ERegionCategory.REGION)}, {"UZ-NG*", New Region("NG*", "Namangan", "UZ", ERegionCategory.REGION)}, {"UZ-NW*", New Region("NW*", "Navoiy", "UZ", ERegionCategory.REGION)}, {"UZ-QA*", New Region("QA*", "Qashqadaryo", "UZ", ERegionCategory.REGION)}, {"UZ-QR*", New Region("QR*", "Qoraqalpog‘iston Respublikasi", "UZ", ERegionCategory.REPUBLIC)}, {"UZ-SA*", New Region("SA*", "Samarqand", "UZ", ERegionCategory.REGION)}, {"UZ-SI*", New Region("SI*", "Sirdaryo", "UZ", ERegionCategory.REGION)}, {"UZ-SU*", New Region("SU*", "Surxondaryo", "UZ", ERegionCategory.REGION)}, {"UZ-TO*", New Region("TO*", "Toshkent", "UZ", ERegionCategory.REGION)}, {"UZ-TK*", New Region("TK*", "Toshkent", "UZ", ERegionCategory.CITY)}, {"UZ-XO", New Region("XO", "Xorazm", "UZ", ERegionCategory.REGION)}}
End Module
