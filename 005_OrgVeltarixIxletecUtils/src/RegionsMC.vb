' Lists seventeen MC quarters as Region values with keys such as "MC-FO*", built from the country
' code, a hyphen and the subdivision code with its asterisk. Only the field reference is ReadOnly.
' The dictionary itself stays mutable, so any change made through it is seen by every caller.
Option Explicit On
Option Strict On

Imports System.Collections.Generic

Public Module RegionsMC
    ''' <summary>
    ''' In the entry "MC-MC*" the subdivision code equals the country code, and the key stays unique
    ''' because of the prefix. Dictionary does not promise to enumerate entries in this listing
    ''' order.
    ''' </summary>
    Public ReadOnly IsoRegionsMC As New Dictionary(Of String, Region) _
    From
                {
                {"MC-FO*", New Region("FO*", "Fontvieille", "MC", ERegionCategory.QUARTER)},
                {"MC-JE*", New Region("JE*", "Jardin Exotique", "MC", ERegionCategory.QUARTER)},
                {"MC-CL*", New Region("CL*", "La Colle", "MC", ERegionCategory.QUARTER)},
                {"MC-CO*", New Region("CO*", "La Condamine", "MC", ERegionCategory.QUARTER)},
                {"MC-GA*", New Region("GA*", "La Gare", "MC", ERegionCategory.QUARTER)},
                {"MC-SO*", New Region("SO*", "La Source", "MC", ERegionCategory.QUARTER)},
                {"MC-LA*", New Region("LA*", "Larvotto", "MC", ERegionCategory.QUARTER)},
                {"MC-MA*", New Region("MA*", "Malbousquet", "MC", ERegionCategory.QUARTER)},
                {"MC-MO*", New Region("MO*", "Monaco-Ville", "MC", ERegionCategory.QUARTER)},
                {"MC-MG*", New Region("MG*", "Moneghetti", "MC", ERegionCategory.QUARTER)},
                {"MC-MC*", New Region("MC*", "Monte-Carlo", "MC", ERegionCategory.QUARTER)},
                {"MC-MU*", New Region("MU*", "Moulins", "MC", ERegionCategory.QUARTER)},
                {"MC-PH*", New Region("PH*", "Port-Hercule", "MC", ERegionCategory.QUARTER)},
                {"MC-SR*", New Region("SR*", "Saint-Roman", "MC", ERegionCategory.QUARTER)},
                {"MC-SD*", New Region("SD*", "Sainte-Dévote", "MC", ERegionCategory.QUARTER)},
                {"MC-SP*", New Region("SP*", "Spélugues", "MC", ERegionCategory.QUARTER)},
                {"MC-VR*", New Region("VR*", "Vallon de la Rousse", "MC", ERegionCategory.QUARTER)}
                }
End Module
