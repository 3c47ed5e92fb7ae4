''' <summary>
''' One ID_EVENT row of the application, as loaded by GetEventsData.
''' </summary>
Public Class EventData
    Public Property EventID As Integer
    Public Property ApplicationID As Integer
    Public Property ProcessID As Integer
    Public Property EventDesc As String
    Public Property EventType As Integer
    Public Property NextEventID As Integer
    Public Property AltEventID As Integer
    Public Property EventSQLExpression As String
End Class
