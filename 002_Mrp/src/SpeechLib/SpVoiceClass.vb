' Wraps a speech-output COM object in a managed class that has no managed bodies and no fields:
' every property accessor, method and event accessor is marked InternalCall, so each call is
' forwarded to the COM object behind the wrapper and all state lives there. Two calling surfaces
' sit side by side: the ISpeechVoice members carry DispId numbers, take BStr strings and return
' results directly, while the ISpVoice members take LPWStr strings and hand data back through Out
' parameters. Where both interfaces use one member name, the class keeps them apart by overloading
' on parameter lists or, when the signatures are identical, by a private renamed member. Voice
' notifications reach subscribers through the custom events at the end of the class.
Namespace SpeechLib
''' <summary>
''' ComImport makes New create the COM object registered under the Guid below instead of running
''' managed code. ClassInterfaceType.None generates no class interface, so COM clients see only the
''' implemented interfaces. The ComSourceInterfaces string is a null-delimited list of event
''' interface names, which is why it ends in ControlChars.NullChar; here it names the single source
''' _ISpeechVoiceEvents.
''' </summary>
<System.Runtime.InteropServices.ComImport()> _
<System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)> _
<System.Runtime.InteropServices.ComSourceInterfaces("SpeechLib._ISpeechVoiceEvents" + ControlChars.NullChar)> _
<System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)> _
<System.Runtime.InteropServices.Guid("96749377-3391-11D2-9EE3-00C04F797396")> _
<System.Runtime.InteropServices.ComVisible(True)> _
Public Class SpVoiceClass
    Implements ISpeechVoice, SpVoice, _ISpeechVoiceEvents_Event, ISpVoice, ISpPhoneticAlphabetSelection

    ''' <summary>
    ''' Read-only, so only a Get accessor exists. MarshalAs Interface wraps the returned COM pointer
    ''' in an ISpeechVoiceStatus wrapper. Each read is a fresh call into the COM object and nothing
    ''' is cached on the managed side. The ISpVoice route to status data is GetStatus, which fills
    ''' an SPVOICESTATUS structure instead.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(1)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads ReadOnly Property Status() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ISpeechVoiceStatus Implements ISpeechVoice.Status
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        <System.Runtime.InteropServices.DispId(1)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Get
        End Get
    End Property

    ''' <summary>
    ''' Get and Set both repeat DispId 2, so late-bound callers see one property with a get and a
    ''' put. It is typed SpObjectToken, while the ISpVoice pair SetVoice and GetVoice use
    ''' ISpObjectToken. Code that switches from one surface to the other must switch token types
    ''' too.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(2)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Property Voice() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> SpObjectToken Implements ISpeechVoice.Voice
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        <System.Runtime.InteropServices.DispId(2)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Get
        End Get
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        <System.Runtime.InteropServices.DispId(2)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Set(<System.Runtime.InteropServices.In()> ByVal value As SpObjectToken)
        End Set
    End Property

    ''' <summary>
    ''' Same get and put shape as Voice under DispId 3, again typed SpObjectToken. On the ISpVoice
    ''' side the output token is read with GetOutputObjectToken, and output is set through
    ''' SetOutput, which accepts any object marshaled as IUnknown.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(3)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Property AudioOutput() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> SpObjectToken Implements ISpeechVoice.AudioOutput
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        <System.Runtime.InteropServices.DispId(3)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Get
        End Get
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        <System.Runtime.InteropServices.DispId(3)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Set(<System.Runtime.InteropServices.In()> ByVal value As SpObjectToken)
        End Set
    End Property

    ''' <summary>
    ''' Typed ISpeechBaseStream here, while the ISpVoice reader GetOutputStream returns
    ''' ISpStreamFormat. Setting it and calling SetOutput both go to the same COM object, so
    ''' whichever call comes last is the one that object has seen most recently.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(4)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Property AudioOutputStream() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ISpeechBaseStream Implements ISpeechVoice.AudioOutputStream
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        <System.Runtime.InteropServices.DispId(4)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Get
        End Get
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        <System.Runtime.InteropServices.DispId(4)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Set(<System.Runtime.InteropServices.In()> ByVal value As ISpeechBaseStream)
        End Set
    End Property

    ''' <summary>
    ''' Integer on both surfaces: SetRate and GetRate also use Integer, so a value read from one can
    ''' be passed to the other without conversion or overflow risk.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(5)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Property Rate() As Integer Implements ISpeechVoice.Rate
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        <System.Runtime.InteropServices.DispId(5)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Get
        End Get
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        <System.Runtime.InteropServices.DispId(5)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Set(<System.Runtime.InteropServices.In()> ByVal value As Integer)
        End Set
    End Property

    ''' <summary>
    ''' Integer here but UShort in SetVolume and GetVolume. Moving a value across with CUShort
    ''' throws OverflowException under Visual Basic's default integer checks when it falls outside 0
    ''' to 65535; for example CUShort(70000) and CUShort(-5) both throw, while CUShort(65535)
    ''' passes.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(6)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Property Volume() As Integer Implements ISpeechVoice.Volume
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        <System.Runtime.InteropServices.DispId(6)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Get
        End Get
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        <System.Runtime.InteropServices.DispId(6)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Set(<System.Runtime.InteropServices.In()> ByVal value As Integer)
        End Set
    End Property

    ''' <summary>
    ''' Both accessors carry FHidden, which hides the property from type-library browsers but still
    ''' leaves it callable. On the ISpVoice surface the matching flag is the fAllowFormatChanges
    ''' argument of SetOutput, given with each call rather than stored as a property.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(7)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Property AllowAudioOutputFormatChangesOnNextSet() As Boolean Implements ISpeechVoice.AllowAudioOutputFormatChangesOnNextSet
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        <System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)> _
        <System.Runtime.InteropServices.DispId(7)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Get
        End Get
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        <System.Runtime.InteropServices.DispId(7)> _
        <System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Set(<System.Runtime.InteropServices.In()> ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Typed as the SpeechVoiceEvents enum. The ISpVoice counterpart, SetInterest, takes two raw
    ''' 64-bit ULong values instead, so there is no enum checking on that path.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(8)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Property EventInterests() As SpeechVoiceEvents Implements ISpeechVoice.EventInterests
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        <System.Runtime.InteropServices.DispId(8)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Get
        End Get
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        <System.Runtime.InteropServices.DispId(8)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Set(<System.Runtime.InteropServices.In()> ByVal value As SpeechVoiceEvents)
        End Set
    End Property

    ''' <summary>
    ''' SpeechVoicePriority here and SPVPRIORITY in SetPriority and GetPriority are distinct enum
    ''' types; under Option Strict On, Visual Basic will not convert one to the other without an
    ''' explicit cast.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(9)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Property Priority() As SpeechVoicePriority Implements ISpeechVoice.Priority
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        <System.Runtime.InteropServices.DispId(9)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Get
        End Get
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        <System.Runtime.InteropServices.DispId(9)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Set(<System.Runtime.InteropServices.In()> ByVal value As SpeechVoicePriority)
        End Set
    End Property

    ''' <summary>
    ''' Typed SpeechVoiceEvents, the same enum as EventInterests, whereas SetAlertBoundary and
    ''' GetAlertBoundary use SPEVENTENUM. The same explicit-cast rule applies when moving values
    ''' between the two surfaces.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(10)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Property AlertBoundary() As SpeechVoiceEvents Implements ISpeechVoice.AlertBoundary
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        <System.Runtime.InteropServices.DispId(10)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Get
        End Get
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        <System.Runtime.InteropServices.DispId(10)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Set(<System.Runtime.InteropServices.In()> ByVal value As SpeechVoiceEvents)
        End Set
    End Property

    ''' <summary>
    ''' Integer here but UInteger in SetSyncSpeakTimeout and GetSyncSpeakTimeout. With default
    ''' integer checks, CUInt(-1) throws OverflowException, while CUInt(3000) passes 3000 unchanged.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(11)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Property SynchronousSpeakTimeout() As Integer Implements ISpeechVoice.SynchronousSpeakTimeout
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        <System.Runtime.InteropServices.DispId(11)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Get
        End Get
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        <System.Runtime.InteropServices.DispId(11)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Set(<System.Runtime.InteropServices.In()> ByVal value As Integer)
        End Set
    End Property

    ''' <summary>
    ''' Overloads is required because a three-argument Sub Speak exists for ISpVoice. Visual Basic
    ''' resolves by argument count: Speak(text) and Speak(text, flags) reach this function, and a
    ''' call with three arguments reaches the Sub. An omitted Flags is sent as SVSFDefault. BStr
    ''' carries an explicit length, so embedded null characters survive marshaling. A failure
    ''' HRESULT surfaces as a COMException.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.DispId(12)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Function Speak( _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal Text As String, _
         <System.Runtime.InteropServices.In()> Optional ByVal Flags As SpeechVoiceSpeakFlags = SpeechVoiceSpeakFlags.SVSFDefault) As Integer Implements ISpeechVoice.Speak
    End Function

    ''' <summary>
    ''' Differs from the ISpVoice SpeakStream in both stream type (ISpeechBaseStream here, IStream
    ''' there) and argument count. That lets a two-argument call, or a call with Flags omitted, bind
    ''' here, and the stream number come back as the return value.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.DispId(13)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Function SpeakStream( _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByVal Stream As ISpeechBaseStream, _
         <System.Runtime.InteropServices.In()> Optional ByVal Flags As SpeechVoiceSpeakFlags = SpeechVoiceSpeakFlags.SVSFDefault) As Integer Implements ISpeechVoice.SpeakStream
    End Function

    ''' <summary>
    ''' Implements only ISpeechVoice.Pause. ISpVoice.Pause has the same empty parameter list, and
    ''' Visual Basic cannot declare two public Subs named Pause with identical signatures, so that
    ''' one goes to the private ISpVoice_Pause. Calling Pause() on a SpVoiceClass reference
    ''' therefore always takes the ISpeechVoice route.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.DispId(14)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub Pause() Implements ISpeechVoice.Pause
    End Sub

    ''' <summary>
    ''' Brackets are needed because Resume is a Visual Basic keyword. It is split from
    ''' ISpVoice.[Resume] exactly as Pause is split from ISpVoice.Pause.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.DispId(15)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub [Resume]() Implements ISpeechVoice.[Resume]
    End Sub

    ''' <summary>
    ''' [Type] is bracketed because Type is reserved in Visual Basic. This two-argument form returns
    ''' its Integer result directly; the three-argument ISpVoice overload hands its count back
    ''' through pulNumSkipped instead, and the argument count decides which overload binds.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.DispId(16)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Function Skip( _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal [Type] As String, _
         <System.Runtime.InteropServices.In()> ByVal NumItems As Integer) As Integer Implements ISpeechVoice.Skip
    End Function

    ''' <summary>
    ''' Visual Basic compiles Optional defaults into each call site. The literal shown here is what
    ''' an omitted argument sends, and changing it would not affect callers already compiled until
    ''' they are rebuilt. The result is wrapped as an ISpeechObjectTokens collection.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.DispId(17)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Function GetVoices( _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> Optional ByVal RequiredAttributes As String = "", _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> Optional ByVal OptionalAttributes As String = "") As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ISpeechObjectTokens Implements ISpeechVoice.GetVoices
    End Function

    ''' <summary>
    ''' Same parameter shape and default handling as GetVoices, returning an ISpeechObjectTokens
    ''' wrapper. No ISpVoice counterpart is declared in this class, so this is the only route here
    ''' for listing outputs.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.DispId(18)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Function GetAudioOutputs( _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> Optional ByVal RequiredAttributes As String = "", _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> Optional ByVal OptionalAttributes As String = "") As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ISpeechObjectTokens Implements ISpeechVoice.GetAudioOutputs
    End Function

    ''' <summary>
    ''' Shares its name with the ISpVoice Sub that takes a UInteger. WaitUntilDone(1000) binds here
    ''' because an Integer literal matches exactly, and it returns a Boolean; WaitUntilDone(1000UI)
    ''' binds to the Sub, which returns nothing.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.DispId(19)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Function WaitUntilDone( _
         <System.Runtime.InteropServices.In()> ByVal msTimeout As Integer) As Boolean Implements ISpeechVoice.WaitUntilDone
    End Function

    ''' <summary>
    ''' Hidden from browsers by FHidden and returns Integer. The ISpVoice member with the same name
    ''' and no parameters returns IntPtr, and Visual Basic cannot overload on return type alone, so
    ''' that one is implemented by the private ISpVoice_SpeakCompleteEvent.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)> _
    <System.Runtime.InteropServices.DispId(20)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Function SpeakCompleteEvent() As Integer Implements ISpeechVoice.SpeakCompleteEvent
    End Function

    ''' <summary>
    ''' ExtraData is marshaled as a VARIANT (UnmanagedType.Struct on an Object) and passed ByRef, so
    ''' a value written by the COM object reaches the caller's variable. When it is omitted, Visual
    ''' Basic passes a hidden temporary and nothing comes back. The ISpVoice overload instead takes
    ''' a raw pointer with a byte count.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.DispId(21)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Function IsUISupported( _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal TypeOfUI As String, _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> Optional ByRef [ExtraData] As Object = "") As Boolean Implements ISpeechVoice.IsUISupported
    End Function

    ''' <summary>
    ''' Takes the parent window as a plain Integer. The ISpVoice overload takes a _RemotableHandle
    ''' by reference, and that difference in type, together with the argument count, is what lets
    ''' the two overloads coexist.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.DispId(22)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub DisplayUI( _
         <System.Runtime.InteropServices.In()> ByVal hWndParent As Integer, _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal Title As String, _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal TypeOfUI As String, _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> Optional ByRef [ExtraData] As Object = "") Implements ISpeechVoice.DisplayUI
    End Sub

    ''' <summary>
    ''' ISpVoice members start here. They carry no DispId because they are reached through the
    ''' interface rather than by late binding. Without PreserveSig, the runtime converts a failure
    ''' HRESULT into an exception and discards success codes, so this Sub reports nothing but
    ''' failure.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub SetNotifySink( _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByVal pNotifySink As ISpNotifySink) Implements SpeechLib.ISpVoice.SetNotifySink
    End Sub

    ''' <summary>
    ''' The handle travels as a _RemotableHandle passed by reference with In, so it is marshaled
    ''' into the call only and not copied back. The ComAliasName attributes only record type-library
    ''' alias names and do not change how the values are marshaled.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub SetNotifyWindowMessage( _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.ComAliasName("SpeechLib.wireHWND")> ByRef hWnd As _RemotableHandle, _
         <System.Runtime.InteropServices.In()> ByVal Msg As UInteger, _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.ComAliasName("SpeechLib.UINT_PTR")> ByVal wParam As UInteger, _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.ComAliasName("SpeechLib.LONG_PTR")> ByVal lParam As Integer) Implements SpeechLib.ISpVoice.SetNotifyWindowMessage
    End Sub

    ''' <summary>
    ''' ByRef IntPtr passes the address of the caller's IntPtr variable, not the pointer value
    ''' itself. If that pointer was produced from a managed delegate, the delegate must stay
    ''' reachable for as long as native code may call it, or the garbage collector can reclaim it.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub SetNotifyCallbackFunction( _
         <System.Runtime.InteropServices.In()> ByRef pfnCallback As IntPtr, _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.ComAliasName("SpeechLib.UINT_PTR")> ByVal wParam As UInteger, _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.ComAliasName("SpeechLib.LONG_PTR")> ByVal lParam As Integer) Implements SpeechLib.ISpVoice.SetNotifyCallbackFunction
    End Sub

    ''' <summary>
    ''' Same parameter shape as SetNotifyCallbackFunction: a ByRef IntPtr, which passes the
    ''' variable's address, plus two value parameters passed in unchanged.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub SetNotifyCallbackInterface( _
         <System.Runtime.InteropServices.In()> ByRef pSpCallback As IntPtr, _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.ComAliasName("SpeechLib.UINT_PTR")> ByVal wParam As UInteger, _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.ComAliasName("SpeechLib.LONG_PTR")> ByVal lParam As Integer) Implements SpeechLib.ISpVoice.SetNotifyCallbackInterface
    End Sub

    ''' <summary>
    ''' Takes no arguments. Like the other non-PreserveSig Subs, its outcome is visible only as an
    ''' exception on a failure HRESULT.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub SetNotifyWin32Event() Implements SpeechLib.ISpVoice.SetNotifyWin32Event
    End Sub

    ''' <summary>
    ''' Because this is a Sub without PreserveSig, any success HRESULT is discarded, so a caller
    ''' cannot tell different success outcomes apart; only failures surface, as exceptions.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub WaitForNotifyEvent( _
         <System.Runtime.InteropServices.In()> ByVal dwMilliseconds As UInteger) Implements SpeechLib.ISpVoice.WaitForNotifyEvent
    End Sub

    ''' <summary>
    ''' PreserveSig makes the native return value come back as the IntPtr unchanged, with no HRESULT
    ''' check. This member therefore never throws on a failure code, and the caller must judge the
    ''' returned value itself.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Function GetNotifyEventHandle() As IntPtr Implements SpeechLib.ISpVoice.GetNotifyEventHandle
    End Function

    ''' <summary>
    ''' Takes two 64-bit ULong values with no enum typing, unlike the EventInterests property, which
    ''' is typed SpeechVoiceEvents. Only the numeric values are passed across.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub SetInterest( _
         <System.Runtime.InteropServices.In()> ByVal ullEventInterest As ULong, _
         <System.Runtime.InteropServices.In()> ByVal ullQueuedInterest As ULong) Implements SpeechLib.ISpVoice.SetInterest
    End Sub

    ''' <summary>
    ''' ulCount goes in by value. pEventArray and pulFetched are Out parameters, so the marshaler
    ''' copies their values back into the caller's variables after the call returns.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub GetEvents( _
         <System.Runtime.InteropServices.In()> ByVal ulCount As UInteger, _
         <System.Runtime.InteropServices.Out()> ByRef pEventArray As SpeechLib.SPEVENT, _
         <System.Runtime.InteropServices.Out()> ByRef pulFetched As UInteger) Implements SpeechLib.ISpVoice.GetEvents
    End Sub

    ''' <summary>
    ''' The SPEVENTSOURCEINFO structure is Out-only: its content on entry is not sent, and the
    ''' returned structure is copied into the caller's variable.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub GetInfo( _
          <System.Runtime.InteropServices.Out()> ByRef pInfo As SpeechLib.SPEVENTSOURCEINFO) Implements SpeechLib.ISpVoice.GetInfo
    End Sub

    ''' <summary>
    ''' pUnkOutput is marshaled as IUnknown, so any COM object, or a managed object exposed through
    ''' a COM callable wrapper, can be passed. fAllowFormatChanges travels as a 32-bit Integer
    ''' rather than a Boolean, so the caller supplies the numeric value.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub SetOutput( _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)> ByVal pUnkOutput As Object, _
         <System.Runtime.InteropServices.In()> ByVal fAllowFormatChanges As Integer) Implements SpeechLib.ISpVoice.SetOutput
    End Sub

    ''' <summary>
    ''' Returns the token through an Out parameter wrapped as ISpObjectToken. The Voice and
    ''' AudioOutput properties, by contrast, use SpObjectToken.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub GetOutputObjectToken( _
         <System.Runtime.InteropServices.Out()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByRef ppObjectToken As SpeechLib.ISpObjectToken) Implements SpeechLib.ISpVoice.GetOutputObjectToken
    End Sub

    ''' <summary>
    ''' The stream comes back as an ISpStreamFormat wrapper, a different type from the
    ''' ISpeechBaseStream used by the AudioOutputStream property.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub GetOutputStream( _
         <System.Runtime.InteropServices.Out()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByRef ppStream As SpeechLib.ISpStreamFormat) Implements SpeechLib.ISpVoice.GetOutputStream
    End Sub

    ''' <summary>
    ''' Private, so it can be reached only through the interface, for example CType(voice,
    ''' ISpVoice).Pause(). A call to voice.Pause() on the class reference binds to the public
    ''' ISpeechVoice member instead.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Private Sub ISpVoice_Pause() Implements SpeechLib.ISpVoice.Pause
    End Sub

    ''' <summary>
    ''' Reachable only by casting to ISpVoice, for the same signature clash that puts Pause on a
    ''' private member.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Private Sub ISpVoice_Resume() Implements SpeechLib.ISpVoice.[Resume]
    End Sub

    ''' <summary>
    ''' Takes ISpObjectToken. A token obtained from the Voice property is typed SpObjectToken, so
    ''' moving a token between the two surfaces means using the matching interface type.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub SetVoice( _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByVal pToken As SpeechLib.ISpObjectToken) Implements SpeechLib.ISpVoice.SetVoice
    End Sub

    ''' <summary>
    ''' The ISpObjectToken is returned through an Out parameter, so the caller's variable is
    ''' replaced with the wrapper after the call.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub GetVoice( _
         <System.Runtime.InteropServices.Out()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByRef ppToken As SpeechLib.ISpObjectToken) Implements SpeechLib.ISpVoice.GetVoice
    End Sub

    ''' <summary>
    ''' LPWStr copies the text as a null-terminated wide string, so native code stops reading at the
    ''' first embedded null: "ab" &amp; ControlChars.NullChar &amp; "cd" arrives as "ab". dwFlags is
    ''' a UInteger with no default, so a SpeechVoiceSpeakFlags value needs an explicit conversion,
    ''' such as CUInt, under Option Strict On.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub Speak( _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pwcs As String, _
         <System.Runtime.InteropServices.In()> ByVal dwFlags As UInteger, _
         <System.Runtime.InteropServices.Out()> ByRef pulStreamNumber As UInteger) Implements SpeechLib.ISpVoice.Speak
    End Sub

    ''' <summary>
    ''' Three arguments and an IStream parameter distinguish this from the ISpeechVoice SpeakStream.
    ''' The stream number comes back through pulStreamNumber rather than as a return value.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub SpeakStream( _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByVal pStream As IStream, _
         <System.Runtime.InteropServices.In()> ByVal dwFlags As UInteger, _
         <System.Runtime.InteropServices.Out()> ByRef pulStreamNumber As UInteger) Implements SpeechLib.ISpVoice.SpeakStream
    End Sub

    ''' <summary>
    ''' For the Out LPWStr string, the marshaler builds a managed String from the returned native
    ''' buffer, frees that buffer with CoTaskMemFree, and yields Nothing when the native pointer is
    ''' null.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub GetStatus( _
         <System.Runtime.InteropServices.Out()> ByRef pStatus As SpeechLib.SPVOICESTATUS, _
         <System.Runtime.InteropServices.Out()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByRef ppszLastBookmark As String) Implements SpeechLib.ISpVoice.GetStatus
    End Sub

    ''' <summary>
    ''' Binds when three arguments are given. The item type is sent as a null-terminated LPWStr,
    ''' unlike the BStr used by the two-argument overload.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub Skip( _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pItemType As String, _
         <System.Runtime.InteropServices.In()> ByVal lNumItems As Integer, _
         <System.Runtime.InteropServices.Out()> ByRef pulNumSkipped As UInteger) Implements SpeechLib.ISpVoice.Skip
    End Sub

    ''' <summary>
    ''' SPVPRIORITY here, versus SpeechVoicePriority on the Priority property; converting between
    ''' them requires an explicit cast.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub SetPriority( _
         <System.Runtime.InteropServices.In()> ByVal ePriority As SpeechLib.SPVPRIORITY) Implements SpeechLib.ISpVoice.SetPriority
    End Sub

    ''' <summary>
    ''' The priority is returned through an Out parameter typed SPVPRIORITY.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub GetPriority( _
         <System.Runtime.InteropServices.Out()> ByRef pePriority As SpeechLib.SPVPRIORITY) Implements SpeechLib.ISpVoice.GetPriority
    End Sub

    ''' <summary>
    ''' Takes SPEVENTENUM, while the AlertBoundary property uses SpeechVoiceEvents.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub SetAlertBoundary( _
         <System.Runtime.InteropServices.In()> ByVal eBoundary As SpeechLib.SPEVENTENUM) Implements SpeechLib.ISpVoice.SetAlertBoundary
    End Sub

    ''' <summary>
    ''' The boundary comes back Out as SPEVENTENUM.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub GetAlertBoundary( _
         <System.Runtime.InteropServices.Out()> ByRef peBoundary As SpeechLib.SPEVENTENUM) Implements SpeechLib.ISpVoice.GetAlertBoundary
    End Sub

    ''' <summary>
    ''' Same Integer type as the Rate property, so no range conversion is involved.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub SetRate( _
         <System.Runtime.InteropServices.In()> ByVal RateAdjust As Integer) Implements SpeechLib.ISpVoice.SetRate
    End Sub

    ''' <summary>
    ''' The value is returned Out as an Integer, matching Rate.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub GetRate( _
         <System.Runtime.InteropServices.Out()> ByRef pRateAdjust As Integer) Implements SpeechLib.ISpVoice.GetRate
    End Sub

    ''' <summary>
    ''' UShort limits the argument to 0 through 65535 by type alone; see the Volume property for the
    ''' conversion it needs.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub SetVolume( _
         <System.Runtime.InteropServices.In()> ByVal usVolume As UShort) Implements SpeechLib.ISpVoice.SetVolume
    End Sub

    ''' <summary>
    ''' Assigning the returned UShort to an Integer widens it without loss, so reading is the
    ''' direction with no overflow risk.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub GetVolume( _
         <System.Runtime.InteropServices.Out()> ByRef pusVolume As UShort) Implements SpeechLib.ISpVoice.GetVolume
    End Sub

    ''' <summary>
    ''' The UInteger overload, picked with an unsigned argument such as 500UI. As a Sub without
    ''' PreserveSig, it returns no completion flag; only a failure HRESULT shows, as an exception.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub WaitUntilDone( _
         <System.Runtime.InteropServices.In()> ByVal msTimeout As UInteger) Implements SpeechLib.ISpVoice.WaitUntilDone
    End Sub

    ''' <summary>
    ''' UInteger timeout; a negative Integer from SynchronousSpeakTimeout cannot be converted with
    ''' CUInt without an OverflowException.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub SetSyncSpeakTimeout( _
         <System.Runtime.InteropServices.In()> ByVal msTimeout As UInteger) Implements SpeechLib.ISpVoice.SetSyncSpeakTimeout
    End Sub

    ''' <summary>
    ''' Converting the returned UInteger back with CInt throws OverflowException for any value above
    ''' 2147483647; for example 4294967295 throws, while 3000 converts unchanged.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub GetSyncSpeakTimeout( _
         <System.Runtime.InteropServices.Out()> ByRef pmsTimeout As UInteger) Implements SpeechLib.ISpVoice.GetSyncSpeakTimeout
    End Sub

    ''' <summary>
    ''' Private because its name and empty parameter list clash with the public Integer
    ''' SpeakCompleteEvent. PreserveSig returns the native IntPtr as is, with no HRESULT turned into
    ''' an exception.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig Or System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Private Function ISpVoice_SpeakCompleteEvent() As IntPtr Implements SpeechLib.ISpVoice.SpeakCompleteEvent
    End Function

    ''' <summary>
    ''' The extra data is a raw pointer plus byte count, so the caller owns and sizes that buffer.
    ''' The answer comes back Out as an Integer rather than a Boolean.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub IsUISupported( _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszTypeOfUI As String, _
         <System.Runtime.InteropServices.In()> ByVal pvExtraData As IntPtr, _
         <System.Runtime.InteropServices.In()> ByVal cbExtraData As UInteger, _
         <System.Runtime.InteropServices.Out()> ByRef pfSupported As Integer) Implements SpeechLib.ISpVoice.IsUISupported
    End Sub

    ''' <summary>
    ''' Four LPWStr and pointer parameters after a handle passed by reference; the _RemotableHandle
    ''' type of hWndParent is what separates this overload from the Integer-handle DisplayUI.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub DisplayUI( _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.ComAliasName("SpeechLib.wireHWND")> ByRef hWndParent As _RemotableHandle, _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszTitle As String, _
         <System.Runtime.InteropServices.In()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszTypeOfUI As String, _
         <System.Runtime.InteropServices.In()> ByVal pvExtraData As IntPtr, _
         <System.Runtime.InteropServices.In()> ByVal cbExtraData As UInteger) Implements SpeechLib.ISpVoice.DisplayUI
    End Sub

    ''' <summary>
    ''' One of the two ISpPhoneticAlphabetSelection members in this class; the result comes back Out
    ''' as an Integer rather than a Boolean.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub IsAlphabetUPS( _
         <System.Runtime.InteropServices.Out()> ByRef pfIsUPS As Integer) Implements SpeechLib.ISpPhoneticAlphabetSelection.IsAlphabetUPS
    End Sub

    ''' <summary>
    ''' fForceUPS has no In attribute, but a ByVal value parameter is copied into the call and never
    ''' written back, so it behaves the same as the other In parameters.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Overridable Overloads Sub SetAlphabetToUPS( _
         ByVal fForceUPS As Integer) Implements SpeechLib.ISpPhoneticAlphabetSelection.SetAlphabetToUPS
    End Sub

    ''' <summary>
    ''' The ten voice events of _ISpeechVoiceEvents_Event. Like the members above they have no
    ''' managed body: on the COM object the runtime routes AddHandler and RemoveHandler to
    ''' _ISpeechVoiceEvents_EventProvider.
    ''' </summary>
    Public Custom Event StartStream As _ISpeechVoiceEvents_StartStreamEventHandler Implements _ISpeechVoiceEvents_Event.StartStream
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        AddHandler(ByVal value As _ISpeechVoiceEvents_StartStreamEventHandler)
        End AddHandler
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        RemoveHandler(ByVal value As _ISpeechVoiceEvents_StartStreamEventHandler)
        End RemoveHandler
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        RaiseEvent(ByVal StreamNumber As Integer, ByVal StreamPosition As Object)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' Handler arguments match StartStream exactly, so one handler body can be shaped to serve
    ''' both. StreamPosition arrives as Object, so its runtime type is whatever the event source
    ''' boxes, and it needs an explicit conversion before arithmetic.
    ''' </summary>
    Public Custom Event EndStream As _ISpeechVoiceEvents_EndStreamEventHandler Implements _ISpeechVoiceEvents_Event.EndStream
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        AddHandler(ByVal value As _ISpeechVoiceEvents_EndStreamEventHandler)
        End AddHandler
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        RemoveHandler(ByVal value As _ISpeechVoiceEvents_EndStreamEventHandler)
        End RemoveHandler
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        RaiseEvent(ByVal StreamNumber As Integer, ByVal StreamPosition As Object)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' Adds the voice token as SpObjectToken to the usual stream number and Object position.
    ''' </summary>
    Public Custom Event VoiceChange As _ISpeechVoiceEvents_VoiceChangeEventHandler Implements _ISpeechVoiceEvents_Event.VoiceChange
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        AddHandler(ByVal value As _ISpeechVoiceEvents_VoiceChangeEventHandler)
        End AddHandler
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        RemoveHandler(ByVal value As _ISpeechVoiceEvents_VoiceChangeEventHandler)
        End RemoveHandler
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        RaiseEvent(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal VoiceObjectToken As SpObjectToken)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' Delivers a bookmark name as String and an id as Integer after the stream arguments.
    ''' </summary>
    Public Custom Event Bookmark As _ISpeechVoiceEvents_BookmarkEventHandler Implements _ISpeechVoiceEvents_Event.Bookmark
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        AddHandler(ByVal value As _ISpeechVoiceEvents_BookmarkEventHandler)
        End AddHandler
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        RemoveHandler(ByVal value As _ISpeechVoiceEvents_BookmarkEventHandler)
        End RemoveHandler
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        RaiseEvent(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal BookmarkName As String, ByVal BookmarkId As Integer)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' Word and Sentence declare the same argument list (stream number, position,
    ''' CharacterPosition, Length), so code reading the character span can be shared between their
    ''' handlers.
    ''' </summary>
    Public Custom Event Word As _ISpeechVoiceEvents_WordEventHandler Implements _ISpeechVoiceEvents_Event.Word
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        AddHandler(ByVal value As _ISpeechVoiceEvents_WordEventHandler)
        End AddHandler
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        RemoveHandler(ByVal value As _ISpeechVoiceEvents_WordEventHandler)
        End RemoveHandler
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        RaiseEvent(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal CharacterPosition As Integer, ByVal Length As Integer)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' Same argument list as Word: CharacterPosition and Length are Integers, and StreamPosition is
    ''' again an Object.
    ''' </summary>
    Public Custom Event Sentence As _ISpeechVoiceEvents_SentenceEventHandler Implements _ISpeechVoiceEvents_Event.Sentence
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        AddHandler(ByVal value As _ISpeechVoiceEvents_SentenceEventHandler)
        End AddHandler
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        RemoveHandler(ByVal value As _ISpeechVoiceEvents_SentenceEventHandler)
        End RemoveHandler
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        RaiseEvent(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal CharacterPosition As Integer, ByVal Length As Integer)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' Phone ids arrive as Short while Feature is typed SpeechVisemeFeature, the same enum the
    ''' Viseme event uses.
    ''' </summary>
    Public Custom Event Phoneme As _ISpeechVoiceEvents_PhonemeEventHandler Implements _ISpeechVoiceEvents_Event.Phoneme
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        AddHandler(ByVal value As _ISpeechVoiceEvents_PhonemeEventHandler)
        End AddHandler
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        RemoveHandler(ByVal value As _ISpeechVoiceEvents_PhonemeEventHandler)
        End RemoveHandler
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        RaiseEvent(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Duration As Integer, ByVal NextPhoneId As Short, ByVal Feature As SpeechVisemeFeature, ByVal CurrentPhoneId As Short)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' Same argument order as Phoneme, but the ids are typed SpeechVisemeType rather than Short.
    ''' </summary>
    Public Custom Event Viseme As _ISpeechVoiceEvents_VisemeEventHandler Implements _ISpeechVoiceEvents_Event.Viseme
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        AddHandler(ByVal value As _ISpeechVoiceEvents_VisemeEventHandler)
        End AddHandler
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        RemoveHandler(ByVal value As _ISpeechVoiceEvents_VisemeEventHandler)
        End RemoveHandler
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        RaiseEvent(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Duration As Integer, ByVal NextVisemeId As SpeechVisemeType, ByVal Feature As SpeechVisemeFeature, ByVal CurrentVisemeId As SpeechVisemeType)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' Carries a single Integer Level after the stream number and position.
    ''' </summary>
    Public Custom Event AudioLevel As _ISpeechVoiceEvents_AudioLevelEventHandler Implements _ISpeechVoiceEvents_Event.AudioLevel
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        AddHandler(ByVal value As _ISpeechVoiceEvents_AudioLevelEventHandler)
        End AddHandler
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        RemoveHandler(ByVal value As _ISpeechVoiceEvents_AudioLevelEventHandler)
        End RemoveHandler
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        RaiseEvent(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Level As Integer)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' Unlike the other nine events, StreamPosition here is an Integer rather than an Object; the
    ''' payload arrives as an untyped Object in EngineData.
    ''' </summary>
    Public Custom Event EnginePrivate As _ISpeechVoiceEvents_EnginePrivateEventHandler Implements _ISpeechVoiceEvents_Event.EnginePrivate
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        AddHandler(ByVal value As _ISpeechVoiceEvents_EnginePrivateEventHandler)
        End AddHandler
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        RemoveHandler(ByVal value As _ISpeechVoiceEvents_EnginePrivateEventHandler)
        End RemoveHandler
        <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)> _
        RaiseEvent(ByVal StreamNumber As Integer, ByVal StreamPosition As Integer, ByVal EngineData As Object)
        End RaiseEvent
    End Event
End Class
End Namespace
