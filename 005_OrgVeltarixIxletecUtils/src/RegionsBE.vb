' Maps "BE-" plus a three-letter code to the Belgian Region entries, none with an asterisk: three
' of category REGION ("BE-BRU", "BE-VLG", "BE-WAL") and ten PROVINCE.
Option Explicit On
Option Strict On

Imports System.Collections.Generic
Imports System.Linq


Public Module RegionsBE
    ''' <summary>
    ''' Display names are stored exactly as given, including "wallonne, Région" with its comma and
    ''' lower-case start; under ordinal comparison that lower-case w places it after
    ''' "West-Vlaanderen", matching its last position. Keys stay upper case, so "BE-wal" misses.
    ''' </summary>
    Public ReadOnly IsoRegionsBE As New Dictionary(Of String, Region) From {
        {"BE-VAN", New Region("VAN", "Antwerpen", "BE", ERegionCategory.PROVINCE)},
        {"BE-WBR", New Region("WBR", "Brabant wallon", "BE", ERegionCategory.PROVINCE)},
        {"BE-BRU", New Region("BRU", "Brussels Hoofdstedelijk Gewest", "BE", ERegionCategory.REGION)},
        {"BE-WHT", New Region("WHT", "Hainaut", "BE", ERegionCategory.PROVINCE)},
        {"BE-VLI", New Region("VLI", "Limburg", "BE", ERegionCategory.PROVINCE)},
        {"BE-WLG", New Region("WLG", "Liège", "BE", ERegionCategory.PROVINCE)},
        {"BE-WLX", New Region("WLX", "Luxembourg", "BE", ERegionCategory.PROVINCE)},
        {"BE-WNA", New Region("WNA", "Namur", "BE", ERegionCategory.PROVINCE)},
        {"BE-VOV", New Region("VOV", "Oost-Vlaanderen", "BE", ERegionCategory.PROVINCE)},
        {"BE-VLG", New Region("VLG", "Vlaams Gewest", "BE", ERegionCategory.REGION)},
        {"BE-VBR", New Region("VBR", "Vlaams-Brabant", "BE", ERegionCategory.PROVINCE)},
        {"BE-VWV", New Region("VWV", "West-Vlaanderen", "BE", ERegionCategory.PROVINCE)},
        {"BE-WAL", New Region("WAL", "wallonne, Région", "BE", ERegionCategory.REGION)}
    }
End Module
