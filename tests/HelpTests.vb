Imports System.IO

''' <summary>Help and About; Register, the web links and the Upgrader from the main window.</summary>
Public Class HelpTests
    <Fact>
    Public Sub AboutOpensHelpOnItsTopicAndEveryTopicWritesItsPage()
        Ui.Reset()
        Ui.Run(Sub()
                   UiSteps.Fresh()
                   Diary.NewFolder()
                   Dim Main As Form1 = AccountTests.LogIn("alice", "pw")
                   ' Button4 opens Help on its About topic. Each topic's page is expected in
                   ' Temp.htm in the Help folder, where the checks read it.
                   Ui.Invoke(Main, "Button4_LinkClicked")
                   Dim Window As Help = DigitalDiary.My.MyProject.Forms.Help
                   Dim Page As String = Path.Combine(Diary.Folder, "Data/Help/Temp.htm")
                   Assert.True(Window.Visible)
                   Assert.Contains(">About Digital Diary</span>", File.ReadAllText(Page))
                   Assert.Contains("<td>Digital Diary 2.0.4, a desktop diary", File.ReadAllText(Page))
                   For Each Topic As String In Window.List1.Items
                       ' The file is deleted so that each check reads a page written for this
                       ' topic. Setting SelectedItem to Nothing first makes each choice a change,
                       ' even for the topic already selected.
                       File.Delete(Page)
                       Window.List1.SelectedItem = Nothing
                       Window.List1.SelectedItem = Topic
                       Assert.Contains(">" & Topic & "</span>", File.ReadAllText(Page))
                   Next
                   UiSteps.Fresh()
               End Sub)
    End Sub

    <Fact>
    Public Sub RegisterAndTheReminderOpenTheRegistrationWindowAndTheLinksGoToTheSystemOpener()
        Ui.Reset()
        Ui.Run(Sub()
                   UiSteps.Fresh()
                   Diary.NewFolder()
                   Dim Main As Form1 = AccountTests.LogIn("alice", "pw")
                   ' Shown counts the registration windows opened by the Register link and by the
                   ' reminder. Both must come up, so the count reaches 2.
                   Dim Shown As Integer = 0
                   Dim Register As Action(Of Form) = Sub(F)
                                                         Shown += 1
                                                         AccountTests.CancelTrial(F)
                                                         F.Tag = Nothing
                                                     End Sub
                   DigitalDiary.My.MyProject.Forms.CheckIn.Tag = Nothing
                   Ui.Dialogs("CheckIn") = Register
                   Ui.Invoke(Main, "Button6_LinkClicked")
                   ' The reminder's registration window closed by its close box: the clock goes on.
                   Ui.Dialogs("CheckIn") = Sub(F)
                                               Shown += 1
                                               F.Close()
                                           End Sub
                   ' These set the reminder's state so that one Timer1_Tick shows it. NAGR is the
                   ' current minute less 5, so at minute 7 it is 2, and at minute 3 it is -2.
                   NAG = False
                   NAGR = CInt(Format(Now, "mm")) - 5
                   Ui.Invoke(Main, "Timer1_Tick")
                   Assert.Equal(2, Shown)
                   ' The reminder's window closed by its close box must leave Timer1 running.
                   Assert.True(Main.Timer1.Enabled)
                   Assert.Equal("This program is unregistered." & Chr(13) & "Do you want to register?", Ui.Messages.Last())

                   Dim Log As String = Path.Combine(Diary.Folder, "opened.log")
                   ' The opener found first on PATH, from the stubs folder, is expected to write
                   ' each target it opens as a line to the file named by XDG_OPEN_LOG. The ":"
                   ' separator is the Unix PATH form.
                   Environment.SetEnvironmentVariable("XDG_OPEN_LOG", Log)
                   Environment.SetEnvironmentVariable("PATH", Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/bin")) & ":" & Environment.GetEnvironmentVariable("PATH"))
                   Ui.Invoke(Main, "VisitMenuItem_Click")
                   Ui.Invoke(Main, "UpdateMenuItem_Click")
                   Ui.Invoke(Main, "UpgraderMenuItem_Click")
                   Dim Waited As Integer = 0
                   ' The openings may finish after the handlers return, so the test polls every 50
                   ' ms for three lines and gives up after 100 tries, about five seconds.
                   While (Not File.Exists(Log) OrElse File.ReadAllLines(Log).Length < 3) AndAlso Waited < 100
                       Threading.Thread.Sleep(50)
                       Waited += 1
                   End While
                   Dim Opened As String() = {Form1.HomePage, Form1.HomePage, Path.Combine(Diary.Folder, "Upgrader.exe")}
                   ' Both lists are sorted because the three openings may be logged in any order.
                   Assert.Equal(Opened.OrderBy(Function(L) L), File.ReadAllLines(Log).OrderBy(Function(L) L))
                   UiSteps.Fresh()
               End Sub)
    End Sub
End Class
