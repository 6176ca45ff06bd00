Imports System.IO

''' <summary>Dictation into the page through the speech button, the recogniser hearing a phrase file.</summary>
Public Class SpeechTests
    ' Lets the program's timers run until the page holds the text, or the time is up.
    Private Shared Sub WaitFor(ByVal Page As RichTextBox, ByVal Text As String, ByVal Millis As Integer)
        ' Polls every 20 ms, letting timers and queued work run through DoEvents.
        Dim Until As Date = Now.AddMilliseconds(Millis)
        While Now < Until AndAlso Not Page.Text.Contains(Text)
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    <Fact>
    Public Sub PhrasesReachThePageUntilTheSecondClick()
        Ui.Reset()
        Ui.Run(Sub()
                   Diary.NewFolder()
                   Dim Phrases As String = Path.Combine(Diary.Folder, "phrases.txt")
                   File.WriteAllLines(Phrases, New String() {"hello world", "second phrase", "third phrase"})
                   ' Set before logging in, so the recogniser reads its phrases from this file
                   ' when it starts.
                   Environment.SetEnvironmentVariable("DD_SPEECH_FILE", Phrases)
                   Dim Main As Form1 = AccountTests.LogIn("fred", "pw")
                   Ui.Invoke(Main, "SpeechRecButt_LinkClicked")
                   Assert.Equal("Speech Recognition Enabled", Main.Status.Text)
                   ' Each heard phrase is added with a trailing space. The wait stops once the
                   ' second phrase is in, before the third arrives.
                   WaitFor(Main.Text1, "second phrase", 3000)
                   Assert.Equal("hello world second phrase ", Main.Text1.Text)

                   ' The second click turns recognition off.
                   Ui.Invoke(Main, "SpeechRecButt_LinkClicked")
                   Assert.Equal("Speech Recognition Disabled", Main.Status.Text)
                   ' "third" should never arrive, so this wait runs its full second and the page
                   ' stays as it was.
                   WaitFor(Main.Text1, "third", 1000)
                   Assert.Equal("hello world second phrase ", Main.Text1.Text)
                   ContactsTests.LogOut(Main)
               End Sub)
    End Sub
End Class
