Namespace SpeechLib
''' <summary>
''' Audio device stream. The declaration order is the vtable order: stream methods, then format
''' methods, then audio methods. ComConversionLoss marks that some native signature detail has no
''' exact managed form.
''' </summary>
<System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.ComConversionLoss(), System.Runtime.InteropServices.Guid("C05C768F-FAE8-4EC2-8E07-338321C12452"), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown), System.Runtime.InteropServices.ComVisible(True)> _
Public Interface ISpAudio
    Inherits ISpStreamFormat
    ''' <summary>
    ''' Inherited stream methods are repeated with Shadows so each keeps its own slot. Removing one
    ''' would shift every later call onto the wrong native method.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub RemoteRead(<System.Runtime.InteropServices.Out()> ByRef pv As System.Byte, <System.Runtime.InteropServices.In()> ByVal cb As UInteger, <System.Runtime.InteropServices.Out()> ByRef pcbRead As UInteger)
    ''' <summary>
    ''' pv is a reference to the first byte of the data to write, and the native side reads cb bytes
    ''' from that address, so pass the first element of an array holding at least cb bytes.
    ''' pcbWritten returns the count actually taken; writing cb = 640 and getting 640 back means the
    ''' whole buffer went through.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub RemoteWrite(<System.Runtime.InteropServices.In()> ByRef pv As System.Byte, <System.Runtime.InteropServices.In()> ByVal cb As UInteger, <System.Runtime.InteropServices.Out()> ByRef pcbWritten As UInteger)
    ''' <summary>
    ''' dlibMove is a signed 64-bit offset applied relative to the position that dwOrigin selects,
    ''' and the resulting absolute position comes back in the unsigned plibNewPosition. For example,
    ''' moving -40 from a current position of 100 yields 60.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub RemoteSeek(<System.Runtime.InteropServices.In()> ByVal dlibMove As _LARGE_INTEGER, <System.Runtime.InteropServices.In()> ByVal dwOrigin As UInteger, <System.Runtime.InteropServices.Out()> ByRef plibNewPosition As _ULARGE_INTEGER)
    ''' <summary>
    ''' The new size is an unsigned 64-bit byte count in the _ULARGE_INTEGER layout, so sizes beyond
    ''' the UInteger range still fit.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub SetSize(<System.Runtime.InteropServices.In()> ByVal libNewSize As _ULARGE_INTEGER)
    ''' <summary>
    ''' Copies up to cb bytes from this stream into pstm, which is marshaled as a COM interface.
    ''' pcbRead and pcbWritten are reported separately, so asking for 1000 bytes when only 600
    ''' remain gives 600 read.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub RemoteCopyTo(<System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByVal pstm As IStream, <System.Runtime.InteropServices.In()> ByVal cb As _ULARGE_INTEGER, <System.Runtime.InteropServices.Out()> ByRef pcbRead As _ULARGE_INTEGER, <System.Runtime.InteropServices.Out()> ByRef pcbWritten As _ULARGE_INTEGER)
    ''' <summary>
    ''' grfCommitFlags is passed through unchanged as a 32-bit flag value.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub Commit(<System.Runtime.InteropServices.In()> ByVal grfCommitFlags As UInteger)
    ''' <summary>
    ''' This member has no PreserveSig, like every member here except EventHandle, so a failing
    ''' HRESULT from Revert is raised as an exception rather than returned.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub Revert()
    ''' <summary>
    ''' The region is libOffset plus cb bytes, both unsigned 64-bit, and dwLockType chooses the kind
    ''' of lock. UnlockRegion below takes the same three values.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub LockRegion(<System.Runtime.InteropServices.In()> ByVal libOffset As _ULARGE_INTEGER, <System.Runtime.InteropServices.In()> ByVal cb As _ULARGE_INTEGER, <System.Runtime.InteropServices.In()> ByVal dwLockType As UInteger)
    ''' <summary>
    ''' Pass the same offset, length and lock type that LockRegion received, so that the call names
    ''' the same region.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub UnlockRegion(<System.Runtime.InteropServices.In()> ByVal libOffset As _ULARGE_INTEGER, <System.Runtime.InteropServices.In()> ByVal cb As _ULARGE_INTEGER, <System.Runtime.InteropServices.In()> ByVal dwLockType As UInteger)
    ''' <summary>
    ''' pstatstg is Out only, so whatever the caller's tagSTATSTG holds is not sent; the native side
    ''' fills it and it is copied back. grfStatFlag is a 32-bit flag value passed through unchanged.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub Stat(<System.Runtime.InteropServices.Out()> ByRef pstatstg As tagSTATSTG, <System.Runtime.InteropServices.In()> ByVal grfStatFlag As UInteger)
    ''' <summary>
    ''' The new stream comes back typed as IStream, not ISpAudio. Reaching the audio members on it
    ''' needs a cast, which queries the native object for that interface.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub Clone(<System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByRef ppstm As IStream)
    ''' <summary>
    ''' ppCoMemWaveFormatEx is an IntPtr passed by value, so its address goes across unchanged and
    ''' nothing is written back into the IntPtr itself; any result lands in memory at that address,
    ''' which the caller must supply. pguidFormatId is ByRef with no direction attribute, so it is
    ''' marshaled both in and out.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub GetFormat(ByRef pguidFormatId As System.Guid, ByVal ppCoMemWaveFormatEx As System.IntPtr)
    ''' <summary>
    ''' SetState sits directly after the inherited GetFormat; by the slot order above, moving it
    ''' below SetFormat would swap the two calls natively. NewState crosses as the SPAUDIOSTATE enum
    ''' and ullReserved as a 64-bit value.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub SetState(<System.Runtime.InteropServices.In(), System.Runtime.InteropServices.ComAliasName("SpeechLib.SPAUDIOSTATE")> ByVal NewState As SPAUDIOSTATE, <System.Runtime.InteropServices.In()> ByVal ullReserved As ULong)
    ''' <summary>
    ''' Both arguments go by reference so that pointers are passed, but both are marked In, so
    ''' nothing the native side does to them is copied back into the caller's Guid or WaveFormatEx.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Shadows Sub SetFormat(<System.Runtime.InteropServices.In()> ByRef rguidFmtId As System.Guid, <System.Runtime.InteropServices.In()> ByRef pWaveFormatEx As WaveFormatEx)
    ''' <summary>
    ''' pStatus is Out only: the native side fills the SPAUDIOSTATUS and it is copied back, while
    ''' its prior contents are not sent.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub GetStatus(<System.Runtime.InteropServices.Out()> ByRef pStatus As SPAUDIOSTATUS)
    ''' <summary>
    ''' Passed ByRef with In, so the struct goes across as a pointer and is not copied back after
    ''' the call.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub SetBufferInfo(<System.Runtime.InteropServices.In()> ByRef pBuffInfo As SPAUDIOBUFFERINFO)
    ''' <summary>
    ''' Fills an SPAUDIOBUFFERINFO with the same layout that SetBufferInfo sends, so a single struct
    ''' variable can carry values to either call.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub GetBufferInfo(<System.Runtime.InteropServices.Out()> ByRef pBuffInfo As SPAUDIOBUFFERINFO)
    ''' <summary>
    ''' pFormatId is Out only and comes back filled. The IntPtr is passed by value, so, as with
    ''' GetFormat, any result is written through the address it holds rather than into the variable.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub GetDefaultFormat(<System.Runtime.InteropServices.Out()> ByRef pFormatId As System.Guid, <System.Runtime.InteropServices.Out()> ByVal ppCoMemWaveFormatEx As System.IntPtr)
    ''' <summary>
    ''' PreserveSig makes this return the native return value directly as an IntPtr, with no HRESULT
    ''' check. A failure therefore does not become an exception here, as it does for the other
    ''' members.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.PreserveSig(), System.Runtime.InteropServices.ComVisible(True)> _
    Function EventHandle() As System.IntPtr
    ''' <summary>
    ''' The level comes back as an unsigned 32-bit value through an Out parameter.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub GetVolumeLevel(<System.Runtime.InteropServices.Out()> ByRef pLevel As UInteger)
    ''' <summary>
    ''' Level is unsigned 32-bit, so a negative number cannot be passed. Converting a negative VB
    ''' Integer to UInteger throws OverflowException before the call is made.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub SetVolumeLevel(<System.Runtime.InteropServices.In()> ByVal Level As UInteger)
    ''' <summary>
    ''' The size comes back as an unsigned 32-bit byte count through an Out parameter.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub GetBufferNotifySize(<System.Runtime.InteropServices.Out()> ByRef pcbSize As UInteger)
    ''' <summary>
    ''' cbSize is a byte count, and GetBufferNotifySize reads the same kind of value back.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.ComVisible(True)> _
    Sub SetBufferNotifySize(<System.Runtime.InteropServices.In()> ByVal cbSize As UInteger)
End Interface
End Namespace
