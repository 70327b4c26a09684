Imports System.Runtime.InteropServices

Namespace SpeechLib
''' <summary>
''' ClassInterfaceType.None exposes only the implemented _ISpeechVoiceEvents interface to COM, which
''' is the interface the connection point calls; FHidden hides the type from type-library browsers.
''' </summary>
<ClassInterface(ClassInterfaceType.None)>
<TypeLibType(TypeLibTypeFlags.FHidden)>
<ComVisible(True)>
Public NotInheritable Class _ISpeechVoiceEvents_SinkHelper
    Implements _ISpeechVoiceEvents

    ''' <summary>
    ''' These fields are public so the provider can set them right after Advise; a helper created by
    ''' the provider has at most one of them non-null.
    ''' </summary>
    <ComVisible(True)>
    Public m_StartStreamDelegate As _ISpeechVoiceEvents_StartStreamEventHandler
    <ComVisible(True)>
    Public m_EndStreamDelegate As _ISpeechVoiceEvents_EndStreamEventHandler
    <ComVisible(True)>
    Public m_VoiceChangeDelegate As _ISpeechVoiceEvents_VoiceChangeEventHandler
    <ComVisible(True)>
    Public m_BookmarkDelegate As _ISpeechVoiceEvents_BookmarkEventHandler
    <ComVisible(True)>
    Public m_WordDelegate As _ISpeechVoiceEvents_WordEventHandler
    <ComVisible(True)>
    Public m_SentenceDelegate As _ISpeechVoiceEvents_SentenceEventHandler
    <ComVisible(True)>
    Public m_PhonemeDelegate As _ISpeechVoiceEvents_PhonemeEventHandler
    <ComVisible(True)>
    Public m_VisemeDelegate As _ISpeechVoiceEvents_VisemeEventHandler
    <ComVisible(True)>
    Public m_AudioLevelDelegate As _ISpeechVoiceEvents_AudioLevelEventHandler
    <ComVisible(True)>
    Public m_EnginePrivateDelegate As _ISpeechVoiceEvents_EnginePrivateEventHandler
    ''' <summary>
    ''' Holds the cookie returned by IConnectionPoint.Advise; it stays 0 until the provider copies
    ''' it in, and the provider passes it to Unadvise.
    ''' </summary>
    <ComVisible(True)>
    Public m_dwCookie As Integer

    ''' <summary>
    ''' The null check lets the source call this method on a helper subscribed to another event
    ''' without error; for example, a helper holding only a Word delegate simply returns here.
    ''' </summary>
    <ComVisible(True)>
    Public Sub StartStream(ByVal StreamNumber As Integer, ByVal StreamPosition As Object) Implements _ISpeechVoiceEvents.StartStream
        If m_StartStreamDelegate IsNot Nothing Then
            m_StartStreamDelegate.Invoke(StreamNumber, StreamPosition)
        End If
    End Sub

    <ComVisible(True)>
    Public Sub EndStream(ByVal StreamNumber As Integer, ByVal StreamPosition As Object) Implements _ISpeechVoiceEvents.EndStream
        If m_EndStreamDelegate IsNot Nothing Then
            m_EndStreamDelegate.Invoke(StreamNumber, StreamPosition)
        End If
    End Sub

    <ComVisible(True)>
    Public Sub VoiceChange(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal VoiceObjectToken As SpObjectToken) Implements _ISpeechVoiceEvents.VoiceChange
        If m_VoiceChangeDelegate IsNot Nothing Then
            m_VoiceChangeDelegate.Invoke(StreamNumber, StreamPosition, VoiceObjectToken)
        End If
    End Sub

    ''' <summary>
    ''' Passes the name and id on unchanged, so a handler receives exactly the values the source
    ''' supplied.
    ''' </summary>
    <ComVisible(True)>
    Public Sub Bookmark(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal BookmarkName As String, ByVal BookmarkId As Integer) Implements _ISpeechVoiceEvents.Bookmark
        If m_BookmarkDelegate IsNot Nothing Then
            m_BookmarkDelegate.Invoke(StreamNumber, StreamPosition, BookmarkName, BookmarkId)
        End If
    End Sub

    <ComVisible(True)>
    Public Sub Word(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal CharacterPosition As Integer, ByVal Length As Integer) Implements _ISpeechVoiceEvents.Word
        If m_WordDelegate IsNot Nothing Then
            m_WordDelegate.Invoke(StreamNumber, StreamPosition, CharacterPosition, Length)
        End If
    End Sub

    <ComVisible(True)>
    Public Sub Sentence(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal CharacterPosition As Integer, ByVal Length As Integer) Implements _ISpeechVoiceEvents.Sentence
        If m_SentenceDelegate IsNot Nothing Then
            m_SentenceDelegate.Invoke(StreamNumber, StreamPosition, CharacterPosition, Length)
        End If
    End Sub

    <ComVisible(True)>
    Public Sub Phoneme(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Duration As Integer, ByVal NextPhoneId As Short, ByVal Feature As SpeechVisemeFeature, ByVal CurrentPhoneId As Short) Implements _ISpeechVoiceEvents.Phoneme
        If m_PhonemeDelegate IsNot Nothing Then
            m_PhonemeDelegate.Invoke(StreamNumber, StreamPosition, Duration, NextPhoneId, Feature, CurrentPhoneId)
        End If
    End Sub

    ''' <summary>
    ''' Forwards all six arguments unchanged, including the two SpeechVisemeType ids, in the same
    ''' order the source delivered them.
    ''' </summary>
    <ComVisible(True)>
    Public Sub Viseme(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Duration As Integer, ByVal NextVisemeId As SpeechVisemeType, ByVal Feature As SpeechVisemeFeature, ByVal CurrentVisemeId As SpeechVisemeType) Implements _ISpeechVoiceEvents.Viseme
        If m_VisemeDelegate IsNot Nothing Then
            m_VisemeDelegate.Invoke(StreamNumber, StreamPosition, Duration, NextVisemeId, Feature, CurrentVisemeId)
        End If
    End Sub

    <ComVisible(True)>
    Public Sub AudioLevel(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Level As Integer) Implements _ISpeechVoiceEvents.AudioLevel
        If m_AudioLevelDelegate IsNot Nothing Then
            m_AudioLevelDelegate.Invoke(StreamNumber, StreamPosition, Level)
        End If
    End Sub

    ''' <summary>
    ''' StreamPosition arrives here as Integer, unlike the Object positions of the other methods,
    ''' and is passed straight to the delegate.
    ''' </summary>
    <ComVisible(True)>
    Public Sub EnginePrivate(ByVal StreamNumber As Integer, ByVal StreamPosition As Integer, ByVal EngineData As Object) Implements _ISpeechVoiceEvents.EnginePrivate
        If m_EnginePrivateDelegate IsNot Nothing Then
            m_EnginePrivateDelegate.Invoke(StreamNumber, StreamPosition, EngineData)
        End If
    End Sub

    ''' <summary>
    ''' Friend limits creation to this assembly, such as the provider. Every delegate starts as
    ''' Nothing and the cookie as 0, so a helper does nothing until the provider fills one field and
    ''' advises it.
    ''' </summary>
    Friend Sub New()
        m_dwCookie = 0
        m_StartStreamDelegate = Nothing
        m_EndStreamDelegate = Nothing
        m_VoiceChangeDelegate = Nothing
        m_BookmarkDelegate = Nothing
        m_WordDelegate = Nothing
        m_SentenceDelegate = Nothing
        m_PhonemeDelegate = Nothing
        m_VisemeDelegate = Nothing
        m_AudioLevelDelegate = Nothing
        m_EnginePrivateDelegate = Nothing
    End Sub

End Class
End Namespace
