' Reads text from a text box and speaks it through a System.Speech SpeechSynthesizer, either
' blocking the UI thread until it finishes or asynchronously. It can also render the same speech
' into a wave file, or write the text to a UTF-8 text or XML file. Buttons start, pause, resume
' and cancel speech, and synthesizer events do the rest: StateChanged re-enables controls through
' SetCurrentState, and in asynchronous mode SpeakProgress highlights words and moves the progress
' bar while VisemeReached swaps mouth images. The speak-synchronously check box is the shared flag
' those handlers read, so blocking operations turn it on to silence them. Rate, volume, check
' boxes and the last folder are loaded from My.Settings on Load and written back on FormClosing.
Option Compare Text

Imports System
Imports System.IO
Imports System.Text
Imports System.Globalization
Imports System.Speech
Imports System.Speech.Synthesis
Imports System.Speech.AudioFormat

''' <summary>
''' Option Compare Text makes every = and &lt;&gt; between strings in this class case-insensitive,
''' including the voice-name matches and the "text" format test, while .NET methods such as
''' String.Contains still compare ordinally and case-sensitively.
''' </summary>
Friend Class MainForm
    ''' <summary>
    ''' WithEvents lets the Handles clauses below bind to this synthesizer's events; the single
    ''' instance serves speaking, wave output and reset, and is disposed when the form closes.
    ''' </summary>
    Dim WithEvents _Synth As New SpeechSynthesizer
    ''' <summary>
    ''' Folder of the last opened or saved file, used as the initial directory of both dialogs; it
    ''' is copied into My.Settings only in FormClosing.
    ''' </summary>
    Private _LastOpenFolder As String
    ''' <summary>
    ''' Voice name the synthesizer had on Load, which SetDefaultVoice selects again on reset.
    ''' </summary>
    Private _DefaultVoice As String
    ''' <summary>
    ''' Window-drag state: drag is set between MouseDown and MouseUp on the form surface, and mousex
    ''' and mousey hold the cursor's offset from the form's top-left corner.
    ''' </summary>
    Dim drag As Boolean
    Dim mousex, mousey As Integer

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'Enable Vista Styles by placing here
        Application.EnableVisualStyles()
    End Sub

    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
        Handles MyBase.FormClosing
        ' A failure anywhere in this block is only shown in a message box; e.Cancel is never set,
        ' so the form still closes, but settings after the failing line are not saved.
        Try
            ' Cancelling and then pumping messages until the state is Ready lets pending
            ' SpeakCompleted and StateChanged events run before the synthesizer is disposed.
            If _Synth.State = SynthesizerState.Speaking Or _Synth.State = SynthesizerState.Paused Then
                _Synth.SpeakAsyncCancelAll()
                Do Until _Synth.State = SynthesizerState.Ready
                    Application.DoEvents()
                Loop
            End If

            _Synth.Dispose()

            My.Settings.Rate = TrackBarRate.Value
            My.Settings.Volume = TrackBarVolume.Value
            My.Settings.AutoDetectSSML = CheckBoxAutoDetectSsml.Checked
            My.Settings.SpeakSynchronously = CheckBoxSpeakSynchronously.Checked
            My.Settings.TextIsSSML = CheckBoxTextIsSSML.Checked
            My.Settings.VisemeEnabled = CheckBoxVisemeEnabled.Checked
            My.Settings.LastOpenFolder = _LastOpenFolder
            My.Settings.Save()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub MainForm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles MyBase.MouseDown
        drag = True
        ' Offsets come from Cursor.Position in screen coordinates rather than e.X and e.Y, so they
        ' match Me.Left and Me.Top directly.
        mousex = Windows.Forms.Cursor.Position.X - Me.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub

    Private Sub MainForm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles MyBase.MouseMove
        ' Keeps the recorded offset: with Left 100 and cursor X 150 on MouseDown, mousex is 50, so
        ' moving the cursor to X 300 puts Left at 250.
        If drag Then
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = Windows.Forms.Cursor.Position.X - mousex
        End If
    End Sub

    Private Sub MainForm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles MyBase.MouseUp
        drag = False
    End Sub
    Private Sub MainForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles MyBase.Load
        Try
            Dim SpeechVoice As InstalledVoice
            Dim I As Integer
            ' Reload discards any unsaved in-memory setting changes and reads the stored values
            ' again.
            My.Settings.Reload()
            _LastOpenFolder = My.Settings.LastOpenFolder

            Me.Text = My.Application.Info.CompanyName & " " & My.Application.Info.ProductName & " Version " & _
                My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString

            ' A fixed colour built with RGB is converted from Win32 format for the viseme
            ' picture's background.
            VisemePicture.BackColor = ColorTranslator.FromWin32(RGB(236, 233, 216))

            For Each SpeechVoice In _Synth.GetInstalledVoices
                Me.ComboBoxVoice.Items.Add(SpeechVoice.VoiceInfo.Name)
            Next

            ' Setting SelectedIndex raises SelectedIndexChanged, which calls SelectVoice and fills
            ' the voice labels; the loop does not stop at the first match, so with
            ' case-insensitive comparison the last matching entry wins.
            For I = 0 To Me.ComboBoxVoice.Items.Count - 1
                If ComboBoxVoice.Items(I).ToString = _Synth.Voice.Name Then
                    ComboBoxVoice.SelectedIndex = I
                End If
            Next I

            'This is the default voice and the voice to reset to
            _DefaultVoice = _Synth.Voice.Name

            'Set form controls and values from the saved settings

            TrackBarRate.Value = My.Settings.Rate
            ' TrackBar.Value throws if the stored number is outside Minimum..Maximum (volume
            ' 0..100, rate -10..10). The Catch then skips every setting below. Setting Value raises
            ' ValueChanged, which hands the value on to the synthesizer.
            TrackBarVolume.Value = My.Settings.Volume
            CheckBoxSpeakSynchronously.Checked = My.Settings.SpeakSynchronously
            CheckBoxTextIsSSML.Checked = My.Settings.TextIsSSML
            ' Checking AutoDetectSsml here runs its CheckedChanged handler, which already sets
            ' TextIsSSML from the current text.
            CheckBoxAutoDetectSsml.Checked = My.Settings.AutoDetectSSML
            ' Checking VisemeEnabled unchecks SpeakSynchronously through its handler, so if both
            ' were saved as checked, visemes win because this assignment comes last.
            CheckBoxVisemeEnabled.Checked = My.Settings.VisemeEnabled

            ' CheckedChanged fires only when the value changes, so the column layout is applied
            ' explicitly for the case where the saved value equals the designer's.
            If My.Settings.VisemeEnabled = True Then
                ShowViseme()
            Else
                HideViseme()
            End If

            ' At load the text box holds only its designer text, so this tests that text for an
            ' SSML root tag.
            If CheckBoxAutoDetectSsml.Checked = True Then
                If TextBoxMain.Text.Contains("<speak") Then
                    CheckBoxTextIsSSML.Checked = True
                Else
                    CheckBoxTextIsSSML.Checked = False
                End If
            End If


        Catch ex As Exception

            MessageBox.Show("An error has occurred in " & My.Application.Info.Title & vbCrLf & _
                "The system returned the following information:" & ex.Message, My.Application.Info.Title, _
                MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub ButtonPause_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles ButtonPause.Click
        Try
            ' Pause applies only while Speaking; resuming from Paused is done by the Speak button,
            ' and StateChanged updates the buttons either way.
            If _Synth.State = SynthesizerState.Speaking Then
                _Synth.Pause()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ButtonReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles ButtonReset.Click
        ' Stops speech and puts voice, text, sliders and options back to fixed defaults.
        ResetApplication()
    End Sub


    Private Sub ButtonSpeak_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles ButtonSpeak.Click

        'Handle exceptional condition
        If String.IsNullOrEmpty(TextBoxMain.Text) Then
            ' With no text nothing is spoken and no control state changes.
            Exit Sub
        End If

        Try
            ' A new utterance starts only when the synthesizer is neither speaking nor paused;
            ' otherwise this button resumes a paused synthesizer and does nothing while speaking.
            If _Synth.State <> SynthesizerState.Speaking And _Synth.State <> SynthesizerState.Paused Then
                ' Output is pointed back at the speakers because SaveToWave leaves it on
                ' SetOutputToNull; SpeakAsyncCancelAll then drops any queued asynchronous prompts.
                _Synth.SetOutputToDefaultAudioDevice()
                _Synth.SpeakAsyncCancelAll()

                If CheckBoxSpeakSynchronously.Checked = True Then

                    'Synchronous Speak - Disable all controls and menu items temporary

                    Dim PauseStatus As Boolean = ButtonPause.Enabled
                    Dim ResetStatus As Boolean = ButtonReset.Enabled
                    Dim SpeakStatus As Boolean = ButtonSpeak.Enabled
                    Dim StopStatus As Boolean = ButtonStop.Enabled
                    Dim MenuStatus As Boolean = MenuMain.Enabled
                    Dim CheckBoxSpeakSynchronouslyStatus As Boolean = CheckBoxSpeakSynchronously.Checked

                    ButtonPause.Image = My.Resources.PauseDisabled
                    ButtonPause.Enabled = False
                    ButtonReset.Enabled = False
                    ButtonSpeak.Enabled = False
                    ButtonStop.Image = My.Resources.StopDisabled
                    ButtonStop.Enabled = False
                    CheckBoxSpeakSynchronously.Checked = True

                    ' Refresh and DoEvents repaint the disabled buttons before Speak blocks the UI
                    ' thread, since no messages are processed while it runs.
                    Me.Refresh()
                    Call Application.DoEvents()

                    Try
                        ' Speak and SpeakSsml return only when the utterance has finished; the
                        ' loop below then pumps messages until the state is back to Ready.
                        If CheckBoxTextIsSSML.Checked = True Then
                            _Synth.SpeakSsml(TextBoxMain.Text)
                        Else
                            _Synth.Speak(TextBoxMain.Text)
                        End If

                        'Wait for Speak to be Completed
                        Do Until _Synth.State = SynthesizerState.Ready
                            Call Application.DoEvents()
                        Loop

                    Finally
                        'Set Default Values Back
                        ButtonPause.Enabled = PauseStatus

                        ' Images are swapped along with Enabled because the buttons carry separate
                        ' disabled bitmaps.
                        If PauseStatus Then
                            ButtonPause.Image = My.Resources.Pause
                        Else
                            ButtonPause.Image = My.Resources.PauseDisabled
                        End If

                        ButtonReset.Enabled = ResetStatus
                        ButtonSpeak.Enabled = SpeakStatus
                        ButtonStop.Enabled = StopStatus
                        If StopStatus Then
                            ButtonStop.Image = My.Resources._Stop
                        Else
                            ButtonStop.Image = My.Resources.StopDisabled
                        End If
                        MenuMain.Enabled = MenuStatus
                        CheckBoxSpeakSynchronously.Checked = CheckBoxSpeakSynchronouslyStatus
                    End Try

                Else
                    'Asynchronous Speak
                    If CheckBoxTextIsSSML.Checked = True Then
                        ' Asynchronous calls return at once; from here the SpeakStarted,
                        ' SpeakProgress, VisemeReached, SpeakCompleted and StateChanged handlers
                        ' update the form.
                        _Synth.SpeakSsmlAsync(TextBoxMain.Text)
                    Else
                        _Synth.SpeakAsync(TextBoxMain.Text)
                    End If
                End If

            Else
                ' While Speaking, neither branch acts, so a second press does not restart or queue
                ' the text.
                If _Synth.State = SynthesizerState.Paused Then
                    _Synth.Resume()
                End If
            End If
        Catch ex As FormatException
            MessageBox.Show(ex.Message)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Private Sub ButtonStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles ButtonStop.Click
        Try
            ' Cancels current and queued asynchronous speech; the state change that follows resets
            ' the buttons through SetCurrentState, and SpeakCompleted clears the highlight in
            ' asynchronous mode.
            _Synth.SpeakAsyncCancelAll()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ButtonSaveWave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSaveWave.Click
        Call SaveToWave()
    End Sub

    Public Sub MenuAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub

    Private Sub MenuSapi5_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Opens the help file named by HelpProviderApp's HelpNamespace.
        Help.ShowHelp(Me, HelpProviderApp.HelpNamespace)
    End Sub

    Public Sub MenuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles MenuExit.Click
        ' Closing runs MainForm_FormClosing, which stops speech and saves the settings.
        Me.Close()
    End Sub

    Public Sub MenuOpenTextFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles MenuOpenTextFile.Click
        DialogOpenFile.CheckPathExists = True
        DialogOpenFile.Title = "Open a Text or XML File"

        'Set Initial Directory
        If String.IsNullOrEmpty(_LastOpenFolder) Then
            ' Without a remembered folder, the dialog starts in the application's own directory.
            DialogOpenFile.InitialDirectory = My.Application.Info.DirectoryPath
        Else
            DialogOpenFile.InitialDirectory = _LastOpenFolder
        End If

        DialogOpenFile.Filter = "All Files (*.*)|*.*|Text, XML Files (*.txt;*.xml)|*.txt;*.xml"
        ' FilterIndex is one-based, so 2 preselects the second pair, "Text, XML Files".
        DialogOpenFile.FilterIndex = 2
        If DialogOpenFile.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        ' The folder is kept in the field for later dialogs and is copied into My.Settings on
        ' close.
        _LastOpenFolder = Path.GetDirectoryName(DialogOpenFile.FileName)
        My.Settings.Save()

        If Path.GetExtension(DialogOpenFile.FileName).ToLower = ".xml" Then
            'do nothing. handle pseudo-xml
        ElseIf Path.GetExtension(DialogOpenFile.FileName).ToLower = ".txt" Then
            'do nothing. maintain for potential exceptional addition of specialized processing
        End If

        ' Encoding.Default is the system ANSI code page. A byte order mark in the file still
        ' overrides it. A file that cannot be read is reported and the text is left as it was.
        Dim sr As StreamReader = Nothing
        Try
            sr = New StreamReader(DialogOpenFile.FileName, Encoding.Default)
            TextBoxMain.Text = sr.ReadToEnd
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            ' Close runs in Finally, so the file handle is released both on success and on the
            ' Exit Sub after an error.
            If sr IsNot Nothing Then sr.Close()
        End Try

        ' Auto-detection marks the text as SSML when it contains "<speak"; String.Contains is
        ' case-sensitive regardless of Option Compare Text, so "<SPEAK" would not match.
        If CheckBoxAutoDetectSsml.Checked = True Then
            If TextBoxMain.Text.Contains("<speak") Then
                CheckBoxTextIsSSML.Checked = True
            Else
                CheckBoxTextIsSSML.Checked = False
            End If
        End If

    End Sub

    Private Sub MenuSaveToWaveFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles MenuSaveToWaveFile.Click
        Call SaveToWave()
    End Sub


    Private Sub MenuSaveAsTextFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuSaveAsTextFile.Click
        ' Passes "text"; SaveAsTextOrXml treats any other string as XML.
        Call SaveAsTextOrXml("text")
    End Sub
    Private Sub MenuSaveAsXML_Click(sender As Object, e As EventArgs) Handles MenuSaveAsXML.Click
        Call SaveAsTextOrXml("xml")
    End Sub

    Private Sub MenuSpeechSynthesisMarkupLanguage_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Opens the SSML specification page in the default browser; only WebException is
            ' caught here.
            Process.Start("http://www.w3.org/TR/speech-synthesis/")
        Catch ex As System.Net.WebException
            MessageBox.Show(ex.Message, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ComboBoxVoice_SelectedIndexChanged(ByVal eventSender As System.Object, _
        ByVal eventArgs As System.EventArgs) _
    Handles ComboBoxVoice.SelectedIndexChanged
        Try
            ' Items.Item with SelectedIndex -1 throws ArgumentOutOfRangeException and SelectVoice
            ' throws ArgumentException for a name it cannot select; both are ArgumentException and
            ' reach the first Catch.
            _Synth.SelectVoice(ComboBoxVoice.Items.Item(ComboBoxVoice.SelectedIndex).ToString)
            LabelVoiceName.Text = _Synth.Voice.Name
            ' The description is capped at 35 characters: a 50-character description shows its
            ' first 35, while one of exactly 35 is shown whole by Substring(0, 35).
            If _Synth.Voice.Description.Length >= 35 Then
                LabelVoiceDescription.Text = _Synth.Voice.Description.Substring(0, 35)
            Else
                LabelVoiceDescription.Text = _Synth.Voice.Description
            End If
            LabelVoiceGender.Text = ReturnVoiceGender(_Synth.Voice.Gender)
            LabelVoiceAgeCategory.Text = ReturnVoiceAge(_Synth.Voice.Age)
            LabelVoiceCulture.Text = ReturnVoiceCulture(_Synth.Voice.Culture)
            ' Blanked first so a voice lacking one of these keys does not keep the previous
            ' voice's value.
            LabelVoiceAge.Text = ""
            LabelVoiceVendor.Text = ""
            LabelVoiceVersion.Text = ""
            LabelVoiceAudioFormats.Text = ""

            Dim KeyValuePair As KeyValuePair(Of String, String)
            ' Keys are matched with ordinal Contains, so a key only containing the word also
            ' matches, and when several keys match, the last in enumeration order wins.
            For Each KeyValuePair In _Synth.Voice.AdditionalInfo
                If KeyValuePair.Key.Contains("Age") Then
                    LabelVoiceAge.Text = KeyValuePair.Value
                End If
                If KeyValuePair.Key.Contains("Vendor") Then
                    LabelVoiceVendor.Text = KeyValuePair.Value
                End If
                If KeyValuePair.Key.Contains("Version") Then
                    LabelVoiceVersion.Text = KeyValuePair.Value
                End If
                If KeyValuePair.Key.Contains("AudioFormats") Then
                    LabelVoiceAudioFormats.Text = KeyValuePair.Value
                End If
            Next

            'Extract Audio Formats Into a Simple String For Display
            Dim AudioFormats As New StringBuilder
            Dim AudioFormat As SpeechAudioFormatInfo
            For Each AudioFormat In _Synth.Voice.SupportedAudioFormats
                AudioFormats.Append(AudioFormat.AverageBytesPerSecond.ToString & " Average Bytes Per Second" & vbCrLf)
                AudioFormats.Append(AudioFormat.BitsPerSample.ToString & " Bits Per Sample" & vbCrLf)
                AudioFormats.Append(AudioFormat.BlockAlign.ToString & " Block Align" & vbCrLf)
                AudioFormats.Append(AudioFormat.ChannelCount.ToString & " Channel Count" & vbCrLf)
                AudioFormats.Append(AudioFormat.SamplesPerSecond.ToString & " Samples Per Second")
            Next

        Catch ex As System.ArgumentException
            MessageBox.Show(ex.Message, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub TrackBarRate_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles TrackBarRate.ValueChanged

        Try
            ' Runs whenever Value changes, including assignments from Load and ResetApplication,
            ' so the synthesizer's Rate always follows the control.
            _Synth.Rate = TrackBarRate.Value
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub TrackBarVolume_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
        Handles TrackBarVolume.ValueChanged
        Try
            ' Same for Volume: every change of the track bar, by user or code, is passed to the
            ' synthesizer.
            _Synth.Volume = TrackBarVolume.Value
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub CheckBoxVisemeEnabled_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles CheckBoxVisemeEnabled.CheckedChanged
        ' Visemes are shown only during asynchronous speech, so enabling them clears the
        ' synchronous option; these two handlers keep both boxes from being checked at once.
        If CheckBoxVisemeEnabled.Checked = True Then
            Call ShowViseme()
            CheckBoxSpeakSynchronously.Checked = False
        Else
            Call HideViseme()
        End If
    End Sub

    Private Sub CheckBoxSpeakSynchronously_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles CheckBoxSpeakSynchronously.CheckedChanged
        ' The mirror rule: synchronous speech turns visemes off, which fires the other handler and
        ' hides the viseme column.
        If CheckBoxSpeakSynchronously.Checked = True Then
            CheckBoxVisemeEnabled.Checked = False
        End If
    End Sub

    Private Sub CheckBoxAutoDetectSsml_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles CheckBoxAutoDetectSsml.CheckedChanged
        ' Detection runs again when the option is turned on; turning it off leaves TextIsSSML as
        ' it was.
        If CheckBoxAutoDetectSsml.Checked = True Then
            If TextBoxMain.Text.Contains("<speak") Then
                CheckBoxTextIsSSML.Checked = True
            Else
                CheckBoxTextIsSSML.Checked = False
            End If
        End If
    End Sub

    Private Sub SaveToWave()
        Dim strPath As String
        Dim EditFileName As String
        Dim ErrorMessage As String = ""

        Try
            DialogSaveFile.OverwritePrompt = True
            DialogSaveFile.CheckPathExists = True
            DialogSaveFile.Title = "Save to a Wave File"
            DialogSaveFile.Filter = "Wave Files (*.wav)|*.wav"
            DialogSaveFile.FilterIndex = 2
            DialogSaveFile.DefaultExt = ".wav"

            'Set Initial Directory
            If String.IsNullOrEmpty(_LastOpenFolder) Then
                DialogSaveFile.InitialDirectory = My.Application.Info.DirectoryPath
            Else
                DialogSaveFile.InitialDirectory = _LastOpenFolder
            End If

            'Set FileName
            If String.IsNullOrEmpty(DialogOpenFile.FileName) Then
                ' With no file opened yet, the suggested name is just the extension; after opening
                ' "story.txt" it becomes "story.wav".
                DialogSaveFile.FileName = ".wav"
            Else
                DialogSaveFile.FileName = Path.GetFileNameWithoutExtension(DialogOpenFile.FileName) & ".wav"
            End If

            ' Exit Sub inside the Try still runs the outer Finally, which shows nothing because
            ' ErrorMessage is empty.
            If DialogSaveFile.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

            _LastOpenFolder = Path.GetDirectoryName(DialogSaveFile.FileName)
            My.Settings.Save()

            strPath = Path.GetDirectoryName(DialogSaveFile.FileName)
            ' The path is rebuilt so the file always ends in ".wav": a name typed as "notes.txt"
            ' in "C:\out" becomes "C:\out\notes.wav".
            EditFileName = strPath & "\" & Path.GetFileNameWithoutExtension(DialogSaveFile.FileName) & ".wav"

            Call Application.DoEvents()

            'Temporarily Disable User Controls - Wave File Creation Has To Be Done Synchronously
            Dim PauseStatus As Boolean = ButtonPause.Enabled
            Dim ResetStatus As Boolean = ButtonReset.Enabled
            Dim SpeakStatus As Boolean = ButtonSpeak.Enabled
            Dim StopStatus As Boolean = ButtonStop.Enabled
            Dim MenuStatus As Boolean = MenuMain.Enabled
            Dim CheckBoxSpeakSynchronouslyStatus As Boolean = CheckBoxSpeakSynchronously.Checked

            ButtonPause.Image = My.Resources.PauseDisabled
            ButtonPause.Enabled = False
            ButtonReset.Enabled = False
            ButtonSpeak.Enabled = False
            ButtonStop.Image = My.Resources.StopDisabled
            ButtonStop.Enabled = False
            ' Forcing the synchronous flag makes SetCurrentState keep Stop and Pause disabled and
            ' makes the progress, highlight and viseme handlers ignore events during file output;
            ' if it was off, its handler also unchecks VisemeEnabled, and restoring the flag later
            ' does not recheck that box.
            CheckBoxSpeakSynchronously.Checked = True

            Me.Refresh()

            Call Application.DoEvents()

            'We Have to Stop Previous Speaking Events
            _Synth.SpeakAsyncCancelAll()

            Try
                'Ready our SpeechSynth For Wave File Output
                _Synth.SetOutputToWaveFile(EditFileName)

                If CheckBoxTextIsSSML.Checked = True Then
                    _Synth.SpeakSsml(TextBoxMain.Text)
                Else
                    _Synth.Speak(TextBoxMain.Text)
                End If

                'Make Sure Wave File is Written
                Do Until _Synth.State = SynthesizerState.Ready
                    Call Application.DoEvents()
                Loop

            Finally
                ' SetOutputToNull runs even on failure and releases the wave file; output stays
                ' null until ButtonSpeak_Click or ResetApplication selects the default audio
                ' device again.
                _Synth.SetOutputToNull()

                'Set Default Values Back
                ButtonPause.Enabled = PauseStatus

                If PauseStatus Then
                    ButtonPause.Image = My.Resources.Pause
                Else
                    ButtonPause.Image = My.Resources.PauseDisabled
                End If

                ButtonReset.Enabled = ResetStatus
                ButtonSpeak.Enabled = SpeakStatus
                ButtonStop.Enabled = StopStatus
                If StopStatus Then
                    ButtonStop.Image = My.Resources._Stop
                Else
                    ButtonStop.Image = My.Resources.StopDisabled
                End If
                MenuMain.Enabled = MenuStatus
                CheckBoxSpeakSynchronously.Checked = CheckBoxSpeakSynchronouslyStatus
            End Try

            ' Placed after the inner Try, so any exception while writing skips the success
            ' message.
            MessageBox.Show("WAV file was successfully written." & vbCrLf & vbCrLf & EditFileName, _
                My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As IO.IOException
            ' The four expected file and state errors only record their message for the Finally
            ' block, which shows it with an error icon; any other exception is shown at once in a
            ' plain box.
            ErrorMessage = ex.Message

        Catch ex As UnauthorizedAccessException
            ErrorMessage = ex.Message

        Catch ex As Security.SecurityException
            ErrorMessage = ex.Message

        Catch ex As InvalidOperationException
            ErrorMessage = ex.Message

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        Finally
            If String.IsNullOrEmpty(ErrorMessage) = False Then
                MessageBox.Show(ErrorMessage, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' A format of "text" (in any case, under Option Compare Text) selects .txt naming; any other
    ''' value, including "xml", selects .xml.
    ''' </summary>
    Private Sub SaveAsTextOrXml(ByVal format As String)
        Dim strPath As String
        Dim EditFileName As String
        Dim ErrorMessage As String = ""
        Dim stwPr As StreamWriter = Nothing

        Try
            DialogSaveFile.OverwritePrompt = True
            DialogSaveFile.CheckPathExists = True

            If format = "text" Then

                DialogSaveFile.Title = "Save to a Text File"
                DialogSaveFile.Filter = "Text Files (*.txt)|*.txt"
                DialogSaveFile.DefaultExt = ".txt"

                ' Same name suggestion as SaveToWave: an opened "story.txt" suggests "story.txt"
                ' here, and no opened file suggests just ".txt".
                If String.IsNullOrEmpty(DialogOpenFile.FileName) Then
                    DialogSaveFile.FileName = ".txt"
                Else
                    DialogSaveFile.FileName = Path.GetFileNameWithoutExtension(DialogOpenFile.FileName) & ".txt"
                End If

            Else

                DialogSaveFile.Title = "Save to a XML File"
                DialogSaveFile.Filter = "XML Files (*.xml)|*.xml"
                DialogSaveFile.DefaultExt = ".xml"

                If String.IsNullOrEmpty(DialogOpenFile.FileName) Then
                    DialogSaveFile.FileName = ".xml"
                Else
                    DialogSaveFile.FileName = Path.GetFileNameWithoutExtension(DialogOpenFile.FileName) & ".xml"
                End If

            End If

            DialogSaveFile.FilterIndex = 2

            'Set Initial Directory
            If String.IsNullOrEmpty(_LastOpenFolder) Then
                DialogSaveFile.InitialDirectory = My.Application.Info.DirectoryPath
            Else
                DialogSaveFile.InitialDirectory = _LastOpenFolder
            End If

            If DialogSaveFile.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

            ' The chosen folder becomes the starting folder for later open and save dialogs.
            _LastOpenFolder = Path.GetDirectoryName(DialogSaveFile.FileName)
            My.Settings.Save()

            If format = "text" Then

                strPath = Path.GetDirectoryName(DialogSaveFile.FileName)

                ' Forces the extension: a name "draft.xml" chosen in text mode is written as
                ' "draft.txt" in the same folder.
                EditFileName = strPath & "\" & Path.GetFileNameWithoutExtension(DialogSaveFile.FileName) & ".txt"

            Else

                strPath = Path.GetDirectoryName(DialogSaveFile.FileName)

                EditFileName = strPath & "\" & Path.GetFileNameWithoutExtension(DialogSaveFile.FileName) & ".xml"

            End If

            Call Application.DoEvents()

            ' Encoding.UTF8 keeps every character, and makes the StreamWriter write a byte order
            ' mark at the start of the file, so Open reads it back whatever the system code page.
            stwPr = New StreamWriter(EditFileName, False, Encoding.UTF8)

            ' Write and Flush push the whole text out before the Finally block closes the writer.
            stwPr.Write(TextBoxMain.Text)
            stwPr.Flush()

        Catch ex As IO.IOException
            ErrorMessage = ex.Message

        Catch ex As UnauthorizedAccessException
            ErrorMessage = ex.Message

        Catch ex As Security.SecurityException
            ErrorMessage = ex.Message

        Catch ex As InvalidOperationException
            ErrorMessage = ex.Message

        Finally
            If String.IsNullOrEmpty(ErrorMessage) = False Then
                MessageBox.Show(ErrorMessage, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' stwPr stays Nothing if the dialog was cancelled or the constructor threw, so Close
            ' is skipped in those cases.
            If stwPr IsNot Nothing Then stwPr.Close()
        End Try
    End Sub
    Private Sub HighLightSpokenWords(ByVal intPosition As Integer, ByVal intLength As Integer)
        ' Selects the characters being spoken and scrolls to them: for "Hello world", progress at
        ' position 6 with count 5 selects "world".
        TextBoxMain.SelectionStart = intPosition
        TextBoxMain.SelectionLength = intLength
        TextBoxMain.ScrollToCaret()
    End Sub
    Private Sub SetCurrentState()
        Try
            ' Called from StateChanged; Ready and any state not listed here produce the same idle
            ' layout.
            If _Synth.State = SynthesizerState.Ready Then
                MenuOpenTextFile.Enabled = True
                MenuSaveToWaveFile.Enabled = True
                ButtonSpeak.Enabled = True
                ButtonStop.Enabled = False
                ButtonStop.Image = My.Resources.StopDisabled
                ButtonPause.Enabled = False
                ButtonPause.Image = My.Resources.PauseDisabled
                ButtonReset.Enabled = True
                ButtonSaveWave.Enabled = True
                ComboBoxVoice.Enabled = True
            ElseIf _Synth.State = SynthesizerState.Speaking Then
                MenuOpenTextFile.Enabled = False
                MenuSaveToWaveFile.Enabled = False
                ButtonSpeak.Enabled = False
                ' While speaking, Stop and Pause are offered only for asynchronous speech, because
                ' synchronous speech blocks the UI thread.
                If CheckBoxSpeakSynchronously.Checked = True Then
                    ButtonStop.Image = My.Resources.StopDisabled
                    ButtonStop.Enabled = False
                    ButtonPause.Image = My.Resources.PauseDisabled
                    ButtonPause.Enabled = False
                Else
                    ButtonStop.Image = My.Resources._Stop
                    ButtonStop.Enabled = True
                    ButtonPause.Image = My.Resources.Pause
                    ButtonPause.Enabled = True
                End If
                ButtonReset.Enabled = False
                ButtonSaveWave.Enabled = False
                ComboBoxVoice.Enabled = False
            ElseIf _Synth.State = SynthesizerState.Paused Then
                MenuOpenTextFile.Enabled = False
                MenuSaveToWaveFile.Enabled = False
                ' When paused, Speak resumes and Stop cancels, while Pause is disabled.
                ButtonSpeak.Enabled = True
                ButtonStop.Enabled = True
                ButtonStop.Image = My.Resources._Stop
                ButtonPause.Enabled = False
                ButtonPause.Image = My.Resources.PauseDisabled
                ButtonReset.Enabled = False
                ButtonSaveWave.Enabled = False
                ComboBoxVoice.Enabled = False
            Else
                MenuOpenTextFile.Enabled = True
                MenuSaveToWaveFile.Enabled = True
                ButtonSpeak.Enabled = True
                ButtonStop.Enabled = False
                ButtonStop.Image = My.Resources.StopDisabled
                ButtonPause.Enabled = False
                ButtonPause.Image = My.Resources.PauseDisabled
                ButtonReset.Enabled = True
                ButtonSaveWave.Enabled = True
                ComboBoxVoice.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Maps the VoiceGender enum to display text; a value outside the listed members gives
    ''' "Unknown".
    ''' </summary>
    Private Shared Function ReturnVoiceGender(ByVal value As VoiceGender) As String
        Select Case value
            Case VoiceGender.Female : Return "Female"
            Case VoiceGender.Male : Return "Male"
            Case VoiceGender.Neutral : Return "Neutral"
            Case VoiceGender.NotSet : Return "Not Set"
            Case Else : Return "Unknown"
        End Select
    End Function

    ''' <summary>
    ''' Maps the VoiceAge enum to display text in the same way, with "Unknown" for any other value.
    ''' </summary>
    Private Shared Function ReturnVoiceAge(ByVal value As VoiceAge) As String
        Select Case value
            Case VoiceAge.Adult : Return "Adult"
            Case VoiceAge.Child : Return "Child"
            Case VoiceAge.NotSet : Return "Not Set"
            Case VoiceAge.Senior : Return "Senior"
            Case VoiceAge.Teen : Return "Teen"
            Case Else : Return "Unknown"
        End Select
    End Function

    Private Shared Function ReturnVoiceCulture(ByVal value As CultureInfo) As String
        ' EnglishName gives the culture's English display name, for example "English (United
        ' States)" for en-US.
        Return value.EnglishName
    End Function

    Private Sub ResetApplication()
        Try
            ' Cancelling first keeps the voice change from happening during an utterance.
            _Synth.SpeakAsyncCancelAll()
            SetDefaultVoice()
            TextBoxMain.Text = "Enter text you wish spoken here."

            ' These assignments raise ValueChanged and CheckedChanged: volume 100 and rate 0 reach
            ' the synthesizer, checking SpeakSynchronously unchecks visemes and hides their
            ' column, and unchecking AutoDetectSsml runs no detection.
            TrackBarVolume.Value = 100
            TrackBarRate.Value = 0
            CheckBoxSpeakSynchronously.Checked = True
            CheckBoxTextIsSSML.Checked = False
            CheckBoxAutoDetectSsml.Checked = False
            VisemePicture.Image = My.Resources.Viseme_1

            ' If the synthesizer is still paused, it is resumed and the queue cancelled again, and
            ' output goes back to the default device, which also undoes SetOutputToNull from
            ' SaveToWave.
            If _Synth.State = SynthesizerState.Paused Then
                _Synth.Resume()
            End If
            _Synth.SpeakAsyncCancelAll()
            _Synth.SetOutputToDefaultAudioDevice()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub SetDefaultVoice()
        Try
            ' If this name cannot be selected, the exception is shown and the combo box is left as
            ' it was.
            _Synth.SelectVoice(_DefaultVoice)

            ' Setting SelectedIndex raises SelectedIndexChanged only when the index actually
            ' changes, which selects the voice again and refreshes the labels.
            For I = 0 To Me.ComboBoxVoice.Items.Count - 1
                If ComboBoxVoice.Items(I).ToString = _Synth.Voice.Name Then
                    ComboBoxVoice.SelectedIndex = I
                End If
            Next I
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub ShowViseme()
        'means Viseme should be displayed
        TableLayoutPanel1.ColumnStyles.Item(0).SizeType = System.Windows.Forms.SizeType.Percent
        ' Percent widths split the table 20 to 80 between the first and second columns; HideViseme
        ' sets the first to 0 so the second takes the full width.
        TableLayoutPanel1.ColumnStyles.Item(0).Width = 20
        TableLayoutPanel1.ColumnStyles.Item(1).SizeType = System.Windows.Forms.SizeType.Percent
        TableLayoutPanel1.ColumnStyles.Item(1).Width = 80
    End Sub
    Private Sub HideViseme()
        'means Viseme should not be displayed
        TableLayoutPanel1.ColumnStyles.Item(0).SizeType = System.Windows.Forms.SizeType.Percent
        TableLayoutPanel1.ColumnStyles.Item(0).Width = 0
        TableLayoutPanel1.ColumnStyles.Item(1).SizeType = System.Windows.Forms.SizeType.Percent
        TableLayoutPanel1.ColumnStyles.Item(1).Width = 100
    End Sub
    Private Sub _Synth_PhonemeReached(ByVal sender As Object, ByVal e As PhonemeReachedEventArgs) _
        Handles _Synth.PhonemeReached

    End Sub

    Private Sub _Synth_StateChanged(ByVal sender As Object, ByVal e As StateChangedEventArgs) _
        Handles _Synth.StateChanged
        ' Each state change re-derives which buttons and menus are enabled.
        SetCurrentState()
    End Sub

    Private Sub _Synth_SpeakCompleted(ByVal sender As Object, ByVal e As SpeakCompletedEventArgs) _
        Handles _Synth.SpeakCompleted
        ' Only the asynchronous path highlights text and moves the progress bar, so only it resets
        ' them.
        If CheckBoxSpeakSynchronously.Checked = False Then
            TextBoxMain.SelectionStart = 0
            TextBoxMain.SelectionLength = 0
            TextBoxMain.ScrollToCaret()
            ProgressBar.Value = 0
        End If
    End Sub

    Private Sub _Synth_SpeakStarted(ByVal sender As Object, ByVal e As SpeakStartedEventArgs) _
        Handles _Synth.SpeakStarted
        If CheckBoxSpeakSynchronously.Checked = False Then
            ' The maximum is the text length so SpeakProgress can use character offsets directly
            ' as progress values.
            ProgressBar.Maximum = TextBoxMain.Text.Length
            ProgressBar.Visible = True
        End If

    End Sub

    Private Sub _Synth_VoiceChange(ByVal sender As Object, ByVal e As VoiceChangeEventArgs) _
        Handles _Synth.VoiceChange
        ' Keeps the combo box on the voice the synthesizer reports; a change of index raises
        ' SelectedIndexChanged, which selects that voice by name and refreshes the labels.
        For I = 0 To Me.ComboBoxVoice.Items.Count - 1
            If ComboBoxVoice.Items(I).ToString = e.Voice.Name Then
                ComboBoxVoice.SelectedIndex = I
            End If
        Next I
    End Sub

    Private Sub _Synth_SpeakProgress(ByVal sender As Object, ByVal e As SpeakProgressEventArgs) _
        Handles _Synth.SpeakProgress
        If CheckBoxSpeakSynchronously.Checked = False Then
            Call HighLightSpokenWords(e.CharacterPosition, e.CharacterCount)
            ' Progress is the end offset of the current word: the last word of "Hello world" gives
            ' 6 + 5 = 11, equal to the Maximum set in SpeakStarted.
            ProgressBar.Value = e.CharacterPosition + e.CharacterCount
        End If
    End Sub

    Private Sub _Synth_BookmarkReached(ByVal sender As Object, ByVal e As BookmarkReachedEventArgs) _
        Handles _Synth.BookmarkReached
        ' A modal box is shown for every bookmark the synthesizer reports, whatever the speaking
        ' mode.
        MessageBox.Show("Bookmark Reached: " & e.Bookmark, My.Application.Info.Title, MessageBoxButtons.OK)
    End Sub

    Private Sub _Synth_VisemeReached(ByVal sender As Object, ByVal e As VisemeReachedEventArgs) _
        Handles _Synth.VisemeReached

        'Only display Visemes when text is being spoken asynchronously
        If CheckBoxSpeakSynchronously.Checked = False Then
            'Asynchronous Speaking Here, display Viseme Animation
            If CheckBoxVisemeEnabled.Checked = True Then
                ' Each value from 1 to 21 picks the image with the same number; any other value,
                ' including 0, falls back to Viseme_1.
                Select Case e.Viseme
                    Case 1
                        VisemePicture.Image = My.Resources.Viseme_1
                    Case 2
                        VisemePicture.Image = My.Resources.Viseme_2
                    Case 3
                        VisemePicture.Image = My.Resources.Viseme_3
                    Case 4
                        VisemePicture.Image = My.Resources.Viseme_4
                    Case 5
                        VisemePicture.Image = My.Resources.Viseme_5
                    Case 6
                        VisemePicture.Image = My.Resources.Viseme_6
                    Case 7
                        VisemePicture.Image = My.Resources.Viseme_7
                    Case 8
                        VisemePicture.Image = My.Resources.Viseme_8
                    Case 9
                        VisemePicture.Image = My.Resources.Viseme_9
                    Case 10
                        VisemePicture.Image = My.Resources.Viseme_10
                    Case 11
                        VisemePicture.Image = My.Resources.Viseme_11
                    Case 12
                        VisemePicture.Image = My.Resources.Viseme_12
                    Case 13
                        VisemePicture.Image = My.Resources.Viseme_13
                    Case 14
                        VisemePicture.Image = My.Resources.Viseme_14
                    Case 15
                        VisemePicture.Image = My.Resources.Viseme_15
                    Case 16
                        VisemePicture.Image = My.Resources.Viseme_16
                    Case 17
                        VisemePicture.Image = My.Resources.Viseme_17
                    Case 18
                        VisemePicture.Image = My.Resources.Viseme_18
                    Case 19
                        VisemePicture.Image = My.Resources.Viseme_19
                    Case 20
                        VisemePicture.Image = My.Resources.Viseme_20
                    Case 21
                        VisemePicture.Image = My.Resources.Viseme_21
                    Case Else
                        VisemePicture.Image = My.Resources.Viseme_1
                    End Select
            End If
        End If
    End Sub

    Private Sub TextBoxMain_TextChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles TextBoxMain.TextChanged

    End Sub

    Private Sub PelvaNocomToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Opens a web page in the default browser.
        Call Process.Start("http://sampleworks.example/")
    End Sub

    Private Sub Label3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label3.Click
        ' Application.Exit ends the message loop and closes all forms.
        Call Application.Exit()
    End Sub

    Private Sub StatusStripMain_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
    End Sub

    Private Sub ProgressBar_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub ProgressBar_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles ProgressBar.Click

    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Opens a web page in the default browser.
        Call Process.Start("http://blog.sampleworks.example/2014/11/text-to-speech-voice-synthesizer-open.html")
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens a web page in the default browser.
        Call Process.Start("http://www.sampleworks.example/text-to-speech.html")
    End Sub

End Class
