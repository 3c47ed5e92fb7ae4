Imports System.Data.Common
Imports System.Data.SqlClient
Imports Org.Veltarix.Ixletec.DatabaseConnection

''' <summary>
''' A database's settings as Ixletec.ini keeps them, and a connection to it. Connect opens it
''' through the Utils part's DatabaseConnectionManager (SQL Server), ExecuteReader runs a query on it.
''' </summary>
Public Class DBConnect

    Public Enum DatabaseBrand As Integer
        SQLServer = 1
    End Enum

    ''' <summary>"Y" for an encrypted connection, "N" for a plain one.</summary>
    Public Property Encryption As String
    ''' <summary>ODBC data source name.</summary>
    Public Property DBSource As String
    Public Property DBServer As String
    ''' <summary>Database name.</summary>
    Public Property DBID As String
    Public Property DBUserID As String
    Public Property DBUserPass As String
    Public Property DBBrand As DatabaseBrand
    ''' <summary>Schema prefix put before table names (e.g. "dbo."); empty leaves them unqualified.</summary>
    Public Property DBPath As String = ""

    Private moConn As SqlConnection

    ''' <summary>Opens the connection; False when it cannot be opened and proved.</summary>
    Public Function Connect() As Boolean
        Dim sMsgErr As String = ""
        Return DatabaseConnectionManager.EstablishDBConnection(DBServer, DBID, DBUserID, DBUserPass, Encryption = "Y", DBPath, moConn, sMsgErr)
    End Function

    Public Function ExecuteReader(ByVal vsSQL As String) As DbDataReader
        Using oCmd As New SqlCommand(vsSQL, moConn)
            Return oCmd.ExecuteReader()
        End Using
    End Function

End Class
