''' <summary>
''' Lists six parishes under keys "VC-01*" through "VC-06*". Each key maps to a Region holding the
''' code after the hyphen, the parish name, "VC" and the PARISH category.
''' </summary>
Public Module RegionsVC
Public ReadOnly IsoRegionsVC As New Dictionary(Of String, Region) From {{"VC-01*", New Region("01*", "Charlotte", "VC", ERegionCategory.PARISH)}, {"VC-06*", New Region("06*", "Grenadines", "VC", ERegionCategory.PARISH)}, {"VC-02*", New Region("02*", "Saint Andrew", "VC", ERegionCategory.PARISH)}, {"VC-03*", New Region("03*", "Saint David", "VC", ERegionCategory.PARISH)}, {"VC-04*", New Region("04*", "Saint George", "VC", ERegionCategory.PARISH)}, {"VC-05*", New Region("05*", "Saint Patrick", "VC", ERegionCategory.PARISH)}}
End Module
