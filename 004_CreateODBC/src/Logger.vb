''' <summary>
''' The program's log: each entry is appended to LogPathName\LogFileName, the folder being made
''' first. (The Utils part's SimpleLogger does not fit: it adds ".log" to the name itself and
''' refuses an empty name, while the name here already ends in ".log".)
''' </summary>
Public Class Logger

    Public Property LogFileName As String
    Public Property LogPathName As String

    ''' <summary>
    ''' Appends the time, the message and its detail (e.g. a stack trace) to the log file.
    ''' </summary>
    Public Sub WriteToLog(ByVal vsMessage As String, ByVal vsDetail As String)
        System.IO.Directory.CreateDirectory(LogPathName)
        System.IO.File.AppendAllText(System.IO.Path.Combine(LogPathName, LogFileName),
                                     Now.ToString() & " " & vsMessage & vbNewLine & vsDetail & vbNewLine)
    End Sub

End Class
