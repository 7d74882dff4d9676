Imports System.IO
Imports Xunit

Public Class FileAndSettingsTests

    ''' <summary>
    ''' xUnit builds a new instance for every Fact, so each test gets its own empty folder under the
    ''' temp directory.
    ''' </summary>
    Private ReadOnly _folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    <Fact>
    Sub OpenPutsTheFileInTheBoxAndRemembersItsFolder()
        File.WriteAllText(Path.Combine(_folder, "talk.xml"), "<speak>Hi</speak>")
        ' The answerer's timer closes each dialog that PerformClick opens and blocks on. Each name
        ' enqueued answers one file dialog, and each message box it reads lands in Messages.
        Using answers As New DialogAnswerer()
            Dim form As QuasaZo.MainForm = StartMainForm()
            ' Auto-detect is turned on before the open, so only the markup of the loaded text can
            ' check the SSML box afterwards.
            form.CheckBoxAutoDetectSsml.Checked = True
            answers.FileNames.Enqueue(Path.Combine(_folder, "talk.xml"))

            form.MenuOpenTextFile.PerformClick()

            Assert.Equal("<speak>Hi</speak>", form.TextBoxMain.Text)
            Assert.True(form.CheckBoxTextIsSSML.Checked)
            ' A second open of the same file checks that the dialog now starts in the folder the
            ' first one came from.
            answers.FileNames.Enqueue(Path.Combine(_folder, "talk.xml"))
            form.MenuOpenTextFile.PerformClick()
            Assert.Equal(_folder, form.DialogOpenFile.InitialDirectory)

            ' A file another program holds: the error is shown and the text stays.
            Using New FileStream(Path.Combine(_folder, "talk.xml"), FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                answers.FileNames.Enqueue(Path.Combine(_folder, "talk.xml"))
                form.MenuOpenTextFile.PerformClick()
            End Using
            ' There is only one message because the two earlier opens showed none, so the single
            ' entry is the read error.
            Assert.Single(answers.Messages)
            Assert.Equal("<speak>Hi</speak>", form.TextBoxMain.Text)
            form.Close()
        End Using
    End Sub

    <Fact>
    Sub SaveAsTextKeepsAccentedAndNonLatinLetters()
        Using answers As New DialogAnswerer()
            Dim form As QuasaZo.MainForm = StartMainForm()
            form.TextBoxMain.Text = "Café Ωμέγα"
            answers.FileNames.Enqueue(Path.Combine(_folder, "words.doc"))

            form.MenuSaveAsTextFile.PerformClick()

            ' The dialog got words.doc but the test reads words.txt, so the form puts on its own
            ' extension. Reading with Encoding.Default needs the file to be in that same encoding.
            Assert.Equal("Café Ωμέγα", File.ReadAllText(Path.Combine(_folder, "words.txt"), Text.Encoding.Default))
            form.Close()
        End Using
    End Sub

    <Fact>
    Sub SaveAsXmlWritesUtf8WithAByteOrderMark()
        Using answers As New DialogAnswerer()
            Dim form As QuasaZo.MainForm = StartMainForm()
            form.TextBoxMain.Text = "Café"
            answers.FileNames.Enqueue(Path.Combine(_folder, "words.txt"))

            form.MenuSaveAsXML.PerformClick()

            ' The name given, words.txt, ends up as words.xml. The whole file is compared byte for
            ' byte, so a missing mark or any extra byte fails.
            Assert.Equal({&HEF, &HBB, &HBF, &H43, &H61, &H66, &HC3, &HA9}, File.ReadAllBytes(Path.Combine(_folder, "words.xml")).Select(Function(b) CInt(b)))
            form.Close()
        End Using
    End Sub

    <Fact>
    Sub ExitSavesTheSettingsForTheNextStart()
        File.WriteAllText(Path.Combine(_folder, "talk.txt"), "Hi")
        Using answers As New DialogAnswerer()
            Dim form As QuasaZo.MainForm = StartMainForm()
            answers.FileNames.Enqueue(Path.Combine(_folder, "talk.txt"))
            form.MenuOpenTextFile.PerformClick()
            form.TrackBarRate.Value = 5
            form.TrackBarVolume.Value = 40
            form.CheckBoxSpeakSynchronously.Checked = True
            form.CheckBoxTextIsSSML.Checked = True
            form.CheckBoxAutoDetectSsml.Checked = False

            form.MenuExit.PerformClick()
            Assert.True(form.IsDisposed)

            ' keepSettings skips ResetSettings, so the new form loads what Exit saved.
            form = StartMainForm(keepSettings:=True)
            Assert.Equal(5, form.TrackBarRate.Value)
            Assert.Equal(40, form.TrackBarVolume.Value)
            Assert.True(form.CheckBoxSpeakSynchronously.Checked)
            ' The test never sets this: turning synchronous speaking on cleared visemes, because
            ' the two options exclude each other.
            Assert.False(form.CheckBoxVisemeEnabled.Checked)
            Assert.True(form.CheckBoxTextIsSSML.Checked)
            Assert.Equal(_folder, QuasaZo.My.MySettings.Default.LastOpenFolder)
            form.Close()
        End Using
    End Sub

    <Fact>
    Sub TheCloseLabelSavesTheSettingsToo()
        Dim form As QuasaZo.MainForm = StartMainForm()
        form.TrackBarVolume.Value = 60

        Raise(form.Label3, "OnClick", EventArgs.Empty)
        Application.DoEvents()

        Assert.True(form.IsDisposed)
        ' Reload reads the stored values back, so 60 proves the click saved them and not only that
        ' the setting changed in memory.
        QuasaZo.My.MySettings.Default.Reload()
        Assert.Equal(60, QuasaZo.My.MySettings.Default.Volume)
    End Sub

    <Fact>
    Sub DraggingMovesTheWindowWithTheMouse()
        Dim form As QuasaZo.MainForm = StartMainForm()
        form.Location = New Drawing.Point(100, 50)
        Dim press As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)

        Cursor.Position = New Drawing.Point(150, 60)
        Raise(form, "OnMouseDown", press)
        Cursor.Position = New Drawing.Point(230, 100)
        Raise(form, "OnMouseMove", press)
        Raise(form, "OnMouseUp", press)
        Cursor.Position = New Drawing.Point(300, 200)
        Raise(form, "OnMouseMove", press)

        ' The press is at (150, 60) on a window at (100, 50), and the drag goes to (230, 100). The
        ' window moves by (80, 40) to (180, 90), and the move to (300, 200) after the mouse is up
        ' must change nothing.
        Assert.Equal(New Drawing.Point(180, 90), form.Location)
        form.Close()
    End Sub

End Class
