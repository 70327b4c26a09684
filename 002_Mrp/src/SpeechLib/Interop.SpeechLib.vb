' Declares the COM-visible enumerations, constants and one creatable wave-format class of the
' speech automation library, so Visual Basic code can pass and read its values with type checking.
' The enums hold no logic: each member's integer is what crosses the COM boundary, so every value
' must stay exactly as written. Several enums are bit sets whose members combine with Or, while
' others are plain choices or ordered scales. SpWaveFormatExClass is the only type with
' properties; it describes an audio format and is reached through the two interfaces it
' implements, with fixed dispatch ids for late-bound callers.
Namespace SpeechLib
	
	''' <summary>
	''' Audio formats selectable by number; a variable left at its default of 0 reads as
	''' SAFTNoAssignedFormat, not SAFTDefault, which is -1.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechAudioFormatType
		''' <summary>
		''' &amp;H40S is the value of TypeLibVarFlags.FHidden, passed as a Short, so the members
		''' marked this way are flagged hidden in the type library while staying usable from code.
		''' </summary>
		<System.Runtime.InteropServices.TypeLibVar(&H40S)>  _
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTDefault = -1
		<System.Runtime.InteropServices.TypeLibVar(&H40S)>  _
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTNoAssignedFormat = 0
		<System.Runtime.InteropServices.TypeLibVar(&H40S)>  _
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTText = 1
		<System.Runtime.InteropServices.TypeLibVar(&H40S)>  _
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTNonStandardFormat = 2
		<System.Runtime.InteropServices.TypeLibVar(&H40S)>  _
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTExtendedAudioFormat = 3
		''' <summary>
		''' The PCM block from 4 to 39 runs through nine sample rates in groups of four (8-bit mono,
		''' 8-bit stereo, 16-bit mono, 16-bit stereo), so value = 4 + 4 × rate index + 2 if 16-bit +
		''' 1 if stereo; for 22 kHz, rate index 4, 16-bit stereo gives 4 + 16 + 2 + 1 = 23, matching
		''' SAFT22kHz16BitStereo.
		''' </summary>
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT8kHz8BitMono = 4
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT8kHz8BitStereo = 5
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT8kHz16BitMono = 6
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT8kHz16BitStereo = 7
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT11kHz8BitMono = 8
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT11kHz8BitStereo = 9
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT11kHz16BitMono = 10
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT11kHz16BitStereo = 11
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT12kHz8BitMono = 12
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT12kHz8BitStereo = 13
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT12kHz16BitMono = 14
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT12kHz16BitStereo = 15
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT16kHz8BitMono = 16
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT16kHz8BitStereo = 17
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT16kHz16BitMono = 18
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT16kHz16BitStereo = 19
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT22kHz8BitMono = 20
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT22kHz8BitStereo = 21
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT22kHz16BitMono = 22
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT22kHz16BitStereo = 23
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT24kHz8BitMono = 24
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT24kHz8BitStereo = 25
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT24kHz16BitMono = 26
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT24kHz16BitStereo = 27
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT32kHz8BitMono = 28
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT32kHz8BitStereo = 29
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT32kHz16BitMono = 30
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT32kHz16BitStereo = 31
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT44kHz8BitMono = 32
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT44kHz8BitStereo = 33
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT44kHz16BitMono = 34
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT44kHz16BitStereo = 35
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT48kHz8BitMono = 36
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT48kHz8BitStereo = 37
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT48kHz16BitMono = 38
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFT48kHz16BitStereo = 39
		''' <summary>
		''' Compressed formats start after the last PCM value 39; this one has no stereo twin, so
		''' the groups below it begin at 41.
		''' </summary>
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTTrueSpeech_8kHz1BitMono = 40
		''' <summary>
		''' A-law values 41 to 48 alternate mono and stereo over four rates (8, 11, 22, 44 kHz), so
		''' stereo is mono + 1; at 44 kHz, 47 is mono and 48 stereo.
		''' </summary>
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTCCITT_ALaw_8kHzMono = 41
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTCCITT_ALaw_8kHzStereo = 42
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTCCITT_ALaw_11kHzMono = 43
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTCCITT_ALaw_11kHzStereo = 44
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTCCITT_ALaw_22kHzMono = 45
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTCCITT_ALaw_22kHzStereo = 46
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTCCITT_ALaw_44kHzMono = 47
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTCCITT_ALaw_44kHzStereo = 48
		''' <summary>
		''' The u-law block 49 to 56 repeats the A-law layout shifted by 8, so
		''' SAFTCCITT_uLaw_22kHzMono is 45 + 8 = 53.
		''' </summary>
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTCCITT_uLaw_8kHzMono = 49
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTCCITT_uLaw_8kHzStereo = 50
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTCCITT_uLaw_11kHzMono = 51
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTCCITT_uLaw_11kHzStereo = 52
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTCCITT_uLaw_22kHzMono = 53
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTCCITT_uLaw_22kHzStereo = 54
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTCCITT_uLaw_44kHzMono = 55
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTCCITT_uLaw_44kHzStereo = 56
		''' <summary>
		''' The ADPCM block 57 to 64 follows the same mono-then-stereo pairs over the same four
		''' rates, shifted by a further 8.
		''' </summary>
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTADPCM_8kHzMono = 57
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTADPCM_8kHzStereo = 58
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTADPCM_11kHzMono = 59
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTADPCM_11kHzStereo = 60
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTADPCM_22kHzMono = 61
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTADPCM_22kHzStereo = 62
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTADPCM_44kHzMono = 63
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTADPCM_44kHzStereo = 64
		''' <summary>
		''' The GSM 6.10 values 65 to 68 are mono only, one per rate, so the step here is 1 rather
		''' than 2.
		''' </summary>
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTGSM610_8kHzMono = 65
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTGSM610_11kHzMono = 66
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTGSM610_22kHzMono = 67
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SAFTGSM610_44kHzMono = 68
	End Enum
	
	''' <summary>
	''' Audio device states numbered 0 to 3; they are plain choices, not flags, so compare with
	''' equality.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechAudioState
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SASClosed = 0
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SASStop = 1
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SASPause = 2
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SASRun = 3
	End Enum
	
	''' <summary>
	''' SBONone is 0, so a default-initialized variable means no pause at the bookmark.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechBookmarkOptions
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SBONone = 0
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SBOPause = 1
	End Enum
	
	''' <summary>
	''' Marked MustInherit and holding only constants, so it cannot be instantiated and its members
	''' are read as SpeechConstants.Name; the Guid fixes its identity in the type library.
	''' </summary>
	<System.Runtime.InteropServices.Guid("F3E092B2-6BDC-410F-BCB2-4C5ED4424180")>  _
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public MustInherit Class SpeechConstants
		''' <summary>
		''' The ! suffix makes 1.0 a Single literal, matching the declared type without a
		''' conversion.
		''' </summary>
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		Public Const Speech_Default_Weight As Single = 1.0!
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		Public Const Speech_Max_Word_Length As Integer = 128
		''' <summary>
		''' At 384 this is three times Speech_Max_Word_Length of 128.
		''' </summary>
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		Public Const Speech_Max_Pron_Length As Integer = 384
		''' <summary>
		''' The two stream-position constants share a parameter slot: 0 asks for the earliest
		''' position, -1 for real time, so any value a caller computes must not collapse to either
		''' by accident.
		''' </summary>
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		Public Const Speech_StreamPos_Asap As Integer = 0
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		Public Const Speech_StreamPos_RealTime As Integer = -1
		''' <summary>
		''' -1 is used as a count meaning every element instead of a real number, so a loop bound
		''' taken from it must treat it as a marker and not as a length.
		''' </summary>
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		Public Const SpeechAllElements As Integer = -1
	End Class
	
	''' <summary>
	''' Values jump from 2 to 5, so no member maps to 3 or 4 and arithmetic over the range is not
	''' valid.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechDataKeyLocation
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SDKLDefaultLocation = 0
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SDKLCurrentUser = 1
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SDKLLocalMachine = 2
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SDKLCurrentConfig = 5
	End Enum
	
	''' <summary>
	''' Each member is one bit, so several kinds of data can be discarded together with Or; no
	''' member is 0, so an empty set must be written as a literal 0.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechDiscardType
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SDTProperty = 1
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SDTReplacement = 2
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SDTRule = 4
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SDTDisplayText = 8
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SDTLexicalForm = 16
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SDTPronunciation = 32
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SDTAudio = 64
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SDTAlternates = 128
		''' <summary>
		''' 255 is the Or of all eight single bits above (1 + 2 + 4 + ... + 128), so adding a new
		''' bit would leave it outside SDTAll unless this value grew too.
		''' </summary>
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SDTAll = 255
	End Enum
	
	''' <summary>
	''' Values are 0, 2, 4 and 8 with bit 1 unused.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechDisplayAttributes
		''' <summary>
		''' Being 0, this member cannot be detected with And or HasFlag, which are always true for
		''' 0; test that the trailing-space bits 2 and 4 are both clear instead.
		''' </summary>
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SDA_No_Trailing_Space = 0
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SDA_One_Trailing_Space = 2
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SDA_Two_Trailing_Spaces = 4
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SDA_Consume_Leading_Spaces = 8
	End Enum
	
	''' <summary>
	''' Comparison options as separate bits spread over the 32-bit range, from bit 0 up to bit 30,
	''' so they combine with Or without overlap.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechEmulationCompareFlags
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SECFIgnoreCase = 1
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SECFIgnoreKanaType = 65536
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SECFIgnoreWidth = 131072
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SECFNoSpecialChars = 536870912
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SECFEmulateResult = 1073741824
		''' <summary>
		''' Worked out, the default is 65536 Or 131072 Or 1 = 196609: case, kana type and width are
		''' ignored, while the special-character and emulate-result bits stay off.
		''' </summary>
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SECFDefault = SECFIgnoreKanaType Or SECFIgnoreWidth Or SECFIgnoreCase
	End Enum
	
	''' <summary>
	''' An ordered scale from -1 to 1 with normal at 0, so the values compare with &lt; and &gt;,
	''' and 0 is what an unset variable holds.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechEngineConfidence
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SECLowConfidence = -1
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SECNormalConfidence = 0
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SECHighConfidence = 1
	End Enum
	
	''' <summary>
	''' Two choices only, 0 and 1.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechFormatType
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SFTInput = 0
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SFTSREngine = 1
	End Enum
	
	''' <summary>
	''' Transition kinds numbered 0 to 5; dictation, wildcard and text buffer here are 3, 4 and 5,
	''' unlike SpeechSpecialTransitionType below where they are 2, 1 and 3, so never convert between
	''' the two enums by value.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechGrammarRuleStateTransitionType
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SGRSTTEpsilon = 0
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SGRSTTWord = 1
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SGRSTTRule = 2
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SGRSTTDictation = 3
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SGRSTTWildcard = 4
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SGRSTTTextBuffer = 5
	End Enum
	
	''' <summary>
	''' Enabled and Disabled are listed out of numeric order; Exclusive is 3, which includes the
	''' Enabled bit, so an And test for SGSEnabled is also true for SGSExclusive, and equality is
	''' the way to tell them apart.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechGrammarState
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SGSEnabled = 1
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SGSDisabled = 0
		''' <summary>
		''' 3 sets both bits 0 and 1; compare with = when the exact state matters.
		''' </summary>
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SGSExclusive = 3
	End Enum
	
	''' <summary>
	''' Word-text forms numbered 0 to 3 and used as plain choices; the member spelled
	''' SGPronounciation must be referenced with that spelling.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechGrammarWordType
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SGDisplay = 0
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SGLexical = 1
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SGPronounciation = 2
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SGLexicalNoSpecialChars = 3
	End Enum
	
	''' <summary>
	''' Interference kinds from 0 to 6; SINone is 0 and is what an unset variable holds.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechInterference
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SINone = 0
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SINoise = 1
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SINoSignal = 2
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SITooLoud = 3
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SITooQuiet = 4
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SITooFast = 5
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SITooSlow = 6
	End Enum
	
	''' <summary>
	''' Values 1 and 2 with no 0 member, so a default-initialized variable matches neither lexicon
	''' type.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechLexiconType
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SLTUser = 1
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SLTApp = 2
	End Enum
	
	''' <summary>
	''' Static is 0 and is therefore the value of an unset variable.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechLoadOption
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SLOStatic = 0
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SLODynamic = 1
	End Enum
	
	''' <summary>
	''' Not bit flags: the members are multiples of 4096 held in the top four bits of a 16-bit
	''' value, and some share bits, as SPSModifier 12288 = SPSNoun 4096 + SPSVerb 8192, so test with
	''' equality, never with And.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechPartOfSpeech
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SPSNotOverriden = -1
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SPSUnknown = 0
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SPSNoun = 4096
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SPSVerb = 8192
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SPSModifier = 12288
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SPSFunction = 16384
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SPSInterjection = 20480
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SPSLMA = 28672
		''' <summary>
		''' 61440 is &amp;HF000, every bit of that four-bit field set, so an And mask with any other
		''' member would wrongly match it.
		''' </summary>
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SPSSuppressWord = 61440
	End Enum
	
	''' <summary>
	''' Two states, 0 and 1, so the value also reads as a False/True switch.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechRecoContextState
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRCS_Disabled = 0
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRCS_Enabled = 1
	End Enum
	
	''' <summary>
	''' Each event is its own bit, from 1 up to 65536 and then 262144, so an interest set is built
	''' with Or; bit 131072 is used by no member here.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechRecoEvents
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SREStreamEnd = 1
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRESoundStart = 2
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRESoundEnd = 4
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SREPhraseStart = 8
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRERecognition = 16
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SREHypothesis = 32
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SREBookmark = 64
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SREPropertyNumChange = 128
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SREPropertyStringChange = 256
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SREFalseRecognition = 512
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SREInterference = 1024
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRERequestUI = 2048
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SREStateChange = 4096
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SREAdaptation = 8192
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SREStreamStart = 16384
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRERecoOtherContext = 32768
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SREAudioLevel = 65536
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SREPrivate = 262144
		''' <summary>
		''' 393215 is &amp;H5FFFF: bits 0 to 16 (1 through 65536, summing to 131071) plus
		''' SREPrivate's 262144, leaving bit 131072 clear.
		''' </summary>
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SREAllEvents = 393215
	End Enum
	
	''' <summary>
	''' Flags combined with Or on top of the standard value 0.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechRecognitionType
		''' <summary>
		''' Because this is 0, a result whose flags are all clear counts as standard, and And with
		''' it is always 0.
		''' </summary>
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRTStandard = 0
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRTAutopause = 1
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRTEmulated = 2
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRTSMLTimeout = 4
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRTExtendableParse = 8
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRTReSent = 16
	End Enum
	
	''' <summary>
	''' Four states from 0 to 3, used as plain choices.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechRecognizerState
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRSInactive = 0
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRSActive = 1
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRSActiveAlways = 2
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRSInactiveWithPurge = 3
	End Enum
	
	''' <summary>
	''' A two-value switch where 0 keeps no audio.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechRetainedAudioOptions
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRAONone = 0
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRAORetainAudio = 1
	End Enum
	
	''' <summary>
	''' Rule attributes as single bits from 1 to 64, combined with Or; no member is 0.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechRuleAttributes
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRATopLevel = 1
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRADefaultToActive = 2
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRAExport = 4
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRAImport = 8
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRAInterpreter = 16
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRADynamic = 32
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRARoot = 64
	End Enum
	
	''' <summary>
	''' 0 and 1 are the plain inactive and active states; 3 includes the bit of SGDSActive and 4
	''' does not, so an And test for active is true for 3 but not for 4.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechRuleState
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SGDSInactive = 0
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SGDSActive = 1
		''' <summary>
		''' 3 = 1 Or 2, with no member for 2 alone.
		''' </summary>
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SGDSActiveWithAutoPause = 3
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SGDSActiveUserDelimited = 4
	End Enum
	
	''' <summary>
	''' Values 1 and 2 are distinct bits with no 0 member, so a variable left at its default matches
	''' neither.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechRunState
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRSEDone = 1
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SRSEIsSpeaking = 2
	End Enum
	
	''' <summary>
	''' Numbered 1 to 3 with no 0; the numbers differ from the matching members of
	''' SpeechGrammarRuleStateTransitionType.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechSpecialTransitionType
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SSTTWildcard = 1
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SSTTDictation = 2
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SSTTTextBuffer = 3
	End Enum
	
	''' <summary>
	''' File modes 0 to 3; read-only is 0, so an unset variable opens for reading.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechStreamFileMode
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SSFMOpenForRead = 0
		''' <summary>
		''' The two middle modes carry the hidden flag FHidden, so they do not show in type-library
		''' listings but remain valid values.
		''' </summary>
		<System.Runtime.InteropServices.TypeLibVar(&H40S)>  _
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SSFMOpenReadWrite = 1
		<System.Runtime.InteropServices.TypeLibVar(&H40S)>  _
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SSFMCreate = 2
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SSFMCreateForWrite = 3
	End Enum
	
	''' <summary>
	''' The numbers 0, 1 and 2 line up with System.IO.SeekOrigin's Begin, Current and End, so a cast
	''' between the two keeps the meaning.
	''' </summary>
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Enum SpeechStreamSeekPositionType
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SSSPTRelativeToStart = 0
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SSSPTRelativeToCurrentPosition = 1
		<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
		SSSPTRelativeToEnd = 2
	End Enum
	
	''' <summary>
	''' ComImport with the given Guid makes an instance of this class a runtime wrapper around the
	''' COM object of that class id, and FCanCreate marks it as creatable with New.
	''' ClassInterfaceType.None generates no class interface, so COM clients reach it only through
	''' ISpeechWaveFormatEx and SpWaveFormatEx, and calls through those interfaces go to the COM
	''' object.
	''' </summary>
	<System.Runtime.InteropServices.ComImport()>  _
	<System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)>  _
	<System.Runtime.InteropServices.Guid("C79A574C-63BE-44B9-801F-283F87F898BE")>  _
	<System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)>  _
	<System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
	Public Class SpWaveFormatExClass
        Implements ISpeechWaveFormatEx, SpWaveFormatEx

        ''' <summary>
        ''' Each property's DispId, from 1 to 7, is how late-bound callers find it through
        ''' IDispatch, so renumbering or reordering breaks those callers even when the names stay
        ''' the same.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(1), System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
        Public Overridable Property FormatTag() As Short Implements ISpeechWaveFormatEx.FormatTag
            <System.Runtime.InteropServices.DispId(1), System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
            Get
            End Get
            <System.Runtime.InteropServices.DispId(1), System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
            Set(<System.Runtime.InteropServices.InAttribute()> ByVal Value As Short)
            End Set
        End Property
        ''' <summary>
        ''' Held as a Short; 1 is mono and 2 is stereo, in line with the mono and stereo pairs in
        ''' SpeechAudioFormatType.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(2), System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
        Public Overridable Property Channels() As Short Implements ISpeechWaveFormatEx.Channels
            <System.Runtime.InteropServices.DispId(2), System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
            Get
            End Get
            <System.Runtime.InteropServices.DispId(2), System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
            Set(<System.Runtime.InteropServices.InAttribute()> ByVal Value As Short)
            End Set
        End Property
        ''' <summary>
        ''' An Integer rate in samples per second.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(3), System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
        Public Overridable Property SamplesPerSec() As Integer Implements ISpeechWaveFormatEx.SamplesPerSec
            <System.Runtime.InteropServices.DispId(3), System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
            Get
            End Get
            <System.Runtime.InteropServices.DispId(3), System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
            Set(<System.Runtime.InteropServices.InAttribute()> ByVal Value As Integer)
            End Set
        End Property
        ''' <summary>
        ''' By the usual wave-format rule for plain PCM data this equals SamplesPerSec × BlockAlign;
        ''' at 22050 samples per second with a BlockAlign of 4 that gives 88200.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(4), System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
        Public Overridable Property AvgBytesPerSec() As Integer Implements ISpeechWaveFormatEx.AvgBytesPerSec
            <System.Runtime.InteropServices.DispId(4), System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
            Get
            End Get
            <System.Runtime.InteropServices.DispId(4), System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
            Set(<System.Runtime.InteropServices.InAttribute()> ByVal Value As Integer)
            End Set
        End Property
        ''' <summary>
        ''' By the same rule, for PCM this is Channels × BitsPerSample / 8; stereo at 16 bits gives
        ''' 2 × 16 / 8 = 4 bytes per sample frame.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(5), System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
        Public Overridable Property BlockAlign() As Short Implements ISpeechWaveFormatEx.BlockAlign
            <System.Runtime.InteropServices.DispId(5), System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
            Get
            End Get
            <System.Runtime.InteropServices.DispId(5), System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
            Set(<System.Runtime.InteropServices.InAttribute()> ByVal Value As Short)
            End Set
        End Property
        ''' <summary>
        ''' Together with Channels this sets BlockAlign, so changing one without the other leaves
        ''' the format inconsistent.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(6), System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
        Public Overridable Property BitsPerSample() As Short Implements ISpeechWaveFormatEx.BitsPerSample
            <System.Runtime.InteropServices.DispId(6), System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
            Get
            End Get
            <System.Runtime.InteropServices.DispId(6), System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
            Set(<System.Runtime.InteropServices.InAttribute()> ByVal Value As Short)
            End Set
        End Property
        ''' <summary>
        ''' Marshaled as UnmanagedType.Struct, which for an Object means a VARIANT, so any extra
        ''' format bytes cross COM wrapped in a variant, and the InAttribute on the setter makes the
        ''' value flow in only.
        ''' </summary>
        <System.Runtime.InteropServices.DispId(7), System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
        Public Overridable Property ExtraData() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> Object Implements ISpeechWaveFormatEx.ExtraData
            <System.Runtime.InteropServices.DispId(7), System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
            Get
            End Get
            <System.Runtime.InteropServices.DispId(7), System.Runtime.InteropServices.ComVisibleAttribute(True)>  _
            Set(<System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal Value As Object)
            End Set
        End Property
    End Class
End Namespace
