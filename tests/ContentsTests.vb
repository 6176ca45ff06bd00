Imports System.IO

''' <summary>The content list, Form7 and the page buttons of a diary, through Form1's, Form7's and Index's own handlers.</summary>
Public Class ContentsTests
    ''' <summary>Logs a new user in on a fresh program folder and runs the work on the main window.</summary>
    Friend Shared Sub OnDiary(ByVal User As String, ByVal Work As Action(Of Form1))
        ' Reset runs before Run, so no handler or message from an earlier test is carried into
        ' this one.
        Ui.Reset()
        Ui.Run(Sub()
                   ' The new folder comes first, so the login and Rows, which build their paths on
                   ' Diary.Folder, both use this test's files.
                   Diary.NewFolder()
                   ' Earlier tests on this thread may have left default instances open, and
                   ' closing them here makes the login load a fresh main window.
                   CloseWindows()
                   Dim Main As Form1 = AccountTests.LogIn(User, "pw")
                   ' LogIn creates the account and so leaves its "Account ... created." message
                   ' behind; clearing it here lets Work assert only on its own messages.
                   Ui.Messages.Clear()
                   Try
                       Work(Main)
                   Finally
                       ' This runs even when an assertion in Work fails, so the next test on this
                       ' thread still starts with fresh windows.
                       CloseWindows()
                   End Try
               End Sub)
    End Sub

    ''' <summary>Closes this thread's main window, trial window and content window, so a login meets fresh ones as at a program start.</summary>
    Private Shared Sub CloseWindows()
        DigitalDiary.My.MyProject.Forms.Form1.Close()
        DigitalDiary.My.MyProject.Forms.CheckIn.Dispose()
        Form7.DefInstance.Dispose()
    End Sub

    ''' <summary>What Form7 shows when it opens, then the name and description typed and OK pressed.</summary>
    Friend Shared Function Form7Answer(ByVal Seen As List(Of String), ByVal Name As String, ByVal Description As String, ByVal Icon As String) As Action(Of Form)
        Return Sub(F As Form)
                   Dim W As Form7 = DirectCast(F, Form7)
                   ' The window is recorded before anything is typed into it, as
                   ' title|name|description|icon checked|has image. For example, a New content
                   ' dialog gives "New content|||False|False".
                   Seen.Add(W.Text & "|" & W.Text1.Text & "|" & W.Text2.Text & "|" & W.Check1.Checked & "|" & (W.PBox1.Image IsNot Nothing))
                   W.Text1.Text = Name
                   W.Text2.Text = Description
                   ' An empty Icon leaves the checkbox and the chosen icon as they are. That is
                   ' why a later edit with "" still keeps Book.ico.
                   If Icon <> "" Then
                       W.Check1.Checked = True
                       ' Icon must be the text of an item in LView1; otherwise FindItemWithText
                       ' gives Nothing, and setting Selected on it throws.
                       Dim Item As ListViewItem = W.LView1.FindItemWithText(Icon)
                       W.LView1.FocusedItem = Item
                       Item.Selected = True
                   End If
                   Ui.Invoke(W, "Command1_Click")
                   W.Tag = Nothing ' Form7.DefInstance is the same form the next time it opens
               End Sub
    End Function

    ''' <summary>The rows of the user's diary, one "a|b|..." string a row.</summary>
    Friend Shared Function Rows(ByVal User As String, ByVal SQL As String) As List(Of String)
        Dim Found As New List(Of String)
        ' The file name is the user name in upper case under Data, so "carol" reads Data/CAROL.DAT
        ' in the current Diary.Folder.
        Using Conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Path.Combine(Diary.Folder, "Data", UCase(User) & ".DAT"))
            Conn.Open()
            Using Cmd As New Mono.Data.Sqlite.SqliteCommand(SQL, Conn), R As Mono.Data.Sqlite.SqliteDataReader = Cmd.ExecuteReader()
                While R.Read()
                    ' Each column goes through Convert.ToString and the columns are joined with
                    ' "|". A LIKE result of 1 becomes "1", and a DBNull becomes "", so a row reads
                    ' like "Job|Work notes|1".
                    Found.Add(String.Join("|", Enumerable.Range(0, R.FieldCount).Select(Function(i) Convert.ToString(R(i)))))
                End While
            End Using
        End Using
        ' A query that matches nothing gives an empty list, not Nothing.
        Return Found
    End Function

    <Fact>
    Public Sub NewEditDuplicateAndDeleteAContent()
        OnDiary("carol", Sub(Main)
                             Dim Seen As New List(Of String)
                             Ui.Dialogs("Form7") = Form7Answer(Seen, "Work", "Work notes", "Book.ico")
                             ' The answer creates "Work" with Book.ico, and the new content
                             ' becomes the selected node with a single empty page.
                             Ui.Invoke(Main, "Command3_LinkClicked")
                             Assert.Equal("Work", Main.ConList.SelectedNode.Text)
                             Assert.NotNull(Main.ConList.SelectedNode.Image)
                             Assert.Equal("Page: 1 of 1", Main.Label2.Text)
                             Main.Text1.Text = "first page"
                             ' This saves "first page" as Work's page, which the duplicate below
                             ' is expected to copy.
                             Ui.Invoke(Main, "Command12_Click")

                             ' This renames Work to Job; the empty icon keeps Book.ico, as the
                             ' query below confirms for Job.
                             Ui.Dialogs("Form7") = Form7Answer(Seen, "Job", "Work notes", "")
                             Ui.Invoke(Main, "Command9_LinkClicked")
                             Assert.Equal("Job", Main.Label8.Text)
                             Assert.Equal("Job", Main.ConList.SelectedNode.Text)

                             Ui.Dialogs("Form7") = Form7Answer(Seen, "Job copy", "A copy", "")
                             ' The duplicate takes the new name and description, but its page text
                             ' and its icon come from Job.
                             Ui.Invoke(Main, "Button1_LinkClicked")
                             Assert.Equal("Job copy", Main.Label8.Text)
                             Assert.Equal("first page", Main.Text1.Text)
                             ' The first dialog opens empty. The edit dialog shows Work's saved
                             ' name, description and checked icon. The duplicate dialog shows
                             ' Job's values, and the rename is already visible in it.
                             Assert.Equal(New String() {"New content|||False|False", "Edit content|Work|Work notes|True|True", "Duplicate content|Job|Work notes|True|True"}, Seen.ToArray())
                             Assert.Equal(New String() {"My diary", "Job", "Job copy"}, Main.ConList.Nodes.Select(Function(N) N.Text).ToArray())
                             ' CIcon LIKE '%Book.ico' gives 1 when the stored icon path ends in
                             ' Book.ico, so "1" on both rows shows that the copy kept the icon.
                             Dim Icons As List(Of String) = Rows("carol", "SELECT CName, CDescription, CIcon LIKE '%Book.ico' FROM DDContents WHERE CName LIKE 'Job%'")
                             Assert.Equal(New String() {"Job|Work notes|1", "Job copy|A copy|1"}, Icons.ToArray())

                             ' This deletes the current content, "Job copy", and the view falls
                             ' back to the first content, "My diary".
                             Ui.Invoke(Main, "Command2_LinkClicked")
                             Assert.Equal(New String() {"My diary", "Job"}, Main.ConList.Nodes.Select(Function(N) N.Text).ToArray())
                             Assert.Equal("My diary", Main.Label8.Text)
                             ' Only Job's page remains under a Job name, which shows that the
                             ' copy's page rows went with it. The total of 2 counts My diary's
                             ' page plus Job's page.
                             Assert.Equal(New String() {"Job|1"}, Rows("carol", "SELECT proflist, pageno FROM DDPro WHERE proflist LIKE 'Job%'").ToArray())
                             Assert.Equal("Total pages: 2", Main.Label7.Text)
                         End Sub)
    End Sub

    <Fact>
    Public Sub NewSavePreviousNextIndexAndDeletePages()
        OnDiary("dan", Sub(Main)
                           Main.Text1.Text = "one"
                           Ui.Invoke(Main, "SaveMenuItem_Click")
                           ' Command7 and NewMenuItem each add a page after the current one; three
                           ' saves then give three pages.
                           Ui.Invoke(Main, "Command7_LinkClicked")
                           Main.Text1.Text = "two"
                           Ui.Invoke(Main, "Command12_Click")
                           Ui.Invoke(Main, "NewMenuItem_Click")
                           Main.Text1.Text = "three"
                           Ui.Invoke(Main, "Command12_Click")
                           Assert.Equal("Page: 3 of 3", Main.Label2.Text)
                           ' On the last page, Next is disabled and Previous is enabled.
                           Assert.False(Main.NextPageMenuItem.Enabled)
                           Assert.True(Main.PreviousPageMenuItem.Enabled)

                           Ui.Invoke(Main, "Command4_Click")
                           ' Two steps back from page 3 land on page 1, where Previous turns off;
                           ' one step forward then shows "two".
                           Ui.Invoke(Main, "Command4_Click")
                           Assert.Equal("one", Main.Text1.Text)
                           Assert.False(Main.PreviousPageMenuItem.Enabled)
                           Ui.Invoke(Main, "Command1_Click")
                           Assert.Equal("two", Main.Text1.Text)

                           ' This deletes page 2 ("two"). Page 3 moves up, so "three" shows as
                           ' page 2 of 2.
                           Ui.Invoke(Main, "Command6_LinkClicked")
                           Assert.Equal("three", Main.Text1.Text)
                           Assert.Equal("Page: 2 of 2", Main.Label2.Text)
                           Assert.Equal("Total pages: 2", Main.Label7.Text)

                           Ui.Dialogs("Index") = Sub(F)
                                                     Dim W As Index = DirectCast(F, Index)
                                                     ' The first entry of the index list opens page 1 of
                                                     ' the current content.
                                                     W.List2.SelectedIndex = 0
                                                     Ui.Invoke(W, "Button1_Click")
                                                 End Sub
                           Ui.Invoke(Main, "IndexMenuItem_Click")
                           Assert.Equal("one", Main.Text1.Text)
                           Assert.Equal("Page: 1 of 2", Main.Label2.Text)
                           ' The query shows page numbers 1 and 2 with no gap, so the page rows
                           ' were renumbered after the delete, not only the labels.
                           Assert.Equal(New String() {"1", "2"}, Rows("dan", "SELECT pageno FROM DDPro WHERE proflist = 'My diary' ORDER BY pageno").ToArray())

                           ' Index opens the page its entry names, "Page 10" listed before "Page 2".
                           For Page As Integer = 3 To 10
                               ' Eight more pages make ten in all, so that "Page 10" sorts before
                               ' "Page 2" in the index list.
                               Ui.Invoke(Main, "Command7_LinkClicked")
                               Main.Text1.Text = "page " & Page
                               Ui.Invoke(Main, "Command12_Click")
                           Next
                           Ui.Dialogs("Index") = Sub(F)
                                                     Dim W As Index = DirectCast(F, Index)
                                                     ' The entry is chosen by its text rather than by its
                                                     ' position, so the check does not depend on the
                                                     ' list's order.
                                                     W.List2.SelectedItem = "Page 10"
                                                     Ui.Invoke(W, "Button1_Click")
                                                 End Sub
                           Ui.Invoke(Main, "IndexMenuItem_Click")
                           Assert.Equal("page 10", Main.Text1.Text)
                           Assert.Equal("Page: 10 of 10", Main.Label2.Text)

                           ' A save that fails is told, and the next one saves.
                           Dim UserFile As String = Path.Combine(Diary.Folder, "Data", "DAN.DAT")
                           ' With the user's DAT file moved away, the next save cannot reach the
                           ' diary.
                           File.Move(UserFile, UserFile & ".away")
                           Main.Text1.Text = "ten"
                           Ui.Invoke(Main, "Command12_Click")
                           Assert.Equal("Not saved", Main.Status.Text)
                           ' After the failure the cursor is back to the arrow, and the status
                           ' reports the failure.
                           Assert.Equal(Cursors.Arrow, Main.Cursor)
                           File.Move(UserFile & ".away", UserFile)
                           Ui.Invoke(Main, "Command12_Click")
                           Assert.Equal("Saved", Main.Status.Text)
                           ' "page 10" does not contain "ten", so this counts only the saved text.
                           ' A count of 1 shows that the failed save left no row and the retry
                           ' wrote exactly one.
                           Assert.Equal(1, Rows("dan", "SELECT pageno FROM DDPro WHERE profpage LIKE '%ten%'").Count)
                       End Sub)
    End Sub

    <Fact>
    Public Sub AfterSwitchUserIndexAndTheContentDialogOpenOnTheNewMainWindow()
        OnDiary("fay", Sub(Main)
                           Dim Listed As New List(Of String)
                           Dim Owners As New List(Of Form)
                           Dim OpenFirstPage As Action(Of Form) = Sub(F)
                                                                      Dim W As Index = DirectCast(F, Index)
                                                                      Owners.Add(W.Owner)
                                                                      ' Each Index opening records its owner and the
                                                                      ' content names it lists, then opens page 1 of "My
                                                                      ' diary".
                                                                      Listed = W.List1.Items.Cast(Of String).ToList()
                                                                      W.List1.SelectedItem = "My diary"
                                                                      W.List2.SelectedIndex = 0
                                                                      Ui.Invoke(W, "Button1_Click")
                                                                  End Sub
                           Ui.Dialogs("Index") = OpenFirstPage
                           ' This first Index opening belongs to fay's main window, which is why
                           ' its owner is skipped in the last assertion.
                           Ui.Invoke(Main, "Button2_LinkClicked")
                           Ui.Dialogs("Form7") = Form7Answer(New List(Of String), "Work", "", "")
                           Ui.Invoke(Main, "Command3_LinkClicked")
                           Ui.Invoke(Main, "Command5_LinkClicked")

                           ' Main now holds the main window loaded for gus, and the dialogs below
                           ' must open on that window.
                           Main = AccountTests.LogIn("gus", "pw")
                           Ui.Dialogs("Form7") = Sub(F)
                                                     Owners.Add(F.Owner)
                                                     Form7Answer(New List(Of String), "Home", "", "")(F)
                                                 End Sub
                           Ui.Invoke(Main, "Command3_LinkClicked")
                           Assert.Equal("Home", Main.Label8.Text)
                           Ui.Dialogs("Index") = OpenFirstPage
                           Ui.Invoke(Main, "Button2_LinkClicked")
                           Assert.Equal("My diary", Main.Label8.Text)
                           ' Only gus's contents are listed, "Home" and "My diary", so fay's
                           ' "Work" does not reach the new user's Index.
                           Assert.Equal(New String() {"Home", "My diary"}, Listed.ToArray())
                           ' Skip(1) drops fay's entry. What remains is the Form7 and Index
                           ' openings after the switch, and both must be owned by gus's main
                           ' window.
                           Assert.Equal(New Form() {Main, Main}, Owners.Skip(1).ToArray())
                       End Sub)
    End Sub

    <Fact>
    Public Sub AnEmptyOrTakenNameIsRefusedAndTheLastContentAndPageAreKept()
        OnDiary("erin", Sub(Main)
                            ' Form7 as New content opens it, shown here so that its messages come outside a dialog's answer.
                            Dim W As Form7 = Form7.DefInstance
                            W.Text = "New content"
                            W.Text1.Text = ""
                            W.Show()
                            ' An empty name gives the first message, and no content is created.
                            Ui.Invoke(W, "Command1_Click")
                            ' "MY DIARY" differs from the existing "My diary" only in case, yet it
                            ' is refused as taken.
                            W.Text1.Text = "MY DIARY"
                            Ui.Invoke(W, "Command1_Click")
                            Ui.Invoke(W, "Command2_Click")
                            ' With one content left, deleting it is refused with the third
                            ' message, and one node remains.
                            Ui.Invoke(Main, "Command2_LinkClicked")
                            Assert.Equal(New String() {"You must enter a name for the new content.", "There is content has the same name, change the name of the new content.", "The last content cannot be deleted."}, Ui.Messages.ToArray())
                            Assert.Equal(1, Main.ConList.Nodes.Count)

                            Main.Text1.Text = "only page"
                            Ui.Invoke(Main, "Command12_Click")
                            ' Deleting the only page leaves an empty page 1 of 1, not a content
                            ' without pages.
                            Ui.Invoke(Main, "Command6_LinkClicked")
                            Assert.Equal("", Main.Text1.Text)
                            Assert.Equal("Page: 1 of 1", Main.Label2.Text)
                            ' The subquery counts each content's pages, so "My diary|1" shows that
                            ' one content with one page row remains.
                            Assert.Equal(New String() {"My diary|1"}, Rows("erin", "SELECT CName, (SELECT count(*) FROM DDPro WHERE proflist = CName) FROM DDContents").ToArray())
                        End Sub)
    End Sub

    <Fact>
    Public Sub AFileAfterOneWithItsOwnIconTakesTheIconOfItsType()
        ' This test runs off the UI thread; it only needs the folder with its List Icons files.
        Diary.NewFolder()
        Dim Files As New ListView
        For Each Name As String In New String() {"a.txt", "b.exe", "c.txt"}
            Dim Copy As String = Path.Combine(Diary.Folder, Name)
            File.Copy(Path.Combine(Diary.Folder, "List Icons", "Default.ico"), Copy)
            ' Tag holds each copy's full path; the copies all come from Default.ico, so only the
            ' file type tells the three apart.
            Files.Items.Add(Name).Tag = Copy
        Next
        Using W As New Form7
            ' The form is created and disposed without being shown; only GetFileIcons is used.
            W.GetFileIcons(Files)
        End Using
        ' a.txt and c.txt both get index 1 and b.exe gets 0, so c.txt, coming after b.exe, takes
        ' the same index as the first .txt file.
        Assert.Equal(New Integer() {1, 0, 1}, Files.Items.Cast(Of ListViewItem).Select(Function(I) I.ImageIndex).ToArray())
    End Sub
End Class
