Imports System.IO

''' <summary>The RSS window: a feed's items, an item's page, its link and the history; Options' RSS tab.</summary>
Public Class RssTests
    ''' <summary>
    ''' Rest is put in unescaped, so a test can give any child elements, or none.
    ''' </summary>
    Private Shared Function Item(ByVal Title As String, ByVal Rest As String) As String
        Return "<item><title>" & Title & "</title>" & Rest & "</item>"
    End Function

    Private Shared ReadOnly Property Page() As String
        Get
            ' The HTML the window writes for the selected item; each read returns the page for the
            ' latest selection.
            Return File.ReadAllText(Path.Combine(Diary.Folder, "Data/RSS/Temp.htm"))
        End Get
    End Property

    <Fact>
    Public Sub AFeedAddedInOptionsIsFetchedAndAnItemShowsItsPageAndLink()
        Ui.Reset()
        Ui.Run(Sub()
                   UiSteps.Fresh()
                   Diary.NewFolder()
                   Dim Main As Form1 = AccountTests.LogIn("alice", "pw")
                   Dim Feed As String = "<rss><channel><title>News</title>" &
                       Item("First", "<link>http://127.0.0.1/1</link><pubDate>Mon, 14 Dec 2026</pubDate><description>First.</description>") &
                       Item("Second", "<link>http://127.0.0.1/2</link><pubDate>Tue, 15 Dec 2026</pubDate><description>Second &lt;b&gt;item&lt;/b&gt;.</description>") &
                       Item("Third", "<link>http://127.0.0.1/3</link><pubDate>Wed, 16 Dec 2026</pubDate><description>Third.</description>") &
                       "</channel></rss>"
                   ' Port 0 lets the system choose a free port, and LocalEndpoint puts that port
                   ' into the feed address.
                   Dim Server As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
                   Server.Start()
                   Dim O As Form6 = DigitalDiary.My.MyProject.Forms.Form6
                   O.Show()
                   ' Both feeds point at the same address, so every fetch, the repeat of "News"
                   ' included, reaches this one listener.
                   For Each Title As String In {"News", "Other News"}
                       O.RSSTitTxt.Text = Title
                       O.RSSLnkTxt.Text = "http://" & Server.LocalEndpoint.ToString() & "/feed.xml"
                       Ui.Invoke(O, "Button1_Click")
                   Next
                   O.Hide()

                   Ui.Invoke(Main, "Button17_LinkClicked")
                   Dim Window As RSS = DigitalDiary.My.MyProject.Forms.RSS
                   Dim Setter As Threading.Thread = Nothing
                   ' Records the thread that last changed the status label, to check later that it
                   ' is the test's window thread.
                   AddHandler Window.Label4.TextChanged, Sub() Setter = Threading.Thread.CurrentThread
                   ' The fetches run as the program starts them; the first answer waits until the window's thread has saved the page meanwhile (at most 3 s).
                   Dim Taken As New Threading.ManualResetEvent(False)
                   ' Set to whether the window's thread ran the queued call within 3 s during the
                   ' first fetch.
                   Dim Free As Boolean = False
                   Threading.Tasks.Task.Run(
                       Sub()
                           ' One connection is accepted for each of the three selections below.
                           For Fetch As Integer = 1 To 3
                               Using Client As Net.Sockets.TcpClient = Server.AcceptTcpClient(), Reader As New StreamReader(Client.GetStream())
                                   ' Reads the request up to the blank line ending its headers.
                                   ' ReadLine returns Nothing at the end of the stream, and
                                   ' Nothing = "" is True, so a closed connection also ends the
                                   ' loop.
                                   Do Until Reader.ReadLine() = "" : Loop
                                   ' If the fetch held the window's thread, this queued call could
                                   ' not run, and WaitOne would time out with Free left False.
                                   Window.BeginInvoke(New MethodInvoker(Sub()
                                                                            Ui.Invoke(Main, "Command12_Click")
                                                                            Taken.Set()
                                                                        End Sub))
                                   If Fetch = 1 Then Free = Taken.WaitOne(3000)
                                   ' Content-Length counts characters, which equal the UTF-8 bytes
                                   ' only because the feed is plain ASCII. The answer ends when
                                   ' the Using block closes the connection.
                                   Dim Answer As Byte() = Text.Encoding.UTF8.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Length: " & Feed.Length & vbCrLf & vbCrLf & Feed)
                                   Client.GetStream().Write(Answer, 0, Answer.Length)
                               End Using
                           Next
                       End Sub)
                   ' The third fetch from the same server is answered too.
                   For Each Title As String In {"News", "Other News", "News"}
                       ' Each selection pumps messages for at most 10 s until the status reads
                       ' "Connected".
                       Window.List1.SelectedItem = Title
                       Dim Until As Date = Now.AddSeconds(10)
                       Do Until Window.Label4.Text = "Connected" OrElse Now > Until
                           Application.DoEvents()
                       Loop
                   Next
                   Server.Stop()
                   Assert.Equal("Connected", Window.Label4.Text)
                   Assert.True(Free)
                   Assert.Same(Threading.Thread.CurrentThread, Setter)
                   ' The items are listed in the feed's order.
                   Assert.Equal({"First", "Second", "Third"}, Window.List2.Items.Cast(Of String).ToArray())

                   ' Selecting an item writes its page. The escaped markup in the description
                   ' stays escaped in the HTML, so it shows as text and not as bold.
                   Window.List2.SelectedItem = "Second"
                   Assert.Contains("Date: Tue, 15 Dec 2026", Page)
                   Assert.Contains(">Second<", Page)
                   ' The description's markup is shown as its text.
                   Assert.Contains("<td>Second &lt;b&gt;item&lt;/b&gt;.</td>", Page)
                   ' The item's page address is kept, so Back can be checked against it.
                   Dim Temp As String = Window.RSSPage.LocationURL
                   ' Button2 opens the item's link in the browser; Back and Forward then move
                   ' through that history.
                   Ui.Invoke(Window, "Button2_Click")
                   Assert.Equal("http://127.0.0.1/2", Window.RSSPage.LocationURL)
                   Ui.Invoke(Window, "BBack_Click")
                   Assert.Equal(Temp, Window.RSSPage.LocationURL)
                   Ui.Invoke(Window, "BForward_Click")
                   Assert.Equal("http://127.0.0.1/2", Window.RSSPage.LocationURL)
                   UiSteps.Fresh()
               End Sub)
    End Sub

    <Fact>
    Public Sub AnItemWithoutLinkDateOrDescriptionTakesNoneFromAnotherItem()
        Ui.Reset()
        Ui.Run(Sub()
                   UiSteps.Fresh()
                   Diary.NewFolder()
                   AccountTests.LogIn("alice", "pw")
                   ' A new window is used and its feed text set directly. RSSGetItems then parses
                   ' it with no network involved.
                   Dim Window As New RSS
                   Window.Show()
                   Window.RSSTxt.Text = "<rss><channel>" & Item("Full", "<link>http://127.0.0.1/full</link><pubDate>Mon, 14 Dec 2026</pubDate><description>Full text.</description>") &
                       Item("Bare", "") & Item("Next", "<link>http://127.0.0.1/next</link><pubDate>Tue, 15 Dec 2026</pubDate><description>Next text.</description>") & "</channel></rss>"
                   Window.RSSGetItems()
                   ' "Full" is shown first, so any link, date or description kept from it would
                   ' show up on "Bare".
                   Window.List2.SelectedItem = "Full"
                   Window.List2.SelectedItem = "Bare"
                   Assert.Contains(">Bare<", Page)
                   Assert.Contains("<td>No Description found.</td>", Page)
                   Assert.DoesNotContain("Date:", Page)
                   Ui.Invoke(Window, "Button2_Click")
                   ' "Bare" has no link, so the browser stays at no address rather than going to
                   ' Full's link.
                   Assert.Equal("", Window.RSSPage.LocationURL)
                   Window.Close()
                   UiSteps.Fresh()
               End Sub)
    End Sub

    <Fact>
    Public Sub AFeedRenamedInOptionsIsSavedTwiceOverItselfAndTheOtherFeedsStay()
        Ui.Reset()
        Ui.Run(Sub()
                   UiSteps.Fresh()
                   Diary.NewFolder()
                   AccountTests.LogIn("alice", "pw")
                   Dim O As Form6 = DigitalDiary.My.MyProject.Forms.Form6
                   O.Show()
                   ' Each link holds its feed's title, space included, so each stored row shows
                   ' which feed it belongs to.
                   For Each Feed As String In {"Local Test", "Feed Two"}
                       O.RSSTitTxt.Text = Feed
                       O.RSSLnkTxt.Text = "http://127.0.0.1/" & Feed
                       Ui.Invoke(O, "Button1_Click")
                   Next
                   ' The feed added last stays selected, with its fields.
                   Assert.Equal("Feed Two", O.RSSLst.SelectedItem)
                   ' The link field shows the selected feed's own link after the add.
                   Assert.Equal("http://127.0.0.1/Feed Two", O.RSSLnkTxt.Text)
                   O.RSSLst.SelectedItem = "Local Test"
                   ' The selected feed gets a new title and is saved twice. The second save falls
                   ' on the record already renamed.
                   O.RSSTitTxt.Text = "A Local Test"
                   Ui.Invoke(O, "Button3_Click")
                   Ui.Invoke(O, "Button3_Click")
                   ' Exactly two rows means neither save added a copy or changed "Feed Two".
                   ' Ordering by title makes the check independent of storage order.
                   Assert.Equal({"A Local Test http://127.0.0.1/Local Test", "Feed Two http://127.0.0.1/Feed Two"},
                                UiSteps.Query("ALICE.DAT", "SELECT RSSTitle || ' ' || RSSLink FROM DDRSS ORDER BY RSSTitle").ToArray())
                   O.Hide()
                   UiSteps.Fresh()
               End Sub)
    End Sub
End Class
