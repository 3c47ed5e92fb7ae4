''' <summary>
''' Plays the host's part for the request-flow engine: connects with the settings given on the
''' command line, searches an application's queue and moves each request to its next event.
''' </summary>
Module Program

    Function Main(ByVal vsArgs As String()) As Integer
        ' Six arguments are required; the optional seventh is the notes XML file and the optional
        ' eighth the timezone id, so with seven arguments the timezone passed on is "".
        If vsArgs.Length < 6 Then
            Console.WriteLine("usage: RequestFlowConsole <server[,port]> <database> <user> <password> <applicationId> <loginUserId> [notesXmlFile [timezoneId]]")
            Return 2
        End If

        ' The login user id is argument six and the application id argument five; CInt runs before
        ' the Try, so a non-numeric application id throws here instead of printing "Search
        ' failed".
        Dim oEngine As New RequestFlowEngine(New DatabaseConnectionSettings(), vsArgs(5), CInt(vsArgs(4)), If(vsArgs.Length > 7, vsArgs(7), ""))
        oEngine.SetDatabaseConnectionSettings(vsArgs(0), vsArgs(1), vsArgs(2), vsArgs(3), "dbo.", False)
        If vsArgs.Length > 6 Then oEngine.SetAuditNotesManagerSettings(vsArgs(6), "A")

        Try
            Console.WriteLine(oEngine.SearchQueue() & " request(s) in the queue of application " & oEngine.ApplicationID)
        Catch ex As Exception
            ' The engine's LastErrorMessage is printed in place of ex.Message.
            Console.WriteLine("Search failed: " & oEngine.LastErrorMessage)
            Return 1
        End Try

        ' The loop ends when the queue reports EOF or when GetNextRequest returns False. The info
        ' and warning messages are printed after every move attempt, whether it succeeded or not.
        Do Until oEngine.QueueEOF
            Console.WriteLine("Request " & oEngine.RequestNumber & " at event " & oEngine.EventID & " (" & oEngine.EventDesc & ")")
            If oEngine.MoveToNextEvent() Then
                Console.WriteLine("  moved to " & oEngine.NewNextEventID & " (" & oEngine.NextEventDesc & ")")
            Else
                Console.WriteLine("  not moved: " & oEngine.LastErrorMessage)
            End If
            For Each sMessage As String In oEngine.DetailInfoMessages
                Console.WriteLine("  info: " & sMessage)
            Next
            For Each sMessage As String In oEngine.WarningMessages
                Console.WriteLine("  warning: " & sMessage)
            Next
            If Not oEngine.GetNextRequest(False) Then Exit Do
        Loop
        Return 0
    End Function

End Module
