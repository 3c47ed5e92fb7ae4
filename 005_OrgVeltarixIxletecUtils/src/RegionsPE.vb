''' <summary>
''' Maps Peru's 26 subdivision keys, "PE-" plus a three-letter code, to Region records. Twenty-five
''' are REGION and one is MUNICIPALITY.
''' </summary>
Public Module RegionsPE
    ''' <summary>
    ''' Lima appears twice under different keys: "PE-LIM" is a REGION and "PE-LMA*" is the
    ''' MUNICIPALITY, and only the latter has an asterisk. A lookup by a name containing "Lima" is
    ''' therefore ambiguous. Entries are not in code order; for example, JUN sits between HUV and
    ''' HUC, so callers must not rely on position. ReadOnly stops the field being reassigned but not
    ''' the dictionary being changed, so any Add or Remove alters the table for every caller.
    ''' </summary>
    Public ReadOnly IsoRegionsPE As New Dictionary(Of String, Region) From {
    {"PE-AMA",New Region("AMA","Amarumayu","PE",ERegionCategory.REGION)},
    {"PE-ANC",New Region("ANC","Ancash","PE",ERegionCategory.REGION)},
    {"PE-APU",New Region("APU","Apurimaq","PE",ERegionCategory.REGION)},
    {"PE-ARE",New Region("ARE","Arequipa","PE",ERegionCategory.REGION)},
    {"PE-AYA",New Region("AYA","Ayacucho","PE",ERegionCategory.REGION)},
    {"PE-CAJ",New Region("CAJ","Cajamarca","PE",ERegionCategory.REGION)},
    {"PE-CUS",New Region("CUS","Cusco","PE",ERegionCategory.REGION)},
    {"PE-CAL",New Region("CAL","El Callao","PE",ERegionCategory.REGION)},
    {"PE-HUV",New Region("HUV","Huancavelica","PE",ERegionCategory.REGION)},
    {"PE-JUN",New Region("JUN","Hunin","PE",ERegionCategory.REGION)},
    {"PE-HUC",New Region("HUC","Huánuco","PE",ERegionCategory.REGION)},
    {"PE-ICA",New Region("ICA","Ica","PE",ERegionCategory.REGION)},
    {"PE-LAL",New Region("LAL","La Libertad","PE",ERegionCategory.REGION)},
    {"PE-LAM",New Region("LAM","Lambayeque","PE",ERegionCategory.REGION)},
    {"PE-LIM",New Region("LIM","Lima","PE",ERegionCategory.REGION)},
    {"PE-LMA*",New Region("LMA*","Lima hatun llaqta","PE",ERegionCategory.MUNICIPALITY)},
    {"PE-LOR",New Region("LOR","Loreto","PE",ERegionCategory.REGION)},
    {"PE-MDD",New Region("MDD","Madre de Dios","PE",ERegionCategory.REGION)},
    {"PE-MOQ",New Region("MOQ","Moquegua","PE",ERegionCategory.REGION)},
    {"PE-PAS",New Region("PAS","Pasco","PE",ERegionCategory.REGION)},
    {"PE-PIU",New Region("PIU","Piura","PE",ERegionCategory.REGION)},
    {"PE-PUN",New Region("PUN","Puno","PE",ERegionCategory.REGION)},
    {"PE-SAM",New Region("SAM","San Martin","PE",ERegionCategory.REGION)},
    {"PE-TAC",New Region("TAC","Tacna","PE",ERegionCategory.REGION)},
    {"PE-TUM",New Region("TUM","Tumbes","PE",ERegionCategory.REGION)},
    {"PE-UCA",New Region("UCA","Ucayali","PE",ERegionCategory.REGION)}
    }
End Module
