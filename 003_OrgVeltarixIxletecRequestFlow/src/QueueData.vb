''' <summary>
''' One ID_QUEUE row found by SearchQueue.
''' </summary>
Public Class QueueData
    Public Property RecordNumber As Integer
    Public Property RequestNumber As String
    Public Property EventId As Integer
    Public Property ExceptionCode As String
    Public Property RequestType As String
    Public Property QueueType As String
    Public Property RequestStatus As String
End Class
