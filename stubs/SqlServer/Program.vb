Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Stand-in for SQL Server, which cannot run on this machine. It listens on 127.0.0.1, speaks as much
''' of SQL Server's wire protocol (TDS 7.4, without encryption) as System.Data.SqlClient and FreeTDS
''' use, and hands the SQL to SQLite (Mono.Data.Sqlite on libsqlite3). It checks one login given on
''' its command line, loads a schema script at start and keeps the data in memory or in a SQLite file.
''' Usage: mono SqlServer.exe port user password schema.sql [database.sqlite]
''' </summary>
Public Module Program

    Public Property UserName As String
    Public Property Password As String
    Public ReadOnly Property ServerName As String = "SQLSTANDIN"

    Public Function Main(ByVal vaArgs As String()) As Integer
        Console.WriteLine("Stand-in for SQL Server (TDS 7.4 over SQLite); not SQL Server.")
        If vaArgs.Length < 4 Then
            Console.Error.WriteLine("Usage: mono SqlServer.exe port user password schema.sql [database.sqlite]")
            Return 2
        End If
        UserName = vaArgs(1)
        Password = vaArgs(2)
        SqlBackend.Open(If(vaArgs.Length > 4, vaArgs(4), ""), vaArgs(3))

        Dim oListener As New TcpListener(IPAddress.Loopback, CInt(vaArgs(0)))
        oListener.Start()
        Console.WriteLine("Listening on 127.0.0.1:" & vaArgs(0))
        Do
            Dim oSession As New TdsSession(oListener.AcceptTcpClient())
            Dim oThread As New Threading.Thread(AddressOf oSession.Run) With {.IsBackground = True}
            oThread.Start()
        Loop
    End Function

End Module
