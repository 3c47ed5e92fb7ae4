' Holds the Azerbaijan subdivisions as a public dictionary keyed by "AZ-" followed by the code
' passed first to each Region, which is built from that code, a display name, country "AZ" and an
' ERegionCategory. The collection initializer calls Add once per entry before the field is first
' read, so a repeated key would throw ArgumentException there and reach the first caller as a
' TypeInitializationException. Every key except "AZ-KAN" ends in "*", and the asterisk is part of
' the key: "AZ-ABS*" finds Abşeron, but "AZ-ABS" and "AZ-KAN*" find nothing.
Option Explicit On
Option Strict On

Imports System.Collections.Generic
Imports System.Linq


''' <summary>
''' Display names are not unique here: Lənkəran, Naxçıvan, Yevlax and Şəki each appear twice and
''' differ only by code and category, for example "AZ-LA*" is a MUNICIPALITY and "AZ-LAN*" a RAYON
''' of the same name, while "AZ-NX*" is the single AUTONOMOUS_REPUBLIC and "AZ-NV*" a MUNICIPALITY.
''' A lookup by name therefore meets two candidates for these four names and needs the category to
''' pick one. Every RAYON has a three-letter code, and every MUNICIPALITY a two-letter one, as does
''' "NX*".
''' </summary>
Public Module RegionsAZ
    ''' <summary>
    ''' Entries are listed by display name, with İmişli, İsmayıllı and the names starting with Ş
    ''' placed after Zərdab; this order has no effect on lookups, and Dictionary does not promise to
    ''' enumerate in it. Keys are compared ordinally and case-sensitively, so "az-abs*" misses, and
    ''' a missing key makes the indexer throw KeyNotFoundException while TryGetValue returns False.
    ''' The codes are plain ASCII while the names keep their diacritics, so culture never affects a
    ''' key match. ReadOnly fixes only the field reference: Add, Remove or the indexer setter still
    ''' change this one shared instance for every reader.
    ''' </summary>
    Public ReadOnly IsoRegionsAZ As New Dictionary(Of String, Region) From {
        {"AZ-ABS*", New Region("ABS*", "Abşeron", "AZ", ERegionCategory.RAYON)},
        {"AZ-AST*", New Region("AST*", "Astara", "AZ", ERegionCategory.RAYON)},
        {"AZ-AGC*", New Region("AGC*", "Ağcabədi", "AZ", ERegionCategory.RAYON)},
        {"AZ-AGM*", New Region("AGM*", "Ağdam", "AZ", ERegionCategory.RAYON)},
        {"AZ-AGS*", New Region("AGS*", "Ağdaş", "AZ", ERegionCategory.RAYON)},
        {"AZ-AGA*", New Region("AGA*", "Ağstafa", "AZ", ERegionCategory.RAYON)},
        {"AZ-AGU*", New Region("AGU*", "Ağsu", "AZ", ERegionCategory.RAYON)},
        {"AZ-BAB*", New Region("BAB*", "Babək", "AZ", ERegionCategory.RAYON)},
        {"AZ-BA*", New Region("BA*", "Bakı", "AZ", ERegionCategory.MUNICIPALITY)},
        {"AZ-BAL*", New Region("BAL*", "Balakən", "AZ", ERegionCategory.RAYON)},
        {"AZ-BEY*", New Region("BEY*", "Beyləqan", "AZ", ERegionCategory.RAYON)},
        {"AZ-BIL*", New Region("BIL*", "Biləsuvar", "AZ", ERegionCategory.RAYON)},
        {"AZ-BAR*", New Region("BAR*", "Bərdə", "AZ", ERegionCategory.RAYON)},
        {"AZ-CUL*", New Region("CUL*", "Culfa", "AZ", ERegionCategory.RAYON)},
        {"AZ-CAB*", New Region("CAB*", "Cəbrayıl", "AZ", ERegionCategory.RAYON)},
        {"AZ-CAL*", New Region("CAL*", "Cəlilabad", "AZ", ERegionCategory.RAYON)},
        {"AZ-DAS*", New Region("DAS*", "Daşkəsən", "AZ", ERegionCategory.RAYON)},
        {"AZ-FUZ*", New Region("FUZ*", "Füzuli", "AZ", ERegionCategory.RAYON)},
        {"AZ-GOR*", New Region("GOR*", "Goranboy", "AZ", ERegionCategory.RAYON)},
        {"AZ-GYG*", New Region("GYG*", "Göygöl", "AZ", ERegionCategory.RAYON)},
        {"AZ-GOY*", New Region("GOY*", "Göyçay", "AZ", ERegionCategory.RAYON)},
        {"AZ-GAD*", New Region("GAD*", "Gədəbəy", "AZ", ERegionCategory.RAYON)},
        {"AZ-GA*", New Region("GA*", "Gəncə", "AZ", ERegionCategory.MUNICIPALITY)},
        {"AZ-HAC*", New Region("HAC*", "Hacıqabul", "AZ", ERegionCategory.RAYON)},
        {"AZ-KUR*", New Region("KUR*", "Kürdəmir", "AZ", ERegionCategory.RAYON)},
        {"AZ-KAN", New Region("KAN", "Kǝngǝrli", "AZ", ERegionCategory.RAYON)},
        {"AZ-KAL*", New Region("KAL*", "Kəlbəcər", "AZ", ERegionCategory.RAYON)},
        {"AZ-LAC*", New Region("LAC*", "Laçın", "AZ", ERegionCategory.RAYON)},
        {"AZ-LER*", New Region("LER*", "Lerik", "AZ", ERegionCategory.RAYON)},
        {"AZ-LA*", New Region("LA*", "Lənkəran", "AZ", ERegionCategory.MUNICIPALITY)},
        {"AZ-LAN*", New Region("LAN*", "Lənkəran", "AZ", ERegionCategory.RAYON)},
        {"AZ-MAS*", New Region("MAS*", "Masallı", "AZ", ERegionCategory.RAYON)},
        {"AZ-MI*", New Region("MI*", "Mingəçevir", "AZ", ERegionCategory.MUNICIPALITY)},
        {"AZ-NA*", New Region("NA*", "Naftalan", "AZ", ERegionCategory.MUNICIPALITY)},
        {"AZ-NX*", New Region("NX*", "Naxçıvan", "AZ", ERegionCategory.AUTONOMOUS_REPUBLIC)},
        {"AZ-NV*", New Region("NV*", "Naxçıvan", "AZ", ERegionCategory.MUNICIPALITY)},
        {"AZ-NEF*", New Region("NEF*", "Neftçala", "AZ", ERegionCategory.RAYON)},
        {"AZ-ORD*", New Region("ORD*", "Ordubad", "AZ", ERegionCategory.RAYON)},
        {"AZ-OGU*", New Region("OGU*", "Oğuz", "AZ", ERegionCategory.RAYON)},
        {"AZ-QAX*", New Region("QAX*", "Qax", "AZ", ERegionCategory.RAYON)},
        {"AZ-QAZ*", New Region("QAZ*", "Qazax", "AZ", ERegionCategory.RAYON)},
        {"AZ-QOB*", New Region("QOB*", "Qobustan", "AZ", ERegionCategory.RAYON)},
        {"AZ-QBA*", New Region("QBA*", "Quba", "AZ", ERegionCategory.RAYON)},
        {"AZ-QBI*", New Region("QBI*", "Qubadlı", "AZ", ERegionCategory.RAYON)},
        {"AZ-QUS*", New Region("QUS*", "Qusar", "AZ", ERegionCategory.RAYON)},
        {"AZ-QAB*", New Region("QAB*", "Qəbələ", "AZ", ERegionCategory.RAYON)},
        {"AZ-SAT*", New Region("SAT*", "Saatlı", "AZ", ERegionCategory.RAYON)},
        {"AZ-SAB*", New Region("SAB*", "Sabirabad", "AZ", ERegionCategory.RAYON)},
        {"AZ-SAL*", New Region("SAL*", "Salyan", "AZ", ERegionCategory.RAYON)},
        {"AZ-SMX*", New Region("SMX*", "Samux", "AZ", ERegionCategory.RAYON)},
        {"AZ-SIY*", New Region("SIY*", "Siyəzən", "AZ", ERegionCategory.RAYON)},
        {"AZ-SM*", New Region("SM*", "Sumqayıt", "AZ", ERegionCategory.MUNICIPALITY)},
        {"AZ-SAD*", New Region("SAD*", "Sədərək", "AZ", ERegionCategory.RAYON)},
        {"AZ-TOV*", New Region("TOV*", "Tovuz", "AZ", ERegionCategory.RAYON)},
        {"AZ-TAR*", New Region("TAR*", "Tərtər", "AZ", ERegionCategory.RAYON)},
        {"AZ-UCA*", New Region("UCA*", "Ucar", "AZ", ERegionCategory.RAYON)},
        {"AZ-XA*", New Region("XA*", "Xankəndi", "AZ", ERegionCategory.MUNICIPALITY)},
        {"AZ-XAC*", New Region("XAC*", "Xaçmaz", "AZ", ERegionCategory.RAYON)},
        {"AZ-XCI*", New Region("XCI*", "Xocalı", "AZ", ERegionCategory.RAYON)},
        {"AZ-XVD*", New Region("XVD*", "Xocavənd", "AZ", ERegionCategory.RAYON)},
        {"AZ-XIZ*", New Region("XIZ*", "Xızı", "AZ", ERegionCategory.RAYON)},
        {"AZ-YAR*", New Region("YAR*", "Yardımlı", "AZ", ERegionCategory.RAYON)},
        {"AZ-YE*", New Region("YE*", "Yevlax", "AZ", ERegionCategory.MUNICIPALITY)},
        {"AZ-YEV*", New Region("YEV*", "Yevlax", "AZ", ERegionCategory.RAYON)},
        {"AZ-ZAQ*", New Region("ZAQ*", "Zaqatala", "AZ", ERegionCategory.RAYON)},
        {"AZ-ZAN*", New Region("ZAN*", "Zəngilan", "AZ", ERegionCategory.RAYON)},
        {"AZ-ZAR*", New Region("ZAR*", "Zərdab", "AZ", ERegionCategory.RAYON)},
        {"AZ-IMI*", New Region("IMI*", "İmişli", "AZ", ERegionCategory.RAYON)},
        {"AZ-ISM*", New Region("ISM*", "İsmayıllı", "AZ", ERegionCategory.RAYON)},
        {"AZ-SBN*", New Region("SBN*", "Şabran", "AZ", ERegionCategory.RAYON)},
        {"AZ-SAH*", New Region("SAH*", "Şahbuz", "AZ", ERegionCategory.RAYON)},
        {"AZ-SMI*", New Region("SMI*", "Şamaxı", "AZ", ERegionCategory.RAYON)},
        {"AZ-SR*", New Region("SR*", "Şirvan", "AZ", ERegionCategory.MUNICIPALITY)},
        {"AZ-SUS*", New Region("SUS*", "Şuşa", "AZ", ERegionCategory.RAYON)},
        {"AZ-SA*", New Region("SA*", "Şəki", "AZ", ERegionCategory.MUNICIPALITY)},
        {"AZ-SAK*", New Region("SAK*", "Şəki", "AZ", ERegionCategory.RAYON)},
        {"AZ-SKR*", New Region("SKR*", "Şəmkir", "AZ", ERegionCategory.RAYON)},
        {"AZ-SAR*", New Region("SAR*", "Şərur", "AZ", ERegionCategory.RAYON)}
    }
End Module
