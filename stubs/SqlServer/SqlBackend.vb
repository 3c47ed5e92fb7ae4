Imports Mono.Data.Sqlite

''' <summary>
''' Part of the SQL Server stand-in: runs the SQL that clients send on one SQLite connection, shared by
''' all sessions and used by one at a time (callers hold SyncRoot). It rewrites the few T-SQL forms
''' SQLite lacks (SELECT TOP n, IsNull(, N'..', the dbo. / [dbo]. prefix), splits batches at ';',
''' and writes the results as TDS tokens. Because the sessions share one SQLite connection, they
''' share its transaction too: work done on other connections while a transaction is open commits or
''' rolls back with it, and they read its uncommitted rows.
''' </summary>
Public NotInheritable Class SqlBackend

    Public Shared ReadOnly SyncRoot As New Object()
    Private Shared moConn As SqliteConnection
    Private Shared miTranCount As Integer
    Private Shared mbSqliteTran As Boolean

    Private Const CMD_SELECT As Integer = &HC1

#Region "Start"
    ''' <summary>Opens the SQLite database (a file, or memory when blank) and runs the schema script, unless the file already holds tables.</summary>
    Public Shared Sub Open(ByVal vsSqliteFile As String, ByVal vsSchemaScript As String)
        moConn = New SqliteConnection("Data Source=" & If(String.IsNullOrWhiteSpace(vsSqliteFile), ":memory:", vsSqliteFile))
        moConn.Open()
        Using oCmd As New SqliteCommand("SELECT COUNT(*) FROM sqlite_master", moConn)
            If CLng(oCmd.ExecuteScalar()) > 0 Then Return
        End Using
        ' The script may separate its batches with GO lines, as sqlcmd takes them.
        For Each sBatch As String In Regex.Split(File.ReadAllText(vsSchemaScript), "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
            For Each sStatement As String In SplitAndRewrite(sBatch)
                Using oCmd As New SqliteCommand(sStatement, moConn)
                    oCmd.ExecuteNonQuery()
                End Using
            Next
        Next
    End Sub
#End Region

#Region "T-SQL to SQLite"
    ''' <summary>Splits SQL into statements at ';' and rewrites each for SQLite; text in quotes is left as it is.</summary>
    Public Shared Function SplitAndRewrite(ByVal vsSql As String) As List(Of String)
        Dim oStatements As New List(Of String)
        Dim oStatement As New StringBuilder()
        Dim oCode As New StringBuilder()
        Dim i As Integer = 0

        While i < vsSql.Length
            Dim c As Char = vsSql(i)
            Dim cNext As Char = If(i + 1 < vsSql.Length, vsSql(i + 1), ControlChars.NullChar)
            If c = "'"c OrElse c = "["c OrElse c = """"c Then
                Dim cClose As Char = If(c = "["c, "]"c, c)
                Dim j As Integer = i + 1
                While j < vsSql.Length
                    If vsSql(j) = cClose Then
                        If j + 1 < vsSql.Length AndAlso vsSql(j + 1) = cClose Then j += 1 Else Exit While
                    End If
                    j += 1
                End While
                Dim sQuoted As String = vsSql.Substring(i, Math.Min(j, vsSql.Length - 1) - i + 1)
                If c = "'"c AndAlso Regex.IsMatch(oCode.ToString(), "(^|\W)N$", RegexOptions.IgnoreCase) Then oCode.Length -= 1
                oStatement.Append(RewriteCode(oCode.ToString()))
                oCode.Clear()
                If sQuoted.Equals("[dbo]", StringComparison.OrdinalIgnoreCase) AndAlso j + 1 < vsSql.Length AndAlso vsSql(j + 1) = "."c Then
                    j += 1
                Else
                    oStatement.Append(sQuoted)
                End If
                i = j + 1
            ElseIf c = "-"c AndAlso cNext = "-"c Then
                While i < vsSql.Length AndAlso vsSql(i) <> ControlChars.Lf
                    i += 1
                End While
            ElseIf c = "/"c AndAlso cNext = "*"c Then
                Dim iEnd As Integer = vsSql.IndexOf("*/", i + 2)
                i = If(iEnd < 0, vsSql.Length, iEnd + 2)
                oCode.Append(" "c)
            ElseIf c = ";"c Then
                AddStatement(oStatements, oStatement, oCode)
                i += 1
            Else
                oCode.Append(c)
                i += 1
            End If
        End While
        AddStatement(oStatements, oStatement, oCode)
        Return oStatements
    End Function

    Private Shared Sub AddStatement(ByVal voStatements As List(Of String), ByVal voStatement As StringBuilder, ByVal voCode As StringBuilder)
        voStatement.Append(RewriteCode(voCode.ToString()))
        voCode.Clear()
        Dim sStatement As String = voStatement.ToString().Trim()
        voStatement.Clear()
        If sStatement = "" Then Return
        ' SELECT TOP n ... becomes SELECT ... LIMIT n
        Dim oTop As Match = Regex.Match(sStatement, "^SELECT\s+TOP\s*\(?\s*(\d+)\s*\)?\s", RegexOptions.IgnoreCase)
        If oTop.Success Then sStatement = "SELECT " & sStatement.Substring(oTop.Length) & " LIMIT " & oTop.Groups(1).Value
        voStatements.Add(sStatement)
    End Sub

    Private Shared Function RewriteCode(ByVal vsCode As String) As String
        vsCode = Regex.Replace(vsCode, "\bdbo\.", "", RegexOptions.IgnoreCase)
        Return Regex.Replace(vsCode, "\bIsNull\s*\(", "ifnull(", RegexOptions.IgnoreCase)
    End Function

    Private Shared Function FirstWord(ByVal vsStatement As String) As String
        Return Regex.Match(vsStatement, "^\w*").Value.ToUpperInvariant()
    End Function
#End Region

#Region "Running SQL"
    ''' <summary>
    ''' Runs a batch (or the statement of sp_executesql when vbInProc) and writes each statement's
    ''' result set and DONE / DONEINPROC. On the first error it writes the ERROR token, stops and
    ''' returns False; for a batch the closing DONE carries the error bit.
    ''' </summary>
    Public Shared Function Run(ByVal voSession As TdsSession, ByVal vsSql As String, ByVal voParams As Dictionary(Of String, Object), ByVal voOut As TdsWriter, ByVal vbInProc As Boolean) As Boolean
        Dim aStatements As List(Of String) = SplitAndRewrite(vsSql)
        Dim iToken As Byte = If(vbInProc, TdsWriter.TOKEN_DONEINPROC, TdsWriter.TOKEN_DONE)

        ' SET options inside a procedure (SqlClient puts FillSchema's SET FMTONLY ON into the statement
        ' of sp_executesql) last until it ends, as in SQL Server.
        Dim bFmtOnly As Boolean = voSession.FmtOnly

        If aStatements.Count = 0 AndAlso Not vbInProc Then voOut.WriteDone(iToken, 0, 0, 0)
        For i As Integer = 0 To aStatements.Count - 1
            Dim sStatement As String = aStatements(i)
            Dim sWord As String = FirstWord(sStatement)
            Dim iMore As Integer = If(vbInProc OrElse i < aStatements.Count - 1, TdsWriter.DONE_MORE, 0)
            Dim bRows As Boolean = sWord = "SELECT" OrElse sWord = "WITH"
            Try
                If sWord = "SET" Then
                    ' SET options are taken; only FMTONLY (metadata without rows) changes what follows.
                    Dim oFmtOnly As Match = Regex.Match(sStatement, "^SET\s+FMTONLY\s+(ON|OFF)\b", RegexOptions.IgnoreCase)
                    If oFmtOnly.Success Then voSession.FmtOnly = oFmtOnly.Groups(1).Value.ToUpperInvariant() = "ON"
                    voOut.WriteDone(iToken, iMore, 0, 0)
                ElseIf voSession.FmtOnly Then
                    If bRows Then
                        Using oCmd As SqliteCommand = NewCommand(sStatement, voParams), oReader As SqliteDataReader = oCmd.ExecuteReader(CommandBehavior.SchemaOnly)
                            voOut.WriteColMetadata(ColumnsOf(oReader, New List(Of Object())))
                        End Using
                    End If
                    voOut.WriteDone(iToken, iMore, If(bRows, CMD_SELECT, 0), 0)
                Else
                    Using oCmd As SqliteCommand = NewCommand(sStatement, voParams), oReader As SqliteDataReader = oCmd.ExecuteReader()
                        If oReader.FieldCount > 0 Then
                            Dim oRows As New List(Of Object())
                            While oReader.Read()
                                Dim aValues(oReader.FieldCount - 1) As Object
                                oReader.GetValues(aValues)
                                oRows.Add(aValues)
                            End While
                            Dim oColumns As List(Of SqlColumn) = ColumnsOf(oReader, oRows)
                            voOut.WriteColMetadata(oColumns)
                            For Each aRow As Object() In oRows
                                voOut.WriteRow(oColumns, aRow)
                            Next
                            voOut.WriteDone(iToken, iMore Or TdsWriter.DONE_COUNT, CMD_SELECT, oRows.Count)
                        Else
                            Dim iCurCmd As Integer = Array.IndexOf({"INSERT", "DELETE", "UPDATE"}, sWord)
                            If iCurCmd < 0 Then
                                voOut.WriteDone(iToken, iMore, 0, 0)
                            Else
                                voOut.WriteDone(iToken, iMore Or TdsWriter.DONE_COUNT, &HC3 + iCurCmd, oReader.RecordsAffected)
                            End If
                        End If
                    End Using
                End If
            Catch ex As Exception
                WriteSqlError(ex, voOut)
                If Not vbInProc Then voOut.WriteDone(iToken, TdsWriter.DONE_ERROR, 0, 0)
                If vbInProc Then voSession.FmtOnly = bFmtOnly
                Return False
            End Try
        Next
        If vbInProc Then voSession.FmtOnly = bFmtOnly
        Return True
    End Function

    ''' <summary>SQL Server's sp_describe_first_result_set: one row per column the statement would return; the statement is compiled, not run.</summary>
    Public Shared Function DescribeFirstResultSet(ByVal vsTSql As String, ByVal voOut As TdsWriter) As Boolean
        Dim oDescribe As New List(Of SqlColumn) From {
            New SqlColumn("is_hidden", SqlColumn.EKind.Bit), New SqlColumn("column_ordinal", SqlColumn.EKind.Int),
            New SqlColumn("name", SqlColumn.EKind.NVarChar, 128), New SqlColumn("is_nullable", SqlColumn.EKind.Bit),
            New SqlColumn("system_type_name", SqlColumn.EKind.NVarChar, 256)}
        Dim oColumns As New List(Of SqlColumn)
        Try
            Dim aStatements As List(Of String) = SplitAndRewrite(If(vsTSql, ""))
            If aStatements.Count > 0 Then
                Dim sWord As String = FirstWord(aStatements(0))
                ' EXPLAIN compiles a statement that returns no rows without running it.
                Dim sProbe As String = If(sWord = "SELECT" OrElse sWord = "WITH", "", "EXPLAIN ") & aStatements(0)
                Using oCmd As SqliteCommand = NewCommand(sProbe, Nothing), oReader As SqliteDataReader = oCmd.ExecuteReader(CommandBehavior.SchemaOnly)
                    If sProbe = aStatements(0) Then oColumns = ColumnsOf(oReader, New List(Of Object()))
                End Using
            End If
        Catch ex As Exception
            WriteSqlError(ex, voOut, "sp_describe_first_result_set")
            Return False
        End Try
        voOut.WriteColMetadata(oDescribe)
        For i As Integer = 0 To oColumns.Count - 1
            voOut.WriteRow(oDescribe, {False, i + 1, oColumns(i).Name, True, oColumns(i).TypeName})
        Next
        voOut.WriteDone(TdsWriter.TOKEN_DONEINPROC, TdsWriter.DONE_MORE Or TdsWriter.DONE_COUNT, CMD_SELECT, oColumns.Count)
        Return True
    End Function

    ''' <summary>
    ''' The database's IDSP_EVAL_EVENT_EXPRESSION: evaluates the expression as a predicate for the
    ''' request (CASE WHEN expression THEN 1 ELSE 0 END, with @RequestNumber bound) and returns one BIT.
    ''' </summary>
    Public Shared Function EvalEventExpression(ByVal voParams As Dictionary(Of String, Object), ByVal voOut As TdsWriter) As Boolean
        Dim oColumns As New List(Of SqlColumn) From {New SqlColumn("RESULT", SqlColumn.EKind.Bit)}
        Dim oResult As Object
        Try
            Dim sExpression As String = Convert.ToString(voParams("@EventSqlExpression"))
            Dim aStatements As List(Of String) = SplitAndRewrite("SELECT CASE WHEN " & sExpression & " THEN 1 ELSE 0 END")
            Using oCmd As SqliteCommand = NewCommand(aStatements(0), voParams)
                oResult = oCmd.ExecuteScalar()
            End Using
        Catch ex As Exception
            WriteSqlError(ex, voOut, "IDSP_EVAL_EVENT_EXPRESSION")
            Return False
        End Try
        voOut.WriteColMetadata(oColumns)
        voOut.WriteRow(oColumns, {CLng(oResult) = 1})
        voOut.WriteDone(TdsWriter.TOKEN_DONEINPROC, TdsWriter.DONE_MORE Or TdsWriter.DONE_COUNT, CMD_SELECT, 1)
        Return True
    End Function

    Private Shared Function NewCommand(ByVal vsSql As String, ByVal voParams As Dictionary(Of String, Object)) As SqliteCommand
        Dim oCmd As New SqliteCommand(vsSql, moConn)
        If voParams IsNot Nothing Then
            For Each oParam As KeyValuePair(Of String, Object) In voParams
                Dim oValue As Object = oParam.Value
                ' Dates are kept as sortable text, decimals as numbers, bits as 0/1.
                If TypeOf oValue Is Date Then oValue = CDate(oValue).ToString("yyyy-MM-dd HH:mm:ss.fff")
                If TypeOf oValue Is Decimal Then oValue = CDbl(oValue)
                If TypeOf oValue Is Boolean Then oValue = If(CBool(oValue), 1L, 0L)
                oCmd.Parameters.Add(New SqliteParameter(oParam.Key, oValue))
            Next
        End If
        Return oCmd
    End Function

    Private Shared Function ColumnsOf(ByVal voReader As SqliteDataReader, ByVal voRows As List(Of Object())) As List(Of SqlColumn)
        Dim oColumns As New List(Of SqlColumn)
        For i As Integer = 0 To voReader.FieldCount - 1
            Dim oCol As SqlColumn = SqlColumn.FromDeclaredType(voReader.GetName(i), voReader.GetDataTypeName(i))
            oColumns.Add(If(oCol, SqlColumn.FromValues(voReader.GetName(i), voRows, i)))
        Next
        Return oColumns
    End Function

    ''' <summary>Writes an ERROR token with the number SQL Server gives for the same fault, where one is known.</summary>
    Public Shared Sub WriteSqlError(ByVal voEx As Exception, ByVal voOut As TdsWriter, Optional ByVal vsProcName As String = "")
        Dim aLines As String() = voEx.Message.Split({ControlChars.Lf, ControlChars.Cr}, StringSplitOptions.RemoveEmptyEntries)
        Dim sText As String = aLines(aLines.Length - 1)
        Dim iNumber As Integer = 50000
        Dim oMatch As Match = Regex.Match(sText, "^no such (table|column): (.+)$")
        If oMatch.Success Then
            iNumber = If(oMatch.Groups(1).Value = "table", 208, 207)
            sText = "Invalid " & If(iNumber = 208, "object", "column") & " name '" & oMatch.Groups(2).Value & "'."
        ElseIf sText.StartsWith("Insufficient parameters") Then
            iNumber = 137
            sText = "Must declare the scalar variable."
        ElseIf sText.Contains("syntax error") Then
            iNumber = 102
            sText = "Incorrect syntax: " & sText
        ElseIf sText.StartsWith("UNIQUE constraint failed") Then
            iNumber = 2627
            sText = "Violation of PRIMARY KEY constraint. Cannot insert duplicate key (" & sText & ")."
        End If
        voOut.WriteError(iNumber, 16, sText, vsProcName)
    End Sub
#End Region

#Region "Transactions"
    ''' <summary>Begins the session's transaction; the first open one begins SQLite's, which all sessions share.</summary>
    Public Shared Sub BeginTransaction(ByVal voSession As TdsSession)
        If voSession.InTransaction Then Return
        If Not mbSqliteTran Then Execute("BEGIN")
        mbSqliteTran = True
        miTranCount += 1
        voSession.InTransaction = True
    End Sub

    ''' <summary>Ends the session's transaction. SQLite's commits when the last one commits; a rollback rolls it back at once.</summary>
    Public Shared Sub EndTransaction(ByVal voSession As TdsSession, ByVal vbCommit As Boolean)
        If Not voSession.InTransaction Then Return
        voSession.InTransaction = False
        miTranCount -= 1
        If mbSqliteTran AndAlso (Not vbCommit OrElse miTranCount = 0) Then
            Execute(If(vbCommit, "COMMIT", "ROLLBACK"))
            mbSqliteTran = False
        End If
    End Sub

    Private Shared Sub Execute(ByVal vsSql As String)
        Using oCmd As New SqliteCommand(vsSql, moConn)
            oCmd.ExecuteNonQuery()
        End Using
    End Sub
#End Region

End Class
