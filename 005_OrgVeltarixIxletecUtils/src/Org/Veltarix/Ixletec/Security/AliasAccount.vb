Imports System.Runtime.InteropServices
Imports System.Security.Principal

Namespace Global.Org.Veltarix.Ixletec.Security
    ''' <summary>
    ''' Runs the code between BeginImpersonation and EndImpersonation as another Windows account,
    ''' given as "user", "DOMAIN\user" or "user@domain", so that secured paths can be reached.
    ''' </summary>
    Public Class AliasAccount

        ''' <summary>
        ''' Type 2 is an interactive logon; provider 0 lets Windows pick its default logon provider.
        ''' </summary>
        Private Const LOGON32_LOGON_INTERACTIVE As Integer = 2
        Private Const LOGON32_PROVIDER_DEFAULT As Integer = 0

        ''' <summary>
        ''' The ANSI entry point, so the user name, domain and password are passed as ANSI strings.
        ''' </summary>
        <DllImport("advapi32.dll", EntryPoint:="LogonUserA", CharSet:=CharSet.Ansi, SetLastError:=True)>
        Private Shared Function LogonUser(ByVal lpszUsername As String, ByVal lpszDomain As String, ByVal lpszPassword As String,
                                          ByVal dwLogonType As Integer, ByVal dwLogonProvider As Integer, ByRef phToken As IntPtr) As Boolean
        End Function

        Private msUserName As String
        Private msDomain As String
        Private msPassword As String
        Private moContext As WindowsImpersonationContext

        Public Sub New(ByVal vsUserName As String, ByVal vsPassword As String)
            msUserName = vsUserName
            ' With no backslash the domain stays Nothing and the name goes to LogonUser whole, so
            ' "user@domain" keeps its domain.
            msDomain = Nothing
            msPassword = vsPassword
            If vsUserName.Contains("\") Then
                msDomain = vsUserName.Split("\"c)(0)
                msUserName = vsUserName.Split("\"c)(1)
            End If
        End Sub

        Public Sub BeginImpersonation()
            Dim hToken As IntPtr = IntPtr.Zero

            If Not LogonUser(msUserName, msDomain, msPassword, LOGON32_LOGON_INTERACTIVE, LOGON32_PROVIDER_DEFAULT, hToken) Then
                Throw New Exception("Unable to log on as '" & msUserName & "'. Check the user name and password")
            End If
            ' The calling thread runs as the token's account from here until Undo; the context is
            ' kept for EndImpersonation.
            moContext = New WindowsIdentity(hToken).Impersonate()
        End Sub

        Public Sub EndImpersonation()
            ' Clearing the context makes a repeated call, or one with no impersonation begun, do
            ' nothing.
            If moContext IsNot Nothing Then
                moContext.Undo()
                moContext = Nothing
            End If
        End Sub

    End Class
End Namespace
