''' <summary>The login window and the main window on a user's diary.</summary>
Public Class AccountTests
    ''' <summary>The trial window that comes back as a diary loads: its own Cancel.</summary>
    Public Shared Sub CancelTrial(ByVal W As Form)
        ' DirectCast throws InvalidCastException if the window handed to this answer is not a
        ' CheckIn.
        DirectCast(W, CheckIn).CMD2.PerformClick()
    End Sub

    ''' <summary>Creates the account through the login window's own code and logs in: the main window loads the diary.</summary>
    Friend Shared Function LogIn(ByVal User As String, ByVal Password As String) As Form1
        ' My.MyProject.Forms keeps one default instance per thread, so this is the same Form2 that
        ' later logins on this thread reuse.
        Dim Window As Form2 = DigitalDiary.My.MyProject.Forms.Form2
        Window.Show()
        Window.NewUserTxt.Text = User
        Window.NewPassTxt.Text = Password
        Window.ConfirmTxt.Text = Password
        ' The account has to be created first, so that the OK click below logs into an account
        ' that exists.
        Ui.Invoke(Window, "NewButt_Click")
        ' This handler has to be registered before the OK click, because that click loads the
        ' diary, and loading the diary shows the trial window.
        Ui.Dialogs("CheckIn") = AddressOf CancelTrial
        Window.PassTxt.Text = Password
        Ui.Invoke(Window, "OKButt_Click")
        ' This is read after the login, so it returns the main window that the login loaded.
        Return DigitalDiary.My.MyProject.Forms.Form1
    End Function

    <Fact>
    Public Sub CreateAnAccountLogInAndTheDiaryLoadsItsContent()
        Ui.Reset()
        Ui.Run(Sub()
                   ' A fresh folder holds no accounts, so the first "alice" below is new and is
                   ' not already taken.
                   Diary.NewFolder()
                   Dim Login As Form2 = DigitalDiary.My.MyProject.Forms.Form2
                   Login.Show()
                   Login.NewUserTxt.Text = "alice"
                   Login.NewPassTxt.Text = "pw"
                   ' "other" differs from "pw", so this click raises only the first expected
                   ' message and creates nothing.
                   Login.ConfirmTxt.Text = "other"
                   Ui.Invoke(Login, "NewButt_Click")
                   Login.ConfirmTxt.Text = "pw"
                   Ui.Invoke(Login, "NewButt_Click")
                   ' "Alice" differs from the created "alice" only in case, and the account was
                   ' reported as ALICE, so this click meets a taken name.
                   Login.NewUserTxt.Text = "Alice"
                   Login.NewPassTxt.Text = "pw"
                   Login.ConfirmTxt.Text = "pw"
                   Ui.Invoke(Login, "NewButt_Click")
                   ' The three clicks give these three messages in this order: a mismatch, a
                   ' creation, then a refusal.
                   Assert.Equal(New String() {"The password and its confirmation differ.", "Account ALICE created.", "There is an account with this name, choose another name."}, Ui.Messages.ToArray())
                   Login.PassTxt.Text = "bad"
                   ' A wrong password loads no diary, so no trial window comes and no handler is
                   ' needed yet.
                   Ui.Invoke(Login, "OKButt_Click")
                   Assert.Equal("Wrong password.", Ui.Messages.Last())

                   ' This is registered before the correct login, since that login loads the diary
                   ' and brings up the trial window.
                   Ui.Dialogs("CheckIn") = AddressOf CancelTrial
                   Login.PassTxt.Text = "pw"
                   Ui.Invoke(Login, "OKButt_Click")
                   Dim Main As Form1 = DigitalDiary.My.MyProject.Forms.Form1
                   Assert.Equal("User: ALICE", Main.Label5.Text)
                   Assert.Equal("My diary", Main.Label8.Text)
                   ' A new diary holds one content, "My diary", with one page, so both counts read
                   ' 1.
                   Assert.Equal("Page: 1 of 1", Main.Label2.Text)
                   Assert.Equal("Total pages: 1", Main.Label7.Text)
                   Assert.True(Main.Visible)
                   Assert.True(Main.Enabled)
                   Assert.False(Login.Visible)
               End Sub)
    End Sub
End Class
