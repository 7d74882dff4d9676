Imports System.Reflection
Imports System.Speech.Synthesis
Imports System.Threading
Imports System.ComponentModel
Imports System.Configuration

' Starts MainForm the way the program does and drives it as a user would.
Friend Module Driver

    Private Class StartingApplication
        Inherits QuasaZo.My.MyApplication

        Function CreateMainForm() As QuasaZo.MainForm
            OnCreateMainForm()
            Return CType(MainForm, QuasaZo.MainForm)
        End Function
    End Class

    ' My.Application's OnCreateMainForm, then Show, which raises Load. The settings go back to
    ' their defaults first unless keepSettings is set.
    Function StartMainForm(Optional keepSettings As Boolean = False) As QuasaZo.MainForm
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        If Not keepSettings Then ResetSettings()
        Dim form As QuasaZo.MainForm = New StartingApplication().CreateMainForm()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ' Mono's ApplicationSettingsBase.Reset keeps the saved values, so each is set back by hand.
    Sub ResetSettings()
        Dim settings As QuasaZo.My.MySettings = QuasaZo.My.MySettings.Default
        For Each p As SettingsProperty In settings.Properties
            settings(p.Name) = TypeDescriptor.GetConverter(p.PropertyType).ConvertFromInvariantString(CStr(p.DefaultValue))
        Next
        settings.Save()
    End Sub

    Function Synth(form As QuasaZo.MainForm) As SpeechSynthesizer
        Return CType(GetType(QuasaZo.MainForm).GetProperty("_Synth", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), SpeechSynthesizer)
    End Function

    ' Pumps the form's messages until the condition holds; fails after the given seconds.
    Sub Pump(condition As Func(Of Boolean), Optional seconds As Integer = 30)
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        Do Until condition()
            If Date.Now > deadline Then Throw New TimeoutException("The form did not get there in time.")
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ' What the control does when the user clicks it or moves the mouse over it.
    Sub Raise(control As Control, onEvent As String, e As EventArgs)
        GetType(Control).GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    Sub Pump(seconds As Double)
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        Pump(Function() Date.Now > deadline)
    End Sub

End Module

' Answers the dialogs a job opens, as a user would: a message box is read and closed with its
' first button; a file dialog gets the next of FileNames typed into its name box and is accepted.
Friend Class DialogAnswerer
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly FileNames As New Queue(Of String)
    Private WithEvents _timer As New Windows.Forms.Timer With {.Interval = 50, .Enabled = True}

    Private Sub Answer() Handles _timer.Tick
        For Each dialog As Form In Application.OpenForms
            If TypeOf dialog Is QuasaZo.MainForm Then Continue For
            Dim boxes As List(Of ComboBox) = dialog.Controls.OfType(Of ComboBox)().ToList()
            If boxes.Count > 1 Then
                boxes(1).Text = FileNames.Dequeue()
                dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
            Else
                ' Mono's message box keeps its text in this field.
                Messages.Add(CStr(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)))
                dialog.Controls.OfType(Of Button)().First().PerformClick()
            End If
            Return
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
    End Sub
End Class
