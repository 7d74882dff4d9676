' Stand-in for Windows' System.Speech engine and sound device, which Mono lacks: the members of
' SpeechSynthesizer that QuasaZo's MainForm uses. The speech itself is handed on to espeak-ng;
' the word, viseme and bookmark events are worked out here from the text.
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Threading.Tasks

Namespace Synthesis

    Public Class SpeechSynthesizer
        Implements IDisposable

        Private Enum Output
            Device
            Wave
            Null
        End Enum

        ' SAPI viseme of each letter a to z, as its commonest sound.
        Private Shared ReadOnly VisemeOfLetter As Integer() = {1, 21, 20, 19, 4, 18, 20, 12, 6, 16, 20, 14, 21, 19, 8, 21, 20, 13, 15, 19, 7, 18, 7, 15, 6, 15}

        ' Events are raised on the thread that created the synthesizer, as the real class does.
        Private ReadOnly _context As SynchronizationContext = SynchronizationContext.Current
        Private ReadOnly _lock As New Object
        Private ReadOnly _voices As ReadOnlyCollection(Of InstalledVoice) = InstalledVoice.ReadAll()
        Private _voice As VoiceInfo = _voices(0).VoiceInfo
        Private _state As SynthesizerState = SynthesizerState.Ready
        Private _output As Output = Output.Device
        Private _wave As FileStream
        Private _queue As Task = Task.FromResult(0)
        Private _generation As Integer
        Private _running As Boolean
        Private _paused As Boolean
        Private _espeak As Process

        Public Event StateChanged As EventHandler(Of StateChangedEventArgs)
        Public Event SpeakStarted As EventHandler(Of SpeakStartedEventArgs)
        Public Event SpeakProgress As EventHandler(Of SpeakProgressEventArgs)
        Public Event SpeakCompleted As EventHandler(Of SpeakCompletedEventArgs)
        Public Event BookmarkReached As EventHandler(Of BookmarkReachedEventArgs)
        Public Event VisemeReached As EventHandler(Of VisemeReachedEventArgs)
        ''' <summary>
        ''' This stub never raises PhonemeReached, while System.Speech raises it for each phoneme it
        ''' speaks.
        ''' </summary>
        Public Event PhonemeReached As EventHandler(Of PhonemeReachedEventArgs)
        Public Event VoiceChange As EventHandler(Of VoiceChangeEventArgs)

        ' -10 to 10, and 0 to 100.
        Public Property Rate As Integer
        ''' <summary>
        ''' Neither Rate nor Volume checks its range in this stub, while System.Speech throws
        ''' ArgumentOutOfRangeException for a value outside it.
        ''' </summary>
        Public Property Volume As Integer = 100

        Public ReadOnly Property State As SynthesizerState
            Get
                Return _state
            End Get
        End Property

        Public ReadOnly Property Voice As VoiceInfo
            Get
                Return _voice
            End Get
        End Property

        Public Function GetInstalledVoices() As ReadOnlyCollection(Of InstalledVoice)
            Return _voices
        End Function

        Public Sub SelectVoice(name As String)
            Dim found As InstalledVoice = _voices.FirstOrDefault(Function(v) v.VoiceInfo.Name = name)
            If found Is Nothing Then
                Throw New ArgumentException("Cannot set voice. No matching voice is installed or the voice was disabled.", "name")
            End If
            ' Raised at once: a queued one would undo a later change of voice.
            If found.VoiceInfo IsNot _voice Then
                _voice = found.VoiceInfo
                RaiseEvent VoiceChange(Me, New VoiceChangeEventArgs(_voice))
            End If
        End Sub

        Public Sub Speak(textToSpeak As String)
            Run(textToSpeak, False, _generation)
        End Sub

        ' Markup that is not well-formed is refused before anything is spoken.
        Public Sub SpeakSsml(textToSpeak As String)
            Try
                Xml.Linq.XDocument.Parse(textToSpeak)
            Catch ex As Xml.XmlException
                Throw New FormatException(ex.Message, ex)
            End Try
            Run(textToSpeak, True, _generation)
        End Sub

        ''' <summary>
        ''' Like SpeakSsmlAsync, this returns nothing in the stub, while System.Speech's SpeakAsync
        ''' returns the Prompt it queues, which SpeakAsyncCancel can take.
        ''' </summary>
        Public Sub SpeakAsync(textToSpeak As String)
            Enqueue(textToSpeak, False)
        End Sub

        Public Sub SpeakSsmlAsync(textToSpeak As String)
            Enqueue(textToSpeak, True)
        End Sub

        Public Sub Pause()
            SyncLock _lock
                If _running AndAlso Not _paused Then
                    _paused = True
                    Signal("STOP")
                    SetState(SynthesizerState.Paused)
                End If
            End SyncLock
        End Sub

        Public Sub [Resume]()
            SyncLock _lock
                If _paused Then
                    _paused = False
                    Signal("CONT")
                    Monitor.PulseAll(_lock)
                    SetState(SynthesizerState.Speaking)
                End If
            End SyncLock
        End Sub

        ' Ends the queued and current prompts, a paused one too.
        Public Sub SpeakAsyncCancelAll()
            SyncLock _lock
                _generation += 1
                _paused = False
                Monitor.PulseAll(_lock)
                If _espeak IsNot Nothing AndAlso Not _espeak.HasExited Then _espeak.Kill()
            End SyncLock
        End Sub

        Public Sub SetOutputToDefaultAudioDevice()
            SetOutput(Output.Device, Nothing)
        End Sub

        Public Sub SetOutputToWaveFile(path As String)
            SetOutput(Output.Wave, New FileStream(path, FileMode.Create))
        End Sub

        Public Sub SetOutputToNull()
            SetOutput(Output.Null, Nothing)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            SpeakAsyncCancelAll()
            SetOutputToNull()
        End Sub

        Private Sub SetOutput(output As Output, wave As FileStream)
            SyncLock _lock
                If _wave IsNot Nothing Then _wave.Close()
                _output = output
                _wave = wave
            End SyncLock
        End Sub

        Private Sub Enqueue(text As String, ssml As Boolean)
            SyncLock _lock
                Dim generation As Integer = _generation
                _queue = _queue.ContinueWith(Sub(t) Run(text, ssml, generation), TaskScheduler.Default)
            End SyncLock
        End Sub

        Private Sub Raise(handler As Action)
            If _context Is Nothing Then
                handler()
            Else
                _context.Post(Sub(o) handler(), Nothing)
            End If
        End Sub

        ' Speaking and Paused show at once; Ready only when its event is raised, after the events
        ' of the prompt, and while no other prompt runs.
        Private Sub SetState(state As SynthesizerState)
            If state <> SynthesizerState.Ready Then _state = state
            Raise(Sub()
                      If state = SynthesizerState.Ready AndAlso Not _running Then _state = state
                      RaiseEvent StateChanged(Me, New StateChangedEventArgs())
                  End Sub)
        End Sub

        Private Sub Signal(name As String)
            If _espeak IsNot Nothing AndAlso Not _espeak.HasExited Then
                ' espeak-ng may have ended since, and kill then says so: that is kept out of sight.
                Process.Start(New ProcessStartInfo("kill", "-" & name & " " & _espeak.Id) With {.UseShellExecute = False, .RedirectStandardError = True}).WaitForExit()
            End If
        End Sub

        ' Words per minute: espeak-ng's default 175, three times faster at 10 and slower at -10.
        Private Function Speed() As Integer
            Return CInt(175 * Math.Pow(3, Rate / 10))
        End Function

        Private Sub Run(text As String, ssml As Boolean, generation As Integer)
            Dim wave As FileStream
            Dim wavePath As String = Nothing
            Dim espeak As Process = Nothing
            Dim wordsPerMinute As Integer = Speed()
            Dim delay As Integer = 0
            SyncLock _lock
                If generation <> _generation Then Return
                _running = True
                Raise(Sub() RaiseEvent SpeakStarted(Me, New SpeakStartedEventArgs()))
                SetState(SynthesizerState.Speaking)
                wave = _wave
                If _output = Output.Wave Then wavePath = Path.GetTempFileName()
                If _output = Output.Device Then delay = 60000 \ wordsPerMinute
                If _output <> Output.Null Then
                    Dim args As String = String.Format("-v {0} -s {1} -a {2} --stdin", _voice.File, wordsPerMinute, Volume) &
                        If(ssml, " -m", "") & If(wavePath Is Nothing, "", " -w """ & wavePath & """")
                    ' With no sound card espeak-ng only prints ALSA errors, which are kept out of sight.
                    _espeak = Process.Start(New ProcessStartInfo("espeak-ng", args) With {
                        .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardError = True})
                    _espeak.BeginErrorReadLine()
                    espeak = _espeak
                End If
            End SyncLock
            If espeak IsNot Nothing Then
                Try
                    espeak.StandardInput.Write(text)
                    espeak.StandardInput.Close()
                Catch ex As IOException
                    ' SpeakAsyncCancelAll ended espeak-ng first.
                End Try
            End If

            ' Words, and in SSML the tags between them, which are skipped but for <mark name="x"/>.
            For Each m As Match In Regex.Matches(text, If(ssml, "<[^>]*>|[^\s<]+", "\S+"))
                SyncLock _lock
                    Do While _paused AndAlso generation = _generation
                        Monitor.Wait(_lock)
                    Loop
                    If generation <> _generation Then Exit For
                    If ssml AndAlso m.Value.StartsWith("<") Then
                        Dim mark As Match = Regex.Match(m.Value, "^<mark\s+name\s*=\s*[""']([^""']*)")
                        If mark.Success Then
                            Dim bookmark As New BookmarkReachedEventArgs(mark.Groups(1).Value)
                            Raise(Sub() RaiseEvent BookmarkReached(Me, bookmark))
                        End If
                        Continue For
                    End If
                    Dim progress As New SpeakProgressEventArgs(m.Index, m.Length)
                    Dim letter As Char = m.Value.ToLowerInvariant().FirstOrDefault(Function(c) c >= "a"c AndAlso c <= "z"c)
                    ' The stub raises one viseme per word, taken from its first letter, while
                    ' System.Speech raises VisemeReached for each phoneme.
                    Dim viseme As New VisemeReachedEventArgs(If(letter = Nothing, 0, VisemeOfLetter(AscW(letter) - AscW("a"c))))
                    Raise(Sub() RaiseEvent SpeakProgress(Me, progress))
                    Raise(Sub() RaiseEvent VisemeReached(Me, viseme))
                End SyncLock
                ' On the sound device the words keep pace with the speech.
                Thread.Sleep(delay)
            Next

            If espeak IsNot Nothing Then espeak.WaitForExit()
            SyncLock _lock
                If wavePath IsNot Nothing Then
                    If generation = _generation Then
                        Dim bytes As Byte() = File.ReadAllBytes(wavePath)
                        wave.Write(bytes, 0, bytes.Length)
                    End If
                    File.Delete(wavePath)
                End If
                _espeak = Nothing
                _running = False
                _paused = False
                Raise(Sub() RaiseEvent SpeakCompleted(Me, New SpeakCompletedEventArgs()))
                SetState(SynthesizerState.Ready)
            End SyncLock
        End Sub

    End Class

End Namespace
