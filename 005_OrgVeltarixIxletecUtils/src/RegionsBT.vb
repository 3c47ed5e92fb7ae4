''' <summary>
''' Maps twenty "BT-&lt;code&gt;" keys to DISTRICT Regions for country code BT. Each key is the
''' country code, a hyphen, and the Region's first argument. Lookups use the case-sensitive default
''' comparer.
''' </summary>
Public Module RegionsBT
    ''' <summary>
    ''' Codes come in two shapes. Eighteen are two-digit numbers with no asterisk, such as "BT-15"
    ''' for Thimphu. Two are letters with an asterisk: "BT-GA*" for Gasa and "BT-TY*" for Trashi
    ''' Yangtse. Code that parses the part after the hyphen as a number must therefore allow for a
    ''' non-numeric result. A repeated key would make the initializer throw.
    ''' </summary>
    Public ReadOnly IsoRegionsBT As New Dictionary(Of String, Region) From {
        {"BT-33", New Region("33", "Bumthang", "BT", ERegionCategory.DISTRICT)},
         {"BT-12", New Region("12", "Chhukha", "BT", ERegionCategory.DISTRICT)},
         {"BT-22", New Region("22", "Dagana", "BT", ERegionCategory.DISTRICT)},
         {"BT-GA*", New Region("GA*", "Gasa", "BT", ERegionCategory.DISTRICT)},
         {"BT-13", New Region("13", "Haa", "BT", ERegionCategory.DISTRICT)},
         {"BT-44", New Region("44", "Lhuentse", "BT", ERegionCategory.DISTRICT)},
         {"BT-42", New Region("42", "Monggar", "BT", ERegionCategory.DISTRICT)},
         {"BT-11", New Region("11", "Paro", "BT", ERegionCategory.DISTRICT)},
         {"BT-43", New Region("43", "Pemagatshel", "BT", ERegionCategory.DISTRICT)},
         {"BT-23", New Region("23", "Punakha", "BT", ERegionCategory.DISTRICT)},
         {"BT-45", New Region("45", "Samdrup Jongkhar", "BT", ERegionCategory.DISTRICT)},
         {"BT-14", New Region("14", "Samtse", "BT", ERegionCategory.DISTRICT)},
         {"BT-31", New Region("31", "Sarpang", "BT", ERegionCategory.DISTRICT)},
         {"BT-15", New Region("15", "Thimphu", "BT", ERegionCategory.DISTRICT)},
         {"BT-TY*", New Region("TY*", "Trashi Yangtse", "BT", ERegionCategory.DISTRICT)},
         {"BT-41", New Region("41", "Trashigang", "BT", ERegionCategory.DISTRICT)},
         {"BT-32", New Region("32", "Trongsa", "BT", ERegionCategory.DISTRICT)},
         {"BT-21", New Region("21", "Tsirang", "BT", ERegionCategory.DISTRICT)},
         {"BT-24", New Region("24", "Wangdue Phodrang", "BT", ERegionCategory.DISTRICT)},
         {"BT-34", New Region("34", "Zhemgang", "BT", ERegionCategory.DISTRICT)}
        }
End Module
