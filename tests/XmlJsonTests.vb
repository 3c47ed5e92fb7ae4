Imports System.Text

''' <summary>
''' A plain serializable type: public read-write properties and the implicit parameterless
''' constructor.
''' </summary>
Public Class Book
    Public Property Title As String
    Public Property Pages As Integer
    ''' <summary>
    ''' The tests never set Tags, so it stays Nothing, and the expected JSON has no Tags member.
    ''' </summary>
    Public Property Tags As List(Of String)
End Class

Public Class XmlJsonTests

    ''' <summary>
    ''' The schema requires Title and then Pages in that order, with Pages an xs:int. There is no
    ''' targetNamespace, so the elements carry no namespace.
    ''' </summary>
    Private Const BookXsd As String =
        "<xs:schema xmlns:xs=""http://www.w3.org/2001/XMLSchema"" elementFormDefault=""qualified"">" &
        "<xs:element name=""Book""><xs:complexType><xs:sequence>" &
        "<xs:element name=""Title"" type=""xs:string""/><xs:element name=""Pages"" type=""xs:int""/>" &
        "</xs:sequence></xs:complexType></xs:element></xs:schema>"

    Private Shared Function NewBook() As Book
        ' The ampersand in the title tests escaping in both formats.
        Return New Book With {.Title = "Cats & Dogs", .Pages = 12}
    End Function

    <Fact>
    Public Sub ObjectToXmlStringAndFileAndBack()
        Dim sXml As String = XMLUtilities.ParseObjectToString(NewBook())
        Assert.Contains("<Title>Cats &amp; Dogs</Title>", sXml)
        Assert.Equal(12, XMLUtilities.UnparseObjectFromString(Of Book)(sXml).Pages)

        ' The upper-case ".XML" shows that the extension check ignores case.
        Dim sFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".XML")
        XMLUtilities.ParseObjectToFile(NewBook(), sFile, Nothing, True)
        Assert.Equal("Cats & Dogs", XMLUtilities.UnparseObjectFromFile(Of Book)(sFile).Title)
        ' The file value comes back as the element's text, "12".
        Assert.Equal("12", XMLUtilities.GetValueFromXMLFile(sFile, "Pages"))
        ' A second write replaces the file instead of adding a second document to it.
        XMLUtilities.ParseObjectToFile(New Book With {.Title = "Again"}, sFile)
        Assert.Equal("Again", XMLUtilities.UnparseObjectFromFile(Of Book)(sFile).Title)
        File.Delete(sFile)

        ' Two types with one short name (List`1) each get their own serializer.
        Dim sWords As String = XMLUtilities.ParseObjectToString(New List(Of String) From {"a"})
        Dim sNumbers As String = XMLUtilities.ParseObjectToString(New List(Of Integer) From {7})
        Assert.Equal(7, XMLUtilities.UnparseObjectFromString(Of List(Of Integer))(sNumbers)(0))
        Assert.Equal("a", XMLUtilities.UnparseObjectFromString(Of List(Of String))(sWords)(0))
    End Sub

    <Fact>
    Public Sub FilesMustHaveTheXmlExtension()
        ' A ".txt" path must throw, and the file must not be created.
        Dim sFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        Assert.ThrowsAny(Of Exception)(Sub() XMLUtilities.ParseObjectToFile(NewBook(), sFile))
        Assert.False(File.Exists(sFile))
        Assert.ThrowsAny(Of Exception)(Function() XMLUtilities.UnparseObjectFromFile(Of Book)(sFile))
        Assert.ThrowsAny(Of Exception)(Function() XMLUtilities.GetValueFromXMLFile(sFile, "Pages"))
    End Sub

    <Fact>
    Public Sub ValueFromXmlAndIndenting()
        ' This returns the inner XML of the named element; an absent element gives "", and
        ' malformed XML throws.
        Assert.Equal("<b>x</b>", XMLUtilities.GetValueFromXMLString("<a><b>x</b></a>", "a"))
        Assert.Equal("", XMLUtilities.GetValueFromXMLString("<a><b>x</b></a>", "c"))
        Assert.ThrowsAny(Of Exception)(Function() XMLUtilities.GetValueFromXMLString("<a>", "a"))
        ' The expected indent is two spaces; splitting on either CRLF or LF lets the check pass
        ' with either line ending.
        Assert.Equal({"<a>", "  <b>x</b>", "</a>"}, XMLUtilities.IndentXMLString("<a><b>x</b></a>").Split({vbCrLf, vbLf}, StringSplitOptions.None))
    End Sub

    <Fact>
    Public Sub ValidatesXmlAgainstXsd()
        Dim oError As Exception = Nothing
        Dim sXml As String = XMLUtilities.ParseObjectToString(NewBook())
        Assert.True(XMLUtilities.ValidateXMLStringWithXSDString(sXml, BookXsd, oError))
        Assert.Null(oError)
        ' A UTF-8 byte order mark in front of the text must not stop validation.
        Assert.True(XMLUtilities.ValidateXMLStringWithXSDString(Encoding.UTF8.GetString(Encoding.UTF8.GetPreamble()) & sXml, BookXsd, oError))

        Assert.False(XMLUtilities.ValidateXMLStringWithXSDString("<Book><Title>t</Title><Pages>many</Pages></Book>", BookXsd, oError))
        Assert.NotNull(oError)
        ' Malformed XML makes the validation return False rather than throw.
        Assert.False(XMLUtilities.ValidateXMLStringWithXSDString("<Book>", BookXsd, oError))

        Dim sXsdFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".xsd")
        File.WriteAllText(sXsdFile, BookXsd)
        Assert.True(XMLUtilities.ValidateXMLStringWithXSDFile(sXml, sXsdFile, oError))
        Assert.ThrowsAny(Of Exception)(Function() XMLUtilities.ValidateXMLStringWithXSDFile(sXml, sXsdFile & ".txt", oError))
        ' The schema file read as XML has xs:schema as its root, not Book, so it fails validation.
        Assert.False(XMLUtilities.ValidateXMLFileWithXSDFile(sXsdFile, sXsdFile, oError))
        Assert.NotNull(oError)
        File.Delete(sXsdFile)
    End Sub

    <Fact>
    Public Sub ObjectToJsonAndBackAndOneAttribute()
        Dim sJson As String = JSONUtilities.ParseObjectAsJson(NewBook())
        ' The expected JSON is compact, keeps property order and leaves the ampersand unescaped.
        Assert.Equal("{""Title"":""Cats & Dogs"",""Pages"":12}", sJson)
        Assert.Equal("Cats & Dogs", JSONUtilities.UnparseObjectFromJson(Of Book)(sJson).Title)

        Dim sDoc As String = "{""name"":""x"",""size"":3,""owner"":{""id"":7},""items"":[1,""two""]}"
        Assert.Equal("3", JSONUtilities.GetStringFromJson(sDoc, "size"))
        ' Key lookup is case-sensitive, and a missing key gives "".
        Assert.Equal("", JSONUtilities.GetStringFromJson(sDoc, "Size"))
        ' JSON integers come back as Long, hence 7L.
        Assert.Equal(7L, JSONUtilities.GetDictionaryFromJson(sDoc, "owner")("id"))
        Assert.Null(JSONUtilities.GetDictionaryFromJson(sDoc, "missing"))
        Assert.Equal("two", JSONUtilities.GetArrayListFromJson(sDoc, "items")(1).ToString())
        ' These must throw: a key that holds an object is asked for as an array, and a root that
        ' is an array is asked for a key.
        Assert.ThrowsAny(Of Exception)(Function() JSONUtilities.GetArrayListFromJson(sDoc, "owner"))
        Assert.ThrowsAny(Of Exception)(Function() JSONUtilities.GetStringFromJson("[1]", "x"))
    End Sub

End Class
