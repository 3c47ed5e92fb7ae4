' Creates an ODBC data source for the Ixletec database from the settings in the Ixletec.ini file
' that sits beside the executable. On load, the form checks for that file and lists the installed
' SQL ODBC drivers from the registry in a combo box. It then counts down ten seconds to start, or
' sixty seconds to close. A run reads the ini values into moDB, writes DSN registry entries, has
' moODBCDSN create the DSN with the chosen driver, and then tests a connection through it.
' Progress goes to the status box, paced by UpdateStatus and Pause, and every call to Start ends
' with a sixty-second countdown that closes the form.
Imports System.Data
Imports Microsoft.Win32
Imports System.Text
Imports System.Data.Common
Imports System.Runtime.InteropServices
Imports System.IO

Public Class Main

    ''' <summary>
    ''' Filled by ReadINI from Ixletec.ini. Later steps read its server, database, encryption flag,
    ''' DSN name and credentials.
    ''' </summary>
    Private moDB As New DBConnect
    Private moDBFTS As New DBConnect
    Private moNewDB As New DBConnect
    Private moStatus As New StatusBar
    Private moLocation As Location
    Private moLogger As New Logger
    Private msLibrarySymbol As String
    Private msIxletecRoot As String
    Private msIxletecIniPath As String
    Private msBackupIxletecIniPath As String
    Private msBackupIxletecIni As String = "Ixletec.migrate"
    Private mbIxletecExists As Boolean = False
    ''' <summary>
    ''' Describes the DSN to create. InitApp sets its description and type, and
    ''' StartIxletecMigration copies the ini values and the selected driver name into it before
    ''' calling its CreateODBCDSN.
    ''' </summary>
    Private moODBCDSN As New IxletecRequestFlow.DSN
    ''' <summary>
    ''' Built once in Main_Load by Build_ODBC_Driver_List. It is the combo box's data source and the
    ''' lookup table that Select_ODBC_Driver uses to turn a driver name into a driver file path.
    ''' </summary>
    Private DT_ODBC_Driver_List As New DataTable
    Const vbAPINull As Int32 = 0 ' Null Long pointer

    Public Structure DB_SETTINGS
        Dim sDBUserName As String
        Dim sDBUserPass As String
        Dim sODBCName As String
        Dim sDBServer As String
        Dim sDBID As String
    End Structure

    Public Enum DSN_TYPE As Integer
        ODBC_USER_DSN = &H1
        ODBC_SYS_DSN = &H4
    End Enum
    ''' <summary>
    ''' Win32 imports from the ODBC installer library. VBByRefStr marshals the VB strings by
    ''' reference, as the native signature expects.
    ''' </summary>
    Private Declare Function SQLConfigDataSource Lib "ODBCCP32.DLL" (ByVal hwndParent As Integer, _
                                                                    ByVal fRequest As Integer, _
                                                                    <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpszDriver As String, _
                                                                    <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpszAttributes As String) As Integer
    Private Declare Function SQLInstallerError Lib "ODBCCP32.DLL" (ByVal iError As Integer, _
                                                                  ByRef pfErrorCode As Integer, _
                                                                  ByVal lpszErrorMsg As StringBuilder, _
                                                                  ByVal cbErrorMsgMax As Integer, _
                                                                  ByRef pcbErrorMsg As Integer) As Integer
    Private msEncryption As String
    Private moDBSettings As DB_SETTINGS

    ''' <summary>
    ''' Runs once from the button or from the start countdown. The Finally block always starts the
    ''' sixty-second shutdown countdown, even after Exit Sub or an exception, so each attempt ends
    ''' with the form closing.
    ''' </summary>
    Private Sub Start() Handles btnStart.Click
        Try
            ' Disabling the button comes first because Pause and UpdateStatus pump messages with
            ' DoEvents. A second click, or TimesStart_up firing during the run, would otherwise
            ' start the sequence again.
            btnStart.Enabled = False
            CMB_Driver.Enabled = False
            If mbIxletecExists Then
                If Not StartIxletecMigration() Then
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            UpdateStatus("Error occured. Please see log file for more details : " & ex.Message)
            moLogger.WriteToLog(ex.Message, ex.StackTrace)
        Finally
            CountToShutdownDown(60)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the whole sequence: read Ixletec.ini, write the DSN, test it. Each Exit Function and the
    ''' Catch return the Boolean default, False, so only the final step reports True.
    ''' </summary>
    Private Function StartIxletecMigration() As Boolean
        Try
            CMB_Driver.Enabled = False
            UpdateStatus("Reading existing Database vaules from the ixletec.ini file ...")
            If (ReadINI()) Then
                UpdateStatus("Reading Ixletec.ini was Successful.")
            Else
                UpdateStatus("Error reading ixletec.ini file. Please see log file for more details.")
                MessageBox.Show("Error reading ixletec.ini file. Please see log file for more details.", _
                "Ixletec ODBC Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Function
            End If
            Pause(1000)

            ' ReadINI has already normalised Encryption to "Y" or "N", so lowering the case only
            ' guards the comparison.
            If moDB.Encryption.ToLower = "y" Then
                UpdateStatus("Use Secure Database Connection: Yes")
            Else
                UpdateStatus("Use Secure Database Connection: No")
            End If
            Pause(2000)

            UpdateStatus("Creating Ixletec ODBC DSN entry ...")
            ' The DSN name, server, database and encryption flag come from Ixletec.ini. The driver
            ' is whatever name is currently selected in the combo box.
            moODBCDSN.DSN = moDB.DBSource
            moODBCDSN.SERVER = moDB.DBServer
            moODBCDSN.DATABASE = moDB.DBID
            moODBCDSN.Encryption = moDB.Encryption
            moODBCDSN.Driver = CMB_Driver.Text

            ' The local CreateODBCDSN writes the DSN keys directly into the registry. Its Boolean
            ' result only goes to debug output; the next step's result decides whether the run
            ' continues.
            Debug.Print(CreateODBCDSN())

            If moODBCDSN.CreateODBCDSN() Then
                UpdateStatus("Creating new ixletec ODBC DSN entry was Successful.")
            Else
                UpdateStatus("Error creating new ODBC DSN entry. Please contact support.")
                MessageBox.Show("Error creating new ODBC DSN entry. Please contact support.", _
                         "Ixletec ODBC Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Function
            End If
            Pause(1000)

            UpdateStatus("Testing new ODBC DSN connection ...")
            ' The run counts as successful only when an ODBC connection through the new DSN name
            ' actually opens.
            If TestDSNConnection() Then
                UpdateStatus("Testing new Ixletec ODBC DSN connection was Successful.")
            Else
                UpdateStatus("Error testing new ODBC DSN connection failed. Please contact support.")
                MessageBox.Show("Error testing new ODBC DSN connection. Please contact support.", _
                "Ixletec ODBC Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Function
            End If
            Pause(1000)

            MessageBox.Show("Ixletec ODBC creation was Successful.", _
            "Ixletec ODBC", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return True

        Catch ex As Exception
            moLogger.WriteToLog(ex.Message, ex.StackTrace)
            UpdateStatus("Error occured. Please see log file for more details : " & ex.Message)
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Finds the row whose Driver_Name matches the combo text and returns a driver file path for
    ''' the given registry key name. On a 64-bit OS, a key under HKEY_CURRENT_USER or WOW6432Node
    ''' gets the WOW6432 path, and any other key gets the core path. With no match, or with
    ''' duplicate matches, it returns Nothing.
    ''' </summary>
    Public Function Select_ODBC_Driver(ByVal REG_node As String) As String
        Dim ODBC_Driver_PATH As String = Nothing
        Dim rows() As DataRow = Nothing
        rows = DT_ODBC_Driver_List.Select("Driver_Name = '" & CMB_Driver.Text & "'")
        If rows.Count = 1 Then
            ' For example, on a 64-bit OS "HKEY_LOCAL_MACHINE\SOFTWARE\WOW6432Node\ODBC\ODBC.INI"
            ' selects WOW6432_Driver_Path, while "HKEY_LOCAL_MACHINE\SOFTWARE\ODBC\ODBC.INI"
            ' selects Core_Driver_Path.
            If (REG_node.Contains("HKEY_CURRENT_USER") Or REG_node.Contains("WOW6432Node")) And Environment.Is64BitOperatingSystem Then
                ODBC_Driver_PATH = rows(0).Item("WOW6432_Driver_Path")
            Else
                ODBC_Driver_PATH = rows(0).Item("Core_Driver_Path")
            End If
        End If
        Return ODBC_Driver_PATH
    End Function

    ''' <summary>
    ''' Lists the ODBC drivers whose name contains "sql" in any letter case, together with the
    ''' Driver file path from each driver's subkey. Returns Nothing when no such driver exists, so
    ''' callers must check for Nothing before counting rows.
    ''' </summary>
    Public Function Build_ODBC_Driver_List() As DataTable
        Dim DT As New DataTable
        DT.Columns.Add("Driver_Name", GetType(String))
        DT.Columns.Add("Core_Driver_Path", GetType(String))
        DT.Columns.Add("WOW6432_Driver_Path", GetType(String))

        Dim REG_key As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\ODBC\ODBCINST.INI\")
        Dim item As String

        For Each item In REG_key.GetSubKeyNames()
            Dim Driver_Name As String = Nothing
            Dim Driver_Path As String = Nothing
            If item.ToLower.Contains("sql") Then
                Driver_Name = item
                Using REG_subkey As RegistryKey = REG_key.OpenSubKey(item)
                    Driver_Path = REG_subkey.GetValue("Driver")
                End Using
            Else
                Continue For
            End If
            'Leave Value of Cell blank since not all ODBC are 64Bits. 
            DT.Rows.Add(Driver_Name, Driver_Path, Nothing)
        Next
        REG_key.Close()

        ' On a 64-bit OS, a driver is kept only if the same name also appears under WOW6432Node.
        ' For example, a driver registered only under SOFTWARE\ODBC keeps a null WOW6432 path and
        ' is removed below, while one registered in both places keeps both paths.
        If Environment.Is64BitOperatingSystem Then
            Dim REG_KEY_64 As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\WOW6432Node\ODBC\ODBCINST.INI")
            Dim item_64 As String
            Dim Rows_64() As DataRow

            For Each item_64 In REG_KEY_64.GetSubKeyNames()
                Dim Driver_Name As String = Nothing
                Dim Driver_Path As String = Nothing
                If item_64.ToLower.Contains("sql") Then
                    Driver_Name = item_64
                    Using REG_subkey_64 As RegistryKey = REG_KEY_64.OpenSubKey(item_64)
                        Driver_Path = REG_subkey_64.GetValue("Driver")
                    End Using
                Else
                    Continue For
                End If
                Rows_64 = Nothing
                Rows_64 = DT.Select("Driver_Name = '" & Driver_Name & "'")
                ' A WOW6432Node driver with no matching name from the first pass is skipped, so it
                ' never adds a row of its own.
                If Rows_64.Count = 1 Then
                    Rows_64(0).Item("WOW6432_Driver_Path") = Driver_Path
                Else
                    Continue For
                End If
            Next
            REG_KEY_64.Close()

            Dim rows_extract() As DataRow = Nothing
            rows_extract = DT.Select("WOW6432_Driver_Path is null")

            For Each row In rows_extract.ToList()
                DT.Rows.Remove(row)
            Next

        End If

        If DT.Rows.Count > 0 Then
            Dim dview As New DataView(DT)
            ' Sorting by name in descending order sets the combo box order, so its first entry,
            ' which is the default selection, is the last name alphabetically.
            dview.Sort = "Driver_Name DESC"
            DT = dview.ToTable
        Else
            DT = Nothing
        End If
        Return DT
    End Function

    ''' <summary>
    ''' Writes the DSN into HKLM and HKCU ODBC.INI, and also into HKLM WOW6432Node on a 64-bit OS.
    ''' Each entry gets a subkey named after the DSN, and each "Odbc Data Sources" list gets a
    ''' name-to-driver entry. Any exception, such as one from missing write access to HKLM, is
    ''' logged and makes the method return False.
    ''' </summary>
    Public Function CreateODBCDSN() As Boolean

        Dim sEncryptKey As String = "Encrypt"
        Dim sDriverKey As String = "Driver"
        Dim sDBNameKey As String = "Database"
        Dim sDSNDescriptionKey As String = "Description"
        Dim sServerKey As String = "Server"
        Dim bReturn As Boolean = False

        Dim regOdbcList As New List(Of RegistryKey)
        Dim regDsnList As New List(Of RegistryKey)

        Try

            Dim regLocalMachine_Odbc_ini As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\ODBC\ODBC.INI")
            Dim regCurrentUser_Odbc_ini As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\ODBC\ODBC.INI")
            regOdbcList.Add(regLocalMachine_Odbc_ini)
            regOdbcList.Add(regCurrentUser_Odbc_ini)

            Dim regLocalMachine_Dsn_List As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\ODBC\ODBC.INI\Odbc Data Sources")
            Dim regCurrentUser_Dsn_List As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\ODBC\ODBC.INI\Odbc Data Sources")
            regDsnList.Add(regLocalMachine_Dsn_List)
            regDsnList.Add(regCurrentUser_Dsn_List)

            If System.Environment.Is64BitOperatingSystem Then
                Dim regLocalMachine_Wow6432Node As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\WOW6432Node\ODBC\ODBC.INI")
                regOdbcList.Add(regLocalMachine_Wow6432Node)

                Dim regLocalMachineWow6432Node_Dsn_List As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\WOW6432Node\ODBC\ODBC.INI\Odbc Data Sources")
                regDsnList.Add(regLocalMachineWow6432Node_Dsn_List)
            End If

            For Each OdbcINIKeyValue As Microsoft.Win32.RegistryKey In regOdbcList

                ' CreateSubKey opens the DSN subkey if it already exists, so running again
                ' overwrites the values instead of failing.
                Dim regDSN As RegistryKey = OdbcINIKeyValue.CreateSubKey(moODBCDSN.DSN) ' Create Key for the new DSN
                Dim ODBC_DRIVER_PATH As String = Nothing
                ' The key's own name decides which driver path is used, so each registry view
                ' points at the driver file that matches it.
                ODBC_DRIVER_PATH = Select_ODBC_Driver(OdbcINIKeyValue.ToString)
                ' Server, database and encryption come from moDB as read from Ixletec.ini. Only the
                ' DSN name and description come from moODBCDSN.
                regDSN.SetValue(sEncryptKey, moDB.Encryption)
                ' If the combo text matched no driver row, the path is Nothing and SetValue
                ' throws. That ends the method with False, possibly after some keys have already
                ' been written.
                regDSN.SetValue(sDriverKey, ODBC_DRIVER_PATH)
                regDSN.SetValue(sDBNameKey, moDB.DBID)
                regDSN.SetValue(sDSNDescriptionKey, moODBCDSN.Description)
                regDSN.SetValue(sServerKey, moDB.DBServer)
                regDSN.Close()
                OdbcINIKeyValue.Close()

            Next

            For Each odbcDsnKeyValue As Microsoft.Win32.RegistryKey In regDsnList
                'set the dsn and driver name
                With odbcDsnKeyValue
                    ' Each data-source list maps the DSN name to the driver's display name, not to
                    ' its file path.
                    .SetValue(moODBCDSN.DSN, moODBCDSN.Driver)
                    .Flush()
                    .Close()
                    .Dispose()
                End With
            Next

            regOdbcList.Clear()
            regDsnList.Clear()
            bReturn = True
        Catch ex As Exception
            bReturn = False
            moLogger.WriteToLog(ex.Message, ex.StackTrace)

        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Opening the connection is the whole test. The DSN resolves server and database from the
    ''' registry, and the user ID and password come from Ixletec.ini. Any failure is logged and
    ''' shown, and the method returns the Boolean default, False.
    ''' </summary>
    Private Function TestDSNConnection() As Boolean

        Try
            Dim sSQL As String
            Dim cn As System.Data.Odbc.OdbcConnection
            cn = New System.Data.Odbc.OdbcConnection("DSN=" & moDB.DBSource & ";UID=" & moDB.DBUserID & ";PWD=" & moDB.DBUserPass & ";")

            sSQL = "select * from id_deliv_method"
            Dim cmd As System.Data.Odbc.OdbcCommand = New System.Data.Odbc.OdbcCommand(sSQL, cn)
            cn.Open()
            cn.Close()

            Return True

        Catch ex As Exception
            UpdateStatus("Error occured. Please see log file for more details :  " & ex.Message)
            moLogger.WriteToLog(ex.Message, ex.StackTrace)
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Busy-waits for the given number of milliseconds while pumping window messages, so the form
    ''' keeps repainting and timers keep ticking. For example, Pause(1000) loops about a thousand
    ''' times, sleeping one millisecond each time, until the clock passes the deadline.
    ''' </summary>
    Public Sub Pause(ByVal viDuration As Integer)
        Dim doneTime As DateTime
        doneTime = Now.AddMilliseconds(viDuration)
        Do
            Application.DoEvents()
            System.Threading.Thread.Sleep(1)
        Loop Until Now > doneTime
    End Sub

    ''' <summary>
    ''' Appends the message after a blank line by default, or replaces the whole text when lbAppend
    ''' is False. Each call also waits one second, so every status line adds at least that much to a
    ''' run.
    ''' </summary>
    Private Sub UpdateStatus(ByVal vsText As String, Optional ByVal lbAppend As Boolean = True)
        If lbAppend Then
            If txtStatus.TextLength = 0 Then
                txtStatus.AppendText(vsText)
            Else
                txtStatus.AppendText(vbNewLine & vbNewLine & vsText)
                txtStatus.ScrollToCaret()
            End If

        Else
            txtStatus.Text = vsText
        End If
        Pause(1000)
    End Sub

    Private Sub SetupForm()

        moStatus.AddStatusBarToForm(Me, Nothing, True)

        Dim loForm As Main = Me

        Dim liState As Integer
        Dim llLeft As Long
        Dim llTop As Long
        Dim llWidth As Long
        Dim llHeight As Long
        Dim lbResult As Boolean

        ' When TB_GetFormInformation reports True, the bounds it returns are applied to the form;
        ' otherwise TB_CenterForm is called instead.
        lbResult = TB_GetFormInformation(loForm, liState, llLeft, llTop, llWidth, llHeight, Nothing, Nothing)

        If lbResult Then
            Me.SetBounds(llLeft, llTop, llWidth, llHeight)
        Else
            TB_CenterForm(Me, 0, 0, False, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' All paths are relative to the executable's folder. The presence of Ixletec.ini there decides
    ''' whether the migration runs at all.
    ''' </summary>
    Private Sub InitApp()
        Dim [lib] As String = ""
        moLogger.LogFileName = Application.ProductName & ".log"
        moLogger.LogPathName = Application.StartupPath & "\Logs\"
        Me.msIxletecRoot = Application.StartupPath & "\"
        Me.msIxletecIniPath = msIxletecRoot & "Ixletec.ini"
        ' CreateODBCDSN writes this description into the DSN, and moODBCDSN uses both the
        ' description and the type.
        moODBCDSN.Description = "Ixletec Hosted Client"
        moODBCDSN.DSNType = IxletecRequestFlow.DSN.DSN_TYPE.TYPE_USER
        SetupForm()

        If System.IO.File.Exists(Me.msIxletecIniPath) Then
            mbIxletecExists = True
        End If

    End Sub

    Private Sub CountShut_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        moStatus.Status(sender.Seconds & " seconds left to closing utility.", False, False)
    End Sub

    Private Sub CountStart_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        moStatus.Status(sender.Seconds & " seconds to Start.", False, False)
    End Sub

    ''' <summary>
    ''' Raised when the shutdown countdown ends, and closes the form whatever state the run is in.
    ''' </summary>
    Private Sub TimesShut_up(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' The enabled check stops the automatic start when the user has already clicked Start, because
    ''' Start disables the button.
    ''' </summary>
    Private Sub TimesStart_up(ByVal sender As Object, ByVal e As System.EventArgs)
        If btnStart.Enabled Then
            Start()
        End If
    End Sub

    Private Sub CountToShutdownDown(ByVal viTime As Integer)
        Dim cd As New CountDown(viTime, 0)
        AddHandler cd.Tick, AddressOf CountShut_Tick
        AddHandler cd.TimesOut, AddressOf TimesShut_up
        cd.Start()
    End Sub

    Private Sub CountToStart(ByVal viTime As Integer)
        Dim cd As New CountDown(viTime, 0)
        AddHandler cd.Tick, AddressOf CountStart_Tick
        AddHandler cd.TimesOut, AddressOf TimesStart_up
        cd.Start()
    End Sub

    ''' <summary>
    ''' The start countdown begins before the driver list is loaded. The one-second pauses inside
    ''' UpdateStatus come first, so the combo box is normally filled before Start reads its text. If
    ''' no SQL driver is found, the form closes at once.
    ''' </summary>
    Private Sub Main_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        InitApp()
        If mbIxletecExists Then
            UpdateStatus("Ixletec product was detected. This utility will Create the Ixletec ODBC entry. The process will start in few seconds ... ")
            Pause(2000)
            CountToStart(10)
        Else
            UpdateStatus("No Ixletec product was detected. Please verify that you are runing this utility from the ixletec Root folder, or contact support for more details. This utility will now abbort... ")
            btnStart.Enabled = False
            CountToShutdownDown(60)
        End If

        DT_ODBC_Driver_List = Build_ODBC_Driver_List()

        If DT_ODBC_Driver_List IsNot Nothing AndAlso DT_ODBC_Driver_List.Rows.Count > 0 Then
            CMB_Driver.DataSource = DT_ODBC_Driver_List
            CMB_Driver.DisplayMember = "Driver_Name"

        Else
            MsgBox("There are no SQL ODBC driver currently installed on this workstation")
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Fills moDB from the "System Settings" section of Ixletec.ini, decrypting the stored password
    ''' with the serial number read from the same section. Returns False when the file is missing or
    ''' any read or conversion throws, since the Catch falls through to the Boolean default.
    ''' </summary>
    Private Function ReadINI() As Boolean
        Dim sSection As String = ""
        Dim sEncryption As String = ""

        Dim oIni As New IniFile

        Dim oRjfAES As New IxletecRequestFlow.AES
        Dim sSerial As String = ""
        Dim sIxletecIni As String
        Try
            sIxletecIni = Me.msIxletecIniPath
            sSection = "System Settings"

            If Not File.Exists(sIxletecIni) Then
                moLogger.WriteToLog("Ixletec.ini was not found: " & sIxletecIni, "")
                Return False
            End If
            sSerial = oIni.GetString(sSection, "SerialNumber", sIxletecIni)
            moDB.DBSource = oIni.GetString(sSection, "ODBCDataSource", sIxletecIni)
            moDB.DBServer = oIni.GetString(sSection, "DatabaseServer", sIxletecIni)
            moDB.DBID = oIni.GetString(sSection, "SqlDatabaseID", sIxletecIni)
            moDB.DBUserID = oIni.GetString(sSection, "SqlUserID", sIxletecIni)
            moDB.DBUserPass = oRjfAES.CheckAndDecryptPassword(oIni.GetString(sSection, "SqlUserPassword", sIxletecIni), sSerial)
            ' DatabaseBrand is converted to the enum through CType. A value that doesn't convert
            ' throws, and ReadINI then returns False.
            moDB.DBBrand = CType(oIni.GetString(sSection, "DatabaseBrand", sIxletecIni), DBConnect.DatabaseBrand)

            sEncryption = oIni.GetString(sSection, "TurnEncryptionOn", sIxletecIni)

            ' Only an exact uppercase "Y" turns encryption on. For example, "y", "Yes" or an empty
            ' value all become "N".
            moDB.Encryption = IIf(sEncryption = "Y", "Y", "N")

            Return True
        Catch ex As Exception
            moLogger.WriteToLog(ex.Message, ex.StackTrace)
        End Try

    End Function

    ''' <summary>
    ''' Writes the values held in moDBSettings under keys prefixed with NEW_, so the existing
    ''' connection keys in Ixletec.ini are left untouched. No password is written. Returns False if
    ''' the file is missing or a write throws.
    ''' </summary>
    Private Function WriteINI() As Boolean
        Dim sSection As String = ""
        Dim Spacer As String = "'"

        Dim oIni As New IniFile
        Dim sIxletecIni As String

        Try
            sIxletecIni = Me.msIxletecIniPath
            sSection = "System Settings"

            If Not File.Exists(sIxletecIni) Then
                moLogger.WriteToLog("Ixletec.ini was not found: " & sIxletecIni, "")
                Return False
            End If

            oIni.WriteString(sSection, "NEW_ODBCDataSource", moDBSettings.sODBCName, sIxletecIni)
            oIni.WriteString(sSection, "NEW_DatabaseServer", moDBSettings.sDBServer, sIxletecIni)
            oIni.WriteString(sSection, "NEW_SqlDatabaseID", moDBSettings.sDBID, sIxletecIni)
            oIni.WriteString(sSection, "NEW_SqlUserID", moDBSettings.sDBUserName, sIxletecIni)

            Return True
        Catch ex As Exception
            moLogger.WriteToLog(ex.Message, ex.StackTrace)
        End Try

    End Function 'WriteINI

    ''' <summary>
    ''' Connects with the given DBConnect and reads LIBRARY_SYMBOL for library ID 9999999 into
    ''' msLibrarySymbol. When no row comes back, the field keeps its previous value and the method
    ''' still returns True. Failure to connect, or an exception, returns False.
    ''' </summary>
    Private Function FetchLibrarySymbol(ByRef voDatabase As DBConnect) As Boolean

        Dim lsSQL As String
        Dim loRdr As DbDataReader
        Try
            'Read data from current database
            If Not voDatabase.Connect() Then
                Return False
            End If

            ' DBPath is put directly in front of the table name, so it must already include any
            ' separator it needs.
            lsSQL = "SELECT LIBRARY_SYMBOL FROM " _
                  & voDatabase.DBPath _
                  & "ID_LIBRARY  WHERE LIBRARY_ID = '9999999' "

            loRdr = voDatabase.ExecuteReader(lsSQL)

            If loRdr.Read Then
                msLibrarySymbol = loRdr.Item("LIBRARY_SYMBOL")
            End If

            loRdr.Close()


            Return True
        Catch ex As Exception
            moLogger.WriteToLog(ex.Message, ex.StackTrace)
        End Try
    End Function

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub txtStatus_TextChanged(sender As Object, e As EventArgs) Handles txtStatus.TextChanged

    End Sub
End Class
