''' <summary>
''' Maps keys such as "UY-MO*" to Region objects for nineteen departments. Each Region holds the
''' code after the hyphen, the department name, "UY" and the DEPARTMENT category. The trailing
''' asterisk is part of both the key and the code, so a lookup of "UY-MO" without it finds nothing:
''' the indexer throws KeyNotFoundException and TryGetValue returns False. The dictionary uses the
''' default string comparer, so matching is case-sensitive. The field itself is read-only, but
''' callers can still change the dictionary it refers to.
''' </summary>
Public Module RegionsUY
Public ReadOnly IsoRegionsUY As New Dictionary(Of String, Region) From {{"UY-AR*", New Region("AR*", "Artigas", "UY", ERegionCategory.DEPARTMENT)}, {"UY-CA*", New Region("CA*", "Canelones", "UY", ERegionCategory.DEPARTMENT)}, {"UY-CL*", New Region("CL*", "Cerro Largo", "UY", ERegionCategory.DEPARTMENT)}, {"UY-CO*", New Region("CO*", "Colonia", "UY", ERegionCategory.DEPARTMENT)}, {"UY-DU*", New Region("DU*", "Durazno", "UY", ERegionCategory.DEPARTMENT)}, {"UY-FS*", New Region("FS*", "Flores", "UY", ERegionCategory.DEPARTMENT)}, {"UY-FD*", New Region("FD*", "Florida", "UY", ERegionCategory.DEPARTMENT)}, {"UY-LA*", New Region("LA*", "Lavalleja", "UY", ERegionCategory.DEPARTMENT)}, {"UY-MA*", New Region("MA*", "Maldonado", "UY", ERegionCategory.DEPARTMENT)}, {"UY-MO*", New Region("MO*", "Montevideo", "UY", ERegionCategory.DEPARTMENT)}, {"UY-PA*", New Region("PA*", "Paysandú", "UY", ERegionCategory.DEPARTMENT)}, {"UY-RV*", New Region("RV*", "Rivera", "UY", ERegionCategory.DEPARTMENT)}, {"UY-RO*", New Region("RO*", "Rocha", "UY", ERegionCategory.DEPARTMENT)}, {"UY-RN*", New Region("RN*", "Río Negro", "UY", ERegionCategory.DEPARTMENT)}, {"UY-SA*", New Region("SA*", "Salto", "UY", ERegionCategory.DEPARTMENT)}, {"UY-SJ*", New Region("SJ*", "San José", "UY", ERegionCategory.DEPARTMENT)}, {"UY-SO*", New Region("SO*", "Soriano", "UY", ERegionCategory.DEPARTMENT)}, {"UY-TA*", New Region("TA*", "Tacuarembó", "UY", ERegionCategory.DEPARTMENT)}, {"UY-TT*", New Region("TT*", "Treinta y Tres", "UY", ERegionCategory.DEPARTMENT)}}
End Module
