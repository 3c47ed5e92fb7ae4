''' <summary>
''' Holds the shared lookup table of the 22 regions under country code "MN", keyed by "MN-" plus the
''' code with no trailing asterisk. Twenty-one entries are PROVINCE with three-digit codes, and one
''' is CAPITAL_CITY. Callers read the one instance directly, and it is built on first use of the
''' module.
''' </summary>
Public Module RegionsMN

    ''' <summary>
    ''' The CAPITAL_CITY entry uses the single-digit code "1", while every province uses three
    ''' zero-padded digits. So "MN-1" returns Ulaanbaatar but "MN-001" finds nothing, and any
    ''' code-width check must allow both forms. Names contain letters such as ö, ü and ĭ, so
    ''' matching by name must compare the Unicode text exactly.
    ''' </summary>
    Public ReadOnly IsoRegionsMN As New Dictionary(Of String, Region) From
    {
        {"MN-073", New Region("073", "Arhangay", "MN", ERegionCategory.PROVINCE)},
        {"MN-071", New Region("071", "Bayan-Ölgiy", "MN", ERegionCategory.PROVINCE)},
        {"MN-069", New Region("069", "Bayanhongor", "MN", ERegionCategory.PROVINCE)},
        {"MN-067", New Region("067", "Bulgan", "MN", ERegionCategory.PROVINCE)},
        {"MN-037", New Region("037", "Darhan uul", "MN", ERegionCategory.PROVINCE)},
        {"MN-061", New Region("061", "Dornod", "MN", ERegionCategory.PROVINCE)},
        {"MN-063", New Region("063", "Dornogovĭ", "MN", ERegionCategory.PROVINCE)},
        {"MN-059", New Region("059", "Dundgovĭ", "MN", ERegionCategory.PROVINCE)},
        {"MN-057", New Region("057", "Dzavhan", "MN", ERegionCategory.PROVINCE)},
        {"MN-065", New Region("065", "Govĭ-Altay", "MN", ERegionCategory.PROVINCE)},
        {"MN-064", New Region("064", "Govĭ-Sümber", "MN", ERegionCategory.PROVINCE)},
        {"MN-039", New Region("039", "Hentiy", "MN", ERegionCategory.PROVINCE)},
        {"MN-043", New Region("043", "Hovd", "MN", ERegionCategory.PROVINCE)},
        {"MN-041", New Region("041", "Hövsgöl", "MN", ERegionCategory.PROVINCE)},
        {"MN-035", New Region("035", "Orhon", "MN", ERegionCategory.PROVINCE)},
        {"MN-049", New Region("049", "Selenge", "MN", ERegionCategory.PROVINCE)},
        {"MN-051", New Region("051", "Sühbaatar", "MN", ERegionCategory.PROVINCE)},
        {"MN-047", New Region("047", "Töv", "MN", ERegionCategory.PROVINCE)},
        {"MN-1", New Region("1", "Ulaanbaatar", "MN", ERegionCategory.CAPITAL_CITY)},
        {"MN-046", New Region("046", "Uvs", "MN", ERegionCategory.PROVINCE)},
        {"MN-053", New Region("053", "Ömnögovĭ", "MN", ERegionCategory.PROVINCE)},
        {"MN-055", New Region("055", "Övörhangay", "MN", ERegionCategory.PROVINCE)}
    }

End Module
