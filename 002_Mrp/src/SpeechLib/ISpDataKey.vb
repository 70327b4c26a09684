Namespace SpeechLib
''' <summary>
''' Settings key holding named values and subkeys. Because of LPWStr, every name and string value
''' crosses as a null-terminated UTF-16 string.
''' </summary>
<System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("14056581-E16C-11D2-BB90-00C04F8EE6C0"), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown), System.Runtime.InteropServices.ComVisible(True)> _
Public Interface ISpDataKey
    ''' <summary>
    ''' The native side reads cbData bytes starting at pData's address, so pass the first element of
    ''' a Byte array that is at least cbData long. For a 16-byte array, pass arr(0) and 16.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub SetData(<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszValueName As String, ByVal cbData As UInteger, ByRef pData As System.Byte)
    ''' <summary>
    ''' pcbData and pData are ByRef with no direction attribute, so both go in and come back.
    ''' pcbData should carry the size of the array behind pData, because the native side writes
    ''' through that single address and the count is the only size it receives.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub GetData(<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszValueName As String, ByRef pcbData As UInteger, ByRef pData As System.Byte)
    ''' <summary>
    ''' Both strings are copied into native UTF-16 for the call. A ByVal String is sent in only,
    ''' whether or not it carries the In attribute, so neither string is changed by the call.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub SetStringValue(<System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszValueName As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszValue As String)
    ''' <summary>
    ''' The marshaler builds a managed String from the returned native string and then frees the
    ''' native buffer with CoTaskMemFree, so the caller holds no native memory afterwards.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub GetStringValue(<System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszValueName As String, <System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByRef ppszValue As String)
    ''' <summary>
    ''' dwValue crosses as an unsigned 32-bit number, so values above Integer.MaxValue fit, up to
    ''' 4294967295.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub SetDWORD(<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszValueName As String, ByVal dwValue As UInteger)
    ''' <summary>
    ''' pdwValue is ByRef with no Out attribute, so its starting value is sent across as well as
    ''' received back.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub GetDWORD(<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszValueName As String, ByRef pdwValue As UInteger)
    ''' <summary>
    ''' ppSubKey is marshaled as a COM interface in both directions. Pass a variable set to Nothing
    ''' and it comes back holding a wrapper typed as ISpDataKey, so calls can go on down the tree
    ''' from it.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub OpenKey(<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszSubKeyName As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByRef ppSubKey As ISpDataKey)
    ''' <summary>
    ''' Has the same shape as OpenKey, and the ISpDataKey that comes back is used the same way.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub CreateKey(<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszSubKey As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByRef ppSubKey As ISpDataKey)
    ''' <summary>
    ''' Takes only the subkey name. With no PreserveSig, a failing HRESULT arrives as an exception
    ''' rather than a return value.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub DeleteKey(<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszSubKey As String)
    ''' <summary>
    ''' Names the value through pszValueName, just as SetData, SetStringValue and SetDWORD do.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub DeleteValue(<System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszValueName As String)
    ''' <summary>
    ''' Call with Index 0, 1, 2 and so on; each call yields one subkey name, converted and freed as
    ''' in GetStringValue. If the native side signals the end with a failing HRESULT, it surfaces as
    ''' an exception, so a loop needs a way to stop on it.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub EnumKeys(ByVal Index As UInteger, <System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByRef ppszSubKeyName As String)
    ''' <summary>
    ''' Works like EnumKeys but over value names, which can then be passed to GetData,
    ''' GetStringValue or GetDWORD.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub EnumValues(ByVal Index As UInteger, <System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByRef ppszValueName As String)
End Interface
End Namespace
