''' <summary>
''' Maps twenty-four single-letter "AR-" keys to Argentine Regions: twenty-three are PROVINCE and
''' one, "AR-C" for Ciudad Autónoma de Buenos Aires, is CITY. Unlike the AD, AE, AG and AO tables,
''' these keys carry no asterisk, so indexing with "AR-B" returns Buenos Aires while "AR-B*" throws
''' KeyNotFoundException.
''' </summary>
Public Module RegionsAR

    ''' <summary>
    ''' Code letters do not follow the names, for example Salta is A and Buenos Aires is B, so
    ''' entries are listed by name and a province's letter has to be read from this table rather
    ''' than derived from its name.
    ''' </summary>
    Public ReadOnly IsoRegionsAR As New Dictionary(Of String, Region) From {
        {"AR-B", New Region("B", "Buenos Aires", "AR", ERegionCategory.PROVINCE)},
        {"AR-K", New Region("K", "Catamarca", "AR", ERegionCategory.PROVINCE)},
        {"AR-H", New Region("H", "Chaco", "AR", ERegionCategory.PROVINCE)},
        {"AR-U", New Region("U", "Chubut", "AR", ERegionCategory.PROVINCE)},
        {"AR-C", New Region("C", "Ciudad Autónoma de Buenos Aires", "AR", ERegionCategory.CITY)},
        {"AR-W", New Region("W", "Corrientes", "AR", ERegionCategory.PROVINCE)},
        {"AR-X", New Region("X", "Córdoba", "AR", ERegionCategory.PROVINCE)},
        {"AR-E", New Region("E", "Entre Ríos", "AR", ERegionCategory.PROVINCE)},
        {"AR-P", New Region("P", "Formosa", "AR", ERegionCategory.PROVINCE)},
        {"AR-Y", New Region("Y", "Jujuy", "AR", ERegionCategory.PROVINCE)},
        {"AR-L", New Region("L", "La Pampa", "AR", ERegionCategory.PROVINCE)},
        {"AR-F", New Region("F", "La Rioja", "AR", ERegionCategory.PROVINCE)},
        {"AR-M", New Region("M", "Mendoza", "AR", ERegionCategory.PROVINCE)},
        {"AR-N", New Region("N", "Misiones", "AR", ERegionCategory.PROVINCE)},
        {"AR-Q", New Region("Q", "Neuquén", "AR", ERegionCategory.PROVINCE)},
        {"AR-R", New Region("R", "Río Negro", "AR", ERegionCategory.PROVINCE)},
        {"AR-A", New Region("A", "Salta", "AR", ERegionCategory.PROVINCE)},
        {"AR-J", New Region("J", "San Juan", "AR", ERegionCategory.PROVINCE)},
        {"AR-D", New Region("D", "San Luis", "AR", ERegionCategory.PROVINCE)},
        {"AR-Z", New Region("Z", "Santa Cruz", "AR", ERegionCategory.PROVINCE)},
        {"AR-S", New Region("S", "Santa Fe", "AR", ERegionCategory.PROVINCE)},
        {"AR-G", New Region("G", "Santiago del Estero", "AR", ERegionCategory.PROVINCE)},
        {"AR-V", New Region("V", "Tierra del Fuego", "AR", ERegionCategory.PROVINCE)},
        {"AR-T", New Region("T", "Tucumán", "AR", ERegionCategory.PROVINCE)}
    }

End Module
