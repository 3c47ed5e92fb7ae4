Imports System.Net.Sockets

''' <summary>
''' Part of the SQL Server stand-in: one client connection. Reads TDS messages (PRELOGIN, LOGIN7,
''' SQL batch, RPC, transaction manager request, attention), answers each with one reply message.
''' Encryption is not offered, so clients that require it fail at PRELOGIN.
''' </summary>
Public Class TdsSession

    Private Shared miNextSpid As Integer = 51

    Private ReadOnly moClient As TcpClient
    Private ReadOnly moStream As NetworkStream
    Private ReadOnly miSpid As Integer
    Private miPacketSize As Integer = 4096
    Private mbLoggedIn As Boolean
    Private msDatabase As String = "master"
    Private ReadOnly moPrepared As New Dictionary(Of Integer, String)

    ''' <summary>SET FMTONLY ON: statements return their columns only and are not run.</summary>
    Public Property FmtOnly As Boolean
    Public Property InTransaction As Boolean

    Public Sub New(ByVal voClient As TcpClient)
        moClient = voClient
        moStream = voClient.GetStream()
        miSpid = Threading.Interlocked.Increment(miNextSpid)
    End Sub

#Region "Messages"
    Public Sub Run()
        Try
            Do
                Dim iType As Integer, iStatus As Integer
                Dim aData As Byte() = ReadMessage(iType, iStatus)
                If aData Is Nothing Then Exit Do
                Dim oOut As New TdsWriter()
                Dim bKeep As Boolean = True
                SyncLock SqlBackend.SyncRoot
                    ' A pooled connection that is handed out again starts with the reset bit.
                    If (iStatus And &H8) <> 0 Then FmtOnly = False
                    If iType = &H12 Then
                        Prelogin(oOut)
                    ElseIf iType = &H10 Then
                        bKeep = Login(aData, oOut)
                    ElseIf Not mbLoggedIn Then
                        bKeep = False
                    ElseIf iType = &H1 Then
                        Dim oIn As New TdsReader(aData)
                        oIn.SkipAllHeaders()
                        SqlBackend.Run(Me, oIn.ReadChars(oIn.Remaining \ 2), Nothing, oOut, False)
                    ElseIf iType = &H3 Then
                        Rpc(New TdsReader(aData), oOut)
                    ElseIf iType = &HE Then
                        TransactionRequest(New TdsReader(aData), oOut)
                    ElseIf iType = &H6 Then
                        oOut.WriteDone(TdsWriter.TOKEN_DONE, TdsWriter.DONE_ATTN, 0, 0)
                    Else
                        oOut.WriteError(50000, 16, "The SQL Server stand-in does not take TDS packet type " & iType & ".")
                        oOut.WriteDone(TdsWriter.TOKEN_DONE, TdsWriter.DONE_ERROR, 0, 0)
                    End If
                End SyncLock
                If oOut.Length > 0 Then Send(oOut.ToArray())
                If Not bKeep Then Exit Do
            Loop
        Catch ex As IOException
            ' The client went away.
        Catch ex As Exception
            Console.Error.WriteLine("Session " & miSpid & ": " & ex.ToString())
        Finally
            SyncLock SqlBackend.SyncRoot
                SqlBackend.EndTransaction(Me, False)
            End SyncLock
            moClient.Close()
        End Try
    End Sub

    ''' <summary>Reads the packets of one message; Nothing when the connection is closed.</summary>
    Private Function ReadMessage(ByRef riType As Integer, ByRef riStatus As Integer) As Byte()
        Dim oData As New MemoryStream()
        Dim aHeader(7) As Byte
        Do
            If Not ReadFully(aHeader) Then Return Nothing
            If oData.Length = 0 Then riType = aHeader(0) : riStatus = aHeader(1)
            Dim aBody((aHeader(2) * 256 + aHeader(3)) - 9) As Byte
            If Not ReadFully(aBody) Then Return Nothing
            oData.Write(aBody, 0, aBody.Length)
            If (aHeader(1) And &H1) <> 0 Then Return oData.ToArray()
        Loop
    End Function

    Private Function ReadFully(ByVal raBuffer As Byte()) As Boolean
        Dim iRead As Integer = 0
        While iRead < raBuffer.Length
            Dim iCount As Integer = moStream.Read(raBuffer, iRead, raBuffer.Length - iRead)
            If iCount <= 0 Then Return False
            iRead += iCount
        End While
        Return True
    End Function

    ''' <summary>Sends a reply (type 4) in packets of the negotiated size.</summary>
    Private Sub Send(ByVal vaData As Byte())
        Dim iOffset As Integer = 0
        Dim iPacketId As Integer = 1
        Do
            Dim iChunk As Integer = Math.Min(miPacketSize - 8, vaData.Length - iOffset)
            Dim bLast As Boolean = iOffset + iChunk >= vaData.Length
            Dim aPacket(iChunk + 7) As Byte
            aPacket(0) = 4
            aPacket(1) = CByte(If(bLast, 1, 0))
            aPacket(2) = CByte((iChunk + 8) >> 8) : aPacket(3) = CByte((iChunk + 8) And &HFF)
            aPacket(4) = CByte(miSpid >> 8) : aPacket(5) = CByte(miSpid And &HFF)
            aPacket(6) = CByte(iPacketId And &HFF)
            Array.Copy(vaData, iOffset, aPacket, 8, iChunk)
            moStream.Write(aPacket, 0, aPacket.Length)
            iOffset += iChunk
            iPacketId += 1
            If bLast Then Exit Do
        Loop
    End Sub
#End Region

#Region "Login"
    ''' <summary>PRELOGIN reply: version, encryption not supported (2), no instance, no MARS.</summary>
    Private Sub Prelogin(ByVal voOut As TdsWriter)
        Dim aOptions As Integer()() = {New Integer() {0, 6}, New Integer() {1, 1}, New Integer() {2, 1}, New Integer() {4, 1}}
        Dim iOffset As Integer = aOptions.Length * 5 + 1
        For Each aOption As Integer() In aOptions
            voOut.WriteByte(aOption(0))
            voOut.WriteByte(iOffset >> 8) : voOut.WriteByte(iOffset)
            voOut.WriteByte(0) : voOut.WriteByte(aOption(1))
            iOffset += aOption(1)
        Next
        voOut.WriteByte(&HFF)
        voOut.WriteBytes({15, 0, 7, 208, 0, 0})     ' 15.0.2000
        voOut.WriteBytes({2, 0, 0})
    End Sub

    ''' <summary>LOGIN7: checks the user and password of the command line; a wrong one gets error 18456.</summary>
    Private Function Login(ByVal vaData As Byte(), ByVal voOut As TdsWriter) As Boolean
        Dim oIn As New TdsReader(vaData)
        Dim iVersion As Integer = oIn.IntAt(4)
        Dim iPacketSize As Integer = oIn.IntAt(8)
        Dim sUser As String = oIn.TextAt(40)
        Dim aPassword As Byte() = Encoding.Unicode.GetBytes(oIn.TextAt(44))
        Dim sDatabase As String = oIn.TextAt(68)

        For i As Integer = 0 To aPassword.Length - 1
            ' Clients swap the nibbles of each byte and XOR it with A5.
            Dim b As Integer = aPassword(i) Xor &HA5
            aPassword(i) = CByte(((b << 4) And &HF0) Or (b >> 4))
        Next
        If Not sUser.Equals(Program.UserName, StringComparison.OrdinalIgnoreCase) OrElse Encoding.Unicode.GetString(aPassword) <> Program.Password Then
            voOut.WriteError(18456, 14, "Login failed for user '" & sUser & "'.")
            voOut.WriteDone(TdsWriter.TOKEN_DONE, TdsWriter.DONE_ERROR, 0, 0)
            Return False
        End If

        mbLoggedIn = True
        If iPacketSize >= 512 AndAlso iPacketSize <= 32767 Then miPacketSize = iPacketSize
        ' Any requested database name is taken as is, while SQL Server fails the login with error
        ' 4060 when it cannot open that database.
        If sDatabase <> "" Then msDatabase = sDatabase
        voOut.WriteEnvChange(1, msDatabase, "master")
        voOut.WriteEnvChange(7, TdsWriter.Collation, New Byte() {})
        ' The language is always us_english, while SQL Server uses the language the login asks for
        ' or the login's default.
        voOut.WriteEnvChange(2, "us_english", "")
        ' LOGINACK: SQL interface, the client's TDS version (7.2 and up take the same tokens), program name and version.
        Dim oAck As New TdsWriter()
        oAck.WriteByte(1)
        oAck.WriteBytes({CByte((iVersion >> 24) And &HFF), CByte((iVersion >> 16) And &HFF), CByte((iVersion >> 8) And &HFF), CByte(iVersion And &HFF)})
        oAck.WriteBVarChar("Microsoft SQL Server")
        oAck.WriteBytes({15, 0, 7, 208})
        voOut.WriteByte(&HAD)
        voOut.WriteUShort(oAck.Length)
        voOut.WriteBytes(oAck.ToArray())
        voOut.WriteEnvChange(4, miPacketSize.ToString(), miPacketSize.ToString())
        voOut.WriteDone(TdsWriter.TOKEN_DONE, 0, 0, 0)
        Return True
    End Function
#End Region

#Region "Requests"
    ''' <summary>
    ''' RPC: sp_executesql (SqlClient), sp_prepexec / sp_execute / sp_unprepare (FreeTDS's prepared
    ''' statements), sp_describe_first_result_set and IDSP_EVAL_EVENT_EXPRESSION.
    ''' </summary>
    Private Sub Rpc(ByVal voIn As TdsReader, ByVal voOut As TdsWriter)
        Dim sProc As String
        Dim oNames As New List(Of String)
        Dim oValues As New List(Of Object)
        Dim sMissing As String = ""
        Dim bOk As Boolean
        Dim iHandle As Integer = -1

        voIn.SkipAllHeaders()
        Dim iNameLength As Integer = voIn.ReadUShort()
        If iNameLength = &HFFFF Then
            Dim iProcId As Integer = voIn.ReadUShort()
            ' Only procedure ids 10, 12, 13 and 15 get a name. Others, such as sp_prepare (11) or
            ' the cursor procedures, end in error 2812 below, while SQL Server runs them.
            sProc = If(iProcId = 10, "sp_executesql", If(iProcId = 12, "sp_execute", If(iProcId = 13, "sp_prepexec", If(iProcId = 15, "sp_unprepare", "procedure id " & iProcId))))
        Else
            sProc = voIn.ReadChars(iNameLength)
        End If
        sProc = Regex.Replace(sProc, "^(\[?dbo\]?\.)", "", RegexOptions.IgnoreCase).Trim("["c, "]"c)
        voIn.ReadUShort()                                   ' option flags
        Try
            While voIn.Remaining > 0 AndAlso voIn.Peek() <> &HFF AndAlso voIn.Peek() <> &H80
                oNames.Add(voIn.ReadBVarChar())
                ' A parameter whose value is Nothing comes with the DEFAULT flag.
                If (voIn.ReadByte() And &H2) <> 0 AndAlso sMissing = "" Then sMissing = oNames(oNames.Count - 1)
                oValues.Add(voIn.TypedValue())
            End While
        Catch ex As NotSupportedException
            voOut.WriteError(50000, 16, ex.Message, sProc)
            voOut.WriteDone(TdsWriter.TOKEN_DONEPROC, TdsWriter.DONE_ERROR, 0, 0)
            Return
        End Try

        Select Case sProc.ToLowerInvariant()
            Case "sp_executesql", "sp_prepexec", "sp_execute"
                ' sp_executesql (statement, declarations, values...), sp_prepexec (handle, declarations,
                ' statement, values...), sp_execute (handle, values...).
                Dim sStatement As String
                Dim iFirst As Integer = If(sProc = "sp_execute", 1, 2)
                If sProc = "sp_execute" Then
                    ' An unknown handle raises KeyNotFoundException, which ends the whole session
                    ' in Run, while SQL Server answers with error 8179 and keeps the connection.
                    sStatement = moPrepared(CInt(oValues(0)))
                ElseIf sProc = "sp_prepexec" Then
                    sStatement = Convert.ToString(oValues(2))
                    iFirst = 3
                    iHandle = moPrepared.Count + 1
                    moPrepared(iHandle) = sStatement
                Else
                    sStatement = Convert.ToString(oValues(0))
                End If
                Dim oParams As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                For i As Integer = iFirst To oValues.Count - 1
                    oParams(oNames(i)) = oValues(i)
                Next
                If sMissing <> "" AndAlso oParams.ContainsKey(sMissing) Then
                    ' SQL Server refuses a DEFAULT value here.
                    voOut.WriteError(8178, 16, "The parameterized query '" & sStatement & "' expects the parameter '" & sMissing & "', which was not supplied.")
                Else
                    bOk = SqlBackend.Run(Me, sStatement, oParams, voOut, True)
                End If
            Case "sp_unprepare"
                moPrepared.Remove(CInt(oValues(0)))
                bOk = True
            Case "sp_describe_first_result_set"
                bOk = SqlBackend.DescribeFirstResultSet(Convert.ToString(oValues(0)), voOut)
            Case "idsp_eval_event_expression"
                Dim oParams As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                For i As Integer = 0 To oValues.Count - 1
                    oParams(oNames(i)) = oValues(i)
                Next
                bOk = SqlBackend.EvalEventExpression(oParams, voOut)
            Case Else
                voOut.WriteError(2812, 16, "Could not find stored procedure '" & sProc & "'.")
        End Select
        If bOk Then voOut.WriteReturnStatus(0)
        If bOk AndAlso iHandle > 0 Then voOut.WriteReturnValue(oNames(0), iHandle)
        voOut.WriteDone(TdsWriter.TOKEN_DONEPROC, If(bOk, 0, TdsWriter.DONE_ERROR), 0, 0)
    End Sub

    ''' <summary>Transaction manager request: begin (5), commit (7), rollback (8).</summary>
    Private Sub TransactionRequest(ByVal voIn As TdsReader, ByVal voOut As TdsWriter)
        ' The descriptor is the spid, so every transaction of a session gets the same one, while
        ' SQL Server hands out a new descriptor for each transaction.
        Dim aDescriptor As Byte() = BitConverter.GetBytes(CLng(miSpid))
        voIn.SkipAllHeaders()
        Try
            Select Case voIn.ReadUShort()
                Case 5
                    SqlBackend.BeginTransaction(Me)
                    voOut.WriteEnvChange(8, aDescriptor, New Byte() {})
                Case 7
                    SqlBackend.EndTransaction(Me, True)
                    voOut.WriteEnvChange(9, New Byte() {}, aDescriptor)
                Case 8
                    SqlBackend.EndTransaction(Me, False)
                    voOut.WriteEnvChange(10, New Byte() {}, aDescriptor)
                ' Save transaction (9) and the DTC requests are refused here, while SQL Server
                ' serves them. The isolation level and name sent with begin are not read either.
                Case Else
                    Throw New NotSupportedException("The SQL Server stand-in takes only begin, commit and rollback.")
            End Select
        Catch ex As Exception
            SqlBackend.WriteSqlError(ex, voOut)
            voOut.WriteDone(TdsWriter.TOKEN_DONE, TdsWriter.DONE_ERROR, 0, 0)
            Return
        End Try
        voOut.WriteDone(TdsWriter.TOKEN_DONE, 0, 0, 0)
    End Sub
#End Region

End Class
