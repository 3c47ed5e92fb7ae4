''' <summary>
''' Holds one country's codes, name, optional currency code, optional subdivision table and optional
''' aliases. Every property is read-only, so values are fixed once a constructor has written the
''' backing fields. The overloads differ only in which of regions, currency and aliases they accept.
''' Whatever is not passed ends up as an empty string for text, or Nothing for the two collections.
''' </summary>
Public Class Country
    Public ReadOnly Property IsoAlpha3Code As String
    Public ReadOnly Property CountryName As String
    Public ReadOnly Property NumericCode As String
    ''' <summary>
    ''' Nothing unless an overload taking voRegions supplied it, so test for Nothing before any
    ''' lookup.
    ''' </summary>
    Public ReadOnly Property IsoRegions As Dictionary(Of String, Region)
    Public ReadOnly Property IsoCurrencyCode As String
    ''' <summary>
    ''' Nothing when omitted, never an empty list; the caller's list is stored by reference, so
    ''' later changes to it show through here.
    ''' </summary>
    Public ReadOnly Property Aliases As List(Of String)

    ''' <summary>
    ''' Leaves every text property empty and both collections Nothing.
    ''' </summary>
    Public Sub New()
        _IsoAlpha3Code = ""
        _CountryName = ""
        _NumericCode = ""
        _IsoRegions = Nothing
        _IsoCurrencyCode = ""
        _Aliases = Nothing
    End Sub
    Public Sub New(ByVal vsIsoAlpha3Code As String, vsName As String, ByVal vsNumericCode As String)
        _IsoAlpha3Code = vsIsoAlpha3Code
        _CountryName = vsName
        _NumericCode = vsNumericCode
        _IsoRegions = Nothing
        _IsoCurrencyCode = ""
        _Aliases = Nothing
    End Sub
    Public Sub New(ByVal vsIsoAlpha3Code As String, vsName As String, ByVal vsNumericCode As String,
                   voRegions As Dictionary(Of String, Region), vsCurrencyCode As String, Optional ByVal voAliases As List(Of String) = Nothing)
        _IsoAlpha3Code = vsIsoAlpha3Code
        _CountryName = vsName
        _NumericCode = vsNumericCode
        _IsoRegions = voRegions
        _IsoCurrencyCode = vsCurrencyCode
        _Aliases = voAliases
    End Sub
    Public Sub New(ByVal vsIsoAlpha3Code As String, vsName As String, ByVal vsNumericCode As String,
                   voRegions As Dictionary(Of String, Region), Optional ByVal voAliases As List(Of String) = Nothing)
        _IsoAlpha3Code = vsIsoAlpha3Code
        _CountryName = vsName
        _NumericCode = vsNumericCode
        _IsoRegions = voRegions
        _Aliases = voAliases
        _IsoCurrencyCode = ""
    End Sub
    ''' <summary>
    ''' Four plain strings select this overload over the three-string one, and the fourth becomes
    ''' the currency code.
    ''' </summary>
    Public Sub New(ByVal vsIsoAlpha3Code As String, vsName As String, ByVal vsNumericCode As String,
                   vsCurrencyCode As String, Optional ByVal voAliases As List(Of String) = Nothing)
        _IsoAlpha3Code = vsIsoAlpha3Code
        _CountryName = vsName
        _NumericCode = vsNumericCode
        _IsoCurrencyCode = vsCurrencyCode
        _Aliases = voAliases
        _IsoRegions = Nothing
    End Sub
End Class
