' Declares .NET views of speech recognition COM interfaces: one for the recognizer and others for
' recognition results and their timing. Each interface is ComImport, so calls go to a native
' object that implements it rather than to managed code. The Guid must match the native interface
' ID, or casting a COM object to the interface fails. No InterfaceType is given, so each interface
' is treated as dual. Member order therefore fixes the vtable slots used for early-bound calls,
' and DispId values serve late-bound IDispatch calls. Reordering members or changing these numbers
' breaks binding.
Imports System.Runtime.InteropServices

Namespace SpeechLib


''' <summary>
''' Inherits the base result interface but redeclares the result members itself, because a ComImport
''' interface does not pick up inherited members into its own vtable; these declarations must keep
''' their order.
''' </summary>
<ComImport()>
<Guid("8E0A246D-D3C8-45DE-8657-04290C458C3C")>
<TypeLibType(4160S)>
<ComVisible(True)>
Public Interface ISpeechRecoResult2
    Inherits SpeechLib.ISpeechRecoResult


    <DispId(1)>
    ReadOnly Property RecoContext() As SpeechLib.ISpeechRecoContext


    <DispId(2)>
    ReadOnly Property Times() As SpeechLib.ISpeechRecoResultTimes


    <DispId(3)>
    Property AudioFormat() As SpeechLib.SpAudioFormat


    <DispId(4)>
    ReadOnly Property PhraseInfo() As SpeechLib.ISpeechPhraseInfo


    ''' <summary>
    ''' RequestCount is required; an omitted StartElement or Elements is sent as 0 or -1, so a
    ''' caller can state only how many alternates it wants.
    ''' </summary>
    <DispId(5)>
    Function Alternates(<[In]()> ByVal RequestCount As Integer, <[In]()> Optional ByVal StartElement As Integer = 0, <[In]()> Optional ByVal Elements As Integer = -1) As SpeechLib.ISpeechPhraseAlternates


    <DispId(6)>
    Function Audio(<[In]()> Optional ByVal StartElement As Integer = 0, <[In]()> Optional ByVal Elements As Integer = -1) As SpeechLib.SpMemoryStream


    ''' <summary>
    ''' Flags defaults to SVSFDefault, so a bare call sends no extra speak flags; the native call's
    ''' Integer result is returned unchanged.
    ''' </summary>
    <DispId(7)>
    Function SpeakAudio(<[In]()> Optional ByVal StartElement As Integer = 0, <[In]()> Optional ByVal Elements As Integer = -1, <[In]()> Optional ByVal Flags As SpeechLib.SpeechVoiceSpeakFlags = SpeechLib.SpeechVoiceSpeakFlags.SVSFDefault) As Integer


    <DispId(8)>
    Function SaveToMemory() As Object


    <DispId(9)>
    Sub DiscardResultInfo(<[In]()> ByVal ValueTypes As SpeechLib.SpeechDiscardType)


    <DispId(12)>
    Sub SetTextFeedback(<[In]()> ByVal Feedback As String, <[In]()> ByVal WasSuccessful As Boolean)
End Interface

''' <summary>
''' Repeats the result members under a separate interface ID and adds the XML result members at
''' DispIds 10 and 11, which ISpeechRecoResult2 does not declare.
''' </summary>
<ComImport()>
<TypeLibType(4176S)>
<Guid("6D60EB64-ACED-40A6-BBF3-4E557F71DEE2")>
<ComVisible(True)>
Public Interface ISpeechRecoResultDispatch

    <DispId(1)>
    ReadOnly Property RecoContext() As ISpeechRecoContext


    <DispId(2)>
    ReadOnly Property Times() As ISpeechRecoResultTimes


    <DispId(3)>
    Property AudioFormat() As SpeechLib.SpAudioFormat


    <DispId(4)>
    ReadOnly Property PhraseInfo() As ISpeechPhraseInfo


    <DispId(5)>
    Function Alternates(<[In]()> ByVal RequestCount As Integer, <[In]()> Optional ByVal StartElement As Integer = 0, <[In]()> Optional ByVal Elements As Integer = -1) As SpeechLib.ISpeechPhraseAlternates


    <DispId(6)>
    Function Audio(<[In]()> Optional ByVal StartElement As Integer = 0, <[In]()> Optional ByVal Elements As Integer = -1) As SpeechLib.SpMemoryStream


    <DispId(7)>
    Function SpeakAudio(<[In]()> Optional ByVal StartElement As Integer = 0, <[In]()> Optional ByVal Elements As Integer = -1, <[In]()> Optional ByVal Flags As SpeechLib.SpeechVoiceSpeakFlags = SpeechLib.SpeechVoiceSpeakFlags.SVSFDefault) As Integer


    <DispId(8)>
    Function SaveToMemory() As Object


    <DispId(9)>
    Sub DiscardResultInfo(<[In]()> ByVal ValueTypes As SpeechLib.SpeechDiscardType)


    <DispId(10)>
    Function GetXMLResult(<[In]()> ByVal Options As SPXMLRESULTOPTIONS) As String


    ''' <summary>
    ''' Every detail comes back through ByRef out parameters beside the Boolean return; ResultCode
    ''' is marshalled as an HRESULT-style error value, so the caller reads the numeric code rather
    ''' than receiving an exception.
    ''' </summary>
    <DispId(11)>
    Function GetXMLErrorInfo(<Out()> ByRef LineNumber As Integer, <Out()> ByRef ScriptLine As String, <Out()> ByRef Source As String, <Out()> ByRef Description As String, <Out(), MarshalAs(UnmanagedType.Error)> ByRef ResultCode As Integer) As Boolean


    <DispId(12)>
    Sub SetTextFeedback(<[In]()> ByVal Feedback As String, <[In]()> ByVal WasSuccessful As Boolean)

End Interface

''' <summary>
''' StreamTime, Length and OffsetFromStart are typed Object, so callers receive whatever variant the
''' native object returns and must convert it themselves; only TickCount arrives as a plain Integer.
''' </summary>
<ComImport()>
<TypeLibType(4160S)>
<Guid("62B3B8FB-F6E7-41BE-BDCB-056B1C29EFC0")>
<ComVisible(True)>
Public Interface ISpeechRecoResultTimes


    <DispId(1)>
    ReadOnly Property StreamTime() As Object


    <DispId(2)>
    ReadOnly Property Length() As Object


    <DispId(3)>
    ReadOnly Property TickCount() As Integer


    <DispId(4)>
    ReadOnly Property OffsetFromStart() As Object

End Interface

<ComImport()>
<TypeLibType(4160S)>
<Guid("2D5F1C0C-BD75-4B08-9478-3B11FEA2586C")>
<ComVisible(True)>
Public Interface ISpeechRecognizer


    <DispId(1)>
    Property Recognizer() As SpeechLib.SpObjectToken

    <DispId(2)>
    Property AllowAudioInputFormatChangesOnNextSet() As Boolean


    <DispId(3)>
    Property AudioInput() As SpeechLib.SpObjectToken


    <DispId(4)>
    Property AudioInputStream() As SpeechLib.ISpeechBaseStream


    <DispId(5)>
    ReadOnly Property IsShared() As Boolean


    <DispId(6)>
    Property State() As SpeechLib.SpeechRecognizerState


    <DispId(7)>
    ReadOnly Property Status() As SpeechLib.ISpeechRecognizerStatus


    <DispId(8)>
    Property Profile() As SpeechLib.SpObjectToken


    ''' <summary>
    ''' ElementDisplayAttributes is ByRef with an empty-string default, so an omitted argument still
    ''' sends a variant holding a string; LanguageId defaults to 0.
    ''' </summary>
    <DispId(9)>
    Sub EmulateRecognition(<[In]()> ByVal TextElements As Object, <[In]()> Optional ByRef ElementDisplayAttributes As Object = "", <[In]()> Optional ByVal LanguageId As Integer = 0)


    ''' <summary>
    ''' Returns the context interface that ISpeechRecoResult2.RecoContext also exposes, linking
    ''' recognizer, context and result.
    ''' </summary>
    <DispId(10)>
    Function CreateRecoContext() As ISpeechRecoContext


    <DispId(11)>
    Function GetFormat(<[In]()> ByVal Type As SpeechLib.SpeechFormatType) As SpeechLib.SpAudioFormat


    <DispId(12)>
    <TypeLibFunc(64S)>
    Function SetPropertyNumber(<[In]()> ByVal Name As String, <[In]()> ByVal Value As Integer) As Boolean


    ''' <summary>
    ''' Value is passed In and Out, so the variable's current contents go to the native side and are
    ''' replaced by what it writes back; the Boolean reports the outcome.
    ''' </summary>
    <DispId(13)>
    <TypeLibFunc(64S)>
    Function GetPropertyNumber(<[In]()> ByVal Name As String, <[In](), Out()> ByRef Value As Integer) As Boolean


    <DispId(14)>
    <TypeLibFunc(64S)>
    Function SetPropertyString(<[In]()> ByVal Name As String, <[In]()> ByVal Value As String) As Boolean


    <DispId(15)>
    <TypeLibFunc(64S)>
    Function GetPropertyString(<[In]()> ByVal Name As String, <[In](), Out()> ByRef Value As String) As Boolean


    <DispId(16)>
    Function IsUISupported(<[In]()> ByVal TypeOfUI As String, <[In]()> Optional ByRef ExtraData As Object = "") As Boolean


    <DispId(17)>
    Sub DisplayUI(<[In]()> ByVal hWndParent As Integer, <[In]()> ByVal Title As String, <[In]()> ByVal TypeOfUI As String, <[In]()> Optional ByRef ExtraData As Object = "")


    ''' <summary>
    ''' The attribute filters default to empty strings, so an omitted filter still sends a string;
    ''' the same holds for GetAudioInputs and GetProfiles.
    ''' </summary>
    <DispId(18)>
    Function GetRecognizers(<[In]()> Optional ByVal RequiredAttributes As String = "", <[In]()> Optional ByVal OptionalAttributes As String = "") As ISpeechObjectTokens


    <DispId(19)>
    Function GetAudioInputs(<[In]()> Optional ByVal RequiredAttributes As String = "", <[In]()> Optional ByVal OptionalAttributes As String = "") As ISpeechObjectTokens


    <DispId(20)>
    Function GetProfiles(<[In]()> Optional ByVal RequiredAttributes As String = "", <[In]()> Optional ByVal OptionalAttributes As String = "") As ISpeechObjectTokens

End Interface
End Namespace
