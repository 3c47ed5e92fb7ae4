Imports Org.Veltarix.Ixletec.Utils
Imports System.IO
Imports Org.Veltarix.Ixletec.Security
Imports System.Text

Namespace Global.Org.Veltarix.Ixletec.Logging
    ''' <summary>
    ''' Appends entries to LogsDirectory\LogFileName.log and falls back to the Windows Event Log
    ''' through WinEventLogger.
    ''' </summary>
    Public Class SimpleLogger

#Region "Class Member fields"

        Private msUserName As String
        Private msPassword As String
        Private mbImpersonate As Boolean

#End Region

#Region "Properties"

        Public Property LogsDirectory As String
        Public Property LogFileName As String

        ''' <summary>
        ''' Starts as Nothing. While it is Nothing, every Event Log fallback returns False, and the
        ''' paths that depend on it throw.
        ''' </summary>
        Public Property WinEventLogger As WindowsEventLogger

#End Region

#Region "Methods"

#Region "Public"

#Region "New"

        ''' <summary>
        ''' Create a SimpleLogger that doesn't impersonate another Windows account
        ''' </summary>
        ''' <param name="vsLogsPath">Path to Log files</param>
        ''' <param name="vsFileName">Name of the file to be created. (without extension)</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal vsLogsPath As String, ByVal vsFileName As String)

            LogsDirectory = vsLogsPath
            ' Given without extension, because ".log" is appended on every write and backup.
            LogFileName = vsFileName


            WinEventLogger = Nothing

            mbImpersonate = False
            msUserName = ""
            msPassword = ""

        End Sub

        ''' <summary>
        ''' Create a SimpleLogger that initially impersonates another Windows Account
        ''' </summary>
        ''' <param name="vsLogsPath">Path to Log files</param>
        ''' <param name="vsFileName">Name of the file to be created. (without extension)</param>
        ''' <param name="vsUserForImperson">Windows User (with domain if any) to be used for impersonation</param>
        ''' <param name="vsPasswordForImperson">Password for the specified Windows account used for impersonation</param>
        ''' <remarks>If vsUserForImperson or passwd are empty Then we don't use impersonation As an error will be returned</remarks>
        Public Sub New(ByVal vsLogsPath As String, ByVal vsFileName As String, ByVal vsUserForImperson As String, ByVal vsPasswordForImperson As String)
            Const cFunctionName As String = "New"

            LogsDirectory = vsLogsPath
            LogFileName = vsFileName


            WinEventLogger = Nothing

            ' Both values must be non-blank. Otherwise the logger silently runs without
            ' impersonation.
            If Not String.IsNullOrWhiteSpace(vsUserForImperson) And Not String.IsNullOrWhiteSpace(vsPasswordForImperson) Then
                mbImpersonate = True
                msUserName = vsUserForImperson
                msPassword = vsPasswordForImperson
            Else
                '' No impersonation - Error Windows identity for impersonation empty
            End If

        End Sub

        ''' <summary>
        ''' Writes the AppMsg into the App Log file and WindowsEventLog
        ''' </summary>
        ''' <param name="vsAppMsg">Message to be written</param>
        ''' <param name="bAddHeader">False : write no Header, True : write Header delimitation and Date/Time of entry</param>
        ''' <param name="bWriteToEventLog">Determinate wether the vsAppMsg is to be written also to the Event Log</param>
        ''' <param name="voEventType">In case the msg is to be written into the Event log. Shows the type of entry (fail, error, info, ...)</param>
        ''' <remarks></remarks>
        Public Sub WriteToAppLog(ByVal vsAppMsg As String, Optional ByVal bAddHeader As Boolean = False, Optional ByVal bWriteToEventLog As Boolean = False, Optional ByVal voEventType As System.Diagnostics.EventLogEntryType = EventLogEntryType.Information)
            Const cFunctionName As String = "WriteToAppLog"

            Dim oSB As New StringBuilder
            Dim oAlias As AliasAccount = Nothing

            Dim sErrMsg As String = ""
            Dim sLogFilePath As String = ""
            Dim bWrote As Boolean = False

            Try

                ' A blank directory or file name skips the file entirely and uses only the Event
                ' Log fallback.
                If Not String.IsNullOrWhiteSpace(LogsDirectory) And Not String.IsNullOrWhiteSpace(LogFileName) Then

                    If mbImpersonate Then
                        Try
                            oAlias = New AliasAccount(msUserName, msPassword)
                            oAlias.BeginImpersonation()
                        Catch ex As Exception
                            ' A credential failure is reported to the Event Log and rethrown, and
                            ' nothing is written to the file.
                            WriteToWindowsLog("Error trying to use the given Windows credentials for writing into the Log file" & vbNewLine & ex.Message, EventLogEntryType.Error)
                            Throw ex
                        End Try
                    End If

                    Try

                        ' Every exception raised inside, including those thrown by the fallback
                        ' branches below, reaches the Catch that logs an error plus the message to
                        ' the Event Log. It rethrows only when that Event Log write also fails.
                        Try

                            ' A missing directory is not created. bWrote stays False and the
                            ' fallback below runs.
                            If System.IO.Directory.Exists(LogsDirectory) Then
                                If bAddHeader Then
                                    ' Entry layout: optional star line, blank line, "Time : ...",
                                    ' "Application Message : ...", dashed separator.
                                    oSB.Append(vbNewLine & "*******************************" & vbNewLine)
                                End If
                                oSB.Append(vbNewLine & "Time : " & Date.Now.ToString() & vbNewLine)
                                oSB.Append("Application Message : " & vsAppMsg & vbNewLine)
                                oSB.Append("--------------------------------------" & vbNewLine)

                                'Write into Log File
                                sLogFilePath = System.IO.Path.Combine(LogsDirectory, LogFileName & ".log")
                                ' FileMode.Append creates the file when missing and writes at its
                                ' end.
                                Using ofsLogFileStream As New System.IO.FileStream(sLogFilePath, IO.FileMode.Append, IO.FileAccess.Write)

                                    Using owLogFileWriter As New System.IO.BinaryWriter(ofsLogFileStream)

                                        ' Encoding.Default is the system ANSI code page on .NET
                                        ' Framework, so characters outside it are replaced.
                                        owLogFileWriter.Write(System.Text.Encoding.Default.GetBytes(oSB.ToString()))

                                        owLogFileWriter.Close()
                                    End Using

                                    ofsLogFileStream.Close()
                                End Using
                                bWrote = True

                            End If

                            If mbImpersonate Then
                                oAlias.EndImpersonation()
                            End If

                            If Not bWrote Then
                                'Error trying to write into the Log file --> We should write the main entry into the Windows Log file (catch all exception for this error)
                                If WriteToWindowsLog("Error trying to write into the application Log file", EventLogEntryType.Error, sErrMsg) Then
                                    'Success in writing into the Windows Log file --> try to write the requested msg into the Window Log file
                                    If voEventType <> EventLogEntryType.Information Then
                                        ' While the file cannot be written, Information messages
                                        ' are dropped. Only other types reach the Event Log here.
                                        WriteToWindowsLog(vsAppMsg, voEventType)
                                    End If
                                Else
                                    'Error trying to write into the Windows Log file
                                    Throw New Exception(sErrMsg)
                                End If

                            ElseIf bWriteToEventLog Then

                                'We write into WinEventlog only if the appLog write happened
                                If Not WriteToWindowsLog(vsAppMsg, voEventType, sErrMsg) Then
                                    ' This exception is caught by the enclosing Catch, which
                                    ' retries the Event Log and rethrows only if that also fails.
                                    Throw New Exception(sErrMsg)
                                End If
                            End If

                        Catch ex As Exception
                            'Error trying to access the Log directory or error writing into the Log file --> We should write the main entry error into the Windows Log file (catch all exception for this error)

                            If WriteToWindowsLog("Error trying to access the Logs directory or writing into the application Log file" & vbNewLine & ex.Message, EventLogEntryType.Error) Then
                                'Success in writing into the Windows Log file --> try to write the requested msg into the Window Log file
                                WriteToWindowsLog(vsAppMsg, voEventType)

                            Else
                                'Error trying to write into the Windows Log file
                                Throw ex
                            End If

                        End Try

                    Finally
                        If oAlias IsNot Nothing Then oAlias.EndImpersonation()
                        oAlias = Nothing
                    End Try
                Else
                    'FallBack - Try to write into the Winodows log file - Error with Logs Directory or Log File name
                    If WriteToWindowsLog("The Logs Directory Or the Log File name cannot be empty", EventLogEntryType.Warning, sErrMsg) Then
                        'Success in writing into the Windows Log file --> try to write the requested msg into the Window Log file
                        If bWriteToEventLog Or voEventType <> EventLogEntryType.Information Then
                            ' With blank file settings, the message is forwarded when requested or
                            ' when it is not Information.
                            WriteToWindowsLog(vsAppMsg, voEventType)
                        End If
                    Else
                        'Error trying to write into the Windows Log file
                        Throw New Exception(sErrMsg)
                    End If

                End If

            Catch ex As Exception
                Throw ex
            End Try

        End Sub


        ''' <summary>
        ''' We make it more generic in order to be able to use it outside App layer
        ''' </summary>
        ''' <param name="vsEntry"></param>
        ''' <param name="voEventType"></param>
        ''' <param name="vsErrMsg">Error Msg</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function WriteToWindowsLog(ByVal vsEntry As String, Optional ByVal voEventType As EventLogEntryType = EventLogEntryType.Information, Optional ByRef vsErrMsg As String = "") As Boolean


            ' Never throws. Returns False with vsErrMsg set on failure. Also returns False,
            ' leaving vsErrMsg untouched, when no WinEventLogger is assigned.
            Dim bWritten As Boolean = False

            Try
                If WinEventLogger IsNot Nothing Then
                    bWritten = WinEventLogger.WriteToEventLog(vsEntry, voEventType, vsErrMsg)
                End If
            Catch ex As Exception
                bWritten = False
                vsErrMsg = ex.Message
            End Try

            Return bWritten
        End Function

#End Region

#Region "Private"

#End Region

#End Region

#End Region


#Region "Backup log file"

        ''' <summary>
        ''' The limit is in megabytes, e.g. 5 gives 5 * 1024 * 1024 = 5,242,880 bytes. The log is
        ''' renamed only when strictly larger, and the next write starts a new file.
        ''' </summary>
        Public Sub BackupAppLog(ByVal viMaxLogFileSize As Integer)
            Const cFunctionName As String = "BackupAppLog"
            Dim oAlias As AliasAccount = Nothing

            Dim sLogsDir As String = ""
            Dim sLogFileName As String = ""
            Dim sLogFilePath As String = ""
            Dim sArchiveLogFilePath As String = ""
            Dim sBackupMessage As String = ""
            Dim iMaxLogFileSizeToBytes As Long = 0
            Dim oFileInfo As System.IO.FileInfo
            Dim bBackupLogFile As Boolean = False

            Try

                If Not String.IsNullOrWhiteSpace(LogsDirectory) And Not String.IsNullOrWhiteSpace(LogFileName) Then

                    If mbImpersonate Then
                        Try
                            oAlias = New AliasAccount(msUserName, msPassword)
                            oAlias.BeginImpersonation()
                        Catch ex As Exception
                            WriteToWindowsLog("Error trying to use the given Windows credentials for accessing the Logs directory" & vbNewLine & ex.Message, EventLogEntryType.Error)
                            Throw ex
                        End Try
                    End If

                    Try

                        sLogsDir = LogsDirectory

                        If Directory.Exists(sLogsDir) Then

                            sLogFileName = LogFileName & ".log"
                            sLogFilePath = System.IO.Path.Combine(sLogsDir, sLogFileName)

                            ' A missing log file makes Length throw. That reaches the Catch below,
                            ' which logs it and rethrows.
                            oFileInfo = New System.IO.FileInfo(sLogFilePath)
                            iMaxLogFileSizeToBytes = CLng(viMaxLogFileSize) * 1024 * 1024

                            If oFileInfo.Length > iMaxLogFileSizeToBytes Then
                                sArchiveLogFilePath = GetUniqueBackupFileName(sLogsDir, sLogFileName)
                                ' An empty name means no free backup name was found, and the log
                                ' stays in place.
                                If Not String.IsNullOrWhiteSpace(sArchiveLogFilePath) Then
                                    oFileInfo.MoveTo(sArchiveLogFilePath)
                                End If
                            End If
                            oFileInfo = Nothing

                        Else
                            If Not WriteToWindowsLog("Unable to backup the Log file. Error trying to access Logs Directory", EventLogEntryType.Warning, sBackupMessage) Then
                                Throw New Exception(sBackupMessage)
                            End If
                        End If

                        If mbImpersonate Then
                            oAlias.EndImpersonation()
                        End If

                    Catch ex As Exception
                        WriteToWindowsLog("Error trying to backup the Log file" & vbNewLine & ex.Message, EventLogEntryType.Error)
                        Throw ex
                    Finally
                        If oAlias IsNot Nothing Then oAlias.EndImpersonation()
                        oAlias = Nothing
                    End Try

                Else
                    ' Blank file settings only produce a warning and never throw.
                    WriteToWindowsLog("The Logs Directory and/or the Log File Name are empty", EventLogEntryType.Warning)

                End If

            Catch ex As Exception
                Throw ex
            End Try

        End Sub

        ''' <summary>
        ''' Finds a unique name for saving
        ''' </summary>
        ''' <param name="vsDir">Directory for saving archives (backups)</param>
        ''' <param name="vsFileName">Name of the file to create</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetUniqueBackupFileName(ByVal vsDir As String, ByVal vsFileName As String) As String
            ' Tries "Backup of App.log", then "Backup 2 of App.log", "Backup 3 of App.log" and so
            ' on, returning the first that does not exist. Any IO error returns "".
            Dim iCount As Integer = 0
            Dim sFilePath As String = ""

            Try
                sFilePath = IO.Path.Combine(vsDir, vsFileName)
                iCount = 1
                Do While IO.File.Exists(sFilePath)
                    If iCount = 1 Then
                        sFilePath = IO.Path.Combine(vsDir, "Backup of " & vsFileName)
                    Else
                        sFilePath = IO.Path.Combine(vsDir, "Backup " & iCount & " of " & vsFileName)
                    End If
                    iCount += 1
                Loop
            Catch
                sFilePath = ""
            End Try

            Return sFilePath
        End Function

#End Region

    End Class

    ''' <summary>
    ''' Class for writing into Windows Event Log
    ''' </summary>
    ''' <remarks></remarks>
    Public Class WindowsEventLogger

#Region "Properties"

        ''' <summary>
        ''' Nothing is written while SourceAppName is blank. LogName matters only when the source is
        ''' first created.
        ''' </summary>
        Public Property SourceAppName As String
        Public Property LogName As String

#End Region

#Region "New"
        Public Sub New(ByVal vsSourceAppName As String, ByVal vsLogName As String)
            Me.SourceAppName = vsSourceAppName
            Me.LogName = vsLogName
        End Sub
#End Region

#Region "Methods"

        ''' <summary>
        ''' Write an entry in Windows Event log
        ''' </summary>
        ''' <param name="vsEntry">Entry msg</param>
        ''' <param name="voEventType">Event Type</param>
        ''' <param name="vsErrMsg"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function WriteToEventLog(ByVal vsEntry As String, Optional ByVal voEventType As EventLogEntryType = EventLogEntryType.Information, Optional ByRef vsErrMsg As String = "") As Boolean

            Dim oWinEventLog As New EventLog
            Dim bWritten As Boolean = True
            vsErrMsg = ""

            Try

                ' Create source
                If Not String.IsNullOrWhiteSpace(Me.SourceAppName) And Not String.IsNullOrWhiteSpace(Me.SourceAppName) Then

                    ' Creating an event source needs administrative rights. Once registered, a
                    ' source stays bound to the log it was created in, so a later LogName does not
                    ' move it.
                    If Not EventLog.SourceExists(Me.SourceAppName) Then
                        EventLog.CreateEventSource(Me.SourceAppName, Me.LogName)
                    End If

                    oWinEventLog.Source = Me.SourceAppName
                    oWinEventLog.WriteEntry(vsEntry, voEventType)
                Else
                    vsErrMsg = "Source Application or Log name undefined. Both Source Application and Log Name must be provided for writing into the Windows Event Log"
                    bWritten = False
                End If

            Catch ex As Exception
                vsErrMsg = ex.Message
                bWritten = False
            End Try

            Return bWritten

        End Function

#End Region

    End Class

End Namespace
