Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports Org.Veltarix.Ixletec.AuditNotes
Imports Org.Veltarix.Ixletec.DatabaseConnection

''' <summary>
''' This class can be used as an engine that provides methods for automatically moving requests forward through the Request-Flow.
''' </summary>
<ComClass(RequestFlowEngine.ClassId, RequestFlowEngine.InterfaceId, RequestFlowEngine.EventsId)>
Public Class RequestFlowEngine

    Private ReadOnly SqlQueryTokens As List(Of String) = New List(Of String)() From {
        "${LIBRARY_TZ_DATE}", "${LIBRARY_TZ_DATETIME}", "${LIBRARY_TZ_TIME}",
        "${SUPPLIER_TZ_DATE}", "${SUPPLIER_TZ_DATETIME}", "${SUPPLIER_TZ_TIME}",
        "${INSTANCE_DATE}", "${INSTANCE_DATETIME}", "${INSTANCE_TIME}",
        "${REQUEST_NUMBER}",
        "${APP_USER_ID}",
        "${EVENT_ID}",
        "${QUEUE_TYPE}",
        "${LIBRARY_ID}",
        "${LIBRARY_SYMBOL}"}

    Private moEvents() As EventData
    Private moWarningMessages() As String
    Private moDetailInfoMesages() As String


    Private msRequestNumber As String
    Private msAppLoginUserID As String
    Private miApplicationId As Integer
    Private msApplicationName As String
    Private msApplicationIdentifier As String
    Private msUpdateStatus As String
    Private msUpdateStatus1 As String
    Private msUpdateStatus2 As String
    Private msWhereClause As String
    Private msOrderByClause As String

    'outPut Parameters
    Private miEventID As Integer
    Private msQueueType As String
    Private msRequestStatus As String
    Private msRequestType As String
    Private msExceptionCode As String
    Private msEventDesc As String  'Description of the Current Event on the Queue Record
    Private msNextEventDesc As String
    Private miNewNextEventID As Integer
    Private mbRequestCheckedOut As Boolean

    Private Property QueueRecords As Queue(Of QueueData)

    Private miMaxNumRecords As Integer
    Private msErrorDesc As String
    Private msAppTimeZoneId As String

    Public Property DBConnectionSettings As DatabaseConnectionSettings
    Public Property AuditNotesHandler As AuditNotesManager

    'Class Constants
    Public Const ClassId As String = "100B4BDC-1CF6-4574-80E4-FB2D6F131610"
    Public Const InterfaceId As String = "A1727D50-C20B-4e33-8AD9-DEB524C5F066"
    Public Const EventsId As String = "45B7A3E3-41B0-48ce-BE4B-84F7EBD67732"


    ''' <summary>
    ''' Object constructor
    ''' </summary>
    Public Sub New()
        DBConnectionSettings = New DatabaseConnectionSettings()
        moEvents = New EventData() {}
        moWarningMessages = New String() {}
        moDetailInfoMesages = New String() {}
        AuditNotesHandler = Nothing
        QueueRecords = New Queue(Of QueueData)
        msErrorDesc = ""

        miMaxNumRecords = 5000
        mbRequestCheckedOut = False

        msRequestNumber = ""
        msAppLoginUserID = ""
        miApplicationId = 0
        msApplicationName = ""
        msApplicationIdentifier = ""
        msAppTimeZoneId = ""
        miEventID = 0
        msQueueType = "0"
        msRequestStatus = ""
        msRequestType = ""
        msExceptionCode = ""
        msNextEventDesc = ""
        miNewNextEventID = 0
        msUpdateStatus = ""
        msUpdateStatus1 = ""
        msUpdateStatus2 = ""
        msWhereClause = ""
        msOrderByClause = ""

    End Sub

    ''' <summary>Creates a new instance of the RequestFlowEngine using an existing DatabaseConnectionSettings object</summary>
    ''' <param name="voDatabaseConnectionSetting">An instance of the Databaseconnectionsetting Class</param>
    Public Sub New(ByVal voDatabaseConnectionSetting As DatabaseConnectionSettings)
        Try
            Me.DBConnectionSettings = voDatabaseConnectionSetting
            moEvents = New EventData() {}
            moWarningMessages = New String() {}
            moDetailInfoMesages = New String() {}
            AuditNotesHandler = Nothing
            QueueRecords = New Queue(Of QueueData)
            msErrorDesc = ""

            miMaxNumRecords = 5000
            mbRequestCheckedOut = False

            msRequestNumber = ""
            msAppLoginUserID = ""
            miApplicationId = 0
            msApplicationName = ""
            msApplicationIdentifier = ""
            msAppTimeZoneId = ""
            miEventID = 0
            msQueueType = "0"
            msRequestStatus = ""
            msRequestType = ""
            msExceptionCode = ""
            msNextEventDesc = ""
            miNewNextEventID = 0
            msUpdateStatus = ""
            msUpdateStatus1 = ""
            msUpdateStatus2 = ""
            msWhereClause = ""
            msOrderByClause = ""

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>Creates a new instance of the RequestFlowEngine using an existing DatabaseConnectionSettings object</summary>
    ''' <param name="voDatabaseConnectionSetting">An instance of the DatabaseConnectionSetting object</param>
    ''' <param name="vsAppUserID">The login UserID/WorkerID used for the current session or application</param>
    ''' <param name="viApplicationID">The application ID running the Request Flow (from ID_APPLICATION table)</param>
    ''' <param name="vsAppTimezoneID">The alphabetic timezone id to use for the current session or application (when creating audit notes for Instance TimeZone)</param>
    ''' <param name="voAuditNotesHandler">Reference to an already configured AuditNotesManager object that will handle the insert of audit notes and audit subnotes created while moving a request forward.</param>
    Public Sub New(ByVal voDatabaseConnectionSetting As DatabaseConnectionSettings, ByVal vsAppUserID As String,
                   ByVal viApplicationID As Integer, Optional ByVal vsAppTimezoneID As String = "",
                   Optional ByVal voAuditNotesHandler As AuditNotesManager = Nothing)
        Try
            DBConnectionSettings = voDatabaseConnectionSetting
            moEvents = New EventData() {}
            moWarningMessages = New String() {}
            moDetailInfoMesages = New String() {}
            AuditNotesHandler = voAuditNotesHandler
            QueueRecords = New Queue(Of QueueData)
            msErrorDesc = ""

            miMaxNumRecords = 5000
            mbRequestCheckedOut = False

            msRequestNumber = ""
            msApplicationName = ""
            msApplicationIdentifier = ""
            msAppLoginUserID = vsAppUserID
            miApplicationId = viApplicationID
            msAppTimeZoneId = vsAppTimezoneID
            miEventID = 0
            msQueueType = "0"
            msRequestStatus = ""
            msRequestType = ""
            msExceptionCode = ""
            msNextEventDesc = ""
            miNewNextEventID = 0
            msUpdateStatus = ""
            msUpdateStatus1 = ""
            msUpdateStatus2 = ""
            msWhereClause = ""
            msOrderByClause = ""

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#Region "Public Properties"
    Public ReadOnly Property Events As EventData()
        Get
            Return moEvents
        End Get
    End Property

    Public ReadOnly Property WarningMessages As String()
        Get
            Return moWarningMessages
        End Get
    End Property

    Public ReadOnly Property DetailInfoMessages As String()
        Get
            Return moDetailInfoMesages
        End Get
    End Property

    Public Property RequestNumber As String
        Get
            Return msRequestNumber
        End Get
        Set(value As String)
            msRequestNumber = value
        End Set
    End Property

    Public Property AppLoginUserID As String
        Get
            Return msAppLoginUserID
        End Get
        Set(value As String)
            msAppLoginUserID = value
        End Set
    End Property

    Public Property ApplicationID As Integer
        Get
            Return miApplicationId
        End Get
        Set(value As Integer)
            miApplicationId = value
        End Set
    End Property

    Public Property Application As String
        Get
            Return msApplicationName
        End Get
        Set(value As String)
            msApplicationName = value
        End Set
    End Property

    Public Property Identifier As String
        Get
            Return msApplicationIdentifier
        End Get
        Set(value As String)
            msApplicationIdentifier = value
        End Set
    End Property

    Public Property AppTimeZoneId As String
        Get
            Return msAppTimeZoneId
        End Get
        Set(value As String)
            msAppTimeZoneId = value
        End Set
    End Property

    Private msStatusLocation As String
    Public Property StatusLocation As String
        Get
            Return msStatusLocation
        End Get
        Set(value As String)
            msStatusLocation = value
        End Set
    End Property

    Public Property UpdateStatus As String
        Get
            Return msUpdateStatus
        End Get
        Set(value As String)
            msUpdateStatus = value
        End Set
    End Property

    Public Property UpdateStatus1 As String
        Get
            Return msUpdateStatus1
        End Get
        Set(value As String)
            msUpdateStatus1 = value
        End Set
    End Property

    Public Property UpdateStatus2 As String
        Get
            Return msUpdateStatus2
        End Get
        Set(value As String)
            msUpdateStatus2 = value
        End Set
    End Property

    Public Property WhereClause As String
        Get
            Return msWhereClause
        End Get
        Set(value As String)
            msWhereClause = value
        End Set
    End Property

    Public Property OrderByClause As String
        Get
            Return msOrderByClause
        End Get
        Set(value As String)
            msOrderByClause = value
        End Set
    End Property

    Public ReadOnly Property IsRequestCheckedOut As Boolean
        Get
            Return mbRequestCheckedOut
        End Get
    End Property

    Public ReadOnly Property EventID As Integer
        Get
            Return miEventID
        End Get
    End Property

    Public ReadOnly Property QueueType As String
        Get
            Return msQueueType
        End Get
    End Property

    Public ReadOnly Property RequestStatus As String
        Get
            Return msRequestStatus
        End Get
    End Property

    Public ReadOnly Property RequestType As String
        Get
            Return msRequestType
        End Get
    End Property

    Public ReadOnly Property ExceptionCode As String
        Get
            Return msExceptionCode
        End Get
    End Property

    Public ReadOnly Property EventDesc As String
        Get
            Return msEventDesc
        End Get
    End Property

    Public ReadOnly Property NextEventDesc As String
        Get
            Return msNextEventDesc
        End Get
    End Property

    Public ReadOnly Property NewNextEventID As Integer
        Get
            Return miNewNextEventID
        End Get
    End Property

    Public ReadOnly Property QueueRecord As Integer
        Get
            If QueueRecords.Count > 0 Then
                Return QueueRecords.Peek.RecordNumber
            Else
                Return 0
            End If
        End Get
    End Property

    Public ReadOnly Property QueueEOF As Boolean
        Get
            If QueueRecords.Count = 0 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property QueueCount As Integer
        Get
            Return QueueRecords.Count
        End Get
    End Property

    Public Property MaxResult As Integer
        Get
            Return miMaxNumRecords
        End Get
        Set(value As Integer)
            miMaxNumRecords = value
        End Set
    End Property

    Public ReadOnly Property LastErrorMessage As String
        Get
            Return msErrorDesc
        End Get
    End Property
#End Region

#Region "Public Functions"
    ''' <summary>
    ''' Searchs the Queue for requests ending in the same event as the current record and set the current record with the first request data
    ''' </summary>
    ''' <returns>The number of requests loaded from the queue (based on filters for searching/ending on the same event)</returns>
    Public Function SearchQueue() As Integer
        Dim oDBConnection As SqlConnection = Nothing
        Dim oDBReader As SqlDataReader
        Dim oQueueData As QueueData

        Dim sSql As String = ""
        Dim sDBSchema As String = ""
        Dim iQueueRecCount As Integer = 0

        Try
            If miApplicationId <= 0 Then
                msErrorDesc = "Mandatory parameter 'Application ID' is missing - Error in function 'SearchQueue'"
                Throw New Exception(msErrorDesc)
            End If

            If Not IsRequestFlowActive() Then
                msErrorDesc = "Ixletec RequestFlow is NOT Active. Cannot execute process of moving requests through the RequestFlow."
                Throw New Exception(msErrorDesc)
            End If

            If Not GetEventsData() Then
                If String.IsNullOrWhiteSpace(msErrorDesc) Then _
                    msErrorDesc = "Error trying to fetch the data of the configured events from the table ID_EVENT - Error in function 'SearchQueue'"
                Throw New Exception(msErrorDesc)
            End If

            'Clear current record
            mbRequestCheckedOut = False
            miEventID = 0
            msQueueType = ""
            msRequestStatus = ""
            msRequestNumber = ""
            msRequestType = ""
            msExceptionCode = ""
            msEventDesc = ""

            sDBSchema = DBConnectionSettings.DBSchemaName
            If DatabaseConnectionManager.EstablishDBConnection(DBConnectionSettings, oDBConnection, msErrorDesc) Then
                Try
                    QueueRecords.Clear()

                    'Population QueueRecords for the Search criteria (QueueInfo and msWhereClause)
                    sSql = "SELECT TOP " & miMaxNumRecords & " EVENT_ID, QUEUE_TYPE, REQUEST_STATUS, REQUEST_NUMBER, REQUEST_TYPE, EXCEPTION_CODE " &
                           "FROM " & sDBSchema & "IDV_REQUESTFLOW WHERE APPLICATION_ID = @applicationId "
                    If Not String.IsNullOrEmpty(msWhereClause) Then sSql &= " AND (" & msWhereClause & ") "
                    'Ensure subsequent record goes to the next actual event in the flow
                    If Not String.IsNullOrEmpty(msOrderByClause) Then
                        sSql &= " ORDER BY " & msOrderByClause
                    Else
                        sSql &= " ORDER BY REQUEST_NUMBER"
                    End If

                    'Loop through Queue to find the next record set for this process
                    Using oCmdSearchQueue As New SqlCommand(sSql, oDBConnection)
                        With oCmdSearchQueue
                            .Parameters.Add("@applicationId", SqlDbType.Int)
                            .Parameters("@applicationId").Value = miApplicationId

                            oDBReader = .ExecuteReader()
                            While oDBReader.Read()
                                oQueueData = New QueueData() With
                                    {
                                        .RecordNumber = iQueueRecCount,
                                        .RequestNumber = oDBReader("REQUEST_NUMBER").ToString(),
                                        .EventId = oDBReader("EVENT_ID"),
                                        .ExceptionCode = oDBReader("EXCEPTION_CODE").ToString(),
                                        .RequestType = oDBReader("REQUEST_TYPE").ToString(),
                                        .QueueType = oDBReader("QUEUE_TYPE").ToString(),
                                        .RequestStatus = oDBReader("REQUEST_STATUS").ToString()
                                    }
                                QueueRecords.Enqueue(oQueueData)
                                iQueueRecCount += 1
                            End While
                            oDBReader.Close()

                            'Point Queue (current) record to the first record loaded
                            If QueueRecords.Count > 0 Then
                                If Not GetCurrentRecordToProcess() Then
                                    If String.IsNullOrWhiteSpace(msErrorDesc) Then _
                                        msErrorDesc = "Error trying to fetch the data of the first record/request to process - Error in function 'SearchQueue'"
                                    Throw New Exception(msErrorDesc)
                                End If
                            End If
                        End With
                    End Using
                Finally
                    oDBConnection.Close()
                End Try

            Else
                msErrorDesc &= vbCrLf & " - Error in function 'SearchQueue'"
                Throw New Exception(msErrorDesc)
            End If

            Return QueueRecords.Count

        Catch ex As Exception
            If String.IsNullOrWhiteSpace(msErrorDesc) Then msErrorDesc = ex.Message
            Throw ex
        End Try
    End Function

    ''' <summary>Moves the current record to the next request (or next Queue record) that ends in the same event configured for the current record in the Request Flow.</summary>
    ''' <param name="bCheckoutRequest">Value to set if the function must check-out the next request in the Queue or not. Default value is True</param>
    ''' <returns>A boolean value that indicates whether the function was able to obtain another request in the Queue or not.</returns>
    Public Function GetNextRequest(Optional ByVal bCheckoutRequest As Boolean = True) As Boolean
        Try
            msErrorDesc = ""

            If QueueRecords.Count = 0 Then Return False

            If QueueRecords.Count = 1 Then
                miEventID = 0
                msQueueType = ""
                msRequestStatus = ""
                msRequestNumber = ""
                msRequestType = ""
                msExceptionCode = ""
                msEventDesc = ""
                QueueRecords.Dequeue()
                Return False
            End If

            'Move Pointer to the next most recent record on the Queue (FIFO)
            QueueRecords.Dequeue()
            mbRequestCheckedOut = False

            If Not GetCurrentRecordToProcess() Then
                If String.IsNullOrWhiteSpace(msErrorDesc) Then _
                    msErrorDesc = "Error trying to fetch the data of the next request/record to process - Error in function 'GetNextRequest'"
                Throw New Exception(msErrorDesc)
            End If

            If bCheckoutRequest Then CheckOutRequest()

            Return True

        Catch ex As Exception
            If String.IsNullOrWhiteSpace(msErrorDesc) Then msErrorDesc = ex.Message
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Moves the current request to the next event in the Request Flow, completes any configured update in ID_EVENT_UPDATES (for the current event) and creates any configured audit note/s
    ''' </summary>
    ''' <returns>A boolean value that indicates whether the request was successfully moved to the next event or not.</returns>
    ''' <remarks>The request must be checked out, otherwise it is checked out during the function calls.
    ''' Use LastErrorMessage to get the exception details, if this function throws an exception and/or returns a false result.
    ''' </remarks>
    Public Function MoveToNextEvent(Optional ByVal bMoveToNext As Boolean = True) As Boolean
        'Connections and Transaction management variables
        Dim oDBConnection As SqlConnection = Nothing
        Dim oDBTransaction As SqlTransaction
        Dim oDBReader As SqlDataReader
        Dim oTransUpdatesTbl As DataTable = Nothing

        'Events data variables
        Dim oCurrentEvent As EventData = Nothing
        Dim oNextEvent As EventData = Nothing
        Dim iNextEventId As Integer = 0
        Dim sUpdateRequestStatus As String = ""
        Dim bUpdateStatus As Boolean = False
        Dim bUpdateRequestStatus As Boolean = False
        Dim bEvalNextEvents As Boolean = False

        'Other Variables
        Dim sSql As String = ""
        Dim sSqlUpdate As String = ""
        Dim iUpdateSequence As Integer = 0
        Dim sUpdateSqlExpression As String = ""
        Dim sAuditUpdateCode As String = ""
        Dim sAuditUpdateSubCode As String = ""
        Dim sAuditUpdateData As String = ""
        Dim sDBSchema As String = ""
        Dim sEventSQLExpr As String = ""
        Dim dNow As DateTime
        Dim sErrorMsg As String = ""
        Dim sExceptionCode As String = ""
        Dim sAuditNote As String = ""
        Dim bRequestMoved As Boolean = False
        Dim iEventEvalLoopCount As Integer = 0
        Dim bRequestDeleted As Boolean = False


        Try
            msErrorDesc = ""

            'Clear warning and detail info messages from the output
            moWarningMessages = New String() {}
            moDetailInfoMesages = New String() {}

            ReDim Preserve moDetailInfoMesages(moDetailInfoMesages.Count)

            If String.IsNullOrWhiteSpace(msRequestNumber) Then
                msErrorDesc = "Mandatory parameter 'Request Number' is missing - Error in function 'MoveToNextEvent'"
                Throw New Exception(msErrorDesc)
            End If

            If Not IsRequestFlowActive() Then
                msErrorDesc = "Ixletec RequestFlow is NOT Active. Cannot execute process of moving requests through the RequestFlow."
                Throw New Exception(msErrorDesc)
            End If

            moDetailInfoMesages(moDetailInfoMesages.Count - 1) = "Starting MoveToNextEvent process for Request: '" & msRequestNumber & "'"

            'Check out the Request for the ProcessID if the request is not checked out
            If mbRequestCheckedOut = False Then
                If Not CheckOutRequest() Then
                    If Not String.IsNullOrWhiteSpace(msErrorDesc) Then
                        Throw New Exception(msErrorDesc)
                    Else
                        msErrorDesc = "Unable to process the Request: '" & msRequestNumber & "'. Cannot check out the request for the current User (Login) ID - Error in function 'MoveToNextEvent'"
                        Throw New Exception(msErrorDesc)
                    End If
                End If
            End If

            If miEventID <= 0 Then
                msErrorDesc = "Unable to process Request Number: '" & msRequestNumber & "'. Value of EventID is missing for the request - Error in function 'MoveToNextEvent'"
                Throw New Exception(msErrorDesc)
            End If

            'Fetch all the events data if not fetched yet
            If moEvents Is Nothing OrElse moEvents.Count = 0 Then
                If Not GetEventsData() Then
                    If String.IsNullOrWhiteSpace(msErrorDesc) Then _
                        msErrorDesc = "Error trying to fetch the data of the configured events from the table ID_EVENT - Error in function 'MoveToNextEvent'"
                    Throw New Exception(msErrorDesc)
                End If
            End If

            'Don't update Queue or status unless PROCESS is from an external application
            If Not String.IsNullOrWhiteSpace(msApplicationName) Then
                If msApplicationName.ToLower <> "move to next" And msApplicationName.ToLower <> "load request" Then
                    'we are not coming from AT workflow
                    bUpdateStatus = True

                    'Trim Update Code to remove leading & trailing blanks 
                    sUpdateRequestStatus = Trim(Left(msUpdateStatus, 20))
                    If String.IsNullOrWhiteSpace(sUpdateRequestStatus) Then
                        If bMoveToNext Then
                            sUpdateRequestStatus = Trim(Left(msUpdateStatus1, 20))
                        Else
                            sUpdateRequestStatus = Trim(Left(msUpdateStatus2, 20))
                        End If
                    End If
                End If
            End If

            'Fetch information about the next Event to Queue Up the request for the next RequestFlow process
            oCurrentEvent = moEvents.DefaultIfEmpty(Nothing).FirstOrDefault(Function(currentEvent As EventData) currentEvent.EventID = miEventID)
            If oCurrentEvent IsNot Nothing Then
                If bMoveToNext Then
                    iNextEventId = oCurrentEvent.NextEventID
                Else
                    iNextEventId = oCurrentEvent.AltEventID
                End If
            Else
                msErrorDesc = "Error trying to find the data about the EventID (from ID_EVENT) for Request Number: '" & msRequestNumber & "' - Error in function 'MoveToNextEvent'"
                Throw New Exception(msErrorDesc)
            End If

            If iNextEventId = 0 Or (msQueueType = "1" And (miEventID Mod 1000 <> 0)) Then
                'Last Event has been reached or request in Deferred Queue has been put to the BOTTOM of the list.
                'Remove Request from Queue
                mbRequestCheckedOut = False
                bRequestDeleted = RemoveFromQueue()
                Return bRequestDeleted
            ElseIf (iNextEventId Mod 1000 = 0) Then 'NextEvent points to a process() 
                'When event ends in process 0 (for example if next_event_id = 2000), 
                '   it means we are moving the request to a 'Delegate' process 
                '   => move it to the event that Starts this process (i.e the event ending in 1000) => e.g If Delegate Process = 2 AND Next_Event_Id = 2000 => move it to 2001
                iNextEventId = iNextEventId + 1
            Else
                bEvalNextEvents = True
            End If

            oNextEvent = moEvents.DefaultIfEmpty(Nothing).FirstOrDefault(Function(nextEvent As EventData) nextEvent.EventID = iNextEventId)
            sDBSchema = DBConnectionSettings.DBSchemaName

            'Update all the rows in the Queue for the process/request/event in one transaction
            If DatabaseConnectionManager.EstablishDBConnection(DBConnectionSettings, oDBConnection, msErrorDesc) Then
                Try
                    'BEGIN TRANSACTION TO ALL UPDATES FOR CURRENT EVENT
                    'And update the status in ID_QUEUE depending on whether there are rows in ID_EVENT_UPDATES for event
                    'If there are record in ID_EVENT_UPDATES then on success update ID_QUEUE  (everything in one transaction- if updating Queue throws an error rollback
                    oDBTransaction = oDBConnection.BeginTransaction
                    Try
                        If bUpdateStatus Then
                            sSql = "UPDATE " & sDBSchema & "ID_QUEUE SET REQUEST_STATUS = @newRequestStatus WHERE REQUEST_NUMBER = @reqNum AND " _
                                & "EVENT_ID = @eventId AND QUEUE_TYPE = @queueType "
                            Using oCmdUpdateStatusInQueue As New SqlCommand(sSql, oDBConnection, oDBTransaction)
                                With oCmdUpdateStatusInQueue
                                    .Parameters.Add("@newRequestStatus", SqlDbType.NVarChar, 20)
                                    .Parameters.Add("@reqNum", SqlDbType.NChar, 12)
                                    .Parameters.Add("@eventId", SqlDbType.Int)
                                    .Parameters.Add("@queueType", SqlDbType.NChar)
                                    .Parameters("@newRequestStatus").Value = IIf(Not String.IsNullOrWhiteSpace(sUpdateRequestStatus), sUpdateRequestStatus, DBNull.Value)
                                    .Parameters("@reqNum").Value = msRequestNumber
                                    .Parameters("@eventId").Value = miEventID
                                    .Parameters("@queueType").Value = msQueueType

                                    If .ExecuteNonQuery() <> 1 Then
                                        msErrorDesc = "Error trying to update/move the request '" & msRequestNumber & "' to the Next (or Alternate) EventID: " & iNextEventId.ToString _
                                            & "Unable to update value of ID_QUEUE.request_status for this request - Error in function 'MoveToNextEvent'"
                                        Throw New Exception(msErrorDesc)
                                    End If
                                End With
                            End Using
                        End If

                        While Not bRequestMoved
                            If iEventEvalLoopCount > 1000 Then
                                msErrorDesc = "Unable to Move a request trough the Request Flow. There has been more than 1000 evaluations of rules (SQL Expressions) " _
                                    & "for Request Number: '" & msRequestNumber & "'. Please Check the configuration of the events in ID_EVENT for possible endless loop " _
                                    & "conditions - Error in function 'MoveToNextEvent'"
                                Throw New Exception(msErrorDesc)
                            Else
                                iEventEvalLoopCount += 1
                            End If

                            If bEvalNextEvents Then
                                'Always process updates for the NextEvent that has Effect on the Queue Record or on Status & Notes
                                sSql = "SELECT * FROM " & sDBSchema & "ID_EVENT_UPDATES WHERE EVENT_ID = @eventId ORDER BY EVENT_UPDATE_SEQUENCE "
                                Using oCmdSelect As New SqlCommand(sSql, oDBConnection, oDBTransaction)
                                    iUpdateSequence = 0

                                    With oCmdSelect
                                        .Parameters.Add("@eventId", SqlDbType.Int)
                                        .Parameters("@eventId").Value = iNextEventId

                                        'Obtain transaction updates and iterate over results to process each transaction      
                                        Using oTransUpdatesAdapter As New SqlDataAdapter(oCmdSelect)
                                            oTransUpdatesTbl = New DataTable()
                                            oTransUpdatesAdapter.FillSchema(oTransUpdatesTbl, SchemaType.Source)
                                            oTransUpdatesAdapter.Fill(oTransUpdatesTbl)
                                        End Using
                                    End With
                                End Using

                                'Process the results of the Sql View to update ID_QUEUE, create an audit note/s and run any additional update
                                For Each oNextRow As DataRow In oTransUpdatesTbl.Rows
                                    sSqlUpdate = ""
                                    msErrorDesc = ""
                                    sErrorMsg = ""
                                    sAuditNote = ""
                                    sExceptionCode = ""

                                    sUpdateSqlExpression = oNextRow("UPDATE_SQL_EXPRESSION").ToString
                                    iUpdateSequence = oNextRow("EVENT_UPDATE_SEQUENCE")
                                    sAuditUpdateCode = oNextRow("AUDIT_UPDATE_CODE").ToString
                                    sAuditUpdateSubCode = oNextRow("AUDIT_UPDATE_SUBNOTE").ToString
                                    sAuditUpdateData = oNextRow("AUDIT_UPDATE_DATA").ToString

                                    'Replace all the tokens from the SQL sentence for the actual values (replace for actual values from the request data and Library data)
                                    sSqlUpdate = ReplaceTokensInSqlString(sUpdateSqlExpression, oDBTransaction)

                                    If String.IsNullOrWhiteSpace(sSqlUpdate) Or Not String.IsNullOrWhiteSpace(msErrorDesc) Then
                                        Throw New Exception(msErrorDesc)
                                    End If

                                    Using oCmdExecSqlUpdate As New SqlCommand(sSqlUpdate, oDBConnection, oDBTransaction)
                                        If oCmdExecSqlUpdate.ExecuteNonQuery >= 0 Then
                                            ReDim Preserve moDetailInfoMesages(moDetailInfoMesages.Count)
                                            moDetailInfoMesages(moDetailInfoMesages.Count - 1) = "Sql Update configured for Event ID: " & iNextEventId.ToString _
                                                & " and ID_EVENT_UPDATES.event_update_sequence= " & iUpdateSequence.ToString & " successfully executed for Request Number: '" _
                                                & msRequestNumber & "'"
                                        Else
                                            msErrorDesc = "Error trying to execute the Sql Update configured for Event ID: " & iNextEventId.ToString _
                                                & " And ID_EVENT_UPDATES.event_update_sequence= " & iUpdateSequence.ToString & ". No records were updated for Request Number: '" _
                                                & msRequestNumber & "' - Error in function 'MoveToNextEvent'"
                                            Throw New Exception(msErrorDesc)
                                        End If
                                    End Using

                                    If Not String.IsNullOrWhiteSpace(sAuditUpdateCode) Then
                                        If AuditNotesHandler IsNot Nothing Then
                                            msErrorDesc = ""
                                            Try
                                                'Initializes session settings for Audit Notes Manager
                                                If String.IsNullOrWhiteSpace(AuditNotesHandler.AppUserID) Then AuditNotesHandler.AppUserID = msAppLoginUserID
                                                If String.IsNullOrWhiteSpace(AuditNotesHandler.AppStatLocation) Then AuditNotesHandler.AppStatLocation = msStatusLocation
                                                If String.IsNullOrWhiteSpace(AuditNotesHandler.AppTimezoneID) And Not String.IsNullOrWhiteSpace(msAppTimeZoneId) _
                                                    Then AuditNotesHandler.AppTimezoneID = msAppTimeZoneId
                                                If Not String.IsNullOrWhiteSpace(sAuditUpdateData) Then sAuditUpdateData = ReplaceTokensInSqlString(sAuditUpdateData, oDBTransaction)

                                                If Not String.IsNullOrWhiteSpace(sAuditUpdateSubCode) Then
                                                    sAuditNote = AuditNotesHandler.BuildAuditSubNote(sAuditUpdateCode, sAuditUpdateSubCode, sErrorMsg, sAuditUpdateData)
                                                Else
                                                    sAuditNote = AuditNotesHandler.BuildAuditNote(sAuditUpdateCode, sErrorMsg, sAuditUpdateData)
                                                End If

                                                'Get the Exception Code of the request (needed for saving information on RR_AUDIT_NOTES table)
                                                sSql = "SELECT EXCEPTION_CODE FROM " & sDBSchema & "ID_DELIVERY WHERE REQUEST_NUMBER = @reqNum "
                                                Using oCmdGetExcpCode As New SqlCommand(sSql, oDBConnection, oDBTransaction)
                                                    With oCmdGetExcpCode
                                                        .Parameters.Add("@reqNum", SqlDbType.NChar, 12)
                                                        .Parameters("@reqNum").Value = msRequestNumber
                                                        oDBReader = .ExecuteReader()
                                                        If oDBReader.Read Then
                                                            sExceptionCode = oDBReader("EXCEPTION_CODE").ToString
                                                        End If
                                                        oDBReader.Close()
                                                    End With
                                                End Using
                                                AuditNotesHandler.InsertAuditRecord(DBConnectionSettings, msRequestNumber, sAuditNote, sErrorMsg, msErrorDesc, sExceptionCode)
                                            Catch ex As Exception
                                                If String.IsNullOrWhiteSpace(msErrorDesc) Then msErrorDesc = ex.Message

                                                ReDim Preserve moWarningMessages(moWarningMessages.Count)
                                                moWarningMessages(moWarningMessages.Count - 1) = msErrorDesc
                                                msErrorDesc = ""
                                                'Audit note creation should not fail the move the request 
                                                'Continue processing next Transaction Update for the moving process
                                            End Try
                                        End If
                                    End If
                                Next

                                If oNextEvent.EventType = 1 Then
                                    If Not String.IsNullOrWhiteSpace(msAppTimeZoneId) Then
                                        dNow = TimeZoneInfo.ConvertTime(Now(), TimeZoneInfo.FindSystemTimeZoneById(msAppTimeZoneId))
                                    Else
                                        dNow = Now()
                                    End If

                                    sSql = "UPDATE " & sDBSchema & "ID_QUEUE SET EVENT_ID = @nextEventId, DATE_UPDATE = @nowDate, CHECKOUT_USERID = Null " _
                                      & "WHERE REQUEST_NUMBER = @reqNum AND EVENT_ID = @eventId AND QUEUE_TYPE = @queueType "
                                    Using oCmdUpdate As New SqlCommand(sSql, oDBConnection, oDBTransaction)
                                        With oCmdUpdate
                                            .Parameters.Add("@nextEventId", SqlDbType.Int)
                                            .Parameters.Add("@nowDate", SqlDbType.DateTime)
                                            .Parameters.Add("@reqNum", SqlDbType.NChar, 12)
                                            .Parameters.Add("@eventId", SqlDbType.Int)
                                            .Parameters.Add("@queueType", SqlDbType.NChar)
                                            .Parameters("@nextEventId").Value = iNextEventId
                                            .Parameters("@nowDate").Value = dNow
                                            .Parameters("@reqNum").Value = msRequestNumber
                                            .Parameters("@eventId").Value = miEventID
                                            .Parameters("@queueType").Value = msQueueType

                                            'Execute this SQL Update to update this record's EventID in the provided login process's Queue
                                            If .ExecuteNonQuery() = 1 Then
                                                bRequestMoved = True
                                                Exit While
                                            Else
                                                msErrorDesc = "Error trying to update/move the request '" & msRequestNumber & "' to the Next (or Alternate) EventID: " & iNextEventId.ToString _
                                                    & "0 or more than 1 records would be modified on ID_QUEUE for this request - Error in function 'MoveToNextEvent'"
                                                Throw New Exception(msErrorDesc)
                                            End If
                                        End With
                                    End Using

                                End If

                                If oNextEvent.EventType = 0 Then
                                    oCurrentEvent = moEvents.DefaultIfEmpty(Nothing).FirstOrDefault(Function(currentEvent As EventData) currentEvent.EventID = iNextEventId)
                                    iNextEventId = oCurrentEvent.NextEventID

                                    'Last Event has been reached. Remove Request from Queue
                                    If iNextEventId = 0 Then
                                        mbRequestCheckedOut = False
                                        bRequestDeleted = RemoveFromQueue(oDBConnection, oDBTransaction)
                                        If bRequestDeleted Then
                                            ReDim Preserve moDetailInfoMesages(moDetailInfoMesages.Count)
                                            moDetailInfoMesages(moDetailInfoMesages.Count - 1) = "Request Number: '" & msRequestNumber & "' moved to: '" & msNextEventDesc & "'"
                                        End If
                                        Return bRequestDeleted
                                    End If

                                    'Overcome the issue of Move Requests to a process number instead of an actual EventID, 
                                    'If iNextEventId is returned EventID instead of ProcessID
                                    If iNextEventId Mod 1000 = 0 Then 'NextEvent points to a process instead of an actual NextEventId
                                        iNextEventId = iNextEventId + 1
                                        bEvalNextEvents = False
                                    Else
                                        bEvalNextEvents = True
                                    End If
                                    oNextEvent = moEvents.DefaultIfEmpty(Nothing).FirstOrDefault(Function(nextEvent As EventData) nextEvent.EventID = iNextEventId)    'Next Event
                                End If
                            End If

                            If Not bEvalNextEvents Then
                                sEventSQLExpr = oNextEvent.EventSQLExpression
                                If String.IsNullOrWhiteSpace(sEventSQLExpr) Then
                                    bEvalNextEvents = True
                                    ReDim Preserve moDetailInfoMesages(moDetailInfoMesages.Count)
                                    moDetailInfoMesages(moDetailInfoMesages.Count - 1) = "No expression configured for Event ID: " & iNextEventId.ToString _
                                        & ". (No evaluation is necessary for this event) - Request Number: '" & msRequestNumber & "'"
                                Else
                                    ReDim Preserve moDetailInfoMesages(moDetailInfoMesages.Count)
                                    moDetailInfoMesages(moDetailInfoMesages.Count - 1) = "Starting evaluation of Expression: " & sEventSQLExpr

                                    sEventSQLExpr = ReplaceTokensInSqlString(sEventSQLExpr, oDBTransaction)
                                    bEvalNextEvents = EvaluateEventSQLExpression(sEventSQLExpr, oDBConnection, oDBTransaction)

                                    ReDim Preserve moDetailInfoMesages(moDetailInfoMesages.Count)
                                    moDetailInfoMesages(moDetailInfoMesages.Count - 1) = "Expression configured for Event ID = " & iNextEventId.ToString _
                                        & " successfully evaluated for Request Number: '" & msRequestNumber & "'. Result of the evaluation: " & bEvalNextEvents.ToString.ToUpper
                                End If
                            End If

                            If Not bEvalNextEvents Then
                                iNextEventId = iNextEventId + 1
                                oNextEvent = moEvents.DefaultIfEmpty(Nothing).FirstOrDefault(Function(nextEvent As EventData) nextEvent.EventID = iNextEventId)    'Next Event
                            End If
                        End While

                        If bRequestMoved AndAlso oNextEvent IsNot Nothing Then
                            'If everything went fine commit the changes to the DB
                            bRequestDeleted = True
                        End If
                    Finally
                        If bRequestDeleted Then
                            '---------------- End of Transaction - COMMIT OR ROLLBACK --------------------
                            oDBTransaction.Commit()
                        Else
                            oDBTransaction.Rollback()
                        End If
                    End Try
                Finally
                    oDBConnection.Close()
                End Try

                If bRequestDeleted Then
                    mbRequestCheckedOut = False
                    msNextEventDesc = oNextEvent.EventDesc
                    miNewNextEventID = oNextEvent.EventID
                    ReDim Preserve moDetailInfoMesages(moDetailInfoMesages.Count)
                    moDetailInfoMesages(moDetailInfoMesages.Count - 1) = "Request Number: '" & msRequestNumber & "' moved to: '" & msNextEventDesc & "'"
                End If
            Else
                msErrorDesc &= vbCrLf & " - Error in function 'MoveToNextEvent'"
                Throw New Exception(msErrorDesc)
            End If

        Catch ex As Exception
            If String.IsNullOrWhiteSpace(msErrorDesc) Then msErrorDesc = ex.Message
            bRequestDeleted = False
        End Try

        Return bRequestDeleted
    End Function


    ''' <summary>
    ''' Moves a request contained on the Queue for the Process Number represented by the LOGIN UserID from the current Event to the next event configured for this queue.
    ''' </summary>
    ''' <param name="vsRequestNumber">Key for the request record on the RR_DELIVERY table</param>
    ''' <param name="bMoveToNext">Specifies the next event to follow when the current event has action information and next_event_id and alt_event_id have different values</param>
    ''' <param name="vsNewRequestStatus">identifies the status (up to 20 characters) that should be posted to the RR_DELIVERY.request_status field for the record being moved to the next event. The request_status can later be used to sort or select requests from a process work list.</param>
    ''' <returns>A boolean value that indicates whether the request was successfully moved to the next event or not. If vsRequestNumber is an empty string or the current event for MoveId is the last event in the list, the Boolean value returned is set to 0. </returns>
    Public Function MoveRequestToNextEvent(ByVal vsRequestNumber As String, Optional ByVal bMoveToNext As Boolean = True, Optional vsNewRequestStatus As String = "") As Boolean
        Dim oDBConnection As SqlConnection = Nothing
        Dim oDBReader As SqlDataReader
        Dim sSql As String = ""
        Dim sDBSchema As String = ""
        Dim iEventID As Integer = 0
        Dim sQueueType As String = ""
        Dim bRequestMoved As Boolean = False

        If Not IsRequestFlowActive() Then
            msErrorDesc = "Ixletec RequestFlow is NOT Active. Cannot execute process of moving requests through the RequestFlow."
            Throw New Exception(msErrorDesc)
        End If

        Try
            sDBSchema = DBConnectionSettings.DBSchemaName
            If DatabaseConnectionManager.EstablishDBConnection(DBConnectionSettings, oDBConnection, msErrorDesc) Then
                Try
                    'GET DATA OF THE REQUEST RECORD FROM ID_QUEUE
                    sSql = "SELECT EVENT_ID, QUEUE_TYPE, COUNT(*) AS NUMRECORDS FROM " & sDBSchema & "ID_QUEUE WHERE REQUEST_NUMBER = @reqNum " _
                        & "GROUP BY EVENT_ID, QUEUE_TYPE"
                    Using oCmdGetCurrentEventID As New SqlCommand(sSql, oDBConnection)
                        oCmdGetCurrentEventID.Parameters.Add("@reqNum", SqlDbType.NChar, 12)
                        oCmdGetCurrentEventID.Parameters("@reqNum").Value = vsRequestNumber
                        oDBReader = oCmdGetCurrentEventID.ExecuteReader()
                        If oDBReader.Read Then
                            If oDBReader("NUMRECORDS") <> 1 Then
                                msErrorDesc = "Unable to process the Request: '" & vsRequestNumber & "'. 0 or more than 1 records were found in ID_QUEUE for this request number"
                                Throw New Exception(msErrorDesc)
                            End If
                            iEventID = oDBReader("EVENT_ID")
                            sQueueType = oDBReader("QUEUE_TYPE").ToString
                        Else
                            msErrorDesc = "The Request: '" & vsRequestNumber & "' has already been processed. (This request was not found in ID_QUEUE)"
                            Throw New Exception(msErrorDesc)
                        End If
                        oDBReader.Close()
                    End Using
                Finally
                    oDBConnection.Close()
                End Try

                If iEventID > 0 And Not String.IsNullOrWhiteSpace(sQueueType) Then
                    mbRequestCheckedOut = False
                    msRequestNumber = vsRequestNumber
                    miEventID = iEventID
                    msQueueType = sQueueType
                    msUpdateStatus = vsNewRequestStatus
                    bRequestMoved = MoveToNextEvent(bMoveToNext)
                End If

            Else
                msErrorDesc &= vbCrLf & " - Error in function 'MoveRequestToNextEvent'"
                Throw New Exception(msErrorDesc)
            End If

        Catch ex As Exception
            If String.IsNullOrWhiteSpace(msErrorDesc) Then msErrorDesc = ex.Message
            bRequestMoved = False
        End Try

        Return bRequestMoved
    End Function

    ''' <summary>
    ''' Moves a request contained for the Process Number represented by the LOGIN UserID from the current Event to the specified Process Id or Event Id. This function is commonly used by Borrowing (ILL) workflows
    ''' </summary>
    ''' <param name="vsRequestNumber">Key for the request record on the RR_DELIVERY table</param>
    ''' <param name="viNewProcessOrEventId">The ID of the process (or Event ID) to which the request must be moved. If this parameter represents a Process ID, then the request is move to event ID = Process Id * 1000, which represents the Main Event for the process. If this parameter represents an Event Id configured in ID_EVENT, then the Request gets moved to the actual Event Id specified. </param>
    ''' <param name="vsNewStatus">(OPTIONAL) identifies the status (up to 20 characters) that should be posted to the RR_DELIVERY.request_status field for the record being moved to the new process (or Event ID) specified. The request_status can later be used to sort or select requests from a process work list.</param>
    ''' <returns>A boolean value that indicates whether the request was successfully moved to the new requested process/event or not.</returns>
    Public Function OverrideRequestFlow(ByVal vsRequestNumber As String, ByVal viNewProcessOrEventId As Integer, Optional ByVal vsNewStatus As String = "") As Boolean
        Dim oDBConnection As SqlConnection = Nothing
        Dim oDBReader As SqlDataReader
        Dim sSql As String = ""
        Dim sDBSchema As String = ""
        Dim dNow As DateTime
        Dim iCurrentEventID As Integer = 0
        Dim sQueueType As String = ""
        Dim iNewEventId As Integer = 0
        Dim bRegularMoveToNext As Boolean = True
        Dim bRequestMoved As Boolean = False

        Try
            'Asign the value from the Override Process/Event Id to the variable that will be used when moving the request
            If IsValidProcessId(viNewProcessOrEventId) Then
                bRegularMoveToNext = True
                iNewEventId = viNewProcessOrEventId * 1000
            ElseIf IsValidEventId(viNewProcessOrEventId) Then
                bRegularMoveToNext = False
                iNewEventId = viNewProcessOrEventId
            Else
                msErrorDesc = "Error trying to move the Request: '" & vsRequestNumber & "' to the specific (overriden) Process Id (or Event ID): " _
                    & viNewProcessOrEventId.ToString & vbCrLf & "The given Process (or Event Id) was NOT found in ID_PROCESS (nor in ID_EVENT)"
                Throw New Exception(msErrorDesc)
            End If

            If Not IsRequestFlowActive() Then
                msErrorDesc = "Ixletec RequestFlow is NOT Active. Cannot execute process of moving requests through the RequestFlow."
                Throw New Exception(msErrorDesc)
            End If

            sDBSchema = DBConnectionSettings.DBSchemaName
            If DatabaseConnectionManager.EstablishDBConnection(DBConnectionSettings, oDBConnection, msErrorDesc) Then
                Try
                    'GET DATA FOR THE REQUEST RECORD FROM ID_QUEUE
                    sSql = "SELECT EVENT_ID, QUEUE_TYPE, COUNT(*) AS NUMRECORDS FROM " & sDBSchema & "ID_QUEUE " _
                        & "WHERE REQUEST_NUMBER = @reqNum GROUP BY EVENT_ID, QUEUE_TYPE"
                    Using oCmdGetReqDataEventId As New SqlCommand(sSql, oDBConnection)
                        oCmdGetReqDataEventId.Parameters.Add("@reqNum", SqlDbType.NChar, 12)
                        oCmdGetReqDataEventId.Parameters("@reqNum").Value = vsRequestNumber
                        oDBReader = oCmdGetReqDataEventId.ExecuteReader()
                        If oDBReader.Read Then
                            If oDBReader("NUMRECORDS") <> 1 Then
                                msErrorDesc = "Unable to process the Request: '" & vsRequestNumber & "'. 0 or more than 1 records were found in ID_QUEUE for this request number"
                                Throw New Exception(msErrorDesc)
                            End If
                            iCurrentEventID = oDBReader("EVENT_ID")
                            sQueueType = oDBReader("QUEUE_TYPE").ToString
                        Else
                            msErrorDesc = "Unable to process the Request: '" & vsRequestNumber & "'. This request was not found in ID_QUEUE"
                            Throw New Exception(msErrorDesc)
                        End If
                        oDBReader.Close()
                    End Using

                    mbRequestCheckedOut = False
                    msRequestNumber = vsRequestNumber
                    miEventID = iCurrentEventID
                    msQueueType = sQueueType

                    If Not CheckOutRequest() Then Return False

                    'DO UPDATE OF THE REQUEST_STATUS IN ID_QUEUE and the EVENT_ID if elegible
                    sSql = "UPDATE " & sDBSchema & "ID_QUEUE SET EVENT_ID = @newEventId, REQUEST_STATUS = @newRequestStatus, " _
                        & "DATE_UPDATE = @nowDate WHERE REQUEST_NUMBER = @reqNum AND EVENT_ID = @eventId AND QUEUE_TYPE = @queueType "

                    If Not String.IsNullOrWhiteSpace(msAppTimeZoneId) Then
                        dNow = TimeZoneInfo.ConvertTime(DateAndTime.Now, TimeZoneInfo.FindSystemTimeZoneById(msAppTimeZoneId))
                    Else
                        dNow = DateAndTime.Now()
                    End If

                    Using oCmdUpdateQueue As New SqlCommand(sSql, oDBConnection)
                        With oCmdUpdateQueue
                            .Parameters.Add("@newEventId", SqlDbType.Int)
                            .Parameters.Add("@newRequestStatus", SqlDbType.NVarChar, 20)
                            .Parameters.Add("@nowDate", SqlDbType.DateTime)
                            .Parameters.Add("@reqNum", SqlDbType.NChar, 12)
                            .Parameters.Add("@eventId", SqlDbType.Int)
                            .Parameters.Add("@queueType", SqlDbType.NChar)

                            .Parameters("@newEventId").Value = iNewEventId
                            .Parameters("@newRequestStatus").Value = IIf(Not String.IsNullOrWhiteSpace(vsNewStatus), Trim(Left(vsNewStatus, 20)), DBNull.Value)
                            .Parameters("@nowDate").Value = dNow
                            .Parameters("@reqNum").Value = msRequestNumber
                            .Parameters("@eventId").Value = iCurrentEventID
                            .Parameters("@queueType").Value = sQueueType

                            'Execute this SQL Update to update this record's EventID in the provided login process's Queue
                            If .ExecuteNonQuery() = 1 Then
                                'Update done. Does not matter if fail to create an audit record
                            Else
                                msErrorDesc = "Error trying to 'override' the Request Flow to update/move the request '" & msRequestNumber & "' to the Process ID " _
                                    & "(or Event ID): " & viNewProcessOrEventId.ToString & " - Error in function 'OverrideRequestFlow'"
                                Throw New Exception(msErrorDesc)
                            End If
                        End With
                    End Using
                Finally
                    oDBConnection.Close()
                End Try

                'Move the request forward from the main event of the new process, otherwise check-in the request
                miEventID = iNewEventId
                If bRegularMoveToNext AndAlso (iCurrentEventID > 0 And Not String.IsNullOrWhiteSpace(sQueueType)) Then
                    msUpdateStatus = vsNewStatus
                    bRequestMoved = MoveToNextEvent(True)
                Else
                    bRequestMoved = CheckInRequest()
                End If

            Else
                msErrorDesc &= vbCrLf & " - Error in function 'OverrideRequestFlow'"
                Throw New Exception(msErrorDesc)
            End If

        Catch ex As Exception
            If String.IsNullOrWhiteSpace(msErrorDesc) Then msErrorDesc = ex.Message
            bRequestMoved = False
        End Try

        Return bRequestMoved
    End Function

    ''' <summary>
    ''' Removes a request from the queue on the table ID_QUEUE
    ''' </summary>
    ''' <param name="bValidateRequestIsCheckedOut">Parameter that marks whether the function should validate that the request is Checkout to User (Login) ID prior to attempting to remove it from the queue</param>
    ''' <returns>A boolean value that indicates whether the request was successfully removed from the Queue</returns>
    Public Function RemoveFromQueue(Optional bValidateRequestIsCheckedOut As Boolean = False) As Boolean
        Dim oDBConnection As SqlConnection = Nothing
        Dim sSql As String = ""
        Dim sDBSchema As String = ""
        Dim bRequestRemoved As Boolean = False

        msErrorDesc = ""
        Try
            If bValidateRequestIsCheckedOut AndAlso mbRequestCheckedOut = False Then
                msErrorDesc = "Error in function 'RemoveFromQueue' - The Request is not checked out."
                Throw New Exception(msErrorDesc)
            End If

            If String.IsNullOrWhiteSpace(msRequestNumber) Then msErrorDesc = "Error in function 'RemoveFromQueue' - Mandatory parameter 'Request Number' is missing."
            If Not String.IsNullOrWhiteSpace(msErrorDesc) Then Throw New Exception(msErrorDesc)

            If Not IsRequestFlowActive() Then
                msErrorDesc = "Ixletec RequestFlow is NOT Active. Cannot execute process of moving requests through the RequestFlow."
                Throw New Exception(msErrorDesc)
            End If

            sDBSchema = DBConnectionSettings.DBSchemaName
            If DatabaseConnectionManager.EstablishDBConnection(DBConnectionSettings, oDBConnection, msErrorDesc) Then
                Try
                    'Delete request from ID_Queue
                    sSql = "DELETE FROM " & sDBSchema & "ID_QUEUE WHERE REQUEST_NUMBER = @reqNum AND EVENT_ID = @eventId AND QUEUE_TYPE = @queueType "
                    Using oCmdRemoveFromQueue As New SqlCommand(sSql, oDBConnection)
                        With oCmdRemoveFromQueue
                            .Parameters.Add("@reqNum", SqlDbType.NChar, 12)
                            .Parameters.Add("@eventId", SqlDbType.Int)
                            .Parameters.Add("@queueType", SqlDbType.NChar)

                            .Parameters("@reqNum").Value = msRequestNumber
                            .Parameters("@eventId").Value = miEventID
                            .Parameters("@queueType").Value = msQueueType

                            'Execute this SQL Delete to delete this record from the provided login process's Queue and return the results
                            If .ExecuteNonQuery() = 1 Then
                                bRequestRemoved = True
                                msNextEventDesc = "Removed From Queue"
                                miNewNextEventID = 0
                            Else
                                bRequestRemoved = False
                                msErrorDesc = "Error trying to delete the Request Number: '" & msRequestNumber & "' from ID_QUEUE"
                            End If
                        End With
                    End Using
                Finally
                    oDBConnection.Close()
                End Try
            Else
                msErrorDesc &= vbCrLf & " - Error in function 'CheckOutRequest'"
                Throw New Exception(msErrorDesc)
            End If

        Catch ex As Exception
            If String.IsNullOrWhiteSpace(msErrorDesc) Then msErrorDesc = ex.Message
            bRequestRemoved = False
        End Try

        Return bRequestRemoved
    End Function

    ''' <summary>
    '''  The CheckOUT Request Method marks the request for the Current application/User (if the request is NOT checked out).
    ''' </summary>
    ''' <returns>A boolean value that indicates whether the Request was successfully Check-out or not.</returns>
    Public Function CheckOutRequest() As Boolean
        Dim oDBConnection As SqlConnection = Nothing
        Dim oDBReader As SqlDataReader
        Dim sSql As String = ""
        Dim sCurrentQReqCheckOutUser As String = ""
        Dim sDBSchema As String = ""
        Dim bRequestCheckedOut As Boolean = False

        msErrorDesc = ""
        Try
            If mbRequestCheckedOut Then Return True

            If String.IsNullOrWhiteSpace(msRequestNumber) Then
                msErrorDesc = "Mandatory parameter 'Request Number' is missing - Error in function 'CheckOutRequest'"
                Throw New Exception(msErrorDesc)
            End If

            If String.IsNullOrWhiteSpace(msAppLoginUserID) Then
                msErrorDesc = "Mandatory parameter 'Application Login UserID' is missing - Error in function 'CheckOutRequest'"
                Throw New Exception(msErrorDesc)
            End If

            sDBSchema = DBConnectionSettings.DBSchemaName
            If DatabaseConnectionManager.EstablishDBConnection(DBConnectionSettings, oDBConnection, msErrorDesc) Then
                Try
                    'CHECK IF THE CURRENT USER CAN CHECK-OUT THE REQUEST
                    sSql = "SELECT CHECKOUT_USERID FROM " & sDBSchema & "ID_QUEUE WHERE REQUEST_NUMBER = @reqNum " _
                        & "AND EVENT_ID = @eventId AND QUEUE_TYPE = @queueType "
                    Using oCmdValidCheckoutUser As New SqlCommand(sSql, oDBConnection)
                        With oCmdValidCheckoutUser
                            .Parameters.Add("@reqNum", SqlDbType.NChar, 12)
                            .Parameters.Add("@eventId", SqlDbType.Int)
                            .Parameters.Add("@queueType", SqlDbType.NChar)
                            .Parameters("@reqNum").Value = msRequestNumber
                            .Parameters("@eventId").Value = miEventID
                            .Parameters("@queueType").Value = msQueueType
                            oDBReader = .ExecuteReader()
                            If oDBReader.Read Then
                                sCurrentQReqCheckOutUser = oDBReader("CHECKOUT_USERID").ToString
                            Else
                                oDBReader.Close()
                                msErrorDesc = "The request '" & msRequestNumber & "' has already been processed, (it is not in ID_QUEUE) - Error in function 'CheckOutRequest'"
                                Throw New Exception(msErrorDesc)
                            End If
                            oDBReader.Close()
                        End With
                    End Using

                    'Check if request is NOT checked out for this user (Is checked-out for another user)
                    If Not String.IsNullOrWhiteSpace(sCurrentQReqCheckOutUser) AndAlso sCurrentQReqCheckOutUser <> msAppLoginUserID Then
                        bRequestCheckedOut = False
                        msErrorDesc = "The Request '" & msRequestNumber & "' is currently being processed by another user: '" & sCurrentQReqCheckOutUser _
                            & "'. Unable to check-out the request for user: '" & msAppLoginUserID & "'"

                        'Not an error. It is possible that the Request is already being processed by another user
                    ElseIf sCurrentQReqCheckOutUser = msAppLoginUserID Then
                        'The request is already checked out for the current user
                        bRequestCheckedOut = True
                    ElseIf String.IsNullOrWhiteSpace(sCurrentQReqCheckOutUser) Then
                        'UPDATE THE CHECKOUT_USERID IN ID_QUEUE FOR THIS REQUEST (NO OTHER USER HAS CHECKED OUT THIS REQUEST)
                        sSql = "UPDATE " & sDBSchema & "ID_QUEUE SET CHECKOUT_USERID= @appUserId WHERE REQUEST_NUMBER = @reqNum " _
                            & "AND EVENT_ID = @eventId AND QUEUE_TYPE = @queueType "
                        Using oCmdCheckOut As New SqlCommand(sSql, oDBConnection)
                            With oCmdCheckOut
                                .Parameters.Add("@appUserId", SqlDbType.NVarChar, 20)
                                .Parameters.Add("@reqNum", SqlDbType.NChar, 12)
                                .Parameters.Add("@eventId", SqlDbType.Int)
                                .Parameters.Add("@queueType", SqlDbType.NChar)
                                .Parameters("@appUserId").Value = msAppLoginUserID
                                .Parameters("@reqNum").Value = msRequestNumber
                                .Parameters("@eventId").Value = miEventID
                                .Parameters("@queueType").Value = msQueueType

                                'Execute this SQL Update to update the CHEKCOUT information this record from the provided login process's Queue
                                If .ExecuteNonQuery() = 1 Then
                                    bRequestCheckedOut = True
                                Else
                                    bRequestCheckedOut = False
                                    msErrorDesc = "Unable to check-out request for user: '" & msAppLoginUserID _
                                        & "'. 0 Or more than 1 records were affected when trying to update the request: '" & msRequestNumber & "' in ID_QUEUE"
                                End If
                            End With
                        End Using
                    End If
                Finally
                    oDBConnection.Close()
                End Try
            Else
                msErrorDesc &= vbCrLf & " - Error in function 'CheckOutRequest'"
                Throw New Exception(msErrorDesc)
            End If

        Catch ex As Exception
            If String.IsNullOrWhiteSpace(msErrorDesc) Then msErrorDesc = ex.Message
            bRequestCheckedOut = False
        End Try

        Me.mbRequestCheckedOut = bRequestCheckedOut
        Return Me.mbRequestCheckedOut
    End Function

    ''' <summary>
    '''  The CheckIN Request Method uncheck the request for the Current application/User (When the request gets unflagged).
    ''' </summary>
    ''' <returns>A boolean value that indicates whether the Request was successfully Check-in or not.</returns>
    Public Function CheckInRequest() As Boolean
        Dim oDBConnection As SqlConnection = Nothing
        Dim oDBReader As SqlDataReader
        Dim sSql As String = ""
        Dim sCurrentQReqCheckOutUser As String = ""
        Dim sDBSchema As String = ""
        Dim bRequestCheckedIn As Boolean = False

        msErrorDesc = ""
        Try
            If Not mbRequestCheckedOut Then Return True

            If String.IsNullOrWhiteSpace(msRequestNumber) Then
                msErrorDesc = "Mandatory parameter 'Request Number' is missing - Error in function 'CheckInRequest'"
                Throw New Exception(msErrorDesc)
            End If

            If String.IsNullOrWhiteSpace(msAppLoginUserID) Then
                msErrorDesc = "Mandatory parameter 'Application Login UserID' is missing - Error in function 'CheckInRequest'"
                Throw New Exception(msErrorDesc)
            End If

            sDBSchema = DBConnectionSettings.DBSchemaName
            If DatabaseConnectionManager.EstablishDBConnection(DBConnectionSettings, oDBConnection, msErrorDesc) Then
                Try
                    'CHECK IF THE REQUEST IS checked-out and if the current user is the one that checked-out the request to be able to uncheck-out 
                    sSql = "SELECT CHECKOUT_USERID FROM " & sDBSchema & "ID_QUEUE WHERE REQUEST_NUMBER = @reqNum " _
                        & "AND EVENT_ID = @eventId AND QUEUE_TYPE = @queueType "
                    Using oCmdValidCheckoutUser As New SqlCommand(sSql, oDBConnection)
                        With oCmdValidCheckoutUser
                            .Parameters.Add("@reqNum", SqlDbType.NChar, 12)
                            .Parameters.Add("@eventId", SqlDbType.Int)
                            .Parameters.Add("@queueType", SqlDbType.NChar)
                            .Parameters("@reqNum").Value = msRequestNumber
                            .Parameters("@eventId").Value = miEventID
                            .Parameters("@queueType").Value = msQueueType
                            oDBReader = .ExecuteReader()
                            If oDBReader.Read Then
                                sCurrentQReqCheckOutUser = oDBReader("CHECKOUT_USERID").ToString
                            Else
                                oDBReader.Close()
                                msErrorDesc = "The request '" & msRequestNumber & "' has already been processed, (it is not in ID_QUEUE) - Error in function 'CheckInRequest'"
                                Throw New Exception(msErrorDesc)
                            End If
                            oDBReader.Close()
                        End With
                    End Using

                    'Check if the current user is the one that checked-out the request (and if the request is checked-out)
                    If String.IsNullOrWhiteSpace(sCurrentQReqCheckOutUser) Then
                        bRequestCheckedIn = False
                        mbRequestCheckedOut = False
                        msErrorDesc = "The Request '" & msRequestNumber & "' is not checked-out. Unable to check-in the request"
                    ElseIf sCurrentQReqCheckOutUser.ToUpper <> msAppLoginUserID.ToUpper Then
                        bRequestCheckedIn = False
                        msErrorDesc = "The Request '" & msRequestNumber & "' is currently being processed by user: '" & sCurrentQReqCheckOutUser _
                            & "'. Unable to check-in the request"
                    ElseIf sCurrentQReqCheckOutUser.ToUpper = msAppLoginUserID.ToUpper Then
                        'UPDATE THE CHECKOUT_USERID IN ID_QUEUE FOR THIS REQUEST (Current User has CHECKED OUT this request) SO WE CAN UNCHECK-OUT
                        sSql = "UPDATE " & sDBSchema & "ID_QUEUE SET CHECKOUT_USERID= NULL WHERE REQUEST_NUMBER = @reqNum " _
                            & "AND EVENT_ID = @eventId AND QUEUE_TYPE = @queueType "
                        Using oCmdCheckIn As New SqlCommand(sSql, oDBConnection)
                            With oCmdCheckIn
                                .Parameters.Add("@reqNum", SqlDbType.NChar, 12)
                                .Parameters.Add("@eventId", SqlDbType.Int)
                                .Parameters.Add("@queueType", SqlDbType.NChar)
                                .Parameters("@reqNum").Value = msRequestNumber
                                .Parameters("@eventId").Value = miEventID
                                .Parameters("@queueType").Value = msQueueType

                                'Execute this SQL Update to update the CHEKCOUT information this record from the provided login process's Queue
                                If .ExecuteNonQuery() = 1 Then
                                    mbRequestCheckedOut = False
                                    bRequestCheckedIn = True
                                Else
                                    bRequestCheckedIn = False
                                    msErrorDesc = "Unable to check-in the request: '" & msRequestNumber _
                                        & "'. 0 Or more than 1 records were affected when trying to update the request in ID_QUEUE"
                                End If
                            End With
                        End Using
                    End If
                Finally
                    oDBConnection.Close()
                End Try
            Else
                msErrorDesc &= vbCrLf & " - Error in function 'CheckInRequest'"
                Throw New Exception(msErrorDesc)
            End If

        Catch ex As Exception
            If String.IsNullOrWhiteSpace(msErrorDesc) Then msErrorDesc = ex.Message
            bRequestCheckedIn = False
        End Try

        Return bRequestCheckedIn
    End Function

    ''' <summary>
    ''' Sets the value of the parameters/properties of the DatabaseConnectionSettings object
    ''' </summary>
    ''' <returns>Boolean value indicating whether the database parameters were correctly set or not.</returns>
    ''' <remarks>Returns True if the properties of DatabaseConnectionSettings object were correctly set.</remarks>
    Public Function SetDatabaseConnectionSettings(vsServer As String, vsDatabaseName As String, vsUserName As String, vsUserPass As String,
                                                  vsDBSchema As String, bDoEncryptConnection As Boolean) As Boolean
        Try
            DBConnectionSettings.DBServer = vsServer
            DBConnectionSettings.DBName = vsDatabaseName
            DBConnectionSettings.DBUserName = vsUserName
            DBConnectionSettings.DBUserPass = vsUserPass
            DBConnectionSettings.DBSchemaName = vsDBSchema
            DBConnectionSettings.DBConnectionEncryption = bDoEncryptConnection

            Return True

        Catch ex As Exception
            msErrorDesc = ex.Message
            Throw ex
        End Try
    End Function

    ''' <summary>Set the XML file and StatusLocation that will be used to generate the audit notes and insert them into the table RR_REQUEST_AUDIT</summary>
    ''' <param name="vsXMLNotesFile">ABSOLUTE Path of the XML file (that contains the Audit Codes, Notes and SubNotes) that must be used to insert audit notes for the request while moving it through the request flow.</param>
    ''' <param name="vsStatusLocation">(OPTIONAL - However it should be used if there is an intention to create audit notes) - String representig the Status Location that will be used when inserting Audit Notes for the Request. If the Status Location is not available, then a new instance of AuditNotesManager class must be created with the required settings and the configured (and correctly set) instance should be passed as argument to RequestFlowEngine when creating a new instance of this class.</param>
    ''' <returns>Boolean value indicating whether the settings of the Audit Note Manager were correctly set or not.</returns>
    Public Function SetAuditNotesManagerSettings(vsXMLNotesFile As String, Optional vsStatusLocation As String = "",
                                                 Optional vsUserForImperson As String = "",
                                                 Optional vsPasswordForImperson As String = "") As Boolean
        Try
            If Not String.IsNullOrWhiteSpace(vsStatusLocation) AndAlso vsStatusLocation.Length = 1 Then
                msStatusLocation = vsStatusLocation
            End If

            AuditNotesHandler = Nothing
            If Not String.IsNullOrWhiteSpace(vsUserForImperson) And Not String.IsNullOrWhiteSpace(vsPasswordForImperson) Then
                AuditNotesHandler = New AuditNotesManager(vsXMLNotesFile, vsUserForImperson, vsPasswordForImperson,
                                                          msAppLoginUserID, msStatusLocation, msAppTimeZoneId)
            Else
                AuditNotesHandler = New AuditNotesManager(vsXMLNotesFile)
                AuditNotesHandler.AppUserID = msAppLoginUserID
                AuditNotesHandler.AppStatLocation = msStatusLocation
                AuditNotesHandler.AppTimezoneID = msAppTimeZoneId
            End If

            Return True

        Catch ex As Exception
            msErrorDesc = ex.Message
            Throw ex
        End Try
    End Function

    ''' <summary>This function specifically evaluates the SQL expression from the table ID_EVENT_UPDATES. Notice that AVOIDS to be executed directly using the SQL cmdtext </summary>
    ''' <param name="vsRequestNumber">Key for the request record on the RR_DELIVERY table</param>
    ''' <param name="vsSQLExpression">SqlExpression to be evaluated/validated</param>
    ''' <returns>Returns True if the expression is true. False if the statment is not true or an error occurred during the evaluation of the statement</returns>
    Public Function EvaluateEventSQLExpression(ByVal vsRequestNumber As String, ByVal vsSQLExpression As String, Optional ByRef sMsgErr As String = "") As Boolean
        Dim oDBConnection As SqlConnection = Nothing
        Dim sDBSchema As String = ""
        Dim sRequestNumber As String = ""
        Dim sSQLExpression As String = ""
        Dim bResult As Boolean = False

        msErrorDesc = ""
        Try
            sDBSchema = DBConnectionSettings.DBSchemaName
            If DatabaseConnectionManager.EstablishDBConnection(DBConnectionSettings, oDBConnection, msErrorDesc) Then
                sRequestNumber = msRequestNumber
                Try
                    msRequestNumber = vsRequestNumber
                    'Replace all the tokens from the SQL sentence for the actual values (replace for actual values from the request data and Library data)
                    sSQLExpression = ReplaceTokensInSqlString(vsSQLExpression)
                    bResult = EvaluateEventSQLExpression(sSQLExpression, oDBConnection)
                Finally
                    msRequestNumber = sRequestNumber
                    oDBConnection.Close()
                End Try

            Else
                msErrorDesc &= vbCrLf & " - Error in function 'EvaluateEventSQLExpression'"
                Throw New Exception(msErrorDesc)
            End If

        Catch ex As Exception
            If String.IsNullOrWhiteSpace(msErrorDesc) Then msErrorDesc = ex.Message
            sMsgErr = msErrorDesc
            bResult = False
        End Try

        Return bResult
    End Function

    ''' <summary>
    ''' This function specifically evaluates the SQL update statment from the table ID_EVENT_UPDATES. Notice that it AVOIDS to be executed directly using the SQL cmdtext 
    ''' Instead uses the sp_describe_first_result_set stored procedure to return all metadata about the first result set of the query (if the query returns several result sets - such as an SP call), 
    ''' </summary>
    ''' <param name="vsSQLUpdate">SqlExpression to be evaluated/validated</param>
    ''' <param name="sMsgErr">Error Message if any when trying to evaluate the SQL UPDATE</param>
    ''' <returns>Returns True if the statement is a valid UPDATE statement (or valid select). False is the statement is invalid</returns>
    Public Function EvaluateEventSQLUpdate(ByVal vsSQLUpdate As String, Optional ByRef sMsgErr As String = "") As Boolean
        Dim oDBConnection As SqlConnection = Nothing
        Dim oDBReader As SqlDataReader
        Dim sSql As String = ""
        Dim sDBSchema As String = ""
        Dim sRequestNumber As String = ""
        Dim sSQLUpdate As String = ""
        Dim bResult As Boolean = False

        msErrorDesc = ""
        Try
            sDBSchema = DBConnectionSettings.DBSchemaName
            If DatabaseConnectionManager.EstablishDBConnection(DBConnectionSettings, oDBConnection, msErrorDesc) Then
                sRequestNumber = msRequestNumber
                Try
                    'Replace all the tokens from the SQL sentence for the actual values (replace for actual values from the request data and Library data)
                    sSQLUpdate = ReplaceTokensInSqlString(vsSQLUpdate)

                    sSql = "sp_describe_first_result_set"

                    Using oCmdValidateSqlExpr As New SqlCommand(sSql, oDBConnection)
                        With oCmdValidateSqlExpr
                            .CommandType = CommandType.StoredProcedure
                            .Parameters.Add("@tsql", SqlDbType.NVarChar, 2000)
                            .Parameters("@tsql").Value = Left(sSQLUpdate, 2000)
                            oDBReader = .ExecuteReader()
                            If oDBReader.FieldCount > 0 Then bResult = True
                            oDBReader.Close()
                        End With
                    End Using
                Finally
                    msRequestNumber = sRequestNumber
                    oDBConnection.Close()
                End Try
            Else
                msErrorDesc &= vbCrLf & " - Error in function 'EvaluateEventSQLUpdate'"
                Throw New Exception(msErrorDesc)
            End If

        Catch ex As Exception
            If String.IsNullOrWhiteSpace(msErrorDesc) Then msErrorDesc = ex.Message
            sMsgErr = msErrorDesc
            bResult = False
        End Try

        Return bResult
    End Function
#End Region

#Region "Private Functions"

    ''' <summary>
    ''' Replace all the tokens of the Sql Query/Update with the corresponding for actual values from the Request data
    ''' </summary>
    ''' <param name="vsSqlQueryOrExpression">Any SQL Statment (Update, Select, Expression or Delete) or SP that takes values from the Request Data to execute.</param>
    ''' <param name="voDBTransaction">The open transaction, if any: the Library and TimeZone lookups then run inside it, on its connection.</param>
    ''' <returns>The SQL Sentence with all the tokens replace by the actual values from the request data and from the Library/Instance TimeZone data.</returns>
    Private Function ReplaceTokensInSqlString(ByVal vsSqlQueryOrExpression As String, Optional ByVal voDBTransaction As SqlTransaction = Nothing) As String
        Dim sTimeZoneId As String = ""
        Dim sShortDateVal As String = ""
        Dim iLibraryId As Integer = -1
        Dim sLibrarySymbol As String = ""
        Dim sSqlUpdate As String = ""
        Dim tzi As TimeZoneInfo
        Dim d As Date

        msErrorDesc = ""
        Try
            'replace tokens with for actual data, if a token does not applies return empty string
            'In the Update Sql Expression replace all the token for actual values from the Request (and Library's data if applicable if the tokens for LibraryId or Library Symbol are mentioned) 
            sSqlUpdate = vsSqlQueryOrExpression

            For Each sToken As String In SqlQueryTokens
                If sSqlUpdate.IndexOf(sToken, StringComparison.OrdinalIgnoreCase) = -1 Then 'Special case to avoid Case sensitive comparison
                    Continue For    'If the UpdateSql does not contains this token then skip it
                End If

                Select Case sToken
                    Case "${REQUEST_NUMBER}" 'Request Number
                        sSqlUpdate = Regex.Replace(sSqlUpdate, "\" & sToken, "N'" & Replace(msRequestNumber, "'", "''") & "'", RegexOptions.IgnoreCase)
                    Case "${APP_USER_ID}" 'Application Login ID
                        sSqlUpdate = Regex.Replace(sSqlUpdate, "\" & sToken, "N'" & Replace(msAppLoginUserID, "'", "''") & "'", RegexOptions.IgnoreCase)
                    Case "${EVENT_ID}" 'EventID
                        sSqlUpdate = Regex.Replace(sSqlUpdate, "\" & sToken, miEventID.ToString, RegexOptions.IgnoreCase)
                    Case "${QUEUE_TYPE}" 'Queue Type
                        sSqlUpdate = Regex.Replace(sSqlUpdate, "\" & sToken, "N'" & Replace(msQueueType, "'", "''") & "'", RegexOptions.IgnoreCase)
                    Case "${LIBRARY_ID}", "${LIBRARY_SYMBOL}" 'LibraryId or library Symbol of the request
                        If GetLibraryIdAndSymbol(iLibraryId, sLibrarySymbol, voDBTransaction) Then
                            If sToken = "${LIBRARY_ID}" Then
                                sSqlUpdate = Regex.Replace(sSqlUpdate, "\" & sToken, iLibraryId.ToString, RegexOptions.IgnoreCase)
                            ElseIf sToken = "${LIBRARY_SYMBOL}" Then
                                sSqlUpdate = Regex.Replace(sSqlUpdate, "\" & sToken, "N'" & Replace(sLibrarySymbol, "'", "''") & "'", RegexOptions.IgnoreCase)
                            End If
                        Else
                            If String.IsNullOrWhiteSpace(msErrorDesc) Then
                                msErrorDesc = "Error trying to obtain the LibraryID of the request (from ID_REQUEST.library_id) for Request number: " _
                                    & msRequestNumber & "- Error in function 'ReplaceTokensInSqlString'"
                            End If
                            Throw New Exception(msErrorDesc)
                        End If
                    Case "${LIBRARY_TZ_DATE}", "${LIBRARY_TZ_DATETIME}", "${LIBRARY_TZ_TIME}",
                         "${SUPPLIER_TZ_DATE}", "${SUPPLIER_TZ_DATETIME}", "${SUPPLIER_TZ_TIME}",
                         "${INSTANCE_DATE}", "${INSTANCE_DATETIME}", "${INSTANCE_TIME}"
                        If sToken = "${LIBRARY_TZ_DATE}" Or sToken = "${LIBRARY_TZ_DATETIME}" Or sToken = "${LIBRARY_TZ_TIME}" Then
                            'Library Timezone
                            sTimeZoneId = GetLibraryTimezoneId(voDBTransaction)
                        ElseIf sToken = "${SUPPLIER_TZ_DATE}" Or sToken = "${SUPPLIER_TZ_DATETIME}" Or sToken = "${SUPPLIER_TZ_TIME}" Then
                            'Supplier Timezone
                            sTimeZoneId = GetSupplierTimezoneId(voDBTransaction)
                        End If

                        If Not String.IsNullOrWhiteSpace(msAppTimeZoneId) AndAlso
                            (String.IsNullOrWhiteSpace(sTimeZoneId) Or sToken = "${INSTANCE_DATE}" Or
                             sToken = "${INSTANCE_DATETIME}" Or sToken = "${INSTANCE_TIME}") Then
                            'If the corresponding LIB/SUP timezoneId is NOT found or the token is an INSTANCE tokens use the App Timezone ID (INSTANCE TIMEZONE)
                            sTimeZoneId = msAppTimeZoneId
                        End If

                        If Not String.IsNullOrWhiteSpace(sTimeZoneId) Then
                            'Library, Supplier or Instance Timezone is specified. Calculate Time/Date vals based on the Time zone required
                            tzi = TimeZoneInfo.FindSystemTimeZoneById(sTimeZoneId)
                            If sToken = "${LIBRARY_TZ_DATE}" Or sToken = "${SUPPLIER_TZ_DATE}" Or sToken = "${INSTANCE_DATE}" Then
                                'tokens is a Short date token
                                d = TimeZoneInfo.ConvertTime(Now(), tzi)
                                d = d.Date
                                d = d.AddDays(1).AddSeconds(-1)
                                sShortDateVal = d.ToString("yyyy-MM-dd HH:mm:ss")
                            ElseIf sToken = "${LIBRARY_TZ_DATETIME}" Or sToken = "${SUPPLIER_TZ_DATETIME}" Or sToken = "${INSTANCE_DATETIME}" Then
                                'tokens is a long date token
                                d = TimeZoneInfo.ConvertTime(Now(), tzi)
                                sShortDateVal = d.ToString("yyyy-MM-dd HH:mm:ss")
                            ElseIf sToken = "${LIBRARY_TZ_TIME}" Or sToken = "${SUPPLIER_TZ_TIME}" Or sToken = "${INSTANCE_TIME}" Then
                                'tokens is a time token
                                d = TimeZoneInfo.ConvertTime(Now(), tzi)
                                sShortDateVal = New TimeSpan(d.Hour, d.Minute, 0).ToString
                            End If
                        Else
                            'Timezone not specified. Calculate Time/Date vals based on the Local Server
                            'tokens is a Short date token
                            If sToken = "${LIBRARY_TZ_DATE}" Or sToken = "${SUPPLIER_TZ_DATE}" Or sToken = "${INSTANCE_DATE}" Then
                                d = Now()
                                d = d.Date
                                d = d.AddDays(1).AddSeconds(-1)
                                sShortDateVal = d.ToString("yyyy-MM-dd HH:mm:ss")
                            ElseIf sToken = "${LIBRARY_TZ_DATETIME}" Or sToken = "${SUPPLIER_TZ_DATETIME}" Or sToken = "${INSTANCE_DATETIME}" Then
                                'tokens is a long date token
                                d = Now()
                                sShortDateVal = d.ToString("yyyy-MM-dd HH:mm:ss")
                            ElseIf sToken = "${LIBRARY_TZ_TIME}" Or sToken = "${SUPPLIER_TZ_TIME}" Or sToken = "${INSTANCE_TIME}" Then
                                'tokens is a time token
                                d = Now()
                                sShortDateVal = New TimeSpan(d.Hour, d.Minute, 0).ToString
                            End If
                        End If
                        sSqlUpdate = Regex.Replace(sSqlUpdate, "\" & sToken, "'" & sShortDateVal & "'", RegexOptions.IgnoreCase)
                End Select
            Next

        Catch ex As Exception
            If String.IsNullOrWhiteSpace(msErrorDesc) Then msErrorDesc = ex.Message
            sSqlUpdate = ""
        End Try

        Return sSqlUpdate
    End Function

    ''' <summary>
    ''' This function specifically EXECUTES the SQL expression from the table ID_EVENT_UPDATES. Notice that AVOIDS to be executed directly using the SQL cmdtext.
    ''' Instead uses a stored procedure to execute the SQLExpression. 
    ''' That way we are forcing the expression to return a BIT value that determines if the expression is TRUE or FALSE.
    ''' </summary>
    ''' <param name="vsSQLExpression">SqlExpression to be executed</param>
    ''' <param name="voDBConnection">The connection used to execute the Stored Procedure to evaluate the expression.</param>
    ''' <param name="voDBTransaction">Reference to the transaction context if the expression is going to be evaluated as part of a bigger transaction (by default it is NOTHING since there is no transaction context)</param>
    ''' <returns>Returns True if the expression is true. False if the statment is not true or an error occurred during the evaluation of the statement</returns>
    Private Function EvaluateEventSQLExpression(ByVal vsSQLExpression As String, ByVal voDBConnection As SqlConnection,
                                                Optional ByVal voDBTransaction As SqlTransaction = Nothing) As Boolean
        Dim oDBReader As SqlDataReader
        Dim sSql As String = ""
        Dim bResult As Boolean = False

        Try
            'The current Stored Procedure returns a BIT value indicating if the Expression is TRUE or FALSE
            sSql = "IDSP_EVAL_EVENT_EXPRESSION"

            Using oCmdValidateSqlExpr As New SqlCommand(sSql, voDBConnection)
                If voDBTransaction IsNot Nothing Then oCmdValidateSqlExpr.Transaction = voDBTransaction
                oCmdValidateSqlExpr.CommandType = CommandType.StoredProcedure
                oCmdValidateSqlExpr.Parameters.Add("@RequestNumber", SqlDbType.NChar, 12)
                oCmdValidateSqlExpr.Parameters.Add("@EventSqlExpression", SqlDbType.NVarChar, 1500)
                oCmdValidateSqlExpr.Parameters("@RequestNumber").Value = msRequestNumber
                oCmdValidateSqlExpr.Parameters("@EventSqlExpression").Value = vsSQLExpression
                oDBReader = oCmdValidateSqlExpr.ExecuteReader()
                If oDBReader.Read Then
                    bResult = oDBReader.GetBoolean(0)
                End If
                oDBReader.Close()
            End Using
        Catch ex As Exception
            If String.IsNullOrWhiteSpace(msErrorDesc) Then msErrorDesc = ex.Message
            bResult = False
            Throw ex
        End Try

        Return bResult
    End Function

    ''' <summary>
    ''' Removes a request from the queue on the table ID_QUEUE
    ''' </summary>
    ''' <returns>A boolean value that indicates whether the request was successfully removed from the Queue</returns>
    Private Function RemoveFromQueue(ByVal voDBConnection As SqlConnection, ByVal voDBTransaction As SqlTransaction) As Boolean
        Dim sSql As String = ""
        Dim bRequestRemoved As Boolean = False

        Try
            'Delete request from ID_Queue
            sSql = "DELETE FROM " & DBConnectionSettings.DBSchemaName & "ID_QUEUE WHERE REQUEST_NUMBER = @reqNum AND EVENT_ID = @eventId AND QUEUE_TYPE = @queueType "

            Using oCmdRemoveFromQueue As New SqlCommand(sSql, voDBConnection)
                If voDBTransaction IsNot Nothing Then oCmdRemoveFromQueue.Transaction = voDBTransaction
                With oCmdRemoveFromQueue
                    .Parameters.Add("@reqNum", SqlDbType.NChar, 12)
                    .Parameters.Add("@eventId", SqlDbType.Int)
                    .Parameters.Add("@queueType", SqlDbType.NChar)
                    .Parameters("@reqNum").Value = msRequestNumber
                    .Parameters("@eventId").Value = miEventID
                    .Parameters("@queueType").Value = msQueueType
                    'Execute this SQL Delete to delete this record from the provided login process's Queue and return the results
                    If .ExecuteNonQuery() = 1 Then
                        msNextEventDesc = "Removed From Queue"
                        miNewNextEventID = 0
                        bRequestRemoved = True
                    Else
                        bRequestRemoved = False
                        msErrorDesc = "Error trying to delete the Request Number: '" & msRequestNumber & "' from ID_QUEUE"
                    End If
                End With
            End Using
        Catch ex As Exception
            If String.IsNullOrWhiteSpace(msErrorDesc) Then msErrorDesc = ex.Message
            bRequestRemoved = False
            Throw ex
        End Try

        Return bRequestRemoved
    End Function

    ''' <summary>
    ''' Obtains the data of all the events as configured in the table ID_EVENT
    ''' </summary>
    ''' <returns>Boolean value indicating whether the data was loaded successfully or not.</returns>
    Private Function GetEventsData() As Boolean
        Dim oDBConnection As SqlConnection = Nothing
        Dim oDBReader As SqlDataReader
        Dim oEvent As EventData = Nothing
        Dim sSql As String = ""
        Dim sErrorMsg As String = ""
        Dim sDBSchema As String = ""
        Dim iEventCount As Integer = 0
        Dim bEventsLoaded As Boolean = False

        msErrorDesc = ""
        Try
            sDBSchema = DBConnectionSettings.DBSchemaName
            If DatabaseConnectionManager.EstablishDBConnection(DBConnectionSettings, oDBConnection, msErrorDesc) Then
                Try
                    'Initialize the Events Array with 0 elements
                    ReDim moEvents(-1)

                    sSql = "SELECT * FROM " & sDBSchema & "ID_EVENT WHERE EVENT_ID > 0 ORDER BY EVENT_ID "
                    Using oCmdGetEvents As New SqlCommand(sSql, oDBConnection)
                        oDBReader = oCmdGetEvents.ExecuteReader()
                        While oDBReader.Read
                            oEvent = New EventData With {
                                    .EventID = oDBReader("EVENT_ID"),
                                    .ApplicationID = oDBReader("APPLICATION_ID"),
                                    .ProcessID = oDBReader("PROCESS_ID"),
                                    .EventDesc = oDBReader("EVENT_DESC").ToString(),
                                    .EventType = oDBReader("EVENT_TYPE"),
                                    .NextEventID = oDBReader("NEXT_EVENT_ID"),
                                    .AltEventID = IIf(Not IsDBNull(oDBReader("ALT_EVENT_ID")), oDBReader("ALT_EVENT_ID"), 0),
                                    .EventSQLExpression = oDBReader("EVENT_SQL_EXPRESSION").ToString()
                                }

                            ReDim Preserve moEvents(iEventCount)
                            moEvents(iEventCount) = oEvent
                            iEventCount += 1
                        End While
                        oDBReader.Close()
                    End Using
                    If moEvents.Count > 0 Then bEventsLoaded = True
                Finally
                    oDBConnection.Close()
                End Try
            Else
                msErrorDesc &= vbCrLf & " - Error in function 'GetEventsData'"
                Throw New Exception(msErrorDesc)
            End If

        Catch ex As Exception
            If String.IsNullOrWhiteSpace(msErrorDesc) Then msErrorDesc = ex.Message
            Throw ex
        End Try

        Return bEventsLoaded
    End Function

    ''' <summary>
    ''' Obtains the data for the current record at the head of the Request Queue
    ''' </summary>
    ''' <returns>Boolean value indicating whether the function was able to peek the next record to Queue or not.</returns>
    Private Function GetCurrentRecordToProcess() As Boolean
        Dim oCurrentEvent As EventData = Nothing
        Try
            If QueueRecords.Count = 0 Then Return False

            msRequestNumber = QueueRecords.Peek.RequestNumber
            miEventID = QueueRecords.Peek.EventId
            msQueueType = QueueRecords.Peek.QueueType
            msRequestStatus = QueueRecords.Peek.RequestStatus
            msRequestType = QueueRecords.Peek.RequestType
            msExceptionCode = QueueRecords.Peek.ExceptionCode

            If moEvents.Count > 0 Then
                oCurrentEvent = moEvents.DefaultIfEmpty(Nothing).FirstOrDefault(Function(currentEvent As EventData) currentEvent.EventID = miEventID)
                If oCurrentEvent IsNot Nothing Then msEventDesc = oCurrentEvent.EventDesc
            End If

            Return True

        Catch ex As Exception
            msErrorDesc = ex.Message
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Get the LibraryID and LibrarySymbol of the current requeste from the ID_REQUEST and ID_LIBRARY tables
    ''' </summary>
    ''' <param name="viLibraryID">output/returned parameter with the value of the Library's Id from ID_REQUEST.librari_id</param>
    ''' <param name="vsLibrarySymbol">output/returned parametery with the value of the library_symbol from ID_LIBRARY.library_symbol</param>
    ''' <param name="voDBTransaction">The open transaction to read within (on its connection), or Nothing to read on a new connection.</param>
    ''' <returns>Boolean value indicating whether the function foudn a LibraryId and LibrarySymbol for the current request or not.</returns>
    Private Function GetLibraryIdAndSymbol(ByRef viLibraryID As Integer, ByRef vsLibrarySymbol As String, Optional ByVal voDBTransaction As SqlTransaction = Nothing) As Boolean
        Dim oDBConnection As SqlConnection = Nothing
        Dim oDBReader As SqlDataReader
        Dim sSql As String = ""
        Dim sDBSchema As String = ""
        Dim bFound As Boolean = False

        Try
            sDBSchema = DBConnectionSettings.DBSchemaName

            'GET THE LIBRARY DATA OF THE REQUEST FROM ID_LIBRARY AND ID_REQUEST
            If voDBTransaction IsNot Nothing Then oDBConnection = voDBTransaction.Connection
            If oDBConnection IsNot Nothing OrElse DatabaseConnectionManager.EstablishDBConnection(DBConnectionSettings, oDBConnection, msErrorDesc) Then
                Try
                    sSql = "SELECT R.LIBRARY_ID, L.LIBRARY_SYMBOL FROM " & sDBSchema & "ID_LIBRARY L INNER JOIN " & sDBSchema & "ID_REQUEST R " _
                               & "   ON L.LIBRARY_ID = R.LIBRARY_ID WHERE R.REQUEST_NUMBER = @reqNum "
                    Using oCmdGetLibData As New SqlCommand(sSql, oDBConnection, voDBTransaction)
                        oCmdGetLibData.Parameters.Add("@reqNum", SqlDbType.NChar, 12)
                        oCmdGetLibData.Parameters("@reqNum").Value = msRequestNumber
                        oDBReader = oCmdGetLibData.ExecuteReader()
                        If oDBReader.Read Then
                            viLibraryID = oDBReader("LIBRARY_ID")
                            vsLibrarySymbol = oDBReader("LIBRARY_SYMBOL").ToString
                            bFound = True
                        End If
                        oDBReader.Close()
                    End Using
                Finally
                    If voDBTransaction Is Nothing Then oDBConnection.Close()
                End Try
            Else
                msErrorDesc &= vbCrLf & " - Error in function 'GetLibraryIdAndSymbol'"
                Throw New Exception(msErrorDesc)
            End If

        Catch ex As Exception
            bFound = False
        End Try

        Return bFound
    End Function

    ''' <summary>
    ''' Get the alphabetic value of the TimezoneId field from the ID_LIBRARY table for the library of the current request that is being processed by the Request Flow.
    ''' </summary>
    ''' <returns>String representing the alphabetic Timezone Id (as listed in ID_TIMEZONE)</returns>
    Private Function GetLibraryTimezoneId(Optional ByVal voDBTransaction As SqlTransaction = Nothing) As String
        Dim oDBConnection As SqlConnection = Nothing
        Dim oDBReader As SqlDataReader
        Dim sSql As String = ""
        Dim sTimeZoneId As String = ""
        Dim sDBSchema As String = ""

        Try
            sDBSchema = DBConnectionSettings.DBSchemaName

            'GET THE TIMEZONE OF THE LIBRARY OF THE REQUEST
            If voDBTransaction IsNot Nothing Then oDBConnection = voDBTransaction.Connection
            If oDBConnection IsNot Nothing OrElse DatabaseConnectionManager.EstablishDBConnection(DBConnectionSettings, oDBConnection, msErrorDesc) Then
                Try
                    sSql = "SELECT TIMEZONE FROM " & sDBSchema & "ID_LIBRARY L INNER JOIN " & sDBSchema & "ID_REQUEST R " _
                               & "   ON L.LIBRARY_ID = R.LIBRARY_ID WHERE R.REQUEST_NUMBER = @reqNum "
                    Using oCmdGetLibData As New SqlCommand(sSql, oDBConnection, voDBTransaction)
                        oCmdGetLibData.Parameters.Add("@reqNum", SqlDbType.NChar, 12)
                        oCmdGetLibData.Parameters("@reqNum").Value = msRequestNumber
                        oDBReader = oCmdGetLibData.ExecuteReader()
                        If oDBReader.Read Then sTimeZoneId = oDBReader("TIMEZONE").ToString
                        oDBReader.Close()
                    End Using
                Finally
                    If voDBTransaction Is Nothing Then oDBConnection.Close()
                End Try
            Else
                msErrorDesc &= vbCrLf & " - Error in function 'GetLibraryTimezoneId'"
                Throw New Exception(msErrorDesc)
            End If

        Catch ex As Exception
            sTimeZoneId = ""
        End Try

        Return sTimeZoneId
    End Function

    ''' <summary>
    ''' Get the alphabetic value of the TimezoneId field from the ID_SUPPLIER table for the supplier of the current request that is being processed by the Request Flow.
    ''' </summary>
    ''' <returns>String representing the alphabetic Timezone Id (as listed in ID_TIMEZONE)</returns>
    Private Function GetSupplierTimezoneId(Optional ByVal voDBTransaction As SqlTransaction = Nothing) As String
        Dim oDBConnection As SqlConnection = Nothing
        Dim oDBReader As SqlDataReader
        Dim sSql As String = ""
        Dim sTimeZoneId As String = ""
        Dim sDBSchema As String = ""

        Try
            sDBSchema = DBConnectionSettings.DBSchemaName

            'GET THE TIMEZONE OF THE SUPPLIER OF THE REQUEST
            If voDBTransaction IsNot Nothing Then oDBConnection = voDBTransaction.Connection
            If oDBConnection IsNot Nothing OrElse DatabaseConnectionManager.EstablishDBConnection(DBConnectionSettings, oDBConnection, msErrorDesc) Then
                Try
                    sSql = "SELECT TIMEZONE FROM " & sDBSchema & "ID_SUPPLIER S INNER JOIN " & sDBSchema & "ID_DELIVERY D   " _
                               & " ON S.SUPPLIER_CODE = D.SUPPLIER_CODE_1 WHERE D.REQUEST_NUMBER = @reqNum "
                    Using oCmdGetSupplierTimezone As New SqlCommand(sSql, oDBConnection, voDBTransaction)
                        oCmdGetSupplierTimezone.Parameters.Add("@reqNum", SqlDbType.NChar, 12)
                        oCmdGetSupplierTimezone.Parameters("@reqNum").Value = msRequestNumber
                        oDBReader = oCmdGetSupplierTimezone.ExecuteReader()
                        If oDBReader.Read Then sTimeZoneId = oDBReader("TIMEZONE").ToString
                        oDBReader.Close()
                    End Using
                Finally
                    If voDBTransaction Is Nothing Then oDBConnection.Close()
                End Try
            Else
                msErrorDesc &= vbCrLf & " - Error in function 'GetSupplierTimezoneId'"
                Throw New Exception(msErrorDesc)
            End If

        Catch ex As Exception
            sTimeZoneId = ""
        End Try

        Return sTimeZoneId
    End Function

    ''' <summary>
    ''' Validates if the current RequestFlow (for the current application) is active or NOT.
    ''' </summary>
    ''' <returns>Boolean value indicating if the current Process is ACTIVE or not</returns>
    Private Function IsRequestFlowActive() As Boolean
        Dim oDBConnection As SqlConnection = Nothing
        Dim oDBReader As SqlDataReader
        Dim sSql As String = ""
        Dim sDBSchema As String = ""
        Dim bIsActive As Boolean = False

        Try
            sDBSchema = DBConnectionSettings.DBSchemaName
            If DatabaseConnectionManager.EstablishDBConnection(DBConnectionSettings, oDBConnection, msErrorDesc) Then
                Try
                    'Validate Request Flow process is active (In the Default EventId = 0, check if the value of the field EVENT_TYPE = 1
                    sSql = "SELECT EVENT_TYPE FROM " & sDBSchema & "ID_EVENT WHERE EVENT_ID = 0"
                    Using oCmdFlowActive As New SqlCommand(sSql, oDBConnection)
                        oDBReader = oCmdFlowActive.ExecuteReader()
                        If oDBReader.Read Then
                            bIsActive = IIf(oDBReader("EVENT_TYPE") = 1, True, False)
                        End If
                        oDBReader.Close()
                    End Using
                Finally
                    oDBConnection.Close()
                End Try
            Else
                msErrorDesc &= vbCrLf & " - Error in function 'IsRequestFlowActive'"
                Throw New Exception(msErrorDesc)
            End If

        Catch ex As Exception
            bIsActive = False
        End Try

        Return bIsActive
    End Function

    ''' <summary>
    ''' Check if the specified Process Id exists in the ID_PROCESS table
    ''' </summary>
    ''' <param name="viProcessId">Integer value representing the PROCESS_ID from the ID_PROCESS table</param>
    ''' <returns>Boolean value indicating whether the current process exists (in ID_PROCESS) or not.</returns>
    Private Function IsValidProcessId(ByVal viProcessId As Integer) As Boolean
        Dim oDBConnection As SqlConnection = Nothing
        Dim oDBReader As SqlDataReader
        Dim sSql As String = ""
        Dim sDBSchema As String = ""
        Dim bIsValidProcessId As Boolean = False

        Try
            sDBSchema = DBConnectionSettings.DBSchemaName
            If DatabaseConnectionManager.EstablishDBConnection(DBConnectionSettings, oDBConnection, msErrorDesc) Then
                Try
                    'Validate the Process Id exists in ID_PROCESS
                    sSql = "SELECT PROCESS_ID FROM " & sDBSchema & "ID_PROCESS WHERE PROCESS_ID = @processId "

                    Using oCmdValidProcessId As New SqlCommand(sSql, oDBConnection)
                        oCmdValidProcessId.Parameters.Add("@processId", SqlDbType.Int)
                        oCmdValidProcessId.Parameters("@processId").Value = viProcessId
                        oDBReader = oCmdValidProcessId.ExecuteReader()
                        If oDBReader.Read Then bIsValidProcessId = True
                        oDBReader.Close()
                    End Using
                Finally
                    oDBConnection.Close()
                End Try
            Else
                msErrorDesc &= vbCrLf & " - Error in function 'IsValidProcessId'"
                Throw New Exception(msErrorDesc)
            End If

        Catch ex As Exception
            bIsValidProcessId = False
        End Try

        Return bIsValidProcessId
    End Function

    ''' <summary>Check if the specified Event Id exists in the ID_EVENT table</summary>
    ''' <param name="viEventId">Integer value representing the event id from the ID_EVENT</param>
    ''' <returns>Boolean value indicating whether the event exists (in ID_EVENT) or not.</returns>
    Private Function IsValidEventId(ByVal viEventId As Integer) As Boolean
        Dim oDBConnection As SqlConnection = Nothing
        Dim oDBReader As SqlDataReader
        Dim sSql As String = ""
        Dim sDBSchema As String = ""
        Dim bIsValidEventId As Boolean = False

        Try
            sDBSchema = DBConnectionSettings.DBSchemaName
            If DatabaseConnectionManager.EstablishDBConnection(DBConnectionSettings, oDBConnection, msErrorDesc) Then
                Try
                    'Validate the Event Id exists in ID_EVENT
                    sSql = "SELECT EVENT_ID FROM " & sDBSchema & "ID_EVENT WHERE EVENT_ID = @eventId "

                    Using oCmdValidEventId As New SqlCommand(sSql, oDBConnection)
                        oCmdValidEventId.Parameters.Add("@eventId", SqlDbType.Int)
                        oCmdValidEventId.Parameters("@eventId").Value = viEventId
                        oDBReader = oCmdValidEventId.ExecuteReader()
                        If oDBReader.Read Then bIsValidEventId = True
                        oDBReader.Close()
                    End Using
                Finally
                    oDBConnection.Close()
                End Try
            Else
                msErrorDesc &= vbCrLf & " - Error in function 'IsValidEventId'"
                Throw New Exception(msErrorDesc)
            End If

        Catch ex As Exception
            bIsValidEventId = False
        End Try

        Return bIsValidEventId
    End Function

#End Region
End Class
