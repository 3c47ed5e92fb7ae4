''' <summary>
''' Maps each "PL-" key to a Region whose code is the key's two-digit suffix, and all sixteen
''' entries are VOIVODSHIP. Entries are written in name order, not number order (PL-10 follows
''' PL-32), and Dictionary enumeration order is not guaranteed anyway, so callers needing sorted
''' codes must sort. ReadOnly only stops the field from being reassigned. Any caller can still add
''' or remove entries, and that change is seen by every other user of this shared table.
''' </summary>
Public Module RegionsPL
	Public ReadOnly IsoRegionsPL As New Dictionary(Of String, Region) From {{"PL-02", New Region("02", "Dolnośląskie", "PL", ERegionCategory.VOIVODSHIP)}, {"PL-04", New Region("04", "Kujawsko-pomorskie", "PL", ERegionCategory.VOIVODSHIP)}, {"PL-06", New Region("06", "Lubelskie", "PL", ERegionCategory.VOIVODSHIP)}, {"PL-08", New Region("08", "Lubuskie", "PL", ERegionCategory.VOIVODSHIP)}, {"PL-14", New Region("14", "Mazowieckie", "PL", ERegionCategory.VOIVODSHIP)}, {"PL-12", New Region("12", "Małopolskie", "PL", ERegionCategory.VOIVODSHIP)}, {"PL-16", New Region("16", "Opolskie", "PL", ERegionCategory.VOIVODSHIP)}, {"PL-18", New Region("18", "Podkarpackie", "PL", ERegionCategory.VOIVODSHIP)}, {"PL-20", New Region("20", "Podlaskie", "PL", ERegionCategory.VOIVODSHIP)}, {"PL-22", New Region("22", "Pomorskie", "PL", ERegionCategory.VOIVODSHIP)}, {"PL-28", New Region("28", "Warmińsko-mazurskie", "PL", ERegionCategory.VOIVODSHIP)}, {"PL-30", New Region("30", "Wielkopolskie", "PL", ERegionCategory.VOIVODSHIP)}, {"PL-32", New Region("32", "Zachodniopomorskie", "PL", ERegionCategory.VOIVODSHIP)}, {"PL-10", New Region("10", "Łódzkie", "PL", ERegionCategory.VOIVODSHIP)}, {"PL-24", New Region("24", "Śląskie", "PL", ERegionCategory.VOIVODSHIP)}, {"PL-26", New Region("26", "Świętokrzyskie", "PL", ERegionCategory.VOIVODSHIP)}}
End Module
