' Declares the managed view of part of a COM speech library: interfaces, enumerations and
' fixed-layout structures, with no executable logic. The interop runtime reads the attributes to
' find each interface by its Guid, to dispatch late-bound calls by DispId and to marshal
' structures field by field. Some types depend on others: ISpeechXMLRecoResult extends
' ISpeechRecoResult, SPAUDIOSTATUS holds an SPAUDIOSTATE, and IStream takes and returns IStream in
' its copy and clone calls. Declaration order matters throughout, because it fixes the slot each
' interface method is called through and the byte offset of each structure field.
Imports System.Runtime.InteropServices

Namespace SpeechLib

    ''' <summary>
    ''' ComImport with this Guid lets a cast of a COM object to this interface succeed only when the
    ''' object answers a QueryInterface for that identifier. Each property's DispId is what
    ''' late-bound callers use to reach it, so renumbering would silently send a call to a different
    ''' property. ExtraData is marshaled with UnmanagedType.Struct, which for an Object means a
    ''' VARIANT, so it can hold any VARIANT-compatible value rather than one fixed type.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport()> _
    <System.Runtime.InteropServices.Guid("7A1EF0D5-1581-4741-88E4-209A49F11A10")> _
    <System.Runtime.InteropServices.TypeLibType(4160S)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Interface ISpeechWaveFormatEx

        <System.Runtime.InteropServices.DispId(1)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Property FormatTag() As Short


        <System.Runtime.InteropServices.DispId(2)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Property Channels() As Short


        <System.Runtime.InteropServices.DispId(3)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Property SamplesPerSec() As Integer


        <System.Runtime.InteropServices.DispId(4)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Property AvgBytesPerSec() As Integer


        <System.Runtime.InteropServices.DispId(5)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Property BlockAlign() As Short


        <System.Runtime.InteropServices.DispId(6)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Property BitsPerSample() As Short


        <System.Runtime.InteropServices.DispId(7)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Property ExtraData() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> Object

    End Interface

    ''' <summary>
    ''' The runtime builds a COM interface's slots only from the members declared directly in it,
    ''' not from inherited ones. For that reason the nine ISpeechRecoResult members are declared
    ''' again here with Shadows, in base order with DispIds 1 through 9, and only then are the two
    ''' XML members added. Moving or dropping any of the redeclared members would shift every later
    ''' slot, so GetXMLResult would call the wrong native method.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport()> _
    <System.Runtime.InteropServices.TypeLibType(4160S)> _
    <System.Runtime.InteropServices.Guid("AAEC54AF-8F85-4924-944D-B79D39D72E19")> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Interface ISpeechXMLRecoResult
        Inherits ISpeechRecoResult

        <System.Runtime.InteropServices.DispId(1)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Shadows ReadOnly Property RecoContext() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ISpeechRecoContext


        <System.Runtime.InteropServices.DispId(2)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Shadows ReadOnly Property Times() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ISpeechRecoResultTimes


        ''' <summary>
        ''' AudioFormat is the only redeclared property with a setter, matching the read-write form
        ''' it has in the base declaration order.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(3)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Shadows Property AudioFormat() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> SpAudioFormat


        <System.Runtime.InteropServices.DispId(4)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Shadows ReadOnly Property PhraseInfo() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ISpeechPhraseInfo


        ''' <summary>
        ''' VB embeds optional parameter defaults in each call site at compile time, so a call that
        ''' omits StartElement and Elements passes 0 and -1. Changing these defaults affects a
        ''' caller only after that caller is recompiled.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(5)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Shadows Function Alternates(<System.Runtime.InteropServices.[In]()> ByVal RequestCount As Integer, <System.Runtime.InteropServices.[In]()> Optional ByVal StartElement As Integer = 0, <System.Runtime.InteropServices.[In]()> Optional ByVal Elements As Integer = -1) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ISpeechPhraseAlternates

        <System.Runtime.InteropServices.DispId(6)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Shadows Function Audio(<System.Runtime.InteropServices.[In]()> Optional ByVal StartElement As Integer = 0, <System.Runtime.InteropServices.[In]()> Optional ByVal Elements As Integer = -1) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> SpMemoryStream

        <System.Runtime.InteropServices.DispId(7)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Shadows Function SpeakAudio(<System.Runtime.InteropServices.[In]()> Optional ByVal StartElement As Integer = 0, <System.Runtime.InteropServices.[In]()> Optional ByVal Elements As Integer = -1, <System.Runtime.InteropServices.[In]()> Optional ByVal Flags As SpeechVoiceSpeakFlags = SpeechVoiceSpeakFlags.SVSFDefault) As Integer

        ''' <summary>
        ''' The return value is marshaled as a VARIANT, so callers receive whatever the native side
        ''' stores in it as an Object and must check its runtime type before using it.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(8)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Shadows Function SaveToMemory() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> Object

        <System.Runtime.InteropServices.DispId(9)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Shadows Sub DiscardResultInfo(<System.Runtime.InteropServices.[In]()> ByVal ValueTypes As SpeechDiscardType)

        ''' <summary>
        ''' DispIds 10 and 11 continue the base numbering, so these two members add to the base
        ''' interface without colliding with the nine redeclared DispIds.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(10)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Function GetXMLResult(<System.Runtime.InteropServices.[In]()> ByVal Options As SPXMLRESULTOPTIONS) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> String

        ''' <summary>
        ''' All five details come back through Out ByRef parameters, and the three strings are
        ''' marshaled as BSTRs. The caller gets the Boolean result and the out values from the same
        ''' call, so it needs variables ready to receive all five.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(11)> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Function GetXMLErrorInfo(<System.Runtime.InteropServices.Out()> ByRef LineNumber As Integer, <System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByRef ScriptLine As String, <System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByRef Source As String, <System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByRef Description As String, <System.Runtime.InteropServices.Out()> ByRef ResultCode As Integer) As Boolean
    End Interface

    ''' <summary>
    ''' This Guid is the interface identifier COM uses for IStream, so any object exposing standard
    ''' streams can be cast to this declaration. InterfaceIsIUnknown means the methods are reached
    ''' only through vtable slots that follow IUnknown's three, with no DispIds. Because inherited
    ''' members get no slots of their own, the read and write methods are declared first here to
    ''' fill the positions that ISequentialStream's members hold natively.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport()> _
    <System.Runtime.InteropServices.Guid("0000000C-0000-0000-C000-000000000046")> _
    <System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Interface IStream
        Inherits ISequentialStream

        ''' <summary>
        ''' cb gives the number of bytes requested, starting at the location pv refers to, and
        ''' pcbRead returns the count actually transferred, which can be smaller than cb.
        ''' </summary>
        <System.Runtime.InteropServices.ComVisible(True)> _
        Sub RemoteRead(<System.Runtime.InteropServices.Out()> ByRef pv As Byte, <System.Runtime.InteropServices.[In]()> ByVal cb As UInteger, <System.Runtime.InteropServices.Out()> ByRef pcbRead As UInteger)

        <System.Runtime.InteropServices.ComVisible(True)> _
        Sub RemoteWrite(<System.Runtime.InteropServices.[In]()> ByRef pv As Byte, <System.Runtime.InteropServices.[In]()> ByVal cb As UInteger, <System.Runtime.InteropServices.Out()> ByRef pcbWritten As UInteger)

        ''' <summary>
        ''' The move distance is signed (_LARGE_INTEGER) so that seeks can go backwards, while the
        ''' resulting position comes back unsigned (_ULARGE_INTEGER).
        ''' </summary>
        <System.Runtime.InteropServices.ComVisible(True)> _
        Sub RemoteSeek(<System.Runtime.InteropServices.[In]()> ByVal dlibMove As _LARGE_INTEGER, <System.Runtime.InteropServices.[In]()> ByVal dwOrigin As UInteger, <System.Runtime.InteropServices.Out()> ByRef plibNewPosition As _ULARGE_INTEGER)

        <System.Runtime.InteropServices.ComVisible(True)> _
        Sub SetSize(<System.Runtime.InteropServices.[In]()> ByVal libNewSize As _ULARGE_INTEGER)

        ''' <summary>
        ''' Both byte counts come back separately as Out values, so a caller can compare how much
        ''' was read from this stream with how much pstm accepted.
        ''' </summary>
        <System.Runtime.InteropServices.ComVisible(True)> _
        Sub RemoteCopyTo(<System.Runtime.InteropServices.[In](), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByVal pstm As IStream, <System.Runtime.InteropServices.[In]()> ByVal cb As _ULARGE_INTEGER, <System.Runtime.InteropServices.Out()> ByRef pcbRead As _ULARGE_INTEGER, <System.Runtime.InteropServices.Out()> ByRef pcbWritten As _ULARGE_INTEGER)

        <System.Runtime.InteropServices.ComVisible(True)> _
        Sub Commit(<System.Runtime.InteropServices.[In]()> ByVal grfCommitFlags As UInteger)

        <System.Runtime.InteropServices.ComVisible(True)> _
        Sub Revert()

        <System.Runtime.InteropServices.ComVisible(True)> _
        Sub LockRegion(<System.Runtime.InteropServices.[In]()> ByVal libOffset As _ULARGE_INTEGER, <System.Runtime.InteropServices.[In]()> ByVal cb As _ULARGE_INTEGER, <System.Runtime.InteropServices.[In]()> ByVal dwLockType As UInteger)

        <System.Runtime.InteropServices.ComVisible(True)> _
        Sub UnlockRegion(<System.Runtime.InteropServices.[In]()> ByVal libOffset As _ULARGE_INTEGER, <System.Runtime.InteropServices.[In]()> ByVal cb As _ULARGE_INTEGER, <System.Runtime.InteropServices.[In]()> ByVal dwLockType As UInteger)

        ''' <summary>
        ''' tagSTATSTG is filled by the callee through the Out ByRef parameter, and grfStatFlag is
        ''' passed through unchanged.
        ''' </summary>
        <System.Runtime.InteropServices.ComVisible(True)> _
        Sub Stat(<System.Runtime.InteropServices.Out()> ByRef pstatstg As tagSTATSTG, <System.Runtime.InteropServices.[In]()> ByVal grfStatFlag As UInteger)

        ''' <summary>
        ''' The new stream comes back through an Out ByRef parameter marshaled as an interface
        ''' pointer, not as a return value, because every method here is a Sub.
        ''' </summary>
        <System.Runtime.InteropServices.ComVisible(True)> _
        Sub Clone(<System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByRef ppstm As IStream)
    End Interface

    ''' <summary>
    ''' The values rise from 0 to 3. A field of this type that was never assigned holds 0 in .NET,
    ''' so it reads as SPAR_Unknown.
    ''' </summary>
    <System.Runtime.InteropServices.TypeLibType(16S)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Enum SPADAPTATIONRELEVANCE

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPAR_Unknown = 0

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPAR_Low = &H1

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPAR_Medium = &H2

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPAR_High = &H3
    End Enum

    ''' <summary>
    ''' With Pack:=4 and three 4-byte fields, the layout is offsets 0, 4 and 8, a total of 12 bytes
    ''' with no padding. Reordering the fields would swap their meanings on the native side.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=4)> _
    <System.Runtime.InteropServices.TypeLibType(528S)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Structure SPAUDIOBUFFERINFO

        <System.Runtime.InteropServices.ComVisible(True)> _
        Public ulMsMinNotification As UInteger

        <System.Runtime.InteropServices.ComVisible(True)> _
        Public ulMsBufferSize As UInteger

        <System.Runtime.InteropServices.ComVisible(True)> _
        Public ulMsEventBias As UInteger
    End Structure

    ''' <summary>
    ''' SPAO_NONE is 0, so a default-initialized value of this type means no options are set.
    ''' </summary>
    <System.Runtime.InteropServices.TypeLibType(16S)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Enum SPAUDIOOPTIONS

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPAO_NONE = 0

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPAO_RETAIN_AUDIO = &H1
    End Enum

    ''' <summary>
    ''' The states are numbered 0 to 3 in the order listed, and 0 is SPAS_CLOSED, so a default
    ''' SPAUDIOSTATUS reports its State as closed.
    ''' </summary>
    <System.Runtime.InteropServices.TypeLibType(16S)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Enum SPAUDIOSTATE

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPAS_CLOSED = 0

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPAS_STOP = 1

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPAS_PAUSE = 2

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPAS_RUN = 3
    End Enum

    ''' <summary>
    ''' Pack:=8 aligns each ULong on an 8-byte boundary. Worked layout: cbFreeBuffSpace at 0,
    ''' cbNonBlockingIO at 4, State (a 4-byte enum) at 8, then 4 padding bytes, CurSeekPos at 16,
    ''' CurDevicePos at 24, dwAudioLevel at 32 and dwReserved2 at 36, for 40 bytes in total.
    ''' Inserting a 4-byte field before CurSeekPos would fill that padding and change the total size
    ''' only if it were added elsewhere.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=8)> _
    <System.Runtime.InteropServices.TypeLibType(528S)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Structure SPAUDIOSTATUS

        <System.Runtime.InteropServices.ComVisible(True)> _
        Public cbFreeBuffSpace As Int32

        <System.Runtime.InteropServices.ComVisible(True)> _
        Public cbNonBlockingIO As UInteger

        ''' <summary>
        ''' ComAliasName only records the type-library name for tools; State still marshals as the
        ''' 4-byte integer underlying SPAUDIOSTATE.
        ''' </summary>
        <System.Runtime.InteropServices.ComAliasName("SpeechLib.SPAUDIOSTATE")> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Public State As SPAUDIOSTATE

        <System.Runtime.InteropServices.ComVisible(True)> _
        Public CurSeekPos As ULong

        <System.Runtime.InteropServices.ComVisible(True)> _
        Public CurDevicePos As ULong

        <System.Runtime.InteropServices.ComVisible(True)> _
        Public dwAudioLevel As UInteger

        <System.Runtime.InteropServices.ComVisible(True)> _
        Public dwReserved2 As UInteger
    End Structure

    ''' <summary>
    ''' A single UInteger with Pack:=4 gives a 4-byte structure, so the only thing marshaled is this
    ''' one size value.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=4)> _
    <System.Runtime.InteropServices.TypeLibType(16S)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Structure SPBINARYGRAMMAR

        <System.Runtime.InteropServices.ComVisible(True)> _
        Public ulTotalSerializedSize As UInteger
    End Structure

    ''' <summary>
    ''' Each nonzero value is a distinct bit (1, 2, 4), so a combined value such as 5 (SPBO_PAUSE Or
    ''' SPBO_TIME_UNITS) splits back into its parts unambiguously, and testing a bit with And works
    ''' on it.
    ''' </summary>
    <System.Runtime.InteropServices.TypeLibType(16S)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Enum SPBOOKMARKOPTIONS

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPBO_NONE = 0

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPBO_PAUSE = 1

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPBO_AHEAD = 2

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPBO_TIME_UNITS = 4
    End Enum

    ''' <summary>
    ''' The values run contiguously from 0 to 4, and SPCT_COMMAND is the zero value an unassigned
    ''' variable of this type holds.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Enum SPCATEGORYTYPE

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPCT_COMMAND = 0

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPCT_DICTATION = 1

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPCT_SLEEP = 2

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPCT_SUB_COMMAND = 3

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPCT_SUB_DICTATION = 4
    End Enum


    ''' <summary>
    ''' The values are only 0 and 1, so any other integer cast to this type shows up as a bare
    ''' number rather than a name, because .NET does not range-check enum casts.
    ''' </summary>
    <System.Runtime.InteropServices.TypeLibType(16S)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Enum SPCONTEXTSTATE

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPCS_DISABLED = 0

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPCS_ENABLED = 1
    End Enum

    ''' <summary>
    ''' The numbering skips 3 and 4, so code must compare against the named members instead of
    ''' assuming the values are contiguous. SPDKL_CurrentConfig is 5.
    ''' </summary>
    <System.Runtime.InteropServices.TypeLibType(16S)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Enum SPDATAKEYLOCATION

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPDKL_DefaultLocation = 0

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPDKL_CurrentUser = 1

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPDKL_LocalMachine = 2

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPDKL_CurrentConfig = 5
    End Enum

    ''' <summary>
    ''' Worked layout under Pack:=8: eEventId at 0, elParamType at 2, ulStreamNum at 4,
    ''' ullAudioStreamOffset at 8 (already aligned), wParam at 16 and lParam at 20, for 24 bytes in
    ''' total. Any change in a field's size or order moves every later offset.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=8)> _
    <System.Runtime.InteropServices.TypeLibType(528S)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Structure SPEVENT

        <System.Runtime.InteropServices.ComVisible(True)> _
        Public eEventId As UShort

        <System.Runtime.InteropServices.ComVisible(True)> _
        Public elParamType As UShort

        <System.Runtime.InteropServices.ComVisible(True)> _
        Public ulStreamNum As UInteger

        <System.Runtime.InteropServices.ComVisible(True)> _
        Public ullAudioStreamOffset As ULong

        ''' <summary>
        ''' Both this field and lParam are declared as 4-byte integers, so each takes exactly four
        ''' bytes in this layout. The ComAliasName only records the type-library name and does not
        ''' change their size.
        ''' </summary>
        <System.Runtime.InteropServices.ComAliasName("SpeechLib.UINT_PTR")> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Public wParam As UInteger

        <System.Runtime.InteropServices.ComAliasName("SpeechLib.LONG_PTR")> _
        <System.Runtime.InteropServices.ComVisible(True)> _
        Public lParam As Int32

    End Structure

    ''' <summary>
    ''' Some members share values, and .NET allows that in an enum. Where several names share a
    ''' value, Enum.ToString is not guaranteed to return any particular one of them, so logging or
    ''' parsing by name can show a different name than the one in the code.
    ''' </summary>
    <System.Runtime.InteropServices.TypeLibType(16S)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Enum SPEVENTENUM

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_UNDEFINED = 0

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_START_INPUT_STREAM = 1

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_END_INPUT_STREAM = 2

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_VOICE_CHANGE = 3

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_TTS_BOOKMARK = 4

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_WORD_BOUNDARY = 5

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_PHONEME = 6

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_SENTENCE_BOUNDARY = 7

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_VISEME = 8

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_TTS_AUDIO_LEVEL = 9

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_TTS_PRIVATE = 15

        ''' <summary>
        ''' SPEI_MIN_TTS equals SPEI_START_INPUT_STREAM (1), and SPEI_MAX_TTS (&amp;HF) equals
        ''' SPEI_TTS_PRIVATE (15). These two are range bounds rather than separate events, so an id
        ''' in 1 to 15 falls within this inclusive range.
        ''' </summary>
        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_MIN_TTS = 1

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_MAX_TTS = &HF

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_END_SR_STREAM = &H22

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_SOUND_START = &H23

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_SOUND_END = &H24

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_PHRASE_START = &H25

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_RECOGNITION = &H26

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_HYPOTHESIS = &H27

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_SR_BOOKMARK = &H28

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_PROPERTY_NUM_CHANGE = &H29

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_PROPERTY_STRING_CHANGE = &H2A

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_FALSE_RECOGNITION = &H2B

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_INTERFERENCE = &H2C

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_REQUEST_UI = &H2D

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_RECO_STATE_CHANGE = &H2E

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_ADAPTATION = &H2F

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_START_SR_STREAM = &H30

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_RECO_OTHER_CONTEXT = &H31

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_SR_AUDIO_LEVEL = &H32

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_SR_RETAINEDAUDIO = &H33

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_SR_PRIVATE = &H34

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_ACTIVE_CATEGORY_CHANGED = &H35

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_RESERVED5 = &H36

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_RESERVED6 = &H37

        ''' <summary>
        ''' SPEI_MIN_SR (&amp;H22, 34) equals SPEI_END_SR_STREAM, and SPEI_MAX_SR (&amp;H37, 55)
        ''' equals SPEI_RESERVED6. For example, SPEI_RECOGNITION is &amp;H26 (38), which falls in
        ''' the 34 to 55 range.
        ''' </summary>
        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_MIN_SR = &H22

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_MAX_SR = &H37

        ''' <summary>
        ''' These members sit outside both bounded ranges: &amp;H1E is 30, &amp;H21 is 33 and
        ''' &amp;H3F is 63. Unnamed values in the gaps, such as 10 to 14, still cast to this type
        ''' without error.
        ''' </summary>
        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_RESERVED1 = &H1E

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_RESERVED2 = &H21

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPEI_RESERVED3 = &H3F
    End Enum

    ''' <summary>
    ''' With Pack:=8, ullEventInterest sits at 0, ullQueuedInterest at 8 and ulCount at 16. The size
    ''' is then padded to 24 so that the structure's 8-byte alignment holds in arrays.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=8)> _
    <System.Runtime.InteropServices.TypeLibType(528S)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Structure SPEVENTSOURCEINFO

        <System.Runtime.InteropServices.ComVisible(True)> _
        Public ullEventInterest As ULong

        <System.Runtime.InteropServices.ComVisible(True)> _
        Public ullQueuedInterest As ULong

        <System.Runtime.InteropServices.ComVisible(True)> _
        Public ulCount As UInteger
    End Structure

    ''' <summary>
    ''' The four opening modes are numbered 0 to 3, and SPFM_OPEN_READONLY is the default zero
    ''' value.
    ''' </summary>
    <System.Runtime.InteropServices.TypeLibType(16S)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Enum SPFILEMODE

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPFM_OPEN_READONLY = 0

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPFM_OPEN_READWRITE = &H1

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPFM_CREATE = &H2

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPFM_CREATE_ALWAYS = &H3

        ''' <summary>
        ''' SPFM_NUM_MODES equals the number of modes declared before it (4), so it works as an
        ''' exclusive upper bound: a valid mode m satisfies 0 &lt;= m &lt; 4. It is not a mode
        ''' itself.
        ''' </summary>
        <System.Runtime.InteropServices.ComVisible(True)> _
        SPFM_NUM_MODES = &H4
    End Enum

    ''' <summary>
    ''' SPGS_DISABLED is 0, so an unassigned state reads as disabled.
    ''' </summary>
    <System.Runtime.InteropServices.TypeLibType(16S)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Enum SPGRAMMARSTATE

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPGS_DISABLED = 0

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPGS_ENABLED = 1

        ''' <summary>
        ''' 3 is 1 Or 2, so SPGS_EXCLUSIVE includes the SPGS_ENABLED bit. A test such as (state And
        ''' SPGS_ENABLED) &lt;&gt; 0 is true for both ENABLED and EXCLUSIVE, while an equality test
        ''' against SPGS_ENABLED is true only for ENABLED.
        ''' </summary>
        <System.Runtime.InteropServices.ComVisible(True)> _
        SPGS_EXCLUSIVE = &H3
    End Enum

    ''' <summary>
    ''' The values run contiguously from 0 to 3, and SPWT_DISPLAY is the zero default.
    ''' </summary>
    <System.Runtime.InteropServices.TypeLibType(16S)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Enum SPGRAMMARWORDTYPE

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPWT_DISPLAY = 0

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPWT_LEXICAL = 1

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPWT_PRONUNCIATION = 2

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPWT_LEXICAL_NO_SPECIAL_CHARS = 3
    End Enum

    ''' <summary>
    ''' The values run contiguously from 0 to 6, with SPINTERFERENCE_NONE as the zero default. Any
    ''' other integer cast to this type keeps its number without a name.
    ''' </summary>
    <System.Runtime.InteropServices.TypeLibType(16S)> _
    <System.Runtime.InteropServices.ComVisible(True)> _
    Public Enum SPINTERFERENCE

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPINTERFERENCE_NONE = 0

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPINTERFERENCE_NOISE = 1

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPINTERFERENCE_NOSIGNAL = 2

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPINTERFERENCE_TOOLOUD = 3

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPINTERFERENCE_TOOQUIET = 4

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPINTERFERENCE_TOOFAST = 5

        <System.Runtime.InteropServices.ComVisible(True)> _
        SPINTERFERENCE_TOOSLOW = 6
    End Enum

End Namespace
