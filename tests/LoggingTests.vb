Imports Org.Veltarix.Ixletec.Logging

Public Class LoggingTests

    ''' <summary>
    ''' Writes an NLog.config with one File target, app.log in the same folder, using the layout
    ''' level|message, and a rule that sends Debug and above to it. Returns the config path for the
    ''' logger constructors.
    ''' </summary>
    Private Shared Function WriteNLogConfig(ByVal vsFolder As String) As String
        Dim sConfig As String = Path.Combine(vsFolder, "NLog.config")
        File.WriteAllText(sConfig,
            "<nlog xmlns=""http://www.nlog-project.org/schemas/NLog.xsd"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"">" &
            "<targets><target xsi:type=""File"" name=""f"" fileName=""" & Path.Combine(vsFolder, "app.log") & """ layout=""${level}|${message}"" /></targets>" &
            "<rules><logger name=""*"" minlevel=""Debug"" writeTo=""f"" /></rules></nlog>")
        Return sConfig
    End Function

    <Fact>
    Public Sub NLogLoggerWritesThroughItsConfigFile()
        Dim sFolder As String = AliasUser.OpenFolder()
        ' StartInAllLogs and EndInAllLogs wrap the messages written below, so "Done" at Info is
        ' written as "Info|[Job1] Done.".
        Dim oLogger As New NLogLogger(WriteNLogConfig(sFolder)) With {.StartInAllLogs = "[Job1] ", .EndInAllLogs = "."}
        oLogger.LogMessage("Done", EnNLogLevel.Level_Info)
        ' Trace is below the config's Debug minimum, so this message is absent from the expected
        ' file contents.
        oLogger.LogMessage("Hidden", EnNLogLevel.Level_Trace)
        oLogger.LogMessage("Broke", EnNLogLevel.Level_Error)
        ' The file is read only after EndLogging, so the assertion sees the logger's finished
        ' output.
        oLogger.EndLogging()
        Assert.Equal({"Info|[Job1] Done.", "Error|[Job1] Broke."}, File.ReadAllLines(Path.Combine(sFolder, "app.log")))
        ' Nothing wrote NLog.xml, so constructing a logger from that path must throw.
        Assert.ThrowsAny(Of Exception)(Function() New NLogLogger(Path.Combine(sFolder, "NLog.xml")))

        ' Blank credentials: the configuration is read without impersonation.
        sFolder = AliasUser.OpenFolder()
        oLogger = New NLogLogger(WriteNLogConfig(sFolder), "", "")
        oLogger.LogMessage("Plain", EnNLogLevel.Level_Info)
        oLogger.EndLogging()
        ' This new logger has no prefix or suffix set, so the line is just the level and the bare
        ' message.
        Assert.Equal({"Info|Plain"}, File.ReadAllLines(Path.Combine(sFolder, "app.log")))
    End Sub

    <Fact>
    Public Sub NLogLoggerWritesAsTheAliasAccount()
        ' Ensure runs before AliasUser.Name and AliasUser.Password are handed to the logger.
        AliasUser.Ensure()
        Dim sFolder As String = AliasUser.OpenFolder()
        Dim oLogger As New NLogLogger(WriteNLogConfig(sFolder), AliasUser.Name, AliasUser.Password)
        oLogger.LogMessage("Done", EnNLogLevel.Level_Warn)
        oLogger.EndLogging()
        ' The owner of app.log must be the alias name, which shows the file was created under the
        ' credentials passed to the constructor.
        Assert.Equal(AliasUser.Name, AliasUser.Owner(Path.Combine(sFolder, "app.log")))
    End Sub

    <Fact>
    Public Sub SimpleLoggerWritesAndBacksUpPastTheSize()
        Dim sFolder As String = AliasUser.OpenFolder()
        Dim oLogger As New SimpleLogger(sFolder, "App")
        oLogger.WriteToAppLog("first", True)
        Dim sText As String = File.ReadAllText(Path.Combine(sFolder, "App.log"))
        ' A written entry holds a line of asterisks and the message after "Application Message :
        ' ".
        Assert.Contains("*******************************", sText)
        Assert.Contains("Application Message : first", sText)

        ' Neither 1 nor 4096 causes the one-entry log to be moved, so App.log remains. A value of
        ' 0 does move it.
        oLogger.BackupAppLog(1)
        oLogger.BackupAppLog(4096)
        Assert.True(File.Exists(Path.Combine(sFolder, "App.log")))
        oLogger.BackupAppLog(0)
        ' This write starts a new App.log. Backing it up cannot reuse "Backup of App.log", so it
        ' becomes "Backup 2 of App.log", and no App.log is left afterwards.
        oLogger.WriteToAppLog("second")
        oLogger.BackupAppLog(0)
        Assert.Contains("first", File.ReadAllText(Path.Combine(sFolder, "Backup of App.log")))
        Assert.Contains("second", File.ReadAllText(Path.Combine(sFolder, "Backup 2 of App.log")))
        Assert.False(File.Exists(Path.Combine(sFolder, "App.log")))
    End Sub

    <Fact>
    Public Sub SimpleLoggerFallsBackToTheEventLog()
        Dim sEventLogs As String = AliasUser.OpenFolder()
        ' Points Mono's event log at a local folder so the entries written below can be read back
        ' from the Application log.
        Environment.SetEnvironmentVariable("MONO_EVENTLOG_TYPE", "local:" & sEventLogs)
        ' The "missing" subfolder is never created, so the file writes fail and the logger turns
        ' to WinEventLogger.
        Dim oLogger As New SimpleLogger(Path.Combine(sEventLogs, "missing"), "App") With {.WinEventLogger = New WindowsEventLogger("IxletecTests", "Application")}
        oLogger.WriteToAppLog("lost info")
        oLogger.WriteToAppLog("lost warning", voEventType:=EventLogEntryType.Warning)
        oLogger.LogsDirectory = ""
        oLogger.WriteToAppLog("no folder", bWriteToEventLog:=True)

        Dim oMessages As List(Of String) = New EventLog("Application").Entries.Cast(Of EventLogEntry)().Select(Function(e) e.EntryType.ToString() & ":" & e.Message).ToList()
        ' Expected entries in order. Each failed write adds an Error entry. The warning's own text
        ' is recorded, but the information message's text is not. An empty LogsDirectory adds a
        ' Warning, and bWriteToEventLog records "no folder" as Information.
        Assert.Equal({"Error:Error trying to write into the application Log file", "Error:Error trying to write into the application Log file", "Warning:lost warning",
                      "Warning:The Logs Directory Or the Log File name cannot be empty", "Information:no folder"}, oMessages)

        oLogger.WinEventLogger = Nothing
        ' With no event logger to fall back on, the failed write surfaces as an exception.
        Assert.ThrowsAny(Of Exception)(Sub() oLogger.WriteToAppLog("nowhere"))
    End Sub

    <Fact>
    Public Sub SimpleLoggerWritesAsTheAliasAccount()
        AliasUser.Ensure()
        Dim sFolder As String = AliasUser.OpenFolder()
        Call New SimpleLogger(sFolder, "App", AliasUser.Name, AliasUser.Password).WriteToAppLog("as alias")
        Assert.Equal(AliasUser.Name, AliasUser.Owner(Path.Combine(sFolder, "App.log")))
        ' A wrong password makes the write throw, and no Other.log is left behind.
        Assert.ThrowsAny(Of Exception)(Sub() Call New SimpleLogger(sFolder, "Other", AliasUser.Name, "wrong").WriteToAppLog("refused"))
        Assert.False(File.Exists(Path.Combine(sFolder, "Other.log")))
    End Sub

End Class
