Public Module RegionsAE

    ''' <summary>
    ''' ReadOnly fixes only the reference. The dictionary itself can still be changed by any
    ''' caller, and that change affects every user of the module.
    ''' </summary>
    Public ReadOnly IsoRegionsAE As New Dictionary(Of String, Region) From {
        {"AE-AZ*", New Region("AZ*", "Abū Z̧aby", "AE", ERegionCategory.EMIRATE)},
        {"AE-FU*", New Region("FU*", "Al Fujayrah", "AE", ERegionCategory.EMIRATE)},
        {"AE-SH*", New Region("SH*", "Ash Shāriqah", "AE", ERegionCategory.EMIRATE)},
        {"AE-DU*", New Region("DU*", "Dubayy", "AE", ERegionCategory.EMIRATE)},
        {"AE-RK*", New Region("RK*", "Ra’s al Khaymah", "AE", ERegionCategory.EMIRATE)},
        {"AE-UQ*", New Region("UQ*", "Umm al Qaywayn", "AE", ERegionCategory.EMIRATE)},
        {"AE-AJ*", New Region("AJ*", "‘Ajmān", "AE", ERegionCategory.EMIRATE)}
    }

End Module
