Imports Microsoft.Win32
Imports System.Runtime.InteropServices

''' <summary>
''' The registry keys that make a COM class an ActiveX control for a VB6 host, written under
''' HKEY_CLASSES_ROOT\CLSID\{class GUID} beside the keys regasm writes itself.
''' </summary>
Friend Module ComRegistration

    ' How an OLE container treats the control (OLEMISC flags).
    Private Const OLEMISC_RECOMPOSEONRESIZE As Integer = &H1
    Private Const OLEMISC_CANTLINKINSIDE As Integer = &H10
    Private Const OLEMISC_INSIDEOUT As Integer = &H80
    Private Const OLEMISC_ACTIVATEWHENVISIBLE As Integer = &H100
    Private Const OLEMISC_SETCLIENTSITEFIRST As Integer = &H20000

    Private ReadOnly masControlKeys() As String = {"Control", "MiscStatus", "TypeLib", "Version"}

    Private Function ClassKeyName(ByVal t As Type) As String
        Return "CLSID\" & t.GUID.ToString("B")
    End Function

    ''' <summary>
    ''' Marks the class as a control: Control, MiscStatus, and the type library's GUID and version
    ''' (the assembly's Guid and version).
    ''' </summary>
    Friend Sub RegisterControl(ByVal t As Type)
        Dim oVersion As Version = t.Assembly.GetName().Version
        Dim oTypeLib As GuidAttribute = CType(Attribute.GetCustomAttribute(t.Assembly, GetType(GuidAttribute)), GuidAttribute)
        Dim iMisc As Integer = OLEMISC_RECOMPOSEONRESIZE Or OLEMISC_CANTLINKINSIDE Or OLEMISC_INSIDEOUT Or OLEMISC_ACTIVATEWHENVISIBLE Or OLEMISC_SETCLIENTSITEFIRST

        Using oKey As RegistryKey = Registry.ClassesRoot.CreateSubKey(ClassKeyName(t))
            oKey.CreateSubKey("Control").Close()
            Using oMisc As RegistryKey = oKey.CreateSubKey("MiscStatus")
                oMisc.SetValue("", "0")
                Using oAspect As RegistryKey = oMisc.CreateSubKey("1")
                    oAspect.SetValue("", CStr(iMisc))
                End Using
            End Using
            Using oLib As RegistryKey = oKey.CreateSubKey("TypeLib")
                oLib.SetValue("", New Guid(oTypeLib.Value).ToString("B"))
            End Using
            Using oVer As RegistryKey = oKey.CreateSubKey("Version")
                oVer.SetValue("", oVersion.Major & "." & oVersion.Minor)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Removes the keys RegisterControl wrote; the class key itself is left to regasm.
    ''' </summary>
    Friend Sub UnregisterControl(ByVal t As Type)
        Using oKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(ClassKeyName(t), True)
            If oKey Is Nothing Then Return
            For Each sName As String In masControlKeys
                oKey.DeleteSubKeyTree(sName, False)
            Next
        End Using
    End Sub

End Module
