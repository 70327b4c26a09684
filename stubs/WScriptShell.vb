' Stand-in for the Windows Script Host shell object ("WScript.Shell"), which is COM and does not
' exist under Mono. CreateObject("WScript.Shell") finds this class by its ProgId. Only the members
' the programs call are here: RegWrite, SpecialFolders and CreateShortcut.

<Runtime.InteropServices.ProgId("WScript.Shell"), Runtime.InteropServices.ComVisible(True)>
Public Class WScriptShell

    ''' <summary>Writes a value into the registry store; a key ending in "\" sets that key's default value.</summary>
    Public Sub RegWrite(ByVal Name As String, ByVal Value As Object, Optional ByVal Type As String = "REG_SZ")
        Dim cut As Integer = Name.LastIndexOf("\"c)
        Dim keyPath As String = Name.Substring(0, cut)
        Dim valueName As String = Name.Substring(cut + 1)
        Dim first As Integer = keyPath.IndexOf("\"c)
        Dim hive As Microsoft.Win32.RegistryKey = HiveOf(If(first < 0, keyPath, keyPath.Substring(0, first)))
        Using key As Microsoft.Win32.RegistryKey = If(first < 0, hive, hive.CreateSubKey(keyPath.Substring(first + 1)))
            Select Case UCase(Type)
                Case "REG_DWORD" : key.SetValue(valueName, CInt(Value), Microsoft.Win32.RegistryValueKind.DWord)
                Case "REG_EXPAND_SZ" : key.SetValue(valueName, CStr(Value), Microsoft.Win32.RegistryValueKind.ExpandString)
                Case Else : key.SetValue(valueName, CStr(Value), Microsoft.Win32.RegistryValueKind.String)
            End Select
        End Using
    End Sub

    Private Shared Function HiveOf(ByVal Name As String) As Microsoft.Win32.RegistryKey
        Select Case UCase(Name)
            Case "HKEY_CLASSES_ROOT", "HKCR" : Return Microsoft.Win32.Registry.ClassesRoot
            Case "HKEY_CURRENT_USER", "HKCU" : Return Microsoft.Win32.Registry.CurrentUser
            Case "HKEY_LOCAL_MACHINE", "HKLM" : Return Microsoft.Win32.Registry.LocalMachine
            Case "HKEY_USERS" : Return Microsoft.Win32.Registry.Users
            Case Else : Throw New ArgumentException("Invalid root in registry key """ & Name & """.")
        End Select
    End Function

    ''' <summary>The path of a special folder of the user, such as "Desktop".</summary>
    Public Function SpecialFolders(ByVal Name As String) As String
        Dim folder As Environment.SpecialFolder
        If Not [Enum].TryParse(Name, True, folder) Then Return ""
        Dim p As String = Environment.GetFolderPath(folder)
        If p <> "" Then IO.Directory.CreateDirectory(p)
        Return p
    End Function

    Public Function CreateShortcut(ByVal PathLink As String) As WshShortcut
        Return New WshShortcut(PathLink)
    End Function
End Class

''' <summary>A shortcut that Save writes as a shell link (.lnk) file.</summary>
Public Class WshShortcut
    Public ReadOnly FullName As String
    Public TargetPath As String = ""
    Public Description As String = ""
    Public WindowStyle As Integer = 1

    Public Sub New(ByVal PathLink As String)
        FullName = PathLink
    End Sub

    ''' <summary>Header of 76 bytes, then the description (NAME_STRING) and the target (RELATIVE_PATH) as counted UTF-16 strings.</summary>
    Public Sub Save()
        Using w As New IO.BinaryWriter(IO.File.Create(FullName))
            w.Write(&H4C)
            w.Write(New Guid("00021401-0000-0000-C000-000000000046").ToByteArray)
            w.Write(&H4 Or &H8 Or &H80) 'HasName, HasRelativePath, IsUnicode
            w.Write(New Byte(35) {}) 'attributes, times, file size, icon index
            w.Write(WindowStyle)
            w.Write(New Byte(11) {}) 'hot key and reserved
            For Each s As String In {Description, TargetPath}
                w.Write(CUShort(s.Length))
                w.Write(System.Text.Encoding.Unicode.GetBytes(s))
            Next
        End Using
    End Sub
End Class
