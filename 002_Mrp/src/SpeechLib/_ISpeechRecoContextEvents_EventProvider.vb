Option Strict Off
Option Explicit On

Namespace SpeechLib

    ''' <summary>
    ''' Routes the recognizer context's COM events to .NET delegates. All events share one
    ''' connection point. Every handler added gets its own sink helper and its own Advise cookie, so
    ''' the recognizer holds one live connection per handler rather than one per event type. Add and
    ''' remove lock on this instance, so registrations for different events are serialized against
    ''' each other as well.
    ''' </summary>
    Friend NotInheritable Class _ISpeechRecoContextEvents_EventProvider
        Inherits Object
        Implements _ISpeechRecoContextEvents_Event
        Implements System.IDisposable

        ''' <summary>
        ''' Set once by the constructor and kept for the object's lifetime. Init queries it again
        ''' whenever the connection point has been released.
        ''' </summary>
        Private m_ConnectionPointContainer As System.Runtime.InteropServices.ComTypes.IConnectionPointContainer
        ''' <summary>
        ''' Holds every live sink helper, one per added handler. It is Nothing before the first add
        ''' and again after the last remove.
        ''' </summary>
        Private m_aEventSinkHelpers As System.Collections.ArrayList

        ''' <summary>
        ''' Nothing means no subscription is open. The add methods test this field, not the list, to
        ''' decide whether Init must run.
        ''' </summary>
        Private m_ConnectionPoint As System.Runtime.InteropServices.ComTypes.IConnectionPoint

        ''' <summary>
        ''' Looks up the event connection point and starts an empty helper list. It runs only under
        ''' the lock, and only while m_ConnectionPoint is Nothing.
        ''' </summary>
        Private Sub Init()
            ' FindConnectionPoint fills this as an out argument. Starting at Nothing means the
            ' variable holds no earlier reference if the call throws before writing to it.
            Dim aPoint As System.Runtime.InteropServices.ComTypes.IConnectionPoint = Nothing
            ' The container reference is set once by the constructor and never replaced, so Init
            ' can run again each time the provider is emptied and then filled again.
            Dim aCPC As System.Runtime.InteropServices.ComTypes.IConnectionPointContainer = m_ConnectionPointContainer

            ' Interface id of the event interface whose connection point is requested. The Guid
            ' constructor takes exactly 16 bytes in this order and throws ArgumentException for
            ' any other length. Any change to these bytes asks the container for a different
            ' interface.
            Dim g() As Byte = {66, 203, 143, 123, 157, 14, 0, 79, 160, 72, 123, 4, 214, 23, 157, 61}
            ' IID_Ev is used only for the lookup below and is built anew on each call to Init.
            Dim IID_Ev As New Guid(g)

            ' If the container has no point for that id, the failure surfaces as an exception. The
            ' assignment below is then never reached and m_ConnectionPoint stays Nothing, so the
            ' next add runs Init again.
            aCPC.FindConnectionPoint(IID_Ev, aPoint)

            ' Only the remove methods set this back to Nothing, and they clear the list in the
            ' same step. So whenever this field holds a point, m_aEventSinkHelpers holds a list
            ' too.
            m_ConnectionPoint = aPoint

            ' A fresh list is made on every Init. After the last removal the old list is dropped
            ' together with the connection point, so nothing from an earlier subscription carries
            ' over.
            m_aEventSinkHelpers = New System.Collections.ArrayList()
        End Sub

        ''' <summary>
        ''' ComVisible(True) keeps this accessor visible to COM callers whatever the assembly-wide
        ''' setting is. Every add and remove below carries the same attribute.
        ''' </summary>
        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub add_StartStream(ByVal handler As _ISpeechRecoContextEvents_StartStreamEventHandler)
            ' The lock is this provider instance, shared by every add and remove for every event.
            ' Finally releases it even when Init or Advise throws.
            System.Threading.Monitor.Enter(Me)
            ' Enter sits before Try. If Enter itself fails, the Finally never calls Exit on a lock
            ' this thread does not hold.
            Try

                ' Setup is lazy. The first add, and the first add after the last handler was
                ' removed, looks up the connection point and starts an empty list.
                If (m_ConnectionPoint Is Nothing) Then
                    ' After Init returns, both m_ConnectionPoint and m_aEventSinkHelpers are set.
                    ' The Advise and Add calls below depend on both.
                    Init()
                End If

                ' The helper is the object handed to the recognizer as its sink. One is made on
                ' each call and is never reused or shared between handlers.
                Dim aEventSinkHelper As New _ISpeechRecoContextEvents_SinkHelper()
                ' Stays 0 until Advise writes in the cookie the connection point issues.
                Dim dwCookie As Integer
                ' Advise runs before the helper is stored. If it throws, the helper never enters
                ' the list, so no later remove tries to unadvise a cookie that was never issued.
                m_ConnectionPoint.Advise(aEventSinkHelper, dwCookie)
                ' The cookie is the only handle Unadvise accepts for this connection.
                aEventSinkHelper.m_dwCookie = dwCookie
                ' This is the only delegate field this provider assigns on the helper; the remove
                ' methods rely on that to find the helper's event.
                aEventSinkHelper.m_StartStreamDelegate = handler
                ' Adding the same handler twice makes two helpers and two cookies, and each remove
                ' takes away only one of them.
                m_aEventSinkHelpers.Add(aEventSinkHelper)
            Finally
                ' Exit is paired with the Enter above on every path, including an exception thrown
                ' by FindConnectionPoint inside Init.
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub remove_StartStream(ByVal handler As _ISpeechRecoContextEvents_StartStreamEventHandler)
            ' Uses the same lock as every add, so the list and the connection point cannot change
            ' in the middle of the scan.
            System.Threading.Monitor.Enter(Me)
            ' Everything under Try runs with the lock held. Finally releases it whether a match
            ' was found, none was found, or Unadvise threw.
            Try

                ' A Nothing list means nothing is subscribed. Removing then, or removing a handler
                ' that was never added, does nothing and raises no error.
                If (Not (m_aEventSinkHelpers) Is Nothing) Then
                    ' The count is read once, before the loop. That only holds up because the loop
                    ' exits right after RemoveAt; scanning on would index past the shortened list.
                    Dim dwEventSinkHelperCount As Integer = m_aEventSinkHelpers.Count

                    ' The loop index is also the position passed to RemoveAt. Positions stay valid
                    ' up to the match because nothing is removed before it.
                    Dim iEventSinkHelper As Integer
                    ' With an empty list the range is 0 To -1 and the body never runs. Example:
                    ' for the list [EndStream X, StartStream A] the count is 2; index 0 is skipped
                    ' by its Nothing field and index 1 matches.
                    For iEventSinkHelper = 0 To dwEventSinkHelperCount - 1
                        Dim aEventSinkHelper As _ISpeechRecoContextEvents_SinkHelper
                        ' The cast holds because only the add methods put items into this list,
                        ' and each of them adds a sink helper.
                        aEventSinkHelper = CType(m_aEventSinkHelpers.Item(iEventSinkHelper),  _
                            _ISpeechRecoContextEvents_SinkHelper)

                        ' Delegate.Equals matches on the same target and method, not on reference
                        ' identity, so an equal delegate built elsewhere also removes the
                        ' registration. Helpers made for other events are passed over by the
                        ' Nothing check.
                        If (Not (aEventSinkHelper.m_StartStreamDelegate) Is Nothing) AndAlso  _
                            aEventSinkHelper.m_StartStreamDelegate.Equals(handler) Then
                            ' The helper leaves the list before Unadvise runs. If Unadvise throws,
                            ' the helper is already gone from the list while the connection point
                            ' is kept.
                            m_aEventSinkHelpers.RemoveAt(iEventSinkHelper)

                            ' Unadvise gets the cookie stored at add time, so the recognizer drops
                            ' this helper's connection and leaves every other handler's connection
                            ' in place.
                            m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie)

                            ' The count was taken before RemoveAt, so 1 here means the list is now
                            ' empty. Example: with two handlers, the first remove sees a count of
                            ' 2 and the point stays open; the second sees 1 and the point is
                            ' released.
                            If (dwEventSinkHelperCount = 1) Then
                                ' Releasing the point and clearing both fields returns the
                                ' provider to its starting state, so the next add runs Init again.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                ' ReleaseComObject has already dropped this runtime reference.
                                ' Clearing the field keeps later code from calling through the
                                ' released wrapper.
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            ' Only the first match is removed. Further equal registrations stay
                            ' until each is removed separately.
                            Exit For

                        End If
                    Next
                End If

            Finally
                ' The lock is held across Unadvise and ReleaseComObject. A concurrent add waits,
                ' then finds either the open point or Nothing, never a half-cleared pair of
                ' fields.
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub add_EndStream(ByVal handler As _ISpeechRecoContextEvents_EndStreamEventHandler)
            ' Every add and remove shares this one monitor, so an EndStream add also waits while a
            ' remove for any other event runs.
            System.Threading.Monitor.Enter(Me)
            Try

                ' Both fields are set and cleared together, so testing the list here instead would
                ' give the same answer.
                If (m_ConnectionPoint Is Nothing) Then
                    Init()
                End If

                ' A new helper is made even when another EndStream handler is already connected.
                ' Helpers are never shared.
                Dim aEventSinkHelper As New _ISpeechRecoContextEvents_SinkHelper()
                Dim dwCookie As Integer
                ' If Advise throws here on the very first add, Init has already stored the point
                ' and an empty list. The next add then finds the point set and goes straight to
                ' Advise without calling Init.
                m_ConnectionPoint.Advise(aEventSinkHelper, dwCookie)
                aEventSinkHelper.m_dwCookie = dwCookie
                ' Only the EndStream field is set here, and this provider sets no other delegate
                ' field on the helper. That is what lets each remove skip helpers belonging to
                ' other events.
                aEventSinkHelper.m_EndStreamDelegate = handler
                ' The list grows by one entry per successful add. Example: two EndStream handlers
                ' and one Bookmark handler give a list of three entries and three cookies.
                m_aEventSinkHelpers.Add(aEventSinkHelper)
            Finally
                ' Releasing the lock here also covers an exception from Add, so a failed add never
                ' leaves the lock held.
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub remove_EndStream(ByVal handler As _ISpeechRecoContextEvents_EndStreamEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                ' A remove before any add, or after everything was removed, finds Nothing here and
                ' returns at once.
                If (Not (m_aEventSinkHelpers) Is Nothing) Then
                    ' The count covers helpers for every event, not just EndStream. Example: one
                    ' StartStream and one EndStream handler give 2, so removing the EndStream one
                    ' keeps the point open for StartStream.
                    Dim dwEventSinkHelperCount As Integer = m_aEventSinkHelpers.Count

                    Dim iEventSinkHelper As Integer
                    For iEventSinkHelper = 0 To dwEventSinkHelperCount - 1
                        Dim aEventSinkHelper As _ISpeechRecoContextEvents_SinkHelper
                        aEventSinkHelper = CType(m_aEventSinkHelpers.Item(iEventSinkHelper),  _
                            _ISpeechRecoContextEvents_SinkHelper)

                        ' A helper made by add_StartStream has Nothing in this field. It is
                        ' skipped even if its handler wraps the same method.
                        If (Not (aEventSinkHelper.m_EndStreamDelegate) Is Nothing) AndAlso  _
                            aEventSinkHelper.m_EndStreamDelegate.Equals(handler) Then
                            ' RemoveAt shifts every later item down by one. The loop exits right
                            ' after, so the shifted positions are never read.
                            m_aEventSinkHelpers.RemoveAt(iEventSinkHelper)

                            ' The cookie came from the point still held in m_ConnectionPoint. The
                            ' point is replaced only after a release has emptied the list, so no
                            ' older helper remains to be unadvised against a newer point.
                            m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie)

                            ' Example: a single EndStream handler and nothing else. The count is
                            ' 1, so after Unadvise the point is released and both fields go back
                            ' to Nothing.
                            If (dwEventSinkHelperCount = 1) Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            ' Example: for the list [EndStream A, EndStream A], one call removes
                            ' position 0 and stops. The second A stays registered and connected.
                            Exit For

                        End If
                    Next
                End If

            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub add_Bookmark(ByVal handler As _ISpeechRecoContextEvents_BookmarkEventHandler)
            ' Taking the lock before the connection point test keeps two first adds on different
            ' threads from both running Init and querying the container twice.
            System.Threading.Monitor.Enter(Me)
            Try

                If (m_ConnectionPoint Is Nothing) Then
                    Init()
                End If

                Dim aEventSinkHelper As New _ISpeechRecoContextEvents_SinkHelper()
                Dim dwCookie As Integer
                ' Advise hands the helper to the recognizer and returns a cookie by reference into
                ' dwCookie.
                m_ConnectionPoint.Advise(aEventSinkHelper, dwCookie)
                aEventSinkHelper.m_dwCookie = dwCookie
                ' The handler is held by the helper, and the list keeps the helper reachable until
                ' a matching remove takes it out.
                aEventSinkHelper.m_BookmarkDelegate = handler
                m_aEventSinkHelpers.Add(aEventSinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub remove_Bookmark(ByVal handler As _ISpeechRecoContextEvents_BookmarkEventHandler)
            System.Threading.Monitor.Enter(Me)
            ' The Try starts right after Enter, so a failure in the scan, the cast or either COM
            ' call still reaches the Finally.
            Try

                If (Not (m_aEventSinkHelpers) Is Nothing) Then
                    ' Example: for the list [Bookmark A, SoundStart B, Bookmark C], removing C
                    ' reads a count of 3, skips positions 0 and 1, and matches at position 2.
                    Dim dwEventSinkHelperCount As Integer = m_aEventSinkHelpers.Count

                    Dim iEventSinkHelper As Integer
                    For iEventSinkHelper = 0 To dwEventSinkHelperCount - 1
                        Dim aEventSinkHelper As _ISpeechRecoContextEvents_SinkHelper
                        aEventSinkHelper = CType(m_aEventSinkHelpers.Item(iEventSinkHelper),  _
                            _ISpeechRecoContextEvents_SinkHelper)

                        ' Delegate equality compares the target object and method, and for a
                        ' combined delegate the whole invocation list. A combined handler is
                        ' therefore removed only by an equal combination.
                        If (Not (aEventSinkHelper.m_BookmarkDelegate) Is Nothing) AndAlso  _
                            aEventSinkHelper.m_BookmarkDelegate.Equals(handler) Then
                            ' In the example above this drops position 2 and leaves [Bookmark A,
                            ' SoundStart B].
                            m_aEventSinkHelpers.RemoveAt(iEventSinkHelper)

                            m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie)

                            ' In that example the count read was 3, so the point stays open for A
                            ' and B.
                            If (dwEventSinkHelperCount = 1) Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Exit For

                        End If
                    Next
                End If

            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub add_SoundStart(ByVal handler As _ISpeechRecoContextEvents_SoundStartEventHandler)
            ' A SoundStart add goes through the same setup as every other event. The event only
            ' decides which helper field is set below.
            System.Threading.Monitor.Enter(Me)
            Try

                ' After the last remove both fields are Nothing again. This branch then runs Init,
                ' and a new connection point is looked up on the container the constructor kept.
                If (m_ConnectionPoint Is Nothing) Then
                    Init()
                End If

                Dim aEventSinkHelper As New _ISpeechRecoContextEvents_SinkHelper()
                Dim dwCookie As Integer
                m_ConnectionPoint.Advise(aEventSinkHelper, dwCookie)
                aEventSinkHelper.m_dwCookie = dwCookie
                ' Passing Nothing as handler still creates, advises and stores a helper. No remove
                ' matches it later, because each remove skips helpers whose delegate field is
                ' Nothing.
                aEventSinkHelper.m_SoundStartDelegate = handler
                m_aEventSinkHelpers.Add(aEventSinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub remove_SoundStart(ByVal handler As _ISpeechRecoContextEvents_SoundStartEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                ' If an earlier add's Advise threw, the list can be set but empty. A remove then
                ' reads a count of 0 and changes nothing.
                If (Not (m_aEventSinkHelpers) Is Nothing) Then
                    Dim dwEventSinkHelperCount As Integer = m_aEventSinkHelpers.Count

                    Dim iEventSinkHelper As Integer
                    ' Each pass examines one helper. The scan grows with the number of live
                    ' handlers across all events, not only SoundStart.
                    For iEventSinkHelper = 0 To dwEventSinkHelperCount - 1
                        Dim aEventSinkHelper As _ISpeechRecoContextEvents_SinkHelper
                        aEventSinkHelper = CType(m_aEventSinkHelpers.Item(iEventSinkHelper),  _
                            _ISpeechRecoContextEvents_SinkHelper)

                        ' A remove called with Nothing never matches. A set field compared with
                        ' Nothing through Equals gives False, and a Nothing field is skipped
                        ' before Equals is called.
                        If (Not (aEventSinkHelper.m_SoundStartDelegate) Is Nothing) AndAlso  _
                            aEventSinkHelper.m_SoundStartDelegate.Equals(handler) Then
                            m_aEventSinkHelpers.RemoveAt(iEventSinkHelper)

                            ' If Unadvise throws here for the last helper, the release step below
                            ' is skipped. m_ConnectionPoint then stays set with an empty list, and
                            ' later adds reuse it without calling Init.
                            m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie)

                            If (dwEventSinkHelperCount = 1) Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Exit For

                        End If
                    Next
                End If

            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub add_SoundEnd(ByVal handler As _ISpeechRecoContextEvents_SoundEndEventHandler)
            ' As in every accessor here, no COM call is made until the lock is held.
            System.Threading.Monitor.Enter(Me)
            Try

                If (m_ConnectionPoint Is Nothing) Then
                    Init()
                End If

                ' Example: adding the same SoundEnd handler twice makes two helpers here. The
                ' recognizer then holds two connections that both lead to that handler.
                Dim aEventSinkHelper As New _ISpeechRecoContextEvents_SinkHelper()
                Dim dwCookie As Integer
                m_ConnectionPoint.Advise(aEventSinkHelper, dwCookie)
                aEventSinkHelper.m_dwCookie = dwCookie
                aEventSinkHelper.m_SoundEndDelegate = handler
                m_aEventSinkHelpers.Add(aEventSinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub remove_SoundEnd(ByVal handler As _ISpeechRecoContextEvents_SoundEndEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                If (Not (m_aEventSinkHelpers) Is Nothing) Then
                    ' Example: the list holds only the two SoundEnd helpers from above. The first
                    ' remove reads 2, unadvises one and keeps the point; the second reads 1 and
                    ' releases it.
                    Dim dwEventSinkHelperCount As Integer = m_aEventSinkHelpers.Count

                    Dim iEventSinkHelper As Integer
                    For iEventSinkHelper = 0 To dwEventSinkHelperCount - 1
                        Dim aEventSinkHelper As _ISpeechRecoContextEvents_SinkHelper
                        aEventSinkHelper = CType(m_aEventSinkHelpers.Item(iEventSinkHelper),  _
                            _ISpeechRecoContextEvents_SinkHelper)

                        ' AndAlso stops before Equals when the field is Nothing, so Equals is
                        ' never called on a Nothing reference.
                        If (Not (aEventSinkHelper.m_SoundEndDelegate) Is Nothing) AndAlso  _
                            aEventSinkHelper.m_SoundEndDelegate.Equals(handler) Then
                            m_aEventSinkHelpers.RemoveAt(iEventSinkHelper)

                            m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie)

                            If (dwEventSinkHelperCount = 1) Then
                                ' ReleaseComObject runs only on the last removal. By then each
                                ' removed helper's cookie has already been handed back through
                                ' Unadvise.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Exit For

                        End If
                    Next
                End If

            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub add_PhraseStart(ByVal handler As _ISpeechRecoContextEvents_PhraseStartEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                If (m_ConnectionPoint Is Nothing) Then
                    Init()
                End If

                Dim aEventSinkHelper As New _ISpeechRecoContextEvents_SinkHelper()
                Dim dwCookie As Integer
                ' The cookie is recorded on the helper itself, so the helper alone is enough for a
                ' later remove to end this connection.
                m_ConnectionPoint.Advise(aEventSinkHelper, dwCookie)
                aEventSinkHelper.m_dwCookie = dwCookie
                aEventSinkHelper.m_PhraseStartDelegate = handler
                ' New helpers go at the end and removes scan from position 0, so the oldest equal
                ' registration is taken away first.
                m_aEventSinkHelpers.Add(aEventSinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub remove_PhraseStart(ByVal handler As _ISpeechRecoContextEvents_PhraseStartEventHandler)
            System.Threading.Monitor.Enter(Me)
            ' This is the same lock add_PhraseStart takes, so a PhraseStart add and remove on two
            ' threads run one after the other and never interleave.
            Try

                If (Not (m_aEventSinkHelpers) Is Nothing) Then
                    Dim dwEventSinkHelperCount As Integer = m_aEventSinkHelpers.Count

                    Dim iEventSinkHelper As Integer
                    For iEventSinkHelper = 0 To dwEventSinkHelperCount - 1
                        Dim aEventSinkHelper As _ISpeechRecoContextEvents_SinkHelper
                        aEventSinkHelper = CType(m_aEventSinkHelpers.Item(iEventSinkHelper),  _
                            _ISpeechRecoContextEvents_SinkHelper)

                        ' A PhraseStart handler can be removed only through this method, because
                        ' only this method reads the PhraseStart field.
                        If (Not (aEventSinkHelper.m_PhraseStartDelegate) Is Nothing) AndAlso  _
                            aEventSinkHelper.m_PhraseStartDelegate.Equals(handler) Then
                            m_aEventSinkHelpers.RemoveAt(iEventSinkHelper)

                            m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie)

                            ' The test uses the count read before RemoveAt. The list's current
                            ' count would be 0 in this same case.
                            If (dwEventSinkHelperCount = 1) Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Exit For

                        End If
                    Next
                End If

            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub add_Recognition(ByVal handler As _ISpeechRecoContextEvents_RecognitionEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                ' Once any handler for any event has been added, the point is set and no second
                ' lookup is made. All events share this single point.
                If (m_ConnectionPoint Is Nothing) Then
                    Init()
                End If

                Dim aEventSinkHelper As New _ISpeechRecoContextEvents_SinkHelper()
                Dim dwCookie As Integer
                ' Each Advise opens a separate connection on the shared point. A successful add
                ' adds one connection and one list entry.
                m_ConnectionPoint.Advise(aEventSinkHelper, dwCookie)
                aEventSinkHelper.m_dwCookie = dwCookie
                aEventSinkHelper.m_RecognitionDelegate = handler
                m_aEventSinkHelpers.Add(aEventSinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub remove_Recognition(ByVal handler As _ISpeechRecoContextEvents_RecognitionEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                If (Not (m_aEventSinkHelpers) Is Nothing) Then
                    Dim dwEventSinkHelperCount As Integer = m_aEventSinkHelpers.Count

                    Dim iEventSinkHelper As Integer
                    For iEventSinkHelper = 0 To dwEventSinkHelperCount - 1
                        Dim aEventSinkHelper As _ISpeechRecoContextEvents_SinkHelper
                        aEventSinkHelper = CType(m_aEventSinkHelpers.Item(iEventSinkHelper),  _
                            _ISpeechRecoContextEvents_SinkHelper)

                        ' Example: for the list [Recognition A, Hypothesis A], removing
                        ' Recognition A matches at position 0 only, because the Hypothesis helper
                        ' has Nothing in its Recognition field.
                        If (Not (aEventSinkHelper.m_RecognitionDelegate) Is Nothing) AndAlso  _
                            aEventSinkHelper.m_RecognitionDelegate.Equals(handler) Then
                            m_aEventSinkHelpers.RemoveAt(iEventSinkHelper)

                            m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie)

                            ' In that example the count read is 2, so the Hypothesis connection
                            ' and the point stay open.
                            If (dwEventSinkHelperCount = 1) Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Exit For

                        End If
                    Next
                End If

            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub add_Hypothesis(ByVal handler As _ISpeechRecoContextEvents_HypothesisEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                If (m_ConnectionPoint Is Nothing) Then
                    Init()
                End If

                Dim aEventSinkHelper As New _ISpeechRecoContextEvents_SinkHelper()
                Dim dwCookie As Integer
                ' If Advise throws, the new helper is simply dropped and the list is unchanged.
                ' The exception leaves this method after Finally releases the lock.
                m_ConnectionPoint.Advise(aEventSinkHelper, dwCookie)
                aEventSinkHelper.m_dwCookie = dwCookie
                aEventSinkHelper.m_HypothesisDelegate = handler
                m_aEventSinkHelpers.Add(aEventSinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub remove_Hypothesis(ByVal handler As _ISpeechRecoContextEvents_HypothesisEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                If (Not (m_aEventSinkHelpers) Is Nothing) Then
                    Dim dwEventSinkHelperCount As Integer = m_aEventSinkHelpers.Count

                    Dim iEventSinkHelper As Integer
                    For iEventSinkHelper = 0 To dwEventSinkHelperCount - 1
                        Dim aEventSinkHelper As _ISpeechRecoContextEvents_SinkHelper
                        aEventSinkHelper = CType(m_aEventSinkHelpers.Item(iEventSinkHelper),  _
                            _ISpeechRecoContextEvents_SinkHelper)

                        If (Not (aEventSinkHelper.m_HypothesisDelegate) Is Nothing) AndAlso  _
                            aEventSinkHelper.m_HypothesisDelegate.Equals(handler) Then
                            m_aEventSinkHelpers.RemoveAt(iEventSinkHelper)

                            ' Unadvise runs with the lock held, so no add can advise a new helper
                            ' on this point between this call and the release test below.
                            m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie)

                            If (dwEventSinkHelperCount = 1) Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Exit For

                        End If
                    Next
                End If

            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub add_PropertyNumberChange(ByVal handler As _ISpeechRecoContextEvents_PropertyNumberChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                If (m_ConnectionPoint Is Nothing) Then
                    Init()
                End If

                Dim aEventSinkHelper As New _ISpeechRecoContextEvents_SinkHelper()
                Dim dwCookie As Integer
                m_ConnectionPoint.Advise(aEventSinkHelper, dwCookie)
                aEventSinkHelper.m_dwCookie = dwCookie
                aEventSinkHelper.m_PropertyNumberChangeDelegate = handler
                m_aEventSinkHelpers.Add(aEventSinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub remove_PropertyNumberChange(ByVal handler As _ISpeechRecoContextEvents_PropertyNumberChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                ' When m_aEventSinkHelpers is Nothing here, the point is Nothing too. Skipping the
                ' whole scan therefore leaves no connection open.
                If (Not (m_aEventSinkHelpers) Is Nothing) Then
                    Dim dwEventSinkHelperCount As Integer = m_aEventSinkHelpers.Count

                    Dim iEventSinkHelper As Integer
                    For iEventSinkHelper = 0 To dwEventSinkHelperCount - 1
                        Dim aEventSinkHelper As _ISpeechRecoContextEvents_SinkHelper
                        aEventSinkHelper = CType(m_aEventSinkHelpers.Item(iEventSinkHelper),  _
                            _ISpeechRecoContextEvents_SinkHelper)

                        If (Not (aEventSinkHelper.m_PropertyNumberChangeDelegate) Is Nothing) AndAlso  _
                            aEventSinkHelper.m_PropertyNumberChangeDelegate.Equals(handler) Then
                            m_aEventSinkHelpers.RemoveAt(iEventSinkHelper)

                            m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie)

                            ' Example: one handler each for PropertyNumberChange and
                            ' PropertyStringChange. Removing this one reads 2 and keeps the point;
                            ' the string handler's later remove reads 1 and releases it.
                            If (dwEventSinkHelperCount = 1) Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Exit For

                        End If
                    Next
                End If

            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub add_PropertyStringChange(ByVal handler As _ISpeechRecoContextEvents_PropertyStringChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                If (m_ConnectionPoint Is Nothing) Then
                    Init()
                End If

                Dim aEventSinkHelper As New _ISpeechRecoContextEvents_SinkHelper()
                Dim dwCookie As Integer
                m_ConnectionPoint.Advise(aEventSinkHelper, dwCookie)
                aEventSinkHelper.m_dwCookie = dwCookie
                ' If the same method is also added for PropertyNumberChange, the two helpers are
                ' separate, and each is removed only through its own method.
                aEventSinkHelper.m_PropertyStringChangeDelegate = handler
                m_aEventSinkHelpers.Add(aEventSinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub remove_PropertyStringChange(ByVal handler As _ISpeechRecoContextEvents_PropertyStringChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            ' The scan runs with the lock held. Any add on another thread appends to this list
            ' only after the lock is released.
            Try

                If (Not (m_aEventSinkHelpers) Is Nothing) Then
                    Dim dwEventSinkHelperCount As Integer = m_aEventSinkHelpers.Count

                    Dim iEventSinkHelper As Integer
                    For iEventSinkHelper = 0 To dwEventSinkHelperCount - 1
                        Dim aEventSinkHelper As _ISpeechRecoContextEvents_SinkHelper
                        aEventSinkHelper = CType(m_aEventSinkHelpers.Item(iEventSinkHelper),  _
                            _ISpeechRecoContextEvents_SinkHelper)

                        If (Not (aEventSinkHelper.m_PropertyStringChangeDelegate) Is Nothing) AndAlso  _
                            aEventSinkHelper.m_PropertyStringChangeDelegate.Equals(handler) Then
                            m_aEventSinkHelpers.RemoveAt(iEventSinkHelper)

                            m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie)

                            If (dwEventSinkHelperCount = 1) Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Exit For

                        End If
                    Next
                End If

            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub add_FalseRecognition(ByVal handler As _ISpeechRecoContextEvents_FalseRecognitionEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                If (m_ConnectionPoint Is Nothing) Then
                    Init()
                End If

                Dim aEventSinkHelper As New _ISpeechRecoContextEvents_SinkHelper()
                Dim dwCookie As Integer
                m_ConnectionPoint.Advise(aEventSinkHelper, dwCookie)
                aEventSinkHelper.m_dwCookie = dwCookie
                aEventSinkHelper.m_FalseRecognitionDelegate = handler
                ' Example: after one FalseRecognition add on a fresh provider the list holds one
                ' helper. A matching remove then reads 1 and returns the provider to its starting
                ' state.
                m_aEventSinkHelpers.Add(aEventSinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub remove_FalseRecognition(ByVal handler As _ISpeechRecoContextEvents_FalseRecognitionEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                If (Not (m_aEventSinkHelpers) Is Nothing) Then
                    ' The count also fixes the loop bound. No entry is appended during the scan,
                    ' because every add is blocked by the lock.
                    Dim dwEventSinkHelperCount As Integer = m_aEventSinkHelpers.Count

                    Dim iEventSinkHelper As Integer
                    For iEventSinkHelper = 0 To dwEventSinkHelperCount - 1
                        Dim aEventSinkHelper As _ISpeechRecoContextEvents_SinkHelper
                        aEventSinkHelper = CType(m_aEventSinkHelpers.Item(iEventSinkHelper),  _
                            _ISpeechRecoContextEvents_SinkHelper)

                        If (Not (aEventSinkHelper.m_FalseRecognitionDelegate) Is Nothing) AndAlso  _
                            aEventSinkHelper.m_FalseRecognitionDelegate.Equals(handler) Then
                            m_aEventSinkHelpers.RemoveAt(iEventSinkHelper)

                            m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie)

                            If (dwEventSinkHelperCount = 1) Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Exit For

                        End If
                    Next
                End If

            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub add_Interference(ByVal handler As _ISpeechRecoContextEvents_InterferenceEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                If (m_ConnectionPoint Is Nothing) Then
                    Init()
                End If

                Dim aEventSinkHelper As New _ISpeechRecoContextEvents_SinkHelper()
                Dim dwCookie As Integer
                m_ConnectionPoint.Advise(aEventSinkHelper, dwCookie)
                aEventSinkHelper.m_dwCookie = dwCookie
                aEventSinkHelper.m_InterferenceDelegate = handler
                m_aEventSinkHelpers.Add(aEventSinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub remove_Interference(ByVal handler As _ISpeechRecoContextEvents_InterferenceEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                If (Not (m_aEventSinkHelpers) Is Nothing) Then
                    Dim dwEventSinkHelperCount As Integer = m_aEventSinkHelpers.Count

                    Dim iEventSinkHelper As Integer
                    For iEventSinkHelper = 0 To dwEventSinkHelperCount - 1
                        Dim aEventSinkHelper As _ISpeechRecoContextEvents_SinkHelper
                        aEventSinkHelper = CType(m_aEventSinkHelpers.Item(iEventSinkHelper),  _
                            _ISpeechRecoContextEvents_SinkHelper)

                        If (Not (aEventSinkHelper.m_InterferenceDelegate) Is Nothing) AndAlso  _
                            aEventSinkHelper.m_InterferenceDelegate.Equals(handler) Then
                            m_aEventSinkHelpers.RemoveAt(iEventSinkHelper)

                            ' Example: for the list [Interference A], once this cookie is handed
                            ' back the point has no connections left from this provider, and the
                            ' branch below releases it.
                            m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie)

                            If (dwEventSinkHelperCount = 1) Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Exit For

                        End If
                    Next
                End If

            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub add_RequestUI(ByVal handler As _ISpeechRecoContextEvents_RequestUIEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                If (m_ConnectionPoint Is Nothing) Then
                    Init()
                End If

                Dim aEventSinkHelper As New _ISpeechRecoContextEvents_SinkHelper()
                Dim dwCookie As Integer
                m_ConnectionPoint.Advise(aEventSinkHelper, dwCookie)
                aEventSinkHelper.m_dwCookie = dwCookie
                ' Each helper lives on the point that was current when it was added. A full
                ' release empties the list first, so no helper from before it is ever unadvised on
                ' a point fetched later.
                aEventSinkHelper.m_RequestUIDelegate = handler
                m_aEventSinkHelpers.Add(aEventSinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub remove_RequestUI(ByVal handler As _ISpeechRecoContextEvents_RequestUIEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                ' Removing a RequestUI handler that was never added scans every helper, finds no
                ' match, and returns with both fields unchanged.
                If (Not (m_aEventSinkHelpers) Is Nothing) Then
                    Dim dwEventSinkHelperCount As Integer = m_aEventSinkHelpers.Count

                    Dim iEventSinkHelper As Integer
                    For iEventSinkHelper = 0 To dwEventSinkHelperCount - 1
                        Dim aEventSinkHelper As _ISpeechRecoContextEvents_SinkHelper
                        aEventSinkHelper = CType(m_aEventSinkHelpers.Item(iEventSinkHelper),  _
                            _ISpeechRecoContextEvents_SinkHelper)

                        If (Not (aEventSinkHelper.m_RequestUIDelegate) Is Nothing) AndAlso  _
                            aEventSinkHelper.m_RequestUIDelegate.Equals(handler) Then
                            m_aEventSinkHelpers.RemoveAt(iEventSinkHelper)

                            m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie)

                            If (dwEventSinkHelperCount = 1) Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Exit For

                        End If
                    Next
                End If

            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub add_RecognizerStateChange(ByVal handler As _ISpeechRecoContextEvents_RecognizerStateChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                If (m_ConnectionPoint Is Nothing) Then
                    Init()
                End If

                Dim aEventSinkHelper As New _ISpeechRecoContextEvents_SinkHelper()
                Dim dwCookie As Integer
                m_ConnectionPoint.Advise(aEventSinkHelper, dwCookie)
                aEventSinkHelper.m_dwCookie = dwCookie
                aEventSinkHelper.m_RecognizerStateChangeDelegate = handler
                m_aEventSinkHelpers.Add(aEventSinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub remove_RecognizerStateChange(ByVal handler As _ISpeechRecoContextEvents_RecognizerStateChangeEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                If (Not (m_aEventSinkHelpers) Is Nothing) Then
                    ' The count is read under the lock, so no add or remove for any event can
                    ' change it while the scan runs.
                    Dim dwEventSinkHelperCount As Integer = m_aEventSinkHelpers.Count

                    Dim iEventSinkHelper As Integer
                    For iEventSinkHelper = 0 To dwEventSinkHelperCount - 1
                        Dim aEventSinkHelper As _ISpeechRecoContextEvents_SinkHelper
                        aEventSinkHelper = CType(m_aEventSinkHelpers.Item(iEventSinkHelper),  _
                            _ISpeechRecoContextEvents_SinkHelper)

                        If (Not (aEventSinkHelper.m_RecognizerStateChangeDelegate) Is Nothing) AndAlso  _
                            aEventSinkHelper.m_RecognizerStateChangeDelegate.Equals(handler) Then
                            m_aEventSinkHelpers.RemoveAt(iEventSinkHelper)

                            m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie)

                            If (dwEventSinkHelperCount = 1) Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Exit For

                        End If
                    Next
                End If

            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub add_Adaptation(ByVal handler As _ISpeechRecoContextEvents_AdaptationEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                If (m_ConnectionPoint Is Nothing) Then
                    Init()
                End If

                Dim aEventSinkHelper As New _ISpeechRecoContextEvents_SinkHelper()
                Dim dwCookie As Integer
                m_ConnectionPoint.Advise(aEventSinkHelper, dwCookie)
                aEventSinkHelper.m_dwCookie = dwCookie
                aEventSinkHelper.m_AdaptationDelegate = handler
                m_aEventSinkHelpers.Add(aEventSinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub remove_Adaptation(ByVal handler As _ISpeechRecoContextEvents_AdaptationEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                If (Not (m_aEventSinkHelpers) Is Nothing) Then
                    Dim dwEventSinkHelperCount As Integer = m_aEventSinkHelpers.Count

                    Dim iEventSinkHelper As Integer
                    For iEventSinkHelper = 0 To dwEventSinkHelperCount - 1
                        Dim aEventSinkHelper As _ISpeechRecoContextEvents_SinkHelper
                        aEventSinkHelper = CType(m_aEventSinkHelpers.Item(iEventSinkHelper),  _
                            _ISpeechRecoContextEvents_SinkHelper)

                        If (Not (aEventSinkHelper.m_AdaptationDelegate) Is Nothing) AndAlso  _
                            aEventSinkHelper.m_AdaptationDelegate.Equals(handler) Then
                            m_aEventSinkHelpers.RemoveAt(iEventSinkHelper)

                            m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie)

                            ' Example: for the list [Adaptation A, AudioLevel B, Adaptation A],
                            ' the first remove of A reads 3 and takes position 0. The second reads
                            ' 2 and takes the remaining A, now at position 1. B keeps the point
                            ' open.
                            If (dwEventSinkHelperCount = 1) Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Exit For

                        End If
                    Next
                End If

            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub add_RecognitionForOtherContext(ByVal handler As _ISpeechRecoContextEvents_RecognitionForOtherContextEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                If (m_ConnectionPoint Is Nothing) Then
                    Init()
                End If

                Dim aEventSinkHelper As New _ISpeechRecoContextEvents_SinkHelper()
                Dim dwCookie As Integer
                m_ConnectionPoint.Advise(aEventSinkHelper, dwCookie)
                aEventSinkHelper.m_dwCookie = dwCookie
                aEventSinkHelper.m_RecognitionForOtherContextDelegate = handler
                m_aEventSinkHelpers.Add(aEventSinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub remove_RecognitionForOtherContext(ByVal handler As _ISpeechRecoContextEvents_RecognitionForOtherContextEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                If (Not (m_aEventSinkHelpers) Is Nothing) Then
                    Dim dwEventSinkHelperCount As Integer = m_aEventSinkHelpers.Count

                    Dim iEventSinkHelper As Integer
                    For iEventSinkHelper = 0 To dwEventSinkHelperCount - 1
                        Dim aEventSinkHelper As _ISpeechRecoContextEvents_SinkHelper
                        aEventSinkHelper = CType(m_aEventSinkHelpers.Item(iEventSinkHelper),  _
                            _ISpeechRecoContextEvents_SinkHelper)

                        ' Adding a handler under this event and under Recognition creates helpers
                        ' with different fields set. Removing one leaves the other connected.
                        If (Not (aEventSinkHelper.m_RecognitionForOtherContextDelegate) Is Nothing) AndAlso  _
                            aEventSinkHelper.m_RecognitionForOtherContextDelegate.Equals(handler) Then
                            m_aEventSinkHelpers.RemoveAt(iEventSinkHelper)

                            m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie)

                            If (dwEventSinkHelperCount = 1) Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Exit For

                        End If
                    Next
                End If

            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub add_AudioLevel(ByVal handler As _ISpeechRecoContextEvents_AudioLevelEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                If (m_ConnectionPoint Is Nothing) Then
                    Init()
                End If

                Dim aEventSinkHelper As New _ISpeechRecoContextEvents_SinkHelper()
                Dim dwCookie As Integer
                ' Repeated add and remove cycles each get a fresh cookie. The helper made here
                ' keeps only the cookie from its own Advise.
                m_ConnectionPoint.Advise(aEventSinkHelper, dwCookie)
                aEventSinkHelper.m_dwCookie = dwCookie
                aEventSinkHelper.m_AudioLevelDelegate = handler
                m_aEventSinkHelpers.Add(aEventSinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub remove_AudioLevel(ByVal handler As _ISpeechRecoContextEvents_AudioLevelEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                If (Not (m_aEventSinkHelpers) Is Nothing) Then
                    Dim dwEventSinkHelperCount As Integer = m_aEventSinkHelpers.Count

                    Dim iEventSinkHelper As Integer
                    For iEventSinkHelper = 0 To dwEventSinkHelperCount - 1
                        Dim aEventSinkHelper As _ISpeechRecoContextEvents_SinkHelper
                        aEventSinkHelper = CType(m_aEventSinkHelpers.Item(iEventSinkHelper),  _
                            _ISpeechRecoContextEvents_SinkHelper)

                        If (Not (aEventSinkHelper.m_AudioLevelDelegate) Is Nothing) AndAlso  _
                            aEventSinkHelper.m_AudioLevelDelegate.Equals(handler) Then
                            m_aEventSinkHelpers.RemoveAt(iEventSinkHelper)

                            m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie)

                            If (dwEventSinkHelperCount = 1) Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Exit For

                        End If
                    Next
                End If

            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub add_EnginePrivate(ByVal handler As _ISpeechRecoContextEvents_EnginePrivateEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                If (m_ConnectionPoint Is Nothing) Then
                    Init()
                End If

                Dim aEventSinkHelper As New _ISpeechRecoContextEvents_SinkHelper()
                Dim dwCookie As Integer
                m_ConnectionPoint.Advise(aEventSinkHelper, dwCookie)
                aEventSinkHelper.m_dwCookie = dwCookie
                aEventSinkHelper.m_EnginePrivateDelegate = handler
                m_aEventSinkHelpers.Add(aEventSinkHelper)
            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Sub remove_EnginePrivate(ByVal handler As _ISpeechRecoContextEvents_EnginePrivateEventHandler)
            System.Threading.Monitor.Enter(Me)
            Try

                ' The list is Nothing here only if no add has run yet or the last helper for any
                ' event was removed.
                If (Not (m_aEventSinkHelpers) Is Nothing) Then
                    Dim dwEventSinkHelperCount As Integer = m_aEventSinkHelpers.Count

                    Dim iEventSinkHelper As Integer
                    ' Example: for the list [EnginePrivate A], the count is 1 and index 0 matches,
                    ' so this one call closes the whole subscription.
                    For iEventSinkHelper = 0 To dwEventSinkHelperCount - 1
                        Dim aEventSinkHelper As _ISpeechRecoContextEvents_SinkHelper
                        aEventSinkHelper = CType(m_aEventSinkHelpers.Item(iEventSinkHelper),  _
                            _ISpeechRecoContextEvents_SinkHelper)

                        If (Not (aEventSinkHelper.m_EnginePrivateDelegate) Is Nothing) AndAlso  _
                            aEventSinkHelper.m_EnginePrivateDelegate.Equals(handler) Then
                            m_aEventSinkHelpers.RemoveAt(iEventSinkHelper)

                            m_ConnectionPoint.Unadvise(aEventSinkHelper.m_dwCookie)

                            ' The count still spans helpers for all events, so the release happens
                            ' only when this helper was the only one left.
                            If (dwEventSinkHelperCount = 1) Then
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint)
                                m_ConnectionPoint = Nothing
                                m_aEventSinkHelpers = Nothing
                            End If
                            Exit For

                        End If
                    Next
                End If

            Finally
                System.Threading.Monitor.Exit(Me)
            End Try
        End Sub


        ''' <summary>
        ''' Keeps only the container; no COM call is made until the first add.
        ''' </summary>
        Public Sub New(ByVal aContainer As Object)
            MyBase.New()

            ' CType queries for IConnectionPointContainer and throws InvalidCastException if the
            ' object lacks it. Nothing passes through here and fails only at the first add.
            m_ConnectionPointContainer = CType(aContainer, System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)

        End Sub

        ''' <summary>
        ''' Dispose neither takes the lock nor changes m_ConnectionPoint or m_aEventSinkHelpers.
        ''' Those fields are changed only by Init and the remove methods.
        ''' </summary>
        <System.Runtime.InteropServices.ComVisible(True)> _
        Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
            ' Finalize runs here on the thread that called Dispose, not on the finalizer thread.
            Me.Finalize()
            ' Takes this instance off the finalization queue once Dispose has run.
            System.GC.SuppressFinalize(Me)
        End Sub

    End Class

End Namespace
