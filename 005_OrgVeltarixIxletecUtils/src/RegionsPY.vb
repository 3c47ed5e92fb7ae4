''' <summary>
''' Maps "PY-" keys to Regions. Department codes are written without zero padding, so "PY-5" finds
''' Caaguazú but "PY-05" misses, and string ordering places "PY-10" before "PY-2". One entry, "ASU"
''' for Asunción, is alphabetic and has category CAPITAL. The remaining seventeen entries are
''' numeric and are all DEPARTMENT. Code that parses region codes as integers must allow for the
''' non-numeric capital entry.
''' </summary>
Public Module RegionsPY
	Public ReadOnly IsoRegionsPY As New Dictionary(Of String, Region) From {{"PY-16", New Region("16", "Alto Paraguay", "PY", ERegionCategory.DEPARTMENT)}, {"PY-10", New Region("10", "Alto Paraná", "PY", ERegionCategory.DEPARTMENT)}, {"PY-13", New Region("13", "Amambay", "PY", ERegionCategory.DEPARTMENT)}, {"PY-ASU", New Region("ASU", "Asunción", "PY", ERegionCategory.CAPITAL)}, {"PY-19", New Region("19", "Boquerón", "PY", ERegionCategory.DEPARTMENT)}, {"PY-5", New Region("5", "Caaguazú", "PY", ERegionCategory.DEPARTMENT)}, {"PY-6", New Region("6", "Caazapá", "PY", ERegionCategory.DEPARTMENT)}, {"PY-14", New Region("14", "Canindeyú", "PY", ERegionCategory.DEPARTMENT)}, {"PY-11", New Region("11", "Central", "PY", ERegionCategory.DEPARTMENT)}, {"PY-1", New Region("1", "Concepción", "PY", ERegionCategory.DEPARTMENT)}, {"PY-3", New Region("3", "Cordillera", "PY", ERegionCategory.DEPARTMENT)}, {"PY-4", New Region("4", "Guairá", "PY", ERegionCategory.DEPARTMENT)}, {"PY-7", New Region("7", "Itapúa", "PY", ERegionCategory.DEPARTMENT)}, {"PY-8", New Region("8", "Misiones", "PY", ERegionCategory.DEPARTMENT)}, {"PY-9", New Region("9", "Paraguarí", "PY", ERegionCategory.DEPARTMENT)}, {"PY-15", New Region("15", "Presidente Hayes", "PY", ERegionCategory.DEPARTMENT)}, {"PY-2", New Region("2", "San Pedro", "PY", ERegionCategory.DEPARTMENT)}, {"PY-12", New Region("12", "Ñeembucú", "PY", ERegionCategory.DEPARTMENT)}}
End Module
