''' <summary>
''' Maps Chilean subdivision keys to Region objects, all 16 categorized as REGION with country "CL".
''' Each key is "CL-" plus a short code that ends in an asterisk, so "CL-RM*" resolves to the
''' Santiago metropolitan region while "CL-RM" is a miss. The entries are not listed in key order,
''' and the dictionary does not sort them. Code that needs a sorted list must therefore sort the
''' entries itself rather than rely on the dictionary's enumeration.
''' </summary>
Public Module RegionsCL
 ' Source: https://en.wikipedia.org/wiki/ISO_3166-2:CL
    Public ReadOnly IsoRegionsCL As New Dictionary(Of String, Region) From {
 {"CL-AI*", New Region("AI*", "Aisén del General Carlos Ibañez del Campo", "CL", ERegionCategory.REGION)},
 {"CL-AN*", New Region("AN*", "Antofagasta", "CL", ERegionCategory.REGION)},
 {"CL-AP*", New Region("AP*", "Arica y Parinacota", "CL", ERegionCategory.REGION)},
 {"CL-AT*", New Region("AT*", "Atacama", "CL", ERegionCategory.REGION)},
 {"CL-BI*", New Region("BI*", "Biobío", "CL", ERegionCategory.REGION)},
 {"CL-CO*", New Region("CO*", "Coquimbo", "CL", ERegionCategory.REGION)},
 {"CL-AR*", New Region("AR*", "La Araucanía", "CL", ERegionCategory.REGION)},
 {"CL-LI*", New Region("LI*", "Libertador General Bernardo O'Higgins", "CL", ERegionCategory.REGION)},
 {"CL-LL*", New Region("LL*", "Los Lagos", "CL", ERegionCategory.REGION)},
 {"CL-LR*", New Region("LR*", "Los Ríos", "CL", ERegionCategory.REGION)},
 {"CL-MA*", New Region("MA*", "Magallanes", "CL", ERegionCategory.REGION)},
 {"CL-ML*", New Region("ML*", "Maule", "CL", ERegionCategory.REGION)},
 {"CL-RM*", New Region("RM*", "Región Metropolitana de Santiago", "CL", ERegionCategory.REGION)},
 {"CL-TA*", New Region("TA*", "Tarapacá", "CL", ERegionCategory.REGION)},
 {"CL-VS*", New Region("VS*", "Valparaíso", "CL", ERegionCategory.REGION)},
 {"CL-NB*", New Region("NB*", "Ñuble", "CL", ERegionCategory.REGION)}
}
End Module
