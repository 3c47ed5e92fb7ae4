''' <summary>
''' Checks the lookups in CountryUtilities and CurrencyUtilities against codes, names and parts of
''' names. Results come back as codes and, through ByRef arguments, as the matched Country, Region
''' or Currency objects. Misses give an empty string and reset those ByRef outputs. The cases show
''' which inputs match in any letter case, which must be exact, and that matching still holds under
''' a Turkish culture.
''' </summary>
Public Class LookupTests

    <Fact>
    Public Sub FindsCountryFromCodeNameOrAlias()
        Dim oCountry As Country = Nothing
        Assert.Equal("US", CountryUtilities.FindCountryCode("US"))
        ' A lower-case alpha-3 code is found, while a lower-case alpha-2 code ("us" further down)
        ' is not.
        Assert.Equal("DE", CountryUtilities.FindCountryCode("deu"))
        ' The matched Country comes back through the second argument; here its alpha-3 code is
        ' NOR.
        Assert.Equal("NO", CountryUtilities.FindCountryCode("Norway", oCountry))
        Assert.Equal("NOR", oCountry.IsoAlpha3Code)
        Assert.Equal("PH", CountryUtilities.FindCountryCode("philippines"))
        ' FindCurrencyOfCountry accepts a country name as well as a code.
        Assert.Equal("NOK", CountryUtilities.FindCurrencyOfCountry("Norway"))
    End Sub

    <Fact>
    Public Sub PalestineHasRegionsAndNoCurrency()
        Dim oCountry As Country = Nothing
        Assert.Equal("PS", CountryUtilities.FindCountryCode("PSE", oCountry))
        Assert.NotNull(oCountry.IsoRegions)
        ' PS has a Country with regions but yields an empty currency code rather than failing.
        Assert.Equal("", CountryUtilities.FindCurrencyOfCountry("PS"))
    End Sub

    <Fact>
    Public Sub UnknownOrLowerCaseAlpha2CodeIsNotFound()
        ' Starts as a real object so the assertion shows that a miss resets the ByRef argument to
        ' Nothing.
        Dim oCountry As New Country()
        Assert.Equal("", CountryUtilities.FindCountryCode("Atlantis", oCountry))
        Assert.Null(oCountry)
        Assert.Equal("", CountryUtilities.FindCountryCode("us"))
        Assert.Equal("", CountryUtilities.FindCurrencyOfCountry("Atlantis"))
        ' A Nothing input raises NullReferenceException instead of returning an empty string.
        Assert.Throws(Of NullReferenceException)(Function() CountryUtilities.FindCountryCode(Nothing))
    End Sub

    <Fact>
    Public Sub FindsRegionsByCodeOrNameWithinACountry()
        Dim oRegion As Region = Nothing
        Dim sRegionCode As String = ""
        Dim sCountryCode As String = ""
        Assert.Equal("US-CA", CountryUtilities.FindRegionCode("US-CA", "US"))
        ' A bare subdivision part in lower case, "ca", is expanded to the full code within US.
        Assert.Equal("US-CA", CountryUtilities.FindRegionCode("ca", "US"))
        Assert.Equal("US-NY", CountryUtilities.FindRegionCode("new york", "US", oRegion))
        Assert.Equal("New York", oRegion.RegionName)
        ' Without a country, the region name is searched across countries, and both codes come
        ' back through the ByRef arguments.
        Assert.True(CountryUtilities.FindRegionAndCountryCode("Bayern", sRegionCode, sCountryCode))
        Assert.Equal("DE-BY", sRegionCode)
        Assert.Equal("DE", sCountryCode)
        Assert.Equal(57, CountryUtilities.FindAllRegionsOfCountry("US").Count)
    End Sub

    <Fact>
    Public Sub RegionMissesGiveEmptyOrNothing()
        Dim sRegionCode As String = "x"
        Dim sCountryCode As String = "x"
        Assert.Equal("", CountryUtilities.FindRegionCode("California", "DE"))
        ' The country argument must be an exact upper-case alpha-2 code, so "us" finds nothing.
        Assert.Equal("", CountryUtilities.FindRegionCode("CA", "us"))
        Assert.Equal("", CountryUtilities.FindRegionCode("Anything", "AQ"))
        ' Both outputs start as "x" so the assertion shows that a miss clears them to empty
        ' strings.
        Assert.False(CountryUtilities.FindRegionAndCountryCode("Nowhereland", sRegionCode, sCountryCode))
        Assert.Equal("", sRegionCode & sCountryCode)
        Assert.Null(CountryUtilities.FindAllRegionsOfCountry("AQ"))
        ' Regions are listed only by alpha-2 code. An alpha-3 code such as USA gives Nothing, as
        ' does a country without regions.
        Assert.Null(CountryUtilities.FindAllRegionsOfCountry("USA"))
    End Sub

    <Fact>
    Public Sub FindsCurrencyFromCodeNameOrPartOfName()
        Dim oCurrency As Currency = Nothing
        ' Currency codes match in any letter case.
        Assert.Equal("USD", CurrencyUtilities.FindCurrencyCode("usd"))
        Assert.Equal("EUR", CurrencyUtilities.FindCurrencyCode("Euro", oCurrency))
        Assert.Equal("978", oCurrency.NumericCode)
        ' Part of a name is enough: "bahamian" gives BSD.
        Assert.Equal("BSD", CurrencyUtilities.FindCurrencyCode("bahamian"))
        ' "Dollar" is part of more than one currency name, and the lookup gives "" and Nothing for
        ' it.
        Assert.Equal("", CurrencyUtilities.FindCurrencyCode("Dollar", oCurrency))
        Assert.Null(oCurrency)
    End Sub

    <Fact>
    Public Sub CodesWithAnIAreFoundUnderATurkishCulture()
        Dim oCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' Under tr-TR a lower-case i upper-cases to a dotted capital İ. These lookups of "inr",
        ' "ita" and "wi" therefore show that matching does not depend on the thread culture.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("tr-TR")
        Try
            Assert.Equal("INR", CurrencyUtilities.FindCurrencyCode("inr"))
            Assert.Equal("IT", CountryUtilities.FindCountryCode("ita"))
            Assert.Equal("US-WI", CountryUtilities.FindRegionCode("wi", "US"))
        Finally
            ' Restoring the culture in Finally keeps later tests on this thread unaffected even
            ' when an assertion fails.
            Threading.Thread.CurrentThread.CurrentCulture = oCulture
        End Try
    End Sub

End Class
