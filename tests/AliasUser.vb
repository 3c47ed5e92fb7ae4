''' <summary>
''' A local account for the impersonation tests (AliasAccount), made on first use. Needs root.
''' </summary>
Public Module AliasUser

    Public Const Name As String = "ixletecalias"
    Public Const Password As String = "Alias#Pass1"

    ''' <summary>
    ''' Creates the account only when id exits non-zero, with no home directory (-M) and a nologin
    ''' shell. The password is set through chpasswd on every call, so each caller gets the known
    ''' password even if the account already existed.
    ''' </summary>
    Public Sub Ensure()
        If Run("id", Name) <> 0 Then Run("useradd", "-M -s /usr/sbin/nologin " & Name)
        Dim oProcess As Process = Process.Start(New ProcessStartInfo("chpasswd") With {.UseShellExecute = False, .RedirectStandardInput = True})
        oProcess.StandardInput.WriteLine(Name & ":" & Password)
        oProcess.StandardInput.Close()
        oProcess.WaitForExit()
    End Sub

    ''' <summary>A folder that the alias account may write in.</summary>
    Public Function OpenFolder() As String
        ' Makes a new GUID-named folder under the temp path and sets mode 777, so a process
        ' running as another account can create files in it.
        Dim sFolder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(sFolder)
        Run("chmod", "777 " & sFolder)
        Return sFolder
    End Function

    Public Function Owner(ByVal vsFile As String) As String
        ' Returns the user name that stat prints for the file's owner. The path is joined unquoted
        ' into the arguments.
        Dim oProcess As Process = Process.Start(New ProcessStartInfo("stat", "-c %U " & vsFile) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Owner = oProcess.StandardOutput.ReadToEnd().Trim()
        oProcess.WaitForExit()
    End Function

    ''' <summary>
    ''' Waits for the command and returns only its exit code; its redirected output is not read.
    ''' </summary>
    Public Function Run(ByVal vsCommand As String, ByVal vsArguments As String) As Integer
        Dim oProcess As Process = Process.Start(New ProcessStartInfo(vsCommand, vsArguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        oProcess.WaitForExit()
        Return oProcess.ExitCode
    End Function

End Module
