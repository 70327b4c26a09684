' Receives speech recognition context events through the _ISpeechRecoContextEvents interface and
' hands each one to a managed delegate held in a matching public field. Each of the eighteen event
' methods checks its own delegate field and, when one is set, invokes it with the arguments
' unchanged; when none is set, the event is dropped without error. The delegate fields and
' m_dwCookie are the only state, and they are public so the code that creates the sink can attach
' handlers directly. A handler must be assigned before its event arrives, because nothing here
' queues events that come in while a field is Nothing.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Runtime.InteropServices
Namespace SpeechLib

''' <summary>
''' ClassInterfaceType.None means COM gets no generated class interface, so callers reach the object
''' only through _ISpeechRecoContextEvents. FHidden hides the type from type library browsers.
''' NotInheritable keeps the forwarding behaviour from being overridden.
''' </summary>
<System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden), System.Runtime.InteropServices.ComVisible(True)> Public NotInheritable Class _ISpeechRecoContextEvents_SinkHelper
	Implements _ISpeechRecoContextEvents
    ''' <summary>
    ''' A public integer that starts at 0 for the code holding this sink to record a value in; its
    ''' meaning is set by whoever assigns it.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(True)> Public m_dwCookie As Integer = 0

	''' <summary>
	''' Every event method here follows this pattern. The Nothing test lets an event with no handler
	''' return quietly instead of throwing. Invoke then runs the handler synchronously on the
	''' calling thread, so any exception it raises leaves this method and goes back to the event
	''' source.
	''' </summary>
	<System.Runtime.InteropServices.ComVisible(True)> Public Sub StartStream(ByVal StreamNumber As Integer, ByVal StreamPosition As Object) Implements _ISpeechRecoContextEvents.StartStream
		If Not (m_StartStreamDelegate Is Nothing) Then
			m_StartStreamDelegate.Invoke(StreamNumber, StreamPosition)
		End If
	End Sub

	''' <summary>
	''' StreamReleased is passed on as given, so handlers see exactly the three values the source
	''' sent.
	''' </summary>
	<System.Runtime.InteropServices.ComVisible(True)> Public Sub EndStream(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal StreamReleased As Boolean) Implements _ISpeechRecoContextEvents.EndStream
		If Not (m_EndStreamDelegate Is Nothing) Then
			m_EndStreamDelegate.Invoke(StreamNumber, StreamPosition, StreamReleased)
		End If
	End Sub

	''' <summary>
	''' StreamPosition and BookmarkValue arrive as Object and are forwarded without conversion, so
	''' the handler must cast them itself. With Option Strict Off, that cast can be implicit.
	''' </summary>
	<System.Runtime.InteropServices.ComVisible(True)> Public Sub Bookmark(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal BookmarkValue As Object, ByVal Options As SpeechBookmarkOptions) Implements _ISpeechRecoContextEvents.Bookmark
		If Not (m_BookmarkDelegate Is Nothing) Then
			m_BookmarkDelegate.Invoke(StreamNumber, StreamPosition, BookmarkValue, Options)
		End If
	End Sub

	''' <summary>
	''' SoundStart and SoundEnd have separate delegate fields, so hooking one does not hook the
	''' other.
	''' </summary>
	<System.Runtime.InteropServices.ComVisible(True)> Public Sub SoundStart(ByVal StreamNumber As Integer, ByVal StreamPosition As Object) Implements _ISpeechRecoContextEvents.SoundStart
		If Not (m_SoundStartDelegate Is Nothing) Then
			m_SoundStartDelegate.Invoke(StreamNumber, StreamPosition)
		End If
	End Sub

	<System.Runtime.InteropServices.ComVisible(True)> Public Sub SoundEnd(ByVal StreamNumber As Integer, ByVal StreamPosition As Object) Implements _ISpeechRecoContextEvents.SoundEnd
		If Not (m_SoundEndDelegate Is Nothing) Then
			m_SoundEndDelegate.Invoke(StreamNumber, StreamPosition)
		End If
	End Sub

	''' <summary>
	''' Same two-argument shape as StartStream; only the field consulted differs.
	''' </summary>
	<System.Runtime.InteropServices.ComVisible(True)> Public Sub PhraseStart(ByVal StreamNumber As Integer, ByVal StreamPosition As Object) Implements _ISpeechRecoContextEvents.PhraseStart
		If Not (m_PhraseStartDelegate Is Nothing) Then
			m_PhraseStartDelegate.Invoke(StreamNumber, StreamPosition)
		End If
	End Sub

	''' <summary>
	''' Result is the same ISpeechRecoResult reference the source passed in. The sink neither copies
	''' nor stores it, so its lifetime is left to the handler and the source.
	''' </summary>
	<System.Runtime.InteropServices.ComVisible(True)> Public Sub Recognition(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal RecognitionType As SpeechRecognitionType, ByVal Result As ISpeechRecoResult) Implements _ISpeechRecoContextEvents.Recognition
		If Not (m_RecognitionDelegate Is Nothing) Then
			m_RecognitionDelegate.Invoke(StreamNumber, StreamPosition, RecognitionType, Result)
		End If
	End Sub

	''' <summary>
	''' Takes the same Result type as Recognition but has no RecognitionType, and routes to its own
	''' field. A handler attached only to Recognition therefore never sees hypotheses.
	''' </summary>
	<System.Runtime.InteropServices.ComVisible(True)> Public Sub Hypothesis(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Result As ISpeechRecoResult) Implements _ISpeechRecoContextEvents.Hypothesis
		If Not (m_HypothesisDelegate Is Nothing) Then
			m_HypothesisDelegate.Invoke(StreamNumber, StreamPosition, Result)
		End If
	End Sub

	''' <summary>
	''' Numeric and string property changes come through two methods with separate delegates, so a
	''' handler that wants both must be assigned to both fields.
	''' </summary>
	<System.Runtime.InteropServices.ComVisible(True)> Public Sub PropertyNumberChange(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal PropertyName As String, ByVal NewNumberValue As Integer) Implements _ISpeechRecoContextEvents.PropertyNumberChange
		If Not (m_PropertyNumberChangeDelegate Is Nothing) Then
			m_PropertyNumberChangeDelegate.Invoke(StreamNumber, StreamPosition, PropertyName, NewNumberValue)
		End If
	End Sub

	''' <summary>
	''' NewStringValue is forwarded as is; a Nothing string reaches the handler unchanged.
	''' </summary>
	<System.Runtime.InteropServices.ComVisible(True)> Public Sub PropertyStringChange(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal PropertyName As String, ByVal NewStringValue As String) Implements _ISpeechRecoContextEvents.PropertyStringChange
		If Not (m_PropertyStringChangeDelegate Is Nothing) Then
			m_PropertyStringChangeDelegate.Invoke(StreamNumber, StreamPosition, PropertyName, NewStringValue)
		End If
	End Sub

	''' <summary>
	''' Forwards a result the source flagged as a false recognition through its own field, so it
	''' stays apart from ordinary Recognition handling.
	''' </summary>
	<System.Runtime.InteropServices.ComVisible(True)> Public Sub FalseRecognition(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Result As ISpeechRecoResult) Implements _ISpeechRecoContextEvents.FalseRecognition
		If Not (m_FalseRecognitionDelegate Is Nothing) Then
			m_FalseRecognitionDelegate.Invoke(StreamNumber, StreamPosition, Result)
		End If
	End Sub

	''' <summary>
	''' The SpeechInterference value is passed through without checks, so values outside the named
	''' members reach the handler as raw enum numbers.
	''' </summary>
	<System.Runtime.InteropServices.ComVisible(True)> Public Sub Interference(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal InterferenceValue As SpeechInterference) Implements _ISpeechRecoContextEvents.Interference
		If Not (m_InterferenceDelegate Is Nothing) Then
			m_InterferenceDelegate.Invoke(StreamNumber, StreamPosition, InterferenceValue)
		End If
	End Sub

	''' <summary>
	''' RequestUIType is a plain string; any meaning is up to the handler.
	''' </summary>
	<System.Runtime.InteropServices.ComVisible(True)> Public Sub RequestUI(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal RequestUIType As String) Implements _ISpeechRecoContextEvents.RequestUI
		If Not (m_RequestUIDelegate Is Nothing) Then
			m_RequestUIDelegate.Invoke(StreamNumber, StreamPosition, RequestUIType)
		End If
	End Sub

	''' <summary>
	''' The new SpeechRecognizerState is forwarded unchanged; the sink keeps no record of the
	''' previous state.
	''' </summary>
	<System.Runtime.InteropServices.ComVisible(True)> Public Sub RecognizerStateChange(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal NewState As SpeechRecognizerState) Implements _ISpeechRecoContextEvents.RecognizerStateChange
		If Not (m_RecognizerStateChangeDelegate Is Nothing) Then
			m_RecognizerStateChangeDelegate.Invoke(StreamNumber, StreamPosition, NewState)
		End If
	End Sub

	''' <summary>
	''' Carries only stream number and position, like StartStream.
	''' </summary>
	<System.Runtime.InteropServices.ComVisible(True)> Public Sub Adaptation(ByVal StreamNumber As Integer, ByVal StreamPosition As Object) Implements _ISpeechRecoContextEvents.Adaptation
		If Not (m_AdaptationDelegate Is Nothing) Then
			m_AdaptationDelegate.Invoke(StreamNumber, StreamPosition)
		End If
	End Sub

	''' <summary>
	''' Has the same two-argument shape but its own field, so it is not confused with Recognition.
	''' </summary>
	<System.Runtime.InteropServices.ComVisible(True)> Public Sub RecognitionForOtherContext(ByVal StreamNumber As Integer, ByVal StreamPosition As Object) Implements _ISpeechRecoContextEvents.RecognitionForOtherContext
		If Not (m_RecognitionForOtherContextDelegate Is Nothing) Then
			m_RecognitionForOtherContextDelegate.Invoke(StreamNumber, StreamPosition)
		End If
	End Sub

	''' <summary>
	''' The integer level is forwarded with no clamping or scaling, so its range is whatever the
	''' source sends.
	''' </summary>
	<System.Runtime.InteropServices.ComVisible(True)> Public Sub AudioLevel(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal AudioLevelValue As Integer) Implements _ISpeechRecoContextEvents.AudioLevel
		If Not (m_AudioLevelDelegate Is Nothing) Then
			m_AudioLevelDelegate.Invoke(StreamNumber, StreamPosition, AudioLevelValue)
		End If
	End Sub

	''' <summary>
	''' EngineData is an opaque Object handed straight to the handler, which must know how to
	''' interpret it.
	''' </summary>
	<System.Runtime.InteropServices.ComVisible(True)> Public Sub EnginePrivate(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal EngineData As Object) Implements _ISpeechRecoContextEvents.EnginePrivate
		If Not (m_EnginePrivateDelegate Is Nothing) Then
			m_EnginePrivateDelegate.Invoke(StreamNumber, StreamPosition, EngineData)
		End If
	End Sub

	''' <summary>
	''' There is one delegate field per event method above. Each field is read at call time, so
	''' replacing it takes effect on the next event, and setting it back to Nothing stops delivery.
	''' Assigning a field replaces any earlier delegate rather than adding to it, unless the
	''' assigned value is itself a combined multicast delegate.
	''' </summary>
	<System.Runtime.InteropServices.ComVisible(True)> Public m_StartStreamDelegate As _ISpeechRecoContextEvents_StartStreamEventHandler
	<System.Runtime.InteropServices.ComVisible(True)> Public m_EndStreamDelegate As _ISpeechRecoContextEvents_EndStreamEventHandler
	<System.Runtime.InteropServices.ComVisible(True)> Public m_BookmarkDelegate As _ISpeechRecoContextEvents_BookmarkEventHandler
	<System.Runtime.InteropServices.ComVisible(True)> Public m_SoundStartDelegate As _ISpeechRecoContextEvents_SoundStartEventHandler
	<System.Runtime.InteropServices.ComVisible(True)> Public m_SoundEndDelegate As _ISpeechRecoContextEvents_SoundEndEventHandler
	<System.Runtime.InteropServices.ComVisible(True)> Public m_PhraseStartDelegate As _ISpeechRecoContextEvents_PhraseStartEventHandler
	<System.Runtime.InteropServices.ComVisible(True)> Public m_RecognitionDelegate As _ISpeechRecoContextEvents_RecognitionEventHandler
	<System.Runtime.InteropServices.ComVisible(True)> Public m_HypothesisDelegate As _ISpeechRecoContextEvents_HypothesisEventHandler
	<System.Runtime.InteropServices.ComVisible(True)> Public m_PropertyNumberChangeDelegate As _ISpeechRecoContextEvents_PropertyNumberChangeEventHandler
	<System.Runtime.InteropServices.ComVisible(True)> Public m_PropertyStringChangeDelegate As _ISpeechRecoContextEvents_PropertyStringChangeEventHandler
	<System.Runtime.InteropServices.ComVisible(True)> Public m_FalseRecognitionDelegate As _ISpeechRecoContextEvents_FalseRecognitionEventHandler
	<System.Runtime.InteropServices.ComVisible(True)> Public m_InterferenceDelegate As _ISpeechRecoContextEvents_InterferenceEventHandler
	<System.Runtime.InteropServices.ComVisible(True)> Public m_RequestUIDelegate As _ISpeechRecoContextEvents_RequestUIEventHandler
	<System.Runtime.InteropServices.ComVisible(True)> Public m_RecognizerStateChangeDelegate As _ISpeechRecoContextEvents_RecognizerStateChangeEventHandler
	<System.Runtime.InteropServices.ComVisible(True)> Public m_AdaptationDelegate As _ISpeechRecoContextEvents_AdaptationEventHandler
	<System.Runtime.InteropServices.ComVisible(True)> Public m_RecognitionForOtherContextDelegate As _ISpeechRecoContextEvents_RecognitionForOtherContextEventHandler
	<System.Runtime.InteropServices.ComVisible(True)> Public m_AudioLevelDelegate As _ISpeechRecoContextEvents_AudioLevelEventHandler
	<System.Runtime.InteropServices.ComVisible(True)> Public m_EnginePrivateDelegate As _ISpeechRecoContextEvents_EnginePrivateEventHandler
	''' <summary>
	''' Friend limits construction to this assembly. The explicit Nothing assignments leave every
	''' handler unset, so a new sink drops all eighteen events until delegates are assigned.
	''' </summary>
	Friend Sub New()
		MyBase.New()
		m_StartStreamDelegate = Nothing
		m_EndStreamDelegate = Nothing
		m_BookmarkDelegate = Nothing
		m_SoundStartDelegate = Nothing
		m_SoundEndDelegate = Nothing
		m_PhraseStartDelegate = Nothing
		m_RecognitionDelegate = Nothing
		m_HypothesisDelegate = Nothing
		m_PropertyNumberChangeDelegate = Nothing
		m_PropertyStringChangeDelegate = Nothing
		m_FalseRecognitionDelegate = Nothing
		m_InterferenceDelegate = Nothing
		m_RequestUIDelegate = Nothing
		m_RecognizerStateChangeDelegate = Nothing
		m_AdaptationDelegate = Nothing
		m_RecognitionForOtherContextDelegate = Nothing
		m_AudioLevelDelegate = Nothing
		m_EnginePrivateDelegate = Nothing
	End Sub
End Class
End Namespace
