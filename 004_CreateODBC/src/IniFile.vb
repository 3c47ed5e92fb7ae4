' Reads and writes keys in an INI file through the Windows ANSI profile functions in kernel32,
' with the file path passed on every call so one instance can serve any file. Missing keys read as
' Nothing or 0, and each write goes through WriteString, which flushes the cached file to disk.
Option Strict Off
Option Explicit On
Public Class IniFile
    Private Declare Function GetPrivateProfileString Lib "kernel32.dll" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Function WritePrivateProfileString Lib "kernel32.dll" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Private Declare Function GetPrivateProfileInt Lib "kernel32.dll" Alias "GetPrivateProfileIntA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' Same API declared with Integer parameters so zeros can be passed as null pointers; all three
    ''' null makes Windows flush its cached copy of the file.
    ''' </summary>
    Private Declare Function FlushPrivateProfileString Lib "kernel32.dll" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As Integer, ByVal lpKeyName As Integer, ByVal lpString As Integer, ByVal lpFileName As String) As Integer

    Public Function GetString(ByVal Section As String, ByVal Key As String, ByVal vsFileName As String) As String
        Dim bufLen As Integer

        Dim buf As New System.Text.StringBuilder(256)

        ' The return value is the count of characters copied, without the terminating null, so
        ' values over 255 characters come back cut short.
        bufLen = GetPrivateProfileString(Section, Key, "", buf, buf.Capacity, vsFileName)
        ' A missing key and an empty value both give 0, so both return Nothing.
        If bufLen > 0 Then
            Return Microsoft.VisualBasic.Left(buf.ToString(), bufLen)
        Else
            Return Nothing
        End If
    End Function
    Public Function GetInteger(ByVal Section As String, ByVal Key As String, ByVal vsFileName As String) As Integer
        Return (GetPrivateProfileInt(Section, Key, 0, vsFileName))
    End Function
    Public Function GetBoolean(ByVal Section As String, ByVal Key As String, ByVal vsFileName As String) As Boolean
        ' Only the stored value 1 counts as True; 2 or "true" read as False.
        Return (GetPrivateProfileInt(Section, Key, 0, vsFileName) = 1)
    End Function
    Public Sub WriteString(ByVal Section As String, ByVal Key As String, ByVal Value As String, ByVal vsFileName As String)
        WritePrivateProfileString(Section, Key, Value, vsFileName)
        Flush(vsFileName)
    End Sub
    Public Sub WriteInteger(ByVal Section As String, ByVal Key As String, ByVal Value As Integer, ByVal vsFileName As String)
        WriteString(Section, Key, CStr(Value), vsFileName)
        Flush(vsFileName)
    End Sub
    Public Sub WriteBoolean(ByVal Section As String, ByVal Key As String, ByVal Value As Boolean, ByVal vsFileName As String)
        ' CInt(True) is -1, so Abs turns True into "1" and False into "0", matching GetBoolean.
        WriteString(Section, Key, CStr(System.Math.Abs(CInt(Value))), vsFileName)
        Flush(vsFileName)
    End Sub
    Private Sub Flush(ByVal vsFileName As String)
        'Flush the contents of the INI
        'File back to disk
        FlushPrivateProfileString(0, 0, 0, vsFileName)
    End Sub
End Class
