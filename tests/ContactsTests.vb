''' <summary>The Contacts window and AddContact on a diary in a temporary folder.</summary>
Public Class ContactsTests
    ''' <summary>
    ''' What a user does in AddContact once it shows: the name, entries as "Type: value", then OK, and
    ''' Cancel when OK leaves the window open. The clicks are posted, so that their message boxes are
    ''' answered as the window's own.
    ''' </summary>
    Private Shared Function Entry(ByVal Name As String, ByVal ParamArray Items() As String) As Action(Of Form)
        Return Sub(W)
                   Dim F As AddContact = DirectCast(W, AddContact)
                   F.ConNameTxt.Text = Name
                   For Each Item As String In Items
                       F.Combo3.SelectedItem = Split(Item, ": ")(0)
                       F.MoreConTxt.Text = Split(Item, ": ")(1)
                       F.Button13.PerformClick()
                   Next
                   F.BeginInvoke(New MethodInvoker(Sub()
                                                       F.Button20.PerformClick()
                                                       If Not F.IsDisposed Then F.Button18.PerformClick()
                                                   End Sub))
               End Sub
    End Function

    ''' <summary>Closes the main window, so that the next login on this thread loads a diary again, and lets the trial window be answered again.</summary>
    Friend Shared Sub LogOut(ByVal Main As Form1)
        Main.Close()
    End Sub

    <Fact>
    Public Sub AddEditSearchAndDeleteContacts()
        Ui.Reset()
        Ui.Run(Sub()
                   Diary.NewFolder()
                   Dim Main As Form1 = AccountTests.LogIn("carol", "pw")
                   Dim Book As Contacts = DigitalDiary.My.MyProject.Forms.Contacts
                   ' With no contacts the window offers to add one.
                   Ui.Dialogs("AddContact") = Entry("Ann", "Telephone: 555-1234", "E-mail: ann@a.org", "E-mail: ann@b.org")
                   Book.Show()
                   Assert.Equal(New Object() {"Ann"}, Book.List1.Items.Cast(Of Object).ToArray())
                   Assert.Contains("ann@a.org", Book.Text1.Lines)
                   Assert.Contains("ann@b.org", Book.Text1.Lines)

                   Ui.Dialogs("AddContact") = Entry("")
                   Ui.Invoke(Book, "Button7_Click")
                   Assert.Equal("You must enter a name for your contact.", Ui.Messages.Last())
                   Ui.Dialogs("AddContact") = Entry("Bob", "Cell phone: 777-0000")
                   Ui.Invoke(Book, "Button7_Click")

                   ' Edit: the saved entries come back as they were added; a rename shows at once.
                   Dim Shown() As Object = Nothing
                   Book.List1.SelectedItem = "Ann"
                   Ui.Dialogs("AddContact") = Sub(W)
                                                  Dim F As AddContact = DirectCast(W, AddContact)
                                                  Shown = F.MoreConLst.Items.Cast(Of Object).ToArray()
                                                  ' A line deleted after the type was changed goes from its own type.
                                                  F.MoreConLst.SelectedItem = "E-mail: ann@b.org"
                                                  F.Combo3.SelectedItem = "Telephone"
                                                  F.Button15.PerformClick()
                                                  Entry("Anna")(W)
                                              End Sub
                   Ui.Invoke(Book, "Button8_Click")
                   Assert.Equal(New Object() {"Telephone: 555-1234", "E-mail: ann@a.org", "E-mail: ann@b.org"}, Shown)
                   Assert.Contains("555-1234", Book.Text1.Lines)
                   Assert.DoesNotContain("ann@b.org", Book.Text1.Lines)
                   Assert.Equal(New Object() {"Anna", "Bob"}, Book.List1.Items.Cast(Of Object).ToArray())
                   Assert.Equal("Anna", Book.Label3.Text)

                   Book.SrchBy.SelectedItem = "Cell phone"
                   Book.SrchFor.Text = "777"
                   Ui.Invoke(Book, "Button1_Click")
                   Assert.Equal(New Object() {"Bob"}, Book.List1.Items.Cast(Of Object).ToArray())
                   Book.SrchBy.SelectedItem = "E-mail"
                   Book.SrchFor.Text = "A.ORG"
                   Ui.Invoke(Book, "Button1_Click")
                   Assert.Equal(New Object() {"Anna"}, Book.List1.Items.Cast(Of Object).ToArray())

                   Ui.Invoke(Book, "Button5_Click")
                   Assert.Equal("Contact deleted.", Ui.Messages.Last())
                   Ui.Invoke(Book, "Button3_Click")
                   Assert.Equal(New Object() {"Bob"}, Book.List1.Items.Cast(Of Object).ToArray())
                   Book.Close()
                   ContactsTests.LogOut(Main)
               End Sub)
    End Sub
End Class
