Imports Org.Veltarix.Ixletec.Utils
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Namespace Global.Org.Veltarix.Ixletec.DatabaseConnection
''' <summary>
''' Opens a SQL Server connection and proves it with a query before handing it back. On any failure
''' it returns False, sets voConn to Nothing and puts the reason in sMsgErr; it does not throw.
''' </summary>
Public NotInheritable Class DatabaseConnectionManager

    ''' <summary>
    ''' Establish the database connection
    ''' </summary>
    ''' <param name="voConnectionSettings">Database Connection Information</param>
    ''' <param name="voConn">DB connection</param>
    ''' <returns>True or false, depending if the DB connection is successfully established or not</returns>
    Public Shared Function EstablishDBConnection(ByVal voConnectionSettings As DatabaseConnectionSettings, ByRef voConn As SqlClient.SqlConnection, ByRef sMsgErr As String) As Boolean

        Dim bReturn As Boolean = True

        voConn = Nothing
        sMsgErr = ""

        Try

            ' DBSchemaName becomes the table prefix. A Nothing settings object fails here and is
            ' reported through sMsgErr.
            bReturn = EstablishDBConnection(voConnectionSettings.DBServer, voConnectionSettings.DBName, voConnectionSettings.DBUserName, voConnectionSettings.DBUserPass, voConnectionSettings.DBConnectionEncryption, voConnectionSettings.DBSchemaName, voConn, sMsgErr)

        Catch ex As Exception
            sMsgErr = "EstablishDBConnection - Error trying to open the Database connection" & vbCrLf & ex.Message
            bReturn = False
        End Try

        Return bReturn

    End Function


    ''' <summary>
    ''' Establish the database connection
    ''' </summary>
    ''' <param name="vsServer">Database Server name</param>
    ''' <param name="vsDBName">Database name</param>
    ''' <param name="vsUserID">Database user name</param>
    ''' <param name="vsPass">Database legit User ID Password</param>
    ''' <param name="voConn">DB connection</param>
    ''' <returns>True or false, depending if the DB connection is successfully established or not</returns>
    Public Shared Function EstablishDBConnection(ByVal vsServer As String, ByVal vsDBName As String, ByVal vsUserID As String, ByVal vsPass As String, ByVal bEncrypt As Boolean, ByVal vsDBPath As String, ByRef voConn As SqlClient.SqlConnection, ByRef sMsgErr As String) As Boolean

        Dim sConnStr As String = ""
        Dim sSql As String = ""

        Dim oRd As SqlDataReader
        Dim oCmd As SqlCommand

        Dim bReturn As Boolean = True

        sMsgErr = ""
        voConn = Nothing

        Try

            ' Server, database, user and password must all be non-blank. The schema name may be
            ' blank, and encryption is optional.
            If Not String.IsNullOrWhiteSpace(vsServer) And
               Not String.IsNullOrWhiteSpace(vsDBName) And
               Not String.IsNullOrWhiteSpace(vsUserID) And
               Not String.IsNullOrWhiteSpace(vsPass) Then
                'If any of the settings is null or empty, probably the connection will fail
                'So, we are going to avoid to attempt the DB connection if there is a setting missed

                'Let's build the SQL connection string
                If bEncrypt Then
                    ' Data Source and server are synonyms, and both get vsServer. Encrypt with
                    ' TrustServerCertificate=no requires the server certificate to validate.
                    sConnStr = "Data Source=" & vsServer & ";" &
                                "server=" & vsServer & ";" &
                                "Initial Catalog=" & vsDBName & ";" &
                                "User ID=" & vsUserID & ";" &
                                "Password=" & vsPass & ";" &
                                "Encrypt=yes; TrustServerCertificate=no"
                Else
                    sConnStr = "Data Source=" & vsServer & ";" &
                                "server=" & vsServer & ";" &
                                "Initial Catalog=" & vsDBName & ";" &
                                "User ID=" & vsUserID & ";" &
                                "Password=" & vsPass
                End If

                'Let's try to establish a DB connection
                voConn = New SqlClient.SqlConnection(sConnStr)
                ' The connection is opened before the schema name is checked, so bad server or
                ' credentials are reported ahead of a bad schema name.
                voConn.Open()

                'We need to add the DB Path into the SQL command
                If Not String.IsNullOrWhiteSpace(vsDBPath) AndAlso Not vsDBPath.EndsWith(".") Then
                    ' For example, "dbo" becomes "dbo.", giving "dbo.ID_APPLICATION". A blank
                    ' schema leaves the table name unqualified.
                    vsDBPath &= "."
                End If

                'Only plain identifier characters are allowed in the schema path
                If Not Regex.IsMatch(If(vsDBPath, ""), "^[A-Za-z0-9_.\[\]]*$") Then
                    ' The schema text goes into the SQL without parameters, so only letters,
                    ' digits, '_', '.', '[' and ']' may pass. An empty value matches.
                    Throw New ArgumentException("Invalid database schema name")
                End If

                'Let's try to read the datareader
                oCmd = New SqlClient.SqlCommand("SELECT COUNT(*) FROM " & vsDBPath & "ID_APPLICATION", voConn)

                Try
                    ' The reader is closed unread. Running the count only proves that the login,
                    ' the database and the ID_APPLICATION table are reachable; any SQL error lands
                    ' in the catch below.
                    oRd = oCmd.ExecuteReader
                    oRd.Close()
                Finally
                    If oCmd IsNot Nothing Then
                        oCmd.Dispose()
                    End If
                End Try

                'If we have received no errors until this moment, probably the connection have been  successfully established
                If voConn.State <> ConnectionState.Open Then
                    'Well... it seems that something weird happened
                    sMsgErr = "EstablishDBConnection - Database connection attempt failed. Connection is not open"
                    ' When True is returned, the caller always gets a connection that is Open.
                    voConn = Nothing
                    bReturn = False
                End If

            Else
                'An incomplete information was provided, so, no connection will be established
                sMsgErr = "Can't connect to the database: one or more required connection settings are missing"
                voConn = Nothing
                bReturn = False
            End If

        Catch ex As Exception
            sMsgErr = "EstablishDBConnection - Error trying to open the Database connection." & vbCrLf &
                      "PLEASE VERIFY THE DATABASE SETTINGS FOR THE CURRENT INSTANCE." & vbCrLf &
                      "ERROR DETAILS: " & ex.Message
            If voConn IsNot Nothing Then
                voConn.Dispose()
            End If
            voConn = Nothing
            bReturn = False
        End Try

        Return bReturn

    End Function

End Class

''' <summary>
''' Defaults are empty strings, so an instance that was never filled in is rejected by the blank
''' check before any login is tried. Encryption is off unless set.
''' </summary>
Public Class DatabaseConnectionSettings

    Public Property DBUserName As String
    Public Property DBUserPass As String
    Public Property DBServer As String
    Public Property DBSchemaName As String
    Public Property DBName As String
    Public Property DBConnectionEncryption As Boolean

    Public Sub New()
        DBUserName = ""
        DBUserPass = ""
        DBServer = ""
        DBName = ""
        DBSchemaName = ""
        DBConnectionEncryption = False
    End Sub

End Class
End Namespace
