Imports Org.Veltarix.Ixletec.Utils
Imports System.IO
Imports Org.Veltarix.Ixletec.Security

Namespace Global.Org.Veltarix.Ixletec.Logging
    ''' <summary>
    ''' Loading a configuration replaces NLog.LogManager.Configuration for the whole process, so the
    ''' most recently built instance decides the targets for every logger.
    ''' </summary>
    Public Class NLogLogger

#Region "Class Member fields"

        ''' <summary>
        ''' Kept for the life of the instance because every write starts a new impersonation.
        ''' </summary>
        Private msUserName As String
        Private msPassword As String
        Private mbImpersonate As Boolean
        Private moLogger As NLog.Logger = Nothing

#End Region

#Region "Properties"

        Public ReadOnly Property ConfigFile As String
        Public Property StartInAllLogs As String
        Public Property EndInAllLogs As String

#End Region

#Region "Methods"

#Region "Public"

#Region "New"

        ''' <summary>
        ''' Create a NLogLogger that doesn't impersonate another Windows account
        ''' </summary>
        ''' <param name="vsConfigFile">Path to Log configuration file</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal vsConfigFile As String)

            ' ConfigFile is ReadOnly, so its backing field is set directly.
            _ConfigFile = vsConfigFile

            StartInAllLogs = ""
            EndInAllLogs = ""

            mbImpersonate = False
            msUserName = ""
            msPassword = ""

            ' Throws when the file does not have a .config extension, so construction fails.
            ReadLogConfiguration(vsConfigFile)
        End Sub

        ''' <summary>
        ''' Create a NLogLogger that initially impersonates another Windows Account
        ''' </summary>
        ''' <param name="vsConfigFile">Path to Log configuration file</param>
        ''' <param name="vsUserForImperson">Windows User (with domain if any) to be used for impersonation</param>
        ''' <param name="vsPasswordForImperson">Password for the specified Windows account used for impersonation</param>
        ''' <remarks>If vsUserForImperson or passwd are empty Then we don't use impersonation As an error will be returned</remarks>
        Public Sub New(ByVal vsConfigFile As String, ByVal vsUserForImperson As String, ByVal vsPasswordForImperson As String)
            Const cFunctionName As String = "New"

            _ConfigFile = vsConfigFile

            StartInAllLogs = ""
            EndInAllLogs = ""

            ' Impersonation is used only when both user and password are non-blank.
            If Not String.IsNullOrWhiteSpace(vsUserForImperson) And Not String.IsNullOrWhiteSpace(vsPasswordForImperson) Then
                mbImpersonate = True
                msUserName = vsUserForImperson
                msPassword = vsPasswordForImperson

            Else
                '' No impersonation - Error with empty imperson. data inputed
            End If

            ReadLogConfiguration(vsConfigFile)

        End Sub

#End Region

        ''' <summary>
        ''' Writes a message into the NLog targets with the given level
        ''' </summary>
        ''' <param name="vsAppMsg">Message to be written</param>
        ''' <param name="veLogLevel">Log level of the message</param>
        ''' <remarks></remarks>
        Public Sub LogMessage(ByVal vsAppMsg As String, ByVal veLogLevel As EnNLogLevel)
            Dim oAlias As AliasAccount = Nothing
            Dim sMsg As String = vsAppMsg

            Try
                ' Every message is wrapped, e.g. StartInAllLogs "[Job1] " turns "Done" into
                ' "[Job1] Done".
                sMsg = StartInAllLogs & vsAppMsg & EndInAllLogs

                If mbImpersonate Then
                    Try
                        ' Impersonation is begun per call so the NLog targets are written under
                        ' that account.
                        oAlias = New AliasAccount(msUserName, msPassword)
                        oAlias.BeginImpersonation()
                    Catch ex As Exception
                        Throw ex
                    End Try
                End If

                Try
                    ' Values outside EnNLogLevel match no case and log nothing.
                    Select Case veLogLevel
                        Case EnNLogLevel.Level_Trace
                            moLogger.Trace(sMsg)
                        Case EnNLogLevel.Level_Debug
                            moLogger.Debug(sMsg)
                        Case EnNLogLevel.Level_Info
                            moLogger.Info(sMsg)
                        Case EnNLogLevel.Level_Warn
                            moLogger.Warn(sMsg)
                        Case EnNLogLevel.Level_Error
                            moLogger.Error(sMsg)
                        Case EnNLogLevel.Level_Fatal
                            moLogger.Fatal(sMsg)
                    End Select

                    If mbImpersonate Then
                        oAlias.EndImpersonation()
                    End If
                Finally
                    If oAlias IsNot Nothing Then oAlias.EndImpersonation()
                    oAlias = Nothing
                End Try

            Catch ex As Exception
                Throw ex
            End Try

        End Sub

        ''' <summary>
        ''' Flushes and closes all the NLog targets
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub EndLogging()
            Try
                ' Shutdown is process-wide and affects every NLogLogger instance, so it belongs at
                ' the end of the run.
                NLog.LogManager.Shutdown()
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

#End Region

#Region "Private"

#Region "Functions"

        ''' <summary>
        ''' Read the config info from the .config file named by vsConfigFile
        ''' </summary>
        ''' <param name="vsConfigFile">File with path for NLog config file</param>
        ''' <remarks></remarks>
        Private Sub ReadLogConfiguration(ByVal vsConfigFile As String)
            Const cFunctionName As String = "ReadLogConfiguration"
            Dim oAlias As AliasAccount = Nothing

            Try

                ' The extension is compared case-insensitively, e.g. "App.CONFIG" is accepted. Any
                ' other extension throws before NLog is touched.
                If Path.GetExtension(vsConfigFile).ToLower = ".config" Then

                    If mbImpersonate Then
                        Try
                            oAlias = New AliasAccount(msUserName, msPassword)
                            oAlias.BeginImpersonation()
                        Catch ex As Exception
                            Throw ex
                        End Try
                    End If

                    Try

                        NLog.LogManager.Configuration = New NLog.Config.XmlLoggingConfiguration(vsConfigFile)
                        ' GetCurrentClassLogger names the logger after this class, so NLog rules
                        ' must match Org.Veltarix.Ixletec.Logging.NLogLogger.
                        moLogger = NLog.LogManager.GetCurrentClassLogger()

                        If mbImpersonate Then
                            oAlias.EndImpersonation()
                        End If
                    Finally
                        If oAlias IsNot Nothing Then oAlias.EndImpersonation()
                        oAlias = Nothing
                    End Try

                Else
                    Throw New Exception("Unable to read the Log configuration file. The configuration file Must have '.config' extension")
                End If

            Catch ex As Exception
                Throw ex
            End Try

        End Sub

#End Region

#End Region

#End Region

    End Class
End Namespace
