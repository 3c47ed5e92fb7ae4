''' <summary>
''' Maps Taiwan's subdivision keys to Region values, where each key is "TW-" followed by the code
''' passed to its Region. Only some codes carry a trailing asterisk ("TW-TPE" but "TW-TAO*"), and
''' the default comparer is case-sensitive, so callers must use the exact key. Names are not unique:
''' Chiayi and Hsinchu each appear twice, as CITY under CYI and HSZ and as COUNTY under CYQ* and
''' HSQ*, so a lookup by name alone can match two entries. The 22 entries span the COUNTY, CITY and
''' SPECIAL_MUNICIPALITY categories.
''' </summary>
Public Module RegionsTW
    'http://www.geonames.org
    Public ReadOnly IsoRegionsTW As Dictionary(Of String, Region) = New Dictionary(Of String, Region) From {
        {"TW-CHA*", New Region("CHA*", "Changhua", "TW", ERegionCategory.COUNTY)},
        {"TW-CYI", New Region("CYI", "Chiayi", "TW", ERegionCategory.CITY)},
        {"TW-CYQ*", New Region("CYQ*", "Chiayi", "TW", ERegionCategory.COUNTY)},
        {"TW-HSZ", New Region("HSZ", "Hsinchu", "TW", ERegionCategory.CITY)},
        {"TW-HSQ*", New Region("HSQ*", "Hsinchu", "TW", ERegionCategory.COUNTY)},
        {"TW-HUA*", New Region("HUA*", "Hualien", "TW", ERegionCategory.COUNTY)},
        {"TW-KHH", New Region("KHH", "Kaohsiung", "TW", ERegionCategory.SPECIAL_MUNICIPALITY)},
        {"TW-KEE*", New Region("KEE*", "Keelung", "TW", ERegionCategory.CITY)},
        {"TW-KIN*", New Region("KIN*", "Kinmen", "TW", ERegionCategory.COUNTY)},
        {"TW-LIE*", New Region("LIE*", "Lienchiang", "TW", ERegionCategory.COUNTY)},
        {"TW-MIA*", New Region("MIA*", "Miaoli", "TW", ERegionCategory.COUNTY)},
        {"TW-NAN*", New Region("NAN*", "Nantou", "TW", ERegionCategory.COUNTY)},
        {"TW-NWT*", New Region("NWT*", "New Taipei", "TW", ERegionCategory.SPECIAL_MUNICIPALITY)},
        {"TW-PEN*", New Region("PEN*", "Penghu", "TW", ERegionCategory.COUNTY)},
        {"TW-PIF", New Region("PIF", "Pingtung", "TW", ERegionCategory.COUNTY)},
        {"TW-TXG", New Region("TXG", "Taichung", "TW", ERegionCategory.SPECIAL_MUNICIPALITY)},
        {"TW-TNN", New Region("TNN", "Tainan", "TW", ERegionCategory.SPECIAL_MUNICIPALITY)},
        {"TW-TPE", New Region("TPE", "Taipei", "TW", ERegionCategory.SPECIAL_MUNICIPALITY)},
        {"TW-TTT", New Region("TTT", "Taitung", "TW", ERegionCategory.COUNTY)},
        {"TW-TAO*", New Region("TAO*", "Taoyuan", "TW", ERegionCategory.SPECIAL_MUNICIPALITY)},
        {"TW-ILA*", New Region("ILA*", "Yilan", "TW", ERegionCategory.COUNTY)},
        {"TW-YUN*", New Region("YUN*", "Yunlin", "TW", ERegionCategory.COUNTY)}
    }

End Module
