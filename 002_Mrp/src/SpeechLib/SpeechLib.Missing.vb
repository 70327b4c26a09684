Namespace SpeechLib

    ''' <summary>
    ''' Types the rest of this interop names but did not declare. Each is declared only as far as
    ''' the other files use it: structures keep their native layout, enums their native values, and
    ''' interfaces only the members something here calls or an Implements clause requires. Where an
    ''' interface declares only some of its members it is bound through IDispatch by DispId, so the
    ''' missing members cannot shift a vtable slot.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=8), System.Runtime.InteropServices.ComVisible(True)>
    Public Structure _LARGE_INTEGER
        ''' <summary>
        ''' Signed 64-bit value laid out like the native LARGE_INTEGER union, whose two 32-bit
        ''' halves share these same 8 bytes. RemoteSeek takes it as the move distance, so a negative
        ''' value moves backwards. For example, QuadPart = -100 with dwOrigin 1, which is
        ''' STREAM_SEEK_CUR, steps 100 bytes back from the current position.
        ''' </summary>
        Public QuadPart As Long
    End Structure

    ''' <summary>
    ''' Unsigned 64-bit counterpart of _LARGE_INTEGER. The stream members use it for sizes, offsets
    ''' and byte counts: SetSize, LockRegion, UnlockRegion, RemoteCopyTo, and cbSize in tagSTATSTG.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=8), System.Runtime.InteropServices.ComVisible(True)>
    Public Structure _ULARGE_INTEGER
        ''' <summary>
        ''' With Visual Basic's default integer overflow checks, CLng on a value above Long.MaxValue
        ''' throws OverflowException. Keep the arithmetic in ULong, or Decimal, when a size could be
        ''' that large.
        ''' </summary>
        Public QuadPart As ULong
    End Structure

    ''' <summary>
    ''' IStream.Stat fills this. pwcsName is COM task memory unless STATFLAG_NONAME was passed.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=8), System.Runtime.InteropServices.ComVisible(True)>
    Public Structure tagSTATSTG
        ''' <summary>
        ''' Sequential layout puts the fields in declaration order, so this order and these types
        ''' must match native STATSTG exactly. On 64-bit the offsets are pwcsName 0, type 8, cbSize
        ''' 16, mtime 24, ctime 32, atime 40, grfMode 48, grfLocksSupported 52, clsid 56,
        ''' grfStateBits 72 and reserved 76, for 80 bytes in all. On 32-bit the total is 72 bytes.
        ''' When Stat is given STATFLAG_NONAME the native pointer is null and this field comes back
        ''' as Nothing.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> Public pwcsName As String
        ''' <summary>
        ''' Holds an STGTY value telling what kind of storage element was described. For an object
        ''' reached through IStream it identifies a stream.
        ''' </summary>
        Public type As UInteger
        ''' <summary>
        ''' Pack 8 lets this 8-byte field align to 8. On 64-bit that inserts 4 padding bytes after
        ''' type, placing cbSize at offset 16. On 32-bit no padding is needed and it starts at 8.
        ''' </summary>
        Public cbSize As _ULARGE_INTEGER
        ''' <summary>
        ''' Each FILETIME counts 100-nanosecond intervals, split into dwLowDateTime and
        ''' dwHighDateTime. To get a date, combine them as (CLng(high) &lt;&lt; 32) Or (low And
        ''' &amp;HFFFFFFFFL) and pass the result to DateTime.FromFileTimeUtc.
        ''' </summary>
        Public mtime As System.Runtime.InteropServices.ComTypes.FILETIME
        ''' <summary>
        ''' Creation time, in the same FILETIME form as mtime.
        ''' </summary>
        Public ctime As System.Runtime.InteropServices.ComTypes.FILETIME
        ''' <summary>
        ''' Last access time, in the same FILETIME form.
        ''' </summary>
        Public atime As System.Runtime.InteropServices.ComTypes.FILETIME
        ''' <summary>
        ''' STGM flags describing the access mode the element was opened with.
        ''' </summary>
        Public grfMode As UInteger
        ''' <summary>
        ''' LOCKTYPE bits this stream accepts as dwLockType in LockRegion and UnlockRegion. A value
        ''' of zero means region locking is not offered.
        ''' </summary>
        Public grfLocksSupported As UInteger
        ''' <summary>
        ''' A Guid is 16 bytes with 4-byte alignment, so on 64-bit it runs from offset 56 to 71.
        ''' </summary>
        Public clsid As System.Guid
        Public grfStateBits As UInteger
        ''' <summary>
        ''' Only there so the structure keeps the native size that Stat writes into.
        ''' </summary>
        Public reserved As UInteger
    End Structure

    ''' <summary>
    ''' Remoted window handle (wireHWND). u is the native union of hInproc and hRemote, both 32-bit,
    ''' so one Integer has the same size and place.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=4), System.Runtime.InteropServices.ComVisible(True)>
    Public Structure _RemotableHandle
        ''' <summary>
        ''' Tells the receiving side which member of the union in u carries the handle.
        ''' </summary>
        Public fContext As Integer
        ''' <summary>
        ''' A window handle taken from an IntPtr goes in through ToInt32. On a 64-bit process that
        ''' call throws OverflowException if the value needs more than 32 bits.
        ''' </summary>
        Public u As Integer
    End Structure

    ''' <summary>
    ''' Pack 2 gives the native WAVEFORMATEX size of 18 bytes (2+2+4+4+2+2+2). Default packing would
    ''' round the size up to 20, and SetFormat would then pass a header of the wrong length.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=2), System.Runtime.InteropServices.ComVisible(True)>
    Public Structure WaveFormatEx
        ''' <summary>
        ''' Format code; 1 is WAVE_FORMAT_PCM.
        ''' </summary>
        Public wFormatTag As UShort
        ''' <summary>
        ''' Channel count: 1 for mono, 2 for stereo.
        ''' </summary>
        Public nChannels As UShort
        ''' <summary>
        ''' Sample frames per second, such as 22050.
        ''' </summary>
        Public nSamplesPerSec As UInteger
        ''' <summary>
        ''' For PCM this must equal nSamplesPerSec × nBlockAlign. For 22050 Hz, 16-bit mono that is
        ''' 22050 × 2 = 44100.
        ''' </summary>
        Public nAvgBytesPerSec As UInteger
        ''' <summary>
        ''' Bytes in one sample frame, equal to nChannels × wBitsPerSample / 8. For 16-bit stereo
        ''' that is 2 × 16 / 8 = 4.
        ''' </summary>
        Public nBlockAlign As UShort
        Public wBitsPerSample As UShort
        ''' <summary>
        ''' Number of extra format bytes that follow the 18-byte header in native memory. It is 0
        ''' for PCM, and this declaration carries no such bytes.
        ''' </summary>
        Public cbSize As UShort
    End Structure

    ''' <summary>
    ''' On 64-bit the fields sit at pszName 0, ulId 8, then 4 bytes of padding, pszValue 16 and
    ''' vValue 24. Pack 8 reproduces that padding.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=8), System.Runtime.InteropServices.ComVisible(True)>
    Public Structure SPPROPERTYINFO
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> Public pszName As String
        Public ulId As UInteger
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> Public pszValue As String
        ''' <summary>
        ''' UnmanagedType.Struct marshals the Object as a VARIANT. An Integer becomes VT_I4, a
        ''' String becomes VT_BSTR and Nothing becomes VT_EMPTY.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> Public vValue As Object
    End Structure

    ''' <summary>
    ''' AudioStatus is embedded inline, so any change to the layout of SPAUDIOSTATUS shifts every
    ''' field after it.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=8), System.Runtime.InteropServices.ComVisible(True)>
    Public Structure SPRECOGNIZERSTATUS
        Public AudioStatus As SPAUDIOSTATUS
        ''' <summary>
        ''' Position reached in the recognition input stream, as a 64-bit unsigned count.
        ''' </summary>
        Public ullRecognitionStreamPos As ULong
        Public ulStreamNumber As UInteger
        Public ulNumActive As UInteger
        ''' <summary>
        ''' Class id of the recognition engine in use.
        ''' </summary>
        Public clsidEngine As System.Guid
        ''' <summary>
        ''' Count of valid entries in aLangID, from 0 to 20. Entries beyond this count carry no
        ''' meaning.
        ''' </summary>
        Public cLangIDs As UInteger
        ''' <summary>
        ''' Fixed native array of 20 language ids; only the first cLangIDs are used.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=20)> Public aLangID() As UShort
        ''' <summary>
        ''' The 40-byte array before this field may leave it off an 8-byte boundary. Pack 8 inserts
        ''' whatever padding the native structure has, so this ULong lands at the same offset.
        ''' </summary>
        Public ullRecognitionStreamTime As ULong
    End Structure

    ''' <summary>
    ''' Layout is ftStreamTime 0–7, ullLength 8–15, dwTickCount 16–19, 4 bytes of padding, then
    ''' ullStart 24–31, for 32 bytes in all. Without Pack 8 alignment, ullStart would sit at 20 and
    ''' be read wrongly.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=8), System.Runtime.InteropServices.ComVisible(True)>
    Public Structure SPRECORESULTTIMES
        ''' <summary>
        ''' FILETIME holds two 4-byte halves, so it needs only 4-byte alignment and starts the
        ''' structure at offset 0.
        ''' </summary>
        Public ftStreamTime As System.Runtime.InteropServices.ComTypes.FILETIME
        Public ullLength As ULong
        Public dwTickCount As UInteger
        Public ullStart As ULong
    End Structure

    ''' <summary>
    ''' Four 4-byte counts with no padding, 16 bytes in all. The cch prefix marks character counts
    ''' rather than byte counts. For example, in the text "call home now" with "home" selected,
    ''' ulStartSelection is 5 and cchSelection is 4.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=4), System.Runtime.InteropServices.ComVisible(True)>
    Public Structure SPTEXTSELECTIONINFO
        Public ulStartActiveOffset As UInteger
        Public cchActiveChars As UInteger
        Public ulStartSelection As UInteger
        Public cchSelection As UInteger
    End Structure

    ''' <summary>
    ''' Size works out to 524 bytes: eInterference at 0, then 510 bytes of UTF-16 units from 4 to
    ''' 513, padding to 516, then the two reserved fields at 516 and 520. To read the UI type,
    ''' convert the units with ChrW and stop at the first zero.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=4), System.Runtime.InteropServices.ComVisible(True)>
    Public Structure SPRECOCONTEXTSTATUS
        ''' <summary>
        ''' SPINTERFERENCE is an enum, so it takes 4 bytes here.
        ''' </summary>
        Public eInterference As SPINTERFERENCE
        ''' <summary>
        ''' Fixed native buffer of 255 UTF-16 units holding a zero-terminated UI type name.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=255)> Public szRequestTypeOfUI() As UShort
        Public dwReserved1 As UInteger
        Public dwReserved2 As UInteger
    End Structure

    ''' <summary>
    ''' Header of a serialized result; the result data follows it in the same memory block, so the
    ''' structure is always passed by reference to its first byte.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=4), System.Runtime.InteropServices.ComVisible(True)>
    Public Structure SPSERIALIZEDRESULT
        ''' <summary>
        ''' Total size of the serialized block this header starts. Because the data follows in the
        ''' same block, copying must start at this header's address and use this byte count, not
        ''' Marshal.SizeOf of the structure, which is only 4.
        ''' </summary>
        Public ulSerializedSize As UInteger
    End Structure

    ''' <summary>
    ''' Pack 4 layout: nine 4-byte fields fill offsets 0–35 and PhonemeId takes 36–37. Two bytes of
    ''' padding then put VisemeId at 40, and the reserved fields sit at 44 and 48, for 52 bytes in
    ''' all.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=4), System.Runtime.InteropServices.ComVisible(True)>
    Public Structure SPVOICESTATUS
        Public ulCurrentStream As UInteger
        Public ulLastStreamQueued As UInteger
        ''' <summary>
        ''' An HRESULT, so a negative value, with the high bit set, means the last speak operation
        ''' failed. Marshal.ThrowExceptionForHR turns such a value into an exception.
        ''' </summary>
        Public hrLastResult As Integer
        ''' <summary>
        ''' Holds run-state bits, so test it with And rather than comparing it to a single value.
        ''' </summary>
        Public dwRunningState As UInteger
        ''' <summary>
        ''' Character offset into the input text of the word being spoken. For example, while
        ''' "world" in "Hello world" is spoken, the position is 6 and the length 5.
        ''' </summary>
        Public ulInputWordPos As UInteger
        Public ulInputWordLen As UInteger
        ''' <summary>
        ''' Same as the word position pair, but for the sentence containing the current word.
        ''' </summary>
        Public ulInputSentPos As UInteger
        Public ulInputSentLen As UInteger
        ''' <summary>
        ''' Numeric id of the most recent bookmark reached. GetStatus returns that bookmark's name
        ''' separately.
        ''' </summary>
        Public lBookmarkId As Integer
        ''' <summary>
        ''' Only 2 bytes, so padding follows before VisemeId.
        ''' </summary>
        Public PhonemeId As UShort
        ''' <summary>
        ''' Native SPVISEMES enum (4 bytes); the values are those of SpeechVisemeType.
        ''' </summary>
        Public VisemeId As Integer
        Public dwReserved1 As UInteger
        Public dwReserved2 As UInteger
    End Structure

    ''' <summary>
    ''' Buffer owned by the lexicon: pvBuffer is CoTaskMem the caller frees, pFirstWord points into
    ''' it.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=8), System.Runtime.InteropServices.ComVisible(True)>
    Public Structure SPWORDLIST
        ''' <summary>
        ''' Pack 8 aligns the pointers. On 64-bit the offsets are ulSize 0, pvBuffer 8 and
        ''' pFirstWord 16, for 24 bytes. On 32-bit they are 0, 4 and 8, for 12 bytes.
        ''' </summary>
        Public ulSize As UInteger
        Public pvBuffer As System.IntPtr
        ''' <summary>
        ''' Points into the memory at pvBuffer, so it stays readable only while that buffer is
        ''' alive. Once pvBuffer is freed it must not be followed.
        ''' </summary>
        Public pFirstWord As System.IntPtr
    End Structure

    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=8), System.Runtime.InteropServices.ComVisible(True)>
    Public Structure SPWORDPRONUNCIATIONLIST
        ''' <summary>
        ''' Same layout and ownership rules as SPWORDLIST: 24 bytes on 64-bit and 12 bytes on
        ''' 32-bit.
        ''' </summary>
        Public ulSize As UInteger
        Public pvBuffer As System.IntPtr
        ''' <summary>
        ''' Also points into pvBuffer, so freeing pvBuffer leaves it dangling.
        ''' </summary>
        Public pFirstWordPronunciation As System.IntPtr
    End Structure

    ''' <summary>
    ''' Grammar load modes. SPLO_DYNAMIC allows the grammar to be changed after loading, while
    ''' SPLO_STATIC does not.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Public Enum SPLOADOPTIONS
        SPLO_STATIC = 0
        SPLO_DYNAMIC = 1
    End Enum

    <System.Runtime.InteropServices.ComVisible(True)>
    Public Enum SPRECOSTATE
        SPRST_INACTIVE = 0
        SPRST_ACTIVE = 1
        SPRST_ACTIVE_ALWAYS = 2
        ''' <summary>
        ''' Inactive, and audio already queued is discarded instead of kept for later.
        ''' </summary>
        SPRST_INACTIVE_WITH_PURGE = 3
        SPRST_NUM_STATES = 4
    End Enum

    <System.Runtime.InteropServices.ComVisible(True)>
    Public Enum SPRULESTATE
        SPRS_INACTIVE = 0
        SPRS_ACTIVE = 1
        ''' <summary>
        ''' Value 3, so its bits include those of SPRS_ACTIVE (1).
        ''' </summary>
        SPRS_ACTIVE_WITH_AUTO_PAUSE = 3
        SPRS_ACTIVE_USER_DELIMITED = 4
    End Enum

    <System.Runtime.InteropServices.ComVisible(True)>
    Public Enum SPSTREAMFORMATTYPE
        SPWF_INPUT = 0
        SPWF_SRENGINE = 1
    End Enum

    <System.Runtime.InteropServices.ComVisible(True)>
    Public Enum SPWORDPRONOUNCEABLE
        SPWP_UNKNOWN_WORD_UNPRONOUNCEABLE = 0
        SPWP_UNKNOWN_WORD_PRONOUNCEABLE = 1
        SPWP_KNOWN_WORD_PRONOUNCEABLE = 2
    End Enum

    ''' <summary>
    ''' The word class sits in the high bits (&amp;H1000 steps); the low 12 bits are left for
    ''' engine-specific detail.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Public Enum SPPARTOFSPEECH
        ''' <summary>
        ''' Value -1 has every bit set, so masking it with &amp;HF000 does not give a word class;
        ''' check for it before masking. For any other value, v And &amp;HF000 gives the class. For
        ''' example, &amp;H1003 And &amp;HF000 is &amp;H1000, which is SPPS_Noun, with 3 left in the
        ''' low bits.
        ''' </summary>
        SPPS_NotOverriden = -1
        SPPS_Unknown = 0
        SPPS_Noun = &H1000
        SPPS_Verb = &H2000
        SPPS_Modifier = &H3000
        SPPS_Function = &H4000
        SPPS_Interjection = &H5000
        SPPS_Noncontent = &H6000
        SPPS_LMA = &H7000
        ''' <summary>
        ''' Uses every bit of the class field, so the mask &amp;HF000 returns it unchanged.
        ''' </summary>
        SPPS_SuppressWord = &HF000
    End Enum

    <System.Runtime.InteropServices.ComVisible(True)>
    Public Enum SPVPRIORITY
        SPVPRI_NORMAL = 0
        SPVPRI_ALERT = 1
        SPVPRI_OVER = 2
    End Enum

    <System.Runtime.InteropServices.ComVisible(True)>
    Public Enum SPXMLRESULTOPTIONS
        SPXRO_SML = 0
        SPXRO_Alternates_SML = 1
    End Enum

    <System.Runtime.InteropServices.ComVisible(True)>
    Public Enum SpeechVisemeFeature
        SVF_None = 0
        SVF_Stressed = 1
        SVF_Emphasis = 2
    End Enum

    ''' <summary>
    ''' The 22 Disney visemes; SVP_0 is silence.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Public Enum SpeechVisemeType
        ''' <summary>
        ''' Each value equals its number suffix, so CType of SPVOICESTATUS.VisemeId or a Viseme
        ''' event argument maps straight to a member.
        ''' </summary>
        SVP_0 = 0
        SVP_1 = 1
        SVP_2 = 2
        SVP_3 = 3
        SVP_4 = 4
        SVP_5 = 5
        SVP_6 = 6
        SVP_7 = 7
        SVP_8 = 8
        SVP_9 = 9
        SVP_10 = 10
        SVP_11 = 11
        SVP_12 = 12
        SVP_13 = 13
        SVP_14 = 14
        SVP_15 = 15
        SVP_16 = 16
        SVP_17 = 17
        SVP_18 = 18
        SVP_19 = 19
        SVP_20 = 20
        SVP_21 = 21
    End Enum

    ''' <summary>
    ''' Bit flags, one per voice event; SVEAllEvents is their union.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Public Enum SpeechVoiceEvents
        ''' <summary>
        ''' Bit 0, value 1, is unused here. Each event takes the next power of two up to 512, then
        ''' SVEPrivate jumps to bit 15.
        ''' </summary>
        SVEStartInputStream = 2
        SVEEndInputStream = 4
        SVEVoiceChange = 8
        SVEBookmark = 16
        SVEWordBoundary = 32
        SVEPhoneme = 64
        SVESentenceBoundary = 128
        SVEViseme = 256
        SVEAudioLevel = 512
        ''' <summary>
        ''' This is &amp;H8000, bit 15.
        ''' </summary>
        SVEPrivate = 32768
        ''' <summary>
        ''' Sum of every bit above: 2+4+8+16+32+64+128+256+512 = 1022, plus 32768 = 33790. A new
        ''' event bit would have to be added here as well.
        ''' </summary>
        SVEAllEvents = 33790
    End Enum

    <System.Runtime.InteropServices.ComVisible(True)>
    Public Enum SpeechVoicePriority
        SVPNormal = 0
        SVPAlert = 1
        SVPOver = 2
    End Enum

    ''' <summary>
    ''' Bit flags for ISpeechVoice.Speak. SVSFDefault (0) speaks synchronously; SVSFPurgeBeforeSpeak
    ''' drops whatever is queued or playing before the new text starts.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)>
    Public Enum SpeechVoiceSpeakFlags
        ''' <summary>
        ''' Default and ParseAutodetect are both 0, so the value 0 has two names and ToString may
        ''' show either. Flags combine by Or. For example, SVSFlagsAsync Or SVSFIsXML is 9: an
        ''' asynchronous call that treats the text as XML.
        ''' </summary>
        SVSFDefault = 0
        SVSFlagsAsync = 1
        SVSFPurgeBeforeSpeak = 2
        ''' <summary>
        ''' With this bit set, the text passed to Speak is read as a file name and the file's
        ''' contents are spoken.
        ''' </summary>
        SVSFIsFilename = 4
        SVSFIsXML = 8
        ''' <summary>
        ''' Set this or SVSFIsXML to override detection; with neither set, the voice decides whether
        ''' the text is markup.
        ''' </summary>
        SVSFIsNotXML = 16
        SVSFPersistXML = 32
        SVSFNLPSpeakPunc = 64
        SVSFParseSapi = 128
        SVSFParseSsml = 256
        ''' <summary>
        ''' A parse mode of 0, meaning neither SVSFParseSapi nor SVSFParseSsml is set.
        ''' </summary>
        SVSFParseAutodetect = 0
        ''' <summary>
        ''' Equal to SVSFNLPSpeakPunc, because that is the only bit in the normalization group.
        ''' </summary>
        SVSFNLPMask = 64
        ''' <summary>
        ''' Equals 128 + 256. flags And SVSFParseMask yields 0, 128 or 256, naming the parse mode in
        ''' use.
        ''' </summary>
        SVSFParseMask = 384
        ''' <summary>
        ''' Covers bits 0 to 8: 1+2+…+256 = 511.
        ''' </summary>
        SVSFVoiceMask = 511
        ''' <summary>
        ''' Equal to Not 511, every bit above the defined ones. Because it is negative, CUInt on it
        ''' throws OverflowException under the default checks.
        ''' </summary>
        SVSFUnusedFlags = -512
    End Enum

    ''' <summary>
    ''' Base of IStream. IStream declares the read and write slots itself, so nothing is repeated
    ''' here.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("0C733A30-2A1C-11CE-ADE5-00AA0044773D"), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown), System.Runtime.InteropServices.ComVisible(True)>
    Public Interface ISequentialStream
    End Interface

    ''' <summary>
    ''' Only passed on to ISpRecoGrammar2.SetSMLSecurityManager; no member is called here.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("79EAC9EE-BAF9-11CE-8C82-00AA004BA90B"), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown), System.Runtime.InteropServices.ComVisible(True)>
    Public Interface IInternetSecurityManager
    End Interface

    ''' <summary>
    ''' Format and stream slots are repeated with Shadows by ISpAudio, which is the only user.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("BED530BE-2606-4F4D-A1C0-54C5CDA5566F"), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown), System.Runtime.InteropServices.ComVisible(True)>
    Public Interface ISpStreamFormat
        Inherits IStream
    End Interface

    ''' <summary>
    ''' Declares no members, so a reference of this type can only be held or passed on. Reading it
    ''' needs a type that declares the members.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("C62D9C91-7458-47F6-862D-1EF86FB0B278"), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch), System.Runtime.InteropServices.ComVisible(True)>
    Public Interface ISpeechAudioStatus
    End Interface

    ''' <summary>
    ''' Empty like ISpeechAudioStatus, so it serves only as a parameter or return type.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("B238B6D5-F276-4C3D-A6C1-2974801C3CC2"), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch), System.Runtime.InteropServices.ComVisible(True)>
    Public Interface ISpeechPhraseAlternates
    End Interface

    ''' <summary>
    ''' No members, so nothing here reads through this type.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("0626B328-3478-467D-A0B3-D0853B93DDA3"), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch), System.Runtime.InteropServices.ComVisible(True)>
    Public Interface ISpeechPhraseElements
    End Interface

    ''' <summary>
    ''' Appears only as a type; nothing is called through it here.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("580AA49D-7E1E-4809-B8E2-57DA806104B8"), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch), System.Runtime.InteropServices.ComVisible(True)>
    Public Interface ISpeechRecoContext
    End Interface

    ''' <summary>
    ''' ISpeechRecoResult2 and ISpeechXMLRecoResult derive from this and repeat its members with
    ''' Shadows, so it needs none of its own.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("ED2879CF-CED9-4EE6-A534-DE0191D5468D"), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch), System.Runtime.InteropServices.ComVisible(True)>
    Public Interface ISpeechRecoResult
    End Interface

    ''' <summary>
    ''' Dispatched through IDispatch by DispId, so adding further members cannot shift this one.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("C74A3ADC-B727-4500-A84A-B526721C8B8C"), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch), System.Runtime.InteropServices.ComVisible(True)>
    Public Interface ISpeechObjectToken
        ''' <summary>
        ''' Display name of the token (for a voice, the voice's name). Locale 0 asks for the
        ''' default language.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(4)> Function GetDescription(Optional ByVal Locale As Integer = 0) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> String
    End Interface

    ''' <summary>
    ''' Collection of tokens. For Each goes through GetEnumerator (DISPID_NEWENUM); Item is 0-based.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("9285B776-2E7B-4BC0-B53E-580EB6FA967F"), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch), System.Runtime.InteropServices.ComVisible(True)>
    Public Interface ISpeechObjectTokens
        Inherits System.Collections.IEnumerable
        ''' <summary>
        ''' Number of tokens. Valid Item indexes run from 0 to Count - 1; a Count of 3 gives indexes
        ''' 0, 1 and 2.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(1)> ReadOnly Property Count() As Integer
        ''' <summary>
        ''' DispId 0 is DISPID_VALUE, the default member of the dispinterface.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(0)> Function Item(ByVal Index As Integer) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ISpeechObjectToken
        ''' <summary>
        ''' Shadows hides IEnumerable.GetEnumerator, so a call made through this interface binds to
        ''' this DispId -4 member. The custom marshaler wraps the IEnumVARIANT it returns as a .NET
        ''' IEnumerator, and the assembly string must name a loadable CustomMarshalers assembly.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(-4)> Shadows Function GetEnumerator() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType:="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")> System.Collections.IEnumerator
    End Interface

    ''' <summary>
    ''' This interface has no CoClass. Instances come from ISpeechBaseStream.Format, typed as
    ''' SpAudioFormat.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("E6E9C590-3E18-40E3-8299-061F98BDE7C7"), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch), System.Runtime.InteropServices.ComVisible(True)>
    Public Interface ISpeechAudioFormat
        ''' <summary>
        ''' One of the SAFT values; for the PCM ones the name gives rate, bits and channels.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(1)> Property [Type]() As SpeechAudioFormatType
    End Interface

    ''' <summary>
    ''' Base of ISpeechFileStream; only Format is declared.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("6450336F-7D49-4CED-8097-49D6DEE37294"), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch), System.Runtime.InteropServices.ComVisible(True)>
    Public Interface ISpeechBaseStream
        ''' <summary>
        ''' The stream's audio format. The returned object is live: setting its Type changes the
        ''' format of this stream.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(1)> Property Format() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> SpAudioFormat
    End Interface

    ''' <summary>
    ''' Its own members use DispIds from 100 upward, clear of Format's 1. Calls go in this order:
    ''' set Format.Type, then Open, then the writes, then Close.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("AF67F125-AB39-4E93-B4A2-CC2E66E182A7"), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch), System.Runtime.InteropServices.ComVisible(True)>
    Public Interface ISpeechFileStream
        Inherits ISpeechBaseStream
        ''' <summary>
        ''' SSFMCreateForWrite creates (or truncates) a WAV file in the format set on Format
        ''' beforehand. DoEvents True asks for events stored in the file as well.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(100)> Sub Open(<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal FileName As String, Optional ByVal FileMode As SpeechStreamFileMode = SpeechStreamFileMode.SSFMOpenForRead, Optional ByVal DoEvents As Boolean = False)
        ''' <summary>
        ''' Finishes the WAV header and releases the file.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(101)> Sub Close()
    End Interface

    ''' <summary>
    ''' Native voice interface. It repeats the ISpNotifySource and ISpEventSource slots itself
    ''' instead of inheriting them, so SpVoiceClass implements all of them as ISpVoice members; the
    ''' order below is the vtable order and must not change.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("6C44DF74-72B9-4992-A1EC-EF996E0422D4"), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown), System.Runtime.InteropServices.ComVisible(True)>
    Public Interface ISpVoice
        ''' <summary>
        ''' From here to GetNotifyEventHandle the slots follow ISpNotifySource. SetInterest through
        ''' GetInfo follow the event source. SetOutput onward are the voice's own methods.
        ''' </summary>
        Sub SetNotifySink(<System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByVal pNotifySink As ISpNotifySink)
        Sub SetNotifyWindowMessage(<System.Runtime.InteropServices.In(), System.Runtime.InteropServices.ComAliasName("SpeechLib.wireHWND")> ByRef hWnd As _RemotableHandle, <System.Runtime.InteropServices.In()> ByVal Msg As UInteger, <System.Runtime.InteropServices.In(), System.Runtime.InteropServices.ComAliasName("SpeechLib.UINT_PTR")> ByVal wParam As UInteger, <System.Runtime.InteropServices.In(), System.Runtime.InteropServices.ComAliasName("SpeechLib.LONG_PTR")> ByVal lParam As Integer)
        Sub SetNotifyCallbackFunction(<System.Runtime.InteropServices.In()> ByRef pfnCallback As System.IntPtr, <System.Runtime.InteropServices.In(), System.Runtime.InteropServices.ComAliasName("SpeechLib.UINT_PTR")> ByVal wParam As UInteger, <System.Runtime.InteropServices.In(), System.Runtime.InteropServices.ComAliasName("SpeechLib.LONG_PTR")> ByVal lParam As Integer)
        Sub SetNotifyCallbackInterface(<System.Runtime.InteropServices.In()> ByRef pSpCallback As System.IntPtr, <System.Runtime.InteropServices.In(), System.Runtime.InteropServices.ComAliasName("SpeechLib.UINT_PTR")> ByVal wParam As UInteger, <System.Runtime.InteropServices.In(), System.Runtime.InteropServices.ComAliasName("SpeechLib.LONG_PTR")> ByVal lParam As Integer)
        Sub SetNotifyWin32Event()
        Sub WaitForNotifyEvent(<System.Runtime.InteropServices.In()> ByVal dwMilliseconds As UInteger)
        ''' <summary>
        ''' PreserveSig returns the handle as the result and raises no exception.
        ''' </summary>
        <System.Runtime.InteropServices.PreserveSig()> Function GetNotifyEventHandle() As System.IntPtr
        ''' <summary>
        ''' Bit n of each mask stands for event id n. Events in ullEventInterest signal the notify
        ''' sink; events in ullQueuedInterest are also kept for GetEvents, so that set must lie
        ''' within the first.
        ''' </summary>
        Sub SetInterest(<System.Runtime.InteropServices.In()> ByVal ullEventInterest As ULong, <System.Runtime.InteropServices.In()> ByVal ullQueuedInterest As ULong)
        ''' <summary>
        ''' pulFetched reports how many events were written; 0 means none were waiting. Because
        ''' pEventArray is ByRef to one SPEVENT, the native side gets a single structure's address.
        ''' </summary>
        Sub GetEvents(<System.Runtime.InteropServices.In()> ByVal ulCount As UInteger, <System.Runtime.InteropServices.Out()> ByRef pEventArray As SPEVENT, <System.Runtime.InteropServices.Out()> ByRef pulFetched As UInteger)
        Sub GetInfo(<System.Runtime.InteropServices.Out()> ByRef pInfo As SPEVENTSOURCEINFO)
        ''' <summary>
        ''' Nothing makes the voice use the default audio output. fAllowFormatChanges is a Win32
        ''' BOOL; nonzero lets the voice change the output format.
        ''' </summary>
        Sub SetOutput(<System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)> ByVal pUnkOutput As Object, <System.Runtime.InteropServices.In()> ByVal fAllowFormatChanges As Integer)
        ''' <summary>
        ''' Out interface argument, filled by the call.
        ''' </summary>
        Sub GetOutputObjectToken(<System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByRef ppObjectToken As ISpObjectToken)
        Sub GetOutputStream(<System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByRef ppStream As ISpStreamFormat)
        Sub Pause()
        ''' <summary>
        ''' Brackets are needed because Resume is a Visual Basic keyword.
        ''' </summary>
        Sub [Resume]()
        ''' <summary>
        ''' Nothing selects the default voice.
        ''' </summary>
        Sub SetVoice(<System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByVal pToken As ISpObjectToken)
        Sub GetVoice(<System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByRef ppToken As ISpObjectToken)
        ''' <summary>
        ''' SpeechVoiceSpeakFlags values match these native flags and pass through CUInt. With
        ''' SVSFlagsAsync the call returns at once. pulStreamNumber is the stream number the events
        ''' later report as StreamNumber.
        ''' </summary>
        Sub Speak(<System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pwcs As String, <System.Runtime.InteropServices.In()> ByVal dwFlags As UInteger, <System.Runtime.InteropServices.Out()> ByRef pulStreamNumber As UInteger)
        ''' <summary>
        ''' Same flags and stream numbering as Speak, but the audio source is an IStream.
        ''' </summary>
        Sub SpeakStream(<System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByVal pStream As IStream, <System.Runtime.InteropServices.In()> ByVal dwFlags As UInteger, <System.Runtime.InteropServices.Out()> ByRef pulStreamNumber As UInteger)
        ''' <summary>
        ''' The bookmark name is copied into a managed String, and is Nothing when no bookmark has
        ''' been reached.
        ''' </summary>
        Sub GetStatus(<System.Runtime.InteropServices.Out()> ByRef pStatus As SPVOICESTATUS, <System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByRef ppszLastBookmark As String)
        ''' <summary>
        ''' The item type is "SENTENCE". A negative lNumItems skips backwards, and pulNumSkipped
        ''' gives how many items were actually skipped.
        ''' </summary>
        Sub Skip(<System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pItemType As String, <System.Runtime.InteropServices.In()> ByVal lNumItems As Integer, <System.Runtime.InteropServices.Out()> ByRef pulNumSkipped As UInteger)
        Sub SetPriority(<System.Runtime.InteropServices.In()> ByVal ePriority As SPVPRIORITY)
        Sub GetPriority(<System.Runtime.InteropServices.Out()> ByRef pePriority As SPVPRIORITY)
        ''' <summary>
        ''' Sets the event type at which an alert-priority voice may cut in.
        ''' </summary>
        Sub SetAlertBoundary(<System.Runtime.InteropServices.In()> ByVal eBoundary As SPEVENTENUM)
        Sub GetAlertBoundary(<System.Runtime.InteropServices.Out()> ByRef peBoundary As SPEVENTENUM)
        ''' <summary>
        ''' Range -10 to 10, where 0 is normal speed.
        ''' </summary>
        Sub SetRate(<System.Runtime.InteropServices.In()> ByVal RateAdjust As Integer)
        Sub GetRate(<System.Runtime.InteropServices.Out()> ByRef pRateAdjust As Integer)
        ''' <summary>
        ''' Range 0 to 100.
        ''' </summary>
        Sub SetVolume(<System.Runtime.InteropServices.In()> ByVal usVolume As UShort)
        Sub GetVolume(<System.Runtime.InteropServices.Out()> ByRef pusVolume As UShort)
        ''' <summary>
        ''' UInteger.MaxValue waits without limit. A timeout comes back as a success code, so no
        ''' exception is raised; GetStatus shows whether speaking has finished.
        ''' </summary>
        Sub WaitUntilDone(<System.Runtime.InteropServices.In()> ByVal msTimeout As UInteger)
        ''' <summary>
        ''' Maximum time, in milliseconds, that a synchronous Speak waits before failing.
        ''' </summary>
        Sub SetSyncSpeakTimeout(<System.Runtime.InteropServices.In()> ByVal msTimeout As UInteger)
        Sub GetSyncSpeakTimeout(<System.Runtime.InteropServices.Out()> ByRef pmsTimeout As UInteger)
        ''' <summary>
        ''' Returns a handle owned by the voice, set when speaking completes. Wait on it, but leave
        ''' closing it to the voice.
        ''' </summary>
        <System.Runtime.InteropServices.PreserveSig()> Function SpeakCompleteEvent() As System.IntPtr
        ''' <summary>
        ''' Unlike the ISpObjectToken version, this one takes no punkObject, so its slot layout
        ''' differs.
        ''' </summary>
        Sub IsUISupported(<System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszTypeOfUI As String, <System.Runtime.InteropServices.In()> ByVal pvExtraData As System.IntPtr, <System.Runtime.InteropServices.In()> ByVal cbExtraData As UInteger, <System.Runtime.InteropServices.Out()> ByRef pfSupported As Integer)
        Sub DisplayUI(<System.Runtime.InteropServices.In(), System.Runtime.InteropServices.ComAliasName("SpeechLib.wireHWND")> ByRef hWndParent As _RemotableHandle, <System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszTitle As String, <System.Runtime.InteropServices.In(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal pszTypeOfUI As String, <System.Runtime.InteropServices.In()> ByVal pvExtraData As System.IntPtr, <System.Runtime.InteropServices.In()> ByVal cbExtraData As UInteger)
    End Interface

    ''' <summary>
    ''' Coclass interfaces: each carries the Guid of its default interface. New SpVoice and New
    ''' SpFileStream build the classes CoClass names; those live in stubs/Sapi.vb and speak through
    ''' espeak-ng, because the SAPI COM classes cannot be created under Mono.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("269316D8-57BD-11D2-9EEE-00C04F797396"), System.Runtime.InteropServices.CoClass(GetType(EspeakVoice)), System.Runtime.InteropServices.ComVisible(True)>
    Public Interface SpVoice
        Inherits ISpeechVoice, _ISpeechVoiceEvents_Event
    End Interface

    ''' <summary>
    ''' Inherits Open, Close and Format from ISpeechFileStream, so New SpFileStream gives an object
    ''' usable wherever ISpeechBaseStream is expected.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("AF67F125-AB39-4E93-B4A2-CC2E66E182A7"), System.Runtime.InteropServices.CoClass(GetType(EspeakFileStream)), System.Runtime.InteropServices.ComVisible(True)>
    Public Interface SpFileStream
        Inherits ISpeechFileStream
    End Interface

    ''' <summary>
    ''' Without a CoClass attribute, New SpObjectToken does not compile. Instances arrive from
    ''' events such as VoiceChange.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("C74A3ADC-B727-4500-A84A-B526721C8B8C"), System.Runtime.InteropServices.ComVisible(True)>
    Public Interface SpObjectToken
        Inherits ISpeechObjectToken
    End Interface

    ''' <summary>
    ''' No CoClass, so the only source of an instance is ISpeechBaseStream.Format.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("E6E9C590-3E18-40E3-8299-061F98BDE7C7"), System.Runtime.InteropServices.ComVisible(True)>
    Public Interface SpAudioFormat
        Inherits ISpeechAudioFormat
    End Interface

    ''' <summary>
    ''' Default interface ISpeechMemoryStream, whose members nothing here calls.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("EEB14B68-808B-4ABE-A5EA-B51DA7588008"), System.Runtime.InteropServices.ComVisible(True)>
    Public Interface SpMemoryStream
        Inherits ISpeechBaseStream
    End Interface

    ''' <summary>
    ''' Default interface IEnumSpObjectTokens, whose members nothing here calls.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("06B64F9E-7FDA-11D2-B4F2-00C04F797396"), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown), System.Runtime.InteropServices.ComVisible(True)>
    Public Interface SpMMAudioEnum
    End Interface

    ''' <summary>
    ''' The CoClass attribute makes New SpWaveFormatEx build SpWaveFormatExClass.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("7A1EF0D5-1581-4741-88E4-209A49F11A10"), System.Runtime.InteropServices.CoClass(GetType(SpWaveFormatExClass)), System.Runtime.InteropServices.ComVisible(True)>
    Public Interface SpWaveFormatEx
        Inherits ISpeechWaveFormatEx
    End Interface

    ''' <summary>
    ''' Voice events dispinterface. The engine calls these by DispId on the sink the provider
    ''' advises; DispIds 6 and 7 are Phoneme and Sentence, in that order.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("A372ACD1-3BEF-4BBD-8FFB-CB3E2B416AF8"), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch), System.Runtime.InteropServices.TypeLibType(4096S), System.Runtime.InteropServices.ComVisible(True)>
    Public Interface _ISpeechVoiceEvents
        ''' <summary>
        ''' StreamPosition arrives as a VARIANT. Convert it with CLng or CDec rather than casting to
        ''' a fixed numeric type.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(1)> Sub StartStream(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object)
        <System.Runtime.InteropServices.DispId(2)> Sub EndStream(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object)
        <System.Runtime.InteropServices.DispId(3)> Sub VoiceChange(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByVal VoiceObjectToken As SpObjectToken)
        <System.Runtime.InteropServices.DispId(4)> Sub Bookmark(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal BookmarkName As String, ByVal BookmarkId As Integer)
        ''' <summary>
        ''' CharacterPosition is a 0-based offset into the spoken text. For "world" in "Hello world"
        ''' it is 6, with Length 5.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(5)> Sub Word(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object, ByVal CharacterPosition As Integer, ByVal Length As Integer)
        ''' <summary>
        ''' Declared before Phoneme, but dispatch goes by DispId, so declaration order does not
        ''' affect which handler runs.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(7)> Sub Sentence(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object, ByVal CharacterPosition As Integer, ByVal Length As Integer)
        ''' <summary>
        ''' Phone ids are Short here. Feature says whether the phone is stressed or emphasized.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(6)> Sub Phoneme(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object, ByVal Duration As Integer, ByVal NextPhoneId As Short, ByVal Feature As SpeechVisemeFeature, ByVal CurrentPhoneId As Short)
        ''' <summary>
        ''' Next and current visemes come as SpeechVisemeType values, 0 to 21.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(8)> Sub Viseme(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object, ByVal Duration As Integer, ByVal NextVisemeId As SpeechVisemeType, ByVal Feature As SpeechVisemeFeature, ByVal CurrentVisemeId As SpeechVisemeType)
        ''' <summary>
        ''' Level is the current output audio level.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(9)> Sub AudioLevel(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object, ByVal Level As Integer)
        ''' <summary>
        ''' Here StreamPosition is a plain Integer, not the VARIANT the other events use. Handlers
        ''' must declare it to match.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(10)> Sub EnginePrivate(ByVal StreamNumber As Integer, ByVal StreamPosition As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal EngineData As Object)
    End Interface

    ''' <summary>
    ''' .NET event view of the voice events. On a COM voice the runtime routes AddHandler and
    ''' RemoveHandler to _ISpeechVoiceEvents_EventProvider; a managed class implementing it declares
    ''' the events itself.
    ''' </summary>
    <System.Runtime.InteropServices.ComEventInterface(GetType(_ISpeechVoiceEvents), GetType(_ISpeechVoiceEvents_EventProvider)), System.Runtime.InteropServices.TypeLibType(16S), System.Runtime.InteropServices.ComVisible(False)>
    Public Interface _ISpeechVoiceEvents_Event
        ''' <summary>
        ''' A class implementing this interface must declare every event with exactly these delegate
        ''' types, or the Implements clause fails.
        ''' </summary>
        Event StartStream As _ISpeechVoiceEvents_StartStreamEventHandler
        Event EndStream As _ISpeechVoiceEvents_EndStreamEventHandler
        Event VoiceChange As _ISpeechVoiceEvents_VoiceChangeEventHandler
        Event Bookmark As _ISpeechVoiceEvents_BookmarkEventHandler
        Event Word As _ISpeechVoiceEvents_WordEventHandler
        Event Sentence As _ISpeechVoiceEvents_SentenceEventHandler
        Event Phoneme As _ISpeechVoiceEvents_PhonemeEventHandler
        Event Viseme As _ISpeechVoiceEvents_VisemeEventHandler
        Event AudioLevel As _ISpeechVoiceEvents_AudioLevelEventHandler
        Event EnginePrivate As _ISpeechVoiceEvents_EnginePrivateEventHandler
    End Interface

    ''' <summary>
    ''' Each delegate mirrors the matching dispinterface member without the MarshalAs attributes,
    ''' which have no effect on a managed-to-managed call.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechVoiceEvents_StartStreamEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object)
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechVoiceEvents_EndStreamEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object)
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechVoiceEvents_VoiceChangeEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal VoiceObjectToken As SpObjectToken)
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechVoiceEvents_BookmarkEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal BookmarkName As String, ByVal BookmarkId As Integer)
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechVoiceEvents_WordEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal CharacterPosition As Integer, ByVal Length As Integer)
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechVoiceEvents_SentenceEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal CharacterPosition As Integer, ByVal Length As Integer)
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechVoiceEvents_PhonemeEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Duration As Integer, ByVal NextPhoneId As Short, ByVal Feature As SpeechVisemeFeature, ByVal CurrentPhoneId As Short)
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechVoiceEvents_VisemeEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Duration As Integer, ByVal NextVisemeId As SpeechVisemeType, ByVal Feature As SpeechVisemeFeature, ByVal CurrentVisemeId As SpeechVisemeType)
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechVoiceEvents_AudioLevelEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Level As Integer)
    ''' <summary>
    ''' StreamPosition is Integer, matching EnginePrivate in the dispinterface.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechVoiceEvents_EnginePrivateEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Integer, ByVal EngineData As Object)

    ''' <summary>
    ''' Recognition context events dispinterface, DispIds 1 to 18 in declaration order.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("7B8FCB42-0E9D-4F00-A048-7B04D6179D3D"), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch), System.Runtime.InteropServices.TypeLibType(4096S), System.Runtime.InteropServices.ComVisible(True)>
    Public Interface _ISpeechRecoContextEvents
        ''' <summary>
        ''' Every member carries StreamNumber and a VARIANT StreamPosition first; the rest differ
        ''' per event.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(1)> Sub StartStream(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object)
        ''' <summary>
        ''' StreamReleased tells whether the input stream has been let go at the end.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(2)> Sub EndStream(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object, ByVal StreamReleased As Boolean)
        <System.Runtime.InteropServices.DispId(3)> Sub Bookmark(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal BookmarkValue As Object, ByVal Options As SpeechBookmarkOptions)
        <System.Runtime.InteropServices.DispId(4)> Sub SoundStart(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object)
        <System.Runtime.InteropServices.DispId(5)> Sub SoundEnd(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object)
        <System.Runtime.InteropServices.DispId(6)> Sub PhraseStart(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object)
        ''' <summary>
        ''' Result is typed as ISpeechRecoResult, which has no members of its own here. Read it
        ''' through a derived interface such as ISpeechRecoResult2.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(7)> Sub Recognition(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object, ByVal RecognitionType As SpeechRecognitionType, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByVal Result As ISpeechRecoResult)
        <System.Runtime.InteropServices.DispId(8)> Sub Hypothesis(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByVal Result As ISpeechRecoResult)
        ''' <summary>
        ''' Raised when a recognizer number property changes; NewNumberValue is its new value.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(9)> Sub PropertyNumberChange(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal PropertyName As String, ByVal NewNumberValue As Integer)
        ''' <summary>
        ''' Same as the number case, but for a string property.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(10)> Sub PropertyStringChange(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal PropertyName As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal NewStringValue As String)
        <System.Runtime.InteropServices.DispId(11)> Sub FalseRecognition(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> ByVal Result As ISpeechRecoResult)
        <System.Runtime.InteropServices.DispId(12)> Sub Interference(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object, ByVal InterferenceValue As SpeechInterference)
        ''' <summary>
        ''' RequestUIType names the kind of UI the engine asks the application to show.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(13)> Sub RequestUI(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal RequestUIType As String)
        <System.Runtime.InteropServices.DispId(14)> Sub RecognizerStateChange(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object, ByVal NewState As SpeechRecognizerState)
        <System.Runtime.InteropServices.DispId(15)> Sub Adaptation(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object)
        <System.Runtime.InteropServices.DispId(16)> Sub RecognitionForOtherContext(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object)
        ''' <summary>
        ''' AudioLevelValue is the current input audio level.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(17)> Sub AudioLevel(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object, ByVal AudioLevelValue As Integer)
        ''' <summary>
        ''' EngineData is a VARIANT whose content depends on the engine.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(18)> Sub EnginePrivate(ByVal StreamNumber As Integer, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal StreamPosition As Object, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal EngineData As Object)
    End Interface

    ''' <summary>
    ''' Left without events: _ISpeechRecoContextEvents_EventProvider supplies add_ and remove_ Subs
    ''' of its own and implements nothing from here.
    ''' </summary>
    <System.Runtime.InteropServices.ComEventInterface(GetType(_ISpeechRecoContextEvents), GetType(_ISpeechRecoContextEvents_EventProvider)), System.Runtime.InteropServices.TypeLibType(16S), System.Runtime.InteropServices.ComVisible(False)>
    Public Interface _ISpeechRecoContextEvents_Event
    End Interface

    ''' <summary>
    ''' These delegates mirror _ISpeechRecoContextEvents member for member. Changing a signature
    ''' here without matching the dispinterface stops the handlers lining up with the events.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechRecoContextEvents_StartStreamEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object)
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechRecoContextEvents_EndStreamEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal StreamReleased As Boolean)
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechRecoContextEvents_BookmarkEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal BookmarkValue As Object, ByVal Options As SpeechBookmarkOptions)
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechRecoContextEvents_SoundStartEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object)
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechRecoContextEvents_SoundEndEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object)
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechRecoContextEvents_PhraseStartEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object)
    ''' <summary>
    ''' The handler receives the same ISpeechRecoResult reference the event carries, and must read
    ''' it through a derived interface to get at its content.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechRecoContextEvents_RecognitionEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal RecognitionType As SpeechRecognitionType, ByVal Result As ISpeechRecoResult)
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechRecoContextEvents_HypothesisEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Result As ISpeechRecoResult)
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechRecoContextEvents_PropertyNumberChangeEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal PropertyName As String, ByVal NewNumberValue As Integer)
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechRecoContextEvents_PropertyStringChangeEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal PropertyName As String, ByVal NewStringValue As String)
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechRecoContextEvents_FalseRecognitionEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Result As ISpeechRecoResult)
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechRecoContextEvents_InterferenceEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal InterferenceValue As SpeechInterference)
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechRecoContextEvents_RequestUIEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal RequestUIType As String)
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechRecoContextEvents_RecognizerStateChangeEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal NewState As SpeechRecognizerState)
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechRecoContextEvents_AdaptationEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object)
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechRecoContextEvents_RecognitionForOtherContextEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object)
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechRecoContextEvents_AudioLevelEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal AudioLevelValue As Integer)
    <System.Runtime.InteropServices.ComVisible(False)> Public Delegate Sub _ISpeechRecoContextEvents_EnginePrivateEventHandler(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal EngineData As Object)

End Namespace
