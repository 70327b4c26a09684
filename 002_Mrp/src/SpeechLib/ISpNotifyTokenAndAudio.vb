' Declares COM interop bindings for Speech API notification sources and sinks, a notify
' translator, object tokens and a multimedia-system audio device, so managed code can call native
' objects through their vtables. Every member is InternalCall on a ComImport interface, so the
' runtime turns each call into a jump to the native slot matching the member's position, and the
' declared order must match the native interface exactly. Where an interface inherits another, the
' base members are redeclared first with Shadows, because interop lays out only the members an
' interface declares itself. Failing HRESULTs come back as COMException, except from the three
' handle getters marked PreserveSig, which return their raw value.
Option Strict Off
Option Explicit On
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices

Namespace SpeechLib
''' <summary>
''' InterfaceType 1 is the IUnknown-only layout, so the first declared member sits right after
''' QueryInterface, AddRef and Release with no IDispatch slots between; the Guid is the id that
''' QueryInterface is asked for, so a cast to this interface fails with InvalidCastException if the
''' object does not answer to it.
''' </summary>
<ComImport(), InterfaceType(CType(1, Short)), Guid("5EFF4AEF-8487-11D2-961C-00C04F8EE628"), TypeLibType(CType(512, Short)), ComVisible(True)> _
Public Interface ISpNotifySource
	
	' ISpNotifySource Interface
	
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub SetNotifySink(<[In](), MarshalAs(UnmanagedType.Interface)> ByVal pNotifySink As ISpNotifySink)
	''' <summary>
	''' The window handle is passed ByRef as a marshaled handle structure rather than as a raw
	''' IntPtr, so callers must fill a _RemotableHandle variable and pass that variable.
	''' </summary>
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub SetNotifyWindowMessage(<[In](), ComAliasName("SpeechLib.wireHWND")> ByRef hWnd As _RemotableHandle, <[In]()> ByVal Msg As UInteger, <[In](), ComAliasName("SpeechLib.UINT_PTR")> ByVal wParam As UInteger, <[In](), ComAliasName("SpeechLib.LONG_PTR")> ByVal lParam As Integer)
	''' <summary>
	''' Because pfnCallback is ByRef, interop passes the address of the caller's IntPtr variable,
	''' not the value it holds.
	''' </summary>
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub SetNotifyCallbackFunction(<[In]()> ByRef pfnCallback As IntPtr, <[In](), ComAliasName("SpeechLib.UINT_PTR")> ByVal wParam As UInteger, <[In](), ComAliasName("SpeechLib.LONG_PTR")> ByVal lParam As Integer)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub SetNotifyCallbackInterface(<[In]()> ByRef pSpCallback As IntPtr, <[In](), ComAliasName("SpeechLib.UINT_PTR")> ByVal wParam As UInteger, <[In](), ComAliasName("SpeechLib.LONG_PTR")> ByVal lParam As Integer)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub SetNotifyWin32Event()
	''' <summary>
	''' dwMilliseconds is unsigned, so the whole 32-bit range is accepted without a sign check.
	''' </summary>
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub WaitForNotifyEvent(<[In]()> ByVal dwMilliseconds As UInteger)
	''' <summary>
	''' PreserveSig returns the native result directly as an IntPtr instead of reading it as an
	''' HRESULT, so no exception is raised here and the caller has to judge the returned handle
	''' itself.
	''' </summary>
	<MethodImpl(MethodImplOptions.PreserveSig Or MethodImplOptions.InternalCall), ComVisible(True)> _
	Function GetNotifyEventHandle() As IntPtr
	
End Interface
''' <summary>
''' Notify carries no arguments, so a sink learns only that something happened, not what.
''' </summary>
<ComImport(), Guid("259684DC-37C3-11D2-9603-00C04F8EE628"), TypeLibType(CType(512, Short)), InterfaceType(CType(1, Short)), ComVisible(True)> _
Public Interface ISpNotifySink
	
	' ISpNotifySink Interface
	
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub Notify()
	
End Interface
''' <summary>
''' Notify is redeclared with Shadows as the first member so it keeps the inherited sink slot;
''' without it each Init method would move up one slot and every call would reach the wrong native
''' function.
''' </summary>
<ComImport(), InterfaceType(CType(1, Short)), Guid("ACA16614-5D3D-11D2-960E-00C04F8EE628"), TypeLibType(CType(512, Short)), ComVisible(True)> _
Public Interface ISpNotifyTranslator
	Inherits ISpNotifySink
	
	' ISpNotifyTranslator Interface
	
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub Notify()
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub InitWindowMessage(<[In](), ComAliasName("SpeechLib.wireHWND")> ByRef hWnd As _RemotableHandle, <[In]()> ByVal Msg As UInteger, <[In](), ComAliasName("SpeechLib.UINT_PTR")> ByVal wParam As UInteger, <[In](), ComAliasName("SpeechLib.LONG_PTR")> ByVal lParam As Integer)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub InitCallback(<[In]()> ByRef pfnCallback As IntPtr, <[In](), ComAliasName("SpeechLib.UINT_PTR")> ByVal wParam As UInteger, <[In](), ComAliasName("SpeechLib.LONG_PTR")> ByVal lParam As Integer)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub InitSpNotifyCallback(<[In]()> ByRef pSpCallback As IntPtr, <[In](), ComAliasName("SpeechLib.UINT_PTR")> ByVal wParam As UInteger, <[In](), ComAliasName("SpeechLib.LONG_PTR")> ByVal lParam As Integer)
	''' <summary>
	''' fCloseHandleOnRelease is a Win32 BOOL carried as Integer: zero means false and any nonzero
	''' value means true.
	''' </summary>
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub InitWin32Event(ByVal hEvent As IntPtr, ByVal fCloseHandleOnRelease As Integer)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub Wait(<[In]()> ByVal dwMilliseconds As UInteger)
	''' <summary>
	''' Like the source's handle getter, this one is PreserveSig, so a bad result shows only in the
	''' returned IntPtr, never as an exception.
	''' </summary>
	<MethodImpl(MethodImplOptions.PreserveSig Or MethodImplOptions.InternalCall), ComVisible(True)> _
	Function GetEventHandle() As IntPtr
End Interface
''' <summary>
''' The twelve Shadows members restate ISpDataKey's slots in its order and the token members begin
''' at SetId. In SetData the ByRef Byte lets a caller pass the first element of a byte array, whose
''' address reaches the native side, with cbData giving how many bytes follow it.
''' </summary>
<ComImport(), Guid("14056589-E16C-11D2-BB90-00C04F8EE6C0"), InterfaceType(CType(1, Short)), TypeLibType(CType(512, Short)), ComVisible(True)> _
Public Interface ISpObjectToken
	Inherits ISpDataKey
	
	' ISpObjectToken Interface
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub SetData(<MarshalAs(UnmanagedType.LPWStr)> ByVal pszValueName As String, ByVal cbData As UInteger, ByRef pData As Byte)
	''' <summary>
	''' pcbData goes in and comes back, and pData must be the first element of a buffer at least as
	''' large as the size passed in, since the native side writes through that element's address.
	''' </summary>
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub GetData(<MarshalAs(UnmanagedType.LPWStr)> ByVal pszValueName As String, ByRef pcbData As UInteger, ByRef pData As Byte)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub SetStringValue(<[In](), MarshalAs(UnmanagedType.LPWStr)> ByVal pszValueName As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal pszValue As String)
	''' <summary>
	''' For an Out LPWStr the marshaler copies the native wide string into a managed String and
	''' frees the native buffer with CoTaskMemFree, so callers need no manual release; the same
	''' holds for every Out string below.
	''' </summary>
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub GetStringValue(<[In](), MarshalAs(UnmanagedType.LPWStr)> ByVal pszValueName As String, <Out(), MarshalAs(UnmanagedType.LPWStr)> ByRef ppszValue As String)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub SetDWORD(<MarshalAs(UnmanagedType.LPWStr)> ByVal pszValueName As String, ByVal dwValue As UInteger)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub GetDWORD(<MarshalAs(UnmanagedType.LPWStr)> ByVal pszValueName As String, ByRef pdwValue As UInteger)
	''' <summary>
	''' The sub-key arrives as a runtime callable wrapper typed as ISpDataKey, not as
	''' ISpObjectToken.
	''' </summary>
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub OpenKey(<MarshalAs(UnmanagedType.LPWStr)> ByVal pszSubKeyName As String, <MarshalAs(UnmanagedType.Interface)> ByRef ppSubKey As ISpDataKey)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub CreateKey(<MarshalAs(UnmanagedType.LPWStr)> ByVal pszSubKey As String, <MarshalAs(UnmanagedType.Interface)> ByRef ppSubKey As ISpDataKey)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub DeleteKey(<MarshalAs(UnmanagedType.LPWStr)> ByVal pszSubKey As String)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub DeleteValue(<[In](), MarshalAs(UnmanagedType.LPWStr)> ByVal pszValueName As String)
	''' <summary>
	''' No member here is PreserveSig, so any failing call during a loop over Index throws
	''' COMException, and the loop must catch it in order to stop.
	''' </summary>
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub EnumKeys(ByVal Index As UInteger, <Out(), MarshalAs(UnmanagedType.LPWStr)> ByRef ppszSubKeyName As String)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub EnumValues(ByVal Index As UInteger, <Out(), MarshalAs(UnmanagedType.LPWStr)> ByRef ppszValueName As String)
	''' <summary>
	''' fCreateIfNotExist is a BOOL as Integer, zero for false and nonzero for true.
	''' </summary>
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub SetId(<MarshalAs(UnmanagedType.LPWStr)> ByVal pszCategoryId As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal pszTokenId As String, ByVal fCreateIfNotExist As Integer)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub GetId(<Out(), MarshalAs(UnmanagedType.LPWStr)> ByRef ppszCoMemTokenId As String)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub GetCategory(<MarshalAs(UnmanagedType.Interface)> ByRef ppTokenCategory As ISpObjectTokenCategory)
	''' <summary>
	''' ppvObject returns a raw interface pointer for riid rather than a wrapped object; under COM
	''' rules the caller owns that reference and must wrap it with Marshal.GetObjectForIUnknown or
	''' release it with Marshal.Release.
	''' </summary>
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub CreateInstance(<[In](), MarshalAs(UnmanagedType.IUnknown)> ByVal pUnkOuter As Object, <[In]()> ByVal dwClsContext As UInteger, <[In]()> ByRef riid As System.Guid, <Out()> ByRef ppvObject As IntPtr)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub GetStorageFileName(<[In]()> ByRef clsidCaller As System.Guid, <[In](), MarshalAs(UnmanagedType.LPWStr)> ByVal pszValueName As String, <[In](), MarshalAs(UnmanagedType.LPWStr)> ByVal pszFileNameSpecifier As String, <[In]()> ByVal nFolder As UInteger, <Out(), MarshalAs(UnmanagedType.LPWStr)> ByRef ppszFilePath As String)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub RemoveStorageFileName(<[In]()> ByRef clsidCaller As System.Guid, <[In](), MarshalAs(UnmanagedType.LPWStr)> ByVal pszKeyName As String, <[In]()> ByVal fDeleteFile As Integer)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub Remove(ByRef pclsidCaller As System.Guid)
	''' <summary>
	''' pvExtraData and cbExtraData travel as a pointer and a byte count, and pfSupported comes back
	''' as a BOOL in an Integer, nonzero meaning supported.
	''' </summary>
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub IsUISupported(<[In](), MarshalAs(UnmanagedType.LPWStr)> ByVal pszTypeOfUI As String, <[In]()> ByVal pvExtraData As IntPtr, <[In]()> ByVal cbExtraData As UInteger, <[In](), MarshalAs(UnmanagedType.IUnknown)> ByVal punkObject As Object, <Out()> ByRef pfSupported As Integer)
	''' <summary>
	''' pvExtraData and cbExtraData pair the same way as in IsUISupported, and punkObject is passed
	''' as IUnknown.
	''' </summary>
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub DisplayUI(<[In](), ComAliasName("SpeechLib.wireHWND")> ByRef hWndParent As _RemotableHandle, <[In](), MarshalAs(UnmanagedType.LPWStr)> ByVal pszTitle As String, <[In](), MarshalAs(UnmanagedType.LPWStr)> ByVal pszTypeOfUI As String, <[In]()> ByVal pvExtraData As IntPtr, <[In]()> ByVal cbExtraData As UInteger, <[In](), MarshalAs(UnmanagedType.IUnknown)> ByVal punkObject As Object)
	''' <summary>
	''' pfMatches is also a BOOL in an Integer, so test it against zero rather than against one.
	''' </summary>
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub MatchesAttributes(<[In](), MarshalAs(UnmanagedType.LPWStr)> ByVal pszAttributes As String, <Out()> ByRef pfMatches As Integer)
	
End Interface
''' <summary>
''' Everything before GetDeviceId restates the inherited stream and ISpAudio slots in order,
''' EventHandle included. The device, handle and line members must stay last.
''' </summary>
<ComImport(), InterfaceType(CType(1, Short)), Guid("15806F6E-1D70-4B48-98E6-3B1A007509AB"), TypeLibType(CType(512, Short)), ComVisible(True)> _
Public Interface ISpMMSysAudio
	Inherits ISpAudio
	
	' ISpMMSysAudio
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub RemoteRead(<Out()> ByRef pv As Byte, <[In]()> ByVal cb As UInteger, <Out()> ByRef pcbRead As UInteger)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub RemoteWrite(<[In]()> ByRef pv As Byte, <[In]()> ByVal cb As UInteger, <Out()> ByRef pcbWritten As UInteger)
	''' <summary>
	''' The 64-bit positions are passed by value as the declared structures, and the new position
	''' comes back through the Out structure.
	''' </summary>
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub RemoteSeek(<[In]()> ByVal dlibMove As _LARGE_INTEGER, <[In]()> ByVal dwOrigin As UInteger, <Out()> ByRef plibNewPosition As _ULARGE_INTEGER)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub SetSize(<[In]()> ByVal libNewSize As _ULARGE_INTEGER)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub RemoteCopyTo(<[In](), MarshalAs(UnmanagedType.Interface)> ByVal pstm As IStream, <[In]()> ByVal cb As _ULARGE_INTEGER, <Out()> ByRef pcbRead As _ULARGE_INTEGER, <Out()> ByRef pcbWritten As _ULARGE_INTEGER)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub Commit(<[In]()> ByVal grfCommitFlags As UInteger)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub Revert()
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub LockRegion(<[In]()> ByVal libOffset As _ULARGE_INTEGER, <[In]()> ByVal cb As _ULARGE_INTEGER, <[In]()> ByVal dwLockType As UInteger)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub UnlockRegion(<[In]()> ByVal libOffset As _ULARGE_INTEGER, <[In]()> ByVal cb As _ULARGE_INTEGER, <[In]()> ByVal dwLockType As UInteger)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub Stat(<Out()> ByRef pstatstg As tagSTATSTG, <[In]()> ByVal grfStatFlag As UInteger)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub Clone(<Out(), MarshalAs(UnmanagedType.Interface)> ByRef ppstm As IStream)
	''' <summary>
	''' ppCoMemWaveFormatEx is ByVal IntPtr, so the native side receives the value itself as the
	''' address of a pointer slot; the caller must supply memory for one pointer and read the
	''' pointer written there afterwards.
	''' </summary>
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub GetFormat(ByRef pguidFormatId As System.Guid, ByVal ppCoMemWaveFormatEx As IntPtr)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub SetState(<[In](), ComAliasName("SpeechLib.SPAUDIOSTATE")> ByVal NewState As SPAUDIOSTATE, <[In]()> ByVal ullReserved As ULong)
	''' <summary>
	''' The format structure is passed ByRef, so the native side receives its address; the caller's
	''' variable must stay filled in for the length of the call.
	''' </summary>
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub SetFormat(<[In]()> ByRef rguidFmtId As System.Guid, <[In]()> ByRef pWaveFormatEx As WaveFormatEx)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub GetStatus(<Out()> ByRef pStatus As SPAUDIOSTATUS)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub SetBufferInfo(<[In]()> ByRef pBuffInfo As SPAUDIOBUFFERINFO)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub GetBufferInfo(<Out()> ByRef pBuffInfo As SPAUDIOBUFFERINFO)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub GetDefaultFormat(<Out()> ByRef pFormatId As System.Guid, <Out()> ByVal ppCoMemWaveFormatEx As IntPtr)
	''' <summary>
	''' This inherited slot is PreserveSig as well, so it returns a bare handle and never throws.
	''' </summary>
	<MethodImpl(MethodImplOptions.PreserveSig Or MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Function EventHandle() As IntPtr
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub GetVolumeLevel(<Out()> ByRef pLevel As UInteger)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub SetVolumeLevel(<[In]()> ByVal Level As UInteger)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub GetBufferNotifySize(<Out()> ByRef pcbSize As UInteger)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Shadows Sub SetBufferNotifySize(<[In]()> ByVal cbSize As UInteger)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub GetDeviceId(<Out()> ByRef puDeviceId As UInteger)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub SetDeviceId(<[In]()> ByVal uDeviceId As UInteger)
	''' <summary>
	''' pHandle is ByRef without Out, so the caller's current value is copied in before the native
	''' handle is copied back.
	''' </summary>
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub GetMMHandle(ByRef pHandle As IntPtr)
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub GetLineId(<Out()> ByRef puLineId As UInteger)
	''' <summary>
	''' The line id is a plain unsigned value with no range check on the managed side.
	''' </summary>
	<MethodImpl(MethodImplOptions.InternalCall), ComVisible(True)> _
	Sub SetLineId(<[In]()> ByVal uLineId As UInteger)
End Interface
End Namespace
