' Stand-in for the SAPI speech engine of Windows (sapi.dll, the COM classes SpVoice and
' SpFileStream), which does not exist under Mono: creating the COM objects fails in ole32.dll.
' The CoClass attributes on the SpVoice and SpFileStream interfaces (SpeechLib) name the classes
' below, so New SpVoice and New SpFileStream build them, and they hand the speech to Debian's
' espeak-ng program. Only the members Edit_Sky calls do real work; the rest of what the
' interfaces force throws NotSupportedException, and no events are raised.

Namespace SpeechLib

''' <summary>
''' The voice. Speak is synchronous: it runs espeak-ng and returns when the process has ended.
''' With no output stream set, espeak-ng plays the text on the sound device; if that fails (no
''' device) the call still returns quietly. With an EspeakFileStream set, the audio is appended
''' to that stream's WAV file in the stream's format.
''' </summary>
Public Class EspeakVoice
    Implements SpVoice

    Private m_voice As SpObjectToken
    Private m_outputStream As ISpeechBaseStream
    Private m_allowFormatChanges As Boolean = True
    Private m_streamNumber As Integer
    ''' <summary>The espeak-ng process of the Speak call in progress, so a purge can kill it.</summary>
    Private m_running As Process
    ''' <summary>Set when a purge killed m_running; that Speak then returns without writing.</summary>
    Private m_purged As Boolean
    Private ReadOnly m_lock As New Object

    Public Event StartStream As _ISpeechVoiceEvents_StartStreamEventHandler Implements _ISpeechVoiceEvents_Event.StartStream
    Public Event EndStream As _ISpeechVoiceEvents_EndStreamEventHandler Implements _ISpeechVoiceEvents_Event.EndStream
    Public Event VoiceChange As _ISpeechVoiceEvents_VoiceChangeEventHandler Implements _ISpeechVoiceEvents_Event.VoiceChange
    Public Event Bookmark As _ISpeechVoiceEvents_BookmarkEventHandler Implements _ISpeechVoiceEvents_Event.Bookmark
    Public Event Word As _ISpeechVoiceEvents_WordEventHandler Implements _ISpeechVoiceEvents_Event.Word
    Public Event Sentence As _ISpeechVoiceEvents_SentenceEventHandler Implements _ISpeechVoiceEvents_Event.Sentence
    Public Event Phoneme As _ISpeechVoiceEvents_PhonemeEventHandler Implements _ISpeechVoiceEvents_Event.Phoneme
    Public Event Viseme As _ISpeechVoiceEvents_VisemeEventHandler Implements _ISpeechVoiceEvents_Event.Viseme
    Public Event AudioLevel As _ISpeechVoiceEvents_AudioLevelEventHandler Implements _ISpeechVoiceEvents_Event.AudioLevel
    Public Event EnginePrivate As _ISpeechVoiceEvents_EnginePrivateEventHandler Implements _ISpeechVoiceEvents_Event.EnginePrivate

    ''' <summary>Nothing until set: espeak-ng then uses its own default voice.</summary>
    Public Property Voice() As SpObjectToken Implements ISpeechVoice.Voice
        Get
            Return m_voice
        End Get
        Set(ByVal value As SpObjectToken)
            m_voice = value
        End Set
    End Property

    ''' <summary>Nothing means the sound device, as on a fresh SAPI voice with no stream set.</summary>
    Public Property AudioOutputStream() As ISpeechBaseStream Implements ISpeechVoice.AudioOutputStream
        Get
            Return m_outputStream
        End Get
        Set(ByVal value As ISpeechBaseStream)
            m_outputStream = value
        End Set
    End Property

    ''' <summary>Kept only to be read back: espeak-ng's output is converted to the stream's format anyway.</summary>
    Public Property AllowAudioOutputFormatChangesOnNextSet() As Boolean Implements ISpeechVoice.AllowAudioOutputFormatChangesOnNextSet
        Get
            Return m_allowFormatChanges
        End Get
        Set(ByVal value As Boolean)
            m_allowFormatChanges = value
        End Set
    End Property

    ''' <summary>
    ''' Speaks Text and returns its stream number. SVSFPurgeBeforeSpeak first kills a Speak running
    ''' on another thread, which then returns early; with Nothing or empty Text that is all it does.
    ''' Other flags are ignored.
    ''' </summary>
    Public Function Speak(ByVal Text As String, Optional ByVal Flags As SpeechVoiceSpeakFlags = SpeechVoiceSpeakFlags.SVSFDefault) As Integer Implements ISpeechVoice.Speak
        If (Flags And SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak) <> 0 Then
            SyncLock m_lock
                Try
                    If m_running IsNot Nothing Then m_purged = True : m_running.Kill()
                Catch ex As Exception
                    ' Already ended.
                End Try
            End SyncLock
        End If
        If String.IsNullOrEmpty(Text) Then Return 0
        m_streamNumber += 1
        Dim token As EspeakVoiceToken = TryCast(m_voice, EspeakVoiceToken)
        Dim args As String = If(token Is Nothing, "", "-v """ & token.FileName & """ ")
        Dim fileStream As EspeakFileStream = TryCast(m_outputStream, EspeakFileStream)
        If fileStream IsNot Nothing Then
            Dim wavPath As String = System.IO.Path.GetTempFileName()
            Try
                If RunEspeak(args & "-w """ & wavPath & """", Text) = 0 Then
                    fileStream.AppendWav(System.IO.File.ReadAllBytes(wavPath))
                ElseIf Not m_purged Then
                    Throw New System.IO.IOException("espeak-ng could not synthesize the text.")
                End If
            Finally
                System.IO.File.Delete(wavPath)
            End Try
        ElseIf m_outputStream IsNot Nothing Then
            Throw New NotSupportedException("The espeak-ng stand-in can only speak to the sound device or to an SpFileStream.")
        Else
            Try
                RunEspeak(args, Text)
            Catch ex As Exception
                ' No espeak-ng or no sound device: the text is simply not heard.
            End Try
        End If
        Return m_streamNumber
    End Function

    ''' <summary>Runs espeak-ng with Text on standard input (UTF-8) and returns its exit code.</summary>
    Private Function RunEspeak(ByVal args As String, ByVal Text As String) As Integer
        Dim info As New ProcessStartInfo("espeak-ng", args & " --stdin")
        info.UseShellExecute = False
        info.RedirectStandardInput = True
        info.RedirectStandardError = True
        info.CreateNoWindow = True
        Dim p As Process = Process.Start(info)
        SyncLock m_lock
            m_running = p
            m_purged = False
        End SyncLock
        Try
            p.BeginErrorReadLine()
            Dim bytes As Byte() = New System.Text.UTF8Encoding(False).GetBytes(Text)
            Try
                p.StandardInput.BaseStream.Write(bytes, 0, bytes.Length)
                p.StandardInput.Close()
            Catch ex As System.IO.IOException
                ' The process was killed by a purge while reading.
            End Try
            p.WaitForExit()
            Return p.ExitCode
        Finally
            SyncLock m_lock
                m_running = Nothing
            End SyncLock
            p.Dispose()
        End Try
    End Function

    ''' <summary>Nothing to resume: Pause is not supported and Speak never leaves speech pending.</summary>
    Public Sub [Resume]() Implements ISpeechVoice.[Resume]
    End Sub

    ''' <summary>Speak is synchronous, so everything is already done.</summary>
    Public Function WaitUntilDone(ByVal msTimeout As Integer) As Boolean Implements ISpeechVoice.WaitUntilDone
        Return True
    End Function

    ''' <summary>The voices of espeak-ng --voices.</summary>
    Public Function GetVoices(Optional ByVal RequiredAttributes As String = "", Optional ByVal OptionalAttributes As String = "") As ISpeechObjectTokens Implements ISpeechVoice.GetVoices
        Return EspeakVoiceToken.AllVoices()
    End Function

    Public ReadOnly Property Status() As ISpeechVoiceStatus Implements ISpeechVoice.Status
        Get
            Throw New NotSupportedException()
        End Get
    End Property

    Public Property AudioOutput() As SpObjectToken Implements ISpeechVoice.AudioOutput
        Get
            Throw New NotSupportedException()
        End Get
        Set(ByVal value As SpObjectToken)
            Throw New NotSupportedException()
        End Set
    End Property

    Public Property Rate() As Integer Implements ISpeechVoice.Rate
        Get
            Throw New NotSupportedException()
        End Get
        Set(ByVal value As Integer)
            Throw New NotSupportedException()
        End Set
    End Property

    Public Property Volume() As Integer Implements ISpeechVoice.Volume
        Get
            Throw New NotSupportedException()
        End Get
        Set(ByVal value As Integer)
            Throw New NotSupportedException()
        End Set
    End Property

    Public Property EventInterests() As SpeechVoiceEvents Implements ISpeechVoice.EventInterests
        Get
            Throw New NotSupportedException()
        End Get
        Set(ByVal value As SpeechVoiceEvents)
            Throw New NotSupportedException()
        End Set
    End Property

    Public Property Priority() As SpeechVoicePriority Implements ISpeechVoice.Priority
        Get
            Throw New NotSupportedException()
        End Get
        Set(ByVal value As SpeechVoicePriority)
            Throw New NotSupportedException()
        End Set
    End Property

    Public Property AlertBoundary() As SpeechVoiceEvents Implements ISpeechVoice.AlertBoundary
        Get
            Throw New NotSupportedException()
        End Get
        Set(ByVal value As SpeechVoiceEvents)
            Throw New NotSupportedException()
        End Set
    End Property

    Public Property SynchronousSpeakTimeout() As Integer Implements ISpeechVoice.SynchronousSpeakTimeout
        Get
            Throw New NotSupportedException()
        End Get
        Set(ByVal value As Integer)
            Throw New NotSupportedException()
        End Set
    End Property

    Public Function SpeakStream(ByVal Stream As ISpeechBaseStream, Optional ByVal Flags As SpeechVoiceSpeakFlags = SpeechVoiceSpeakFlags.SVSFDefault) As Integer Implements ISpeechVoice.SpeakStream
        Throw New NotSupportedException()
    End Function

    Public Sub Pause() Implements ISpeechVoice.Pause
        Throw New NotSupportedException()
    End Sub

    Public Function Skip(ByVal Type As String, ByVal NumItems As Integer) As Integer Implements ISpeechVoice.Skip
        Throw New NotSupportedException()
    End Function

    Public Function GetAudioOutputs(Optional ByVal RequiredAttributes As String = "", Optional ByVal OptionalAttributes As String = "") As ISpeechObjectTokens Implements ISpeechVoice.GetAudioOutputs
        Throw New NotSupportedException()
    End Function

    Public Function SpeakCompleteEvent() As Integer Implements ISpeechVoice.SpeakCompleteEvent
        Throw New NotSupportedException()
    End Function

    Public Function IsUISupported(ByVal TypeOfUI As String, Optional ByRef ExtraData As Object = "") As Boolean Implements ISpeechVoice.IsUISupported
        Throw New NotSupportedException()
    End Function

    Public Sub DisplayUI(ByVal hWndParent As Integer, ByVal Title As String, ByVal TypeOfUI As String, Optional ByRef ExtraData As Object = "") Implements ISpeechVoice.DisplayUI
        Throw New NotSupportedException()
    End Sub
End Class

''' <summary>
''' One espeak-ng voice. FileName (the File column of espeak-ng --voices, e.g. "sit/cmn") is what
''' -v takes; GetDescription gives the VoiceName column with underscores as spaces.
''' </summary>
Public Class EspeakVoiceToken
    Implements SpObjectToken

    Public ReadOnly FileName As String
    Private ReadOnly m_description As String
    Private Shared s_voices As EspeakVoiceTokens

    Public Sub New(ByVal fileName As String, ByVal description As String)
        Me.FileName = fileName
        m_description = description
    End Sub

    Public Function GetDescription(Optional ByVal Locale As Integer = 0) As String Implements ISpeechObjectToken.GetDescription
        Return m_description
    End Function

    ''' <summary>
    ''' Reads the voice list once. Voices of the user's language come first, since callers such as
    ''' Edit_Sky start on the first voice. If espeak-ng cannot be run, one default voice remains.
    ''' </summary>
    Public Shared Function AllVoices() As EspeakVoiceTokens
        If s_voices IsNot Nothing Then Return s_voices
        Dim list As New List(Of EspeakVoiceToken)
        Dim lang As String = Globalization.CultureInfo.CurrentUICulture.TwoLetterISOLanguageName
        Try
            Dim info As New ProcessStartInfo("espeak-ng", "--voices")
            info.UseShellExecute = False
            info.RedirectStandardOutput = True
            info.CreateNoWindow = True
            Dim own As New List(Of EspeakVoiceToken)
            Using p As Process = Process.Start(info)
                Dim lines As String() = p.StandardOutput.ReadToEnd().Split(ControlChars.Lf)
                p.WaitForExit()
                ' Columns: Pty Language Age/Gender VoiceName File Other-Languages; the header line
                ' is skipped.
                For i As Integer = 1 To lines.Length - 1
                    Dim f As String() = lines(i).Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                    If f.Length < 5 Then Continue For
                    Dim token As New EspeakVoiceToken(f(4), f(3).Replace("_"c, " "c))
                    If f(1) = lang OrElse f(1).StartsWith(lang & "-") OrElse lines(i).Contains("(" & lang & " ") Then own.Add(token) Else list.Add(token)
                Next
            End Using
            list.InsertRange(0, own)
        Catch ex As Exception
            ' espeak-ng is missing: keep the default voice below.
        End Try
        If list.Count = 0 Then list.Add(New EspeakVoiceToken("en", "eSpeak NG default"))
        s_voices = New EspeakVoiceTokens(list)
        Return s_voices
    End Function
End Class

Public Class EspeakVoiceTokens
    Implements ISpeechObjectTokens

    Private ReadOnly m_tokens As List(Of EspeakVoiceToken)

    Public Sub New(ByVal tokens As List(Of EspeakVoiceToken))
        m_tokens = tokens
    End Sub

    Public ReadOnly Property Count() As Integer Implements ISpeechObjectTokens.Count
        Get
            Return m_tokens.Count
        End Get
    End Property

    Public Function Item(ByVal Index As Integer) As ISpeechObjectToken Implements ISpeechObjectTokens.Item
        Return m_tokens(Index)
    End Function

    Public Function GetEnumerator() As IEnumerator Implements ISpeechObjectTokens.GetEnumerator, IEnumerable.GetEnumerator
        Return m_tokens.GetEnumerator()
    End Function
End Class

''' <summary>The format object of a stream; Type is one of the SpeechAudioFormatType values.</summary>
Public Class EspeakAudioFormat
    Implements SpAudioFormat

    Private m_type As SpeechAudioFormatType = SpeechAudioFormatType.SAFT22kHz16BitMono

    Public Property [Type]() As SpeechAudioFormatType Implements ISpeechAudioFormat.Type
        Get
            Return m_type
        End Get
        Set(ByVal value As SpeechAudioFormatType)
            m_type = value
        End Set
    End Property
End Class

''' <summary>
''' A WAV file written by the voice. Open(..., SSFMCreateForWrite) creates it with the format set
''' on Format beforehand, each Speak appends PCM in that format, and Close writes the sizes into
''' the RIFF header.
''' </summary>
Public Class EspeakFileStream
    Implements SpFileStream

    Private m_format As SpAudioFormat = New EspeakAudioFormat()
    Private m_file As System.IO.FileStream
    Private m_rate As Integer, m_bits As Integer, m_channels As Integer

    Public Property Format() As SpAudioFormat Implements ISpeechBaseStream.Format
        Get
            Return m_format
        End Get
        Set(ByVal value As SpAudioFormat)
            m_format = value
        End Set
    End Property

    ''' <summary>
    ''' Only writing is supported. The PCM types 4 to 39 follow 4 + 4 × rate index + (16-bit ? 2 : 0)
    ''' + (stereo ? 1 : 0) over the rates below; any other type writes espeak-ng's own 22050 Hz
    ''' 16-bit mono.
    ''' </summary>
    Public Sub Open(ByVal FileName As String, Optional ByVal FileMode As SpeechStreamFileMode = SpeechStreamFileMode.SSFMOpenForRead, Optional ByVal DoEvents As Boolean = False) Implements ISpeechFileStream.Open
        If FileMode <> SpeechStreamFileMode.SSFMCreateForWrite AndAlso FileMode <> SpeechStreamFileMode.SSFMCreate Then Throw New NotSupportedException("The espeak-ng stand-in only writes WAV files.")
        Dim rates As Integer() = {8000, 11025, 12000, 16000, 22050, 24000, 32000, 44100, 48000}
        Dim t As Integer = m_format.Type
        If t >= 4 AndAlso t <= 39 Then
            m_rate = rates((t - 4) \ 4)
            m_bits = If(((t - 4) And 2) <> 0, 16, 8)
            m_channels = If(((t - 4) And 1) <> 0, 2, 1)
        Else
            m_rate = 22050 : m_bits = 16 : m_channels = 1
        End If
        m_file = New System.IO.FileStream(FileName, System.IO.FileMode.Create, System.IO.FileAccess.Write)
        WriteHeader(0)
    End Sub

    Public Sub Close() Implements ISpeechFileStream.Close
        If m_file Is Nothing Then Return
        WriteHeader(CInt(m_file.Length) - 44)
        m_file.Dispose()
        m_file = Nothing
    End Sub

    Private Sub WriteHeader(ByVal dataBytes As Integer)
        Dim w As New System.IO.BinaryWriter(m_file)
        Dim blockAlign As Integer = m_channels * m_bits \ 8
        m_file.Position = 0
        w.Write(System.Text.Encoding.ASCII.GetBytes("RIFF")) : w.Write(36 + dataBytes)
        w.Write(System.Text.Encoding.ASCII.GetBytes("WAVEfmt ")) : w.Write(16)
        w.Write(CShort(1)) : w.Write(CShort(m_channels)) : w.Write(m_rate) : w.Write(m_rate * blockAlign)
        w.Write(CShort(blockAlign)) : w.Write(CShort(m_bits))
        w.Write(System.Text.Encoding.ASCII.GetBytes("data")) : w.Write(dataBytes)
        w.Flush()
        m_file.Seek(0, System.IO.SeekOrigin.End)
    End Sub

    ''' <summary>
    ''' Converts a 16-bit PCM WAV from espeak-ng (first channel taken) to this file's format:
    ''' linear resampling, 8-bit as unsigned with 128 as silence, stereo by duplicating the sample.
    ''' </summary>
    Friend Sub AppendWav(ByVal wav As Byte())
        If m_file Is Nothing Then Throw New System.IO.IOException("The SpFileStream is not open.")
        Dim srcRate As Integer = 22050, srcChannels As Integer = 1, pos As Integer = 12
        Dim samples As Short() = New Short() {}
        While pos + 8 <= wav.Length
            Dim id As String = System.Text.Encoding.ASCII.GetString(wav, pos, 4)
            Dim size As Integer = Math.Min(BitConverter.ToInt32(wav, pos + 4), wav.Length - pos - 8)
            If id = "fmt " Then
                srcChannels = BitConverter.ToInt16(wav, pos + 10)
                srcRate = BitConverter.ToInt32(wav, pos + 12)
            ElseIf id = "data" Then
                ReDim samples(size \ (2 * srcChannels) - 1)
                For i As Integer = 0 To samples.Length - 1
                    samples(i) = BitConverter.ToInt16(wav, pos + 8 + i * 2 * srcChannels)
                Next
            End If
            pos += 8 + size + (size And 1)
        End While
        If samples.Length = 0 Then Return
        Dim count As Integer = CInt(CLng(samples.Length) * m_rate \ srcRate)
        Dim output As New System.IO.MemoryStream(count * m_channels * m_bits \ 8)
        For i As Integer = 0 To count - 1
            Dim x As Double = i * CDbl(srcRate) / m_rate
            Dim j As Integer = CInt(Math.Floor(x))
            Dim nextSample As Integer = If(j + 1 < samples.Length, samples(j + 1), samples(j))
            Dim s As Integer = CInt(samples(j) + (nextSample - samples(j)) * (x - j))
            For c As Integer = 1 To m_channels
                If m_bits = 16 Then
                    output.WriteByte(CByte(s And &HFF)) : output.WriteByte(CByte((s >> 8) And &HFF))
                Else
                    output.WriteByte(CByte((s >> 8) + 128))
                End If
            Next
        Next
        output.WriteTo(m_file)
    End Sub
End Class

End Namespace
