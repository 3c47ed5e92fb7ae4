''' <summary>
''' Maps eighteen "AO-" keys to Angolan PROVINCE Regions. Each key is "AO-" followed by the
''' three-letter code passed as the Region's first argument, with the same trailing asterisk, for
''' instance "AO-LUA*" for Luanda.
''' </summary>
Public Module RegionsAO

    ''' <summary>
    ''' ReadOnly fixes only the field's reference: because the field is public, any code can still
    ''' call Add or Remove on the dictionary itself. Entries follow name order, so CCU, Kuando
    ''' Kubango, sits among the K names rather than among the C codes.
    ''' </summary>
    Public ReadOnly IsoRegionsAO As New Dictionary(Of String, Region) From {
        {"AO-BGO*", New Region("BGO*", "Bengo", "AO", ERegionCategory.PROVINCE)},
        {"AO-BGU*", New Region("BGU*", "Benguela", "AO", ERegionCategory.PROVINCE)},
        {"AO-BIE*", New Region("BIE*", "Bié", "AO", ERegionCategory.PROVINCE)},
        {"AO-CAB*", New Region("CAB*", "Cabinda", "AO", ERegionCategory.PROVINCE)},
        {"AO-CNN*", New Region("CNN*", "Cunene", "AO", ERegionCategory.PROVINCE)},
        {"AO-HUA*", New Region("HUA*", "Huambo", "AO", ERegionCategory.PROVINCE)},
        {"AO-HUI*", New Region("HUI*", "Huíla", "AO", ERegionCategory.PROVINCE)},
        {"AO-CCU*", New Region("CCU*", "Kuando Kubango", "AO", ERegionCategory.PROVINCE)},
        {"AO-CNO*", New Region("CNO*", "Kwanza Norte", "AO", ERegionCategory.PROVINCE)},
        {"AO-CUS*", New Region("CUS*", "Kwanza Sul", "AO", ERegionCategory.PROVINCE)},
        {"AO-LUA*", New Region("LUA*", "Luanda", "AO", ERegionCategory.PROVINCE)},
        {"AO-LNO*", New Region("LNO*", "Lunda Norte", "AO", ERegionCategory.PROVINCE)},
        {"AO-LSU*", New Region("LSU*", "Lunda Sul", "AO", ERegionCategory.PROVINCE)},
        {"AO-MAL*", New Region("MAL*", "Malange", "AO", ERegionCategory.PROVINCE)},
        {"AO-MOX*", New Region("MOX*", "Moxico", "AO", ERegionCategory.PROVINCE)},
        {"AO-NAM*", New Region("NAM*", "Namibe", "AO", ERegionCategory.PROVINCE)},
        {"AO-UIG*", New Region("UIG*", "Uíge", "AO", ERegionCategory.PROVINCE)},
        {"AO-ZAI*", New Region("ZAI*", "Zaire", "AO", ERegionCategory.PROVINCE)}
    }

End Module
