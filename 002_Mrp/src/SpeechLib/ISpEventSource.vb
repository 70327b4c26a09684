' Declares a managed view of a native COM object that raises events and lets callers take them out
' as SPEVENT records. The runtime builds a proxy from this interface, and each call goes straight
' to the matching slot in the native vtable. Callers pick a notification route with one of the
' SetNotify members, choose which events matter with SetInterest, then fetch them with GetEvents
' and can query the source with GetInfo.
Namespace SpeechLib
''' <summary>
''' The GUID must match the native interface identifier, and because the layout is IUnknown-based,
''' the order of the members below fixes each vtable slot.
''' </summary>
<System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("BE7A9CCE-5F9E-11D2-960F-00C04F8EE628"), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation), System.Runtime.InteropServices.ComVisible(True)> _
Public Interface ISpEventSource
    Inherits ISpNotifySource
    ''' <summary>
    ''' The base interface's members are repeated here with Shadows because interop interfaces do
    ''' not inherit vtable slots from their bases, so removing or reordering them would send every
    ''' later call to the wrong native method.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub SetNotifySink(<System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByVal pNotifySink As ISpNotifySink)
    ''' <summary>
    ''' The handle is passed by reference as a remotable structure, and Msg, wParam and lParam are
    ''' handed to the native side unchanged.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub SetNotifyWindowMessage(<System.Runtime.InteropServices.In(), System.Runtime.InteropServices.ComAliasName("SpeechLib.wireHWND")> ByRef hWnd As _RemotableHandle, <System.Runtime.InteropServices.In()> ByVal Msg As UInteger, <System.Runtime.InteropServices.In(), System.Runtime.InteropServices.ComAliasName("SpeechLib.UINT_PTR")> ByVal wParam As UInteger, <System.Runtime.InteropServices.In(), System.Runtime.InteropServices.ComAliasName("SpeechLib.LONG_PTR")> ByVal lParam As Integer)
    ''' <summary>
    ''' The callback arrives as a raw pointer passed by reference, so the caller must keep whatever
    ''' it points to alive while notifications can still fire.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub SetNotifyCallbackFunction(<System.Runtime.InteropServices.In()> ByRef pfnCallback As System.IntPtr, <System.Runtime.InteropServices.In(), System.Runtime.InteropServices.ComAliasName("SpeechLib.UINT_PTR")> ByVal wParam As UInteger, <System.Runtime.InteropServices.In(), System.Runtime.InteropServices.ComAliasName("SpeechLib.LONG_PTR")> ByVal lParam As Integer)
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub SetNotifyCallbackInterface(<System.Runtime.InteropServices.In()> ByRef pSpCallback As System.IntPtr, <System.Runtime.InteropServices.In(), System.Runtime.InteropServices.ComAliasName("SpeechLib.UINT_PTR")> ByVal wParam As UInteger, <System.Runtime.InteropServices.In(), System.Runtime.InteropServices.ComAliasName("SpeechLib.LONG_PTR")> ByVal lParam As Integer)
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub SetNotifyWin32Event()
    ''' <summary>
    ''' Without PreserveSig, only a failing HRESULT becomes an exception, so a success code other
    ''' than zero is dropped and the caller cannot tell it apart from zero.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub WaitForNotifyEvent(<System.Runtime.InteropServices.In()> ByVal dwMilliseconds As UInteger)
    ''' <summary>
    ''' PreserveSig makes the native return value itself the handle, so no HRESULT check or
    ''' exception happens on this call.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Function GetNotifyEventHandle() As System.IntPtr
    ''' <summary>
    ''' Both arguments are 64-bit masks passed through to the native object unchanged.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub SetInterest(<System.Runtime.InteropServices.In()> ByVal ullEventInterest As ULong, <System.Runtime.InteropServices.In()> ByVal ullQueuedInterest As ULong)
    ''' <summary>
    ''' ulCount sets how many events are requested, and pulFetched reports how many were actually
    ''' written into pEventArray.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub GetEvents(<System.Runtime.InteropServices.In()> ByVal ulCount As UInteger, <System.Runtime.InteropServices.Out()> ByRef pEventArray As SPEVENT, <System.Runtime.InteropServices.Out()> ByRef pulFetched As UInteger)
    ''' <summary>
    ''' The result comes back only through the Out parameter, and a failing HRESULT is raised as an
    ''' exception.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub GetInfo(<System.Runtime.InteropServices.Out()> ByRef pInfo As SPEVENTSOURCEINFO)
End Interface
End Namespace
