Imports Org.Veltarix.Ixletec.AuditNotes
Imports Org.Veltarix.Ixletec.DatabaseConnection
Imports Org.Veltarix.Ixletec.RequestFlow

''' <summary>
''' The request-flow engine (003) against the SQL Server stand-in. Flow of application 1:
''' 1001 -> process 2 (2001 rush, an expression and pass-through to process 3; else 2002) -> 3001 -> out;
''' 1001's alternate is 2002; 1002 -> 3002 (pass-through, last); 1003 -> 4001 (a broken update).
''' </summary>
Public Class RequestFlowEngineTests
    Implements IDisposable

    ''' <summary>
    ''' The engine fills in ${REQUEST_NUMBER}, so this is true for REQ000000001, whose delivery code
    ''' is RSH, and false for the others, which carry STD.
    ''' </summary>
    Private Const RUSH As String = "EXISTS (SELECT 1 FROM ID_DELIVERY WHERE REQUEST_NUMBER = ${REQUEST_NUMBER} AND EXCEPTION_CODE = 'RSH')"

    ''' <summary>
    ''' Event 0 belongs to no application and acts as the flow switch: EVENT_TYPE 1 lets the engine
    ''' work, and 0 stops it. NEXT_EVENT_ID 0 takes a request out of the queue. Placeholders become
    ''' SQL literals, so 3001 sets REQUEST_STATUS to LIBA even though ${LIBRARY_SYMBOL} is unquoted.
    ''' Event 4001 lies in process 4, which has no ID_PROCESS row, and its second update names a
    ''' missing table. REQ000000005 is checked out by bob.
    ''' </summary>
    Private Shared ReadOnly ROWS As String() = {
        "INSERT INTO ID_APPLICATION (APPLICATION_ID, APPLICATION_NAME) VALUES (1, 'Borrowing')",
        "INSERT INTO ID_PROCESS (PROCESS_ID, PROCESS_DESC) VALUES (1, 'Intake'), (2, 'Routing'), (3, 'Shipping')",
        "INSERT INTO ID_LIBRARY (LIBRARY_ID, LIBRARY_SYMBOL, TIMEZONE) VALUES (7, 'LIBA', 'America/New_York')",
        "INSERT INTO ID_EVENT (EVENT_ID, APPLICATION_ID, PROCESS_ID, EVENT_DESC, EVENT_TYPE, NEXT_EVENT_ID, ALT_EVENT_ID, EVENT_SQL_EXPRESSION) VALUES " &
            "(0, 0, 0, 'Request flow switch', 1, 0, NULL, NULL), (1001, 1, 1, 'New request', 1, 2000, 2002, NULL), " &
            "(1002, 1, 1, 'Cancelled', 1, 3002, NULL, NULL), (1003, 1, 1, 'Broken', 1, 4001, NULL, NULL), " &
            "(2000, 1, 2, 'Routing', 1, 2000, NULL, NULL), (2001, 1, 2, 'Rush', 0, 3000, NULL, '" & RUSH.Replace("'", "''") & "'), " &
            "(2002, 1, 2, 'Standard routing', 1, 3000, NULL, NULL), (3001, 1, 3, 'Shipping', 1, 0, NULL, NULL), " &
            "(3002, 1, 3, 'Closed', 0, 0, NULL, NULL), (4001, 1, 4, 'Never reached', 1, 0, NULL, NULL)",
        "INSERT INTO ID_EVENT_UPDATES (EVENT_ID, EVENT_UPDATE_SEQUENCE, UPDATE_SQL_EXPRESSION, AUDIT_UPDATE_CODE, AUDIT_UPDATE_SUBNOTE, AUDIT_UPDATE_DATA) VALUES " &
            "(2001, 1, 'UPDATE ID_DELIVERY SET EXCEPTION_CODE = ''SHP'' WHERE REQUEST_NUMBER = ${REQUEST_NUMBER}', 'RSH', NULL, '${EVENT_ID}'), " &
            "(3001, 1, 'UPDATE ID_QUEUE SET REQUEST_STATUS = ${LIBRARY_SYMBOL} WHERE REQUEST_NUMBER = ${REQUEST_NUMBER} AND EVENT_ID = ${EVENT_ID}', 'SHP', 'B', NULL), " &
            "(3002, 1, 'UPDATE ID_DELIVERY SET EXCEPTION_CODE = ''CLO'' WHERE REQUEST_NUMBER = ${REQUEST_NUMBER}', 'XXX', NULL, NULL), " &
            "(4001, 1, 'UPDATE ID_DELIVERY SET EXCEPTION_CODE = ''BRK'' WHERE REQUEST_NUMBER = ${REQUEST_NUMBER}', NULL, NULL, NULL), " &
            "(4001, 2, 'UPDATE NO_SUCH_TABLE SET X = 1', NULL, NULL, NULL)",
        "INSERT INTO ID_REQUEST (REQUEST_NUMBER, LIBRARY_ID, REQUEST_TYPE) VALUES ('REQ000000001', 7, 'LON'), ('REQ000000002', 7, 'LON'), " &
            "('REQ000000003', 7, 'CPY'), ('REQ000000004', 7, 'LON'), ('REQ000000005', 7, 'LON'), ('REQ000000006', 7, 'LON')",
        "INSERT INTO ID_DELIVERY (REQUEST_NUMBER, EXCEPTION_CODE) VALUES ('REQ000000001', 'RSH'), ('REQ000000002', 'STD'), " &
            "('REQ000000003', 'STD'), ('REQ000000004', 'STD'), ('REQ000000005', 'STD'), ('REQ000000006', 'STD')",
        "INSERT INTO ID_QUEUE (REQUEST_NUMBER, EVENT_ID, QUEUE_TYPE, REQUEST_STATUS, CHECKOUT_USERID) VALUES " &
            "('REQ000000001', 1001, '0', 'NEW', NULL), ('REQ000000002', 1001, '0', 'NEW', NULL), ('REQ000000003', 3001, '0', NULL, NULL), " &
            "('REQ000000004', 1002, '0', NULL, NULL), ('REQ000000005', 1001, '0', 'NEW', 'bob'), ('REQ000000006', 1003, '1', NULL, NULL)"}

    ''' <summary>
    ''' Audit notes keyed by AUDIT_UPDATE_CODE. &amp;Data; becomes the update's AUDIT_UPDATE_DATA,
    ''' so RSH with ${EVENT_ID} reads "Rush request from event 1001". Sub-note B under SHP gives
    ''' "Ready to ship". XXX, used by 3002, has no note here.
    ''' </summary>
    Private Const NOTES As String = "<IxletecAuditNotes><Language>EN</Language>" &
        "<Note><Code>RSH</Code><Text>Rush request from event &amp;Data;</Text><StatFunction>R</StatFunction></Note>" &
        "<Note><Code>SHP</Code><Text>Shipping</Text><StatFunction>S</StatFunction><SubNote><Part>B</Part><Text>Ready to ship</Text></SubNote></Note>" &
        "</IxletecAuditNotes>"

    ''' <summary>
    ''' xUnit creates a new instance for each test, so each test gets its own server and freshly
    ''' seeded rows and may change them freely.
    ''' </summary>
    Private ReadOnly moServer As SqlServerStandIn
    ''' <summary>
    ''' The GUID keeps concurrent runs from sharing one notes file.
    ''' </summary>
    Private ReadOnly msNotesFile As String = Path.Combine(Path.GetTempPath(), "rfnotes" & Guid.NewGuid().ToString("N") & ".xml")

    Public Sub New()
        moServer = New SqlServerStandIn()
        For Each sSql As String In ROWS
            moServer.Execute(sSql)
        Next
        File.WriteAllText(msNotesFile, NOTES)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        moServer.Dispose()
        File.Delete(msNotesFile)
    End Sub

#Region "Helpers"
    ''' <summary>
    ''' AppStatLocation "A" is what audit rows record as STAT_LOCATION, and vsWhere filters
    ''' SearchQueue.
    ''' </summary>
    Private Function NewEngine(Optional ByVal vsWhere As String = "") As RequestFlowEngine
        Dim oEngine As New RequestFlowEngine(moServer.Settings(), "alice", 1, "America/New_York", New AuditNotesManager(msNotesFile))
        oEngine.AuditNotesHandler.AppStatLocation = "A"
        oEngine.WhereClause = vsWhere
        Return oEngine
    End Function

    ''' <summary>The first row's value (its values joined by "|" when it has several); Nothing for no row or NULL.</summary>
    Private Function Value(ByVal vsSql As String, ParamArray vaValues As Object()) As Object
        ' Example: EVENT_ID and CHECKOUT_USERID for REQ000000005 give "1001|bob".
        Dim oRows As DataRowCollection = moServer.Query(vsSql, vaValues).Rows
        If oRows.Count = 0 OrElse IsDBNull(oRows(0)(0)) Then Return Nothing
        Return If(oRows(0).ItemArray.Length > 1, String.Join("|", oRows(0).ItemArray), oRows(0)(0))
    End Function

    Private Function Queue(ByVal vsReq As String, Optional ByVal vsColumn As String = "EVENT_ID") As Object
        ' The column name is concatenated because identifiers cannot be bound as parameters. A
        ' Nothing result means the request is no longer queued.
        Return Value("SELECT " & vsColumn & " FROM ID_QUEUE WHERE REQUEST_NUMBER = @p0", vsReq)
    End Function

    Private Function Delivery(ByVal vsReq As String) As Object
        Return Value("SELECT EXCEPTION_CODE FROM ID_DELIVERY WHERE REQUEST_NUMBER = @p0", vsReq)
    End Function
#End Region

    <Fact>
    Public Sub ConfiguresThroughEachConstructor()
        Dim oPlain As New RequestFlowEngine() With {.AppLoginUserID = "alice", .ApplicationID = 1}
        ' Connection details can be set after the parameterless constructor; "dbo." is the schema
        ' prefix.
        Assert.True(oPlain.SetDatabaseConnectionSettings(moServer.Settings().DBServer, SqlServerStandIn.DatabaseName, SqlServerStandIn.UserName, SqlServerStandIn.Password, "dbo.", False))
        Assert.Equal(6, oPlain.SearchQueue())
        Dim oWithSettings As New RequestFlowEngine(moServer.Settings()) With {.ApplicationID = 1}
        Assert.Equal(6, oWithSettings.SearchQueue())
        ' Nine of the ten ID_EVENT rows belong to application 1. Event 0 belongs to application 0
        ' and is not counted.
        Assert.Equal(9, oWithSettings.Events.Length)

        Dim oEngine As New RequestFlowEngine(moServer.Settings(), "alice", 1, "America/New_York")
        Assert.True(oEngine.SetAuditNotesManagerSettings(msNotesFile, "AB"))
        ' A two-letter location still returns True but is not kept, leaving AppStatLocation empty.
        Assert.True(String.IsNullOrEmpty(oEngine.AuditNotesHandler.AppStatLocation))
        Assert.True(oEngine.SetAuditNotesManagerSettings(msNotesFile, "A"))
        Assert.Equal("A", oEngine.AuditNotesHandler.AppStatLocation)
        ' The user and time zone given to the engine's constructor are passed on to the notes
        ' handler.
        Assert.Equal("alice", oEngine.AuditNotesHandler.AppUserID)
        Assert.Equal("America/New_York", oEngine.AuditNotesHandler.AppTimezoneID)
    End Sub

    <Fact>
    Public Sub SearchesTheQueueAndStepsThroughIt()
        Dim oEngine As RequestFlowEngine = NewEngine("EVENT_ID = 1001")
        oEngine.OrderByClause = "REQUEST_NUMBER DESC"
        ' Three requests sit at 1001. Ordering descending and capping at two leaves REQ000000005
        ' and REQ000000002, and the search positions on the first.
        oEngine.MaxResult = 2
        Assert.Equal(2, oEngine.SearchQueue())
        Assert.Equal("REQ000000005", oEngine.RequestNumber)
        Assert.Equal(1001, oEngine.EventID)
        Assert.Equal("New request", oEngine.EventDesc)
        Assert.Equal("NEW", oEngine.RequestStatus)
        Assert.Equal("LON", oEngine.RequestType)
        Assert.Equal(2, oEngine.QueueCount)
        ' With False the engine moves on without checking the request out. QueueRecord counts from
        ' 0.
        Assert.True(oEngine.GetNextRequest(False))
        Assert.Equal("REQ000000002", oEngine.RequestNumber)
        Assert.Equal(1, oEngine.QueueRecord)
        Assert.False(oEngine.QueueEOF)
        ' Past the last record, GetNextRequest returns False, sets QueueEOF and clears
        ' RequestNumber.
        Assert.False(oEngine.GetNextRequest())
        Assert.True(oEngine.QueueEOF)
        Assert.Equal("", oEngine.RequestNumber)
    End Sub

    <Fact>
    Public Sub ChecksRequestsOutAndIn()
        Dim oEngine As RequestFlowEngine = NewEngine("EVENT_ID = 1001")
        oEngine.OrderByClause = "REQUEST_NUMBER DESC"
        oEngine.SearchQueue()
        ' The first record is REQ000000005, held by bob, so the check-out is refused and names
        ' him.
        Assert.False(oEngine.CheckOutRequest())
        Assert.Contains("another user: 'bob'", oEngine.LastErrorMessage)
        ' Without an argument GetNextRequest also checks the request out, writing alice into
        ' CHECKOUT_USERID. Checking in sets it back to NULL.
        Assert.True(oEngine.GetNextRequest())
        Assert.True(oEngine.IsRequestCheckedOut)
        Assert.Equal("alice", Queue("REQ000000002", "CHECKOUT_USERID"))
        Assert.True(oEngine.CheckInRequest())
        Assert.False(oEngine.IsRequestCheckedOut)
        Assert.Null(Queue("REQ000000002", "CHECKOUT_USERID"))
        Assert.True(oEngine.GetNextRequest())
        ' bob takes REQ000000001 directly in the table, so alice's check-in is refused.
        moServer.Execute("UPDATE ID_QUEUE SET CHECKOUT_USERID = 'bob' WHERE REQUEST_NUMBER = 'REQ000000001'")
        Assert.False(oEngine.CheckInRequest())
        Assert.Contains("being processed by user: 'bob'", oEngine.LastErrorMessage)
    End Sub

    <Fact>
    Public Sub ACheckOutDoesNotCarryOverToTheNextSearch()
        Dim oEngine As RequestFlowEngine = NewEngine("REQUEST_NUMBER = 'REQ000000002'")
        oEngine.SearchQueue()
        ' The check-out of REQ000000002 gives no hold on REQ000000005, which bob still has. That
        ' request keeps its event and owner.
        Assert.True(oEngine.CheckOutRequest())
        oEngine.WhereClause = "REQUEST_NUMBER = 'REQ000000005'"
        oEngine.SearchQueue()
        Assert.False(oEngine.MoveToNextEvent())
        Assert.Contains("another user: 'bob'", oEngine.LastErrorMessage)
        Assert.Equal("1001|bob", Value("SELECT EVENT_ID, CHECKOUT_USERID FROM ID_QUEUE WHERE REQUEST_NUMBER = 'REQ000000005'"))
    End Sub

    <Fact>
    Public Sub MovesThroughExpressionsAndPassThroughEvents()
        Dim oEngine As RequestFlowEngine = NewEngine("EVENT_ID = 1001 AND CHECKOUT_USERID IS NULL")
        Assert.Equal(2, oEngine.SearchQueue())
        ' RUSH is true for REQ000000001, so the move passes through 2001 and goes on to 3001.
        ' 2001's update sets the delivery code to SHP, and 3001's update sets the status to LIBA.
        ' Each writes its audit row, and the move also clears the check-out and sets DATE_UPDATE.
        Assert.True(oEngine.MoveToNextEvent(), oEngine.LastErrorMessage)
        Assert.Equal(3001, oEngine.NewNextEventID)
        Assert.Equal("Shipping", oEngine.NextEventDesc)
        Assert.Contains(oEngine.DetailInfoMessages, Function(s) s.EndsWith("Result of the evaluation: TRUE"))
        Assert.Equal("Request Number: 'REQ000000001' moved to: 'Shipping'", oEngine.DetailInfoMessages.Last())
        Assert.Empty(oEngine.WarningMessages)
        Assert.Equal(3001, Queue("REQ000000001"))
        Assert.Equal("LIBA", Queue("REQ000000001", "REQUEST_STATUS"))
        Assert.Null(Queue("REQ000000001", "CHECKOUT_USERID"))
        Assert.NotNull(Queue("REQ000000001", "DATE_UPDATE"))
        Assert.Equal("SHP", Delivery("REQ000000001"))
        ' The row carries StatFunction R, the delivery code SHP left by 2001's update, location A
        ' and user alice.
        Assert.Equal("Rush request from event 1001|R|SHP|A|alice", Value("SELECT NOTE, STAT_FUNCTION, EXCEPTION_CODE, STAT_LOCATION, ACCESS_USER FROM ID_AUDIT WHERE STAT_FUNCTION = 'R'"))
        Assert.Equal("Ready to ship", Value("SELECT NOTE FROM ID_AUDIT WHERE STAT_FUNCTION = 'S'"))

        Assert.True(oEngine.GetNextRequest())
        ' RUSH is false for REQ000000002, so this move stops at 2002.
        Assert.True(oEngine.MoveToNextEvent(), oEngine.LastErrorMessage)
        Assert.Equal("Standard routing", oEngine.NextEventDesc)
        Assert.Contains(oEngine.DetailInfoMessages, Function(s) s.EndsWith("Result of the evaluation: FALSE"))
        Assert.Equal(2002, Queue("REQ000000002"))
    End Sub

    <Fact>
    Public Sub MovesToTheAlternateEventAndOutAfterTheLast()
        Dim oEngine As RequestFlowEngine = NewEngine()
        oEngine.Application = "Host"
        ' With False the move follows 1001's ALT_EVENT_ID, 2002, and the third argument becomes
        ' REQUEST_STATUS.
        Assert.True(oEngine.MoveRequestToNextEvent("REQ000000002", False, "ON HOLD"), oEngine.LastErrorMessage)
        Assert.Equal(2002, oEngine.NewNextEventID)
        Assert.Equal("ON HOLD", Queue("REQ000000002", "REQUEST_STATUS"))

        ' 3001's next event is 0, so REQ000000003 leaves the queue.
        Assert.True(oEngine.MoveRequestToNextEvent("REQ000000003"), oEngine.LastErrorMessage)
        Assert.Equal("Removed From Queue", oEngine.NextEventDesc)
        Assert.Null(Queue("REQ000000003"))

        ' REQ000000004 passes through 3002, applying its CLO update, and leaves the queue. Audit
        ' code XXX has no note, which gives one warning and no audit row.
        Assert.True(oEngine.MoveRequestToNextEvent("REQ000000004"), oEngine.LastErrorMessage)
        Assert.Equal("Removed From Queue", oEngine.NextEventDesc)
        Assert.Null(Queue("REQ000000004"))
        Assert.Equal("CLO", Delivery("REQ000000004"))
        Assert.Contains("XXX", Assert.Single(oEngine.WarningMessages))
        Assert.Equal(0L, Convert.ToInt64(Value("SELECT COUNT(*) FROM ID_AUDIT")))

        'A deferred request (queue type 1) away from a process' main event leaves the queue
        Assert.True(oEngine.MoveRequestToNextEvent("REQ000000006"), oEngine.LastErrorMessage)
        Assert.Null(Queue("REQ000000006"))
    End Sub

    <Fact>
    Public Sub OverridesTheFlowAndRemovesFromTheQueue()
        Dim oEngine As RequestFlowEngine = NewEngine()
        ' Overriding to process 2 picks 2002, because RUSH is false for REQ000000002, and stores
        ' OVR as the status.
        Assert.True(oEngine.OverrideRequestFlow("REQ000000002", 2, "OVR"), oEngine.LastErrorMessage)
        Assert.Equal(2002, Queue("REQ000000002"))
        Assert.Equal("OVR", Queue("REQ000000002", "REQUEST_STATUS"))
        ' An event number moves the request straight to that event and clears its check-out.
        Assert.True(oEngine.OverrideRequestFlow("REQ000000001", 3001), oEngine.LastErrorMessage)
        Assert.Equal(3001, Queue("REQ000000001"))
        Assert.Null(Queue("REQ000000001", "CHECKOUT_USERID"))
        ' 9999 has no ID_PROCESS row, so the override is rejected.
        Assert.False(oEngine.OverrideRequestFlow("REQ000000001", 9999))
        Assert.Contains("NOT found in ID_PROCESS", oEngine.LastErrorMessage)
        Assert.False(oEngine.OverrideRequestFlow("REQ000000005", 3001))
        Assert.Contains("another user: 'bob'", oEngine.LastErrorMessage)

        oEngine.WhereClause = "REQUEST_NUMBER = 'REQ000000003'"
        oEngine.SearchQueue()
        ' RemoveFromQueue(True) needs the current request to be checked out first.
        Assert.False(oEngine.RemoveFromQueue(True))
        Assert.Contains("not checked out", oEngine.LastErrorMessage)
        Assert.True(oEngine.CheckOutRequest())
        Assert.True(oEngine.RemoveFromQueue(True))
        Assert.Null(Queue("REQ000000003"))
        ' With the row already deleted, a second removal reports a delete error.
        Assert.False(oEngine.RemoveFromQueue())
        Assert.Contains("Error trying to delete", oEngine.LastErrorMessage)
    End Sub

    <Fact>
    Public Sub EvaluatesExpressionsAndUpdateStatements()
        Dim oEngine As RequestFlowEngine = NewEngine("REQUEST_NUMBER = 'REQ000000002'")
        oEngine.SearchQueue()
        Dim sMsg As String = ""
        ' The request is passed explicitly, so REQ000000001 is evaluated while the engine stays on
        ' REQ000000002. Failures come back through the ByRef message.
        Assert.True(oEngine.EvaluateEventSQLExpression("REQ000000001", RUSH, sMsg), sMsg)
        Assert.False(oEngine.EvaluateEventSQLExpression("REQ000000002", RUSH))
        Assert.Equal("REQ000000002", oEngine.RequestNumber)
        ' ${LIBRARY_ID} is filled in as 7, which makes the second condition true.
        Assert.True(oEngine.EvaluateEventSQLExpression("REQ000000001", "${INSTANCE_DATE} > '2000-01-01' AND ${LIBRARY_ID} = 7"))
        Assert.False(oEngine.EvaluateEventSQLExpression("REQ000000001", "NO_SUCH_COLUMN = 1", sMsg))
        Assert.NotEmpty(sMsg)

        sMsg = ""
        ' The update returns True, yet REQ000000002 still reads NEW afterwards, so the evaluation
        ' leaves no change in place.
        Assert.True(oEngine.EvaluateEventSQLUpdate("UPDATE ID_QUEUE SET REQUEST_STATUS = 'X' WHERE REQUEST_NUMBER = ${REQUEST_NUMBER}", sMsg), sMsg)
        Assert.Equal("NEW", Queue("REQ000000002", "REQUEST_STATUS"))
        Assert.False(oEngine.EvaluateEventSQLUpdate("UPDATE NO_SUCH_TABLE SET X = 1", sMsg))
        Assert.NotEmpty(sMsg)
    End Sub

    <Fact>
    Public Sub RefusesWhileTheFlowIsSwitchedOff()
        ' Switches the flow off. SearchQueue and MoveRequestToNextEvent then throw, while
        ' OverrideRequestFlow and MoveToNextEvent return False with the reason in
        ' LastErrorMessage.
        moServer.Execute("UPDATE ID_EVENT SET EVENT_TYPE = 0 WHERE EVENT_ID = 0")
        Dim oEngine As RequestFlowEngine = NewEngine()
        Dim oEx As Exception = Assert.ThrowsAny(Of Exception)(Function() oEngine.SearchQueue())
        Assert.StartsWith("Ixletec RequestFlow is NOT Active", oEx.Message)
        Assert.ThrowsAny(Of Exception)(Function() oEngine.MoveRequestToNextEvent("REQ000000001"))
        Assert.False(oEngine.OverrideRequestFlow("REQ000000001", 3001))
        Assert.StartsWith("Ixletec RequestFlow is NOT Active", oEngine.LastErrorMessage)
        oEngine.RequestNumber = "REQ000000001"
        Assert.False(oEngine.MoveToNextEvent())
        Assert.StartsWith("Ixletec RequestFlow is NOT Active", oEngine.LastErrorMessage)
        Assert.Equal(1001, Queue("REQ000000001"))
    End Sub

    <Fact>
    Public Sub AFailedUpdateRollsTheWholeMoveBack()
        ' Queue type 0 keeps REQ000000006 from leaving as a deferred request, so the move enters
        ' 4001. The second update fails, and both the event change and BRK are rolled back.
        moServer.Execute("UPDATE ID_QUEUE SET QUEUE_TYPE = '0' WHERE REQUEST_NUMBER = 'REQ000000006'")
        Dim oEngine As RequestFlowEngine = NewEngine("EVENT_ID = 1003")
        oEngine.SearchQueue()
        Assert.False(oEngine.MoveToNextEvent())
        Assert.NotEmpty(oEngine.LastErrorMessage)
        Assert.Equal(1003, Queue("REQ000000006"))
        Assert.Equal("STD", Delivery("REQ000000006"))
    End Sub

    <Fact>
    Public Sub RefusesRequestsItCannotMove()
        Dim oEngine As RequestFlowEngine = NewEngine()
        ' No RequestNumber has been set on this engine.
        Assert.False(oEngine.MoveToNextEvent())
        Assert.StartsWith("Mandatory parameter 'Request Number'", oEngine.LastErrorMessage)
        ' A request that is not queued is reported as already processed.
        Assert.False(oEngine.MoveRequestToNextEvent("REQ000000099"))
        Assert.Contains("has already been processed", oEngine.LastErrorMessage)
        Assert.False(oEngine.MoveRequestToNextEvent("REQ000000005"))
        Assert.Contains("another user: 'bob'", oEngine.LastErrorMessage)
        Assert.Equal(1001, Queue("REQ000000005"))
        ' With 2002 now requiring 1 = 0 and RUSH false, no event of process 2 qualifies for
        ' REQ000000002, so the move fails and the request stays at 1001.
        moServer.Execute("UPDATE ID_EVENT SET EVENT_SQL_EXPRESSION = '1 = 0' WHERE EVENT_ID = 2002")
        Assert.False(oEngine.MoveRequestToNextEvent("REQ000000002"))
        Assert.Equal(1001, Queue("REQ000000002"))
    End Sub

End Class
