''' <summary>
''' Maps Chinese subdivision keys such as "CN-BJ" to Region objects with country "CN", using plain
''' two-letter codes without asterisks. Unlike the single-category modules, these entries mix
''' PROVINCE, MUNICIPALITY, AUTONOMOUS_REGION and SPECIAL_ADMINISTRATIVE_REGION, so code that needs
''' one kind must filter the values by category rather than by key. Three names, under CN-HK, CN-MO
''' and CN-TW, embed a parenthetical cross-reference to a separate country code, and callers that
''' display names get that text verbatim. The listing is not in key order. Because the From
''' initializer calls Add for each pair, a repeated key would throw when the module is first
''' initialized.
''' </summary>
Public Module RegionsCN
 ' Source: https://en.wikipedia.org/wiki/ISO_3166-2:CN
    Public ReadOnly IsoRegionsCN As New Dictionary(Of String, Region) From {
 {"CN-AH", New Region("AH", "Anhui Sheng", "CN", ERegionCategory.PROVINCE)},
 {"CN-MO", New Region("MO", "Macao SAR (see also separate country code entry under MO)", "CN", ERegionCategory.SPECIAL_ADMINISTRATIVE_REGION)},
 {"CN-BJ", New Region("BJ", "Beijing Shi", "CN", ERegionCategory.MUNICIPALITY)},
 {"CN-CQ", New Region("CQ", "Chongqing Shi", "CN", ERegionCategory.MUNICIPALITY)},
 {"CN-FJ", New Region("FJ", "Fujian Sheng", "CN", ERegionCategory.PROVINCE)},
 {"CN-GS", New Region("GS", "Gansu Sheng", "CN", ERegionCategory.PROVINCE)},
 {"CN-GD", New Region("GD", "Guangdong Sheng", "CN", ERegionCategory.PROVINCE)},
 {"CN-GX", New Region("GX", "Guangxi Zhuangzu Zizhiqu", "CN", ERegionCategory.AUTONOMOUS_REGION)},
 {"CN-GZ", New Region("GZ", "Guizhou Sheng", "CN", ERegionCategory.PROVINCE)},
 {"CN-HI", New Region("HI", "Hainan Sheng", "CN", ERegionCategory.PROVINCE)},
 {"CN-HE", New Region("HE", "Hebei Sheng", "CN", ERegionCategory.PROVINCE)},
 {"CN-HL", New Region("HL", "Heilongjiang Sheng", "CN", ERegionCategory.PROVINCE)},
 {"CN-HA", New Region("HA", "Henan Sheng", "CN", ERegionCategory.PROVINCE)},
 {"CN-HK", New Region("HK", "Hong Kong SAR (see also separate country code entry under HK)", "CN", ERegionCategory.SPECIAL_ADMINISTRATIVE_REGION)},
 {"CN-HB", New Region("HB", "Hubei Sheng", "CN", ERegionCategory.PROVINCE)},
 {"CN-HN", New Region("HN", "Hunan Sheng", "CN", ERegionCategory.PROVINCE)},
 {"CN-JS", New Region("JS", "Jiangsu Sheng", "CN", ERegionCategory.PROVINCE)},
 {"CN-JX", New Region("JX", "Jiangxi Sheng", "CN", ERegionCategory.PROVINCE)},
 {"CN-JL", New Region("JL", "Jilin Sheng", "CN", ERegionCategory.PROVINCE)},
 {"CN-LN", New Region("LN", "Liaoning Sheng", "CN", ERegionCategory.PROVINCE)},
 {"CN-NM", New Region("NM", "Nei Mongol Zizhiqu", "CN", ERegionCategory.AUTONOMOUS_REGION)},
 {"CN-NX", New Region("NX", "Ningxia Huizi Zizhiqu", "CN", ERegionCategory.AUTONOMOUS_REGION)},
 {"CN-QH", New Region("QH", "Qinghai Sheng", "CN", ERegionCategory.PROVINCE)},
 {"CN-SN", New Region("SN", "Shaanxi Sheng", "CN", ERegionCategory.PROVINCE)},
 {"CN-SD", New Region("SD", "Shandong Sheng", "CN", ERegionCategory.PROVINCE)},
 {"CN-SH", New Region("SH", "Shanghai Shi", "CN", ERegionCategory.MUNICIPALITY)},
 {"CN-SX", New Region("SX", "Shanxi Sheng", "CN", ERegionCategory.PROVINCE)},
 {"CN-SC", New Region("SC", "Sichuan Sheng", "CN", ERegionCategory.PROVINCE)},
 {"CN-TW", New Region("TW", "Taiwan Sheng (see also separate country code entry under TW)", "CN", ERegionCategory.PROVINCE)},
 {"CN-TJ", New Region("TJ", "Tianjin Shi", "CN", ERegionCategory.MUNICIPALITY)},
 {"CN-XJ", New Region("XJ", "Xinjiang Uygur Zizhiqu", "CN", ERegionCategory.AUTONOMOUS_REGION)},
 {"CN-XZ", New Region("XZ", "Xizang Zizhiqu", "CN", ERegionCategory.AUTONOMOUS_REGION)},
 {"CN-YN", New Region("YN", "Yunnan Sheng", "CN", ERegionCategory.PROVINCE)},
 {"CN-ZJ", New Region("ZJ", "Zhejiang Sheng", "CN", ERegionCategory.PROVINCE)}
}
End Module
