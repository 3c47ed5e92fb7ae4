''' <summary>
''' Maps four "BN-&lt;code&gt;" keys to DISTRICT Regions for country code BN.
''' </summary>
Public Module RegionsBN
    ''' <summary>
    ''' The asterisk is part of each key, so Tutong is found only under "BN-TU*".
    ''' </summary>
    Public ReadOnly IsoRegionsBN As New Dictionary(Of String, Region) From {
        {"BN-BE*", New Region("BE*", "Belait", "BN", ERegionCategory.DISTRICT)},
         {"BN-BM*", New Region("BM*", "Brunei-Muara", "BN", ERegionCategory.DISTRICT)},
         {"BN-TE*", New Region("TE*", "Temburong", "BN", ERegionCategory.DISTRICT)},
         {"BN-TU*", New Region("TU*", "Tutong", "BN", ERegionCategory.DISTRICT)}
        }
End Module
