Imports System.Data.SqlClient
Imports Org.Veltarix.Ixletec.AuditNotes
Imports Org.Veltarix.Ixletec.Data
Imports Org.Veltarix.Ixletec.Data.Supplier
Imports Org.Veltarix.Ixletec.DatabaseConnection

''' <summary>005's database jobs against the SQL Server stand-in.</summary>
Public Class DatabaseJobsTests

    ''' <summary>
    ''' CodeBase gives the assembly location as a file URI, and LocalPath turns it into a folder
    ''' path. The data folder sits next to the assembly.
    ''' </summary>
    Private Shared ReadOnly msDataDir As String = Path.Combine(Path.GetDirectoryName(New Uri(GetType(DatabaseJobsTests).Assembly.CodeBase).LocalPath), "data")

    <Fact>
    Public Sub EstablishDBConnectionOpensAProvenConnectionOrSaysWhyNot()
        ' Each test starts and disposes its own server, so rows inserted in one test are not seen
        ' by another.
        Using oServer As New SqlServerStandIn()
            Dim oConn As SqlConnection = Nothing
            Dim sMsg As String = Nothing
            Dim oSettings As DatabaseConnectionSettings = oServer.Settings()

            ' On success the connection is returned already open and the message is empty.
            Assert.True(DatabaseConnectionManager.EstablishDBConnection(oSettings, oConn, sMsg))
            Assert.Equal(ConnectionState.Open, oConn.State)
            Assert.Equal("", sMsg)
            oConn.Close()
            ' The long form adds the "." after a schema name itself.
            Assert.True(DatabaseConnectionManager.EstablishDBConnection(oSettings.DBServer, oSettings.DBName, oSettings.DBUserName, oSettings.DBUserPass, False, "dbo", oConn, sMsg))
            oConn.Close()
            ' No schema name at all leaves the table name unqualified.
            Assert.True(DatabaseConnectionManager.EstablishDBConnection(oSettings.DBServer, oSettings.DBName, oSettings.DBUserName, oSettings.DBUserPass, False, Nothing, oConn, sMsg))
            oConn.Close()

            ' Settings with no values fail: the connection stays Nothing and the message says
            ' which values are missing.
            Assert.False(DatabaseConnectionManager.EstablishDBConnection(New DatabaseConnectionSettings(), oConn, sMsg))
            Assert.Null(oConn)
            Assert.Contains("missing", sMsg)
            ' Nothing as the settings is reported through the message and False, not thrown.
            Assert.False(DatabaseConnectionManager.EstablishDBConnection(Nothing, oConn, sMsg))
            Assert.Contains("Error trying to open the Database connection", sMsg)

            oSettings.DBUserPass = "wrong"
            ' A wrong password returns False with the server's login error, and the connection is
            ' left Nothing.
            Assert.False(DatabaseConnectionManager.EstablishDBConnection(oSettings, oConn, sMsg))
            Assert.Null(oConn)
            Assert.Contains("Login failed for user", sMsg)

            oSettings = oServer.Settings()
            ' A schema name containing a semicolon and SQL text fails the name check.
            oSettings.DBSchemaName = "dbo;DROP TABLE ID_AUDIT;--"
            Assert.False(DatabaseConnectionManager.EstablishDBConnection(oSettings, oConn, sMsg))
            Assert.Contains("Invalid database schema name", sMsg)
            ' A schema that lacks ID_APPLICATION fails the proving query.
            oSettings.DBSchemaName = "other."
            ' This name passes the name check as given. The failure comes from the server, which
            ' cannot find the table in that schema.
            Assert.False(DatabaseConnectionManager.EstablishDBConnection(oSettings, oConn, sMsg))
            Assert.Contains("Invalid object name", sMsg)
        End Using
    End Sub

    <Fact>
    Public Sub InsertAuditRecordWritesTheBuiltNoteToIdAudit()
        Using oServer As New SqlServerStandIn()
            ' The user id and stat location set here become ACCESS_USER and STAT_LOCATION in each
            ' inserted row.
            Dim oNotes As New AuditNotesManager(Path.Combine(msDataDir, "IxletecAuditNotes.xml")) With {.AppUserID = "jdoe", .AppStatLocation = "B"}
            Dim sStatFunction As String = ""
            Dim sMsg As String = ""
            ' The SENT text in this data file differs from the test catalogue: it gives Request
            ' sent to LIB01.
            Dim sNote As String = oNotes.BuildAuditNote("SENT", sStatFunction, "LIB01")

            ' The last argument is the exception code. The second insert leaves it out, and its
            ' note is a single space.
            oNotes.InsertAuditRecord(oServer.Settings(), "REQ000000001", sNote, sStatFunction, sMsg, "E01")
            oNotes.InsertAuditRecord(oServer.Settings(), "REQ000000002", " ", sStatFunction, sMsg)
            ' Sorting by request number makes row 0 the first insert.
            Dim oRows As DataRowCollection = oServer.Query("SELECT * FROM ID_AUDIT ORDER BY REQUEST_NUMBER").Rows
            Assert.Equal(2, oRows.Count)
            Assert.Equal({"REQ000000001", "B", "S", "jdoe", "Request sent to LIB01", "E01"},
                         {"REQUEST_NUMBER", "STAT_LOCATION", "STAT_FUNCTION", "ACCESS_USER", "NOTE", "EXCEPTION_CODE"}.Select(Function(c) oRows(0)(c).ToString()))
            ' TIME_STAMP is set when the row is written, and a minute either side allows for clock
            ' differences.
            Assert.InRange(CDate(oRows(0)("TIME_STAMP")), Now.AddMinutes(-1), Now.AddMinutes(1))
            ' A blank note and a missing exception code are stored as NULL.
            Assert.True(IsDBNull(oRows(1)("NOTE")) AndAlso IsDBNull(oRows(1)("EXCEPTION_CODE")))

            Dim oBadSettings As DatabaseConnectionSettings = oServer.Settings()
            oBadSettings.DBUserPass = "wrong"
            ' Assert.Throws requires exactly Exception, not a subclass. The login error is in the
            ' exception, and the message argument names the request number in quotes.
            Dim oEx As Exception = Assert.Throws(Of Exception)(Sub() oNotes.InsertAuditRecord(oBadSettings, "REQ000000003", sNote, sStatFunction, sMsg))
            Assert.Contains("Login failed for user", oEx.Message)
            Assert.Contains("'REQ000000003'", sMsg)
        End Using
    End Sub

    <Fact>
    Public Sub GetSupplierMessagingDataTakesOverridesAddressServiceAndMaxCost()
        Using oServer As New SqlServerStandIn()
            ' The supplier's own defaults: method M, service STD, no ISO level. @p0 takes the
            ' value of the extra argument.
            oServer.Execute("INSERT INTO ID_SUPPLIER (SUPPLIER_CODE, REQ_METHOD, REQ_FORMAT, SUPPLIER_ACCOUNT, SUPPLIER_SERVICE, EMAIL_ADDRESS) VALUES (@p0, 'M', 'ISO', 'ACC-1', 'STD', 'orders@veltarix.test')", "VELTARIX")
            ' A sequence row for request type LOA and delivery type E overrides the method and the
            ' service.
            oServer.Execute("INSERT INTO ID_SUPPLIER_SEQ (SUPPLIER_CODE, REQUEST_TYPE, DELIVERY_TYPE, REQ_METHOD, SUPPLIER_SERVICE) VALUES ('VELTARIX', 'LOA', 'E', 'E', 'EXP')")
            ' For method E, ID_REQ_METHOD names the ID_SUPPLIER column that holds the address.
            oServer.Execute("INSERT INTO ID_REQ_METHOD VALUES ('E', 'EMAIL_ADDRESS')")
            ' Maps service EXP of this supplier to the ISO level EXPRESS.
            oServer.Execute("INSERT INTO ID_SUPPLIER_SERVICE VALUES ('VELTARIX', 'EXP', 'EXPRESS')")
            ' A per-request cost of 45.5 in this supplier's ISO table.
            oServer.Execute("INSERT INTO ID_ISO_VELTARIX VALUES (@p0, @p1)", "REQ000000001", 45.5D)
            Dim oReq As New IxletecData.STRequestGeneralData With {.RequestNumber = "REQ000000001", .RequestType = "LOA", .DeliveryType = "E", .MaxCost = 99D, .NeedByDate = #1/31/2030#}
            Dim oSupp As New IxletecData.STSupplierGeneralData()
            Dim sMsg As String = ""

            ' Request LOA/E matches the sequence row, so method E and service EXP win. The address
            ' is read through EMAIL_ADDRESS, the level through EXP, and the max cost is the
            ' table's 45.5 rather than the request's 99.
            Assert.True(SupplierDataRetrieval.GetSupplierMessagingData(oServer.Settings(), "VELTARIX", oReq, oSupp, sMsg))
            Assert.Equal({"VELTARIX", "E", "ISO", "ACC-1", "EXP", "orders@veltarix.test", "EXPRESS"},
                         {oSupp.SupplierCode, oSupp.MessagingMethod, oSupp.MessagingFormat, oSupp.SupplierAccount, oSupp.SupplierService, oSupp.MessagingAddress, oSupp.ISOServiceLevel})
            Assert.Equal(45.5D, oSupp.MaxCost.Value)
            ' The need-by date is copied from the request.
            Assert.Equal(oReq.NeedByDate, oSupp.NeedByDate)

            ' No sequence row for this delivery type: the supplier's own values; mail ("M") has no
            ' address, service STD no ISO level, and the request's max cost is the fallback.
            oReq.DeliveryType = "P"
            oReq.RequestNumber = "REQ000000002"
            ' A new structure for each call, so no value from the previous call can remain.
            oSupp = New IxletecData.STSupplierGeneralData()
            Assert.True(SupplierDataRetrieval.GetSupplierMessagingData(oServer.Settings(), "VELTARIX", oReq, oSupp, sMsg))
            Assert.Equal({"M", "STD", Nothing, Nothing}, {oSupp.MessagingMethod, oSupp.SupplierService, oSupp.MessagingAddress, oSupp.ISOServiceLevel})
            Assert.Equal(99D, oSupp.MaxCost.Value)

            ' No send method in either table: no method and no address.
            oServer.Execute("INSERT INTO ID_SUPPLIER (SUPPLIER_CODE, REQ_FORMAT) VALUES ('NOMETHOD', 'ISO')")
            oSupp = New IxletecData.STSupplierGeneralData()
            ' A supplier with only a format still returns True, with the format copied.
            Assert.True(SupplierDataRetrieval.GetSupplierMessagingData(oServer.Settings(), "NOMETHOD", oReq, oSupp, sMsg))
            Assert.Equal({Nothing, "ISO", Nothing}, {oSupp.MessagingMethod, oSupp.MessagingFormat, oSupp.MessagingAddress})
        End Using
    End Sub

End Class
