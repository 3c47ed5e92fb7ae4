Public Class CountryLookupTests

    <Fact>
    Public Sub FindsCountryFromCodeNameOrAlias()
        Dim oCountry As Country = Nothing
        Assert.Equal("US", CountryUtilities.FindCountryCode("US"))
        Assert.Equal("DE", CountryUtilities.FindCountryCode("deu"))
        Assert.Equal("NO", CountryUtilities.FindCountryCode("Norway", oCountry))
        Assert.Equal("NOR", oCountry.IsoAlpha3Code)
        Assert.Equal("PH", CountryUtilities.FindCountryCode("philippines"))
        Assert.Equal("NOK", CountryUtilities.FindCurrencyOfCountry("Norway"))
    End Sub

    <Fact>
    Public Sub PalestineHasRegionsAndNoCurrency()
        Dim oCountry As Country = Nothing
        Assert.Equal("PS", CountryUtilities.FindCountryCode("PSE", oCountry))
        Assert.NotNull(oCountry.IsoRegions)
        Assert.Equal("", CountryUtilities.FindCurrencyOfCountry("PS"))
    End Sub

    <Fact>
    Public Sub UnknownOrLowerCaseAlpha2CodeIsNotFound()
        Dim oCountry As New Country()
        Assert.Equal("", CountryUtilities.FindCountryCode("Atlantis", oCountry))
        Assert.Null(oCountry)
        Assert.Equal("", CountryUtilities.FindCountryCode("us"))
        Assert.Throws(Of NullReferenceException)(Function() CountryUtilities.FindCountryCode(Nothing))
    End Sub

End Class
