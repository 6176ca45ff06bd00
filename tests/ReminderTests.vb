''' <summary>The Reminder window on the account database in a temporary folder.</summary>
Public Class ReminderTests
    <Fact>
    Public Sub AddSaveAndDeleteRemindersAndASubjectTakenTwiceIsRefused()
        Ui.Reset()
        Ui.Run(Sub()
                   Diary.NewFolder()
                   Dim Main As Form1 = AccountTests.LogIn("dave", "pw")
                   ' The login's own messages are dropped, so only the Reminder window's messages
                   ' are counted from here.
                   Ui.Messages.Clear()
                   Dim Window As Reminder = DigitalDiary.My.MyProject.Forms.Reminder
                   Window.Show()
                   ' A subject is kept without the spaces around it.
                   For Each Subject As String In New String() {"Dentist", "Party", "Dentist", " Lunch "}
                       ' The third entry repeats "Dentist" and is refused with one message. "
                       ' Lunch " is listed as "Lunch".
                       Window.Subj.Text = Subject
                       Window.Descript.Text = "at 10"
                       Ui.Invoke(Window, "Button6_Click")
                   Next
                   ' The message's two sentences are joined by a carriage return alone.
                   Dim Taken As String = "There is already reminder has the same subject name." & Chr(13) & "Please choose another subject name."
                   Assert.Equal(New String() {Taken}, Ui.Messages.ToArray())
                   Assert.Equal(New Object() {"Dentist", "Party", "Lunch"}, Window.List1.Items.Cast(Of Object).ToArray())

                   ' Saved under another reminder's subject: refused; under a new one: renamed.
                   Window.List1.SelectedItem = "Dentist"
                   ' Saving the selected "Dentist" under "Party" is refused with a second such
                   ' message. The next save, with a new subject, renames it in place, so "Doctor"
                   ' keeps the first position.
                   Window.Subj.Text = "Party"
                   Ui.Invoke(Window, "Button4_Click")
                   Window.Subj.Text = " Doctor "
                   Window.Descript.Text = "at 11"
                   Window.Date1.Value = New Date(2027, 1, 19)
                   Ui.Invoke(Window, "Button4_Click")
                   Assert.Equal(New Object() {"Doctor", "Party", "Lunch"}, Window.List1.Items.Cast(Of Object).ToArray())
                   Window.List1.SelectedItem = "Party"
                   Ui.Invoke(Window, "Button5_Click")
                   ' Skip(1) passes over the refusal from the adding loop and keeps the save
                   ' refusal, the save and the delete question in order.
                   Assert.Equal(New String() {Taken, "Reminder saved.", "Are you sure you want to delete the current reminder?"}, Ui.Messages.Skip(1).ToArray())
                   Window.Close()

                   ' Opened again: what is stored for this user.
                   Window = DigitalDiary.My.MyProject.Forms.Reminder
                   ' The closed window is gone, so the default instance gives a new one, filled
                   ' only from what was stored. Its first item, "Doctor", shows the description
                   ' and date saved for it.
                   Window.Show()
                   Assert.Equal(New Object() {"Doctor", "Lunch"}, Window.List1.Items.Cast(Of Object).ToArray())
                   Assert.Equal("at 11", Window.Descript.Text)
                   Assert.Equal(New Date(2027, 1, 19), Window.Date1.Value.Date)
                   Window.Close()
                   ContactsTests.LogOut(Main)
               End Sub)
    End Sub
End Class
