Imports Org.Veltarix.Ixletec.Logging

''' <summary>
''' The program's log: each entry goes to LogPathName\LogFileName through the Utils part's
''' SimpleLogger. The folder is made first, since SimpleLogger writes nothing into a missing one.
''' </summary>
Public Class Logger

    Public Property LogFileName As String
    Public Property LogPathName As String

    ''' <summary>
    ''' Appends the message and its detail (e.g. a stack trace) to the log file.
    ''' </summary>
    Public Sub WriteToLog(ByVal vsMessage As String, ByVal vsDetail As String)
        System.IO.Directory.CreateDirectory(LogPathName)
        Dim oLog As New SimpleLogger(LogPathName, System.IO.Path.GetFileNameWithoutExtension(LogFileName))
        oLog.WriteToAppLog(vsMessage & vbNewLine & vsDetail, True)
    End Sub

End Class
