Imports Org.Veltarix.Ixletec.Utils
Imports System.IO
Imports System.Xml.Serialization

Namespace Global.Org.Veltarix.Ixletec.AuditNotes
    ''' <summary>
    ''' Loads the catalogue of note texts when constructed, builds notes from it by code, and writes
    ''' each note as one ID_AUDIT row.
    ''' </summary>
    Public Class AuditNotesManager

#Region "Imports and Class variables"

        Private msUserName As String
        Private msPassword As String
        Private mbImpersonate As Boolean
        Private moAuditNotes As AuditNotes

#End Region

#Region "Properties"
        Public ReadOnly Property XMLFile As String

        Public Property AppUserID As String

        Public Property AppStatLocation As String

        Public Property AppTimezoneID As String
#End Region
#Region "Constructors"
        ' Logic not using impersonation. So just accessing the Notes file as the instance gets created
        Public Sub New(ByVal vsXMLNotesFile As String)

            XMLFile = vsXMLNotesFile
            moAuditNotes = Nothing
            mbImpersonate = False
            msUserName = ""
            msPassword = ""
            AppUserID = ""
            AppStatLocation = ""
            AppTimezoneID = ""

            ReadAuditNotesFile(vsXMLNotesFile)
        End Sub
        ' Using Impersonation technique to access a secure Network address. 
        ' The user running the process that creates the instance MUST have access as well
        Public Sub New(ByVal vsXMLNotesFile As String, ByVal vsUserForImperson As String, ByVal vsPasswordForImperson As String,
                       Optional ByVal vsAppUserID As String = "", Optional ByVal vsStatLocation As String = "", Optional ByVal vsTimezoneID As String = "")

            XMLFile = vsXMLNotesFile
            moAuditNotes = Nothing
            mbImpersonate = False
            msUserName = ""
            msPassword = ""
            AppUserID = vsAppUserID
            AppStatLocation = vsStatLocation
            AppTimezoneID = vsTimezoneID

            ' Both credentials must be non-blank for the catalogue to be read under impersonation;
            ' otherwise it is read under the caller's own account.
            If Not String.IsNullOrWhiteSpace(vsUserForImperson) And Not String.IsNullOrWhiteSpace(vsPasswordForImperson) Then
                mbImpersonate = True
                msUserName = vsUserForImperson
                msPassword = vsPasswordForImperson
            End If

            ReadAuditNotesFile(vsXMLNotesFile)

        End Sub
#End Region
#Region "Methods"
        ' This method reads the Audit Notes file
        Private Sub ReadAuditNotesFile(ByVal vsXMLFile As String)

            Dim oImpersonation As Org.Veltarix.Ixletec.Security.AliasAccount = Nothing

            Try

                ' Only the extension is checked, and case-insensitively, so "Notes.XML" passes; a
                ' path with no extension yields "" and is rejected before any impersonation
                ' starts.
                If Path.GetExtension(vsXMLFile).ToLower <> ".xml" Then
                    Throw New Exception("Unable to read the XML file. The file Must have '.xml' extension")
                End If

                If mbImpersonate Then
                    Try
                        ' Establish the Impersonation so the process can access a Network file
                        oImpersonation = New Org.Veltarix.Ixletec.Security.AliasAccount(msUserName, msPassword)
                        ' Impersonation has to be active before the file is opened so that the
                        ' read runs under the alias account.
                        oImpersonation.BeginImpersonation()
                    Catch ex As Exception
                        Throw ex
                    End Try
                End If

                Try
                    ' The catalogue is read once here and kept for the life of the instance; later
                    ' Build calls never re-read the file.
                    moAuditNotes = XMLUtilities.UnparseObjectFromFile(Of AuditNotes)(vsXMLFile)
                    If mbImpersonate Then
                        oImpersonation.EndImpersonation()
                    End If

                Finally
                    If oImpersonation IsNot Nothing Then oImpersonation.EndImpersonation()
                    oImpersonation = Nothing
                End Try

            Catch ex As Exception
                Throw ex
            End Try

        End Sub
        ''' <summary>Constructs the Audit Note.</summary>
        ''' <param name="vsNoteCode">The Note Code of the Note to be created.</param>
        ''' <param name="vsStatsFunction">The Stat Function to be reported by the Note created.</param>
        ''' <param name="vsData">Information to be merged at the moment to construct the Audit Note.</param>
        ''' <returns>An String with the Note to be reported in the Audit Notes file.</returns>
        Public Function BuildAuditNote(vsNoteCode As String, ByRef vsStatsFunction As String, Optional ByVal vsData As String = "") As String

            Dim sNote As String = ""

            Try
                ' The first note whose Code matches wins, so a Code repeated in the file hides its
                ' later entries.
                Dim oNote As Notes = moAuditNotes.Note.DefaultIfEmpty(Nothing).FirstOrDefault(Function(note) note.Code = vsNoteCode)
                If oNote IsNot Nothing Then
                    ' Set through ByRef only when the note is found; when it is missing, the
                    ' caller's value is left unchanged.
                    vsStatsFunction = oNote.StatFunction
                    ' Every literal "&Data;" in the text is replaced. For example, "Sent to
                    ' &Data;" with vsData "LIB01" gives "Sent to LIB01", and with the default
                    ' empty vsData the placeholder just disappears.
                    sNote = Replace(oNote.Text, "&Data;", vsData)
                Else
                    Throw New Exception("Audit Note: " & vsNoteCode & " has not been configured")
                End If

                Return sNote

            Catch ex As Exception
                Throw ex
            End Try

        End Function
        ''' <summary>Constructs the Audit Sub Note.</summary>
        ''' <param name="vsNoteCode">The Note Code to which the SubNote code belongs.</param>
        ''' <param name="vsPart">The Sub Note code to be added to the body of the Main Note code..</param>
        ''' <param name="vsStatsFunction">The Stat Function to be reported by the Note created.</param>
        ''' <param name="vsData">Information to be merged at the moment to construct the Audit Note.</param>
        ''' <returns>An String with the Note to be reported in the Audit Notes file.</returns>
        Public Function BuildAuditSubNote(vsNoteCode As String, vsPart As String, ByRef vsStatsFunction As String, Optional ByVal vsData As String = "") As String

            Dim sNote As String = ""

            Try
                Dim oNote As Notes = moAuditNotes.Note.DefaultIfEmpty(Nothing).FirstOrDefault(Function(note) note.Code = vsNoteCode)
                If oNote IsNot Nothing Then
                    ' Sub notes have no StatFunction of their own and report the parent note's.
                    vsStatsFunction = oNote.StatFunction
                    ' Part is looked up only among this note's sub notes, so the same Part may be
                    ' reused under different notes.
                    Dim oSubNote As SubNotes = oNote.SubNote.DefaultIfEmpty(Nothing).FirstOrDefault(Function(subN) subN.Part = vsPart)
                    If oSubNote IsNot Nothing Then
                        ' Only the sub note's own text is returned; the parent Note's Text is not
                        ' included, so callers join the two themselves.
                        sNote = Replace(oSubNote.Text, "&Data;", vsData)
                    Else
                        ' The code and part are joined with no separator in the message, so "A1"
                        ' and "B" read as "A1B".
                        Throw New Exception("Audit SubNote: " & vsNoteCode & vsPart & " has not been configured")
                    End If

                Else
                    Throw New Exception("Audit Note: " & vsNoteCode & " has not been configured")
                End If

                Return sNote

            Catch ex As Exception
                Throw ex
            End Try

        End Function
        ''' <summary>This method will insert a record in table ID_AUDIT, that represents an Audit Note.</summary>
        ''' <param name="voDBConnectionSettings">Settings used to open the database connection.</param>
        ''' <param name="vsRequestNumber">String containing the ID. for the Request.</param>
        ''' <param name="vsNote">String containing the Audit Note</param>
        ''' <param name="vsStatFunction">String with the Function Group as stated in Audit Notes file (XML). Typically a single character.</param>
        ''' <param name="sMsgErr">String containing any possible Error found in this routine. Default is empty.</param>
        ''' <param name="vsExceptCode">String containing the Exception Code helping to categorize the Note. Default is empty.</param>
        Public Sub InsertAuditRecord(voDBConnectionSettings As DatabaseConnection.DatabaseConnectionSettings, vsRequestNumber As String, vsNote As String,
                                     vsStatFunction As String, ByRef sMsgErr As String, Optional vsExceptCode As String = "")

            Dim oDBCon As SqlClient.SqlConnection = Nothing
            Dim sSqlString As String = ""

            ' Cleared first so that a message left in the caller's variable cannot stop the
            ' generic message from being built in the Catch below.
            sMsgErr = ""

            Try
                If DatabaseConnection.DatabaseConnectionManager.EstablishDBConnection(voDBConnectionSettings, oDBCon, sMsgErr) Then

                    Try
                        Dim dLocalNow As DateTime

                        ' Getting the timestamp for the insertion in the application's time zone
                        If Not String.IsNullOrWhiteSpace(AppTimezoneID) Then
                            ' An unknown id throws TimeZoneNotFoundException; it reaches the outer
                            ' Catch after the Finally has closed the connection.
                            dLocalNow = TimeZoneInfo.ConvertTime(Now, TimeZoneInfo.FindSystemTimeZoneById(AppTimezoneID))
                        Else
                            ' With no time zone configured, the server's local clock is used.
                            dLocalNow = Now
                        End If

                        ' The schema name is joined straight onto the table name, so it must carry
                        ' its own separator. For example, "dbo." gives "dbo.ID_AUDIT".
                        sSqlString = "INSERT INTO " & voDBConnectionSettings.DBSchemaName & "ID_AUDIT " & _
                                        "(REQUEST_NUMBER, TIME_STAMP, STAT_LOCATION, STAT_FUNCTION, ACCESS_USER, NOTE, EXCEPTION_CODE) " & _
                                        "VALUES (@reqNum, @nowDate, @statLoc, @statFunc, @user, @auditNote, @exceptCode)"

                        Using oSqlCommand As New SqlClient.SqlCommand(sSqlString, oDBCon)

                            oSqlCommand.Parameters.Add("@reqNum", SqlDbType.NChar, 12)
                            oSqlCommand.Parameters.Add("@nowDate", SqlDbType.DateTime)
                            oSqlCommand.Parameters.Add("@statLoc", SqlDbType.NChar, 1)
                            oSqlCommand.Parameters.Add("@statFunc", SqlDbType.NChar, 1)
                            oSqlCommand.Parameters.Add("@user", SqlDbType.NVarChar, 20)
                            oSqlCommand.Parameters.Add("@auditNote", SqlDbType.NVarChar, 1000)
                            oSqlCommand.Parameters.Add("@exceptCode", SqlDbType.NChar, 3)

                            oSqlCommand.Parameters("@reqNum").Value = vsRequestNumber
                            oSqlCommand.Parameters("@nowDate").Value = dLocalNow
                            ' A blank location or user is written as given, not as NULL, unlike
                            ' the note and exception code.
                            oSqlCommand.Parameters("@statLoc").Value = AppStatLocation
                            oSqlCommand.Parameters("@statFunc").Value = vsStatFunction
                            oSqlCommand.Parameters("@user").Value = AppUserID

                            ' A blank or whitespace-only note is stored as NULL rather than as an
                            ' empty string; the exception code below follows the same rule.
                            If Not String.IsNullOrWhiteSpace(vsNote) Then
                                ' Left keeps the note within the 1000-character size of
                                ' @auditNote, so a 1,200-character note is stored as its first
                                ' 1,000 characters.
                                oSqlCommand.Parameters("@auditNote").Value = Left(vsNote, 1000)
                            Else
                                oSqlCommand.Parameters("@auditNote").Value = DBNull.Value
                            End If

                            If Not String.IsNullOrWhiteSpace(vsExceptCode) Then
                                oSqlCommand.Parameters("@exceptCode").Value = vsExceptCode
                            Else
                                oSqlCommand.Parameters("@exceptCode").Value = DBNull.Value
                            End If

                            ' Anything but exactly one affected row counts as a failure.
                            If oSqlCommand.ExecuteNonQuery() <> 1 Then
                                sMsgErr = "InsertAuditRecord: 0 or more than 1 records were added when trying to insert an audit record for Request: '" & vsRequestNumber & "'"
                                Throw New Exception(sMsgErr)
                            End If

                        End Using

                    Finally
                        ' Runs whether the insert succeeds or throws, so the connection opened
                        ' above is always closed.
                        oDBCon.Close()
                    End Try

                Else
                    ' Keeps the connection helper's own message and adds the request number.
                    sMsgErr = sMsgErr & vbCrLf & "Error in 'InsertAuditRecord' for Request: '" & vsRequestNumber & "'"
                    Throw New Exception(sMsgErr)
                End If

            Catch ex As Exception
                ' Whatever failed, the caller gets a new Exception whose message is sMsgErr, and
                ' the same text is left in sMsgErr.
                If String.IsNullOrWhiteSpace(sMsgErr) Then
                    sMsgErr = "Unexpected Error in function 'InsertAuditRecord' - Request: " & vsRequestNumber & vbCrLf & ex.Message
                End If
                Throw New Exception(sMsgErr)
            End Try

        End Sub
#End Region

    End Class
#Region "Class and Class Property Declaration"
    ''' <summary>
    ''' Root element of the catalogue file. Note elements sit directly under it with no wrapping
    ''' element, since the list carries XmlElement rather than XmlArray.
    ''' </summary>
    <XmlRoot(ElementName:="IxletecAuditNotes")>
    Public Class AuditNotes
        ''' <summary>Language code of the Audit Notes</summary>
        <XmlElement(ElementName:="Language")>
        Public Language As String
        ''' <summary>Collection of Audit Notes.</summary>
        <XmlElement(ElementName:="Note")>
        Public Note As List(Of Notes)

    End Class

    ''' <summary>
    ''' One Note element, with its SubNote elements repeating directly inside it. In the file the
    ''' placeholder is written as &amp;amp;Data; so that it reads back as the literal &amp;Data;.
    ''' </summary>
    Public Class Notes
        ''' <summary>Key to specify the type of note.</summary>
        <XmlElement(ElementName:="Code")>
        Public Code As String
        ''' <summary>Text to record in the Audit Note. The text substitutes &amp;Data; with values from the request transaction.</summary>
        <XmlElement(ElementName:="Text")>
        Public Text As String
        ''' <summary>Statistical function group of the note.</summary>
        <XmlElement(ElementName:="StatFunction")>
        Public StatFunction As String
        ''' <summary>List of Sub Notes that will be appended to the body of the Audit Note.</summary>
        <XmlElement(ElementName:="SubNote")>
        Public SubNote As List(Of SubNotes)

    End Class

    Public Class SubNotes
        ''' <summary> The part of the original Note code, that complements the complete Audit Note</summary>
        <XmlElement(ElementName:="Part")>
        Public Part As String
        ''' <summary>Text to record in the Audit Note. The text substitutes &amp;Data; with values from the request transaction.</summary>
        <XmlElement(ElementName:="Text")>
        Public Text As String
    End Class
#End Region
End Namespace
