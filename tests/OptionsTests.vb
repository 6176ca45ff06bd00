Imports System.Drawing
Imports System.IO
Imports System.Reflection

''' <summary>Steps of a user the tests share: a file picked in a dialog, Options closed, a fresh start; and a look into a database.</summary>
Friend Module UiSteps
    ''' <summary>Answers the next file dialog as a user does: a file name typed, then Open or Save.</summary>
    Public Sub Pick(ByVal Dialog As FileDialog, ByVal FileName As String)
        ' An empty folder to show (a file name would show its folder): Mono's dialog makes thumbnails
        ' of a folder's pictures on a thread that can hold it while it closes. The dialog's form is
        ' used again by its next showing.
        Dialog.InitialDirectory = Directory.CreateDirectory(Path.Combine(Diary.Folder, "Dialog")).FullName
        Dialog.FileName = ""
        Ui.Dialogs("DialogForm") = Sub(F)
                                       CType(Field(Dialog, "fileNameComboBox"), ComboBox).Text = FileName
                                       CType(Field(Dialog, "openSaveButton"), Button).PerformClick()
                                       F.Tag = Nothing
                                   End Sub
    End Sub

    Private Function Field(ByVal Dialog As FileDialog, ByVal Name As String) As Object
        Return GetType(FileDialog).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Dialog)
    End Function

    ''' <summary>Presses Options' Close once the harness's answer is done: its question is then answered too.</summary>
    Public Sub CloseOptions(ByVal F As Form)
        F.BeginInvoke(New MethodInvoker(Sub() Ui.Invoke(F, "Command1_Click")))
    End Sub

    ''' <summary>Disposes the program's windows a test left on this thread, so that the next test starts afresh.</summary>
    Public Sub Fresh()
        With DigitalDiary.My.MyProject.Forms
            .Form6 = Nothing
            .RSS = Nothing
            .Help = Nothing
            .Form1 = Nothing
            .Form2 = Nothing
            .CheckIn = Nothing
        End With
    End Sub

    ''' <summary>The first column of a query on a database: a file of the program's Data folder, or a path.</summary>
    Public Function Query(ByVal File As String, ByVal SQL As String) As List(Of String)
        Dim Values As New List(Of String)
        Using Conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Path.Combine(Diary.Folder, "Data", File))
            Conn.Open()
            Using Cmd As New Mono.Data.Sqlite.SqliteCommand(SQL, Conn), Reader As Mono.Data.Sqlite.SqliteDataReader = Cmd.ExecuteReader()
                While Reader.Read()
                    Values.Add(Convert.ToString(Reader(0)))
                End While
            End Using
        End Using
        Return Values
    End Function
End Module

''' <summary>Options (Form6): the list look, autosave and window kept, and the account tab.</summary>
Public Class OptionsTests
    <Fact>
    Public Sub OptionsClosedWithYesAreSavedAndApplyNowAndWhenTheDiaryLoadsAgain()
        Ui.Reset()
        Ui.Run(Sub()
                   UiSteps.Fresh()
                   Diary.NewFolder()
                   Dim Main As Form1 = AccountTests.LogIn("alice", "pw")
                   Main.Location = New Point(40, 30)
                   Ui.Dialogs("Form6") = Sub(F)
                                             Dim O As Form6 = DirectCast(F, Form6)
                                             O.FntClr.SelectedItem = "Brown"
                                             O.StylesCheck.Checked = False
                                             O.BakClr.SelectedItem = "Yellow"
                                             O.ConBold.Checked = True
                                             O.AutoSaveCheck.Checked = True
                                             O.AutoSaveNum.Value = 3
                                             O.StrtPosCombo.SelectedIndex = 0
                                             CloseOptions(F)
                                         End Sub
                   Ui.Invoke(Main, "Command8_LinkClicked")
                   Assert.Equal("Do you want to save changes?", Ui.Messages.Last())
                   Assert.Equal(Color.Brown, Main.ConList.ForeColor)
                   Assert.Equal(Color.Yellow, Main.ConList.BackColor)
                   Assert.False(Main.ConList.StylesEnabled)
                   Assert.True(Main.ConList.TextFont.Bold)
                   Assert.Equal("180", AutoSave)

                   ' Switch user, then the same account again: its diary loads with its options.
                   Ui.Invoke(Main, "Command5_LinkClicked")
                   AutoSave = "False"
                   Dim Login As Form2 = DigitalDiary.My.MyProject.Forms.Form2
                   Login.UserList.SelectedItem = "ALICE"
                   Login.PassTxt.Text = "pw"
                   DigitalDiary.My.MyProject.Forms.CheckIn.Tag = Nothing
                   Ui.Dialogs("CheckIn") = AddressOf AccountTests.CancelTrial
                   Ui.Invoke(Login, "OKButt_Click")
                   Dim Again As Form1 = DigitalDiary.My.MyProject.Forms.Form1
                   Assert.NotSame(Main, Again)
                   Assert.Equal(Color.Brown, Again.ConList.ForeColor)
                   Assert.Equal(Color.Yellow, Again.ConList.BackColor)
                   Assert.Equal(New Point(40, 30), Again.Location)
                   Assert.Equal("180", AutoSave)
                   UiSteps.Fresh()
               End Sub)
    End Sub

    <Fact>
    Public Sub RenamePasswordBackupAndRestoreAndARestoreOfAnotherVersionPasswordOrFileRefused()
        Ui.Reset()
        Ui.Run(Sub()
                   UiSteps.Fresh()
                   Diary.NewFolder()
                   Dim Main As Form1 = AccountTests.LogIn("alice", "pw")
                   Dim R As Reminder = DigitalDiary.My.MyProject.Forms.Reminder
                   R.Show()
                   R.Subj.Text = "Bins"
                   R.Descript.Text = "at 7"
                   Ui.Invoke(R, "Button6_Click")
                   R.Close()
                   Dim O As Form6 = DigitalDiary.My.MyProject.Forms.Form6
                   O.Show()
                   O.Check1.Checked = True
                   O.Text1.Text = "alice2"
                   O.Check2.Checked = True
                   O.Text2.Text = "pw2"
                   O.Text3.Text = "pw2"
                   Ui.Invoke(O, "Command2_Click")
                   Assert.Equal("User: ALICE2", Main.Label5.Text)
                   Assert.False(File.Exists(Path.Combine(Diary.Folder, "Data/ALICE.DAT")))
                   Assert.Equal({"pw2"}, Query("Accounts.mdb", "SELECT DDpass FROM DDAcc WHERE DDuser='ALICE2'").ToArray())
                   Assert.Equal({"pw2"}, Query("ALICE2.DAT", "SELECT profpage FROM DDPro WHERE proflist='ASKEOasd23asd'").ToArray())
                   ' The account's reminder goes with it.
                   R = DigitalDiary.My.MyProject.Forms.Reminder
                   R.Show()
                   Assert.Equal(New Object() {"Bins"}, R.List1.Items.Cast(Of Object).ToArray())
                   R.Close()

                   Dim Backup As String = Path.Combine(Diary.Folder, "alice.DDB")
                   Pick(SfileDia, Backup)
                   Ui.Invoke(O, "Button17_Click")
                   Query("ALICE2.DAT", "INSERT INTO DDContents VALUES ('Later', '', '')")
                   Pick(OfileDia, Backup)
                   Ui.Invoke(O, "Button18_Click")
                   Assert.Equal({"My diary"}, Query("ALICE2.DAT", "SELECT CName FROM DDContents").ToArray())
                   Assert.Equal(1, Main.ConList.Nodes.Count)

                   Dim Other As String = Path.Combine(Diary.Folder, "other.DDB")
                   File.Copy(Backup, Other)
                   Query(Other, "UPDATE DDOption SET OProgVer='1.0.0'")
                   File.WriteAllText(Path.Combine(Diary.Folder, "notes.DDB"), "not a diary")
                   O.Check2.Checked = True
                   O.Text2.Text = "pw3"
                   O.Text3.Text = "pw3"
                   Ui.Invoke(O, "Command2_Click")
                   Ui.Messages.Clear()
                   For Each Refused As String In {Backup, Other, Path.Combine(Diary.Folder, "notes.DDB")}
                       Pick(OfileDia, Refused)
                       Ui.Invoke(O, "Button18_Click")
                   Next
                   Assert.StartsWith("Your current account password mismatch with the backup account password.", Ui.Messages(0))
                   Assert.StartsWith("The account you are trying to restore is created by Digital Diary 1.0.0", Ui.Messages(1))
                   Assert.Equal("The file you selected is not a Digital Diary Account.", Ui.Messages(2))
                   Assert.Equal({"pw3"}, Query("ALICE2.DAT", "SELECT profpage FROM DDPro WHERE proflist='ASKEOasd23asd'").ToArray())
                   UiSteps.Fresh()
               End Sub)
    End Sub
End Class
