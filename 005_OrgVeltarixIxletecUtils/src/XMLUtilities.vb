Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization

''' <summary>
''' Utilities class for parsing objects to XML and viceversa
''' </summary>
Public NotInheritable Class XMLUtilities

#Region "Constructors & Destructors"

#End Region

#Region "Declares"
    ''' <summary>
    ''' List of serializers to avoid reserialization depending on the object type and serialization options
    ''' </summary>
    Private Shared moSerializers As New Hashtable
#End Region

#Region "Methods"
    ''' <summary>
    ''' Transforms a XML string into an object
    ''' </summary>
    ''' <typeparam name="T">Any User Class</typeparam>
    ''' <param name="vsXML">XML string to be transformed</param>
    ''' <returns>An object of T class</returns>
    ''' <remarks></remarks>
    Public Shared Function UnparseObjectFromString(Of T)(vsXML As String) As T

        Dim oReturn As T = Nothing

        Try

            ' Serializers are cached for the life of the process under this key, the full type
            ' name. One is built on first use and every later call with the same key reuses it.
            Dim sSerializeKey As String = GetType(T).FullName

            Dim olSerializer As XmlSerializer

            If moSerializers.ContainsKey(sSerializeKey) Then
                olSerializer = DirectCast(moSerializers(sSerializeKey), XmlSerializer)
            Else
                olSerializer = New XmlSerializer(GetType(T))
                moSerializers.Add(sSerializeKey, olSerializer)
            End If

            Using oStringReader As New StringReader(vsXML)

                ' A malformed document, or one whose root does not match T, throws
                ' InvalidOperationException here and is rethrown, so no partial object is ever
                ' returned.
                oReturn = CType(olSerializer.Deserialize(oStringReader), T)

                oStringReader.Close()

            End Using

        Catch ex As Exception
            oReturn = Nothing
            Throw ex
        End Try

        Return oReturn

    End Function

    ''' <summary>
    ''' Transforms a XML string into an object
    ''' </summary>
    ''' <typeparam name="T">Object Type</typeparam>
    ''' <param name="vsXML">XML string to be transformed</param>
    ''' <param name="voAttributesOverrides">Serialization namespaces</param>
    ''' <param name="vsSerializerUniqueName">Serializer unique name. If it isn´t provided, T.FullName is used by default</param>
    ''' <returns>An object of T class</returns>
    ''' <remarks></remarks>
    Public Shared Function UnparseObjectFromString(Of T)(vsXML As String, ByVal voAttributesOverrides As XmlAttributeOverrides, Optional vsSerializerUniqueName As String = "") As T

        Dim oReturn As T = Nothing

        Try

            ' The "MyXmlAttOver" suffix keeps serializers built with overrides apart from the
            ' plain one for the same type, e.g. "Book" versus "BookMyXmlAttOver".
            Dim sSerializeKey As String = IIf(String.IsNullOrWhiteSpace(vsSerializerUniqueName), GetType(T).FullName & "MyXmlAttOver", vsSerializerUniqueName)


            Dim olSerializer As XmlSerializer

            If moSerializers.ContainsKey(sSerializeKey) Then
                olSerializer = DirectCast(moSerializers(sSerializeKey), XmlSerializer)
            Else
                ' The overrides are only read when the key is first seen. A later call with
                ' different overrides but the same key gets the cached serializer, so distinct
                ' overrides need a distinct vsSerializerUniqueName. The framework does not reuse
                ' serializers built from overrides itself, so this cache is what stops a new one
                ' being generated on every call.
                olSerializer = New XmlSerializer(GetType(T), voAttributesOverrides)
                moSerializers.Add(sSerializeKey, olSerializer)
            End If

            Using oStringReader As New StringReader(vsXML)
                oReturn = CType(olSerializer.Deserialize(oStringReader), T)
                oStringReader.Close()
            End Using

        Catch ex As Exception
            oReturn = Nothing
            Throw ex
        End Try

        Return oReturn

    End Function


    ''' <summary>
    ''' Serialize the XML provided at specified vsXMLFile parameter
    ''' </summary>
    ''' <typeparam name="T">Any User Class</typeparam>
    ''' <param name="voSerializer"><see cref="XmlSerializer"/> object that will perform serialization</param>
    ''' <param name="voObjectToWrite">User class object to be serialized</param>
    ''' <param name="vsXMLFile">XML file to contain serialized information</param>
    ''' <param name="voXmlSettings">XMLSettings</param>
    ''' <param name="voNamespaces">Serialization namespaces</param>
    ''' <remarks></remarks>
    Private Shared Sub SerializeObjectToFile(Of T)(ByVal voSerializer As XmlSerializer, ByVal voObjectToWrite As T, ByVal vsXMLFile As String, ByVal voXmlSettings As XmlWriterSettings, ByVal voNamespaces As XmlSerializerNamespaces, ByVal voDesiredEncoding As Encoding)

        Try

            ' The check ignores case, so "Data.XML" passes. It runs before the file is opened, so
            ' a rejected path never creates a file.
            If Path.GetExtension(vsXMLFile).ToLower() = ".xml" Then

                ' Create replaces an existing file, so the file always holds one XML document. A
                ' missing file is created.
                Using oFileStream As New FileStream(vsXMLFile, FileMode.Create)

                    ' This encoding decides the bytes actually written. An XmlWriter wrapping a
                    ' TextWriter uses the TextWriter's encoding and ignores the one in
                    ' voXmlSettings, which is why the encoding is passed both ways.
                    Using oWriter As New StreamWriter(oFileStream, voDesiredEncoding)

                        Dim oXMLWriter As XmlWriter = XmlWriter.Create(oWriter, voXmlSettings)

                        Try
                            If voNamespaces IsNot Nothing Then
                                voSerializer.Serialize(oXMLWriter, voObjectToWrite, voNamespaces)
                            Else
                                voSerializer.Serialize(oXMLWriter, voObjectToWrite)
                            End If

                        Finally
                            ' Disposing the XmlWriter here, before the StreamWriter's Using ends,
                            ' pushes its buffered output into the stream while that stream is
                            ' still open.
                            oXMLWriter.Dispose()
                        End Try

                    End Using

                    oFileStream.Close()

                End Using

            Else

                Throw New Exception("Error trying to open the file: " & vsXMLFile & ". The file must have .xml extension")

            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Serialize the XML provided at specified vsXMLFile parameter
    ''' </summary>
    ''' <typeparam name="T">Any valid object</typeparam>
    ''' <param name="vsXMLFile">XML file destination</param>
    ''' <param name="voDesiredEncoding">Encoding type</param>
    ''' <param name="voAttributesOverrides">Namespaces</param>
    ''' <param name="voNamespaces">Namespaces</param>
    ''' <param name="doIndentXML">If true, the XML is returned formatted, indented </param>
    ''' <param name="vsSerializerUniqueName">Serializer unique name. If it isn´t provided, T.FullName is used by default</param>
    ''' <remarks></remarks>
    Public Shared Sub ParseObjectToFile(Of T)(ByVal voObjectToWrite As T, ByVal vsXMLFile As String, ByVal voDesiredEncoding As Encoding, ByVal voAttributesOverrides As XmlAttributeOverrides, Optional voNamespaces As XmlSerializerNamespaces = Nothing, Optional doIndentXML As Boolean = False, Optional vsSerializerUniqueName As String = "")

        Try

            Dim oXmlSettings As New XmlWriterSettings()
            ' Same key rule as the string overloads, so a string read, a string write and a file
            ' write of one type with overrides all share one serializer.
            Dim sSerializeKey As String = IIf(String.IsNullOrWhiteSpace(vsSerializerUniqueName), GetType(T).FullName & "MyXmlAttOver", vsSerializerUniqueName)

            Dim olSerializer As XmlSerializer

            If moSerializers.ContainsKey(sSerializeKey) Then
                olSerializer = DirectCast(moSerializers(sSerializeKey), XmlSerializer)
            Else
                olSerializer = New XmlSerializer(GetType(T), voAttributesOverrides)
                moSerializers.Add(sSerializeKey, olSerializer)
            End If

            oXmlSettings.Encoding = voDesiredEncoding
            oXmlSettings.Indent = doIndentXML

            SerializeObjectToFile(Of T)(olSerializer, voObjectToWrite, vsXMLFile, oXmlSettings, voNamespaces, voDesiredEncoding)

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Serialize the XML provided at specified vsXMLFile parameter
    ''' </summary>
    ''' <typeparam name="T">Any valid object</typeparam>
    ''' <param name="vsXMLFile">XML file destination</param>
    ''' <param name="voDesiredEncoding">Encoding type</param>
    ''' <param name="voNamespaces">Namespaces</param>
    ''' <param name="doIndentXML">If true, the XML is returned formatted, indented </param>
    ''' <remarks></remarks>
    Public Shared Sub ParseObjectToFile(Of T)(ByVal voObjectToWrite As T, ByVal vsXMLFile As String, ByVal voDesiredEncoding As Encoding, Optional voNamespaces As XmlSerializerNamespaces = Nothing, Optional doIndentXML As Boolean = False)

        Try

            Dim oXmlSettings As New XmlWriterSettings()
            Dim sSerializeKey As String = GetType(T).FullName

            Dim olSerializer As XmlSerializer

            If moSerializers.ContainsKey(sSerializeKey) Then
                olSerializer = DirectCast(moSerializers(sSerializeKey), XmlSerializer)
            Else
                olSerializer = New XmlSerializer(GetType(T))
                moSerializers.Add(sSerializeKey, olSerializer)
            End If

            oXmlSettings.Encoding = voDesiredEncoding
            oXmlSettings.Indent = doIndentXML

            SerializeObjectToFile(Of T)(olSerializer, voObjectToWrite, vsXMLFile, oXmlSettings, voNamespaces, voDesiredEncoding)

        Catch ex As Exception
            Throw ex
        End Try

    End Sub


    ''' <summary>
    ''' Serialize the XML provided at specified vsXMLFile parameter
    ''' </summary>
    ''' <typeparam name="T">Any valid object</typeparam>
    ''' <param name="vsXMLFile">XML file destination</param>
    ''' <param name="voNamespaces">Namespaces</param>
    ''' <param name="doIndentXML">If true, the XML is returned formatted, indented </param>
    ''' <param name="vsSerializerUniqueName">Serializer unique name. If it isn´t provided, T.FullName is used by default</param>
    ''' <remarks></remarks>
    Public Shared Sub ParseObjectToFile(Of T)(ByVal voObjectToWrite As T, ByVal vsXMLFile As String, ByVal voAttributesOverrides As XmlAttributeOverrides, Optional voNamespaces As XmlSerializerNamespaces = Nothing, Optional doIndentXML As Boolean = False, Optional vsSerializerUniqueName As String = "")

        Dim sReturn As String = ""

        Try

            ' UTF-8 is the encoding for the overloads that take none.
            ParseObjectToFile(Of T)(voObjectToWrite, vsXMLFile, Encoding.UTF8, voAttributesOverrides, voNamespaces, doIndentXML, vsSerializerUniqueName)

        Catch ex As Exception
            sReturn = ""
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Serialize the XML provided at specified vsXMLFile parameter
    ''' </summary>
    ''' <typeparam name="T">Any valid object</typeparam>
    ''' <param name="vsXMLFile">XML file destination</param>
    ''' <param name="voNamespaces">Namespaces</param>
    ''' <param name="doIndentXML">If true, the XML is returned formatted, indented </param>
    ''' <remarks></remarks>
    Public Shared Sub ParseObjectToFile(Of T)(ByVal voObjectToWrite As T, ByVal vsXMLFile As String, Optional voNamespaces As XmlSerializerNamespaces = Nothing, Optional doIndentXML As Boolean = False)

        Try

            ParseObjectToFile(Of T)(voObjectToWrite, vsXMLFile, Encoding.UTF8, voNamespaces, doIndentXML)

        Catch ex As Exception
            Throw ex
        End Try

    End Sub


    ''' <summary>
    ''' Reads the XML provided at specified vsXMLFile parameter
    ''' </summary>
    ''' <param name="vsXMLFile"></param>
    ''' <returns>The User Class object from the XML file</returns>
    ''' <remarks></remarks>
    Public Shared Function UnparseObjectFromFile(Of T)(vsXMLFile As String) As T

        Dim oReturn As T = Nothing

        Try

            If Path.GetExtension(vsXMLFile).ToLower() = ".xml" Then

                Dim sSerializeKey As String = GetType(T).FullName

                Dim olSerializer As XmlSerializer

                If moSerializers.ContainsKey(sSerializeKey) Then
                    olSerializer = DirectCast(moSerializers(sSerializeKey), XmlSerializer)
                Else
                    olSerializer = New XmlSerializer(GetType(T))
                    moSerializers.Add(sSerializeKey, olSerializer)
                End If

                ' Open throws FileNotFoundException when the file is missing. Unlike the writers,
                ' this never creates a file, and it asks for read access only.
                Using oFileStream As New FileStream(vsXMLFile, FileMode.Open, FileAccess.Read)

                    ' Reading from the stream lets the byte order mark or the XML declaration
                    ' decide how the file is decoded.
                    oReturn = CType(olSerializer.Deserialize(oFileStream), T)

                    oFileStream.Close()

                End Using

            Else

                Throw New Exception("Error trying to read the file: " & vsXMLFile & ". The file must have .xml extension")

            End If

        Catch ex As Exception
            oReturn = Nothing
            Throw ex
        End Try

        Return oReturn

    End Function

    ''' <summary>
    ''' Serializes the object into a XML string
    ''' </summary>
    ''' <typeparam name="T">A valid object</typeparam>
    ''' <param name="voSerializer"><see cref="XmlSerializer"/> object that will perform serialization</param>
    ''' <param name="voObjectToWrite">Class Obbect to be serialized</param>
    ''' <param name="voXmlSettings">XMLSettings</param>
    ''' <param name="voNamespaces">Serialization namespaces</param>
    ''' <param name="voDesiredEncoding">Encondig type</param>
    ''' <remarks></remarks>
    Private Shared Function SerializeObjectAsString(Of T)(ByVal voSerializer As XmlSerializer, ByVal voObjectToWrite As T, ByVal voXmlSettings As XmlWriterSettings, ByVal voNamespaces As XmlSerializerNamespaces, ByVal voDesiredEncoding As Encoding) As String

        Dim sReturn As String = ""

        Try

            ' The XML is built as bytes and decoded back to a string, so the declaration names
            ' voDesiredEncoding even though the result is a .NET string.
            Using oMemoryStream As New MemoryStream

                Using oWriter As New StreamWriter(oMemoryStream, voDesiredEncoding)

                    Dim oXMLWriter As XmlWriter = XmlWriter.Create(oWriter, voXmlSettings)

                    Try

                        If voNamespaces IsNot Nothing Then
                            voSerializer.Serialize(oXMLWriter, voObjectToWrite, voNamespaces)
                        Else
                            voSerializer.Serialize(oXMLWriter, voObjectToWrite)
                        End If

                        ' Rewind so the reader starts at the first serialized byte rather than at
                        ' the end of what was written.
                        oMemoryStream.Position = 0

                        ' The reader skips a leading byte order mark, so the BOM that
                        ' Encoding.UTF8 writes does not appear in the returned string.
                        Using oReader As New StreamReader(oMemoryStream)

                            sReturn = oReader.ReadToEnd

                        End Using

                    Finally

                        oXMLWriter.Dispose()

                    End Try

                End Using

            End Using

        Catch ex As Exception
            sReturn = ""
            Throw ex
        End Try

        Return sReturn

    End Function

    ''' <summary>
    ''' Serializes the object into a XML string
    ''' </summary>
    ''' <typeparam name="T">A valid Object</typeparam>
    ''' <param name="voObjectToWrite">Object to be serialized</param>
    ''' <param name="voDesiredEncoding">Encoding type</param>
    ''' <param name="voAttributesOverrides">Namespaces</param>
    ''' <param name="voNamespaces">Namespaces</param>
    ''' <param name="doIndentXML">If true, the XML is returned parsed and formatted</param>
    ''' <param name="vsSerializerUniqueName">Serializer unique name. If it isn´t provided, T.FullName is used by default</param>
    ''' <returns>The XML</returns>
    ''' <remarks></remarks>
    Public Shared Function ParseObjectToString(Of T)(ByVal voObjectToWrite As T, ByVal voDesiredEncoding As Encoding, ByVal voAttributesOverrides As XmlAttributeOverrides, Optional voNamespaces As XmlSerializerNamespaces = Nothing, Optional doIndentXML As Boolean = False, Optional vsSerializerUniqueName As String = "") As String

        Dim sReturn As String = ""

        Try

            Dim oXmlSettings As New XmlWriterSettings()
            ' Same key as the file and read overloads with overrides, so they share the cached
            ' serializer.
            Dim sSerializeKey As String = IIf(String.IsNullOrWhiteSpace(vsSerializerUniqueName), GetType(T).FullName & "MyXmlAttOver", vsSerializerUniqueName)

            Dim olSerializer As XmlSerializer

            If moSerializers.ContainsKey(sSerializeKey) Then
                olSerializer = DirectCast(moSerializers(sSerializeKey), XmlSerializer)
            Else
                olSerializer = New XmlSerializer(GetType(T), voAttributesOverrides)
                moSerializers.Add(sSerializeKey, olSerializer)
            End If

            oXmlSettings.Encoding = voDesiredEncoding
            oXmlSettings.Indent = doIndentXML

            sReturn = SerializeObjectAsString(Of T)(olSerializer, voObjectToWrite, oXmlSettings, voNamespaces, voDesiredEncoding)


        Catch ex As Exception
            sReturn = ""
            Throw ex
        End Try

        Return sReturn

    End Function


    ''' <summary>
    ''' Serializes the object into a XML string
    ''' </summary>
    ''' <typeparam name="T">A valid Object</typeparam>
    ''' <param name="voObjectToWrite">Object to be serialized</param>
    ''' <param name="voDesiredEncoding">Encoding type</param>
    ''' <param name="voNamespaces">Namespaces</param>
    ''' <param name="doIndentXML">If true, the XML is returned parsed and formatted</param>
    ''' <returns>The XML</returns>
    ''' <remarks></remarks>
    Public Shared Function ParseObjectToString(Of T)(ByVal voObjectToWrite As T, ByVal voDesiredEncoding As Encoding, Optional voNamespaces As XmlSerializerNamespaces = Nothing, Optional doIndentXML As Boolean = False) As String

        Dim sReturn As String = ""

        Try

            Dim oXmlSettings As New XmlWriterSettings()
            Dim sSerializeKey As String = GetType(T).FullName

            Dim olSerializer As XmlSerializer

            If moSerializers.ContainsKey(sSerializeKey) Then
                olSerializer = DirectCast(moSerializers(sSerializeKey), XmlSerializer)
            Else
                olSerializer = New XmlSerializer(GetType(T))
                moSerializers.Add(sSerializeKey, olSerializer)
            End If

            oXmlSettings.Encoding = voDesiredEncoding
            oXmlSettings.Indent = doIndentXML

            sReturn = SerializeObjectAsString(Of T)(olSerializer, voObjectToWrite, oXmlSettings, voNamespaces, voDesiredEncoding)

        Catch ex As Exception
            sReturn = ""
            Throw ex
        End Try

        Return sReturn

    End Function


    ''' <summary>
    ''' Serializes the object into a XML string
    ''' </summary>
    ''' <typeparam name="T">Any valid object</typeparam>
    ''' <param name="voObjectToWrite">Object to be serialized</param>
    ''' <param name="voNamespaces">Namespaces</param>
    ''' <param name="doIndentXML">If true, the XML is returned parsed and formatted</param>
    ''' <param name="vsSerializerUniqueName">Serializer unique name. If it isn´t provided, T.FullName is used by default</param>
    ''' <returns>The XML</returns>
    ''' <remarks></remarks>
    Public Shared Function ParseObjectToString(Of T)(ByVal voObjectToWrite As T, ByVal voAttributesOverrides As XmlAttributeOverrides, Optional voNamespaces As XmlSerializerNamespaces = Nothing, Optional doIndentXML As Boolean = False, Optional vsSerializerUniqueName As String = "") As String

        Dim sReturn As String = ""

        Try

            sReturn = ParseObjectToString(Of T)(voObjectToWrite, Encoding.UTF8, voAttributesOverrides, voNamespaces, doIndentXML, vsSerializerUniqueName)

        Catch ex As Exception
            sReturn = ""
            Throw ex
        End Try

        Return sReturn

    End Function


    ''' <summary>
    ''' Serializes the object into a XML string
    ''' </summary>
    ''' <typeparam name="T">Any valid object</typeparam>
    ''' <param name="voObjectToWrite">Object to be serialized</param>
    ''' <param name="voNamespaces">Namespaces</param>
    ''' <param name="doIndentXML">If true, the XML is returned parsed and formatted</param>
    ''' <returns>The XML</returns>
    ''' <remarks></remarks>
    Public Shared Function ParseObjectToString(Of T)(ByVal voObjectToWrite As T, Optional voNamespaces As XmlSerializerNamespaces = Nothing, Optional doIndentXML As Boolean = False) As String

        Dim sReturn As String = ""

        Try

            sReturn = ParseObjectToString(Of T)(voObjectToWrite, Encoding.UTF8, voNamespaces, doIndentXML)

        Catch ex As Exception
            sReturn = ""
            Throw ex
        End Try

        Return sReturn

    End Function

    ''' <summary>
    ''' Gets the value of an specific element from an XML document
    ''' </summary>
    ''' <param name="vsXMLString">XML into a string</param>
    ''' <param name="vsElementName">Element name to retrieve its value</param>
    ''' <returns>Value atached to the requested element</returns>
    ''' <remarks></remarks>
    Public Shared Function GetValueFromXMLString(vsXMLString As String, vsElementName As String) As String

        Dim sReturn As String = ""

        Try

            Dim oXMLDocument As New XmlDocument
            ' Malformed XML throws XmlException here, and it is rethrown to the caller.
            oXMLDocument.LoadXml(vsXMLString)

            ' GetElementsByTagName matches the qualified name, prefix included, at any depth, in
            ' document order.
            Dim olElements As XmlNodeList = oXMLDocument.GetElementsByTagName(vsElementName)

            ' With no match the result stays an empty string, so the caller sees a missing element
            ' and an empty one the same way.
            If olElements.Count > 0 Then
                ' Only the first match is used. InnerXml returns child markup as written, e.g.
                ' "<b>x</b>" for <a><b>x</b></a>, and keeps entities escaped, e.g. "a &amp; b".
                sReturn = olElements(0).InnerXml
            End If

        Catch ex As Exception
            Throw ex
        End Try

        Return sReturn

    End Function

    ''' <summary>
    ''' Gets the value of an specific element from an XML document
    ''' </summary>
    ''' <param name="vsXMLFile">XML file route</param>
    ''' <param name="vsElementName">Element name to retrieve its value</param>
    ''' <returns>Value atached to the requested element</returns>
    ''' <remarks></remarks>
    Public Shared Function GetValueFromXMLFile(vsXMLFile As String, vsElementName As String) As String

        Dim sXMLString As String = ""
        Dim sReturn As String = ""

        Try

            If Path.GetExtension(vsXMLFile).ToLower() = ".xml" Then

                sXMLString = File.ReadAllText(vsXMLFile)

                ' An empty or whitespace-only file returns "" without being parsed, where parsing
                ' it would throw.
                If Not String.IsNullOrWhiteSpace(sXMLString) Then
                    sReturn = GetValueFromXMLString(sXMLString, vsElementName)
                End If

            Else

                Throw New Exception("Error trying to read the file: " & vsXMLFile & ". The file must have .xml extension")

            End If

        Catch ex As Exception
            sReturn = Nothing
            Throw ex
        End Try

        Return sReturn

    End Function

    ''' <summary>
    ''' Given a XML string already unformatted, returns it indented
    ''' </summary>
    ''' <param name="vsXMLString">Unformatted XML in a string</param>
    ''' <param name="voDesiredEncoding">Desired Encoding</param>
    ''' <returns>XML into a string</returns>
    ''' <remarks></remarks>
    Public Shared Function IndentXMLString(vsXMLString As String, voDesiredEncoding As Encoding) As String

        Dim sReturn As String = ""

        Try

            Using oMemoryStream As New MemoryStream

                ' XmlTextWriter writes a byte order mark for encodings that have one; the
                ' StreamReader below skips it.
                Using oXMLTextWriter As New XmlTextWriter(oMemoryStream, voDesiredEncoding)

                    Dim oXMLDocument As New XmlDocument()
                    oXMLDocument.LoadXml(vsXMLString)

                    ' WriteContentTo writes the document's children as they are. An XML
                    ' declaration is kept only if the input had one, and none is added.
                    oXMLTextWriter.Formatting = Formatting.Indented
                    oXMLDocument.WriteContentTo(oXMLTextWriter)
                    ' Flush before rewinding, or bytes still buffered in the writer would be
                    ' missing from what is read back.
                    oXMLTextWriter.Flush()
                    oMemoryStream.Flush()

                    'Have to rewind the MemoryStream in order to read its contents.
                    oMemoryStream.Position = 0

                    'Read oMemoryStream contents into a StreamReader.
                    Using oStreamReader As New StreamReader(oMemoryStream)

                        'Extract the XML from the StreamReader.
                        sReturn = oStreamReader.ReadToEnd()

                    End Using

                End Using

            End Using

        Catch ex As Exception
            Throw ex
        End Try

        Return sReturn

    End Function

    ''' <summary>
    ''' Given a XML string already unformatted, returns it indented
    ''' </summary>
    ''' <param name="vsXMLString">Unformatted XML in a string</param>
    ''' <returns>XML into a string</returns>
    ''' <remarks></remarks>
    Public Shared Function IndentXMLString(vsXMLString As String) As String

        Dim sReturn As String = ""

        Try

            sReturn = IndentXMLString(vsXMLString, Encoding.UTF8)

        Catch ex As Exception
            sReturn = ""
            Throw ex
        End Try

        Return sReturn

    End Function

    ''' <summary>
    ''' Validates a XML and its content against a XSD string
    ''' </summary>
    ''' <param name="vsXML">XML string to be validated</param>
    ''' <param name="vsXSDString">XSD file into the string</param>
    ''' <param name="voErrorFoundInXML">A generic exception, with a detailed error information in case that the XML doesn´t match the definitions stablished in the XSD or it will be null if not error was found</param>
    ''' <returns>True if the XML matches the XSD, otherwise False</returns>
    ''' <remarks></remarks>
    Public Shared Function ValidateXMLStringWithXSDString(vsXML As String, vsXSDString As String, ByRef voErrorFoundInXML As Exception) As Boolean

        Dim oXMLDocument As New XmlDocument
        Dim bReturn As Boolean = False
        ' Cleared first, so it is Nothing whenever True is returned.
        voErrorFoundInXML = Nothing

        Try

            Dim sPreamble As String = Encoding.UTF8.GetString(Encoding.UTF8.GetPreamble)

            If vsXML.StartsWith(sPreamble, StringComparison.Ordinal) Then
                vsXML = vsXML.Remove(0, sPreamble.Length)
            End If

            Using oStringReaderXML As New StringReader(vsXML)

                ' The XML is parsed before the schema is read, so malformed XML fails here and is
                ' reported through voErrorFoundInXML rather than thrown.
                Dim oXmlDoc As XDocument = XDocument.Load(oStringReaderXML)

                ' XmlSchema.Read is given no handler, so an unreadable XSD throws
                ' XmlSchemaException. That exception is also reported through voErrorFoundInXML.
                Using oStringReaderXSD As New StringReader(vsXSDString)

                    ' Load the XML Schema
                    Dim myschema As Schema.XmlSchema = Schema.XmlSchema.Read(oStringReaderXSD, Nothing)

                    ' Set the validation settings.
                    Dim oXmlSettings As New XmlReaderSettings()
                    oXmlSettings.ValidationType = ValidationType.Schema
                    ' ProcessInlineSchema lets a schema embedded in the XML take part as well.
                    ' ReportValidationWarnings routes warnings to the handler, which
                    ' XsdValidationEvent needs in order to fail on them.
                    oXmlSettings.ValidationFlags = oXmlSettings.ValidationFlags Or Schema.XmlSchemaValidationFlags.ProcessInlineSchema Or Schema.XmlSchemaValidationFlags.ReportValidationWarnings
                    Dim oSchemas As New Schema.XmlSchemaSet
                    oSchemas.Add(myschema)
                    oXmlSettings.Schemas = oSchemas
                    ' Once a handler is attached, validation problems no longer throw by
                    ' themselves. XsdValidationEvent rethrows them, which stops the read loop at
                    ' the first problem.
                    AddHandler oXmlSettings.ValidationEventHandler, New System.Xml.Schema.ValidationEventHandler(AddressOf XsdValidationEvent)

                    Dim oValidator As XmlReader = XmlReader.Create(oXmlDoc.CreateReader, oXmlSettings)

                    ' Reading to the end is what drives validation. The first error or rejected
                    ' warning leaves bReturn False.
                    Try

                        ' Verify the document
                        While oValidator.Read()
                        End While

                        ' Everything is OK. No exceptions
                        bReturn = True

                    Finally
                        oValidator.Dispose()
                    End Try

                End Using

            End Using

        Catch ex As Exception
            'Something didn´t worked fine. Probably the XSD and XML aren´t equivalent, but we can detect some other things
            voErrorFoundInXML = ex
            ' Every failure ends here, whether from parsing, schema loading or validation. This
            ' function reports through voErrorFoundInXML and never throws.
            bReturn = False

        End Try

        Return bReturn

    End Function

    ''' <summary>
    ''' Validates a XML file against a XSD string
    ''' </summary>
    ''' <param name="vsXMLFile">XML File to validate</param>
    ''' <param name="vsXSDString">XSD File into the string</param>
    ''' <param name="voErrorFoundInXML">A generic exception, with a detailed error information in case that the XML doesn´t match the definitions stablished in the XSD or it will be null if not error was found</param>
    ''' <returns>True if the XML matches the XSD, otherwise False</returns>
    ''' <remarks></remarks>
    Public Shared Function ValidateXMLFileWithXSDString(vsXMLFile As String, vsXSDString As String, ByRef voErrorFoundInXML As Exception) As Boolean

        Dim oXMLDocument As New XmlDocument
        Dim sXMLString As String = ""
        Dim bReturn As Boolean = False
        voErrorFoundInXML = Nothing

        Try

            If Path.GetExtension(vsXMLFile).ToLower() = ".xml" Then

                sXMLString = File.ReadAllText(vsXMLFile)
                ' The inner call never throws, so validation failures arrive already set in
                ' voErrorFoundInXML.
                bReturn = ValidateXMLStringWithXSDString(sXMLString, vsXSDString, voErrorFoundInXML)

            Else

                Throw New Exception("Error trying to read the file: " & vsXMLFile & ". The file must have .xml extension")

            End If

        Catch ex As Exception
            ' Only the extension check and the file read reach this handler.
            voErrorFoundInXML = ex
            bReturn = False

        End Try

        Return bReturn

    End Function

    ''' <summary>
    ''' Validates a XML against a XSD file path
    ''' </summary>
    ''' <param name="vsXML">XML string to be validated</param>
    ''' <param name="vsXSDFile">XSD File path</param>
    ''' <param name="voErrorFoundInXML">A generic exception, with a detailed error information in case that the XML doesn´t match the definitions stablished in the XSD or it will be null if not error was found</param>
    ''' <returns>True if the XML matches the XSD, otherwise False</returns>
    ''' <remarks></remarks>
    Public Shared Function ValidateXMLStringWithXSDFile(vsXML As String, vsXSDFile As String, ByRef voErrorFoundInXML As Exception) As Boolean

        Dim bReturn As Boolean = False
        Dim sXSDString As String = ""

        voErrorFoundInXML = Nothing

        Try

            If Path.GetExtension(vsXSDFile).ToLower() = ".xsd" Then

                sXSDString = File.ReadAllText(vsXSDFile)
                bReturn = ValidateXMLStringWithXSDString(vsXML, sXSDString, voErrorFoundInXML)

            Else

                Throw New Exception("Error trying to read the file: " & vsXSDFile & ". The file must have .xsd extension")

            End If

        Catch ex As Exception
            bReturn = False
            ' Unlike the other validators, a wrong extension or unreadable XSD file is thrown to
            ' the caller here instead of being returned in voErrorFoundInXML. Validation failures
            ' still come back as False.
            Throw ex
        End Try

        Return bReturn

    End Function

    ''' <summary>
    ''' Validates a XML File against a XSD file path
    ''' </summary>
    ''' <param name="vsXMLFile">XML File to be validated</param>
    ''' <param name="vsXSDFile">XSD File Path</param>
    ''' <param name="voErrorFoundInXML">A generic exception, with a detailed error information in case that the XML doesn´t match the definitions stablished in the XSD or it will be null if not error was found</param>
    ''' <returns>True if the XML matches the XSD, otherwise False</returns>
    ''' <remarks></remarks>
    Public Shared Function ValidateXMLFileWithXSDFile(vsXMLFile As String, vsXSDFile As String, ByRef voErrorFoundInXML As Exception) As Boolean

        Dim oXMLDocument As New XmlDocument
        Dim sXMLString As String = ""
        Dim sXSDString As String = ""
        Dim bReturn As Boolean = False
        voErrorFoundInXML = Nothing

        Try

            If Path.GetExtension(vsXMLFile).ToLower() = ".xml" Then

                sXMLString = File.ReadAllText(vsXMLFile)

                ' The XML file is read before the XSD extension is checked, so an unreadable XML
                ' file is reported even when the XSD path is also wrong.
                If Path.GetExtension(vsXSDFile).ToLower() = ".xsd" Then

                    sXSDString = File.ReadAllText(vsXSDFile)
                    bReturn = ValidateXMLStringWithXSDString(sXMLString, sXSDString, voErrorFoundInXML)

                Else

                    Throw New Exception("Error trying to read the file: " & vsXSDFile & ". The file must have .xsd extension")

                End If

            Else

                Throw New Exception("Error trying to read the file: " & vsXMLFile & ". The file must have .xml extension")

            End If

        Catch ex As Exception
            voErrorFoundInXML = ex
            bReturn = False

        End Try

        Return bReturn

    End Function


    ''' <summary>
    ''' Performs the XML validation process
    ''' </summary>
    ''' <param name="sender">XMLValidationEvent object</param>
    ''' <param name="e">Contains detailed information about the kind of error we can found in our XML</param>
    ''' <remarks></remarks>
    Private Shared Sub XsdValidationEvent(sender As Object, e As System.Xml.Schema.ValidationEventArgs)

        ' Errors always stop validation.
        If e.Severity = Schema.XmlSeverityType.Error Then
            Throw e.Exception
        Else
            ' Warnings also fail validation, except "could not find schema information", which is
            ' raised for nodes the schema set has no declaration for. Those nodes pass unchecked.
            If e.Severity = Schema.XmlSeverityType.Warning And Not e.Message.ToLower.Contains("could not find schema information") Then
                Throw e.Exception
            End If
        End If

    End Sub

#End Region

End Class
