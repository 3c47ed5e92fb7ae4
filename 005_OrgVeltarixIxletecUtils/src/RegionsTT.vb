''' <summary>
''' Holds a fixed lookup table for Trinidad and Tobago's subdivisions. Each key is "TT-" followed by
''' the code given to its Region, so "TT-POS*" yields the Region whose code is "POS*". Every code
''' here ends in an asterisk, in both the key and the Region, so a lookup must include it. The 15
''' entries are built once, when the module is first used, and a duplicate key in the initializer
''' would throw at that point. ReadOnly fixes only the field reference, not the dictionary's
''' entries.
''' </summary>
Public Module RegionsTT
    'http://www.geonames.org
    Public ReadOnly IsoRegionsTT As Dictionary(Of String, Region) = New Dictionary(Of String, Region) From {
        {"TT-ARI*", New Region("ARI*", "Arima", "TT", ERegionCategory.MUNICIPALITY)},
        {"TT-CHA*", New Region("CHA*", "Chaguanas", "TT", ERegionCategory.MUNICIPALITY)},
        {"TT-CTT*", New Region("CTT*", "Couva-Tabaquite-Talparo", "TT", ERegionCategory.REGION)},
        {"TT-DMN*", New Region("DMN*", "Diego Martin", "TT", ERegionCategory.REGION)},
        {"TT-MRC*", New Region("MRC*", "Mayaro-Rio Claro", "TT", ERegionCategory.REGION)},
        {"TT-PED*", New Region("PED*", "Penal-Debe", "TT", ERegionCategory.REGION)},
        {"TT-PTF*", New Region("PTF*", "Point Fortin", "TT", ERegionCategory.MUNICIPALITY)},
        {"TT-POS*", New Region("POS*", "Port of Spain", "TT", ERegionCategory.MUNICIPALITY)},
        {"TT-PRT*", New Region("PRT*", "Princes Town", "TT", ERegionCategory.REGION)},
        {"TT-SFO*", New Region("SFO*", "San Fernando", "TT", ERegionCategory.MUNICIPALITY)},
        {"TT-SJL*", New Region("SJL*", "San Juan-Laventille", "TT", ERegionCategory.REGION)},
        {"TT-SGE*", New Region("SGE*", "Sangre Grande", "TT", ERegionCategory.REGION)},
        {"TT-SIP*", New Region("SIP*", "Siparia", "TT", ERegionCategory.REGION)},
        {"TT-TOB*", New Region("TOB*", "Tobago", "TT", ERegionCategory.WARD)},
        {"TT-TUP*", New Region("TUP*", "Tunapuna-Piarco", "TT", ERegionCategory.REGION)}
        }
End Module
