' Stand-in for Windows' System.Speech (see SpeechSynthesizer.vb): the voices espeak-ng lists,
' and the types the synthesizer's members and events hand out.
Imports System.Collections.ObjectModel
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports System.Speech.AudioFormat

Namespace Synthesis

    Public Enum SynthesizerState
        Ready
        Speaking
        Paused
    End Enum

    Public Enum VoiceGender
        NotSet
        Male
        Female
        Neutral
    End Enum

    Public Enum VoiceAge
        NotSet
        Child
        Teen
        Adult
        Senior
    End Enum

    Public Class InstalledVoice
        Public ReadOnly Property VoiceInfo As VoiceInfo

        Friend Sub New(info As VoiceInfo)
            VoiceInfo = info
        End Sub

        ' The voices that espeak-ng --voices lists, its default English one (file gmw/en) first.
        Friend Shared Function ReadAll() As ReadOnlyCollection(Of InstalledVoice)
            ' "eSpeak NG text-to-speech: 1.51  Data at: ..."
            Dim product As Match = Regex.Match(Espeak("--version"), "^(.*) text-to-speech: (\S+)")
            Dim voices As New List(Of InstalledVoice)
            ' Columns: Pty, Language, Age/Gender, VoiceName, File, Other Languages.
            For Each line As String In Espeak("--voices").Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries).Skip(1)
                Dim columns As String() = line.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                Dim info As New VoiceInfo(columns(3).Replace("_"c, " "c), columns(1), columns(2), columns(4), product.Groups(1).Value, product.Groups(2).Value)
                voices.Insert(If(columns(4).EndsWith("/en"), 0, voices.Count), New InstalledVoice(info))
            Next
            Return voices.AsReadOnly()
        End Function

        Private Shared Function Espeak(args As String) As String
            Dim info As New ProcessStartInfo("espeak-ng", args) With {.UseShellExecute = False, .RedirectStandardOutput = True}
            Using p As Process = Process.Start(info)
                Return p.StandardOutput.ReadToEnd()
            End Using
        End Function
    End Class

    Public Class VoiceInfo
        Public ReadOnly Property Name As String
        Public ReadOnly Property Description As String
        Public ReadOnly Property Gender As VoiceGender
        Public ReadOnly Property Age As VoiceAge = VoiceAge.NotSet
        Public ReadOnly Property Culture As CultureInfo = CultureInfo.InvariantCulture
        Public ReadOnly Property AdditionalInfo As New Dictionary(Of String, String)
        Public ReadOnly Property SupportedAudioFormats As New ReadOnlyCollection(Of SpeechAudioFormatInfo)({New SpeechAudioFormatInfo(22050, 16, 1)})
        ' espeak-ng's voice file, which its -v option takes.
        Friend ReadOnly Property File As String

        Friend Sub New(name As String, language As String, ageGender As String, file As String, vendor As String, version As String)
            Me.Name = name
            Me.File = file
            Description = vendor & " " & name & " - " & language
            Dim parts As String() = ageGender.Split("/"c)
            Gender = If(parts(1) = "M", VoiceGender.Male, If(parts(1) = "F", VoiceGender.Female, VoiceGender.NotSet))
            Try
                Culture = New CultureInfo(language)
            Catch ex As ArgumentException
                ' A language Mono has no culture for keeps InvariantCulture.
            End Try
            AdditionalInfo.Add("Age", parts(0))
            AdditionalInfo.Add("Gender", Gender.ToString())
            AdditionalInfo.Add("Language", language)
            AdditionalInfo.Add("Name", name)
            AdditionalInfo.Add("Vendor", vendor)
            AdditionalInfo.Add("Version", version)
            AdditionalInfo.Add("AudioFormats", "22kHz16BitMono")
        End Sub
    End Class

    ''' <summary>
    ''' This carries no State or PreviousState in the stub, unlike System.Speech's
    ''' StateChangedEventArgs, so handlers have to read the synthesizer's State.
    ''' </summary>
    Public Class StateChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class SpeakStartedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' This is plain EventArgs in the stub, while System.Speech's SpeakCompletedEventArgs is an
    ''' AsyncCompletedEventArgs with Cancelled and Error.
    ''' </summary>
    Public Class SpeakCompletedEventArgs
        Inherits EventArgs
    End Class

    Public Class PhonemeReachedEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' The stub gives only the position and count, while System.Speech's SpeakProgressEventArgs
    ''' also has AudioPosition and Text.
    ''' </summary>
    Public Class SpeakProgressEventArgs
        Inherits EventArgs
        Public ReadOnly Property CharacterPosition As Integer
        Public ReadOnly Property CharacterCount As Integer

        Friend Sub New(position As Integer, count As Integer)
            CharacterPosition = position
            CharacterCount = count
        End Sub
    End Class

    Public Class BookmarkReachedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Bookmark As String

        Friend Sub New(bookmark As String)
            Me.Bookmark = bookmark
        End Sub
    End Class

    ''' <summary>
    ''' The stub gives only the viseme number, while System.Speech's VisemeReachedEventArgs also
    ''' gives Duration, NextViseme, Emphasis and AudioPosition.
    ''' </summary>
    Public Class VisemeReachedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Viseme As Integer

        Friend Sub New(viseme As Integer)
            Me.Viseme = viseme
        End Sub
    End Class

    Public Class VoiceChangeEventArgs
        Inherits EventArgs
        Public ReadOnly Property Voice As VoiceInfo

        Friend Sub New(voice As VoiceInfo)
            Me.Voice = voice
        End Sub
    End Class

End Namespace

Namespace AudioFormat

    Public Class SpeechAudioFormatInfo
        Public ReadOnly Property SamplesPerSecond As Integer
        Public ReadOnly Property BitsPerSample As Integer
        Public ReadOnly Property ChannelCount As Integer

        Friend Sub New(samplesPerSecond As Integer, bitsPerSample As Integer, channelCount As Integer)
            Me.SamplesPerSecond = samplesPerSecond
            Me.BitsPerSample = bitsPerSample
            Me.ChannelCount = channelCount
        End Sub

        Public ReadOnly Property BlockAlign As Integer
            Get
                Return ChannelCount * BitsPerSample \ 8
            End Get
        End Property

        Public ReadOnly Property AverageBytesPerSecond As Integer
            Get
                Return SamplesPerSecond * BlockAlign
            End Get
        End Property
    End Class

End Namespace
