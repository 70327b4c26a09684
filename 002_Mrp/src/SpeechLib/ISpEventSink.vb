Namespace SpeechLib
''' <summary>
''' Receives events from the engine. Its IUnknown vtable order has to match the native interface
''' exactly.
''' </summary>
<System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown), System.Runtime.InteropServices.Guid("BE7A9CC9-5F9E-11D2-960F-00C04F8EE628"), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation), System.Runtime.InteropServices.ComVisible(True)> _
Public Interface ISpEventSink
    ''' <summary>
    ''' pEventArray is a reference to the first SPEVENT, and ulCount says how many follow it in
    ''' memory. Pass arr(0) of an array that holds at least ulCount events; for three events, pass
    ''' arr(0) and 3.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub AddEvents(<System.Runtime.InteropServices.In()> ByRef pEventArray As SPEVENT, <System.Runtime.InteropServices.In()> ByVal ulCount As UInteger)
    ''' <summary>
    ''' The event interest comes back as one unsigned 64-bit value through an Out parameter.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub GetEventInterest(<System.Runtime.InteropServices.Out()> ByRef pullEventInterest As ULong)
End Interface
End Namespace
