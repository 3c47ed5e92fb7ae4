''' <summary>
''' Builds the SY province table once, keyed by "SY-" plus each Region code, for callers that
''' resolve a subdivision key to its Region.
''' </summary>
Public Module RegionsSY

    ''' <summary>
    ''' Names carry diacritics such as "Ţarţūs" and "Ḩalab", while the keys are plain ASCII with a
    ''' trailing asterisk. Look entries up by key, not by display name. The source must be saved in
    ''' an encoding that keeps these characters, or the names change when compiled.
    ''' </summary>
    Public ReadOnly IsoRegionsSY As Dictionary(Of String, Region) = New Dictionary(Of String, Region) From {
        {"SY-LA*", New Region("LA*", "Al Lādhiqīyah", "SY", ERegionCategory.PROVINCE)},
        {"SY-QU*", New Region("QU*", "Al Qunayţirah", "SY", ERegionCategory.PROVINCE)},
        {"SY-HA*", New Region("HA*", "Al Ḩasakah", "SY", ERegionCategory.PROVINCE)},
        {"SY-RA*", New Region("RA*", "Ar Raqqah", "SY", ERegionCategory.PROVINCE)},
        {"SY-SU*", New Region("SU*", "As Suwaydā'", "SY", ERegionCategory.PROVINCE)},
        {"SY-DR*", New Region("DR*", "Dar'ā", "SY", ERegionCategory.PROVINCE)},
        {"SY-DY*", New Region("DY*", "Dayr az Zawr", "SY", ERegionCategory.PROVINCE)},
        {"SY-DI*", New Region("DI*", "Dimashq", "SY", ERegionCategory.PROVINCE)},
        {"SY-ID*", New Region("ID*", "Idlib", "SY", ERegionCategory.PROVINCE)},
        {"SY-RD*", New Region("RD*", "Rīf Dimashq", "SY", ERegionCategory.PROVINCE)},
        {"SY-TA*", New Region("TA*", "Ţarţūs", "SY", ERegionCategory.PROVINCE)},
        {"SY-HL*", New Region("HL*", "Ḩalab", "SY", ERegionCategory.PROVINCE)},
        {"SY-HM*", New Region("HM*", "Ḩamāh", "SY", ERegionCategory.PROVINCE)},
        {"SY-HI*", New Region("HI*", "Ḩimş", "SY", ERegionCategory.PROVINCE)}
    }
End Module
