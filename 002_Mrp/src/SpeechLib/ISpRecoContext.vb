' Declares managed views of speech-recognition COM interfaces so .NET code can call native objects
' directly through their vtables. The interfaces cover numeric properties, phonetic conversion,
' token categories, recognition categories, token binding, alphabet selection and the recognition
' context. Each one is ComImport with InterfaceIsIUnknown, so the runtime maps members to vtable
' slots strictly in declaration order after the three IUnknown slots, and each Guid must equal the
' native IID used by QueryInterface. Members declared as Sub let the runtime turn a failing
' HRESULT into a COMException, while the one PreserveSig member keeps its raw return. Derived
' interfaces restate their bases' members with Shadows, because managed inheritance does not place
' base slots into a derived COM vtable.
#Disable Warning BC42333 ' 已将类 'SpeechLib.ISpRecoContext' 标记为 ComConversionLoss，因为它包含一个 VT_VOID 输出参数“pfnCallback”
Namespace SpeechLib
''' <summary>
''' Two slots that set or read a numeric property by name; the name is marshaled as a
''' null-terminated UTF-16 string for the duration of the call, and any failing HRESULT, for example
''' from probing a property the object lacks, arrives as an exception rather than a sentinel value.
''' </summary>
<System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FRestricted),
 System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown),
 System.Runtime.InteropServices.ComVisible(True), System.Runtime.InteropServices.Guid("5B4FB971-B115-4DE1-AD97-E482E3BF6EE4")>
Public Interface ISpProperties

    ''' <summary>
    ''' int SetPropertyNum([MarshalAs(UnmanagedType.LPWStr)]  string pName,  int lValue);
    ''' </summary>
    ''' <param name="pName"></param>
    ''' <param name="lValue"></param>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub SetPropertyNum(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> pName As [String], <System.Runtime.InteropServices.[In]()> lValue As Int32)


    ''' <summary>
    ''' int GetPropertyNum([MarshalAs(UnmanagedType.LPWStr)]  string pName,  out int pLValue);
    ''' </summary>
    ''' <param name="pName"></param>
    ''' <param name="plValue"></param>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub GetPropertyNum(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> pName As [String], <System.Runtime.InteropServices.Out()> ByRef plValue As Int32)

End Interface

''' <summary>
'''  uuid(133ADCD4-19B4-4020-9FDC-842E78253B17)
''' </summary>
<System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FRestricted),
 System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown),
 System.Runtime.InteropServices.ComVisible(True), System.Runtime.InteropServices.Guid("133ADCD4-19B4-4020-9FDC-842E78253B17")>
Public Interface ISpPhoneticAlphabetConverter
    ''' <summary>
    ''' HRESULT GetLangId (  WORD *pLangID);
    ''' </summary>
    ''' <param name="pLangID"></param>
    ''' <remarks></remarks>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub GetLangId(<System.Runtime.InteropServices.Out()> ByRef pLangID As UInt16)
    ''' <summary>
    ''' HRESULT SetLangId (  WORD LangId);
    ''' </summary>
    ''' <param name="LangID"></param>
    ''' <remarks></remarks>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub SetLangId(LangId As UInt16)
    ''' <summary>
    ''' HRESULT SAPI2UPS (  const WCHAR *pszSAPIId,  WCHAR *pszUPSId,  UINT cMaxLength);
    ''' </summary>
    ''' <param name="pszSAPIId"></param>
    ''' <param name="pszUPSId"></param>
    ''' <param name="cMaxLength"></param>
    ''' <remarks></remarks>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub SAPI2UPS(<System.Runtime.InteropServices.[In]>
                 ByRef pszSAPIId As UInt16, <System.Runtime.InteropServices.Out()>
                 ByRef pszUPSId As UInt16, cMaxLength As UInt32)

    ''' <summary>
    '''HRESULT UPS2SAPI (  const WCHAR *pszUPSId,  WCHAR *pszSAPIId,  UINT cMaxLength);
    ''' </summary>
    ''' <param name="pszUPSId"></param>
    ''' <param name="pszSAPIId"></param>
    ''' <param name="cMaxLength"></param>
    ''' <remarks></remarks>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub UPS2SAPI(<System.Runtime.InteropServices.[In]>
                ByRef pszUPSId As UInt16, <System.Runtime.InteropServices.Out()>
                ByRef pszSAPIId As UInt16, cMaxLength As UInt32)

    ''' <summary>
    ''' HRESULT GetMaxConvertLength (  UINT cSrcLength,  BOOL bSAPI2UPS,  UINT *pcMaxDestLength);
    ''' </summary>
    ''' <param name="cSrcLength"></param>
    ''' <param name="bSAPI2UPS"></param>
    ''' <param name="pcMaxDestLength"></param>
    ''' <remarks></remarks>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub GetMaxConvertLength(cSrcLength As UInt32, bSAPI2UPS As [Int32], <System.Runtime.InteropServices.Out()> ByRef pcMaxDestLength As UInt32)
End Interface


''' <summary>
''' uuid(8445C581-0CAC-4A38-ABFE-9B2CE2826455),
''' </summary>
<System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FRestricted),
 System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown),
 System.Runtime.InteropServices.ComVisible(True), System.Runtime.InteropServices.Guid("8445C581-0CAC-4A38-ABFE-9B2CE2826455")>
Public Interface ISpPhoneConverter
    Inherits ISpObjectWithToken

    ''' <summary>
    ''' HRESULT SetObjectToken (  ISpObjectToken * pToken);
    ''' </summary>
    ''' <param name="pToken"></param>
    <System.Runtime.InteropServices.ComVisible(True)>
    Shadows Sub SetObjectToken(<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByVal pToken As ISpObjectToken)

    ''' <summary>
    ''' HRESULT GetObjectToken (  ISpObjectToken ** ppToken);
    ''' </summary>
    ''' <param name="ppToken"></param>
    <System.Runtime.InteropServices.ComVisible(True)>
    Shadows Sub GetObjectToken(<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByRef ppToken As ISpObjectToken)

    ''' <summary>
    '''  HRESULT PhoneToId (  const WCHAR *pszPhone,  SPPHONEID *pId);
    ''' </summary>
    ''' <param name="pszPhone"></param>
    ''' <param name="pId"></param>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub PhoneToId(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> pszPhone As [String], <System.Runtime.InteropServices.Out()> ByRef pId As UInt16)

    ''' <summary>
    ''' HRESULT IdToPhone (  const SPPHONEID *pId,  WCHAR *pszPhone);
    ''' </summary>
    ''' <param name="pId"></param>
    ''' <param name="pszPhone"></param>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub IdToPhone(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> pId As [String], <System.Runtime.InteropServices.Out()> ByRef pszPhone As UInt16)

End Interface
''' <summary>
''' The members from SetData through EnumValues restate ISpDataKey in its vtable order, and the
''' category's own slots follow from SetId onward; moving, removing or inserting any member shifts
''' every later slot and silently calls the wrong native method, with no compile error to catch it.
''' </summary>
<System.Runtime.InteropServices.ComImport()> _
<System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FRestricted)> _
<System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)> _
<System.Runtime.InteropServices.ComVisible(True)> _
    <System.Runtime.InteropServices.Guid("2D3D3845-39AF-4850-BBF9-40B49780011D")> _
    Public Interface ISpObjectTokenCategory
    Inherits SpeechLib.ISpDataKey
    ''' <summary>
    ''' Because pData is ByRef Byte, the native side receives the address of that single byte and
    ''' reads cbData bytes starting there, so a caller passes the first element of an array that is
    ''' at least cbData bytes long.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub SetData(<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszValueName As String, ByVal cbData As UInteger, ByRef pData As Byte)
    ''' <summary>
    ''' Neither ByRef argument carries an In or Out attribute, so both are copied in and back out:
    ''' pcbData goes in as a count and returns the value the native call left there, while pData
    ''' again supplies the address of the first byte of the caller's buffer.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub GetData(
<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszValueName As String, ByRef pcbData As UInteger, _
    ByRef pData As Byte)
    ''' <summary>
    ''' Both strings are converted to native UTF-16 only for the duration of the call, so the native
    ''' object has to copy them if it wants to keep them.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub SetStringValue(
<System.Runtime.InteropServices.[In]() _
  , System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszValueName As String, _
  <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszValue As String)
    ''' <summary>
    ''' On return the marshaler converts the native string into a managed String and frees the
    ''' native buffer with CoTaskMemFree, so the caller only receives a plain String and has nothing
    ''' to release.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub GetStringValue(
<System.Runtime.InteropServices.[In]() _
   , System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszValueName As String,
 <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> <System.Runtime.InteropServices.Out()> ByRef ppszValue As String)
    ''' <summary>
    ''' A native DWORD maps to UInteger, so values above Integer.MaxValue round-trip unchanged
    ''' instead of turning negative.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub SetDWORD(
<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszValueName As String, ByVal dwValue As UInteger)
    ''' <summary>
    ''' pdwValue is ByRef without attributes, so whatever the caller puts in is also sent to the
    ''' native side before the result is written back.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub GetDWORD(
<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszValueName As String, ByRef pdwValue As UInteger)
    ''' <summary>
    ''' The subkey returns wrapped in a runtime callable wrapper; its native reference is released
    ''' only when that wrapper is collected or explicitly released through Marshal.ReleaseComObject.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub OpenKey(
<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszSubKeyName As String, _
<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByRef ppSubKey As SpeechLib.ISpDataKey)
    ''' <summary>
    ''' Has the same out-parameter shape as OpenKey, so a caller can handle the returned ISpDataKey
    ''' from either method in the same way.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub CreateKey(
<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszSubKey As String, _
<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByRef ppSubKey As SpeechLib.ISpDataKey)
    ''' <summary>
    ''' Takes only the subkey name, which is marshaled in as UTF-16 and never written back.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub DeleteKey(
<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszSubKey As String)
    ''' <summary>
    ''' The value name is marked In, so nothing is copied back to the caller after the call returns.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub DeleteValue(
<System.Runtime.InteropServices.[In]() _
  , System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszValueName As String)
    ''' <summary>
    ''' Index picks which subkey name to fetch, and the name comes back as a managed String whose
    ''' native buffer is freed by the marshaler.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub EnumKeys([Index] As UInteger, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> <System.Runtime.InteropServices.Out()> ByRef ppszSubKeyName As String)
    ''' <summary>
    ''' Mirrors EnumKeys one slot later, with the same string handling, but lists value names
    ''' instead of subkey names.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub EnumValues([Index] As UInteger, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> <System.Runtime.InteropServices.Out()> ByRef ppszValueName As String)
    ''' <summary>
    ''' First category-specific slot; fCreateIfNotExist is a Win32 BOOL carried as Int32, so 0 means
    ''' false and any nonzero value means true.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)> _
    Sub SetId(
<System.Runtime.InteropServices.[In]() _
  , System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszCategoryId As String, _
ByVal fCreateIfNotExist As Int32)
    ''' <summary>
    ''' The CoMem-allocated identifier is copied into a managed String and its native buffer is
    ''' freed during unmarshaling.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)> _
    Sub GetId(<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> <System.Runtime.InteropServices.Out()> ByRef ppszCoMemCategoryId As String)
    ''' <summary>
    ''' The SPDATAKEYLOCATION value is passed by value as its underlying integer, and the chosen
    ''' data key returns as an interface wrapper.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)> _
    Sub GetDataKey(ByVal spdkl As SpeechLib.SPDATAKEYLOCATION, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByRef ppDataKey As SpeechLib.ISpDataKey)
    ''' <summary>
    ''' Both attribute filter strings are marked In only; the enumerator comes back wrapped as the
    ''' declared type.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)> _
    Sub EnumTokens(
<System.Runtime.InteropServices.[In]() _
  , System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pzsReqAttribs As String, _
<System.Runtime.InteropServices.[In]() _
  , System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszOptAttribs As String, _
<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> <System.Runtime.InteropServices.Out()> ByRef ppEnum As SpeechLib.SpMMAudioEnum)
    ''' <summary>
    ''' The token identifier is copied in as UTF-16 and is not read back after the call.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)> _
    Sub SetDefaultTokenId(
<System.Runtime.InteropServices.[In]() _
  , System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszTokenId As String)
    ''' <summary>
    ''' As with GetId, the native CoMem string is converted to a managed String and freed during
    ''' unmarshaling.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)> _
    Sub GetDefaultTokenId(<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> <System.Runtime.InteropServices.Out()> ByRef ppszCoMemTokenId As String)
End Interface

''' <summary>
''' A single-slot interface; GetType is bracketed because it is a Visual Basic keyword, and the
''' bracket only escapes the name without changing the vtable slot it maps to.
''' </summary>
<System.Runtime.InteropServices.ComImport(),
 System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FRestricted),
 System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown),
 System.Runtime.InteropServices.Guid("DA0CD0F9-14A2-4F09-8C2A-85CC48979345"),
 System.Runtime.InteropServices.ComVisible(True)>
Public Interface ISpRecoCategory
    ''' <summary>
    ''' HRESULT GetType (  SPCATEGORYTYPE * peCategoryType);
    ''' </summary>
    ''' <param name="peCategoryType"></param>
    ''' <remarks></remarks>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub [GetType](<System.Runtime.InteropServices.Out()> ByRef peCategoryType As SpeechLib.SPCATEGORYTYPE)

End Interface


''' <summary>
''' Two-slot base that binds an object to a token; ISpPhoneConverter restates these same two members
''' first, in this same order, so its own slots line up after them.
''' </summary>
<System.Runtime.InteropServices.ComImport(),
 System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FRestricted),
 System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown),
 System.Runtime.InteropServices.Guid("5B559F40-E952-11D2-BB91-00C04F8EE6C0"),
 System.Runtime.InteropServices.ComVisible(True)> _
Public Interface ISpObjectWithToken
    ''' <summary>
    ''' HRESULT SetObjectToken (  ISpObjectToken * pToken);
    ''' </summary>
    ''' <param name="pToken"></param>
    <System.Runtime.InteropServices.ComVisible(True)> _
    Sub SetObjectToken(<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByVal pToken As ISpObjectToken)
    ''' <summary>
    ''' HRESULT GetObjectToken (  ISpObjectToken ** ppToken);
    ''' </summary>
    ''' <param name="ppToken"></param>
    <System.Runtime.InteropServices.ComVisible(True)> _
    Sub GetObjectToken(<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByRef ppToken As ISpObjectToken)
End Interface


''' <summary>
''' Native BOOLs are carried as Int32, so a nonzero pfIsUPS means true; the IDL default of 1 for
''' fForceUPS is not part of the managed signature, so callers must always pass it explicitly.
''' </summary>
<System.Runtime.InteropServices.ComImport(), _
 System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FRestricted), _
 System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown), _
 System.Runtime.InteropServices.Guid("B2745EFD-42CE-48CA-81F1-A96E02538A90"), _
 System.Runtime.InteropServices.ComVisible(True)> _
Public Interface ISpPhoneticAlphabetSelection
    ''' <summary>
    ''' HRESULT IsAlphabetUPS (  BOOL * pfIsUPS);
    ''' </summary>
    ''' <param name="pfIsUPS"></param>
    ''' <remarks></remarks>
    <System.Runtime.InteropServices.ComVisible(True)> _
    Sub IsAlphabetUPS(<System.Runtime.InteropServices.[Out]()> ByRef pfIsUPS As [Int32])
    ''' <summary>
    ''' HRESULT SetAlphabetToUPS (/*[in, defaultvalue(1)]*/  BOOL fForceUPS);
    ''' </summary>
    ''' <param name="fForceUPS"></param>
    ''' <remarks></remarks>
    <System.Runtime.InteropServices.ComVisible(True)> _
    Sub SetAlphabetToUPS(fForceUPS As [Int32])
End Interface


''' <summary>
''' The ten Shadows members restate the inherited event-source slots in their native order, and the
''' context's own slots begin at GetRecognizer; ComConversionLoss records that part of the native
''' signature could not be expressed exactly in managed form.
''' </summary>
<System.Runtime.InteropServices.ComImport(),
 System.Runtime.InteropServices.Guid("F740A62F-7C15-489E-8234-940A33D9272D"),
 System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FRestricted),
 System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown),
 System.Runtime.InteropServices.ComConversionLoss(),
 System.Runtime.InteropServices.ComVisible(True)>
Public Interface ISpRecoContext
    Inherits ISpEventSource

    ''' <summary>
    ''' Passes the sink as a COM interface pointer, so the native side holds its own reference to
    ''' the managed object that implements ISpNotifySink.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Shadows Sub SetNotifySink(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByVal pNotifySink As ISpNotifySink)
    ''' <summary>
    ''' The window is supplied through a _RemotableHandle passed by reference, and the message
    ''' number and two parameter values are handed to the native side together with it.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Shadows Sub SetNotifyWindowMessage(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.ComAliasName("SpeechLib.wireHWND")> ByRef hWnd As _RemotableHandle,
                                       <System.Runtime.InteropServices.[In]()> ByVal Msg As UInt32,
                                       <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.ComAliasName("SpeechLib.UINT_PTR")> ByVal wParam As UInt32,
                                       <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.ComAliasName("SpeechLib.LONG_PTR")> ByVal lParam As Int32)
    ''' <summary>
    ''' The callback arrives as a raw IntPtr; a delegate turned into a function pointer must stay
    ''' referenced for as long as notifications can arrive, or the garbage collector may collect it.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Shadows Sub SetNotifyCallbackFunction(<System.Runtime.InteropServices.[In]()> ByRef pfnCallback As IntPtr,
                                          <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.ComAliasName("SpeechLib.UINT_PTR")> ByVal wParam As UInt32,
                                          <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.ComAliasName("SpeechLib.LONG_PTR")> ByVal lParam As Int32)
    ''' <summary>
    ''' Has the same three-argument shape as SetNotifyCallbackFunction, so the same lifetime rule
    ''' applies to whatever object the pointer refers to.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Shadows Sub SetNotifyCallbackInterface(<System.Runtime.InteropServices.[In]()> ByRef pSpCallback As IntPtr,
                                           <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.ComAliasName("SpeechLib.UINT_PTR")> ByVal wParam As UInt32,
                                           <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.ComAliasName("SpeechLib.LONG_PTR")> ByVal lParam As Int32)
    ''' <summary>
    ''' Takes no arguments and selects event-based notification for this context.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Shadows Sub SetNotifyWin32Event()
    ''' <summary>
    ''' Blocks the calling thread for up to dwMilliseconds, so calling it on a UI thread freezes
    ''' that thread for the whole wait.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Shadows Sub WaitForNotifyEvent(<System.Runtime.InteropServices.[In]()> ByVal dwMilliseconds As UInt32)
    ''' <summary>
    ''' PreserveSig stops the runtime from treating the return value as an HRESULT; the IntPtr is
    ''' exactly what the native method returns, and no exception is raised from this call.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True), System.Runtime.InteropServices.PreserveSig()>
    Shadows Function GetNotifyEventHandle() As IntPtr
    ''' <summary>
    ''' Both masks are 64-bit values passed by value, one selecting the events that trigger
    ''' notification and the other the events that get queued.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Shadows Sub SetInterest(<System.Runtime.InteropServices.[In]()> ByVal ullEventInterest As UInt64, <System.Runtime.InteropServices.[In]()> ByVal ullQueuedInterest As UInt64)
    ''' <summary>
    ''' pulFetched reports how many events the native call actually delivered, which can be fewer
    ''' than the ulCount that was requested.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Shadows Sub GetEvents(<System.Runtime.InteropServices.[In]()> ByVal ulCount As UInt32, <System.Runtime.InteropServices.Out()> ByRef pEventArray As SPEVENT, <System.Runtime.InteropServices.Out()> ByRef pulFetched As UInt32)
    ''' <summary>
    ''' The SPEVENTSOURCEINFO structure is filled by the native side and then copied out to the
    ''' caller.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Shadows Sub GetInfo(<System.Runtime.InteropServices.Out()> ByRef pInfo As SPEVENTSOURCEINFO)
    ''' <summary>
    ''' First slot that belongs to the context itself rather than to its inherited event-source
    ''' layer.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub GetRecognizer(<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> <System.Runtime.InteropServices.Out()> ByRef ppRecognizer As ISpRecognizer)
    ''' <summary>
    ''' ullGrammarID is a 64-bit value the caller chooses, and the new grammar returns as an
    ''' interface wrapper.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub CreateGrammar(<System.Runtime.InteropServices.[In]()> ByVal ullGrammarID As UInt64, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> <System.Runtime.InteropServices.Out()> ByRef ppGrammar As ISpRecoGrammar)
    ''' <summary>
    ''' The status structure is marked Out, so its contents on entry are ignored and overwritten by
    ''' the native call.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub GetStatus(<System.Runtime.InteropServices.Out()> ByRef pStatus As SPRECOCONTEXTSTATUS)
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub GetMaxAlternates(<System.Runtime.InteropServices.[In]()> ByRef pcAlternates As UInt32)
    ''' <summary>
    ''' cAlternates is passed by value as an unsigned 32-bit count.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub SetMaxAlternates(<System.Runtime.InteropServices.[In]()> ByVal cAlternates As UInt32)
    ''' <summary>
    ''' The format Guid and the WaveFormatEx structure are passed by reference, so the native side
    ''' reads them at their addresses, while Options is passed by value.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub SetAudioOptions(<System.Runtime.InteropServices.[In]()> ByVal Options As SPAUDIOOPTIONS, <System.Runtime.InteropServices.[In]()> ByRef pAudioFormatId As System.Guid, <System.Runtime.InteropServices.[In]()> ByRef pWaveFormatEx As WaveFormatEx)
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub GetAudioOptions(<System.Runtime.InteropServices.[In]()> ByRef pOptions As SPAUDIOOPTIONS, <System.Runtime.InteropServices.Out()> ByRef pAudioFormatId As System.Guid, <System.Runtime.InteropServices.Out()> ByVal ppCoMemWFEX As IntPtr)
    ''' <summary>
    ''' The serialized result is passed by reference as a structure, and the rebuilt result returns
    ''' as an ISpRecoResult wrapper.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub DeserializeResult(<System.Runtime.InteropServices.[In]()> ByRef pSerializedResult As SPSERIALIZEDRESULT, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> <System.Runtime.InteropServices.Out()> ByRef ppResult As ISpRecoResult)
    ''' <summary>
    ''' ullStreamPosition is a 64-bit stream offset, while lparamEvent is a caller-chosen value
    ''' passed by value alongside it.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub Bookmark(<System.Runtime.InteropServices.[In]()> ByVal Options As SPBOOKMARKOPTIONS, <System.Runtime.InteropServices.[In]()> ByVal ullStreamPosition As UInt64, <System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.ComAliasName("SpeechLib.LONG_PTR")> ByVal lparamEvent As Int32)
    ''' <summary>
    ''' cch counts UTF-16 characters rather than bytes; for example, "hello world" is passed with
    ''' cch = 11.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub SetAdaptationData(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pAdaptationData As String, <System.Runtime.InteropServices.[In]()> ByVal cch As UInt32)
    ''' <summary>
    ''' dwReserved is passed through unchanged to the native method as an unsigned 32-bit value.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub Pause(ByVal dwReserved As UInt32)
    ''' <summary>
    ''' Resume is bracketed because it is a Visual Basic keyword; as with Pause, the reserved value
    ''' is passed through unchanged.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub [Resume](ByVal dwReserved As UInt32)
    ''' <summary>
    ''' fAllowFormatChanges is a Win32 BOOL carried as Int32, so any nonzero value means true.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub SetVoice(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByVal pVoice As ISpVoice, <System.Runtime.InteropServices.[In]()> ByVal fAllowFormatChanges As Int32)
    ''' <summary>
    ''' The voice comes back as an ISpVoice wrapper that holds its own native reference.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub GetVoice(<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> <System.Runtime.InteropServices.Out()> ByRef ppVoice As ISpVoice)
    ''' <summary>
    ''' Takes a 64-bit mask by value, in the same UInt64 form that SetInterest uses.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub SetVoicePurgeEvent(<System.Runtime.InteropServices.[In]()> ByVal ullEventInterest As UInt64)
    ''' <summary>
    ''' Returns the mask that is currently stored, through an Out parameter.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub GetVoicePurgeEvent(<System.Runtime.InteropServices.Out()> ByRef pullEventInterest As UInt64)
    ''' <summary>
    ''' The SPCONTEXTSTATE value is passed by value as its underlying integer.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub SetContextState(<System.Runtime.InteropServices.[In]()> ByVal eContextState As SPCONTEXTSTATE)
    ''' <summary>
    ''' Reads the current state back through an Out parameter; this is the last vtable slot of the
    ''' interface.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Sub GetContextState(<System.Runtime.InteropServices.Out()> ByRef peContextState As SPCONTEXTSTATE)
End Interface

End Namespace
#Enable Warning BC42333 ' 已将类 'SpeechLib.ISpRecoContext' 标记为 ComConversionLoss，因为它包含一个 VT_VOID 输出参数“pfnCallback”
