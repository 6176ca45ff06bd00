Imports System.Data.OleDb

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ' The address of the product's web page (Visit homepage, Check for updates).
    Public Const HomePage As String = "https://www.example.com/digitaldiary/"
    ' The system's opener of addresses and files (Mono's Process.Start of an address or a
    ' document does not hand it on).
    Public Const Opener As String = "xdg-open"
    ' The separate Upgrader program, beside this one.
    Public Const UpgraderProgram As String = "Upgrader.exe"

    ' The menu handlers hand this on to the button handlers; their own parameter is A.
    Private e As System.Windows.Forms.LinkLabelLinkClickedEventArgs

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Timer1 = New System.Windows.Forms.Timer(Me.components)
        PrintDoc = New System.Drawing.Printing.PrintDocument With {.PrintController = New PrinterController}
    End Sub

    ''' <summary>
    ''' Prints to the printer. Mono's PostScript pages (libgdiplus) draw text taking a unit of 1/100 inch
    ''' for a point, so that a page overflows its paper, but lines in the page's unit: the page is drawn in
    ''' points, scaled to 72/100. Mono hands every page the same Graphics, so each page sets the scale anew.
    ''' </summary>
    Private Class PrinterController
        Inherits System.Drawing.Printing.StandardPrintController

        Public Overrides Function OnStartPage(ByVal Document As System.Drawing.Printing.PrintDocument, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As Graphics
            OnStartPage = MyBase.OnStartPage(Document, e)
            If Type.GetType("Mono.Runtime") IsNot Nothing Then OnStartPage.PageUnit = GraphicsUnit.Point : OnStartPage.ResetTransform() : OnStartPage.ScaleTransform(0.72F, 0.72F)
        End Function
    End Class

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

#Region " Pages "

    ''' <summary>Counts the pages of a content into MaxCntntPgs.</summary>
    Public Sub GetMaxCntnPgs(ByVal Content As String)
        ProConn.Open()
        ProComm.CommandText = "SELECT pageno FROM DDPro WHERE proflist=?"
        ProComm.Parameters.Clear()
        ProComm.Parameters.AddWithValue("@proflist", Content)
        ProComm.Connection = ProConn
        Dim ProDR As OleDbDataReader = ProComm.ExecuteReader
        ProConn.Close()
        ProComm.Parameters.Clear()
        MaxCntntPgs = 0
        While ProDR.Read()
            MaxCntntPgs += 1
        End While
    End Sub

    ''' <summary>Previous is enabled past page 1, Next before the last page.</summary>
    Public Sub EnableNexPre()
        Command4.Enabled = CurrPage > 1
        Command1.Enabled = CurrPage < MaxCntntPgs
    End Sub

    ''' <summary>Opens page CurrPage of the content named in Label8.</summary>
    Private Sub ShowPage()
        ProConn.Open()
        ProComm.CommandText = "SELECT * FROM DDPro WHERE proflist=? And pageno=?"
        ProComm.Parameters.Clear()
        ProComm.Parameters.AddWithValue("@proflist", Label8.Text)
        ProComm.Parameters.AddWithValue("@pageno", CStr(CurrPage))
        ProComm.Connection = ProConn
        Dim ProDR As OleDbDataReader = ProComm.ExecuteReader
        ProConn.Close()
        ProComm.Parameters.Clear()
        While ProDR.Read()
            Label6.Text = Trim(ProDR("lastupd"))
            If Trim(ProDR("profpage")) = "" Then
                Text1.Clear()
            Else
                Text1.Rtf = Trim(ProDR("profpage"))
            End If
        End While
        Label2.Text = "Page: " & CurrPage & " of " & MaxCntntPgs
        EnableNexPre()
        Text1_TextChanged(Me, EventArgs.Empty)
    End Sub

    ' Selecting a content opens its first page.
    Private Sub ConList_SelectedNodeChanged(ByVal sender As Object, ByVal A As System.EventArgs) Handles ConList.SelectedNodeChanged
        If ConList.SelectedNode Is Nothing Then Exit Sub
        Label8.Text = ConList.SelectedNode.Text
        CurrPage = 1
        GetMaxCntnPgs(Label8.Text)
        ShowPage()
    End Sub

    ' Next page.
    Private Sub Command1_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles Command1.Click
        If CurrPage >= MaxCntntPgs Then Exit Sub
        CurrPage += 1
        ShowPage()
    End Sub

    ' Previous page.
    Private Sub Command4_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles Command4.Click
        If CurrPage <= 1 Then Exit Sub
        CurrPage -= 1
        ShowPage()
    End Sub

    Private Sub Command1_EnabledChanged(ByVal sender As Object, ByVal A As System.EventArgs) Handles Command1.EnabledChanged
        NextPageMenuItem.Enabled = Command1.Enabled
    End Sub

    Private Sub Command4_EnabledChanged(ByVal sender As Object, ByVal A As System.EventArgs) Handles Command4.EnabledChanged
        PreviousPageMenuItem.Enabled = Command4.Enabled
    End Sub

    ' New page: a page after the last one of the content, opened.
    Private Sub Command7_LinkClicked(ByVal sender As System.Object, ByVal A As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Command7.LinkClicked
        GetMaxCntnPgs(Label8.Text)
        Execute(ProConn, "Insert Into DDPro (lastupd,profpage,proflist,pageno) Values (?, ?, ?, ?)", "Last update: " & Format(Now, "M/d/yyyy h:mm tt"), "", Label8.Text, CStr(MaxCntntPgs + 1))
        CurrPage = MaxCntntPgs + 1
        GetMaxCntnPgs(Label8.Text)
        ShowPage()
        LastRecCount()
        Status.Text = "New page added"
    End Sub

    ' Delete page: the later pages move up one; the only page of a content is emptied instead.
    Private Sub Command6_LinkClicked(ByVal sender As System.Object, ByVal A As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Command6.LinkClicked
        If MsgBox("Are you sure you want to delete this page?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Delete page") <> MsgBoxResult.Yes Then Exit Sub
        GetMaxCntnPgs(Label8.Text)
        If MaxCntntPgs <= 1 Then
            Execute(ProConn, "Update DDPro Set lastupd=?, profpage=? WHERE proflist=? AND pageno=?", "Last update: " & Format(Now, "M/d/yyyy h:mm tt"), "", Label8.Text, CStr(CurrPage))
        Else
            Execute(ProConn, "Delete From DDPro WHERE proflist=? AND pageno=?", Label8.Text, CStr(CurrPage))
            For Page As Integer = CurrPage + 1 To MaxCntntPgs
                Execute(ProConn, "Update DDPro Set pageno=? WHERE proflist=? AND pageno=?", CStr(Page - 1), Label8.Text, CStr(Page))
            Next
            If CurrPage >= MaxCntntPgs Then CurrPage = MaxCntntPgs - 1
            GetMaxCntnPgs(Label8.Text)
        End If
        ShowPage()
        LastRecCount()
        Status.Text = "Page deleted"
    End Sub

    Private Sub NewMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles NewMenuItem.Click
        Command7_LinkClicked(sender, e)
    End Sub

    Private Sub SaveMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles SaveMenuItem.Click
        Command12_Click(sender, A)
    End Sub

    Private Sub SaveAsMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles SaveAsMenuItem.Click
        SaveAsButt_LinkClicked(sender, e)
    End Sub

    Private Sub PrintMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles PrintMenuItem.Click
        PrintButt_LinkClicked(sender, e)
    End Sub

    ' Index of the pages. The dialogs are shown owned by this window: with no window active, Mono
    ' keeps a dialog's last owner, which after Switch user is a closed main window.
    Private Sub Button2_LinkClicked(ByVal sender As System.Object, ByVal A As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Button2.LinkClicked
        Index.ShowDialog(Me)
    End Sub

    ' Search.
    Private Sub Button3_LinkClicked(ByVal sender As System.Object, ByVal A As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Button3.LinkClicked
        Search.Show()
        Search.Activate()
    End Sub

#End Region

#Region " Contents "

    ' Opens Form7 in the given mode; Edit and Duplicate start from the current content.
    Private Sub ShowContentForm(ByVal Caption As String)
        With Form7.DefInstance
            .Text = Caption
            .Text1.Text = ""
            .Text2.Text = ""
            .PBox1.Image = Nothing
            .Check1.Checked = False
            IcoImgPath = ""
            If Caption <> "New content" Then
                .Text1.Text = ConList.SelectedNode.Text
                .Text2.Text = ConList.SelectedNode.Description
                ProConn.Open()
                ProComm.CommandText = "SELECT CIcon FROM DDContents WHERE CName=?"
                ProComm.Parameters.Clear()
                ProComm.Parameters.AddWithValue("@CName", ConList.SelectedNode.Text)
                ProComm.Connection = ProConn
                Dim ProDR As OleDbDataReader = ProComm.ExecuteReader
                ProConn.Close()
                ProComm.Parameters.Clear()
                While ProDR.Read()
                    IcoImgPath = NullHelp(ProDR("CIcon"))
                End While
                If IcoImgPath <> "" Then
                    .Check1.Checked = True
                    .PBox1.Image = ConList.SelectedNode.Image
                End If
            End If
            .ShowDialog(Me)
        End With
        If ConList.SelectedNode IsNot Nothing Then Label8.Text = ConList.SelectedNode.Text
    End Sub

    ' New content.
    Private Sub Command3_LinkClicked(ByVal sender As System.Object, ByVal A As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Command3.LinkClicked
        ShowContentForm("New content")
    End Sub

    ' Edit content.
    Private Sub Command9_LinkClicked(ByVal sender As System.Object, ByVal A As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Command9.LinkClicked
        ShowContentForm("Edit content")
    End Sub

    ' Duplicate content.
    Private Sub Button1_LinkClicked(ByVal sender As System.Object, ByVal A As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Button1.LinkClicked
        ShowContentForm("Duplicate content")
    End Sub

    ' Delete content: its row and its pages; a diary keeps at least one content.
    Private Sub Command2_LinkClicked(ByVal sender As System.Object, ByVal A As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Command2.LinkClicked
        If ConList.Nodes.Count <= 1 Then
            MsgBox("The last content cannot be deleted.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        If MsgBox("Are you sure you want to delete the content """ & Label8.Text & """ and all its pages?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Delete content") <> MsgBoxResult.Yes Then Exit Sub
        Execute(ProConn, "Delete From DDContents WHERE CName=?", Label8.Text)
        Execute(ProConn, "Delete From DDPro WHERE proflist=?", Label8.Text)
        ConList.Nodes.Remove(ConList.SelectedNode)
        ConList.SelectedNode = ConList.Nodes(0)
        ConList.Refresh()
        LastRecCount()
        Status.Text = "Content deleted"
    End Sub

#End Region

#Region " Windows and links "

    ' Options.
    Private Sub Command8_LinkClicked(ByVal sender As System.Object, ByVal A As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Command8.LinkClicked
        Form6.ShowDialog(Me)
    End Sub

    Private Sub OptionsMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles OptionsMenuItem.Click
        Command8_LinkClicked(sender, e)
    End Sub

    ' Reminders.
    Private Sub Button12_LinkClicked(ByVal sender As System.Object, ByVal A As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Button12.LinkClicked
        Reminder.ShowDialog(Me)
    End Sub

    ' HyperClipboard.
    Private Sub Button13_LinkClicked(ByVal sender As System.Object, ByVal A As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Button13.LinkClicked
        Form5.Show()
        Form5.Activate()
    End Sub

    Private Sub HyperClipMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles HyperClipMenuItem.Click
        Button13_LinkClicked(sender, e)
    End Sub

    ' Contacts.
    Private Sub Button15_LinkClicked(ByVal sender As System.Object, ByVal A As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Button15.LinkClicked
        Contacts.ShowDialog(Me)
    End Sub

    ' Gallery.
    Private Sub Button16_LinkClicked(ByVal sender As System.Object, ByVal A As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Button16.LinkClicked
        Gallery.DefInstance.Show()
        Gallery.DefInstance.Activate()
    End Sub

    Private Sub GalleryMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles GalleryMenuItem.Click
        Button16_LinkClicked(sender, e)
    End Sub

    ' RSS.
    Private Sub Button17_LinkClicked(ByVal sender As System.Object, ByVal A As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Button17.LinkClicked
        RSS.Show()
        RSS.Activate()
    End Sub

    Private Sub RSSFeederMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles RSSFeederMenuItem.Click
        Button17_LinkClicked(sender, e)
    End Sub

    ' Help.
    Private Sub HelpButt_LinkClicked(ByVal sender As System.Object, ByVal A As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles HelpButt.LinkClicked
        Help.Show()
        Help.Activate()
    End Sub

    ' About: Help on its "About Digital Diary" topic.
    Private Sub Button4_LinkClicked(ByVal sender As System.Object, ByVal A As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Button4.LinkClicked
        HelpButt_LinkClicked(sender, A)
        Help.List1.SelectedItem = "About Digital Diary"
    End Sub

    Private Sub AboutMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles AboutMenuItem.Click
        Button4_LinkClicked(sender, e)
    End Sub

    ' Check for updates.
    Private Sub Button5_LinkClicked(ByVal sender As System.Object, ByVal A As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Button5.LinkClicked
        System.Diagnostics.Process.Start(Opener, HomePage)
    End Sub

    Private Sub UpdateMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles UpdateMenuItem.Click
        Button5_LinkClicked(sender, e)
    End Sub

    Private Sub VisitMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles VisitMenuItem.Click
        System.Diagnostics.Process.Start(Opener, HomePage)
    End Sub

    ' Upgrader: the separate program, handed to the system to open.
    Private Sub Button14_LinkClicked(ByVal sender As System.Object, ByVal A As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Button14.LinkClicked
        System.Diagnostics.Process.Start(Opener, """" & IO.Path.Combine(DPath, UpgraderProgram) & """")
    End Sub

    Private Sub UpgraderMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles UpgraderMenuItem.Click
        Button14_LinkClicked(sender, e)
    End Sub

    ' Register: the registration window.
    Private Sub Button6_LinkClicked(ByVal sender As System.Object, ByVal A As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Button6.LinkClicked
        If CheckIn.Visible = False Then CheckIn.ShowDialog(Me)
    End Sub

    Private Sub RegisterMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles RegisterMenuItem.Click, MenuItem5.Click
        Button6_LinkClicked(sender, e)
    End Sub

    ' Switch user: the main window closes and the login window comes back.
    Private Sub Command5_LinkClicked(ByVal sender As System.Object, ByVal A As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Command5.LinkClicked
        Timer1.Stop()
        ' Options was made on this user's diary: the next user gets a new one.
        Form6.Dispose()
        Form2.Show()
        Me.Close()
    End Sub

    Private Sub SwitchMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles SwitchMenuItem.Click
        Command5_LinkClicked(sender, e)
    End Sub

    ' Exit. Under Mono a message box is left an owned form of the window whose loop showed it (the login
    ' window, the main form once the trial window has closed, or Options); left to the finalizer at the end,
    ' such a window lays itself out after its fonts are gone. So these windows are disposed first.
    Private Sub Command11_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles Command11.Click
        Tray1.Visible = False
        Form2.Dispose()
        Form6.Dispose()
        End
    End Sub

    Private Sub ExitMenuItem_Click(ByVal sender As System.Object, ByVal A As System.EventArgs) Handles ExitMenuItem.Click
        Command11_Click(sender, A)
    End Sub

#End Region

End Class
