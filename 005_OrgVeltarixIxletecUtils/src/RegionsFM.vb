''' <summary>
''' Maps FM subdivision keys to Region values, all of category STATE.
''' </summary>
Public Module RegionsFM

    ''' <summary>
    ''' No code here carries an asterisk, so FM- plus the code is the key, as in FM-YAP.
    ''' </summary>
    Public ReadOnly IsoRegionsFM As New Dictionary(Of String, Region) From {
        {"FM-TRK", New Region("TRK", "Chuuk", "FM", ERegionCategory.STATE)},
        {"FM-KSA", New Region("KSA", "Kosrae", "FM", ERegionCategory.STATE)},
        {"FM-PNI", New Region("PNI", "Pohnpei", "FM", ERegionCategory.STATE)},
        {"FM-YAP", New Region("YAP", "Yap", "FM", ERegionCategory.STATE)}
       }
End Module
