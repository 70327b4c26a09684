' Declares COM interop interfaces for speech automation objects: a recognizer status snapshot, a
' resource loader, text selection offsets, a voice that speaks text or streams, and that voice's
' status. Every interface is ComImport, so .NET code never implements them; the runtime binds each
' call to an existing COM object by the interface GUID and converts arguments according to the
' MarshalAs attributes. ISpeechVoice hands out an ISpeechVoiceStatus through its Status property
' and accepts ISpeechBaseStream and SpObjectToken values declared elsewhere in the namespace.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

Namespace SpeechLib

	''' <summary>
	''' TypeLibType 4160 combines the dual and dispatchable flags, so members can be reached through
	''' the vtable or through IDispatch with the DispId numbers; vtable slots follow declaration
	''' order, so reordering members would make calls land on the wrong methods.
	''' </summary>
	<ComImport(), Guid("BFF9E781-53EC-484E-BB8A-0E1B5551E35C"), TypeLibType(4160S), ComVisible(True)>
	Public Interface ISpeechRecognizerStatus
		<DispId(1)> ReadOnly Property AudioStatus() As <MarshalAs(UnmanagedType.Interface)> ISpeechAudioStatus
		''' <summary>
		''' MarshalAs Struct on an Object marshals a VARIANT, so callers receive a boxed value whose
		''' runtime type is decided by the COM object.
		''' </summary>
		<DispId(2)> ReadOnly Property CurrentStreamPosition() As <MarshalAs(UnmanagedType.Struct)> Object
		<DispId(3)> ReadOnly Property CurrentStreamNumber() As Integer
		<DispId(4)> ReadOnly Property NumberOfActiveRules() As Integer
		<DispId(5)> ReadOnly Property ClsidEngine() As <MarshalAs(UnmanagedType.BStr)> String
		<DispId(6)> ReadOnly Property SupportedLanguages() As <MarshalAs(UnmanagedType.Struct)> Object
	End Interface

	<ComImport(), TypeLibType(4160S), Guid("B9AC5783-FCD0-4B21-B119-B4F8DA8FD2C3"), ComVisible(True)>
	Public Interface ISpeechResourceLoader
		''' <summary>
		''' All Out parameters are written by the COM object, and the marshaller converts each
		''' returned BSTR into a managed String and frees the native copy.
		''' </summary>
		<DispId(1)> Sub LoadResource(<MarshalAs(UnmanagedType.BStr)> ByVal bstrResourceUri As String, ByVal fAlwaysReload As Boolean, <Out(), MarshalAs(UnmanagedType.IUnknown)> ByRef pStream As Object, <Out(), MarshalAs(UnmanagedType.BStr)> ByRef pbstrMIMEType As String, <Out()> ByRef pfModified As Boolean, <Out(), MarshalAs(UnmanagedType.BStr)> ByRef pbstrRedirectUrl As String)
		<DispId(2)> Sub GetLocalCopy(<MarshalAs(UnmanagedType.BStr)> ByVal bstrResourceUri As String, <Out(), MarshalAs(UnmanagedType.BStr)> ByRef pbstrLocalPath As String, <Out(), MarshalAs(UnmanagedType.BStr)> ByRef pbstrMIMEType As String, <Out(), MarshalAs(UnmanagedType.BStr)> ByRef pbstrRedirectUrl As String)
		<DispId(3)> Sub ReleaseLocalCopy(<MarshalAs(UnmanagedType.BStr)> ByVal pbstrLocalPath As String)
	End Interface

	<ComImport(), TypeLibType(4160S), Guid("3B9C7E7A-6EEE-4DED-9092-11657279ADBE"), ComVisible(True)>
	Public Interface ISpeechTextSelectionInformation
		<DispId(1)> Property ActiveOffset() As Integer
		''' <summary>
		''' These four read-write integers travel as plain 32-bit values with no conversion.
		''' </summary>
		<DispId(2)> Property ActiveLength() As Integer
		<DispId(3)> Property SelectionOffset() As Integer
		<DispId(4)> Property SelectionLength() As Integer
	End Interface

	<ComImport(), Guid("269316D8-57BD-11D2-9EEE-00C04F797396"), TypeLibType(4160S), ComVisible(True)>
	Public Interface ISpeechVoice
		<DispId(1)> ReadOnly Property Status() As <MarshalAs(UnmanagedType.Interface)> ISpeechVoiceStatus
		<DispId(2)> Property Voice() As <MarshalAs(UnmanagedType.Interface)> SpObjectToken
		<DispId(3)> Property AudioOutput() As <MarshalAs(UnmanagedType.Interface)> SpObjectToken
		<DispId(4)> Property AudioOutputStream() As <MarshalAs(UnmanagedType.Interface)> ISpeechBaseStream
		<DispId(5)> Property Rate() As Integer
		<DispId(6)> Property Volume() As Integer
		<DispId(7)> Property AllowAudioOutputFormatChangesOnNextSet() As Boolean
		<DispId(8)> Property EventInterests() As SpeechVoiceEvents
		<DispId(9)> Property Priority() As SpeechVoicePriority
		<DispId(10)> Property AlertBoundary() As SpeechVoiceEvents
		<DispId(11)> Property SynchronousSpeakTimeout() As Integer
		''' <summary>
		''' Flags is Optional with SVSFDefault, so callers that omit it pass that enum value; the
		''' Integer result comes straight from the COM method.
		''' </summary>
		<DispId(12)> Function Speak(<MarshalAs(UnmanagedType.BStr)> ByVal Text As String, Optional ByVal Flags As SpeechVoiceSpeakFlags = SpeechVoiceSpeakFlags.SVSFDefault) As Integer
		<DispId(13)> Function SpeakStream(<MarshalAs(UnmanagedType.Interface)> ByVal Stream As ISpeechBaseStream, Optional ByVal Flags As SpeechVoiceSpeakFlags = SpeechVoiceSpeakFlags.SVSFDefault) As Integer
		<DispId(14)> Sub Pause()
		''' <summary>
		''' Brackets are required because Resume is a Visual Basic keyword; the COM name stays
		''' Resume.
		''' </summary>
		<DispId(15)> Sub [Resume]()
		<DispId(16)> Function Skip(<MarshalAs(UnmanagedType.BStr)> ByVal Type As String, ByVal NumItems As Integer) As Integer
		<DispId(17)> Function GetVoices(<MarshalAs(UnmanagedType.BStr)> Optional ByVal RequiredAttributes As String = "", <MarshalAs(UnmanagedType.BStr)> Optional ByVal OptionalAttributes As String = "") As <MarshalAs(UnmanagedType.Interface)> ISpeechObjectTokens
		<DispId(18)> Function GetAudioOutputs(<MarshalAs(UnmanagedType.BStr)> Optional ByVal RequiredAttributes As String = "", <MarshalAs(UnmanagedType.BStr)> Optional ByVal OptionalAttributes As String = "") As <MarshalAs(UnmanagedType.Interface)> ISpeechObjectTokens
		<DispId(19)> Function WaitUntilDone(ByVal msTimeout As Integer) As Boolean
		''' <summary>
		''' TypeLibFunc 64 marks the member hidden, which keeps it out of type browsers while it
		''' stays callable.
		''' </summary>
		<TypeLibFunc(64S), DispId(20)> Function SpeakCompleteEvent() As Integer
		''' <summary>
		''' ExtraData is ByRef but marked In only, so it is marshalled to the callee as a VARIANT
		''' and any change the callee makes is not copied back to the caller.
		''' </summary>
		<DispId(21)> Function IsUISupported(<MarshalAs(UnmanagedType.BStr)> ByVal TypeOfUI As String, <[In](), MarshalAs(UnmanagedType.Struct)> Optional ByRef ExtraData As Object = "") As Boolean
		<DispId(22)> Sub DisplayUI(ByVal hWndParent As Integer, <MarshalAs(UnmanagedType.BStr)> ByVal Title As String, <MarshalAs(UnmanagedType.BStr)> ByVal TypeOfUI As String, <[In](), MarshalAs(UnmanagedType.Struct)> Optional ByRef ExtraData As Object = "")
	End Interface

	<ComImport(), Guid("8BE47B07-57F6-11D2-9EEE-00C04F797396"), TypeLibType(4160S), ComVisible(True)>
	Public Interface ISpeechVoiceStatus
		<DispId(1)> ReadOnly Property CurrentStreamNumber() As Integer
		<DispId(2)> ReadOnly Property LastStreamNumberQueued() As Integer
		<DispId(3)> ReadOnly Property LastHResult() As Integer
		''' <summary>
		''' RunningState is returned as the SpeechRunState enum, which travels as its underlying
		''' integer.
		''' </summary>
		<DispId(4)> ReadOnly Property RunningState() As SpeechRunState
		<DispId(5)> ReadOnly Property InputWordPosition() As Integer
		<DispId(6)> ReadOnly Property InputWordLength() As Integer
		<DispId(7)> ReadOnly Property InputSentencePosition() As Integer
		<DispId(8)> ReadOnly Property InputSentenceLength() As Integer
		<DispId(9)> ReadOnly Property LastBookmark() As <MarshalAs(UnmanagedType.BStr)> String
		<DispId(10)> ReadOnly Property LastBookmarkId() As Integer
		''' <summary>
		''' PhonemeId and VisemeId are Short, matching 16-bit values on the COM side.
		''' </summary>
		<DispId(11)> ReadOnly Property PhonemeId() As Short
		<DispId(12)> ReadOnly Property VisemeId() As Short
	End Interface
End Namespace
