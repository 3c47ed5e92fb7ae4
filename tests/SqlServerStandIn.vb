Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Org.Veltarix.Ixletec.DatabaseConnection

''' <summary>
''' Test helper: starts the SQL Server stand-in (stubs/SqlServer, run with mono) on a free loopback
''' port with the Ixletec schema and stops it on Dispose. Settings() and ConnectionString reach it;
''' Execute and Query run SQL with values bound as @p0, @p1, ... to put and read a test's rows.
''' </summary>
Public NotInheritable Class SqlServerStandIn
    Implements IDisposable

    Public Const UserName As String = "ixletec"
    Public Const Password As String = "Stand-in-2"
    Public Const DatabaseName As String = "IXLETEC"

    Private ReadOnly moProcess As Process
    Private ReadOnly moOutput As New Text.StringBuilder()

    Public ReadOnly Property Port As Integer

    ''' <summary>Starts the stand-in with the given schema script (default: 005's IxletecSchema.sql) and waits until it takes connections.</summary>
    Public Sub New(Optional ByVal vsSchemaFile As String = Nothing)
        Dim sDir As String = Path.GetDirectoryName(New Uri(GetType(SqlServerStandIn).Assembly.CodeBase).LocalPath)
        Dim oListener As New TcpListener(IPAddress.Loopback, 0)
        oListener.Start()
        Port = CType(oListener.LocalEndpoint, IPEndPoint).Port
        oListener.Stop()

        moProcess = New Process()
        moProcess.StartInfo = New ProcessStartInfo("mono", String.Join(" ", {Path.Combine(sDir, "SqlServer.exe"), Port.ToString(), UserName, Password,
                                                                            If(vsSchemaFile, Path.Combine(sDir, "IxletecSchema.sql"))}.Select(Function(s) """" & s & """"))) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        AddHandler moProcess.OutputDataReceived, Sub(sender, e) SyncLockAppend(e.Data)
        AddHandler moProcess.ErrorDataReceived, Sub(sender, e) SyncLockAppend(e.Data)
        moProcess.Start()
        moProcess.BeginOutputReadLine()
        moProcess.BeginErrorReadLine()

        Dim dEnd As Date = Date.Now.AddSeconds(30)
        Do
            Try
                Using oProbe As New TcpClient()
                    oProbe.Connect(IPAddress.Loopback, Port)
                End Using
                Exit Do
            Catch ex As SocketException
                If moProcess.HasExited OrElse Date.Now > dEnd Then
                    Dispose()
                    Throw New InvalidOperationException("The SQL Server stand-in did not start: " & moOutput.ToString())
                End If
                Thread.Sleep(100)
            End Try
        Loop
    End Sub

    Private Sub SyncLockAppend(ByVal vsLine As String)
        SyncLock moOutput
            moOutput.AppendLine(vsLine)
        End SyncLock
    End Sub

    Public ReadOnly Property ConnectionString As String
        Get
            Return "Data Source=127.0.0.1," & Port & ";Initial Catalog=" & DatabaseName & ";User ID=" & UserName & ";Password=" & Password
        End Get
    End Property

    ''' <summary>005's connection settings for the stand-in, with the schema prefix "dbo.".</summary>
    Public Function Settings() As DatabaseConnectionSettings
        Return New DatabaseConnectionSettings() With {.DBServer = "127.0.0.1," & Port, .DBName = DatabaseName,
            .DBUserName = UserName, .DBUserPass = Password, .DBSchemaName = "dbo."}
    End Function

    ''' <summary>Runs SQL with the values bound as @p0, @p1, ...; returns the rows affected.</summary>
    Public Function Execute(ByVal vsSql As String, ParamArray vaValues As Object()) As Integer
        Using oConn As New SqlConnection(ConnectionString), oCmd As SqlCommand = NewCommand(oConn, vsSql, vaValues)
            oConn.Open()
            Return oCmd.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>Runs a query with the values bound as @p0, @p1, ...; returns its rows.</summary>
    Public Function Query(ByVal vsSql As String, ParamArray vaValues As Object()) As DataTable
        Dim oTable As New DataTable()
        Using oConn As New SqlConnection(ConnectionString), oAdapter As New SqlDataAdapter(NewCommand(oConn, vsSql, vaValues))
            oAdapter.Fill(oTable)
        End Using
        Return oTable
    End Function

    Private Shared Function NewCommand(ByVal voConn As SqlConnection, ByVal vsSql As String, ByVal vaValues As Object()) As SqlCommand
        Dim oCmd As New SqlCommand(vsSql, voConn)
        For i As Integer = 0 To vaValues.Length - 1
            oCmd.Parameters.AddWithValue("@p" & i, If(vaValues(i), DBNull.Value))
        Next
        Return oCmd
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        SqlConnection.ClearAllPools()
        If Not moProcess.HasExited Then
            moProcess.Kill()
            moProcess.WaitForExit(5000)
        End If
        moProcess.Dispose()
    End Sub

End Class
