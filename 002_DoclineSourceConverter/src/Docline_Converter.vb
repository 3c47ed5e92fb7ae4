' Turns a saved DOCLINE request page (HTML or plain text) into an XML file with a BODY root, one
' TABLE per request and a TD per extracted field or header label, then copies the source page to a
' backup folder. The caller drives it in order: Set_Docline_Source_file resets state and vets the
' file, Parse_Docline_File splits the page into requests and fills DS_Docline_Requests with one
' regex-driven DataTable each, Gerenate_xml_Output writes and checks the XML, and
' Backup_Docline_Source_File copies the source. Each step reads the previous step's outcome from
' the Status_ fields, which this class sets only through Message_Center and clears in Reset.
' Message_Center is also where every message code is looked up, shown, logged and turned into
' status. On_Error, raised by a missing source file or output folder, makes parsing and XML
' generation do nothing until Reset clears it.
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Runtime.InteropServices

Public Class Docline_Converter

#Region "Variables"
    ''' <summary>
    ''' When True, Parse_Docline_File, Gerenate_xml_Output and Set_Docline_Converter_Log_Folder skip
    ''' their work. It is raised for a missing source file or a missing output folder, and Reset
    ''' sets it back to False.
    ''' </summary>
    Public On_Error As Boolean = False
    ''' <summary>
    ''' Set by Set_Docline_Source_file from Docline_File_check. While False, Parse_Docline_File
    ''' extracts nothing and reports LDF003 instead.
    ''' </summary>
    Public isDocline As Boolean = False
#End Region

#Region "Constructor"
    ''' <summary>
    ''' VB runs field initializers right after MyBase.New, so DT_Messaging and the empty tag
    ''' dictionary already exist when the folder setters below raise a message. Enable_User_Prompts
    ''' and Enable_Logging are still False here, so an LS000 for a missing default output folder
    ''' only sets On_Error.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' The log folder is set before the output folder because Set_Docline_Converter_Log_Folder
        ' is skipped while On_Error is True, and the output-folder setter raises On_Error when its
        ' folder is missing.
        Set_Docline_Converter_Log_Folder(Nothing)
        Set_Docline_XML_Output_Folder(Nothing)
        Set_Docline_Source_Backup_Folder(Nothing)

        ' Docline HTML tags
        DoclineHTML_tags.Add("barcode", "barcode-39-ext-text barcode")
        ' Keys are the short names passed to Lookup_Docline_Tag. Values are the HTML class names
        ' that become the Element column of each pattern row, e.g. "reqnum" gives "req-reqnum". A
        ' key added twice would make Dictionary.Add throw ArgumentException from the constructor.
        DoclineHTML_tags.Add("reqnum", "req-reqnum")
        DoclineHTML_tags.Add("create", "req-create")
        DoclineHTML_tags.Add("delivery", "req-delivery")
        DoclineHTML_tags.Add("institution", "req-institution")
        DoclineHTML_tags.Add("department", "req-department")
        DoclineHTML_tags.Add("street1", "req-street1")
        DoclineHTML_tags.Add("street2", "req-street2")
        DoclineHTML_tags.Add("location", "req-location")
        DoclineHTML_tags.Add("special", "req-special")
        DoclineHTML_tags.Add("journaltitle", "req-journaltitle")
        DoclineHTML_tags.Add("journaltitleabbrev", "req-journaltitleabbrev")
        DoclineHTML_tags.Add("citation", "req-citation")
        DoclineHTML_tags.Add("articletitle", "req-articletitle")
        DoclineHTML_tags.Add("authors", "req-authors")
        DoclineHTML_tags.Add("bookauthor", "req-bookauthor")
        DoclineHTML_tags.Add("nlmui", "req-nlmui")
        DoclineHTML_tags.Add("pmid", "req-pmid")
        DoclineHTML_tags.Add("issns", "req-issns")
        DoclineHTML_tags.Add("fillfrom", "req-fillfrom")
        DoclineHTML_tags.Add("nlmcall", "req-nlmcall")
        DoclineHTML_tags.Add("publisher", "req-publisher")
        DoclineHTML_tags.Add("copyright", "req-copyright")
        DoclineHTML_tags.Add("authorization", "req-authorization")
        DoclineHTML_tags.Add("needby", "req-needby")
        DoclineHTML_tags.Add("maxcost", "req-maxcost")
        DoclineHTML_tags.Add("patron", "req-patron")
        DoclineHTML_tags.Add("phone", "req-phone")
        DoclineHTML_tags.Add("fax", "req-fax")
        DoclineHTML_tags.Add("email", "req-email")
        DoclineHTML_tags.Add("altdeliv", "req-altdeliv")
        DoclineHTML_tags.Add("comments", "req-comments")
        DoclineHTML_tags.Add("legal", "req-legal")
        DoclineHTML_tags.Add("billlibid", "req-billlibid")
        DoclineHTML_tags.Add("billinstitution", "req-billinstitution")
        DoclineHTML_tags.Add("billdepartment", "req-billdepartment")
        DoclineHTML_tags.Add("billlocation", "req-billlocation")
        DoclineHTML_tags.Add("billstreet1", "req-billstreet1")
        DoclineHTML_tags.Add("billstreet2", "req-billstreet2")
        DoclineHTML_tags.Add("odyssey", "req-odyssey")
        DoclineHTML_tags.Add("librarygroups", "req-librarygroups")
        DoclineHTML_tags.Add("borrow", "req-borrow")
    End Sub
#End Region

#Region "Methods and Functions"
#Region "Public"
    ''' <summary>
    ''' Needs Set_Docline_Source_file first, since File_Docline_Source and isDocline come from it.
    ''' Produces one DataTable per request in DS_Docline_Requests plus Request_Count. Success is not
    ''' returned: Message_Center records it in Status_Docline_Parse when LDF001 (Success type) or a
    ''' Failure-type LDF code is sent.
    ''' </summary>
    Public Sub Parse_Docline_File()
        If On_Error = False Then
            Try

                ' The template is built once per call and copied for each request, so extracted
                ' values from one request never carry into the next.
                Dim Docline_Request_Template_Table As DataTable = Create_Data_Table(Table_Types.Docline)

                Dim Docline_Request_splitter As String = "<table class=""request-table"">"
                ' A marker line is inserted before every request table's opening tag. Splitting on
                ' the marker then yields one chunk per request, plus a leading chunk holding the
                ' page head.
                Dim Docline_Request_Splitter_replacement As String = "" & vbNewLine & "<-New Request->" & vbNewLine & Docline_Request_splitter

                If File_Docline_Source.Exists Then
                    Message_Center(Message_Code.LDF000) ' Attempting to extract Docline Requests from ${absolute path of source file})

                    ' The whole file is read into memory as one string.
                    Dim Docline_File_Contents As String = My.Computer.FileSystem.ReadAllText(File_Docline_Source.FullName)

                    ' mark the start of each request
                    ' ************************************************************************
                    Docline_File_Contents = Docline_File_Contents.Replace(Docline_Request_splitter, Docline_Request_Splitter_replacement)
                    ' ************************************************************************

                    If isDocline = True Then
                        Dim First_Iteration As Boolean = True

                        Dim Element As String = "Element"
                        Dim RegEx As String = "RegEx"
                        Dim Output_Value As String = "Value"
                        Dim XML_Header As String = "XML_Header"
                        Dim Output As String = "Output"
                        Dim Use_Default_Data As String = "Use_Default_Data"

                        ' RemoveEmptyEntries drops the empty chunk that would appear if the text
                        ' began with a request table.
                        Dim Docline_Extracts() As String = Docline_File_Contents.Split(New String() {"<-New Request->"}, StringSplitOptions.RemoveEmptyEntries)
                        For Each item As String In Docline_Extracts

                            ' Skips the page head. Example: "<!DOCTYPE HTML>…<table
                            ' class="request-table">A…<table class="request-table">B" splits into
                            ' three chunks, and only A and B become requests. Contains is
                            ' case-sensitive, so only the exact text <!DOCTYPE HTML> marks the
                            ' head. A first chunk without it is processed as a request.
                            If First_Iteration = True And item.Contains("<!DOCTYPE HTML>") Then
                                First_Iteration = False
                            Else
                                ' Copy brings both the schema and the pattern rows, giving every
                                ' request the same rows in the same order.
                                Dim Docline_Request_Table As DataTable = Docline_Request_Template_Table.Copy()

                                ' Two views of the chunk are kept. item is the text as read, and
                                ' this copy is flattened onto one line with runs of spaces
                                ' collapsed. Each pattern row chooses one view through
                                ' Use_Default_Data.
                                Dim Personalized_Item As String = item

                                ' remove all whitespace
                                Personalized_Item = Personalized_Item.Replace(Environment.NewLine, String.Empty)
                                Personalized_Item = Replace(Personalized_Item, vbTab, String.Empty)
                                ' Lone CR or LF characters left after the CRLF pairs above are
                                ' removed here, so the flattened text holds no line breaks at all.
                                Personalized_Item = Replace(Personalized_Item, vbCr, String.Empty)
                                Personalized_Item = Replace(Personalized_Item, vbLf, String.Empty)

                                ' Collapses indentation, e.g. "Request    #" becomes "Request #".
                                ' Tabs are already gone by this point.
                                Personalized_Item = Text.RegularExpressions.Regex.Replace(Personalized_Item, " {2,}", " ")

                                ' Extract Docline request info based on Docline Tags 

                                For Each Row As Object In Docline_Request_Table.Rows

                                    ' Every row starts from the raw chunk; the flattened text is
                                    ' swapped in below only for rows that ask for it.
                                    Dim Regex_Subject_Line As String = item

                                    ' DBNull.Value.ToString() is the empty string, so both tests
                                    ' look for an empty Element. That happens when
                                    ' Lookup_Docline_Tag found no key for the row.
                                    If Row(Element).ToString = DBNull.Value.ToString() Or Row(Element).ToString = String.Empty Then
                                        Continue For
                                    End If

                                    ' In .NET regex "." stops at a line feed. Greedy
                                    ' "(.*)(?=</td>)" rows run on the raw text, so they end at the
                                    ' last </td> on the same source line; on flattened text they
                                    ' would run to the last </td> of the whole request. Lazy
                                    ' "(.*?)(</td>)" rows and the create-date row get the
                                    ' flattened text, so they still match when a cell's content
                                    ' and its closing tag sit on different source lines.
                                    If Row(Use_Default_Data) = False Then
                                        Regex_Subject_Line = Personalized_Item
                                    End If

                                    ' Only the first match in the chosen text is used.
                                    Dim Docline_Value As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(Regex_Subject_Line, Row(RegEx))

                                    If Docline_Value.Success Then
                                        ' Groups(0) is the whole match, not the capture group. For
                                        ' lookaround patterns that is just the value. For the
                                        ' other patterns it still carries a trailing </td> or the
                                        ' text-right div wrapper, which Replace_Html_Tags strips.
                                        ' Example: req-delivery">Ariel To:abc</td> gives "Ariel
                                        ' To:abc". With no match, Value stays DBNull.
                                        Row(Output_Value) = Replace_Html_Tags(Docline_Value.Groups(0).Value.Trim())
                                    End If

                                    ' Set the requesting ID as the name of the table
                                    If Row(Element) = Lookup_Docline_Tag("reqnum") Then
                                        ' The table is named by the raw request-number text, e.g.
                                        ' "Request # 12345", before Customize_Output_Values
                                        ' rewrites it. An unmatched number leaves the name empty,
                                        ' and DataSet.Tables.Add then assigns a default name. Two
                                        ' requests with the same text make Tables.Add throw
                                        ' DuplicateNameException, which ends in LDF005.
                                        Docline_Request_Table.TableName = Row(Output_Value).ToString
                                    End If

                                    ' A second pass with Trim removes spaces left inside after tag
                                    ' removal. Example: create-date text <div class="text-right">
                                    ' X </div> becomes " X " after the first pass and "X" after
                                    ' this one.
                                    If Not (Row(Output_Value).ToString = DBNull.Value.ToString() Or Row(Output_Value).ToString = String.Empty) Then
                                        Row(Output_Value) = Replace_Html_Tags(Row(Output_Value)).Trim
                                    End If

                                    ' Set the Xml_header to empty string if there is no header
                                    If Row(XML_Header).ToString = (DBNull.Value.ToString) Or Row(XML_Header).ToString = String.Empty Then
                                        ' Normalises DBNull to "" so that Gerenate_xml_Output can
                                        ' skip the header TD with a plain empty test.
                                        Row(XML_Header) = String.Empty
                                        ' Add custom XML header for ISSN, ISBN
                                    ElseIf Row(XML_Header) = "*Evaluate*" Then
                                        ' Only the ISSNs row carries "*Evaluate*". Its header
                                        ' depends on the extracted value, which is why this step
                                        ' comes after Value is filled in.
                                        Row(XML_Header) = Bulid_Custom_XML_header(Row)
                                    End If

                                    If Row(Output_Value).ToString = DBNull.Value.ToString Then
                                        ' An unmatched field still gets an empty Output, so it is
                                        ' written as an empty TD and every later field keeps its
                                        ' position in the TABLE.
                                        Row(Output) = String.Empty
                                    Else
                                        ' Row(Element) is the class name, which selects the
                                        ' rewrite rule in Customize_Output_Values.
                                        Row(Output) = Customize_Output_Values(Row(Element), Row(Output_Value))

                                    End If

                                Next

                                If Docline_Request_Table.Rows.Count > 0 Then


                                    Dim tblJrnl As String = "Journal"
                                    Dim tblBook As String = "Book"
                                    Dim OutPubType As String = "%PubType%"


                                    'Selects Query (Reference/Special Category) For "%PubType%" 
                                    Dim Special_Arg As DataRow = Docline_Request_Table.Select(Element & " ='" & Lookup_Docline_Tag("special") & "'").FirstOrDefault

                                    'Selects Query (Reference/ISSNs) For "%PubType%" 
                                    Dim ISSNs_Arg As DataRow = Docline_Request_Table.Select(Element & " ='" & Lookup_Docline_Tag("issns") & "'").FirstOrDefault

                                    ' The special row's Output still holds the %PubType%
                                    ' placeholder from Customize_Output_Values. Every row here has
                                    ' six items, so the count test passes once the row is found.
                                    ' ItemArray(2) of the ISSNs row is its XML_Header column, so
                                    ' the type follows the header Bulid_Custom_XML_header chose:
                                    ' "ISSN: " gives Journal, "ISBN: " gives Book, anything else
                                    ' gives Journal.
                                    If Special_Arg.ItemArray.Count <> 0 And Special_Arg.ItemArray.Count <> 1 Then
                                        If ISSNs_Arg.ItemArray(2).ToString.ToLower.StartsWith("issn") Then
                                            Special_Arg(Output) = Special_Arg(Output).ToString.Replace(OutPubType, tblJrnl)
                                        ElseIf ISSNs_Arg.ItemArray(2).ToString.ToLower.StartsWith("isbn") Then
                                            Special_Arg(Output) = Special_Arg(Output).ToString.Replace(OutPubType, tblBook)
                                        Else
                                            Special_Arg(Output) = Special_Arg(Output).ToString.Replace(OutPubType, tblJrnl)
                                        End If
                                    End If
                                End If

                                ' Each request table goes into the shared DataSet that
                                ' Gerenate_xml_Output later writes out in insertion order.
                                DS_Docline_Requests.Tables.Add(Docline_Request_Table)
                            End If

                        Next

                        ' Set request count
                        Request_Count = DS_Docline_Requests.Tables.Count

                        ' DS_Docline_Requests is cleared only by Reset. The count therefore
                        ' includes tables from earlier parses unless Set_Docline_Source_file ran
                        ' in between.
                        If Request_Count > 0 Then
                            ' LDF001 is Success type, so Message_Center moves Status_Docline_Parse
                            ' from None to Success. LDF002 is Failure type and marks it Failure
                            ' instead.
                            Message_Center(Message_Code.LDF001)  '${request count} Docline request(s) were successfully parsed'
                        Else
                            Message_Center(Message_Code.LDF002) 'The Docline source file does not contain any requests.'
                        End If

                    Else
                        ' Reached when Docline_File_check rejected the file. LDF003 is Failure
                        ' type, so the parse status becomes Failure.
                        Message_Center(Message_Code.LDF003) '"The Docline source file does not contain any requests"
                    End If

                Else
                    ' The source file vanished between selection and parsing.
                    Message_Center(Message_Code.LDF004)  'The Docline source file: Is inaccessible Please check your permissions'
                End If
            Catch ex As Exception
                ' Any exception in extraction lands here, including DuplicateNameException from
                ' Tables.Add. LDF005 is Failure type and is both prompted and logged.
                Message_Center(Message_Code.LDF005) 'Unable to parse the Docline source file: ${absolute path of source file}. \r\nPlease refer logs: ${absolute path of log file} for details'
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs only after a successful parse. It writes one TABLE per request DataTable, re-reads the
    ''' XML to check that the TABLE count equals Request_Count, and only then saves it. The outcome
    ''' goes into Status_XML_Creation through GXO002 (Success) or the first Failure-type GXO code.
    ''' </summary>
    Public Sub Gerenate_xml_Output()
        If On_Error = False Then
            Try

                Dim With_XML_Header As String = "XML_Header"
                Dim Without_XML_Header As String = "Output"
                Dim Body_XML_Node As String = "BODY"
                Dim Table_XML_Node As String = "TABLE"
                Dim Td_XML_Node As String = "TD"

                ' Create Output_XML File Name
                Generate_Ouput_FileName()

                ' Both FileInfos use the new Output_Filename, so the backup copy also gets the
                ' timestamped .txt name. They must be set before any GXO message, because GXO008
                ' fills in the output file's name.
                File_Docline_Output_XML_Output = New FileInfo(Folder_Docline_XML_Output.FullName & "\" & Output_Filename)
                File_Docline_Backup_Source = New FileInfo(Folder_Docline_Source_Backup.FullName & "\" & Output_Filename)

                ' check if output directory exists
                If Folder_Docline_XML_Output.Exists Then
                    ' Status_Docline_Parse becomes Success only through LDF001, which is sent only
                    ' when at least one request table exists.
                    If Status_Docline_Parse = Process_Status.Success Then

                        If DS_Docline_Requests.Tables.Count > 0 Then

                            ' The XML is built in memory first, so nothing reaches disk until the
                            ' TABLE count has been checked.
                            Using xmlDataStream As New MemoryStream

                                Dim XmlWriterSettings As New XmlWriterSettings
                                XmlWriterSettings.Indent = True
                                ' Encoding.Unicode is UTF-16, which sets the encoding named in the
                                ' XML declaration.
                                XmlWriterSettings.Encoding = Encoding.Unicode


                                ' XmlWriterSettings.CloseOutput defaults to False, so disposing
                                ' this writer leaves xmlDataStream open for the load that follows.
                                Using xtwMyXMLData As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(xmlDataStream, XmlWriterSettings)

                                    ' Begin Writing XML File 
                                    xtwMyXMLData.WriteStartDocument()

                                    ' Create the root element
                                    xtwMyXMLData.WriteStartElement(Body_XML_Node)

                                    ' Iterate through each table object in each table in the dataset
                                    For Each dt As DataTable In DS_Docline_Requests.Tables

                                        ' Create each Request as Table element
                                        xtwMyXMLData.WriteStartElement(Table_XML_Node)

                                        ' Rows come out in template order, so the TD sequence is
                                        ' the same for every request. Example: the PubMed row
                                        ' writes <TD>PubMed UI:</TD><TD>12345</TD>, while the
                                        ' barcode row, which has no header, writes only its value
                                        ' TD.
                                        For Each row As DataRow In dt.Rows ' iterate through each row of a Request

                                            If Not (row(With_XML_Header).ToString() = (DBNull.Value.ToString())) And
                                                Not (row(With_XML_Header).ToString() = String.Empty) Then
                                                xtwMyXMLData.WriteElementString(Td_XML_Node, row(With_XML_Header))
                                            End If
                                            ' The value TD is written even when Output is empty,
                                            ' keeping field positions fixed across requests.
                                            xtwMyXMLData.WriteElementString(Td_XML_Node, row(Without_XML_Header))
                                        Next

                                        xtwMyXMLData.WriteEndElement()
                                    Next

                                    ' GXO001 is Info type and leaves the XML status at None.
                                    Message_Center(Message_Code.GXO001) ' "Writing XML nodes to text file (" & Output_Filename & ")"

                                    ' Closes BODY; each TABLE was closed inside the loop.
                                    xtwMyXMLData.WriteEndElement()

                                    xtwMyXMLData.WriteEndDocument()

                                    ' Flush pushes the buffered XML into the stream, and rewinding
                                    ' lets XmlDocument.Load read it from the first byte; without
                                    ' the rewind, Load would start at the end of the stream.
                                    xtwMyXMLData.Flush()
                                    xmlDataStream.Position = 0

                                End Using


                                Dim Output_XML As Xml.XmlDocument

                                Output_XML = New Xml.XmlDocument
                                ' Re-parsing the written bytes confirms they form well-formed XML
                                ' before anything is saved; a parse error throws into the GXO010
                                ' handler.
                                Output_XML.Load(xmlDataStream)

                                If Output_XML.HasChildNodes Then

                                    ' Validate Conversion
                                    If Output_XML.GetElementsByTagName(Table_XML_Node).Count = Request_Count Then
                                        If File_Docline_Output_XML_Output.Exists Then
                                            ' GXO008 is Info type; Save below replaces the
                                            ' existing file.
                                            Message_Center(Message_Code.GXO008)
                                        End If


                                        Output_XML.Save(File_Docline_Output_XML_Output.FullName)
                                        ' FileInfo caches Exists from when it was created, so
                                        ' Refresh is needed to see the file Save just wrote.
                                        File_Docline_Output_XML_Output.Refresh()

                                        If File_Docline_Output_XML_Output.Exists Then
                                            ' GXO002 sets Status_XML_Creation to Success. GXO003
                                            ' is also Success type but does not change a status
                                            ' that is already set.
                                            Message_Center(Message_Code.GXO002)           ' "Conversion of the Docline source file to the load Request XML format was successful!"
                                            Message_Center(Message_Code.GXO003)   ' "The load Request XML file was successfully created in ${absolute path of destination directory}"
                                        Else
                                            Message_Center(Message_Code.GXO004)   '"The load Request XML file was not successfully written to ${absolute path of destination directory}"
                                        End If
                                    Else
                                        Message_Center(Message_Code.GXO005) '"The load Request XML file does not contain the same number of requests as the source Docline file"
                                    End If
                                Else
                                    Message_Center(Message_Code.GXO006) 'Conversion of the Docline source file to load Request XML format has failed.
                                End If

                            End Using
                        End If

                    Else
                        ' GXO007 is Failure type and marks XML creation failed, which in turn
                        ' blocks the backup.
                        Message_Center(Message_Code.GXO007) 'The source Docline file was not parsed successfully.
                    End If

                Else
                    ' GXO009 is Failure type, so Status_XML_Creation becomes Failure.
                    Message_Center(Message_Code.GXO009) ' The selected output destination directory does not exist (${absolute path of destination directory}).
                End If

            Catch ex As Exception
                ' Catches exceptions from building, re-parsing or saving the XML. GXO010 is
                ' Failure type.
                Message_Center(Message_Code.GXO010) 'An unexpected error has occurred while converting the docline source file to load Request XML format

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Needs both parse and XML creation to be Success and ignores On_Error. There is no Try here,
    ''' so an IO exception from Create or CopyTo reaches the caller. BDS004 is the only BDS code of
    ''' Success type and no BDS code is Failure type, so Status_Backup_Docline_Source moves only
    ''' from None to Success.
    ''' </summary>
    Public Sub Backup_Docline_Source_File()

        If Status_Docline_Parse = Process_Status.Success Then

            If Status_XML_Creation = Process_Status.Success Then
                If Folder_Docline_Source_Backup.Exists = False Then
                    Message_Center(Message_Code.BDS001)
                    ' DirectoryInfo caches Exists, so Refresh is needed before the check below
                    ' sees the folder just created.
                    Folder_Docline_Source_Backup.Create()
                    Folder_Docline_Source_Backup.Refresh()
                End If


                ' Transfer Source file to the Docline Backup Source Folder

                If Folder_Docline_Source_Backup.Exists Then
                    If File_Docline_Backup_Source.Exists = False Then
                        Message_Center(Message_Code.BDS002)    ' "Copying the docline source file into a the backup folder directory.")
                        ' The copy takes the timestamped Output_Filename set in
                        ' Gerenate_xml_Output, e.g. "req - <timestamp>.txt", not the source file's
                        ' own name.
                        File_Docline_Source.CopyTo(File_Docline_Backup_Source.FullName)
                    Else
                        Message_Center(Message_Code.BDS003)    ' "The Docline source file already exists. The file has been overwritten."
                        ' The True argument lets CopyTo replace a same-named copy left by a run
                        ' within the same second.
                        File_Docline_Source.CopyTo(File_Docline_Backup_Source.FullName, True)
                    End If
                    ' Refresh backup file information object
                    File_Docline_Backup_Source.Refresh()

                    ' Validate Docline Source file has been copied into backup folder
                    If File_Docline_Backup_Source.Exists Then
                        ' BDS004 is the one message that sets Status_Backup_Docline_Source to
                        ' Success.
                        Message_Center(Message_Code.BDS004)     '  "The Docline source file was copied successfully into {?Folder Path to Backup Source}."
                    Else
                        Message_Center(Message_Code.BDS005)     ' "The Docline source file was not copied successsully into {?Folder Path to Backup Source}."
                    End If
                Else
                    Message_Center(Message_Code.BDS006)         '"The Docline source backup folder was not detected ({?Folder Path to Backup Source})."
                End If
            Else
                Message_Center(Message_Code.BDS007)             ' "The Docline source file was not successfully converted to XML. No backup made."
            End If

        Else
            Message_Center(Message_Code.BDS008)                  ' "The Docline source file as it was not converted to load XML successfully. In this case a backup is not required."
        End If


    End Sub
#End Region

#Region "Privates"
    ''' <summary>
    ''' Removes only these four literal fragments; any other markup in a value stays. Runs of spaces
    ''' left by the removals are then collapsed. Example: "a  &lt;/div&gt;  b" becomes "a    b" and
    ''' then "a b".
    ''' </summary>
    Private Function Replace_Html_Tags(ByVal Value As String) As String

        Dim Modified_Value As String = Value
        Dim Exceptions As New List(Of String)

        ' Add Exception strings
        Exceptions.Add("</td>")
        Exceptions.Add("</div>")
        ' This wrapper surrounds the create date and appears in that row's whole match.
        Exceptions.Add("<div class=""text-right"">")
        Exceptions.Add("<span class=""space""></span>")

        For Each Rule As String In Exceptions
            Modified_Value = Modified_Value.Replace(Rule, String.Empty)
        Next

        ' Only spaces are collapsed; tabs and line breaks are untouched here.
        Modified_Value = Text.RegularExpressions.Regex.Replace(Modified_Value, " {2,}", " ")

        Return Modified_Value
    End Function

    ''' <summary>
    ''' Gives a header only for the ISSNs row; for any other element it returns Nothing. The ISSN
    ''' test runs first and "ISSN: " is the fallback. Examples: "1234-5678" gives ISSN; "0306406152"
    ''' has no hyphen, fails the ISSN test, matches ten ISBN characters and gives ISBN; "none" gives
    ''' ISSN.
    ''' </summary>
    Private Function Bulid_Custom_XML_header(ByVal DR As DataRow) As String
        Dim Output_Value As String = "Value"
        ' Four non-space characters, a hyphen and four more, found anywhere in the value, since
        ' Regex_Text_Validator does not anchor the pattern.
        Dim ISSN_Regex As String = "[\S]{4}\-[\S]{4}"
        ' An optional "ISBN" prefix (with optional hyphens, "10" or "13", spaces and ": ")
        ' followed by 13 or 10 characters from 0-9, X or x, each of which may be followed by
        ' hyphens or spaces.
        Dim ISBN_Regex As String = "(ISBN[-]*(1[03])*[ ]*(: ){0,1})*(([0-9Xx][- ]*){13}|([0-9Xx][- ]*){10})"
        Dim XML_Header_Value As String = Nothing

        If DR("Element") = Lookup_Docline_Tag("issns") Then
            If Regex_Text_Validator(DR(Output_Value).ToString, ISSN_Regex) Then
                XML_Header_Value = "ISSN: "
            ElseIf Regex_Text_Validator(DR(Output_Value).ToString, ISBN_Regex) Then
                XML_Header_Value = "ISBN: "
            Else
                XML_Header_Value = "ISSN: "
            End If
        End If

        Return XML_Header_Value

    End Function


    ''' <summary>
    ''' Builds either the field-pattern table used for every request or the message table read by
    ''' Message_Center. Pattern rows pass four of the six columns, so Value and Output start as
    ''' DBNull, which the parse tests for. The row order here is the TD order in the output XML.
    ''' </summary>
    Private Function Create_Data_Table(ByVal Output_Type As Table_Types) As DataTable

        Dim DTbl As DataTable = New DataTable

        ' Create table columns Schema
        If Output_Type = Table_Types.Docline Then
            DTbl.Columns.Add("Element", Type.GetType("System.String"))
            DTbl.Columns.Add("RegEx", Type.GetType("System.String"))
            DTbl.Columns.Add("XML_Header", Type.GetType("System.String"))
            ' True means the pattern runs on the chunk as read; False means it runs on the
            ' flattened single-line text.
            DTbl.Columns.Add("Use_Default_Data", Type.GetType("System.Boolean"))
            DTbl.Columns.Add("Value", Type.GetType("System.String"))
            DTbl.Columns.Add("Output", Type.GetType("System.String"))
        ElseIf Output_Type = Table_Types.Messaging Then
            DTbl.Columns.Add("Code", Type.GetType("System.String"))
            DTbl.Columns.Add("Message", Type.GetType("System.String"))
            ' Holds a Msg_Type stored as an integer, which Message_Center casts back.
            DTbl.Columns.Add("Type", Type.GetType("System.Int32"))
            DTbl.Columns.Add("Log", Type.GetType("System.Boolean"))
            DTbl.Columns.Add("Prompt", Type.GetType("System.Boolean"))
        End If


        ' Populate Requests
        If Output_Type = Table_Types.Docline Then
            ' The barcode value sits in a span, so this pattern ends at </span> rather than </td>.
            ' The lookbehind matches the class attribute's closing quote and bracket.
            DTbl.Rows.Add(Lookup_Docline_Tag("barcode"), "(?<=barcode\""\>)(.*)(?=\<\/span\>)", Nothing, True)                                            ' barcode Does not contain a header name
            DTbl.Rows.Add(Lookup_Docline_Tag("reqnum"), "(?<=req-reqnum\""\>)(.*)(?=\<\/div\>)", Nothing, True)                                          ' Request #
            ' Lazy, and run on the flattened text. The whole match includes the optional leading
            ' spaces, the text-right div and the closing </div>, which later cleanup strips.
            DTbl.Rows.Add(Lookup_Docline_Tag("create"), "(?<=req-create\""\>)\s*\<div class\=\""text-right"">(.*?)(\<\/div\>)", "Received:", False)    ' Create date
            DTbl.Rows.Add(Lookup_Docline_Tag("delivery"), "(?<=req-delivery\""\>)(.*?)(\<\/td\>)", Nothing, False)                                       ' Delivery Method:
            DTbl.Rows.Add(Lookup_Docline_Tag("institution"), "(?<=req-institution\""\>)(.*)(?=\<\/td\>)", Nothing, True)                                  ' Institution
            DTbl.Rows.Add(Lookup_Docline_Tag("department"), "(?<=req-department\""\>)(.*)(?=\<\/td\>)", Nothing, True)                                    ' department
            DTbl.Rows.Add(Lookup_Docline_Tag("street1"), "(?<=req-street1\""\>)(.*)(?=\<\/td\>)", Nothing, True)                                          ' street 1
            DTbl.Rows.Add(Lookup_Docline_Tag("street2"), "(?<=req-street2\""\>)(.*)(?=\<\/td\>)", Nothing, True)                                          ' street 2
            DTbl.Rows.Add(Lookup_Docline_Tag("location"), "(?<=req-location\""\>)(.*)(?=\<\/td\>)", Nothing, True)                                        ' location
            DTbl.Rows.Add(Lookup_Docline_Tag("special"), "(?<=req-special\""\>)(.*?)(\<\/td\>)", Nothing, False)                                           ' Special Category
            DTbl.Rows.Add(Lookup_Docline_Tag("journaltitle"), "(?<=req-journaltitle\""\>)(.*)(?=\<\/td\>)", "Title:", True)                               ' Journal/Title
            DTbl.Rows.Add(Lookup_Docline_Tag("journaltitleabbrev"), "(?<=req-journaltitleabbrev\""\>)(.*)(?=\<\/td\>)", "Title Abbrev:", True)            ' Journal/Title Abbrev
            DTbl.Rows.Add(Lookup_Docline_Tag("citation"), "(?<=req-citation\""\>)(.*)(?=\<\/td\>)", "Citation:", True)                                      ' Citation
            DTbl.Rows.Add(Lookup_Docline_Tag("articletitle"), "(?<=req-articletitle\""\>)(.*)(?=\<\/td\>)", "Article:", True)                                ' Article
            DTbl.Rows.Add(Lookup_Docline_Tag("authors"), "(?<=req-authors\""\>)(.*)(?=\<\/td\>)", "Author:", True)                                           ' Author/Organization
            DTbl.Rows.Add(Lookup_Docline_Tag("nlmui"), "(?<=req-nlmui\""\>)(.*?)(\<\/td\>)", "NLM Unique ID:", False)                                        ' NLM Unique ID
            DTbl.Rows.Add(Lookup_Docline_Tag("pmid"), "(?<=req-pmid\""\>)(.*)(?=\<\/td\>)", "PubMed UI:", True)                                              ' PubMed ID
            ' "*Evaluate*" tells the parse to replace this header with Bulid_Custom_XML_header's
            ' ISSN or ISBN label.
            DTbl.Rows.Add(Lookup_Docline_Tag("issns"), "(?<=req-issns\""\>)(.*?)(\<\/td\>)", "*Evaluate*", False)                                            ' ISSNs
            DTbl.Rows.Add(Lookup_Docline_Tag("fillfrom"), "(?<=req-fillfrom\""\>)(.*)(?=\<\/td\>)", "Fill from:", True)                                      ' Fill From
            DTbl.Rows.Add(Lookup_Docline_Tag("nlmcall"), "(?<=req-nlmcall\""\>)(.*)(?=\<\/td\>)", Nothing, True)                                             '  NLM Call#
            DTbl.Rows.Add(Lookup_Docline_Tag("publisher"), "(?<=req-publisher\""\>)(.*)(?=\<\/td\>)", "Publisher:", True)                                     ' Publisher
            DTbl.Rows.Add(Lookup_Docline_Tag("copyright"), "(?<=req-copyright\""\>)(.*)(?=\<\/td\>)", "Copyright:", True)                                     ' Copyright
            DTbl.Rows.Add(Lookup_Docline_Tag("authorization"), "(?<=req-authorization\""\>)(.*)(?=\<\/td\>)", "Authorization:", True)                         ' Authorization
            DTbl.Rows.Add(Lookup_Docline_Tag("needby"), "(?<=req-needby\""\>)(.*?)(\<\/td\>)", "Need By:", False)                                            ' Need By 
            DTbl.Rows.Add(Lookup_Docline_Tag("maxcost"), "(?<=req-maxcost\""\>)(.*?)(\<\/td\>)", "Maximum Cost:", False)                                      ' Maximum Cost
            DTbl.Rows.Add(Lookup_Docline_Tag("patron"), "(?<=req-patron\""\>)(.*)(?=\<\/td\>)", "Patron Name:", True)                                        ' Patron Name
            DTbl.Rows.Add(Lookup_Docline_Tag("phone"), "(?<=req-phone\""\>)(.*?)(\<\/td\>)", "Phone:", False)                                                ' Phone
            DTbl.Rows.Add(Lookup_Docline_Tag("fax"), "(?<=req-fax\""\>)(.*)(?=\<\/td\>)", "Fax:", True)                                                      ' Fax   
            DTbl.Rows.Add(Lookup_Docline_Tag("email"), "(?<=req-email\""\>)(.*)(?=\<\/td\>)", "Email:", True)                                                ' Email
            DTbl.Rows.Add(Lookup_Docline_Tag("altdeliv"), "(?<=req-altdeliv\""\>)(.*)(?=\<\/td\>)", "Alt Delivery:", True)                                    ' Alt Delivery
            DTbl.Rows.Add(Lookup_Docline_Tag("comments"), "(?<=req-comments\""\>)(.*)(?=\<\/td\>)", "Comments:", True)                                        ' Comments
            DTbl.Rows.Add(Lookup_Docline_Tag("legal"), "(?<=req-legal\""\>)(.*?)(\<\/td\>)", Nothing, False)                                                  ' Legal?
            DTbl.Rows.Add(Lookup_Docline_Tag("billlibid"), "(?<=req-billlibid\""\>)(.*)(?=\<\/td\>)", Nothing, True)                                          ' Bill LibID
            DTbl.Rows.Add(Lookup_Docline_Tag("billinstitution"), "(?<=req-billinstitution\""\>)(.*)(?=\<\/td\>)", Nothing, True)                             ' Bill Institution
            DTbl.Rows.Add(Lookup_Docline_Tag("billdepartment"), "(?<=req-billdepartment\""\>)(.*)(?=\<\/td\>)", Nothing, True)                                ' Bill Department
            DTbl.Rows.Add(Lookup_Docline_Tag("billlocation"), "(?<=req-billlocation\""\>)(.*)(?=\<\/td\>)", Nothing, True)
            DTbl.Rows.Add(Lookup_Docline_Tag("billstreet1"), "(?<=req-billstreet1\""\>)(.*)(?=\<\/td\>)", Nothing, True)
            DTbl.Rows.Add(Lookup_Docline_Tag("billstreet2"), "(?<=req-billstreet2\""\>)(.*)(?=\<\/td\>)", Nothing, True)
            DTbl.Rows.Add(Lookup_Docline_Tag("odyssey"), "(?<=req-odyssey\""\>)(.*)(?=\<\/td\>)", "Odyssey:", True)                                         ' Odyssey
            DTbl.Rows.Add(Lookup_Docline_Tag("librarygroups"), "(?<=req-librarygroups\""\>)(.*?)(\<\/td\>)", "Library Groups:", False)                        ' Library Groups
            DTbl.Rows.Add(Lookup_Docline_Tag("borrow"), "(?<=req-borrow\""\>)(.*)(?=\<\/td\>)", Nothing, True)                                                ' Borrow
        ElseIf Output_Type = Table_Types.Messaging Then
            ' Message_Center finds a row by the Code text, and the first row wins when codes
            ' repeat. Log and Prompt decide whether the text is logged and shown; ${…} and {?…}
            ' markers are filled in at send time. Every code sent to Message_Center needs a row
            ' here.
            DTbl.Rows.Add("LS000", "Please select a request file destination directory.", Msg_Type.Failure, False, True)
            DTbl.Rows.Add("LS001", "Please select a Docline source file", Msg_Type.Failure, False, True)
            DTbl.Rows.Add("LS001", "Please select a Docline source file", Msg_Type.Failure, False, True)
            DTbl.Rows.Add("LS003", "Please select a valid Docline backup folder", Msg_Type.Failure, False, True)
            DTbl.Rows.Add("LS005", "Please select a valid Docline converter log folder", Msg_Type.Info, False, True)
            ' Parse
            DTbl.Rows.Add("LDF000", "Attempting To extract Docline Requests from ${absolute path of source file})", Msg_Type.Info, True, False)
            DTbl.Rows.Add("LDF001", "${request count} Docline request(s) were successfully parsed", Msg_Type.Success, True, False)
            DTbl.Rows.Add("LDF002", "The Docline source file does not contain any requests.", Msg_Type.Failure, True, False)
            DTbl.Rows.Add("LDF003", "The Docline source file does not contain any requests", Msg_Type.Failure, True, False)
            DTbl.Rows.Add("LDF004", "The Docline source file: ${absolute path of source file} is inaccessible." & vbCrLf & "Please check your file permissions.", Msg_Type.Failure, True, False)
            DTbl.Rows.Add("LDF005", "Unable to parse the Docline source file: ${absolute path of source file}." & vbCrLf & "Please refer logs: ${absolute path of log file} for details.", Msg_Type.Failure, True, True)

            'Generate XML Output
            DTbl.Rows.Add("GXO001", "Writing XML nodes To text file ({?File Path To output XML})", Msg_Type.Info, True, False)
            DTbl.Rows.Add("GXO002", "Conversion Of the Docline source file To the load Request XML format was successful!", Msg_Type.Success, True, False)
            DTbl.Rows.Add("GXO003", "The load Request XML file was successfully created in ${absolute path of destination directory}", Msg_Type.Success, True, True)
            DTbl.Rows.Add("GXO004", "The load Request XML file was not successfully written To ${absolute path of destination directory}", Msg_Type.Failure, True, True)
            DTbl.Rows.Add("GXO005", "The load Request XML file does not contain the same number Of requests As the source Docline file", Msg_Type.Failure, True, True)
            DTbl.Rows.Add("GXO006", "Conversion Of the Docline source file To load Request XML format has failed", Msg_Type.Failure, True, True)
            DTbl.Rows.Add("GXO007", "The source Docline file was Not parsed successfully", Msg_Type.Failure, True, True)
            DTbl.Rows.Add("GXO008", "The file {?File name To output XML} already exist In ${absolute path of destination directory}  Overwriting the existing file", Msg_Type.Info, True, True)
            DTbl.Rows.Add("GXO009", "The selected output destination directory does not exist (${absolute path of destination directory} ).Creating destination directory", Msg_Type.Failure, True, True)
            DTbl.Rows.Add("GXO010", "An unexpected error has occurred while converting the Docline source file To Load Request XML format", Msg_Type.Failure, True, True)

            'backup_Docline_Source
            DTbl.Rows.Add("BDS001", "Creating Docline source backup folder ({?Folder Path To Backup Source})", Msg_Type.Info, True, False)
            DTbl.Rows.Add("BDS002", "Copying the Docline source file into a the backup folder directory", Msg_Type.Info, True, False)
            DTbl.Rows.Add("BDS003", "The Docline source file already exists in {?Folder Path To Backup Source}. The file has been overwritten", Msg_Type.Info, True, False)
            DTbl.Rows.Add("BDS004", "The Docline source file was copied successfully into {?Folder Path To Backup Source}", Msg_Type.Success, True, False)
            DTbl.Rows.Add("BDS005", "The Docline source file was not copied successfully into {?Folder Path To Backup Source}", Msg_Type.Info, True, False)
            DTbl.Rows.Add("BDS006", "The Docline source backup folder was not detected ({?Folder Path To Backup Source})", Msg_Type.Info, True, False)
            DTbl.Rows.Add("BDS007", "The Docline source file was not successfully converted To XML. No backup was made", Msg_Type.Info, True, False)
            DTbl.Rows.Add("BDS008", "The Docline source file as it was not converted To load XML successfully. In this case a backup is not required", Msg_Type.Info, True, False)


        End If

        Return DTbl

    End Function

    ''' <summary>
    ''' Selects which schema and rows Create_Data_Table builds.
    ''' </summary>
    Public Enum Table_Types
        Docline
        Messaging
    End Enum
    ''' <summary>
    ''' Rewrites an extracted value according to its element class; elements not listed are returned
    ''' unchanged. An exception shows its message in a MsgBox even when Enable_User_Prompts is
    ''' False, and the value as changed so far is returned.
    ''' </summary>
    Private Function Customize_Output_Values(ByVal Ref_Tag As String, ByVal Input_Value As String) As String
        Dim Output_Value As String = Input_Value

        Try
            If Ref_Tag = Lookup_Docline_Tag("reqnum") Then
                'request #
                Dim OutputTxt1 As String = "Request # "
                Dim OutputTxt2 As String = "Request: "
                ' Example: "Request # 12345" becomes "Request: 12345".
                Output_Value = Output_Value.Replace(OutputTxt1, OutputTxt2)
            ElseIf Ref_Tag = Lookup_Docline_Tag("delivery") Then
                'request # delivery arg
                If Output_Value.Contains(":") Then
                    ' Splits on every colon and rewrites only when there are exactly two parts.
                    ' Example: "ARIEL TO:abc" becomes "Ariel To:abc", while a value with a second
                    ' colon passes through unchanged. The label must match exactly, so "Ariel To "
                    ' with a trailing space is left as is.
                    Dim DeliveryState As String() = Output_Value.Split(CChar(":"))
                    If DeliveryState.Count = 2 Then
                        If DeliveryState(0).ToLower = "ariel to" Then
                            DeliveryState(0) = "Ariel To"
                        ElseIf DeliveryState(0).ToLower = "email (pdf) to" Then
                            DeliveryState(0) = "Email (PDF) To"
                        ElseIf DeliveryState(0).ToLower = "email (tiff) to" Then
                            DeliveryState(0) = "Email (TIFF) To"
                        ElseIf DeliveryState(0).ToLower = "odyssey to" Then
                            DeliveryState(0) = "Odyssey To"
                        ElseIf DeliveryState(0).ToLower = "web (pdf) to" Then
                            ' Both web variants swap "To" for "For".
                            DeliveryState(0) = "Web (PDF) For"
                        ElseIf DeliveryState(0).ToLower = "web (tiff) to" Then
                            DeliveryState(0) = "Web (TIFF) For"

                        End If
                        ' The label is recased and the part after the colon is kept as it was.
                        Output_Value = String.Join(":", DeliveryState)
                    End If
                End If
            ElseIf Ref_Tag = Lookup_Docline_Tag("special") Then
                ' request # special arg
                'Declares Text for (Query)Above
                Dim Special_Arg As String = Nothing

                ' "rush" is tested first, so a value mentioning both rush and urgent patient care
                ' gets the RUSH prefix.
                If Output_Value.ToLower.Contains("rush") Then
                    Special_Arg = "RUSH "
                ElseIf Output_Value.ToLower.Contains("urgent patient care") Then
                    Special_Arg = "Urgent Patient Care "
                End If

                ' Selects Output For The Module (Special)
                If Output_Value.ToLower.Contains("copy") Then
                    Output_Value = Special_Arg & "DOCLINE: %PubType% Copy"
                ElseIf Output_Value.ToLower.Contains("loan") Then
                    Output_Value = Special_Arg & "DOCLINE: %PubType% Original"
                Else
                    Output_Value = Special_Arg & "DOCLINE: %PubType% Copy"
                End If

            ElseIf Ref_Tag = Lookup_Docline_Tag("copyright") Then

                Dim OutputTxt1 As String = "Copyright Compliance Laws"
                Dim OutputTxt2 As String = "Copyright Compliance Law"

                If Output_Value.Contains(OutputTxt1) Then
                    Output_Value = Output_Value.Replace(OutputTxt1, OutputTxt2)
                End If
            ElseIf Ref_Tag = Lookup_Docline_Tag("maxcost") Then

                Dim Maxcost_Arg As String = "free"
                Dim Maxcost_OutputTxt3 As String = "Free"

                'Renames Request Maximum Cost
                If Output_Value.ToLower = Maxcost_Arg Then
                    Output_Value = Maxcost_OutputTxt3
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Return Output_Value
    End Function

    ''' <summary>
    ''' IsMatch looks for the pattern anywhere in the text, since neither pattern passed here is
    ''' anchored.
    ''' </summary>
    Private Function Regex_Text_Validator(ByVal Text_Element As String, ByVal Expression As String) As Boolean
        Return Text.RegularExpressions.Regex.IsMatch(Text_Element, Expression)
    End Function

    ''' <summary>
    ''' Declares the urlmon.dll content-sniffing call used by GetMimeType, which ties this check to
    ''' Windows.
    ''' </summary>
    <DllImport("urlmon.dll", EntryPoint:="FindMimeFromData", CharSet:=CharSet.Auto)>
    Private Shared Function FindMimeFromData(ByVal pBC As IntPtr,
                                             <MarshalAs(UnmanagedType.LPWStr)> ByVal pwzUrl As String,
                                             <MarshalAs(UnmanagedType.LPArray, ArraySubType:=UnmanagedType.I1, SizeParamIndex:=3)> ByVal pBuffer As Byte(),
                                             ByVal cbSize As Integer,
                                             <MarshalAs(UnmanagedType.LPWStr)> ByVal pwzMimeProposed As String,
                                             ByVal dwMimeFlags As Integer,
                                             <MarshalAs(UnmanagedType.LPWStr)> ByRef ppwzMimeOut As String,
                                             ByVal dwReserved As Integer) As Integer
    End Function

    ''' <summary>
    ''' Samples the first 4096 bytes at most; a 10,000-byte file is judged on its first 4096. The VB
    ''' array bound makes the buffer dataLength + 1 bytes, while cbSize tells the call to look at
    ''' dataLength of them. CInt runs before the cap, so a file larger than Integer.MaxValue bytes
    ''' throws OverflowException, which Docline_File_check turns into False.
    ''' </summary>
    Private Shared Function GetMimeType(ByVal [file] As String) As String
        Dim mimeType As String = Nothing
        Dim fileInfo As New FileInfo([file])
        Dim dataLength As Integer = CInt(fileInfo.Length)

        If dataLength > 4096 Then
            dataLength = 4096
        End If

        Dim fileStream As New FileStream([file], FileMode.Open, FileAccess.Read)

        Dim buffer As Byte() = New Byte(dataLength) {}

        fileStream.Read(buffer, 0, dataLength)
        fileStream.Close()

        ' The file path goes in as the URL argument, and the detected type comes back through the
        ' ByRef mimeType. If nothing is set, Nothing is returned, which the allowed list does not
        ' contain.
        Dim result As Integer = FindMimeFromData(IntPtr.Zero, [file], buffer, dataLength, Nothing, 0, mimeType, 0)

        Return mimeType
    End Function

    ''' <summary>
    ''' Returns the class name for a short tag, or Nothing for an unknown tag, which gives a pattern
    ''' row with an empty Element that the parse skips. A Nothing key makes ContainsKey throw
    ''' ArgumentNullException, and the Catch turns that into Nothing too.
    ''' </summary>
    Private Function Lookup_Docline_Tag(ByVal Docline_tag As String) As String
        Dim LookupVal As String = Nothing

        Try
            If DoclineHTML_tags.ContainsKey(Docline_tag) Then

                LookupVal = DoclineHTML_tags.Item(Docline_tag)

            End If
        Catch ex As Exception
            LookupVal = Nothing

        End Try

        Return LookupVal

    End Function

    ''' <summary>
    ''' Returns a Boolean boxed as Object. The file must exist, sniff as text/plain or text/html,
    ''' and contain the marker on a single line (case-sensitive). Reading stops at the first hit.
    ''' Any exception, such as an unreadable file, counts as not a DOCLINE file.
    ''' </summary>
    Public Function Docline_File_check(ByVal Docline_File_Path As String) As Object
        Dim Is_Docline_File As Boolean = False
        Dim Allowed_Mime_Types As New List(Of String)

        ' Accepted source file types
        Allowed_Mime_Types.Add("text/plain")
        Allowed_Mime_Types.Add("text/html")

        Try
            If IO.File.Exists(Docline_File_Path) Then
                If Allowed_Mime_Types.Contains(GetMimeType(Docline_File_Path)) Then
                    Using Reader As New StreamReader(Docline_File_Path)
                        Dim Docline_Marker As String = "Mark All As Receipted and Return To DOCLINE"

                        ' Look for the Docline marker line by line
                        While Reader.Peek() >= 0
                            If Reader.ReadLine().Contains(Docline_Marker) Then
                                Is_Docline_File = True
                                Exit While
                            End If
                        End While
                    End Using
                Else
                    Is_Docline_File = False
                End If
            Else
                Is_Docline_File = False
            End If
        Catch ex As Exception
            Is_Docline_File = False
        End Try

        Return Is_Docline_File
    End Function

    ''' <summary>
    ''' Reset runs first, so every status, the parsed requests and On_Error are cleared, including
    ''' an On_Error raised earlier by Set_Docline_XML_Output_Folder. VB string equality treats
    ''' Nothing and "" alike, so an empty path also gets LS001.
    ''' </summary>
    Public Sub Set_Docline_Source_file(ByVal Docline_file As String)

        Reset()

        If Docline_file = Nothing Then
            Message_Center(Message_Code.LS001)          ' "Please select a Docline source file"
            On_Error = True
            Exit Sub
        End If

        ' Set Output Files
        File_Docline_Source = New FileInfo(Docline_file)
        File_Docline_Source.Refresh()


        If File_Docline_Source.Exists Then
            ' Verify the source file is a Docline file
            isDocline = Docline_File_check(File_Docline_Source.FullName)
            Exit Sub
        Else
            Message_Center(Message_Code.LS001)          ' "Please select a Docline source file"
            On_Error = True
            Exit Sub

        End If
    End Sub

    ''' <summary>
    ''' Skipped entirely while On_Error is True. Message_Center builds the log path by appending the
    ''' file name directly to FullName, so a path passed here needs a trailing backslash, as the
    ''' default has.
    ''' </summary>
    Public Sub Set_Docline_Converter_Log_Folder(ByVal Directory_Path As String)
        If On_Error = False Then
            If Directory_Path = Nothing Then
                Directory_Path = Excuting_Path & "Logs\"
            End If

            Folder_Docline_Converter_Log = New DirectoryInfo(Directory_Path)
            Folder_Docline_Converter_Log.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' The folder need not exist yet; Backup_Docline_Source_File creates it when needed.
    ''' </summary>
    Public Sub Set_Docline_Source_Backup_Folder(ByVal Directory_Path As String)
        If Directory_Path = Nothing Then
            Directory_Path = Excuting_Path & "Download\Requests\"
        End If


        Folder_Docline_Source_Backup = New DirectoryInfo(Directory_Path)
        Folder_Docline_Source_Backup.Refresh()

    End Sub

    ''' <summary>
    ''' Unlike the backup folder, this one must already exist. A missing folder raises LS000 and
    ''' On_Error; an existing one does not clear an On_Error set earlier.
    ''' </summary>
    Public Sub Set_Docline_XML_Output_Folder(ByVal Directory_Path As String)
        If Directory_Path = Nothing Then
            Directory_Path = Excuting_Path & "Scanner\"
        End If
        Folder_Docline_XML_Output = New DirectoryInfo(Directory_Path)
        Folder_Docline_XML_Output.Refresh()

        If Folder_Docline_XML_Output.Exists = False Then
            Message_Center(Message_Code.LS000) 'Please select a request file destination directory

            On_Error = True
        End If

    End Sub

    Private Sub Generate_Ouput_FileName()
        Dim output_ide_format As String = "yyyyMMdd-HHmmss"
        Dim DateTime As String = Date.Now.ToString(output_ide_format)
        ' Replace removes every occurrence of the extension text: "req.html" gives "req", and
        ' "a.html.html" gives "a". A name without extension (a dropped file) is kept whole, since
        ' Replace throws on an empty search text.
        Dim source_file_name As String = File_Docline_Source.Name
        If File_Docline_Source.Extension <> String.Empty Then source_file_name = source_file_name.Replace(File_Docline_Source.Extension, String.Empty)
        ' The timestamp has one-second resolution, so two runs on the same source within a second
        ' share a name and the second run overwrites through GXO008. File_Extension makes the name
        ' end in .txt although the content is XML.
        Output_Filename = source_file_name & " - " & DateTime & File_Extension
    End Sub
    ''' <summary>
    ''' Clears per-file state only. Folders, file objects and the Enable_ switches keep their
    ''' values.
    ''' </summary>
    Public Sub Reset()
        Request_Count = 0
        Status_Docline_Parse = Process_Status.None
        Status_XML_Creation = Process_Status.None
        Status_Backup_Docline_Source = Process_Status.None

        ' Emptying the DataSet keeps table names from the previous file from colliding with the
        ' new file's request numbers.
        DS_Docline_Requests.Tables.Clear()
        isDocline = False
        Output_Filename = Nothing
        On_Error = False
    End Sub

    ''' <summary>
    ''' Handles every code sent by this class. It fills in placeholders, shows a message box when
    ''' both the row's Prompt and Enable_User_Prompts allow it, appends to the log when both Log and
    ''' Enable_Logging allow it, and then turns Success or Failure codes into status. The row lookup
    ''' needs a DT_Messaging row for the code.
    ''' </summary>
    Private Sub Message_Center(ByVal Code As Message_Code)
        Dim CodeColumn As String = "Code"
        Dim DisplayColumn As String = "Prompt"
        Dim LogColumn As String = "Log"
        Dim MsgColumn As String = "Message"
        Dim TypeColumn As String = "Type"
        ' The lookup uses the enum member's name, so renaming a Message_Code member breaks it.
        ' When several rows share a code, the first one is used.
        Dim MsgRow As DataRow = DT_Messaging.Select(CodeColumn & " ='" & Code.ToString() & "'").FirstOrDefault
        Dim Msg As String = Nothing

        'Get Message Row
        If MsgRow.ItemArray.Count = 5 Then
            Dim MsgType As Msg_Type = CInt(MsgRow(TypeColumn))
            ' Invokes Message
            Msg = CStr(MsgRow(MsgColumn))
            Dim Logging_Prompt As Boolean = CBool(MsgRow(LogColumn))
            Dim Display_Prompt As Boolean = CBool(MsgRow(DisplayColumn))

            ' modify message
            ' ************************************************************************************
            Dim Outputfile As String = "{?File name To output XML}"
            Dim OutputfilePath As String = "{?File Path To output XML}"
            Dim OutputFolder As String = "${absolute path of destination directory}"
            Dim OutputCount As String = "${request count}"
            Dim BackupFolder As String = "{?Folder Path To Backup Source}"
            Dim SourceFile As String = "${absolute path of source file}"
            Dim LogFile As String = "${absolute path of log file}"


            ' Each placeholder is replaced only when present. The output file name needs
            ' File_Docline_Output_XML_Output, which is set only in Gerenate_xml_Output, and GXO008
            ' is the only message that uses it.
            If Msg.Contains(Outputfile) Then
                Msg = Msg.Replace(Outputfile, File_Docline_Output_XML_Output.Name)
            End If

            If Msg.Contains(OutputfilePath) Then
                Msg = Msg.Replace(OutputfilePath, Folder_Docline_XML_Output.FullName)
            End If

            If Msg.Contains(OutputFolder) Then
                Msg = Msg.Replace(OutputFolder, Folder_Docline_XML_Output.FullName)
            End If

            If Msg.Contains(OutputCount) Then
                Msg = Msg.Replace(OutputCount, CStr(Request_Count))
            End If

            If Msg.Contains(BackupFolder) Then
                Msg = Msg.Replace(BackupFolder, Folder_Docline_Source_Backup.FullName)
            End If

            If Msg.Contains(SourceFile) Then
                ' The source-file placeholder is filled with the file name only, without its
                ' folder.
                Msg = Msg.Replace(SourceFile, File_Docline_Source.Name)
            End If

            If Msg.Contains(LogFile) Then
                ' The log-file placeholder is filled with the log folder path rather than the log
                ' file's own name.
                Msg = Msg.Replace(LogFile, Folder_Docline_Converter_Log.FullName)
            End If
            ' ************************************************************************************

            ' user prompt
            If Display_Prompt And Enable_User_Prompts Then

                Dim msgbtn As MessageBoxButtons = MessageBoxButtons.OK
                Dim MsgIcon As MessageBoxIcon = MessageBoxIcon.None
                Dim Caption As String = Nothing

                If MsgType = Msg_Type.Failure Then
                    MsgIcon = MessageBoxIcon.Error
                    Caption = "Docline Converter - Error"
                    On_Error = False
                ElseIf MsgType = Msg_Type.Info Then
                    MsgIcon = MessageBoxIcon.Information
                    Caption = "Docline Converter - Informational"
                ElseIf MsgType = Msg_Type.Success Then
                    MsgIcon = MessageBoxIcon.Information
                    Caption = "Docline Converter"
                ElseIf MsgType = Msg_Type.Warning Then
                    MsgIcon = MessageBoxIcon.Warning
                    Caption = " Docline Converter - Warning"

                End If

                MessageBox.Show(Msg, Caption, msgbtn, MsgIcon)
            End If

            ' Log Message
            If Logging_Prompt And Enable_Logging Then
                Dim Log_Message As String = Nothing

                Dim LogEntry As List(Of String) = New List(Of String)

                ' Set Message
                If Code = Message_Code.LDF000 Then

                    LogEntry.Add("****************************************")

                End If

                LogEntry.Add("Message Code: " & Code.ToString)
                LogEntry.Add("Time Stamp: " & Date.Now.ToString)
                LogEntry.Add("Message Type: " & MsgType.ToString)
                LogEntry.Add("Message: " & Msg)

                Log_Message = String.Join(ControlChars.NewLine, LogEntry)

                ' Get/Set the output directory
                Dim log_file_name As String = My.Application.Info.AssemblyName & ".log"
                ' The file name is appended straight onto FullName, which is why the log folder
                ' path ends in a backslash. All runs of the same program share one log file.
                Dim logFilePath As String = Folder_Docline_Converter_Log.FullName & log_file_name


                ' The log folder is created on first use, so a missing folder does not stop
                ' logging.
                If Folder_Docline_Converter_Log.Exists = False Then
                    Folder_Docline_Converter_Log.Create()
                End If

                ' Validate the output directory is accessible
                Folder_Docline_Converter_Log.Refresh()

                If Folder_Docline_Converter_Log.Exists Then

                    ' Set the log file path in the output folder 

                    Try
                        Dim sw As StreamWriter

                        ' Create a file to write to if the file does not exist. 
                        If Not IO.File.Exists(logFilePath) Then
                            sw = IO.File.CreateText(logFilePath)
                        Else
                            sw = IO.File.AppendText(logFilePath)
                        End If

                        ' The extra newline leaves a blank line between log entries.
                        sw.WriteLine(Log_Message & ControlChars.NewLine)
                        sw.Close()
                    Catch ex As IOException
                        MsgBox("Error writing to log file.")
                    End Try

                End If

            End If

            ' ****************************************************************************
            ' Set Processing status of Docline File
            ' ****************************************************************************

            If Code.ToString.StartsWith("LDF") And Status_Docline_Parse = Process_Status.None Then

                If MsgType = Msg_Type.Success Then
                    Status_Docline_Parse = Process_Status.Success
                ElseIf MsgType = Msg_Type.Failure Then
                    Status_Docline_Parse = Process_Status.Failure
                End If

            ElseIf Code.ToString.StartsWith("GXO") And Status_XML_Creation = Process_Status.None Then

                If MsgType = Msg_Type.Success Then
                    Status_XML_Creation = Process_Status.Success
                ElseIf MsgType = Msg_Type.Failure Then
                    Status_XML_Creation = Process_Status.Failure
                End If
            ElseIf Code.ToString.StartsWith("BDS") And Status_Backup_Docline_Source = Process_Status.None Then

                If MsgType = Msg_Type.Success Then
                    Status_Backup_Docline_Source = Process_Status.Success
                ElseIf MsgType = Msg_Type.Failure Then
                    Status_Backup_Docline_Source = Process_Status.Failure
                End If

            End If

        End If
    End Sub
#End Region

#End Region

#Region "Property"
    ''' <summary>
    ''' Set by Set_Docline_Source_file. Parse_Docline_File and messages carrying the source-file
    ''' placeholder read it, so it must be set before them.
    ''' </summary>
    Private File_Docline_Source As FileInfo
    ''' <summary>
    ''' Set in Gerenate_xml_Output before any GXO message that names the output file.
    ''' </summary>
    Private File_Docline_Output_XML_Output As FileInfo
    ''' <summary>
    ''' Set in Gerenate_xml_Output, so Backup_Docline_Source_File depends on that step having run.
    ''' </summary>
    Private File_Docline_Backup_Source As FileInfo
    Public Enable_Logging As Boolean = False                    ' Extended Property: Toggles logging
    Public Enable_User_Prompts As Boolean = False              ' Extended Property: Toggles user prompts
    ''' <summary> Track if the Docline_Converter is valid Docline input</summary>
    Public Status_Docline_Parse As Process_Status = Process_Status.None
    ''' <summary> Track if the Docline output has been made</summary>
    Public Status_XML_Creation As Process_Status = Process_Status.None
    ''' <summary>
    ''' Moves from None to Success only through BDS004; Reset sets it back to None.
    ''' </summary>
    Public Status_Backup_Docline_Source As Process_Status = Process_Status.None
    ''' <summary>
    ''' Number of request tables in DS_Docline_Requests after parsing; Gerenate_xml_Output compares
    ''' the written TABLE count with it.
    ''' </summary>
    Public Request_Count As Integer = 0
    ''' <summary>
    ''' Destination of the XML; Set_Docline_XML_Output_Folder requires it to exist.
    ''' </summary>
    Public Folder_Docline_XML_Output As DirectoryInfo
    ''' <summary>
    ''' Holds one DataTable per parsed request, named by request number and emptied by Reset.
    ''' </summary>
    Private DS_Docline_Requests As New DataSet
    Private Folder_Docline_Source_Backup As DirectoryInfo
    Private Folder_Docline_Converter_Log As DirectoryInfo
    Private Output_Filename As String = Nothing
    ''' <summary>
    ''' Built during field initialization, so it is ready before the constructor body sends its
    ''' first message.
    ''' </summary>
    Private DT_Messaging As DataTable = Create_Data_Table(Table_Types.Messaging)
    ''' <summary>
    ''' Appended to every generated output and backup file name.
    ''' </summary>
    Private File_Extension As String = ".txt"

#End Region

#Region "Constants"
    ''' <summary>
    ''' Filled in the constructor; Lookup_Docline_Tag reads it when the pattern table is built.
    ''' </summary>
    Private DoclineHTML_tags As New Dictionary(Of String, String)

    ''' <summary>
    ''' The program's folder with a trailing backslash; the default log, backup and output folders
    ''' are appended to it.
    ''' </summary>
    Private ReadOnly Excuting_Path As Object = My.Application.Info.DirectoryPath & "\"

    ''' <summary>
    ''' Shared by the parse, XML and backup status fields; None is the state after Reset.
    ''' </summary>
    Public Enum Process_Status As Integer
        ''' <summary> Process not initiated </summary>
        None
        ''' <summary> Process completed successfully </summary>
        Success
        ''' <summary> Process completed but with some errors </summary>
        Complete_With_Errors
        ''' <summary> Errors must be resolved before proceeding to the next process </summary>
        Failure

    End Enum

    ''' <summary>
    ''' Message_Center finds a message row by the member name and routes status by its LDF, GXO or
    ''' BDS prefix, so the names matter and the numbers do not.
    ''' </summary>
    Public Enum Message_Code As Integer
        LS000 = 0
        LS001
        LS003
        LS004

        LDF000
        LDF001
        LDF002
        LDF003
        LDF004
        LDF005

        GXO001
        GXO002
        GXO003
        GXO004
        GXO005
        GXO006
        GXO007
        GXO008
        GXO009
        GXO010

        BDS001
        BDS002
        BDS003
        BDS004
        BDS005
        BDS006
        BDS007
        BDS008
    End Enum


    ''' <summary>
    ''' Stored as an integer in the messaging table's Type column and cast back when a message is
    ''' sent. Success and Failure drive status changes; Info and Warning only affect the icon and
    ''' caption.
    ''' </summary>
    Public Enum Msg_Type As Integer

        Info = 0
        Warning = 1
        Failure = 2
        Success = 3

    End Enum


#End Region

End Class
