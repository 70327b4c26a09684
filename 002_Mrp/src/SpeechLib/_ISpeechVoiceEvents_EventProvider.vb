' Bridges COM connection-point events from a speech voice source to .NET delegates. Each
' AddHandler wraps its handler in a new _ISpeechVoiceEvents_SinkHelper, advises that helper on the
' source's connection point and stores it in a shared list. Each RemoveHandler finds the helper
' holding an equal delegate and unadvises it. Init looks up the connection point lazily on the
' first subscription, using the container stored by New, so New must have received the event
' source first. The ten events here share one connection point and one helper list, locked with
' Monitor on Me, and removing the last helper of any kind releases the connection point so the
' next subscription runs Init again.
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.ComTypes
Imports System.Threading

Namespace SpeechLib
Partial Friend NotInheritable Class _ISpeechVoiceEvents_EventProvider
    Implements _ISpeechVoiceEvents_Event, IDisposable

    ''' <summary>
    ''' Set once by New from the event source; Init asks it for the connection point, so every
    ''' AddHandler depends on it being set.
    ''' </summary>
    Private m_ConnectionPointContainer As IConnectionPointContainer
    ''' <summary>
    ''' Holds one entry per live subscription across every event kind, each with a single non-null
    ''' delegate and its Advise cookie. Its Count decides when the connection point is torn down,
    ''' and Nothing here means no subscription is live.
    ''' </summary>
    Private m_aEventSinkHelpers As ArrayList
    ''' <summary>
    ''' Nothing until the first AddHandler calls Init, and Nothing again after the last helper is
    ''' removed; every AddHandler tests it to decide whether Init must run first.
    ''' </summary>
    Private m_ConnectionPoint As IConnectionPoint

    ''' <summary>
    ''' Always called under the lock taken by an AddHandler. It asks the container for the
    ''' connection point of the outgoing interface identified by the GUID built below, then starts
    ''' an empty helper list. If New was given Nothing, calling FindConnectionPoint throws
    ''' NullReferenceException before either field is set.
    ''' </summary>
    Private Sub Init()
        Dim connectionPoint As IConnectionPoint = Nothing
        ' The 16 bytes go to the Guid(Byte()) constructor in array order; changing any one of them
        ' makes FindConnectionPoint ask the source for a different interface.
        Dim guidBytes As Byte() = New Byte(15) {}
        guidBytes(0) = 209
        guidBytes(1) = 172
        guidBytes(2) = 114
        guidBytes(3) = 163
        guidBytes(4) = 239
        guidBytes(5) = 59
        guidBytes(6) = 189
        guidBytes(7) = 75
        guidBytes(8) = 143
        guidBytes(9) = 251
        guidBytes(10) = 203
        guidBytes(11) = 62
        guidBytes(12) = 43
        guidBytes(13) = 65
        guidBytes(14) = 106
        guidBytes(15) = 248
        Dim eventsGuid As New Guid(guidBytes)
        m_ConnectionPointContainer.FindConnectionPoint(eventsGuid, connectionPoint)
        ' Assigned only after the lookup returns, so a lookup that throws leaves m_ConnectionPoint
        ' as Nothing and the next AddHandler tries Init again.
        m_ConnectionPoint = connectionPoint
        ' The list is created only here, which is why AddHandler must run Init after a teardown
        ' has set both fields to Nothing.
        m_aEventSinkHelpers = New ArrayList()
    End Sub

    ''' <summary>
    ''' StartStream handlers receive the stream number and position. Each handler is kept in
    ''' m_StartStreamDelegate of its own helper, and the COM source reaches it by calling that
    ''' helper's StartStream method.
    ''' </summary>
    Public Custom Event StartStream As _ISpeechVoiceEvents_StartStreamEventHandler Implements _ISpeechVoiceEvents_Event.StartStream
        <ComVisible(True)>
        AddHandler(ByVal value As _ISpeechVoiceEvents_StartStreamEventHandler)
            ' Locks on Me so concurrent add and remove calls cannot interleave the lazy Init or
            ' the shared list updates; the Finally block releases the lock even when Advise
            ' throws.
            Monitor.Enter(Me)
            Try
                ' Lazy connect: on the first subscription, or the first one after the last helper
                ' was removed, both fields are Nothing and Init fills them.
                If m_ConnectionPoint Is Nothing Then Init()
                ' A new helper is made per subscription, even for a delegate that is already
                ' subscribed. Adding the same handler twice therefore creates two sinks with two
                ' cookies, and the handler runs twice per event.
                Dim sinkHelper As New _ISpeechVoiceEvents_SinkHelper()
                Dim cookie As Integer = 0
                ' Advise registers the helper as a sink and hands back the cookie that Unadvise
                ' needs later. If Advise throws, the helper never reaches the list, so no stale
                ' entry is left behind.
                m_ConnectionPoint.Advise(sinkHelper, cookie)
                sinkHelper.m_dwCookie = cookie
                ' Only this one delegate field is set, so this helper ignores every other kind of
                ' event the source sends it.
                sinkHelper.m_StartStreamDelegate = value
                ' The list keeps the helper reachable and its cookie known until a matching
                ' RemoveHandler unadvises it.
                m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                Monitor.Exit(Me)
            End Try
        End AddHandler
        <ComVisible(True)>
        RemoveHandler(ByVal value As _ISpeechVoiceEvents_StartStreamEventHandler)
            ' Removal is keyed by delegate equality rather than by helper, and at most one helper
            ' is removed per call, so a handler added twice needs two removals.
            Monitor.Enter(Me)
            Try
                ' Nothing means no subscription is live, either because none was ever added or
                ' because the last one was removed, so the call does nothing.
                If m_aEventSinkHelpers IsNot Nothing Then
                    ' Count is read once, before any removal. The loop exits right after a
                    ' RemoveAt, so the shortened list is never indexed with the old bound.
                    Dim count As Integer = m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If 0 < count Then
                        Do
                            Dim sinkHelper As _ISpeechVoiceEvents_SinkHelper = CType(m_aEventSinkHelpers(index), _ISpeechVoiceEvents_SinkHelper)
                            ' Helpers made for other events have this field as Nothing and are
                            ' skipped. Example: with the list [Word helper, StartStream helper],
                            ' removing a StartStream handler skips index 0 and matches at index 1.
                            If sinkHelper.m_StartStreamDelegate IsNot Nothing AndAlso sinkHelper.m_StartStreamDelegate.Equals(value) Then
                                m_aEventSinkHelpers.RemoveAt(index)
                                ' Unadvise with the stored cookie stops the source from calling
                                ' this helper. It runs after the list entry is gone, so even if it
                                ' throws the entry is already removed.
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                ' count is the size before this removal and spans all event kinds,
                                ' so any other live helper, for any event, keeps the connection
                                ' point open.
                                If count > 1 Then
                                    Exit Do
                                End If
                                ' Reached only when the removed helper was the last one in the
                                ' list; releases the runtime callable wrapper's reference to the
                                ' connection point.
                                Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                ' With both fields cleared, the next AddHandler of any event runs
                                ' Init and builds a fresh list.
                                m_aEventSinkHelpers = Nothing
                                Exit Do
                            End If
                            ' A non-matching helper only advances the index; if the loop ends with
                            ' no match, the list and the connection are unchanged.
                            index += 1
                        Loop While index < count
                    End If
                End If
            Finally
                ' Released in Finally so an exception from Unadvise or ReleaseComObject does not
                ' leave Me locked.
                Monitor.Exit(Me)
            End Try
        End RemoveHandler
        RaiseEvent(ByVal StreamNumber As Integer, ByVal StreamPosition As Object)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' EndStream handlers receive the same stream number and position as StartStream but are kept
    ''' in m_EndStreamDelegate. As with every event here, the RaiseEvent block is empty, so handlers
    ''' run only when the COM source calls a sink, never through RaiseEvent in .NET code.
    ''' </summary>
    Public Custom Event EndStream As _ISpeechVoiceEvents_EndStreamEventHandler Implements _ISpeechVoiceEvents_Event.EndStream
        <ComVisible(True)>
        AddHandler(ByVal value As _ISpeechVoiceEvents_EndStreamEventHandler)
            Monitor.Enter(Me)
            Try
                ' Example: if a StartStream handler is already attached, m_ConnectionPoint is set
                ' and Init is skipped, so this handler joins the same connection and list.
                If m_ConnectionPoint Is Nothing Then Init()
                Dim sinkHelper As New _ISpeechVoiceEvents_SinkHelper()
                Dim cookie As Integer = 0
                ' Each advised sink is a separate client of the source, so the source calls this
                ' helper for every event kind, not just EndStream.
                m_ConnectionPoint.Advise(sinkHelper, cookie)
                sinkHelper.m_dwCookie = cookie
                sinkHelper.m_EndStreamDelegate = value
                ' After this Add, one StartStream handler and one EndStream handler give the
                ' shared list a Count of 2.
                m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                Monitor.Exit(Me)
            End Try
        End AddHandler
        <ComVisible(True)>
        RemoveHandler(ByVal value As _ISpeechVoiceEvents_EndStreamEventHandler)
            Monitor.Enter(Me)
            Try
                If m_aEventSinkHelpers IsNot Nothing Then
                    ' Example: with helpers [StartStream, EndStream], removing the EndStream
                    ' handler reads count 2, matches at index 1, unadvises it and leaves at the
                    ' count > 1 test, so the connection stays open for StartStream.
                    Dim count As Integer = m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If 0 < count Then
                        Do
                            Dim sinkHelper As _ISpeechVoiceEvents_SinkHelper = CType(m_aEventSinkHelpers(index), _ISpeechVoiceEvents_SinkHelper)
                            If sinkHelper.m_EndStreamDelegate IsNot Nothing AndAlso sinkHelper.m_EndStreamDelegate.Equals(value) Then
                                m_aEventSinkHelpers.RemoveAt(index)
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If count > 1 Then
                                    Exit Do
                                End If
                                ' Continuing the example: removing the StartStream handler next
                                ' reads count 1, so after its Unadvise this release runs and the
                                ' list is dropped.
                                Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                                Exit Do
                            End If
                            index += 1
                        Loop While index < count
                    End If
                End If
            Finally
                Monitor.Exit(Me)
            End Try
        End RemoveHandler
        RaiseEvent(ByVal StreamNumber As Integer, ByVal StreamPosition As Object)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' VoiceChange handlers also receive the SpObjectToken argument the source passes, and each one
    ''' is kept in m_VoiceChangeDelegate of its own helper.
    ''' </summary>
    Public Custom Event VoiceChange As _ISpeechVoiceEvents_VoiceChangeEventHandler Implements _ISpeechVoiceEvents_Event.VoiceChange
        <ComVisible(True)>
        AddHandler(ByVal value As _ISpeechVoiceEvents_VoiceChangeEventHandler)
            Monitor.Enter(Me)
            Try
                ' Init runs here only if no handler of any event is attached, because every event
                ' shares the same connection point field.
                If m_ConnectionPoint Is Nothing Then Init()
                Dim sinkHelper As New _ISpeechVoiceEvents_SinkHelper()
                Dim cookie As Integer = 0
                m_ConnectionPoint.Advise(sinkHelper, cookie)
                sinkHelper.m_dwCookie = cookie
                sinkHelper.m_VoiceChangeDelegate = value
                ' Adding to the shared list raises the count that RemoveHandler later checks, so
                ' this subscription alone keeps the connection alive.
                m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                Monitor.Exit(Me)
            End Try
        End AddHandler
        <ComVisible(True)>
        RemoveHandler(ByVal value As _ISpeechVoiceEvents_VoiceChangeEventHandler)
            Monitor.Enter(Me)
            Try
                If m_aEventSinkHelpers IsNot Nothing Then
                    Dim count As Integer = m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If 0 < count Then
                        Do
                            Dim sinkHelper As _ISpeechVoiceEvents_SinkHelper = CType(m_aEventSinkHelpers(index), _ISpeechVoiceEvents_SinkHelper)
                            ' The field must be non-null before Equals is called; helpers for the
                            ' other nine events leave it as Nothing.
                            If sinkHelper.m_VoiceChangeDelegate IsNot Nothing AndAlso sinkHelper.m_VoiceChangeDelegate.Equals(value) Then
                                m_aEventSinkHelpers.RemoveAt(index)
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If count > 1 Then
                                    Exit Do
                                End If
                                ' No other helper of any kind remains here, because count was 1
                                ' before the RemoveAt.
                                Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                                Exit Do
                            End If
                            index += 1
                        Loop While index < count
                    End If
                End If
            Finally
                Monitor.Exit(Me)
            End Try
        End RemoveHandler
        RaiseEvent(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal VoiceObjectToken As SpObjectToken)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' Bookmark handlers receive the bookmark name and numeric id along with the stream number and
    ''' position, and are kept in m_BookmarkDelegate.
    ''' </summary>
    Public Custom Event Bookmark As _ISpeechVoiceEvents_BookmarkEventHandler Implements _ISpeechVoiceEvents_Event.Bookmark
        <ComVisible(True)>
        AddHandler(ByVal value As _ISpeechVoiceEvents_BookmarkEventHandler)
            Monitor.Enter(Me)
            Try
                If m_ConnectionPoint Is Nothing Then Init()
                Dim sinkHelper As New _ISpeechVoiceEvents_SinkHelper()
                Dim cookie As Integer = 0
                ' The cookie is written back through the ByRef argument, which is why the local
                ' starts at 0 and is copied to the helper only after Advise returns.
                m_ConnectionPoint.Advise(sinkHelper, cookie)
                sinkHelper.m_dwCookie = cookie
                sinkHelper.m_BookmarkDelegate = value
                m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                Monitor.Exit(Me)
            End Try
        End AddHandler
        <ComVisible(True)>
        RemoveHandler(ByVal value As _ISpeechVoiceEvents_BookmarkEventHandler)
            Monitor.Enter(Me)
            Try
                If m_aEventSinkHelpers IsNot Nothing Then
                    Dim count As Integer = m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If 0 < count Then
                        Do
                            Dim sinkHelper As _ISpeechVoiceEvents_SinkHelper = CType(m_aEventSinkHelpers(index), _ISpeechVoiceEvents_SinkHelper)
                            ' Delegate Equals compares the target object and method, so removal
                            ' needs a delegate for the same method on the same instance; any other
                            ' delegate finds no match and leaves the sink advised.
                            If sinkHelper.m_BookmarkDelegate IsNot Nothing AndAlso sinkHelper.m_BookmarkDelegate.Equals(value) Then
                                m_aEventSinkHelpers.RemoveAt(index)
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If count > 1 Then
                                    Exit Do
                                End If
                                Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                                Exit Do
                            End If
                            index += 1
                        Loop While index < count
                    End If
                End If
            Finally
                Monitor.Exit(Me)
            End Try
        End RemoveHandler
        RaiseEvent(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal BookmarkName As String, ByVal BookmarkId As Integer)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' Word handlers receive a character position and length in addition to the stream number and
    ''' position, and are kept in m_WordDelegate.
    ''' </summary>
    Public Custom Event Word As _ISpeechVoiceEvents_WordEventHandler Implements _ISpeechVoiceEvents_Event.Word
        <ComVisible(True)>
        AddHandler(ByVal value As _ISpeechVoiceEvents_WordEventHandler)
            Monitor.Enter(Me)
            Try
                If m_ConnectionPoint Is Nothing Then Init()
                Dim sinkHelper As New _ISpeechVoiceEvents_SinkHelper()
                Dim cookie As Integer = 0
                m_ConnectionPoint.Advise(sinkHelper, cookie)
                ' The cookie is stored on the helper itself, so RemoveHandler can unadvise it
                ' later without any separate lookup table.
                sinkHelper.m_dwCookie = cookie
                sinkHelper.m_WordDelegate = value
                m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                Monitor.Exit(Me)
            End Try
        End AddHandler
        <ComVisible(True)>
        RemoveHandler(ByVal value As _ISpeechVoiceEvents_WordEventHandler)
            Monitor.Enter(Me)
            Try
                If m_aEventSinkHelpers IsNot Nothing Then
                    Dim count As Integer = m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If 0 < count Then
                        Do
                            Dim sinkHelper As _ISpeechVoiceEvents_SinkHelper = CType(m_aEventSinkHelpers(index), _ISpeechVoiceEvents_SinkHelper)
                            If sinkHelper.m_WordDelegate IsNot Nothing AndAlso sinkHelper.m_WordDelegate.Equals(value) Then
                                m_aEventSinkHelpers.RemoveAt(index)
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If count > 1 Then
                                    ' Exiting here, rather than continuing the loop, is what
                                    ' removes only the first equal Word delegate.
                                    Exit Do
                                End If
                                Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                                Exit Do
                            End If
                            index += 1
                        Loop While index < count
                    End If
                End If
            Finally
                Monitor.Exit(Me)
            End Try
        End RemoveHandler
        RaiseEvent(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal CharacterPosition As Integer, ByVal Length As Integer)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' Sentence handlers have the same parameter list as Word but use a separate field,
    ''' m_SentenceDelegate, so a Word helper never matches a Sentence removal even when the
    ''' delegates point at the same method.
    ''' </summary>
    Public Custom Event Sentence As _ISpeechVoiceEvents_SentenceEventHandler Implements _ISpeechVoiceEvents_Event.Sentence
        <ComVisible(True)>
        AddHandler(ByVal value As _ISpeechVoiceEvents_SentenceEventHandler)
            Monitor.Enter(Me)
            Try
                If m_ConnectionPoint Is Nothing Then Init()
                Dim sinkHelper As New _ISpeechVoiceEvents_SinkHelper()
                Dim cookie As Integer = 0
                m_ConnectionPoint.Advise(sinkHelper, cookie)
                sinkHelper.m_dwCookie = cookie
                sinkHelper.m_SentenceDelegate = value
                ' Entries are appended, so the list keeps subscription order, and RemoveHandler
                ' always drops the oldest equal subscription first.
                m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                Monitor.Exit(Me)
            End Try
        End AddHandler
        <ComVisible(True)>
        RemoveHandler(ByVal value As _ISpeechVoiceEvents_SentenceEventHandler)
            Monitor.Enter(Me)
            Try
                If m_aEventSinkHelpers IsNot Nothing Then
                    Dim count As Integer = m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If 0 < count Then
                        Do
                            Dim sinkHelper As _ISpeechVoiceEvents_SinkHelper = CType(m_aEventSinkHelpers(index), _ISpeechVoiceEvents_SinkHelper)
                            If sinkHelper.m_SentenceDelegate IsNot Nothing AndAlso sinkHelper.m_SentenceDelegate.Equals(value) Then
                                m_aEventSinkHelpers.RemoveAt(index)
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If count > 1 Then
                                    Exit Do
                                End If
                                ' Releasing the wrapper here means any later call on the old
                                ' connection point reference would fail, which is why the field is
                                ' set to Nothing right after.
                                Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                                Exit Do
                            End If
                            index += 1
                        Loop While index < count
                    End If
                End If
            Finally
                Monitor.Exit(Me)
            End Try
        End RemoveHandler
        RaiseEvent(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal CharacterPosition As Integer, ByVal Length As Integer)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' Phoneme handlers receive a duration, the next and current phone ids as Short, and a
    ''' SpeechVisemeFeature value, and are kept in m_PhonemeDelegate.
    ''' </summary>
    Public Custom Event Phoneme As _ISpeechVoiceEvents_PhonemeEventHandler Implements _ISpeechVoiceEvents_Event.Phoneme
        <ComVisible(True)>
        AddHandler(ByVal value As _ISpeechVoiceEvents_PhonemeEventHandler)
            Monitor.Enter(Me)
            Try
                If m_ConnectionPoint Is Nothing Then Init()
                Dim sinkHelper As New _ISpeechVoiceEvents_SinkHelper()
                Dim cookie As Integer = 0
                m_ConnectionPoint.Advise(sinkHelper, cookie)
                sinkHelper.m_dwCookie = cookie
                sinkHelper.m_PhonemeDelegate = value
                m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                Monitor.Exit(Me)
            End Try
        End AddHandler
        <ComVisible(True)>
        RemoveHandler(ByVal value As _ISpeechVoiceEvents_PhonemeEventHandler)
            Monitor.Enter(Me)
            Try
                If m_aEventSinkHelpers IsNot Nothing Then
                    Dim count As Integer = m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If 0 < count Then
                        Do
                            Dim sinkHelper As _ISpeechVoiceEvents_SinkHelper = CType(m_aEventSinkHelpers(index), _ISpeechVoiceEvents_SinkHelper)
                            ' Only the Phoneme field is compared, so a Viseme helper with the same
                            ' handler target is never removed by this call.
                            If sinkHelper.m_PhonemeDelegate IsNot Nothing AndAlso sinkHelper.m_PhonemeDelegate.Equals(value) Then
                                m_aEventSinkHelpers.RemoveAt(index)
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If count > 1 Then
                                    Exit Do
                                End If
                                Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                                Exit Do
                            End If
                            index += 1
                        Loop While index < count
                    End If
                End If
            Finally
                Monitor.Exit(Me)
            End Try
        End RemoveHandler
        RaiseEvent(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Duration As Integer, ByVal NextPhoneId As Short, ByVal Feature As SpeechVisemeFeature, ByVal CurrentPhoneId As Short)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' Viseme handlers receive a duration, the next and current SpeechVisemeType ids and a
    ''' SpeechVisemeFeature value, and are kept in m_VisemeDelegate.
    ''' </summary>
    Public Custom Event Viseme As _ISpeechVoiceEvents_VisemeEventHandler Implements _ISpeechVoiceEvents_Event.Viseme
        <ComVisible(True)>
        AddHandler(ByVal value As _ISpeechVoiceEvents_VisemeEventHandler)
            Monitor.Enter(Me)
            Try
                If m_ConnectionPoint Is Nothing Then Init()
                Dim sinkHelper As New _ISpeechVoiceEvents_SinkHelper()
                Dim cookie As Integer = 0
                m_ConnectionPoint.Advise(sinkHelper, cookie)
                sinkHelper.m_dwCookie = cookie
                sinkHelper.m_VisemeDelegate = value
                m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                Monitor.Exit(Me)
            End Try
        End AddHandler
        <ComVisible(True)>
        RemoveHandler(ByVal value As _ISpeechVoiceEvents_VisemeEventHandler)
            Monitor.Enter(Me)
            Try
                If m_aEventSinkHelpers IsNot Nothing Then
                    Dim count As Integer = m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If 0 < count Then
                        Do
                            Dim sinkHelper As _ISpeechVoiceEvents_SinkHelper = CType(m_aEventSinkHelpers(index), _ISpeechVoiceEvents_SinkHelper)
                            If sinkHelper.m_VisemeDelegate IsNot Nothing AndAlso sinkHelper.m_VisemeDelegate.Equals(value) Then
                                m_aEventSinkHelpers.RemoveAt(index)
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                ' Any remaining helper, for example an AudioLevel subscription,
                                ' makes count greater than 1 here and keeps the connection point
                                ' open.
                                If count > 1 Then
                                    Exit Do
                                End If
                                Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                                Exit Do
                            End If
                            index += 1
                        Loop While index < count
                    End If
                End If
            Finally
                Monitor.Exit(Me)
            End Try
        End RemoveHandler
        RaiseEvent(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Duration As Integer, ByVal NextVisemeId As SpeechVisemeType, ByVal Feature As SpeechVisemeFeature, ByVal CurrentVisemeId As SpeechVisemeType)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' AudioLevel handlers receive an integer Level with the stream number and position, and are
    ''' kept in m_AudioLevelDelegate.
    ''' </summary>
    Public Custom Event AudioLevel As _ISpeechVoiceEvents_AudioLevelEventHandler Implements _ISpeechVoiceEvents_Event.AudioLevel
        <ComVisible(True)>
        AddHandler(ByVal value As _ISpeechVoiceEvents_AudioLevelEventHandler)
            Monitor.Enter(Me)
            Try
                If m_ConnectionPoint Is Nothing Then Init()
                Dim sinkHelper As New _ISpeechVoiceEvents_SinkHelper()
                Dim cookie As Integer = 0
                m_ConnectionPoint.Advise(sinkHelper, cookie)
                sinkHelper.m_dwCookie = cookie
                sinkHelper.m_AudioLevelDelegate = value
                m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                Monitor.Exit(Me)
            End Try
        End AddHandler
        <ComVisible(True)>
        RemoveHandler(ByVal value As _ISpeechVoiceEvents_AudioLevelEventHandler)
            Monitor.Enter(Me)
            Try
                If m_aEventSinkHelpers IsNot Nothing Then
                    Dim count As Integer = m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If 0 < count Then
                        Do
                            Dim sinkHelper As _ISpeechVoiceEvents_SinkHelper = CType(m_aEventSinkHelpers(index), _ISpeechVoiceEvents_SinkHelper)
                            If sinkHelper.m_AudioLevelDelegate IsNot Nothing AndAlso sinkHelper.m_AudioLevelDelegate.Equals(value) Then
                                m_aEventSinkHelpers.RemoveAt(index)
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If count > 1 Then
                                    Exit Do
                                End If
                                Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                                Exit Do
                            End If
                            index += 1
                        Loop While index < count
                    End If
                End If
            Finally
                Monitor.Exit(Me)
            End Try
        End RemoveHandler
        RaiseEvent(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Level As Integer)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' EnginePrivate handlers receive StreamPosition as Integer, unlike the Object positions of the
    ''' other events, plus EngineData as Object; they are kept in m_EnginePrivateDelegate.
    ''' </summary>
    Public Custom Event EnginePrivate As _ISpeechVoiceEvents_EnginePrivateEventHandler Implements _ISpeechVoiceEvents_Event.EnginePrivate
        <ComVisible(True)>
        AddHandler(ByVal value As _ISpeechVoiceEvents_EnginePrivateEventHandler)
            Monitor.Enter(Me)
            Try
                If m_ConnectionPoint Is Nothing Then Init()
                Dim sinkHelper As New _ISpeechVoiceEvents_SinkHelper()
                Dim cookie As Integer = 0
                m_ConnectionPoint.Advise(sinkHelper, cookie)
                sinkHelper.m_dwCookie = cookie
                sinkHelper.m_EnginePrivateDelegate = value
                m_aEventSinkHelpers.Add(sinkHelper)
            Finally
                Monitor.Exit(Me)
            End Try
        End AddHandler
        <ComVisible(True)>
        RemoveHandler(ByVal value As _ISpeechVoiceEvents_EnginePrivateEventHandler)
            Monitor.Enter(Me)
            Try
                If m_aEventSinkHelpers IsNot Nothing Then
                    Dim count As Integer = m_aEventSinkHelpers.Count
                    Dim index As Integer = 0
                    If 0 < count Then
                        Do
                            Dim sinkHelper As _ISpeechVoiceEvents_SinkHelper = CType(m_aEventSinkHelpers(index), _ISpeechVoiceEvents_SinkHelper)
                            If sinkHelper.m_EnginePrivateDelegate IsNot Nothing AndAlso sinkHelper.m_EnginePrivateDelegate.Equals(value) Then
                                m_aEventSinkHelpers.RemoveAt(index)
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie)
                                If count > 1 Then
                                    Exit Do
                                End If
                                Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                ' After this teardown, m_aEventSinkHelpers is Nothing, so a
                                ' further RemoveHandler of any event returns at the IsNot Nothing
                                ' test.
                                m_aEventSinkHelpers = Nothing
                                Exit Do
                            End If
                            index += 1
                        Loop While index < count
                    End If
                End If
            Finally
                Monitor.Exit(Me)
            End Try
        End RemoveHandler
        RaiseEvent(ByVal StreamNumber As Integer, ByVal StreamPosition As Integer, ByVal EngineData As Object)
        End RaiseEvent
    End Event

    ''' <summary>
    ''' Only stores the container and makes no COM calls; the connection is deferred until the first
    ''' AddHandler. CType throws InvalidCastException when eventSource does not implement
    ''' IConnectionPointContainer, while Nothing passes through and fails later in Init.
    ''' </summary>
    Public Sub New(ByVal eventSource As Object)
        m_ConnectionPointContainer = CType(eventSource, IConnectionPointContainer)
    End Sub

    ''' <summary>
    ''' Runs Finalize directly, then GC.SuppressFinalize so the collector does not queue this object
    ''' for finalization a second time.
    ''' </summary>
    <ComVisible(True)>
    Public Sub Dispose() Implements IDisposable.Dispose
        Finalize()
        GC.SuppressFinalize(Me)
    End Sub

End Class
End Namespace
