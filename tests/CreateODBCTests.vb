Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports CreateODBC
Imports IxletecRequestFlow = Org.Veltarix.Ixletec.RequestFlow

''' <summary>
''' The Create ODBC Utility (004). Each job test runs the real Main form under Xvfb on a thread of
''' its own (timers left by a closed form die with its thread). The program reads Ixletec.ini from
''' Application.StartupPath, which under the test runner is the runner's folder: the tests put the
''' ini there and take it away. The host's ODBC setup is 004_CreateODBC/setup-odbc.sh (needs root),
''' run once for the class with the DSN on one SQL Server stand-in (unixODBC keeps odbc.ini cached).
''' </summary>
Public Class CreateODBCTests
    Implements IClassFixture(Of CreateODBCTests.Host)

    ''' <summary>
    ''' Class fixture, built once for all tests in the class. It starts one SqlServerStandIn and
    ''' runs the setup script with the DSN name, loopback address, that server's port and database
    ''' name. Every job test therefore reaches the same server. Dispose stops it after the last
    ''' test.
    ''' </summary>
    Public NotInheritable Class Host
        Implements IDisposable
        Public ReadOnly Server As New SqlServerStandIn()
        Public Sub New()
            SetUpHost("IxletecDSN", "127.0.0.1", Server.Port.ToString(), SqlServerStandIn.DatabaseName)
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            Server.Dispose()
        End Sub
    End Class

    Private Shared ReadOnly msRoot As String = Application.StartupPath
    Private Shared ReadOnly msIni As String = Path.Combine(msRoot, "Ixletec.ini")
    ''' <summary>
    ''' The program's source folder, four levels above the test output folder. It holds
    ''' setup-odbc.sh and the sample Ixletec.ini.
    ''' </summary>
    Private Shared ReadOnly msSource As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../004_CreateODBC"))
    ''' <summary>
    ''' Read once. The tests derive variants from this text by replacing a line or a value.
    ''' </summary>
    Private Shared ReadOnly msSample As String = File.ReadAllText(Path.Combine(msSource, "Ixletec.ini"))

    ''' <summary>
    ''' Filled on the form's thread by Poll and the FormClosing handler, and read by the test thread
    ''' only after the thread has ended.
    ''' </summary>
    Private Class RunResult
        Public Status As String = ""
        ''' <summary>
        ''' Each new status-bar text in the order it appeared. A text equal to the last entry is not
        ''' added again.
        ''' </summary>
        Public Bar As New List(Of String)
        Public Boxes As New List(Of String)
        Public Drivers As New List(Of String)
        Public StartEnabled As Boolean
        ''' <summary>
        ''' True only when Application.Run returned before the timeout. The worker sets it True
        ''' either way, and RunMain sets it back to False after a forced close.
        ''' </summary>
        Public Closed As Boolean
    End Class

    ''' <summary>Runs the setup script: drivers into the registry, and the DSN when given.</summary>
    Private Shared Sub SetUpHost(ParamArray vaDsn() As String)
        ' The script path is quoted so that spaces in it survive. Called with no arguments, it
        ' only re-registers the drivers. A non-zero exit fails the calling test at once.
        Dim oProc As Process = Process.Start(New ProcessStartInfo("bash", """" & Path.Combine(msSource, "setup-odbc.sh") & """ " & String.Join(" ", vaDsn)) With {.UseShellExecute = False})
        oProc.WaitForExit()
        Assert.Equal(0, oProc.ExitCode)
    End Sub

    ''' <summary>
    ''' Starts Main with vsIni as Ixletec.ini (Nothing: none) and runs it until it closes, voStop
    ''' says so, or viSeconds pass. Message boxes are closed and kept as "caption|text".
    ''' </summary>
    Private Shared Function RunMain(ByVal vsIni As String, ByVal viSeconds As Integer, Optional ByVal voStop As Func(Of RunResult, Boolean) = Nothing) As RunResult
        ' Clearing Logs first means LogText reads only this run's log.
        If vsIni Is Nothing Then File.Delete(msIni) Else File.WriteAllText(msIni, vsIni)
        If Directory.Exists(Path.Combine(msRoot, "Logs")) Then Directory.Delete(Path.Combine(msRoot, "Logs"), True)
        Dim oRes As New RunResult
        Dim oForm As Main = Nothing
        ' The form is created, polled and run entirely on a new STA thread. Its timers and message
        ' boxes therefore belong to that thread's message loop and end with it.
        Dim oThread As New Thread(New ThreadStart(
            Sub()
                oForm = New Main
                ' A WinForms timer ticks on the form's own thread every 200 ms, so Poll can read
                ' the controls without Invoke.
                Dim oPoll As New System.Windows.Forms.Timer With {.Interval = 200}
                AddHandler oPoll.Tick, Sub() Poll(oForm, oRes, voStop)
                ' The final status is copied while closing, because the controls are gone after
                ' Application.Run returns.
                AddHandler oForm.FormClosing, Sub() oRes.Status = oForm.Controls("txtStatus").Text
                oPoll.Start()
                Application.Run(oForm)
                oRes.Closed = True
            End Sub))
        oThread.SetApartmentState(ApartmentState.STA)
        oThread.Start()
        ' On timeout, Close is queued onto the form's thread with BeginInvoke, and the test waits
        ' for the loop to end.
        If Not oThread.Join(viSeconds * 1000) Then
            oForm.BeginInvoke(New MethodInvoker(AddressOf oForm.Close))
            oThread.Join()
            oRes.Closed = False
        End If
        ' The ini is removed whether the run ended by itself or was closed.
        File.Delete(msIni)
        Return oRes
    End Function

    Private Shared Sub Poll(ByVal voForm As Main, ByVal voRes As RunResult, ByVal voStop As Func(Of RunResult, Boolean))
        ' OpenForms is copied to a list first, because closing a box changes the collection during
        ' the loop. Boxes are recognised by the type name MessageBoxForm. Their text is read from
        ' the private msgbox_text field by reflection, so this depends on the WinForms
        ' implementation in use.
        For Each oBox As Form In Application.OpenForms.Cast(Of Form).ToList()
            If oBox.GetType().Name = "MessageBoxForm" Then
                voRes.Boxes.Add(oBox.Text & "|" & CStr(oBox.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(oBox)))
                oBox.Close()
            End If
        Next
        ' Boxes are handled before this check, so a box shown while the form closes is still
        ' recorded.
        If voForm.IsDisposed Then Exit Sub
        voRes.Status = voForm.Controls("txtStatus").Text
        voRes.StartEnabled = voForm.Controls("btnStart").Enabled
        Dim oBar As Control = voForm.Controls.OfType(Of System.Windows.Forms.StatusBar)().FirstOrDefault()
        ' Only a change of bar text is appended. A countdown therefore gives one entry per
        ' distinct value.
        If oBar IsNot Nothing AndAlso voRes.Bar.LastOrDefault() <> oBar.Text Then voRes.Bar.Add(oBar.Text)
        Dim oCmb As ComboBox = CType(voForm.Controls("CMB_Driver"), ComboBox)
        ' Replaced on every tick with the display text of each combo box item.
        voRes.Drivers = oCmb.Items.Cast(Of Object).Select(Function(o) oCmb.GetItemText(o)).ToList()
        ' Closing from the tick ends the run as soon as the condition holds, instead of at the
        ' timeout.
        If voStop IsNot Nothing AndAlso voStop(voRes) Then voForm.Close()
    End Sub

    ''' <summary>
    ''' Stop condition used by the job tests: the utility has started its closing countdown.
    ''' </summary>
    Private Shared Function Closing(ByVal voRes As RunResult) As Boolean
        Return voRes.Bar.Any(Function(s) s.EndsWith("seconds left to closing utility."))
    End Function

    ''' <summary>
    ''' Read after RunMain returns; RunMain removed the Logs folder when the run started.
    ''' </summary>
    Private Shared Function LogText() As String
        Return File.ReadAllText(Path.Combine(msRoot, "Logs", "CreateODBC.log"))
    End Function

#Region "Jobs"

    <Fact>
    Public Sub WithIxletecIniItCreatesTheDsnAndItsConnectionWorks()
        ' The user DSN is removed first (no error if absent), so the registry checks below can
        ' only pass if this run created it.
        Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\ODBC\ODBC.INI\IxletecDSN", False)
        Dim oRes As RunResult = RunMain(msSample, 90, AddressOf Closing)
        Assert.StartsWith("Ixletec product was detected.", oRes.Status)
        ' Exactly one listed driver contains freetds.
        Assert.Equal({"freetds sql server"}, oRes.Drivers.Where(Function(s) s.Contains("freetds")))
        ' The start countdown reached 1 before the job ran.
        Assert.Contains("1 seconds to Start.", oRes.Bar)
        For Each sLine As String In {"Reading Ixletec.ini was Successful.", "Use Secure Database Connection: No",
                                     "Creating new ixletec ODBC DSN entry was Successful.", "Testing new Ixletec ODBC DSN connection was Successful."}
            Assert.Contains(sLine, oRes.Status)
        Next
        Assert.Equal({"Ixletec ODBC|Ixletec ODBC creation was Successful."}, oRes.Boxes)
        Using oKey As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\ODBC\ODBC.INI\IxletecDSN")
            Assert.EndsWith("/libtdsodbc.so", CStr(oKey.GetValue("Driver")))
            ' Values are compared in the order Server, Database, Description.
            Assert.Equal({"127.0.0.1", "IXLETEC", "Ixletec Hosted Client"}, {"Server", "Database", "Description"}.Select(Function(s) CStr(oKey.GetValue(s))))
            Assert.Equal("freetds sql server", Registry.CurrentUser.OpenSubKey("SOFTWARE\ODBC\ODBC.INI\ODBC Data Sources").GetValue("IxletecDSN"))
        End Using
    End Sub

    <Fact>
    Public Sub AWrongPasswordFailsTheConnectionTest()
        ' Only the SqlUserPassword line is replaced. Splitting and rejoining on LF leaves every
        ' other line as it was.
        Dim sIni As String = String.Join(vbLf, msSample.Split({vbLf}, StringSplitOptions.None).Select(Function(s) If(s.StartsWith("SqlUserPassword="), "SqlUserPassword=Wrong-1", s)))
        Dim oRes As RunResult = RunMain(sIni, 90, AddressOf Closing)
        Assert.Contains("Creating new ixletec ODBC DSN entry was Successful.", oRes.Status)
        Assert.Contains("Error testing new ODBC DSN connection failed. Please contact support.", oRes.Status)
        Assert.Equal({"Ixletec ODBC Error|Error testing new ODBC DSN connection. Please contact support."}, oRes.Boxes)
        ' The server's login error text reaches the program log.
        Assert.Contains("Login failed for user 'ixletec'", LogText())
    End Sub

    <Fact>
    Public Sub WithoutIxletecIniItSaysSoAndClosesWhenTheCountdownEnds()
        ' With no ini, the only thing that runs is the closing countdown. The 60 to 80 second
        ' window allows for start-up and the 200 ms poll.
        Dim oWatch As Stopwatch = Stopwatch.StartNew()
        ' There is no stop condition, so the run ends only when the program closes itself or 90
        ' seconds pass.
        Dim oRes As RunResult = RunMain(Nothing, 90)
        Assert.True(oRes.Closed)
        Assert.InRange(oWatch.Elapsed.TotalSeconds, 60, 80)
        Assert.StartsWith("No Ixletec product was detected.", oRes.Status)
        Assert.False(oRes.StartEnabled)
        Assert.Contains("freetds sql server", oRes.Drivers)
        Assert.Contains("59 seconds left to closing utility.", oRes.Bar)
        Assert.Equal("1 seconds left to closing utility.", oRes.Bar.Last())
        Assert.Empty(oRes.Boxes)
    End Sub

    <Fact>
    Public Sub AnIniThatCannotBeReadStopsTheRun()
        ' The changed DatabaseBrand value makes reading the ini fail after the start countdown.
        ' The log then names the rejected value.
        Dim oRes As RunResult = RunMain(msSample.Replace("DatabaseBrand=1", "DatabaseBrand=Oracle"), 60, AddressOf Closing)
        Assert.Contains("1 seconds to Start.", oRes.Bar)
        Assert.Contains("Error reading ixletec.ini file. Please see log file for more details.", oRes.Status)
        Assert.DoesNotContain("Creating Ixletec ODBC DSN entry", oRes.Status)
        Assert.Equal({"Ixletec ODBC Error|Error reading ixletec.ini file. Please see log file for more details."}, oRes.Boxes)
        Assert.Contains("Oracle", LogText())
    End Sub

    <Fact>
    Public Sub WithoutAnSqlDriverItSaysSoAndCloses()
        Try
            ' Every ODBCINST.INI subkey whose name contains sql, in any letter case, is deleted
            ' from both hives, so the program finds no SQL driver. CreateSubKey opens each hive
            ' and creates it if absent.
            For Each sHive As String In {"SOFTWARE\ODBC\ODBCINST.INI", "SOFTWARE\WOW6432Node\ODBC\ODBCINST.INI"}
                Using oKey As RegistryKey = Registry.LocalMachine.CreateSubKey(sHive)
                    For Each sName As String In oKey.GetSubKeyNames().Where(Function(s) s.ToLower().Contains("sql"))
                        oKey.DeleteSubKeyTree(sName)
                    Next
                End Using
            Next
            Dim oRes As RunResult = RunMain(msSample, 30)
            ' Within 30 seconds the program closed by itself after showing its box, before reading
            ' the ini.
            Assert.True(oRes.Closed)
            Assert.Contains("CreateODBC|There are no SQL ODBC driver currently installed on this workstation", oRes.Boxes)
            Assert.DoesNotContain("Reading", oRes.Status)
        Finally
            ' Runs in Finally so the drivers are registered again even when an assertion above
            ' failed.
            SetUpHost()
        End Try
    End Sub

#End Region

#Region "Rules"

    <Fact>
    Public Sub IniFileReadsAndWritesAsTheWindowsApi()
        Dim sFile As String = Path.Combine(Path.GetTempPath(), "ixl test.ini")
        ' One file covers each case tested below: a comment line, a padded key and a quoted value,
        ' an empty value, digits followed by text, a 300-character value, and a second section
        ' with a key of the same name.
        File.WriteAllText(sFile, "; comment" & vbLf & "[System Settings]" & vbLf & "  serialnumber = ' S-1 ' " & vbLf & "Empty=" & vbLf &
                          "Count=42abc" & vbLf & "Long=" & New String("x"c, 300) & vbLf & vbLf & "[Other]" & vbLf & "Count=7" & vbLf)
        ' The path is passed with backslashes, and IniFile must still find the file.
        Dim sPath As String = sFile.Replace("/", "\")
        Dim oIni As New IniFile
        ' Section and key match regardless of case. The spaces around the key and outside the
        ' quotes are dropped, and the quotes are removed, but the spaces inside them are kept.
        Assert.Equal(" S-1 ", oIni.GetString("SYSTEM SETTINGS", "SerialNumber", sPath))
        ' An empty value reads as Nothing, just like a missing key or a missing section.
        Assert.Null(oIni.GetString("System Settings", "Empty", sPath))
        Assert.Null(oIni.GetString("System Settings", "Missing", sPath))
        Assert.Null(oIni.GetString("Missing", "Count", sPath))
        ' Values are cut to 255 characters, so the 300-character line gives 255.
        Assert.Equal(255, oIni.GetString("System Settings", "Long", sPath).Length)
        ' GetInteger takes the leading digits, so 42abc gives 42. A missing key gives 0.
        Assert.Equal(42, oIni.GetInteger("System Settings", "Count", sPath))
        Assert.Equal(7, oIni.GetInteger("Other", "Count", sPath))
        Assert.Equal(0, oIni.GetInteger("Other", "Missing", sPath))

        oIni.WriteString("System Settings", "Count", "5", sPath)
        oIni.WriteBoolean("System Settings", "NEW_Flag", True, sPath)
        oIni.WriteInteger("Added", "N", 3, sPath)
        Assert.Equal(5, oIni.GetInteger("System Settings", "Count", sPath))
        Assert.True(oIni.GetBoolean("System Settings", "NEW_Flag", sPath))
        Assert.Equal(3, oIni.GetInteger("Added", "N", sPath))
        Dim aLines() As String = File.ReadAllLines(sFile)
        ' Count is changed in place. The new key goes at the end of its section, before the blank
        ' line, so [Other] ends up two lines after NEW_Flag=1. True is written as 1.
        Assert.Equal(Array.IndexOf(aLines, "NEW_Flag=1") + 2, Array.IndexOf(aLines, "[Other]"))
        ' A new section is appended at the end of the file, with its key.
        Assert.Equal({"[Added]", "N=3"}, aLines.Skip(aLines.Length - 2))
        ' A file that does not exist reads as Nothing instead of throwing.
        Assert.Null(oIni.GetString("System Settings", "SerialNumber", sPath & ".none"))
        File.Delete(sFile)
    End Sub

    <Fact>
    Public Sub AesGivesPlainValuesBackAndDecryptsTheEncryptedForm()
        Dim oAes As New IxletecRequestFlow.AES
        ' Takes the text after the 16-character SqlUserPassword= prefix in the sample ini.
        Dim sValue As String = msSample.Split({vbLf}, StringSplitOptions.None).First(Function(s) s.StartsWith("SqlUserPassword=")).Substring(16).Trim()
        Assert.Equal("Stand-in-2", oAes.CheckAndDecryptPassword(sValue, "IXL-2024-000123"))
        ' The same value with a different serial throws instead of returning a wrong result.
        Assert.ThrowsAny(Of Exception)(Sub() oAes.CheckAndDecryptPassword(sValue, "IXL-2024-000124"))
        ' A value that is not in the encrypted form comes back unchanged; an empty string stays
        ' empty and Nothing stays Nothing.
        Assert.Equal("plain", oAes.CheckAndDecryptPassword("plain", "IXL-2024-000123"))
        Assert.Equal("", oAes.CheckAndDecryptPassword("", "IXL-2024-000123"))
        Assert.Null(oAes.CheckAndDecryptPassword(Nothing, "IXL-2024-000123"))
    End Sub

    <Fact>
    Public Sub DsnWritesItsKeysAsWindowsOdbcKeepsThem()
        ' A user DSN is written under HKEY_CURRENT_USER and a system DSN under HKEY_LOCAL_MACHINE.
        ' In both cases the ODBC Data Sources key maps the DSN name to the driver name.
        Dim oDsn As New IxletecRequestFlow.DSN With {.DSN = "IxlRuleDSN", .SERVER = "db1", .DATABASE = "IXL", .Encryption = "Y",
                                                      .Driver = "freetds sql server", .Description = "Rule", .DSNType = IxletecRequestFlow.DSN.DSN_TYPE.TYPE_USER}
        Assert.True(oDsn.CreateODBCDSN())
        Using oKey As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\ODBC\ODBC.INI\IxlRuleDSN")
            Assert.EndsWith("/libtdsodbc.so", CStr(oKey.GetValue("Driver")))
            ' Encryption Y is stored as Encrypt=Yes, and N is stored as No below.
            Assert.Equal({"db1", "IXL", "Yes", "Rule"}, {"Server", "Database", "Encrypt", "Description"}.Select(Function(s) CStr(oKey.GetValue(s))))
        End Using
        Assert.Equal("freetds sql server", Registry.CurrentUser.OpenSubKey("SOFTWARE\ODBC\ODBC.INI\ODBC Data Sources").GetValue("IxlRuleDSN"))
        Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\ODBC\ODBC.INI\IxlRuleDSN")

        oDsn.DSNType = IxletecRequestFlow.DSN.DSN_TYPE.TYPE_SYSTEM
        oDsn.Encryption = "N"
        Assert.True(oDsn.CreateODBCDSN())
        Assert.Equal("No", Registry.LocalMachine.OpenSubKey("SOFTWARE\ODBC\ODBC.INI\IxlRuleDSN").GetValue("Encrypt"))
        Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\ODBC\ODBC.INI\IxlRuleDSN")

        oDsn.Driver = "No Such Driver"
        ' A driver name that is not installed makes CreateODBCDSN return False instead of
        ' throwing.
        Assert.False(oDsn.CreateODBCDSN())
    End Sub

#End Region

End Class
