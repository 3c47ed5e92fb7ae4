''' <summary>
''' Holds a fixed lookup of Nicaragua's 17 first-level subdivisions. Each key is "NI-" followed by
''' the Region's own code, so a caller can resolve a full subdivision code to its name, country and
''' category in one dictionary read. The table is built once, when the module is first used.
''' </summary>
Public Module RegionsNI
    ''' <summary>
    ''' Every key here keeps the trailing asterisk of its code, so "NI-MN" misses and only "NI-MN*"
    ''' finds Managua. The default comparer is case-sensitive. Two entries are AUTONOMOUS_REGION and
    ''' the other 15 are DEPARTMENT.
    ''' </summary>
    Public ReadOnly IsoRegionsNI As New Dictionary(Of String, Region) From {
    {"NI-BO*",New Region("BO*","Boaco","NI",ERegionCategory.DEPARTMENT)},
    {"NI-CA*",New Region("CA*","Carazo","NI",ERegionCategory.DEPARTMENT)},
    {"NI-CI*",New Region("CI*","Chinandega","NI",ERegionCategory.DEPARTMENT)},
    {"NI-CO*",New Region("CO*","Chontales","NI",ERegionCategory.DEPARTMENT)},
    {"NI-AN*",New Region("AN*","Costa Caribe Norte","NI",ERegionCategory.AUTONOMOUS_REGION)},
    {"NI-AS*",New Region("AS*","Costa Caribe Sur","NI",ERegionCategory.AUTONOMOUS_REGION)},
    {"NI-ES*",New Region("ES*","Estelí","NI",ERegionCategory.DEPARTMENT)},
    {"NI-GR*",New Region("GR*","Granada","NI",ERegionCategory.DEPARTMENT)},
    {"NI-JI*",New Region("JI*","Jinotega","NI",ERegionCategory.DEPARTMENT)},
    {"NI-LE*",New Region("LE*","León","NI",ERegionCategory.DEPARTMENT)},
    {"NI-MD*",New Region("MD*","Madriz","NI",ERegionCategory.DEPARTMENT)},
    {"NI-MN*",New Region("MN*","Managua","NI",ERegionCategory.DEPARTMENT)},
    {"NI-MS*",New Region("MS*","Masaya","NI",ERegionCategory.DEPARTMENT)},
    {"NI-MT*",New Region("MT*","Matagalpa","NI",ERegionCategory.DEPARTMENT)},
    {"NI-NS*",New Region("NS*","Nueva Segovia","NI",ERegionCategory.DEPARTMENT)},
    {"NI-RI*",New Region("RI*","Rivas","NI",ERegionCategory.DEPARTMENT)},
    {"NI-SJ*",New Region("SJ*","Río San Juan","NI",ERegionCategory.DEPARTMENT)}
    }
End Module
