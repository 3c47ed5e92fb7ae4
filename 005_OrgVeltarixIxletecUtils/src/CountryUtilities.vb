' Resolves free-form country and region input against one shared table of Country records keyed by
' two-letter code, then reads currency or region lists from the match. FindCountryCode tries four
' stages in order: the exact key, an alpha-3 code, a full name and an alias. It accepts a stage
' only when exactly one entry matches, and its ByRef overload then fetches the Country for the key
' it returned. FindRegionCode runs the same kind of staged search inside one country's region
' table, FindRegionAndCountryCode repeats it across every country until one succeeds, and
' FindCurrencyOfCountry builds on the country lookup. No method writes to the table, and every
' catch clears its outputs and rethrows.
Option Explicit On
Option Strict On


''' <summary>
''' Every member is Shared, so callers work through the type name. The only state is the lookup
''' table below, which the Shared field initializer builds once, the first time the type is used.
''' </summary>
Public NotInheritable Class CountryUtilities

#Region "PrivateMembers"
  ''' <summary>
  ''' Keys are two-letter codes held with the Dictionary's default ordinal, case-sensitive comparer,
  ''' so a key lookup succeeds only for upper-case text such as "FR". The collection initializer
  ''' calls Add for each pair, so a repeated key would throw while the type initializes and leave
  ''' every member of CountryUtilities failing with TypeInitializationException. Rows use several
  ''' Country constructor overloads: some pass a region table and an alias list, some skip the
  ''' region table, and AQ, GS and PS pass fewer arguments still. The search methods therefore test
  ''' Aliases and IsoRegions for Nothing before using them.
  ''' </summary>
  Private Shared IsoCountryCodes As New Dictionary(Of String, Country) From {
   {"AF", New Country("AFG", "Afghanistan", "004", RegionsAF.IsoRegionsAF, "AFN", Nothing)},
   {"AL", New Country("ALB", "Albania", "008", RegionsAL.IsoRegionsAL, "ALL", Nothing)},
   {"DZ", New Country("DZA", "Algeria", "012", RegionsDZ.IsoRegionsDZ, "DZD", Nothing)},
   {"AS", New Country("ASM", "American Samoa", "016", "USD", Nothing)},
   {"AD", New Country("AND", "Andorra", "020", RegionsAD.IsoRegionsAD, "EUR", Nothing)},
   {"AO", New Country("AGO", "Angola", "024", RegionsAO.IsoRegionsAO, "AOA", Nothing)},
   {"AI", New Country("AIA", "Anguilla", "660", "XCD", Nothing)},
   {"AQ", New Country("ATA", "Antarctica", "010")},
   {"AG", New Country("ATG", "Antigua and Barbuda", "028", RegionsAG.IsoRegionsAG, "XCD", Nothing)},
   {"AR", New Country("ARG", "Argentina", "032", RegionsAR.IsoRegionsAR, "ARS", Nothing)},
   {"AM", New Country("ARM", "Armenia", "051", RegionsAM.IsoRegionsAM, "AMD", Nothing)},
   {"AW", New Country("ABW", "Aruba", "533", "AWG", Nothing)},
   {"AU", New Country("AUS", "Australia", "036", RegionsAU.IsoRegionsAU, "AUD", Nothing)},
   {"AT", New Country("AUT", "Austria", "040", RegionsAT.IsoRegionsAT, "EUR", Nothing)},
   {"AZ", New Country("AZE", "Azerbaijan", "031", RegionsAZ.IsoRegionsAZ, "AZN", Nothing)},
   {"BS", New Country("BHS", "the Commonwealth of the Bahamas", "044", RegionsBS.IsoRegionsBS, "BSD", New List(Of String) From {"Bahamas", "Commonwealth of the Bahamas"})},
   {"BH", New Country("BHR", "Bahrain", "048", RegionsBH.IsoRegionsBH, "BHD", Nothing)},
   {"BD", New Country("BGD", "Bangladesh", "050", RegionsBD.IsoRegionsBD, "BDT", Nothing)},
   {"BB", New Country("BRB", "Barbados", "052", RegionsBB.IsoRegionsBB, "BBD", Nothing)},
   {"BY", New Country("BLR", "Belarus", "112", RegionsBY.IsoRegionsBY, "BYN", Nothing)},
   {"BE", New Country("BEL", "Belgium", "056", RegionsBE.IsoRegionsBE, "EUR", Nothing)},
   {"BZ", New Country("BLZ", "Belize", "084", RegionsBZ.IsoRegionsBZ, "BZD", Nothing)},
   {"BJ", New Country("BEN", "Benin", "204", RegionsBJ.IsoRegionsBJ, "XOF", Nothing)},
   {"BM", New Country("BMU", "Bermuda", "060", "BMD", Nothing)},
   {"AX", New Country("ALA", "Åland Islands", "248", "EUR", New List(Of String) From {"Aland Islands"})},
   {"BT", New Country("BTN", "Bhutan", "064", RegionsBT.IsoRegionsBT, "BTN", Nothing)},
   {"BO", New Country("BOL", "the Plurinational State of Bolivia", "068", RegionsBO.IsoRegionsBO, "BOB", New List(Of String) From {"Bolivia", "Plurinational State of Bolivia"})},
   {"BQ", New Country("BES", "Bonaire, Sint Eustatius and Saba", "535", RegionsBQ.IsoRegionsBQ, "USD", Nothing)},
   {"BA", New Country("BIH", "Bosnia and Herzegovina", "070", RegionsBA.IsoRegionsBA, "BAM", Nothing)},
   {"BW", New Country("BWA", "Botswana", "072", RegionsBW.IsoRegionsBW, "BWP", Nothing)},
   {"BV", New Country("BVT", "Bouvet Island", "074", "NOK", Nothing)},
   {"BR", New Country("BRA", "Brazil", "076", RegionsBR.IsoRegionsBR, "BRL", Nothing)},
   {"IO", New Country("IOT", "British Indian Ocean Territory (the)", "086", "USD", New List(Of String) From {"BIOT", "British Indian Ocean Territory"})},
   {"BN", New Country("BRN", "Brunei Darussalam", "096", RegionsBN.IsoRegionsBN, "BND", Nothing)},
   {"BG", New Country("BGR", "Bulgaria", "100", RegionsBG.IsoRegionsBG, "BGN", Nothing)},
   {"BF", New Country("BFA", "Burkina Faso", "854", RegionsBF.IsoRegionsBF, "XOF", Nothing)},
   {"BI", New Country("BDI", "Burundi", "108", RegionsBI.IsoRegionsBI, "BIF", Nothing)},
   {"CV", New Country("CPV", "Cabo Verde", "132", RegionsCV.IsoRegionsCV, "CVE", Nothing)},
   {"KH", New Country("KHM", "Cambodia", "116", RegionsKH.IsoRegionsKH, "KHR", Nothing)},
   {"CM", New Country("CMR", "Cameroon", "120", RegionsCM.IsoRegionsCM, "XAF", Nothing)},
   {"CA", New Country("CAN", "Canada", "124", RegionsCA.IsoRegionsCA, "CAD", Nothing)},
   {"KY", New Country("CYM", "Cayman Islands (the)", "136", "KYD", New List(Of String) From {"Cayman Islands"})},
   {"CF", New Country("CAF", "the Central African Republic", "140", RegionsCF.IsoRegionsCF, "XAF", New List(Of String) From {"Central African Republic"})},
   {"TD", New Country("TCD", "Chad", "148", RegionsTD.IsoRegionsTD, "XAF", Nothing)},
   {"CL", New Country("CHL", "Chile", "152", RegionsCL.IsoRegionsCL, "CLP", Nothing)},
   {"CN", New Country("CHN", "China", "156", RegionsCN.IsoRegionsCN, "CNY", Nothing)},
   {"CX", New Country("CXR", "Christmas Island", "162", "AUD", Nothing)},
   {"CC", New Country("CCK", "Cocos (Keeling) Islands (the)", "166", "AUD", New List(Of String) From {"Cocos Island"})},
   {"CO", New Country("COL", "Colombia", "170", RegionsCO.IsoRegionsCO, "COP", Nothing)},
   {"KM", New Country("COM", "the Union of the Comoros", "174", RegionsKM.IsoRegionsKM, "KMF", New List(Of String) From {"Comoros", "Comoros Islands", "Union of the Comoros"})},
   {"CD", New Country("COD", "the Democratic Republic of the Congo", "180", RegionsCD.IsoRegionsCD, "CDF", New List(Of String) From {"Democratic Republic of Congo", "Democratic Republic of the Congo", "Congo-Kinshasa"})},
   {"CG", New Country("COG", "the Republic of the Congo", "178", RegionsCG.IsoRegionsCG, "XAF", New List(Of String) From {"Republic of Congo", "Republic of the Congo", "Congo-Brazzaville"})},
   {"CK", New Country("COK", "Cook Islands (the)", "184", "NZD", New List(Of String) From {"Cook Islands"})},
   {"CR", New Country("CRI", "Costa Rica", "188", RegionsCR.IsoRegionsCR, "CRC", Nothing)},
   {"HR", New Country("HRV", "Croatia", "191", RegionsHR.IsoRegionsHR, "HRK", Nothing)},
   {"CU", New Country("CUB", "Cuba", "192", RegionsCU.IsoRegionsCU, "CUP", Nothing)},
   {"CW", New Country("CUW", "Curacao", "531", "ANG", Nothing)},
   {"CY", New Country("CYP", "Cyprus", "196", RegionsCY.IsoRegionsCY, "EUR", Nothing)},
   {"CZ", New Country("CZE", "Czechia", "203", RegionsCZ.IsoRegionsCZ, "CZK", New List(Of String) From {"Czech Republic"})},
   {"CI", New Country("CIV", "Côte d'Ivoire", "384", RegionsCI.IsoRegionsCI, "XOF", New List(Of String) From {"Ivory Coast"})},
   {"DK", New Country("DNK", "Denmark", "208", RegionsDK.IsoRegionsDK, "DKK", Nothing)},
   {"DJ", New Country("DJI", "Djibouti", "262", RegionsDJ.IsoRegionsDJ, "DJF", Nothing)},
   {"DM", New Country("DMA", "Dominica", "212", RegionsDM.IsoRegionsDM, "XCD", Nothing)},
   {"DO", New Country("DOM", "the Dominican Republic", "214", RegionsDO.IsoRegionsDO, "DOP", New List(Of String) From {"Dominican Republic"})},
   {"EC", New Country("ECU", "Ecuador", "218", RegionsEC.IsoRegionsEC, "USD", Nothing)},
   {"EG", New Country("EGY", "Egypt", "818", RegionsEG.IsoRegionsEG, "EGP", Nothing)},
   {"SV", New Country("SLV", "El Salvador", "222", RegionsSV.IsoRegionsSV, "SVC", Nothing)},
   {"GQ", New Country("GNQ", "Equatorial Guinea", "226", RegionsGQ.IsoRegionsGQ, "XAF", Nothing)},
   {"ER", New Country("ERI", "Eritrea", "232", RegionsER.IsoRegionsER, "ERN", Nothing)},
   {"EE", New Country("EST", "Estonia", "233", RegionsEE.IsoRegionsEE, "EUR", Nothing)},
   {"SZ", New Country("SWZ", "Eswatini", "748", RegionsSZ.IsoRegionsSZ, "SZL", New List(Of String) From {"Swaziland"})},
   {"ET", New Country("ETH", "Ethiopia", "231", RegionsET.IsoRegionsET, "ETB", Nothing)},
   {"FK", New Country("FLK", "Falkland Islands (the) [Malvinas]", "238", "FKP", New List(Of String) From {"Falkland Islands", "Las Malvinas", "Islas Malvinas"})},
   {"FO", New Country("FRO", "Faroe Islands (the)", "234", "DKK", New List(Of String) From {"Faroe Islands"})},
   {"FJ", New Country("FJI", "Fiji", "242", RegionsFJ.IsoRegionsFJ, "FJD", Nothing)},
   {"FI", New Country("FIN", "Finland", "246", RegionsFI.IsoRegionsFI, "EUR", Nothing)},
   {"FR", New Country("FRA", "France", "250", RegionsFR.IsoRegionsFR, "EUR", Nothing)},
   {"GF", New Country("GUF", "French Guiana", "254", "EUR", Nothing)},
   {"PF", New Country("PYF", "French Polynesia", "258", "XPF", Nothing)},
   {"TF", New Country("ATF", "French Southern Territories (the)", "260", "EUR", New List(Of String) From {"French Southern Territories", "French Southern and Antarctic Lands"})},
   {"GA", New Country("GAB", "Gabon", "266", RegionsGA.IsoRegionsGA, "XAF", Nothing)},
   {"GM", New Country("GMB", "the Republic of the Gambia", "270", RegionsGM.IsoRegionsGM, "GMD", New List(Of String) From {"Republic of Gambia", "Gambia", "The Gambia"})},
   {"GE", New Country("GEO", "Georgia", "268", RegionsGE.IsoRegionsGE, "GEL", Nothing)},
   {"DE", New Country("DEU", "Germany", "276", RegionsDE.IsoRegionsDE, "EUR", Nothing)},
   {"GH", New Country("GHA", "Ghana", "288", RegionsGH.IsoRegionsGH, "GHS", Nothing)},
   {"GI", New Country("GIB", "Gibraltar", "292", "GIP", Nothing)},
   {"GR", New Country("GRC", "Greece", "300", RegionsGR.IsoRegionsGR, "EUR", Nothing)},
   {"GL", New Country("GRL", "Greenland", "304", RegionsGL.IsoRegionsGL, "DKK", Nothing)},
   {"GD", New Country("GRD", "Grenada", "308", RegionsGD.IsoRegionsGD, "XCD", Nothing)},
   {"GP", New Country("GLP", "Guadeloupe", "312", "EUR", Nothing)},
   {"GU", New Country("GUM", "Guam", "316", "USD", Nothing)},
   {"GT", New Country("GTM", "Guatemala", "320", RegionsGT.IsoRegionsGT, "GTQ", Nothing)},
   {"GG", New Country("GGY", "Guernsey", "831", "GBP", Nothing)},
   {"GN", New Country("GIN", "Guinea", "324", RegionsGN.IsoRegionsGN, "GNF", Nothing)},
   {"GW", New Country("GNB", "Guinea-Bissau", "624", RegionsGW.IsoRegionsGW, "XOF", Nothing)},
   {"GY", New Country("GUY", "Guyana", "328", RegionsGY.IsoRegionsGY, "GYD", Nothing)},
   {"HT", New Country("HTI", "Haiti", "332", RegionsHT.IsoRegionsHT, "HTG", Nothing)},
   {"HM", New Country("HMD", "Heard Island and McDonald Islands", "334", "AUD", Nothing)},
   {"VA", New Country("VAT", "Holy See (the)", "336", "EUR", New List(Of String) From {"the Vatican", "Vatican City", "Vatican", "the Holy See"})},
   {"HN", New Country("HND", "Honduras", "340", "HNL", Nothing)},
   {"HK", New Country("HKG", "Hong Kong", "344", "HKD", Nothing)},
   {"HU", New Country("HUN", "Hungary", "348", RegionsHU.IsoRegionsHU, "HUF", Nothing)},
   {"IS", New Country("ISL", "Iceland", "352", RegionsIS.IsoRegionsIS, "ISK", Nothing)},
   {"IN", New Country("IND", "India", "356", RegionsIN.IsoRegionsIN, "INR", Nothing)},
   {"ID", New Country("IDN", "Indonesia", "360", RegionsID.IsoRegionsID, "IDR", Nothing)},
   {"IR", New Country("IRN", "the Islamic Republic of Iran", "364", RegionsIR.IsoRegionsIR, "IRR", New List(Of String) From {"Iran", "Islamic Republic of Iran"})},
   {"IQ", New Country("IRQ", "Iraq", "368", RegionsIQ.IsoRegionsIQ, "IQD", Nothing)},
   {"IE", New Country("IRL", "Ireland", "372", RegionsIE.IsoRegionsIE, "EUR", Nothing)},
   {"IM", New Country("IMN", "Isle of Man", "833", "GBP", Nothing)},
   {"IL", New Country("ISR", "Israel", "376", RegionsIL.IsoRegionsIL, "ILS", Nothing)},
   {"IT", New Country("ITA", "Italy", "380", RegionsIT.IsoRegionsIT, "EUR", Nothing)},
   {"JM", New Country("JAM", "Jamaica", "388", RegionsJM.IsoRegionsJM, "JMD", Nothing)},
   {"JP", New Country("JPN", "Japan", "392", RegionsJP.IsoRegionsJP, "JPY", Nothing)},
   {"JE", New Country("JEY", "Jersey", "832", "GBP", Nothing)},
   {"JO", New Country("JOR", "Jordan", "400", RegionsJO.IsoRegionsJO, "JOD", Nothing)},
   {"KZ", New Country("KAZ", "Kazakhstan", "398", RegionsKZ.IsoRegionsKZ, "KZT", Nothing)},
   {"KE", New Country("KEN", "Kenya", "404", RegionsKE.IsoRegionsKE, "KES", Nothing)},
   {"KI", New Country("KIR", "Kiribati", "296", RegionsKI.IsoRegionsKI, "AUD", Nothing)},
   {"KP", New Country("PRK", "the Democratic People's Republic of Korea", "408", RegionsKP.IsoRegionsKP, "KPW", New List(Of String) From {"North Korea", "Democratic People's Republic of Korea"})},
   {"KR", New Country("KOR", "the Republic of Korea", "410", RegionsKR.IsoRegionsKR, "KRW", New List(Of String) From {"South Korea", "Republic of Korea"})},
   {"KW", New Country("KWT", "Kuwait", "414", RegionsKW.IsoRegionsKW, "KWD", Nothing)},
   {"KG", New Country("KGZ", "Kyrgyzstan", "417", RegionsKG.IsoRegionsKG, "KGS", Nothing)},
   {"LA", New Country("LAO", "the Lao People's Democratic Republic", "418", RegionsLA.IsoRegionsLA, "LAK", New List(Of String) From {"Laos", "Lao People's Democratic Republic"})},
   {"LV", New Country("LVA", "Latvia", "428", RegionsLV.IsoRegionsLV, "EUR", Nothing)},
   {"LB", New Country("LBN", "Lebanon", "422", RegionsLB.IsoRegionsLB, "LBP", Nothing)},
   {"LS", New Country("LSO", "Lesotho", "426", RegionsLS.IsoRegionsLS, "LSL", Nothing)},
   {"LR", New Country("LBR", "Liberia", "430", RegionsLR.IsoRegionsLR, "LRD", Nothing)},
   {"LY", New Country("LBY", "Libya", "434", RegionsLY.IsoRegionsLY, "LYD", Nothing)},
   {"LI", New Country("LIE", "Liechtenstein", "438", RegionsLI.IsoRegionsLI, "CHF", Nothing)},
   {"LT", New Country("LTU", "Lithuania", "440", RegionsLT.IsoRegionsLT, "EUR", Nothing)},
   {"LU", New Country("LUX", "Luxembourg", "442", RegionsLU.IsoRegionsLU, "EUR", Nothing)},
   {"MO", New Country("MAC", "Macao", "446", "MOP", Nothing)},
   {"MG", New Country("MDG", "Madagascar", "450", RegionsMG.IsoRegionsMG, "MGA", Nothing)},
   {"MW", New Country("MWI", "Malawi", "454", RegionsMW.IsoRegionsMW, "MWK", Nothing)},
   {"MY", New Country("MYS", "Malaysia", "458", RegionsMY.IsoRegionsMY, "MYR", Nothing)},
   {"MV", New Country("MDV", "Maldives", "462", RegionsMV.IsoRegionsMV, "MVR", Nothing)},
   {"ML", New Country("MLI", "Mali", "466", RegionsML.IsoRegionsML, "XOF", Nothing)},
   {"MT", New Country("MLT", "Malta", "470", RegionsMT.IsoRegionsMT, "EUR", Nothing)},
   {"MH", New Country("MHL", "the Republic of the Marshall Islands", "584", RegionsMH.IsoRegionsMH, "USD", New List(Of String) From {"Marshall Islands", "Republic of the Marshall Islands"})},
   {"MQ", New Country("MTQ", "Martinique", "474", "EUR", Nothing)},
   {"MR", New Country("MRT", "Mauritania", "478", RegionsMR.IsoRegionsMR, "MRU", Nothing)},
   {"MU", New Country("MUS", "Mauritius", "480", RegionsMU.IsoRegionsMU, "MUR", Nothing)},
   {"YT", New Country("MYT", "Mayotte", "175", "EUR", Nothing)},
   {"MX", New Country("MEX", "Mexico", "484", RegionsMX.IsoRegionsMX, "MXP", Nothing)},
   {"FM", New Country("FSM", "the Federated States of Micronesia", "583", RegionsFM.IsoRegionsFM, "USD", New List(Of String) From {"Federated States of Micronesia", "Micronesia"})},
   {"MD", New Country("MDA", "the Republic of Moldova", "498", RegionsMD.IsoRegionsMD, "MDL", New List(Of String) From {"Republic of Moldova", "Moldova"})},
   {"MC", New Country("MCO", "Monaco", "492", RegionsMC.IsoRegionsMC, "EUR", Nothing)},
   {"MN", New Country("MNG", "Mongolia", "496", RegionsMN.IsoRegionsMN, "MNT", Nothing)},
   {"ME", New Country("MNE", "Montenegro", "499", RegionsME.IsoRegionsME, "EUR", Nothing)},
   {"MS", New Country("MSR", "Montserrat", "500", "XCD", Nothing)},
   {"MA", New Country("MAR", "Morocco", "504", RegionsMA.IsoRegionsMA, "MAD", Nothing)},
   {"MZ", New Country("MOZ", "Mozambique", "508", RegionsMZ.IsoRegionsMZ, "MZM", Nothing)},
   {"MM", New Country("MMR", "Myanmar", "104", RegionsMM.IsoRegionsMM, "MMK", New List(Of String) From {"Burma"})},
   {"NA", New Country("NAM", "Namibia", "516", RegionsNA.IsoRegionsNA, "NAD", Nothing)},
   {"NP", New Country("NPL", "Nepal", "524", "NPR", Nothing)},
   {"NR", New Country("NRU", "Nauru", "520", RegionsNR.IsoRegionsNR, "AUD", Nothing)},
   {"NL", New Country("NLD", "the Kingdom of the Netherlands", "528", RegionsNL.IsoRegionsNL, "EUR", New List(Of String) From {"Netherlands", "Kingdom of the Netherlands"})},
   {"NC", New Country("NCL", "New Caledonia", "540", "XPF", Nothing)},
   {"NZ", New Country("NZL", "New Zealand", "554", RegionsNZ.IsoRegionsNZ, "NZD", Nothing)},
   {"NI", New Country("NIC", "Nicaragua", "558", RegionsNI.IsoRegionsNI, "NIO", Nothing)},
   {"NE", New Country("NER", "the Republic of the Niger", "562", RegionsNE.IsoRegionsNE, "XOF", New List(Of String) From {"Niger", "Republic of the Niger"})},
   {"NG", New Country("NGA", "Nigeria", "566", RegionsNG.IsoRegionsNG, "NGN", Nothing)},
   {"NU", New Country("NIU", "Niue", "570", "NZD", Nothing)},
   {"NF", New Country("NFK", "Norfolk Island", "574", "AUD", Nothing)},
   {"MK", New Country("MKD", "North Macedonia", "807", RegionsMK.IsoRegionsMK, "MKD", Nothing)},
   {"MP", New Country("MNP", "the Commonwealth of the Northern Mariana Islands", "580", "USD", New List(Of String) From {"Mariana Islands", "Commonwealth of the Northern Mariana Islands"})},
   {"NO", New Country("NOR", "Norway", "578", RegionsNO.IsoRegionsNO, "NOK", Nothing)},
   {"OM", New Country("OMN", "Oman", "512", RegionsOM.IsoRegionsOM, "OMR", Nothing)},
   {"PK", New Country("PAK", "Pakistan", "586", RegionsPK.IsoRegionsPK, "PKR", Nothing)},
   {"PW", New Country("PLW", "Palau", "585", RegionsPW.IsoRegionsPW, "USD", Nothing)},
   {"PS", New Country("PSE", "Palestine, State of", "275", RegionsPS.IsoRegionsPS)},
   {"PA", New Country("PAN", "Panama", "591", RegionsPA.IsoRegionsPA, "USD", Nothing)},
   {"PG", New Country("PNG", "Papua New Guinea", "598", RegionsPG.IsoRegionsPG, "PGK", Nothing)},
   {"PY", New Country("PRY", "Paraguay", "600", RegionsPY.IsoRegionsPY, "PYG", Nothing)},
   {"PE", New Country("PER", "Peru", "604", RegionsPE.IsoRegionsPE, "PEN", Nothing)},
   {"PH", New Country("PHL", "the Republic of the Philippines", "608", RegionsPH.IsoRegionsPH, "PHP", New List(Of String) From {"Philippines", "the Republic of the Philippines"})},
   {"PN", New Country("PCN", "Pitcairn", "612", "NZD", Nothing)},
   {"PL", New Country("POL", "Poland", "616", RegionsPL.IsoRegionsPL, "PLN", Nothing)},
   {"PT", New Country("PRT", "Portugal", "620", RegionsPT.IsoRegionsPT, "EUR", Nothing)},
   {"PR", New Country("PRI", "Puerto Rico", "630", "USD", Nothing)},
   {"QA", New Country("QAT", "Qatar", "634", RegionsQA.IsoRegionsQA, "QAR", Nothing)},
   {"RO", New Country("ROU", "Romania", "642", RegionsRO.IsoRegionsRO, "RON", Nothing)},
   {"RU", New Country("RUS", "the Russian Federation", "643", RegionsRU.IsoRegionsRU, "RUB", New List(Of String) From {"Rusia", "Russian Federation"})},
   {"RW", New Country("RWA", "Rwanda", "646", RegionsRW.IsoRegionsRW, "RWF", Nothing)},
   {"RE", New Country("REU", "Réunion", "638", "EUR", New List(Of String) From {"Reunion Island"})},
   {"BL", New Country("BLM", "Saint Barthélemy", "652", "EUR",  New List(Of String) From {"Saint Bartholomew"})},
   {"SH", New Country("SHN", "Saint Helena, Ascension and Tristan da Cunha", "654", RegionsSH.IsoRegionsSH, "SHP", Nothing)},
   {"KN", New Country("KNA", "Saint Kitts and Nevis", "659", RegionsKN.IsoRegionsKN, "XCD", Nothing)},
   {"LC", New Country("LCA", "Saint Lucia", "662", RegionsLC.IsoRegionsLC, "XCD", Nothing)},
   {"MF", New Country("MAF", "Saint Martin (French part)", "663", "EUR", Nothing)},
   {"PM", New Country("SPM", "Saint Pierre and Miquelon", "666", "EUR", Nothing)},
   {"VC", New Country("VCT", "Saint Vincent and the Grenadines", "670", RegionsVC.IsoRegionsVC, "XCD", Nothing)},
   {"WS", New Country("WSM", "Samoa", "882", RegionsWS.IsoRegionsWS, "WST", Nothing)},
   {"SM", New Country("SMR", "San Marino", "674", RegionsSM.IsoRegionsSM, "EUR", Nothing)},
   {"ST", New Country("STP", "Sao Tome and Principe", "678", RegionsST.IsoRegionsST, "STN", New List(Of String) From {"São Tomé and Príncipe", "Saint Thomas and Prince"})},
   {"SA", New Country("SAU", "Saudi Arabia", "682", RegionsSA.IsoRegionsSA, "SAR", Nothing)},
   {"SN", New Country("SEN", "Senegal", "686", RegionsSN.IsoRegionsSN, "XOF", Nothing)},
   {"RS", New Country("SRB", "Serbia", "688", RegionsRS.IsoRegionsRS, "RSD", Nothing)},
   {"SC", New Country("SYC", "Seychelles", "690", RegionsSC.IsoRegionsSC, "SCR", Nothing)},
   {"SL", New Country("SLE", "Sierra Leone", "694", RegionsSL.IsoRegionsSL, "SLL", Nothing)},
   {"SG", New Country("SGP", "Singapore", "702", RegionsSG.IsoRegionsSG, "SGD", Nothing)},
   {"SX", New Country("SXM", "Sint Maarten (Dutch part)", "534", "ANG", Nothing)},
   {"SK", New Country("SVK", "Slovakia", "703", RegionsSK.IsoRegionsSK, "EUR", Nothing)},
   {"SI", New Country("SVN", "Slovenia", "705", RegionsSI.IsoRegionsSI, "EUR", Nothing)},
   {"SB", New Country("SLB", "Solomon Islands", "090", RegionsSB.IsoRegionsSB, "SBD", Nothing)},
   {"SO", New Country("SOM", "Somalia", "706", RegionsSO.IsoRegionsSO, "SOS", Nothing)},
   {"ZA", New Country("ZAF", "South Africa", "710", RegionsZA.IsoRegionsZA, "ZAR", Nothing)},
   {"GS", New Country("SGS", "South Georgia and the South Sandwich Islands", "239")},
   {"SS", New Country("SSD", "South Sudan", "728", RegionsSS.IsoRegionsSS, "SSP", Nothing)},
   {"ES", New Country("ESP", "Spain", "724", RegionsES.IsoRegionsES, "EUR", Nothing)},
   {"LK", New Country("LKA", "Sri Lanka", "144", RegionsLK.IsoRegionsLK, "LKR", Nothing)},
   {"SD", New Country("SDN", "the Republic of the Sudan", "729", RegionsSD.IsoRegionsSD, "SDP", New List(Of String) From {"Republic of the Sudan", "Republic of Sudan"})},
   {"SR", New Country("SUR", "Suriname", "740", RegionsSR.IsoRegionsSR, "SRD", Nothing)},
   {"SJ", New Country("SJM", "Svalbard and Jan Mayen", "744", "NOK", Nothing)},
   {"SE", New Country("SWE", "Sweden", "752", RegionsSE.IsoRegionsSE, "SEK", Nothing)},
   {"CH", New Country("CHE", "Switzerland", "756", RegionsCH.IsoRegionsCH, "CHF", Nothing)},
   {"SY", New Country("SYR", "the Syrian Arab Republic", "760", RegionsSY.IsoRegionsSY, "SYP", New List(Of String) From {"Syrian Arab Republic", "Syria"})},
   {"TW", New Country("TWN", "Taiwan (Province of China)", "158", RegionsTW.IsoRegionsTW, "TWD", New List(Of String) From {"Taiwan"})},
   {"TJ", New Country("TJK", "Tajikistan", "762", RegionsTJ.IsoRegionsTJ, "TJS", Nothing)},
   {"TZ", New Country("TZA", "the United Republic of Tanzania", "834", RegionsTZ.IsoRegionsTZ, "TZS", New List(Of String) From {"United Republic of Tanzania", "Tanzania"})},
   {"TH", New Country("THA", "Thailand", "764", RegionsTH.IsoRegionsTH, "THB", Nothing)},
   {"TL", New Country("TLS", "Timor-Leste", "626", RegionsTL.IsoRegionsTL, "USD", New List(Of String) From {"East Timor"})},
   {"TG", New Country("TGO", "Togo", "768", RegionsTG.IsoRegionsTG, "XOF", Nothing)},
   {"TK", New Country("TKL", "Tokelau", "772", "NZD", Nothing)},
   {"TO", New Country("TON", "Tonga", "776", RegionsTO.IsoRegionsTO, "TOP", Nothing)},
   {"TT", New Country("TTO", "Trinidad and Tobago", "780", RegionsTT.IsoRegionsTT, "TTD", Nothing)},
   {"TN", New Country("TUN", "Tunisia", "788", RegionsTN.IsoRegionsTN, "TND", Nothing)},
   {"TR", New Country("TUR", "Turkey", "792", RegionsTR.IsoRegionsTR, "TRY", Nothing)},
   {"TM", New Country("TKM", "Turkmenistan", "795", RegionsTM.IsoRegionsTM, "TMT", Nothing)},
   {"TC", New Country("TCA", "Turks and Caicos Islands (the)", "796", "USD", New List(Of String) From {"Turks and Caicos Islands", "Turks and Caicos"})},
   {"TV", New Country("TUV", "Tuvalu", "798", RegionsTV.IsoRegionsTV, "AUD", Nothing)},
   {"UG", New Country("UGA", "Uganda", "800", RegionsUG.IsoRegionsUG, "UGX", Nothing)},
   {"UA", New Country("UKR", "Ukraine", "804", RegionsUA.IsoRegionsUA, "UAH", Nothing)},
   {"AE", New Country("ARE", "the United Arab Emirates", "784", RegionsAE.IsoRegionsAE, "AED", New List(Of String) From {"United Arab Emirates"})},
   {"GB", New Country("GBR", "the United Kingdom of Great Britain and Northern Ireland", "826", RegionsGB.IsoRegionsGB, "GBP", New List(Of String) From {"United Kingdom", "Great Britain", "Northern Ireland", "England", "U.K.", "U.K", "UK"})},
   {"UM", New Country("UMI", "United States Minor Outlying Islands (the)", "581", RegionsUM.IsoRegionsUM, "USD", New List(Of String) From {"United States Minor Outlying Islands"})},
   {"US", New Country("USA", "the United States of America", "840", RegionsUS.IsoRegionsUS, "USD", New List(Of String) From {"United States of America", "United States", "U.S.A", "U.S.", "U.S"})},
   {"UY", New Country("URY", "Uruguay", "858", RegionsUY.IsoRegionsUY, "UYU", Nothing)},
   {"UZ", New Country("UZB", "Uzbekistan", "860", RegionsUZ.IsoRegionsUZ, "UZS", Nothing)},
   {"VU", New Country("VUT", "Vanuatu", "548", RegionsVU.IsoRegionsVU, "VUV", Nothing)},
   {"VE", New Country("VEN", "the Bolivarian Republic of Venezuela", "862", RegionsVE.IsoRegionsVE, "VES", New List(Of String) From {"Venezuela","Bolivarian Republic of Venezuela"})},
   {"VN", New Country("VNM", "Viet Nam", "704", RegionsVN.IsoRegionsVN, "VND", New List(Of String) From {"Vietnam"})},
   {"VG", New Country("VGB", "Virgin Islands (British)", "092", "USD", New List(Of String) From {"British Virgin Islands"})},
   {"VI", New Country("VIR", "Virgin Islands (U.S.)", "850", "USD", New List(Of String) From {"Virgin Islands of the United States"})},
   {"WF", New Country("WLF", "Wallis and Futuna", "876", RegionsWF.IsoRegionsWF, "XPF", Nothing)},
   {"EH", New Country("ESH", "Western Sahara", "732", "MAD", Nothing)},
   {"YE", New Country("YEM", "Yemen", "887", RegionsYE.IsoRegionsYE, "YER", Nothing)},
   {"ZM", New Country("ZMB", "Zambia", "894", RegionsZM.IsoRegionsZM, "ZMW", Nothing)},
   {"ZW", New Country("ZWE", "Zimbabwe", "716", "ZWL", Nothing)}
  }

#End Region  'Private Members


#Region "PublicMethods"

  ''' <summary>
  ''' Returns the two-letter key of the single entry that the input identifies, or an empty string
  ''' when no stage finds exactly one match. The first stage with a single hit returns at once, so
  ''' later stages are consulted only after every earlier one has failed to decide. The input is not
  ''' trimmed, so " US" or "France " fails every stage.
  ''' </summary>
  Public Shared Function FindCountryCode(ByVal vsCountryToFind As String) As String
    Dim sResult As String = ""
    ' Upper-casing runs before the Try, so a Nothing argument throws NullReferenceException
    ' straight to the caller. This upper-cased copy feeds the alpha-3, name and alias stages,
    ' while the key stage below still uses the caller's original text.
    Dim sCountry As String = vsCountryToFind.ToUpperInvariant()
    Dim oFoundRecs As IEnumerable(Of KeyValuePair(Of String, Country)) = Nothing

    Try

      'First check to see if the string is an Iso2 code
      If IsoCountryCodes.ContainsKey(vsCountryToFind) Then
        sResult = vsCountryToFind  'it is an Iso2 code
      Else
        'Not an iso2 code, so try to see if it's an Iso Alpha 3 code
        oFoundRecs = IsoCountryCodes.Where(Function(kvp) kvp.Value.IsoAlpha3Code.ToUpperInvariant = sCountry)
        ' Where is lazy: Count runs the filter over every entry, and First runs it again from the
        ' start, so each stage costs a full pass over the table. Requiring a count of exactly one
        ' means that text matching two entries is not resolved by this stage and falls through to
        ' the next stage instead of picking one.
        If oFoundRecs IsNot Nothing AndAlso oFoundRecs.Count = 1 Then
          Return oFoundRecs.First().Key
        End If

        'Not an iso Alpha code, so try to see if its a country name
        oFoundRecs = Nothing
        ' Names are compared after an invariant ToUpper and must match the whole stored
        ' name, including a leading "the" or a trailing "(the)". "Bahamas" fails here and is found
        ' through the aliases instead.
        oFoundRecs = IsoCountryCodes.Where(Function(kvp) kvp.Value.CountryName.ToUpperInvariant = sCountry)
        ' The name stage is reached only when the alpha-3 stage found no single match. Any text
        ' that equals one entry's upper-cased alpha-3 code is therefore resolved as that code,
        ' even if it also equals some entry's name.
        If oFoundRecs IsNot Nothing AndAlso oFoundRecs.Count = 1 Then
          Return oFoundRecs.First().Key
        End If

        'Not a country name, so try to see if it matches an alias
        oFoundRecs = Nothing
        ' Aliases use an ordinal case-insensitive compare, unlike the invariant ToUpper
        ' used for names. Entries whose Aliases is Nothing are skipped. A name match above always
        ' wins over an alias match here.
        oFoundRecs = IsoCountryCodes.Where(Function(kvp) (kvp.Value.Aliases IsNot Nothing AndAlso kvp.Value.Aliases.Contains(sCountry, StringComparer.OrdinalIgnoreCase)))
        ' This is the last stage. If the same alias were listed under two entries, Count would be
        ' 2, and the method would end with the empty string, because nothing follows.
        If oFoundRecs IsNot Nothing AndAlso oFoundRecs.Count = 1 Then
          Return oFoundRecs.First().Key
        End If

        'We have searched and did not find a matching country, so return the empty string.

      End If

    Catch ex As Exception
      ' Errors are not turned into a "not found" result; the exception is rethrown. Callers must
      ' therefore tell an empty string (no single match) apart from a thrown exception (the lookup
      ' itself failed).
      sResult = ""
      Throw ex
    End Try
    ' Reached with the key itself only from the key stage, and with the empty string after all
    ' four stages failed to find a single match.
    Return sResult

  End Function

  ''' <summary>
  ''' Runs the same search as the one-argument overload and also hands back the matched Country
  ''' through voCountryData. That output is set to Nothing before the search, so a caller never sees
  ''' a value left over from an earlier call when nothing matches.
  ''' </summary>
  Public Shared Function FindCountryCode(ByVal vsCountryToFind As String, ByRef voCountryData As Country) _
   As String
    Dim sResult As String = ""
    voCountryData = Nothing
    Try
      sResult = CountryUtilities.FindCountryCode(vsCountryToFind)
      ' Every non-empty code from FindCountryCode is either text that ContainsKey accepted or the
      ' Key of a table entry, so Item cannot miss here. An empty result skips the lookup and
      ' leaves voCountryData as Nothing.
      If Not String.IsNullOrWhiteSpace(sResult) Then voCountryData = CountryUtilities.IsoCountryCodes.Item(sResult)
    Catch ex As Exception
      ' Because voCountryData is ByRef, clearing it before the rethrow means a caller that catches
      ' the exception finds Nothing in its variable rather than a partial result.
      sResult = ""
      voCountryData = Nothing
      Throw ex
    End Try
    Return sResult
  End Function

  ''' <summary>
  ''' Resolves a region inside one country, named by its exact two-letter key. It tries the region
  ''' table's key, then each Region's IsoRegionCode, then each RegionName, and each stage accepts
  ''' only a single match. It returns an empty string when the country key is unknown, when that
  ''' country's IsoRegions is Nothing, or when no stage decides. A country name or alpha-3 code is
  ''' not accepted here; resolve it with FindCountryCode first.
  ''' </summary>
  Public Shared Function FindRegionCode(ByVal vsRegionName As String, ByVal vsCountryCode As String) As String
    Dim sResult As String = ""
    ' As in FindCountryCode, a Nothing region name throws here, outside the Try. The upper-cased
    ' copy serves only the IsoRegionCode and RegionName stages; the key stage uses the raw text.
    Dim sRegionName As String = vsRegionName.ToUpperInvariant()
    Dim oCountry As Country = Nothing
    Dim oFoundRecs As IEnumerable(Of KeyValuePair(Of String, Region)) = Nothing

    Try

      'First see if the vsCountryCode is a key to a Country object in the IsoCountryCodes dictionary
      If CountryUtilities.IsoCountryCodes.TryGetValue(vsCountryCode, oCountry) Then
        If oCountry.IsoRegions IsNot Nothing Then
          'The country was found. Since some countries don't have ISO prescribed regions, see if the region dictionary is nothing
          'Country is in dictionary. Is the vsRegionName an Iso Region Code?
          If oCountry.IsoRegions.ContainsKey(vsRegionName) Then
            'Yes, vsRegionName is the Iso Region Code.
            Return vsRegionName
          Else
            'No, the vsRegionName is not an Iso Regioncode.  See if the region name matches an IsoRegionCode
            oFoundRecs = oCountry.IsoRegions.Where(Function(kvp) kvp.Value.IsoRegionCode.ToUpperInvariant() = sRegionName)
            ' If two regions of the same country shared an upper-cased IsoRegionCode, the count
            ' would be 2. The input would then fall through to the name stage rather than this
            ' stage choosing one of them.
            If oFoundRecs IsNot Nothing AndAlso oFoundRecs.Count = 1 Then
              Return oFoundRecs.First().Key
            End If

            'Not an Iso Regioncode or toponymic regionname?  See if it matches a toponym
            oFoundRecs = oCountry.IsoRegions.Where(Function(kvp) kvp.Value.RegionName.ToUpperInvariant = sRegionName)
            ' A region name must match whole after upper-casing. A name carried by two regions of
            ' the same country therefore resolves to nothing, and the method ends with the empty
            ' string.
            If oFoundRecs IsNot Nothing AndAlso oFoundRecs.Count = 1 Then
              Return oFoundRecs.First().Key
            End If

            'We have searched and did not find a matching region, so return the empty string.

          End If
        End If
      End If

    Catch ex As Exception
      sResult = ""
      Throw ex
    End Try
    ' Every path that does not return a match from inside the Try arrives here with the empty
    ' string. That includes an unknown country key and a country whose IsoRegions is Nothing.
    Return sResult

  End Function

  ''' <summary>
  ''' Wraps FindRegionCode and also returns the Region object for the matched key. voRegionData is
  ''' set to Nothing up front, so a failed search leaves the caller's variable empty instead of
  ''' holding an older value.
  ''' </summary>
  Public Shared Function FindRegionCode(ByVal vsRegionName As String, ByVal vsCountryCode As String, _
 ByRef voRegionData As Region) As String
    Dim sResult As String = ""
    Dim oCountry As Country = Nothing
    voRegionData = Nothing
    Try
      sResult = CountryUtilities.FindRegionCode(vsRegionName, vsCountryCode)
      If Not String.IsNullOrWhiteSpace(sResult) Then
        ' The country is fetched a second time because FindRegionCode keeps its Country in a
        ' local. This lookup succeeds whenever the inner call returned a non-empty code, since
        ' that only happens after the same TryGetValue succeeded and IsoRegions was not Nothing.
        If CountryUtilities.IsoCountryCodes.TryGetValue(vsCountryCode, oCountry) Then
          ' The code came from this same IsoRegions dictionary, either as text that ContainsKey
          ' accepted or as an entry's Key, so the indexer finds it and does not throw
          ' KeyNotFoundException.
          voRegionData = oCountry.IsoRegions(sResult)
        End If
      End If
    Catch ex As Exception
      ' Both outputs are cleared before the rethrow, so a caller that catches the exception never
      ' holds a Region paired with an empty code.
      sResult = ""
      voRegionData = Nothing
      Throw ex
    End Try
    Return sResult
  End Function

  ''' <summary>
  ''' Searches every country for a region matching vsRegionName and reports the first hit through
  ''' the two ByRef strings; it returns True only in that case. Countries are visited in the
  ''' dictionary's enumeration order, so text that several countries accept resolves to whichever
  ''' country comes first. A miss runs the full FindRegionCode search against every country, that
  ''' is, up to two passes over each country's region table.
  ''' </summary>
  Public Shared Function FindRegionAndCountryCode(ByVal vsRegionName As String, ByRef vsRegionCode As String, ByRef vsCountryCode As String) As Boolean

    Dim bResult As Boolean = False
    Dim oCountry As New KeyValuePair(Of String, Country)

    ' Both outputs are cleared first, so a False result always comes with empty strings.
    ' vsRegionCode is overwritten on each iteration, and when no country matches, the last call
    ' leaves it as the empty string.
    vsRegionCode = ""
    vsCountryCode = ""

    Try

      For Each oCountry In IsoCountryCodes
        ' A Nothing region name makes FindRegionCode throw on the first iteration. The exception
        ' passes through the catch below and reaches the caller. Countries with no region table
        ' return the empty string here, and the loop moves on.
        vsRegionCode = FindRegionCode(vsRegionName, oCountry.Key)

        If Not String.IsNullOrWhiteSpace(vsRegionCode) Then
          ' Exiting at once keeps the pair consistent: vsRegionCode is a key of this country's
          ' region table, and later countries cannot overwrite it.
          vsCountryCode = oCountry.Key
          bResult = True
          Exit For
        End If

      Next

    Catch ex As Exception
      ' Only bResult is reset here. The ByRef strings are still empty at this point, because the
      ' loop leaves on its first match and every earlier iteration wrote an empty region code.
      bResult = False
      Throw ex
    End Try
    Return bResult

  End Function

  ''' <summary>
  ''' Returns the region keys of one country, in the order its IsoRegions dictionary enumerates
  ''' them. The result is Nothing, not an empty list, when the code is not an exact key or the
  ''' country's IsoRegions is Nothing. An empty IsoRegions gives an empty list. The list is freshly
  ''' built from the keys, so callers may change it without touching the shared table.
  ''' </summary>
  Public Shared Function FindAllRegionsOfCountry(ByVal vsCountryCode As String) As List(Of String)

    Dim oRegions As List(Of String) = Nothing
    Dim oCountry As Country = Nothing
    Dim oRegion As New KeyValuePair(Of String, Region)
    Try

      'First see if the vsCountryCode is a key to a Country object in the IsoCountryCodes dictionary
      If CountryUtilities.IsoCountryCodes.TryGetValue(vsCountryCode, oCountry) Then
        If oCountry.IsoRegions IsNot Nothing Then
          'The country was found. Since some countries don't have ISO prescribed regions, see if the region dictionary is nothing

          oRegions = New List(Of String)

          ' Copies keys rather than Region objects. Callers that need the details pass each key
          ' back through the ByRef overload of FindRegionCode, together with the same country
          ' code.
          For Each oRegion In oCountry.IsoRegions
            oRegions.Add(oRegion.Key)
          Next

        End If
      End If
    Catch ex As Exception
      ' The list is dropped before the rethrow. A caller that catches the exception gets no
      ' partial list, because the assignment to the return value never happens.
      oRegions = Nothing
      Throw ex
    End Try
    Return oRegions
  End Function

  ''' <summary>
  ''' Accepts any text FindCountryCode does (key, alpha-3 code, name or alias) and returns that
  ''' country's IsoCurrencyCode. When no country matches, FindCountryCode has already left sResult
  ''' empty, and that empty string is returned unchanged.
  ''' </summary>
  Public Shared Function FindCurrencyOfCountry(ByVal vsCountryCodeOrName As String) As String
    Dim sResult As String = ""
    Dim oCountry As Country = Nothing
    Try
      ' The ByRef overload returns the Country together with its key, so no second dictionary
      ' lookup is needed to read the currency.
      sResult = CountryUtilities.FindCountryCode(vsCountryCodeOrName, oCountry)
      ' And does not short-circuit, so both tests are always evaluated; neither can throw, so the
      ' result is the same as with AndAlso.
      If Not String.IsNullOrWhiteSpace(sResult) And oCountry IsNot Nothing Then
        ' The country key in sResult is replaced by the currency. The caller receives only the
        ' currency, and the return value does not show which country matched.
        sResult = oCountry.IsoCurrencyCode
      End If
    Catch ex As Exception
      ' A failure during the lookup surfaces as the rethrown exception, never as an empty currency
      ' string. An empty return therefore always means that no single country matched.
      sResult = ""
      Throw ex
    End Try
    Return sResult
  End Function

#End Region  'Public Methods


End Class
