Imports System.IO
Imports System.Speech.Synthesis
Imports Xunit

Public Class SpeakingTests

    ' A started form speaking twenty words asynchronously, its first word reached.
    Private Shared Function StartSpeakingLongText() As QuasaZo.MainForm
        Dim form As QuasaZo.MainForm = StartMainForm()
        form.TextBoxMain.Text = "one two three four five six seven eight nine ten eleven twelve thirteen fourteen fifteen sixteen seventeen eighteen nineteen twenty"
        form.ButtonSpeak.PerformClick()
        ' Waiting for a selection means the form has highlighted the first word, so callers act
        ' while the speech is under way.
        Pump(Function() form.TextBoxMain.SelectionLength > 0)
        Return form
    End Function

    <Fact>
    Sub SpeakHighlightsEachWordAndResetsAtTheEnd()
        Dim form As QuasaZo.MainForm = StartMainForm()
        ' This is kept to check afterwards that a viseme event replaced the picture.
        Dim picture As Object = form.VisemePicture.Image
        Dim sawWord, sawStop As Boolean
        form.TextBoxMain.Text = "one two three"

        form.ButtonSpeak.PerformClick()
        Pump(Function()
                 ' "two" starts at 4 and has three letters, so 7 is where it ends; the bar is
                 ' expected there while the word is selected.
                 sawWord = sawWord OrElse (form.TextBoxMain.SelectedText = "two" AndAlso form.ProgressBar.Value = 7)
                 ' The flags latch because the pump samples only every 10 ms and a state can pass
                 ' between samples. The loop ends once a word was seen and the synthesizer is back
                 ' at Ready.
                 sawStop = sawStop OrElse (form.ButtonStop.Enabled AndAlso form.ButtonPause.Enabled AndAlso Not form.ButtonSpeak.Enabled)
                 Return sawWord AndAlso Synth(form).State = SynthesizerState.Ready
             End Function)

        Assert.True(sawStop)
        Assert.NotSame(picture, form.VisemePicture.Image)
        ' At the end the highlight and bar are reset, Speak is enabled and Stop is disabled.
        Assert.Equal(0, form.TextBoxMain.SelectionLength)
        Assert.Equal(0, form.ProgressBar.Value)
        Assert.True(form.ButtonSpeak.Enabled)
        Assert.False(form.ButtonStop.Enabled)
        form.Close()
    End Sub

    <Fact>
    Sub PauseHoldsTheSpeechAndSpeakResumesIt()
        Dim form As QuasaZo.MainForm = StartSpeakingLongText()

        form.ButtonPause.PerformClick()
        Pump(Function() Synth(form).State = SynthesizerState.Paused)
        ' This is the word position at the moment of pausing. A second of pumping must not move
        ' it, because the synthesizer's word loop waits while paused.
        Dim held As Integer = form.TextBoxMain.SelectionStart
        Pump(1)
        Assert.Equal(held, form.TextBoxMain.SelectionStart)
        Assert.True(form.ButtonSpeak.Enabled)
        Assert.False(form.ButtonPause.Enabled)

        ' Speak on a paused synthesizer must resume it: the highlight has to move past the held
        ' word and the state must read Speaking.
        form.ButtonSpeak.PerformClick()
        Pump(Function() form.TextBoxMain.SelectionStart > held)
        Assert.Equal(SynthesizerState.Speaking, Synth(form).State)
        ' Stopping before closing leaves no speech running behind the closed form.
        form.ButtonStop.PerformClick()
        form.Close()
    End Sub

    <Fact>
    Sub StopEndsTheSpeech()
        Dim form As QuasaZo.MainForm = StartSpeakingLongText()

        form.ButtonStop.PerformClick()
        ' The limit is two seconds because cancelling must reach Ready quickly, not after the
        ' remaining words are spoken.
        Pump(Function() Synth(form).State = SynthesizerState.Ready, 2)

        Assert.True(form.ButtonSpeak.Enabled)
        Assert.False(form.ButtonStop.Enabled)
        ' A bar that still moves after Ready would mean progress events of the cancelled prompt
        ' kept arriving.
        Dim position As Integer = form.ProgressBar.Value
        Pump(1)
        Assert.Equal(position, form.ProgressBar.Value)
        form.Close()
    End Sub

    <Fact>
    Sub SpeakSynchronouslyDisablesTheControlsUntilDone()
        Using answers As New DialogAnswerer()
            Dim form As QuasaZo.MainForm = StartMainForm()
            Dim stopWhileSpeaking As New List(Of Boolean)
            ' For each word, this logs whether any of the three buttons was enabled at that
            ' moment.
            AddHandler Synth(form).SpeakProgress, Sub(s, e) stopWhileSpeaking.Add(form.ButtonStop.Enabled OrElse form.ButtonPause.Enabled OrElse form.ButtonSpeak.Enabled)
            form.TextBoxMain.Text = "one two three"
            form.CheckBoxSpeakSynchronously.Checked = True

            form.ButtonSpeak.PerformClick()

            ' Three words give three entries, all False, so the buttons stayed disabled during
            ' every word, and all three were logged by the time PerformClick returned.
            Assert.Equal({False, False, False}, stopWhileSpeaking)
            Assert.Equal(SynthesizerState.Ready, Synth(form).State)
            Assert.True(form.ButtonSpeak.Enabled)
            Assert.True(form.ButtonReset.Enabled)
            Assert.True(form.MenuMain.Enabled)
            Assert.True(form.CheckBoxSpeakSynchronously.Checked)

            ' Markup the synthesizer refuses: the error is shown and the controls come back.
            form.TextBoxMain.Text = "<speak>unclosed"
            form.CheckBoxTextIsSSML.Checked = True
            form.ButtonSpeak.PerformClick()

            Assert.Single(answers.Messages)
            Assert.True(form.ButtonSpeak.Enabled)
            Assert.True(form.ButtonReset.Enabled)
            form.Close()
        End Using
    End Sub

    <Fact>
    Sub SsmlBookmarksAreShown()
        Using answers As New DialogAnswerer()
            Dim form As QuasaZo.MainForm = StartMainForm()
            ' The mark sits between the two words. Its name comes back through BookmarkReached,
            ' which the form shows as a message.
            form.TextBoxMain.Text = "<speak version=""1.0"" xmlns=""http://www.w3.org/2001/10/synthesis"" xml:lang=""en-US"">Hello <mark name=""middle""/> world</speak>"
            form.CheckBoxTextIsSSML.Checked = True

            form.ButtonSpeak.PerformClick()
            ' Waiting for Speaking first keeps the next wait from ending at once on the Ready
            ' state from before the start.
            Pump(Function() Synth(form).State = SynthesizerState.Speaking)
            Pump(Function() Synth(form).State = SynthesizerState.Ready)

            Assert.Equal({"Bookmark Reached: middle"}, answers.Messages)
            form.Close()
        End Using
    End Sub

    <Fact>
    Sub AutoDetectSsmlFollowsTheText()
        Dim form As QuasaZo.MainForm = StartMainForm()
        form.TextBoxMain.Text = "<speak>Hi</speak>"
        ' Turning auto-detect on examines the text already in the box.
        form.CheckBoxAutoDetectSsml.Checked = True
        Assert.True(form.CheckBoxTextIsSSML.Checked)

        ' Auto-detect is turned off and on again, so the plain text is examined anew and the SSML
        ' box gets cleared.
        form.CheckBoxAutoDetectSsml.Checked = False
        form.TextBoxMain.Text = "Hi"
        form.CheckBoxAutoDetectSsml.Checked = True
        Assert.False(form.CheckBoxTextIsSSML.Checked)
        form.Close()
    End Sub

    <Fact>
    Sub RateAndVolumeRestoredAtLoadReachTheSynthesizer()
        ' The settings are reset, then two are stored, and keepSettings stops StartMainForm from
        ' resetting them again, so the form loads 5 and 40.
        ResetSettings()
        QuasaZo.My.MySettings.Default.Rate = 5
        QuasaZo.My.MySettings.Default.Volume = 40
        QuasaZo.My.MySettings.Default.Save()

        Dim form As QuasaZo.MainForm = StartMainForm(keepSettings:=True)

        Assert.Equal(5, Synth(form).Rate)
        Assert.Equal(40, Synth(form).Volume)
        ' Moving the track bar after load reaches the synthesizer too.
        form.TrackBarRate.Value = -3
        Assert.Equal(-3, Synth(form).Rate)
        form.Close()
    End Sub

    <Fact>
    Sub VisemeAndSpeakSynchronouslyExcludeEachOther()
        Dim form As QuasaZo.MainForm = StartMainForm()

        form.CheckBoxVisemeEnabled.Checked = False
        Assert.False(form.CheckBoxVisemeEnabled.Checked)
        ' A column width of 0 hides the viseme picture; it is 20 again once visemes are turned
        ' back on.
        Assert.Equal(0, form.TableLayoutPanel1.ColumnStyles(0).Width)

        form.CheckBoxSpeakSynchronously.Checked = True
        Assert.True(form.CheckBoxSpeakSynchronously.Checked)

        ' Turning either option on clears the other, in both directions.
        form.CheckBoxVisemeEnabled.Checked = True
        Assert.False(form.CheckBoxSpeakSynchronously.Checked)
        Assert.Equal(20, form.TableLayoutPanel1.ColumnStyles(0).Width)

        form.CheckBoxSpeakSynchronously.Checked = True
        Assert.False(form.CheckBoxVisemeEnabled.Checked)
        form.Close()
    End Sub

    <Fact>
    Sub ResetPutsTheDefaultsBack()
        Dim form As QuasaZo.MainForm = StartMainForm()
        ' This is the voice in use at start; Reset must bring back this one, whatever voice was
        ' picked.
        Dim voice As String = Synth(form).Voice.Name
        form.ComboBoxVoice.SelectedItem = "English (America)"
        form.TextBoxMain.Text = "Something else"
        form.TrackBarVolume.Value = 30
        form.TrackBarRate.Value = 4
        form.CheckBoxTextIsSSML.Checked = True
        form.CheckBoxAutoDetectSsml.Checked = True

        form.ButtonReset.PerformClick()
        Application.DoEvents()

        Assert.Equal(voice, Synth(form).Voice.Name)
        Assert.Equal(voice, form.ComboBoxVoice.SelectedItem)
        Assert.Equal("Enter text you wish spoken here.", form.TextBoxMain.Text)
        Assert.Equal(100, Synth(form).Volume)
        Assert.Equal(0, Synth(form).Rate)
        Assert.True(form.CheckBoxSpeakSynchronously.Checked)
        Assert.False(form.CheckBoxTextIsSSML.Checked)
        Assert.False(form.CheckBoxAutoDetectSsml.Checked)
        form.Close()
    End Sub

    <Fact>
    Sub SaveToWaveWritesAWaveFileAtTheChosenName()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Using answers As New DialogAnswerer()
            Dim form As QuasaZo.MainForm = StartMainForm()
            form.TextBoxMain.Text = "Hello world"
            ' Given talk.mp3, the form must save talk.wav.
            answers.FileNames.Enqueue(Path.Combine(folder, "talk.mp3"))

            form.ButtonSaveWave.PerformClick()

            Dim wave As Byte() = File.ReadAllBytes(Path.Combine(folder, "talk.wav"))
            ' A WAV file has RIFF at byte 0 and WAVE at byte 8, with the chunk size between. More
            ' than 10000 bytes means sound was written, not a bare header.
            Assert.Equal("RIFF", Text.Encoding.ASCII.GetString(wave, 0, 4))
            Assert.Equal("WAVE", Text.Encoding.ASCII.GetString(wave, 8, 4))
            Assert.True(wave.Length > 10000)
            Assert.StartsWith("WAV file was successfully written.", Assert.Single(answers.Messages))
            Assert.False(form.CheckBoxSpeakSynchronously.Checked)
            Assert.True(form.ButtonSpeak.Enabled)

            ' Markup the synthesizer refuses: no success, the controls come back and the file is let go.
            form.TextBoxMain.Text = "<speak>unclosed"
            form.CheckBoxTextIsSSML.Checked = True
            answers.FileNames.Enqueue(Path.Combine(folder, "bad.wav"))
            form.ButtonSaveWave.PerformClick()

            ' The second message is the error, not another success.
            Assert.DoesNotContain("successfully", answers.Messages(1))
            Assert.False(form.CheckBoxSpeakSynchronously.Checked)
            Assert.True(form.ButtonSpeak.Enabled)
            ' Opening with FileShare.None throws if the form still holds bad.wav, and that fails
            ' the test.
            Using New FileStream(Path.Combine(folder, "bad.wav"), FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            End Using
            form.Close()
        End Using
    End Sub

End Class
