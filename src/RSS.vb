Imports System.Math
Imports System.Data
Imports System.Data.OleDb
Imports System.Net

''' <summary>
''' A feed reader window: choosing a feed in List1 downloads it, its item titles fill List2, and the
''' chosen item is shown as a small page in RSSPage.
''' </summary>
Public Class RSS
    Dim VRSSCmbo As New ComboBox
    ''' <summary>
    ''' List2_SelectedIndexChanged fills this from the selected item's &lt;link&gt;, and Button2
    ''' opens it. It is emptied before each lookup, so an item without a link leaves it empty.
    ''' </summary>
    Dim RSSLink As String
    ''' <summary>
    ''' These hold the date line and description for the page built in List2_SelectedIndexChanged.
    ''' Both are HTML-encoded before they go into the page.
    ''' </summary>
    Dim RSSDate As String
    Dim RSSDesc As String
    'Delegate
    Public Delegate Sub OnCompleteDelegate(ByVal htmlDoc As mshtml.IHTMLDocument2)

    ''' <summary>
    ''' Each DocumentComplete of RSSPage sets this, and the Back, Forward and history checks read
    ''' it. It stays Nothing until a first page has loaded.
    ''' </summary>
    Protected htmlDocActiveX As mshtml.IHTMLDocument2

    ''' <summary>
    ''' The feed download runs on this thread. Each new List1 choice aborts the previous thread
    ''' before starting another.
    ''' </summary>
    Dim RSSThread As System.Threading.Thread
    Dim wc As New WebClient
    Dim s As IO.Stream
    Dim sr As IO.StreamReader

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = DDImgLst.LoadIco("DD.ico")
    End Sub

    ''' <summary>
    ''' Scans the decoded feed in RSSTxt for each "&lt;item&gt;" and lists the text of the first
    ''' "&lt;title&gt;" after it in List2. List2_SelectedIndexChanged later finds the item again by
    ''' that exact title.
    ''' </summary>
    Public Sub RSSGetItems()
        Dim ItemStart() As Integer
        Dim TitleTag() As Integer
        ' Any error stops the scan quietly, leaving the titles listed so far.
        Try
            List2.Items.Clear()
            ReDim ItemStart(1)
            ReDim TitleTag(1)
            ' InStr positions are 1-based and its start argument must be at least 1, so the search
            ' begins at the first character.
            ItemStart(1) = 1
            Do
1:              ItemStart(0) = InStr(ItemStart(1), RSSTxt.Text, "<item>")
                If ItemStart(0) = 0 Then
                    Exit Do
                End If

                ' "<title>" is 7 characters, so its 1-based position plus 6 is the 0-based index
                ' that Select takes for the first title character.
                TitleTag(0) = InStr(ItemStart(0), RSSTxt.Text, "<title>") + 6
                ' Subtracting 1 turns the 1-based position of "</title>" into a 0-based index, so
                ' the difference below is the title length. For "<title>Hi</title>" at position 1,
                ' the start is 7 and the end 9, so Select(7, 2) picks "Hi".
                TitleTag(1) = InStr(TitleTag(0), RSSTxt.Text, "</title>") - 1
                RSSTxt.Select(TitleTag(0), TitleTag(1) - TitleTag(0))
                List2.Items.Add(RSSTxt.SelectedText)

                ' Resuming two characters past this "<item>" skips it, so the next pass finds the
                ' following one.
                ItemStart(1) = ItemStart(0) + 2 ' Next item to start search.
            Loop
        Catch
        End Try
    End Sub

    Private Sub BBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BBack.Click
        ' history.go moves one step back with -1, or forward with 1 below, in the current
        ' document's window history.
        Dim history As mshtml.HTMLHistory = htmlDocActiveX.parentWindow.history
        Dim dir As Object = -1
        history.go(dir)
    End Sub

    Private Sub BForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BForward.Click
        Dim history As mshtml.HTMLHistory = htmlDocActiveX.parentWindow.history
        Dim dir As Object = 1
        history.go(dir)
    End Sub

    ''' <summary>
    ''' Both buttons are switched together: any history at all enables Back and Forward alike,
    ''' whichever direction is actually available.
    ''' </summary>
    Protected Sub EnableNavIfHistory()
        'adjust Back and Forward buttons according to current history
        If htmlDocActiveX Is Nothing OrElse htmlDocActiveX.parentWindow.history.length = 0 Then
            BBack.Enabled = False
            BForward.Enabled = False
        Else
            BBack.Enabled = True
            BForward.Enabled = True
        End If
    End Sub

    Private Sub RSSPage_DocumentComplete(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_DocumentCompleteEvent) Handles RSSPage.DocumentComplete
        htmlDocActiveX = CType(RSSPage.Document, mshtml.IHTMLDocument2)
        ' Invoke runs OnComplete on the form's thread and waits for it to finish.
        Me.Invoke(New OnCompleteDelegate(AddressOf Me.OnComplete), New Object() {htmlDocActiveX})
    End Sub

    'This gets executed in the UI thread.
    Public Sub OnComplete(ByVal htmlDoc As mshtml.IHTMLDocument2)
        EnableNavIfHistory()
    End Sub

    ''' <summary>
    ''' Rebuilds a small HTML page for the chosen title from its item's date and description, writes
    ''' it to Temp.htm under DPath and shows it in RSSPage.
    ''' </summary>
    Private Sub List2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List2.SelectedIndexChanged

        Label4.ForeColor = System.Drawing.Color.Blue
        Label4.Text = "Loading..."

        Dim ItemStart() As Integer
        Dim LinkTag() As Integer
        Dim DateTag() As Integer
        Dim DescTag() As Integer
        Try
            ReDim ItemStart(1)
            ReDim DescTag(1)
            ReDim LinkTag(1)
            ReDim DateTag(1)
            ' The item is found by its title tag, from the first item on: the same text elsewhere in
            ' the feed is not the item.
            ItemStart(1) = InStr(RSSTxt.Text, "<item>")
            ' With two items of the same title, the first one from the first "<item>" on is always
            ' the one shown.
            ItemStart(0) = InStr(ItemStart(1), RSSTxt.Text, "<title>" & CStr(List2.SelectedItem) & "</title>")
            If ItemStart(0) = 0 Then
                Exit Sub
            End If
            ' The item ends at its "</item>": a tag after it belongs to another item.
            ItemStart(1) = InStr(ItemStart(0), RSSTxt.Text, "</item>")
            RSSLink = ""
            RSSDate = ""

            ' "<link>" is 6 characters, so adding 5 gives the 0-based start of the link. A missing
            ' tag makes InStr return 0, which shows here as exactly 5.
            LinkTag(0) = InStr(ItemStart(0), RSSTxt.Text, "<link>") + 5
            ' A tag past "</item>" belongs to a later item. With no "</item>" at all the end is 0,
            ' so every found tag counts as past it: link and date stay empty and the description
            ' reads "No Description found."
            If LinkTag(0) = 5 Or LinkTag(0) > ItemStart(1) Then
                GoTo 1
            End If
            LinkTag(1) = InStr(LinkTag(0), RSSTxt.Text, "</link>") - 1
            RSSTxt.Select(LinkTag(0), LinkTag(1) - LinkTag(0))
            RSSLink = RSSTxt.SelectedText

1:          DateTag(0) = InStr(ItemStart(0), RSSTxt.Text, "<pubDate>") + 8
            ' The same offsets apply here with "<pubDate>", which is 9 characters, and below with
            ' "<description>", which is 13, hence 8 and 12.
            If DateTag(0) = 8 Or DateTag(0) > ItemStart(1) Then
                GoTo 2
            End If
            DateTag(1) = InStr(DateTag(0), RSSTxt.Text, "</pubDate>") - 1
            RSSTxt.Select(DateTag(0), DateTag(1) - DateTag(0))
            RSSDate = "Date: " & WebUtility.HtmlEncode(RSSTxt.SelectedText)

2:          DescTag(0) = InStr(ItemStart(0), RSSTxt.Text, "<description>") + 12
            If DescTag(0) = 12 Or DescTag(0) > ItemStart(1) Then
                RSSDesc = "No Description found."
            Else
                DescTag(1) = InStr(DescTag(0), RSSTxt.Text, "</description>") - 1
                RSSTxt.Select(DescTag(0), DescTag(1) - DescTag(0))
                ' A description of only spaces counts as none.
                If Trim(RSSTxt.SelectedText) = "" Then
                    RSSDesc = "No Description found."
                Else
                    ' Feed markup was decoded to "<" and ">" on download, so encoding it here
                    ' shows any markup in the description as text instead of rendering it.
                    RSSDesc = WebUtility.HtmlEncode(RSSTxt.SelectedText)
                End If
            End If

3:          RSSFile.Text = "<!DOCTYPE html PUBLIC " & """-//W3C//DTD XHTML 1.0 Transitional//EN"" """ & "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd" & """><html xmlns=" & """http://www.w3.org/1999/xhtml""" & "><head><meta http-equiv=" & """Content-Type""" & " content=" & """text/html; charset=iso-8859-1""" & " /><title>Untitled Document</title><style type=" & """text/css""><!--.style3 {font-size: 10px;font-family: Verdana, Arial, Helvetica, sans-serif;color: #0000FF;}body {margin-left: 0px;margin-top: 0px;margin-right: 0px;margin-bottom: 0px;}.style4 {font-size: 10px;font-weight: bold;font-family: Tahoma;}--></style></head><body><table width=" & """100%""" & " border=" & """0""" & " cellpadding=" & """0""" & " cellspacing=" & """0""" & "><tr><td width=" & """16%""" & " height=" & """65""" & " valign=" & """middle""" & " background=" & """RSSBG.jpg""" & "><img src=" & """DDRSS.jpg""" & " width=" & """124""" & " height=" & """65""" & " align=" & """left""" & " /></td>" & "<td width=" & """83%""" & " background=" & """RSSBG.jpg""" & "><div align=" & """left""" & "><span class=" & """style3""" & ">" & RSSDate & "</span><br /><span class=" & """style4""" & ">" & WebUtility.HtmlEncode(CStr(List2.SelectedItem)) & "</span><br />" & "</div></td>" & "<td width=" & """1%""" & " valign=" & """middle""" & " background=" & """RSSBG.jpg""" & ">&nbsp;</td>" & "</tr>" & "<tr>" & "<td colspan=" & """3""" & "><table width=" & """100%""" & " height=" & """100%""" & " border=" & """0""" & " cellspacing=" & """5""" & ">" & "<tr>" & "<td>" & RSSDesc & "</td>" & "</tr>" & "</table>" & "</td>" & "</tr>" & "</table>" & "</body></html>"
            ' The page refers to RSSBG.jpg and DDRSS.jpg by relative name, so they resolve against
            ' the Data\RSS folder that holds Temp.htm.
            RSSFile.SaveFile(DPath & "\Data\RSS\Temp.htm", RichTextBoxStreamType.PlainText)
            RSSPage.Navigate(DPath & "\Data\RSS\Temp.htm")

            Label4.ForeColor = System.Drawing.Color.Blue
            Label4.Text = "RSS file loaded."
        Catch
            ' Any error while finding the item or writing and loading the page ends here.
            Label4.ForeColor = System.Drawing.Color.Red
            Label4.Text = "Error in reading RSS, please try again."
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub RSS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Private Sub RSS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' List1 receives the entries whose selected value GetRSSLink later looks up as RSSTitle.
        Form6.GetRSSList(List1)
        Panel3.BackgroundImage = DDImgLst.LoadImg("RSSTitle.jpg")
    End Sub

    ' The feed's title is read on the window's thread, which starts this one.
    Private Sub GetRSSLink(ByVal Title As Object)
        Try
            ProConn.Open()
            ' OleDb binds "?" placeholders by position, so the parameter name given below does not
            ' affect the match.
            ProComm.CommandText = "SELECT * FROM DDRSS WHERE RSSTitle=?"
            ProComm.Parameters.Clear()
            ProComm.Parameters.AddWithValue("@RSSTitle", CStr(Title) & "")
            ProComm.Connection = ProConn
            Dim ProReader As OleDbDataReader = ProComm.ExecuteReader
            ProComm.Parameters.Clear()
            ' Only the first matching row is used: Exit While leaves after one download attempt,
            ' whether it succeeded or not.
            While ProReader.Read()
                Dim Link As String = ProReader.Item("RSSLink")
                ProConn.Close() ' The diary is closed during the download: the window's thread opens it meanwhile (Save).
                Try
                    s = wc.OpenRead(Link)
                    ' Bytes are decoded with the system's default code page, and False means a
                    ' byte order mark does not change that.
                    sr = New IO.StreamReader(s, System.Text.Encoding.Default, False)
                    Dim Feed As String = sr.ReadToEnd
                    sr.Close() ' Mono keeps an open response on one of a server's two connections: the third fetch would wait forever.
                    ' The feed is read on this thread, the controls change on the window's: Mono's X11 driver hangs on controls changed from another thread.
                    BeginInvoke(New MethodInvoker(Sub()
                                                      RSSTxt.Text = Feed
                                                      ' "&amp;" is replaced after "&lt;" and "&gt;", so
                                                      ' "&amp;lt;" becomes "&lt;" and stays that way
                                                      ' rather than turning into "<". RSSGetItems and
                                                      ' List2_SelectedIndexChanged search this decoded
                                                      ' text.
                                                      RSSTxt.Text = Replace(RSSTxt.Text, "&lt;", "<")
                                                      RSSTxt.Text = Replace(RSSTxt.Text, "&gt;", ">")
                                                      RSSTxt.Text = Replace(RSSTxt.Text, "&amp;", "&")
                                                      RSSTxt.Text = Replace(RSSTxt.Text, "&quot;", """")
                                                      RSSGetItems()
                                                      Group2.Text = CStr(List1.SelectedItem)
                                                      Label4.ForeColor = System.Drawing.Color.Blue
                                                      Label4.Text = "Connected"
                                                  End Sub))

                Catch
                    BeginInvoke(New MethodInvoker(Sub()
                                                      Label4.ForeColor = System.Drawing.Color.Red
                                                      Label4.Text = "Unable to connect, Please check your internet connection."
                                                  End Sub))
                End Try
                Exit While
            End While
            ProConn.Close()
        Catch
            ' The connection is also closed when the query itself fails.
            ProConn.Close()
        End Try
    End Sub

    Private Sub List1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List1.SelectedIndexChanged
        Label4.ForeColor = System.Drawing.Color.Blue
        Label4.Text = "Connecting..."

        ' Only one fetch thread is kept. The previous one is aborted before a new one starts with
        ' the selected entry as its argument.
        If Not RSSThread Is Nothing Then
            RSSThread.Abort()
        End If
        RSSThread = New System.Threading.Thread(AddressOf GetRSSLink)
        RSSThread.Start(List1.SelectedItem)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' RSSLink is empty when the shown item had no link or no item has been chosen yet.
        RSSPage.Navigate(RSSLink)
    End Sub
End Class
