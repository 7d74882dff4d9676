Imports System.Speech.Synthesis
Imports Xunit

Public Class StartTests

    <Fact>
    Sub StartListsTheInstalledVoicesWithTheCurrentOneSelected()
        Dim form As QuasaZo.MainForm = StartMainForm()
        ' The voice is read once, before any assertion, so each check compares against the
        ' synthesizer's state at startup.
        Dim voice As VoiceInfo = Synth(form).Voice

        ' Assert.Equal on two sequences compares them element by element and in order, so the
        ' combo box must list the installed voice names in the synthesizer's order, with none
        ' extra.
        Assert.Equal(Synth(form).GetInstalledVoices().Select(Function(v) v.VoiceInfo.Name), form.ComboBoxVoice.Items.Cast(Of String)())
        Assert.Equal(voice.Name, form.ComboBoxVoice.SelectedItem)
        Assert.Equal(voice.Name, form.LabelVoiceName.Text)
        Assert.Equal("Male", form.LabelVoiceGender.Text)
        Assert.Equal(voice.AdditionalInfo("Vendor"), form.LabelVoiceVendor.Text)
        Assert.Equal("SampleWorks.example QuasaZo Version 1.2", form.Text)
        form.Close()
    End Sub

    <Fact>
    Sub ChoosingAVoiceMakesTheSynthesizerTakeIt()
        Dim form As QuasaZo.MainForm = StartMainForm()
        ' IndexOf returns -1 if no such item exists, so this test needs an installed voice with
        ' exactly this name.
        Dim other As Integer = form.ComboBoxVoice.Items.IndexOf("English (America)")

        form.ComboBoxVoice.SelectedIndex = other

        Assert.Equal("English (America)", Synth(form).Voice.Name)
        Assert.Equal("English (America)", form.LabelVoiceName.Text)
        ' Substring(0, 35) throws if the description is shorter than 35 characters; the label is
        ' expected to hold only that prefix.
        Assert.Equal(Synth(form).Voice.Description.Substring(0, 35), form.LabelVoiceDescription.Text)
        Assert.Equal("English (United States)", form.LabelVoiceCulture.Text)
        form.Close()
    End Sub

    <Fact>
    Sub AVoiceThatIsNotInstalledShowsAnErrorAndKeepsTheVoice()
        ' The answerer is created before the form, so messages raised at startup are counted too,
        ' and Assert.Single then requires exactly one message.
        Using answers As New DialogAnswerer()
            Dim form As QuasaZo.MainForm = StartMainForm()
            Dim voice As String = Synth(form).Voice.Name

            ' The name exists only in the list and not as an installed voice.
            form.ComboBoxVoice.Items.Add("No Such Voice")
            form.ComboBoxVoice.SelectedItem = "No Such Voice"

            Assert.Contains("No matching voice", Assert.Single(answers.Messages))
            Assert.Equal(voice, Synth(form).Voice.Name)
            form.Close()
        End Using
    End Sub

End Class
