''' <summary>
''' A search dialog that looks for the text in Srch inside the stored pages of the DDPro table and
''' shows one match per click in Form1's rich text box. The first click after any change to the
''' options builds two parallel lists of matching proflist and pageno values. Every click, including
''' that first one, then loads the page at the current position, highlights the text and moves to
''' the next match, going back to the first after the last. Changing the search text, the entry or
''' any checkbox sets NewSrch, so the next click queries again. CheckBox1 turns on case-sensitive
''' matching, CheckBox2 whole-word matching, and CheckBox3 searches every entry instead of the one
''' chosen in Combo1.
''' </summary>
Public Class Search

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.Icon = DDImgLst.LoadIco("DD.ico")
    End Sub

    ''' <summary>
    ''' When True, the next Button1 click rebuilds the result lists. A rebuild clears it, and it is
    ''' set again when the rebuild finds nothing.
    ''' </summary>
    Public NewSrch As Boolean = True
    Public StrtSrch As Integer
    ''' <summary>
    ''' Parallel lists: item i of CSrch is the proflist and item i of PSrch the pageno of the same
    ''' match, so their SelectedIndex values are always moved together.
    ''' </summary>
    Public CSrch, PSrch As New ListBox

    Private Sub ClearSelec()
        Form1.Text1.SelectAll()
        Form1.Text1.SelectionBackColor = Color.White
        Form1.Text1.Select()
    End Sub

    Private Sub Search_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Location = Form1.Location

        Combo1.Items.Clear()

        ' Combo1 gets the text of each top-level node of Form1.ConList, in node order.
        For i As Integer = 0 To Form1.ConList.Nodes.Count - 1

            Combo1.Items.Add(Form1.ConList.Nodes(i).Text)

        Next

        ' Setting SelectedIndex raises Combo1_SelectedIndexChanged, which sets NewSrch to True
        ' again.
        If NewSrch = True Then
            Combo1.SelectedIndex = 0
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Paints the whole text white to remove the previous yellow highlight before anything else
        ' changes.
        Form1.Text1.SelectAll()
        Form1.Text1.SelectionBackColor = Color.White
        Form1.Text1.Select()

        Dim PageRdr, SrchRdr As OleDb.OleDbDataReader

        If NewSrch = True Then

            NewSrch = False

            CSrch.Items.Clear()
            PSrch.Items.Clear()

            Dim TRTF As New PaperRTF

            ProConn.Open()
            ' OleDb parameters are positional, so the single ? is filled by the one parameter
            ' added. The list is cleared after execution so later commands on the shared ProComm
            ' start empty.
            If CheckBox3.Checked = True Then
                ProComm.CommandText = "SELECT * FROM DDPro"
            Else
                ProComm.CommandText = "SELECT * FROM DDPro WHERE proflist=?"
                ProComm.Parameters.Clear()
                ProComm.Parameters.AddWithValue("@proflist", Convert.ToString(Combo1.SelectedItem))
            End If
            ProComm.Connection = ProConn
            SrchRdr = ProComm.ExecuteReader
            ProComm.Parameters.Clear()

            While SrchRdr.Read

                ' Rows whose pageno is "-" are skipped and never become results.
                If Trim(SrchRdr("pageno")) = "-" Then Continue While

                ' The RTF is loaded into PaperRTF to get its plain text. A space is added at each
                ' end so a word at the very start or end still fits the whole-word patterns. For
                ' example, "cat" becomes " cat " and matches " cat ".
                TRTF.Rtf = Trim(SrchRdr("profpage"))
                TRTF.Text = " " & TRTF.Text & " "

                If CheckBox1.Checked = True And CheckBox2.Checked = True Then

                    ' A whole word must have a space or a line break (vbLf in the page's text) on
                    ' each side. Each of the four combinations is tried.
                    If InStr(TRTF.Text, " " & Srch.Text & " ") Or InStr(TRTF.Text, " " & Srch.Text & vbLf) Or InStr(TRTF.Text, vbLf & Srch.Text & " ") Or InStr(TRTF.Text, vbLf & Srch.Text & vbLf) Then

                        StrtSrch = InStr(TRTF.Text, " " & Srch.Text & " ")

                    Else

                        Continue While

                    End If

                    CSrch.Items.Add(Trim(SrchRdr("proflist")))

                    PSrch.Items.Add(Trim(SrchRdr("pageno")))

                ElseIf CheckBox1.Checked = True And CheckBox2.Checked = False Then

                    ' Case-sensitive substring match with no word boundaries.
                    If InStr(TRTF.Text, Srch.Text) Then

                        StrtSrch = InStr(TRTF.Text, Srch.Text)

                    Else

                        Continue While

                    End If

                    CSrch.Items.Add(Trim(SrchRdr("proflist")))

                    PSrch.Items.Add(Trim(SrchRdr("pageno")))

                ElseIf CheckBox1.Checked = False And CheckBox2.Checked = True Then

                    ' Same four boundary patterns as the case-sensitive branch, with both sides
                    ' upper-cased so case is ignored.
                    If InStr(UCase(TRTF.Text), " " & UCase(Srch.Text) & " ") Or InStr(UCase(TRTF.Text), " " & UCase(Srch.Text) & vbLf) Or InStr(UCase(TRTF.Text), vbLf & UCase(Srch.Text) & " ") Or InStr(UCase(TRTF.Text), vbLf & UCase(Srch.Text) & vbLf) Then

                        StrtSrch = InStr(UCase(TRTF.Text), " " & UCase(Srch.Text) & " ")

                    Else

                        Continue While

                    End If

                    CSrch.Items.Add(Trim(SrchRdr("proflist")))

                    PSrch.Items.Add(Trim(SrchRdr("pageno")))

                ElseIf CheckBox1.Checked = False And CheckBox2.Checked = False Then

                    ' Case-insensitive substring match.
                    If InStr(UCase(TRTF.Text), UCase(Srch.Text)) Then

                        StrtSrch = InStr(UCase(TRTF.Text), UCase(Srch.Text))

                    Else

                        Continue While

                    End If

                    CSrch.Items.Add(Trim(SrchRdr("proflist")))

                    PSrch.Items.Add(Trim(SrchRdr("pageno")))

                End If

            End While

            ProConn.Close()
            TRTF.Dispose()

            ' Nothing matched, so NewSrch is restored and the next click queries again.
            If CSrch.Items.Count = 0 Then

                MsgBox("No result found.", vbInformation)
                NewSrch = True
                Exit Sub

            Else

                ' Selecting index 0 makes CSrch.Text and PSrch.Text return the first match for the
                ' page load below.
                CSrch.SelectedIndex = 0
                PSrch.SelectedIndex = 0

                Rslt.Text = "Found result 1 of " & CSrch.Items.Count

            End If

        End If

        Form1.GetMaxCntnPgs(Trim(CSrch.Text))

        ProConn.Open()
        ' Reloads the full row for the current match by both keys. The loop below uses only the
        ' first row returned.
        ProComm.CommandText = "SELECT * FROM DDPro WHERE proflist=? And pageno=?"
        ProComm.Parameters.Clear()
        ProComm.Parameters.AddWithValue("@proflist", Trim(CSrch.Text))
        ProComm.Parameters.AddWithValue("@pageno", Trim(PSrch.Text))
        ProComm.Connection = ProConn
        PageRdr = ProComm.ExecuteReader
        ProComm.Parameters.Clear()

        While PageRdr.Read
            Form1.Label6.Text = Trim(PageRdr("lastupd"))
            Form1.Text1.Rtf = Trim(PageRdr("profpage"))
            Form1.Label8.Text = Trim(PageRdr("proflist"))
            CurrPage = PSrch.Text
            Form1.Label2.Text = "Page: " & CurrPage & " of " & MaxCntntPgs
            Form1.EnableNexPre()
            Exit While
        End While

        ' The result shown now counts from one, read before the selection advances. For example,
        ' index 2 of 5 shows "Found result 3 of 5".
        Rslt.Text = "Found result " & (CSrch.SelectedIndex + 1) & " of " & CSrch.Items.Count

        ' At the last result the lists go back to index 0 while NewSrch stays False. Further
        ' clicks therefore cycle through the same results without querying again. With 3 results,
        ' clicks show 1, 2 and 3, then 1 again.
        If CSrch.SelectedIndex = (CSrch.Items.Count - 1) Then

            MsgBox("Couldn't find any more results.", vbInformation, "Search finished")
            CSrch.SelectedIndex = 0
            PSrch.SelectedIndex = 0

        Else

            CSrch.SelectedIndex = CSrch.SelectedIndex + 1
            PSrch.SelectedIndex = PSrch.SelectedIndex + 1

        End If

        ProConn.Close()

        ' The two flags passed mirror CheckBox1 and CheckBox2 in that order, so the highlight uses
        ' the same case and whole-word rules as the search.
        If CheckBox1.Checked = True And CheckBox2.Checked = True Then
            Form1.Text1.FindHighlight(Srch.Text, Color.Yellow, True, True)
        End If
        If CheckBox1.Checked = True And CheckBox2.Checked = False Then
            Form1.Text1.FindHighlight(Srch.Text, Color.Yellow, True, False)
        End If
        If CheckBox1.Checked = False And CheckBox2.Checked = True Then
            Form1.Text1.FindHighlight(Srch.Text, Color.Yellow, False, True)
        End If
        If CheckBox1.Checked = False And CheckBox2.Checked = False Then
            Form1.Text1.FindHighlight(Srch.Text, Color.Yellow, False, False)
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.Close()

    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged

        ' Choosing an entry has no effect while every row is searched, so Combo1 is disabled.
        If CheckBox3.Checked = True Then
            Combo1.Enabled = False
        Else
            Combo1.Enabled = True
        End If

        NewSrch = True
        Rslt.Text = ""

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        ' Any change to the matching rules discards the current result lists.
        NewSrch = True
        Rslt.Text = ""

    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged

        NewSrch = True
        Rslt.Text = ""

    End Sub

    Private Sub Combo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedIndexChanged

        NewSrch = True
        Rslt.Text = ""

    End Sub

    Private Sub Srch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Srch.TextChanged

        NewSrch = True
        Rslt.Text = ""

        ' Button1 stays disabled for blank or whitespace-only text, so a search never starts on an
        ' empty pattern.
        If Trim(Srch.Text) = "" Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If

    End Sub

    Private Sub Srch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Srch.KeyPress

        ' Pressing Enter in the text box does the same as clicking Button1, but only while it is
        ' enabled.
        If Asc(e.KeyChar) = Keys.Return And Button1.Enabled Then
            Button1_Click(Button1, New System.EventArgs)
        End If

    End Sub

    Private Sub Search_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Removes the yellow highlight from Form1's text when the dialog closes.
        Form1.Text1.SelectAll()
        Form1.Text1.SelectionBackColor = Color.White
        Form1.Text1.Select()

    End Sub

End Class
