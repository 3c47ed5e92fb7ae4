''' <summary>
''' A container for information about a currency, as defined by ISO 4217.  
''' See http://www.currency-iso.org/en/home/tables/table-a1.html for more information.
''' </summary>
Public Class Currency
  ''' <summary>
  ''' The lookup upper-cases this name with ToUpperInvariant for both its exact and substring
  ''' passes, so a Currency whose name is Nothing would raise NullReferenceException inside
  ''' FindCurrencyCode.
  ''' </summary>
  Public ReadOnly Property CurrencyName As String
  ''' <summary>
  ''' Held as text so leading zeros survive, as in "008" for Lek. The lookup never reads this value,
  ''' so it cannot be used to find a code.
  ''' </summary>
  Public ReadOnly Property NumericCode As String
  ''' <summary>
  ''' Nothing for every entry in the shared table, because none of them passes a list. Only the
  ''' blank constructor guarantees an empty list, so callers must check for Nothing before
  ''' enumerating.
  ''' </summary>
  Public ReadOnly Property IsoCountryCodes As List(Of String)


  ''' <summary>
  ''' Instantiates the Currency with the newly beheld values.
  ''' </summary>
  ''' <param name="vsName">The name of the currency.</param>
  ''' <param name="vsNumericCode">The unique numeric identifier of the currency.</param>
  ''' <param name="voCountryCodes">The list of all ISO countries that use this currency.  Often nothing.</param>
  Public Sub New(ByVal vsName As String, _
                 ByVal vsNumericCode As String, _
                 Optional ByVal voCountryCodes As List(Of String) = Nothing)
    ' Values are stored as given, with no checks. The list reference is kept as is, so the caller
    ' and this Currency share the same List object.
    _CurrencyName = vsName
    _NumericCode = vsNumericCode
    _IsoCountryCodes = voCountryCodes
  End Sub

  ''' <summary>
  ''' Instantiates a blank Currency.
  ''' </summary>
  Public Sub New()
    ' Empty strings and a new empty list mean that no property of a blank Currency is Nothing.
    _CurrencyName = ""
    _NumericCode = ""
    _IsoCountryCodes = New List(Of String)
  End Sub

End Class

''' <summary>
''' Given an ISO currency code, or a currency name or part of one, returns the ISO code.
''' </summary>
Public NotInheritable Class CurrencyUtilities
  ''' <summary>
  ''' Given an ISO currency code, or a currency name or part of one, returns the ISO code.
  ''' </summary>
  ''' <param name="vsCurrencyToFind">The full name, or code, of the currency to look for.</param>
  ''' <returns>The code of the currency.</returns>
  Public Shared Function FindCurrencyCode(ByVal vsCurrencyToFind As String) As String
    ' Stays empty unless one of the three passes finds exactly one currency, so "" is the
    ' not-found result.
    Dim sFound As String = ""
    Dim voIsoCodes As IEnumerable(Of KeyValuePair(Of String, Currency)) = Nothing
    ' The table's keys are uppercase three-letter codes and the Dictionary compares them
    ' case-sensitively, so upper-casing here makes "usd" match "USD". A Nothing argument throws at
    ' this line, before the Try block starts.
    Dim sToFind As String = vsCurrencyToFind.ToUpperInvariant()

    ' The passes run in order: key match, then whole-name match, then substring match. Each pass
    ' returns as soon as it finds exactly one currency.
    Try
      'If we have a direct match:
      If IsoCurrencyCodes.ContainsKey(sToFind) Then
        ' Direct code hit. For example, "eur" becomes "EUR", which is a key, so "EUR" is returned
        ' without scanning any names.
        sFound = sToFind
        Return sFound
      Else
        'Then try to find by currency
        voIsoCodes = IsoCurrencyCodes.Where(Function(x) (x.Value.CurrencyName.ToUpperInvariant = sToFind))
        ' Where is lazy and never returns Nothing, so Count walks the whole table and First walks
        ' it again. For example, "us dollar" becomes "US DOLLAR", which equals only USD's name and
        ' not "US Dollar (Next day)", so Count is 1.
        If voIsoCodes IsNot Nothing AndAlso voIsoCodes.Count = 1 Then
          ' With exactly one match, its key is the ISO code, so USD in the example above.
          sFound = voIsoCodes.First.Key
          Return sFound
        Else
          ' A whole-name test that matches no currency, or more than one, falls through to the
          ' looser substring test below.
          voIsoCodes = Nothing
          'Finally, try by string walk.
          voIsoCodes = IsoCurrencyCodes.Where(Function(x) (x.Value.CurrencyName.ToUpperInvariant.Contains(sToFind)))
          'If there's more than one found, we need to be more specific; otherwise, it was successful.
          If voIsoCodes IsNot Nothing AndAlso voIsoCodes.Count = 1 Then
            ' Reached only when the fragment occurs in exactly one name. For example, "Sterling"
            ' is found only in "POUND STERLING", so the result is GBP. "dollar" occurs in many
            ' names, so it returns "". An empty argument is contained in every name, so it also
            ' returns "".
            sFound = voIsoCodes.First.Key
            Return sFound
          End If
        End If
      End If

    Catch ex As Exception
      ' Any exception inside the Try block is passed on to the caller, so the caller gets no
      ' return value on failure.
      sFound = ""
      Throw ex
    End Try
    ' Reached only when a pass found zero or several matches, and then sFound still holds "".
    Return sFound
  End Function

  ''' <summary>
  ''' Given an ISO currency code, or a currency name or part of one, returns the ISO code.
  ''' </summary>
  ''' <param name="vsCurrencyToFind">The full name, or code, of the currency to look for.</param>
  ''' <param name="voCurrencyData">An object containing ISO info about the passed currency.</param>
  ''' <returns>The ISO code of the currency.</returns>
  Public Shared Function FindCurrencyCode(ByVal vsCurrencyToFind As String,
                                          ByRef voCurrencyData As Currency) As String
    ' Adds the matching Currency record to the code lookup by calling the one-argument overload
    ' and then reading the shared table.
    Dim sFound As String = ""
    ' Cleared first so that the caller's variable is Nothing whenever no currency is found.
    voCurrencyData = Nothing
    Try
      ' The code search is done entirely by the one-argument overload, with the same input rules,
      ' so a Nothing argument throws here.
      sFound = FindCurrencyCode(vsCurrencyToFind)
      ' Guards the Item lookup below, which would throw KeyNotFoundException for the "" not-found
      ' result.
      If Not String.IsNullOrWhiteSpace(sFound) Then
        ' Returns the same Currency object held in the shared table, not a copy, so every call for
        ' a code yields that one instance.
        voCurrencyData = IsoCurrencyCodes.Item(sFound)
      End If
    Catch ex As Exception
      sFound = ""
      ' On failure, the ByRef argument is reset as well before the exception propagates, so the
      ' caller never sees a partly filled result.
      voCurrencyData = Nothing
      Throw ex
    End Try
    Return sFound
  End Function

#Region "Constants"
  ''' <summary>
  ''' Shared table keyed by uppercase ISO 4217 code, built once when the class is first used and
  ''' only read afterwards. Adding a duplicate key to this initializer would throw ArgumentException
  ''' at that first use. Names should stay distinct, because both name passes accept only a single
  ''' match.
  ''' </summary>
  Private Shared IsoCurrencyCodes As New Dictionary(Of String, Currency) From { _
    {"AFN", New Currency("Afghani", "971")}, _
    {"EUR", New Currency("Euro", "978")}, _
    {"ALL", New Currency("Lek", "008")}, _
    {"DZD", New Currency("Algerian Dinar", "012")}, _
    {"USD", New Currency("US Dollar", "840")}, _
    {"AOA", New Currency("Kwanza", "973")}, _
    {"XCD", New Currency("East Caribbean Dollar", "951")}, _
    {"ARS", New Currency("Argentine Peso", "032")}, _
    {"AMD", New Currency("Armenian Dram", "051")}, _
    {"AWG", New Currency("Aruban Florin", "533")}, _
    {"AUD", New Currency("Australian Dollar", "036")}, _
    {"AZN", New Currency("Azerbaijan Manat", "944")}, _
    {"BSD", New Currency("Bahamian Dollar", "044")}, _
    {"BHD", New Currency("Bahraini Dinar", "048")}, _
    {"BDT", New Currency("Taka", "050")}, _
    {"BBD", New Currency("Barbados Dollar", "052")}, _
    {"BYN", New Currency("Belarusian Ruble", "933")}, _
    {"BZD", New Currency("Belize Dollar", "084")}, _
    {"XOF", New Currency("CFA Franc BCEAO", "952")}, _
    {"BMD", New Currency("Bermudian Dollar", "060")}, _
    {"INR", New Currency("Indian Rupee", "356")}, _
    {"BTN", New Currency("Ngultrum", "064")}, _
    {"BOB", New Currency("Boliviano", "068")}, _
    {"BOV", New Currency("Mvdol", "984")}, _
    {"BAM", New Currency("Convertible Mark", "977")}, _
    {"BWP", New Currency("Pula", "072")}, _
    {"NOK", New Currency("Norwegian Krone", "578")}, _
    {"BRL", New Currency("Brazilian Real", "986")}, _
    {"BND", New Currency("Brunei Dollar", "096")}, _
    {"BGN", New Currency("Bulgarian Lev", "975")}, _
    {"BIF", New Currency("Burundi Franc", "108")}, _
    {"CVE", New Currency("Cabo Verde Escudo", "132")}, _
    {"KHR", New Currency("Riel", "116")}, _
    {"XAF", New Currency("CFA Franc BEAC", "950")}, _
    {"CAD", New Currency("Canadian Dollar", "124")}, _
    {"KYD", New Currency("Cayman Islands Dollar", "136")}, _
    {"CLP", New Currency("Chilean Peso", "152")}, _
    {"CLF", New Currency("Unidad de Fomento", "990")}, _
    {"CNY", New Currency("Yuan Renminbi", "156")}, _
    {"COP", New Currency("Colombian Peso", "170")}, _
    {"COU", New Currency("Unidad de Valor Real", "970")}, _
    {"KMF", New Currency("Comorian Franc ", "174")}, _
    {"CDF", New Currency("Congolese Franc", "976")}, _
    {"NZD", New Currency("New Zealand Dollar", "554")}, _
    {"CRC", New Currency("Costa Rican Colon", "188")}, _
    {"HRK", New Currency("Kuna", "191")}, _
    {"CUP", New Currency("Cuban Peso", "192")}, _
    {"CUC", New Currency("Peso Convertible", "931")}, _
    {"ANG", New Currency("Netherlands Antillean Guilder", "532")}, _
    {"CZK", New Currency("Czech Koruna", "203")}, _
    {"DKK", New Currency("Danish Krone", "208")}, _
    {"DJF", New Currency("Djibouti Franc", "262")}, _
    {"DOP", New Currency("Dominican Peso", "214")}, _
    {"EGP", New Currency("Egyptian Pound", "818")}, _
    {"SVC", New Currency("El Salvador Colon", "222")}, _
    {"ERN", New Currency("Nakfa", "232")}, _
    {"SZL", New Currency("Lilangeni", "748")}, _
    {"ETB", New Currency("Ethiopian Birr", "230")}, _
    {"FKP", New Currency("Falkland Islands Pound", "238")}, _
    {"FJD", New Currency("Fiji Dollar", "242")}, _
    {"XPF", New Currency("CFP Franc", "953")}, _
    {"GMD", New Currency("Dalasi", "270")}, _
    {"GEL", New Currency("Lari", "981")}, _
    {"GHS", New Currency("Ghana Cedi", "936")}, _
    {"GIP", New Currency("Gibraltar Pound", "292")}, _
    {"GTQ", New Currency("Quetzal", "320")}, _
    {"GBP", New Currency("Pound Sterling", "826")}, _
    {"GNF", New Currency("Guinean Franc", "324")}, _
    {"GYD", New Currency("Guyana Dollar", "328")}, _
    {"HTG", New Currency("Gourde", "332")}, _
    {"HNL", New Currency("Lempira", "340")}, _
    {"HKD", New Currency("Hong Kong Dollar", "344")}, _
    {"HUF", New Currency("Forint", "348")}, _
    {"ISK", New Currency("Iceland Krona", "352")}, _
    {"IDR", New Currency("Rupiah", "360")}, _
    {"XDR", New Currency("SDR (Special Drawing Right)", "960")}, _
    {"IRR", New Currency("Iranian Rial", "364")}, _
    {"IQD", New Currency("Iraqi Dinar", "368")}, _
    {"ILS", New Currency("New Israeli Sheqel", "376")}, _
    {"JMD", New Currency("Jamaican Dollar", "388")}, _
    {"JPY", New Currency("Yen", "392")}, _
    {"JOD", New Currency("Jordanian Dinar", "400")}, _
    {"KZT", New Currency("Tenge", "398")}, _
    {"KES", New Currency("Kenyan Shilling", "404")}, _
    {"KPW", New Currency("North Korean Won", "408")}, _
    {"KRW", New Currency("Won", "410")}, _
    {"KWD", New Currency("Kuwaiti Dinar", "414")}, _
    {"KGS", New Currency("Som", "417")}, _
    {"LAK", New Currency("Lao Kip", "418")}, _
    {"LBP", New Currency("Lebanese Pound", "422")}, _
    {"LSL", New Currency("Loti", "426")}, _
    {"ZAR", New Currency("Rand", "710")}, _
    {"LRD", New Currency("Liberian Dollar", "430")}, _
    {"LYD", New Currency("Libyan Dinar", "434")}, _
    {"CHF", New Currency("Swiss Franc", "756")}, _
    {"MOP", New Currency("Pataca", "446")}, _
    {"MKD", New Currency("Denar", "807")}, _
    {"MGA", New Currency("Malagasy Ariary", "969")}, _
    {"MWK", New Currency("Malawi Kwacha", "454")}, _
    {"MYR", New Currency("Malaysian Ringgit", "458")}, _
    {"MVR", New Currency("Rufiyaa", "462")}, _
    {"MRU", New Currency("Ouguiya", "929")}, _
    {"MUR", New Currency("Mauritius Rupee", "480")}, _
    {"XUA", New Currency("ADB Unit of Account", "965")}, _
    {"MXN", New Currency("Mexican Peso", "484")}, _
    {"MXV", New Currency("Mexican Unidad de Inversion (UDI)", "979")}, _
    {"MDL", New Currency("Moldovan Leu", "498")}, _
    {"MNT", New Currency("Tugrik", "496")}, _
    {"MAD", New Currency("Moroccan Dirham", "504")}, _
    {"MZN", New Currency("Mozambique Metical", "943")}, _
    {"MMK", New Currency("Kyat", "104")}, _
    {"NAD", New Currency("Namibia Dollar", "516")}, _
    {"NPR", New Currency("Nepalese Rupee", "524")}, _
    {"NIO", New Currency("Cordoba Oro", "558")}, _
    {"NGN", New Currency("Naira", "566")}, _
    {"OMR", New Currency("Rial Omani", "512")}, _
    {"PKR", New Currency("Pakistan Rupee", "586")}, _
    {"PAB", New Currency("Balboa", "590")}, _
    {"PGK", New Currency("Kina", "598")}, _
    {"PYG", New Currency("Guarani", "600")}, _
    {"PEN", New Currency("Sol", "604")}, _
    {"PHP", New Currency("Philippine Peso", "608")}, _
    {"PLN", New Currency("Zloty", "985")}, _
    {"QAR", New Currency("Qatari Rial", "634")}, _
    {"RON", New Currency("Romanian Leu", "946")}, _
    {"RUB", New Currency("Russian Ruble", "643")}, _
    {"RWF", New Currency("Rwanda Franc", "646")}, _
    {"SHP", New Currency("Saint Helena Pound", "654")}, _
    {"WST", New Currency("Tala", "882")}, _
    {"STN", New Currency("Dobra", "930")}, _
    {"SAR", New Currency("Saudi Riyal", "682")}, _
    {"RSD", New Currency("Serbian Dinar", "941")}, _
    {"SCR", New Currency("Seychelles Rupee", "690")}, _
    {"SLL", New Currency("Leone", "694")}, _
    {"SGD", New Currency("Singapore Dollar", "702")}, _
    {"XSU", New Currency("Sucre", "994")}, _
    {"SBD", New Currency("Solomon Islands Dollar", "090")}, _
    {"SOS", New Currency("Somali Shilling", "706")}, _
    {"SSP", New Currency("South Sudanese Pound", "728")}, _
    {"LKR", New Currency("Sri Lanka Rupee", "144")}, _
    {"SDG", New Currency("Sudanese Pound", "938")}, _
    {"SRD", New Currency("Surinam Dollar", "968")}, _
    {"SEK", New Currency("Swedish Krona", "752")}, _
    {"CHE", New Currency("WIR Euro", "947")}, _
    {"CHW", New Currency("WIR Franc", "948")}, _
    {"SYP", New Currency("Syrian Pound", "760")}, _
    {"TWD", New Currency("New Taiwan Dollar", "901")}, _
    {"TJS", New Currency("Somoni", "972")}, _
    {"TZS", New Currency("Tanzanian Shilling", "834")}, _
    {"THB", New Currency("Baht", "764")}, _
    {"TOP", New Currency("Pa’anga", "776")}, _
    {"TTD", New Currency("Trinidad and Tobago Dollar", "780")}, _
    {"TND", New Currency("Tunisian Dinar", "788")}, _
    {"TRY", New Currency("Turkish Lira", "949")}, _
    {"TMT", New Currency("Turkmenistan New Manat", "934")}, _
    {"UGX", New Currency("Uganda Shilling", "800")}, _
    {"UAH", New Currency("Hryvnia", "980")}, _
    {"AED", New Currency("UAE Dirham", "784")}, _
    {"USN", New Currency("US Dollar (Next day)", "997")}, _
    {"UYU", New Currency("Peso Uruguayo", "858")}, _
    {"UYI", New Currency("Uruguay Peso en Unidades Indexadas (UI)", "940")}, _
    {"UYW", New Currency("Unidad Previsional", "927")}, _
    {"UZS", New Currency("Uzbekistan Sum", "860")}, _
    {"VUV", New Currency("Vatu", "548")}, _
    {"VES", New Currency("Bolívar Soberano", "928")}, _
    {"VND", New Currency("Dong", "704")}, _
    {"YER", New Currency("Yemeni Rial", "886")}, _
    {"ZMW", New Currency("Zambian Kwacha", "967")}, _
    {"ZWL", New Currency("Zimbabwe Dollar", "932")}, _
    {"XBA", New Currency("Bond Markets Unit European Composite Unit (EURCO)", "955")}, _
    {"XBB", New Currency("Bond Markets Unit European Monetary Unit (E.M.U.-6)", "956")}, _
    {"XBC", New Currency("Bond Markets Unit European Unit of Account 9 (E.U.A.-9)", "957")}, _
    {"XBD", New Currency("Bond Markets Unit European Unit of Account 17 (E.U.A.-17)", "958")}, _
    {"XTS", New Currency("Codes specifically reserved for testing purposes", "963")}, _
    {"XXX", New Currency("The codes assigned for transactions where no currency is involved", "999")}, _
    {"XAU", New Currency("Gold", "959")}, _
    {"XPD", New Currency("Palladium", "964")}, _
    {"XPT", New Currency("Platinum", "962")}, _
    {"XAG", New Currency("Silver", "961")} _
  }
#End Region
End Class
