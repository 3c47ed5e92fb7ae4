Imports Microsoft.Win32

''' <summary>
''' An ODBC data source name as Windows' ODBC keeps it in the registry. CreateODBCDSN writes it
''' under HKEY_CURRENT_USER (TYPE_USER) or HKEY_LOCAL_MACHINE (TYPE_SYSTEM):
''' SOFTWARE\ODBC\ODBC.INI\&lt;DSN&gt; holds Driver (the driver's file, from
''' HKLM SOFTWARE\ODBC\ODBCINST.INI\&lt;Driver&gt;), Server, Database, Encrypt and Description, and
''' SOFTWARE\ODBC\ODBC.INI\ODBC Data Sources lists &lt;DSN&gt; = &lt;Driver&gt;.
''' </summary>
Public Class DSN

    Public Enum DSN_TYPE As Integer
        TYPE_USER = 1
        TYPE_SYSTEM = 2
    End Enum

    Public Property DSN As String
    Public Property SERVER As String
    Public Property DATABASE As String
    ''' <summary>"Y" asks for an encrypted connection; it is written as Encrypt = Yes, anything else as No.</summary>
    Public Property Encryption As String
    ''' <summary>Name of an installed ODBC driver, as listed under ODBCINST.INI.</summary>
    Public Property Driver As String
    Public Property Description As String
    Public Property DSNType As DSN_TYPE = DSN_TYPE.TYPE_USER

    ''' <summary>
    ''' Writes the DSN into the registry. Returns False when the driver is not installed or a
    ''' registry write fails.
    ''' </summary>
    Public Function CreateODBCDSN() As Boolean
        Dim oRoot As RegistryKey = If(DSNType = DSN_TYPE.TYPE_USER, Registry.CurrentUser, Registry.LocalMachine)
        Dim sDriverPath As String

        Try
            Using oDriver As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\ODBC\ODBCINST.INI\" & Driver)
                If oDriver Is Nothing OrElse String.IsNullOrEmpty(DSN) Then Return False
                sDriverPath = CStr(oDriver.GetValue("Driver"))
            End Using

            Using oDSN As RegistryKey = oRoot.CreateSubKey("SOFTWARE\ODBC\ODBC.INI\" & DSN)
                oDSN.SetValue("Driver", sDriverPath)
                oDSN.SetValue("Server", SERVER)
                oDSN.SetValue("Database", DATABASE)
                oDSN.SetValue("Encrypt", If(Encryption = "Y", "Yes", "No"))
                oDSN.SetValue("Description", Description)
            End Using

            Using oList As RegistryKey = oRoot.CreateSubKey("SOFTWARE\ODBC\ODBC.INI\ODBC Data Sources")
                oList.SetValue(DSN, Driver)
            End Using
            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
