' A dialog that picks a list name and then one of its stored pages, and loads that page from the
' DDPro table into Form1. List1 takes the root node texts of Form1.ConList. Choosing a name fills
' List2 with that name's page numbers. Button1, or a double-click on List2, then reads the
' matching row and closes the dialog. The shared ProConn and ProComm are opened, given parameters,
' closed and cleared in each handler.
Imports System.Data.OleDb
Public Class Index
    Public Sub New()
        InitializeComponent()
        Me.Icon = DDImgLst.LoadIco("DD.ico")
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        With Form1
            .ConList.SelectedNode = .ConList.GetByName(Me.List1.SelectedItem, .ConList.Nodes)
            .ConList.Refresh()
            .GetMaxCntnPgs(Trim(Me.List1.Text))
            ' The connection is opened here and closed only after the read loop finishes.
            ProConn.Open()
            ' The page number is the one the entry shows: List2 is sorted as text, so "Page 10"
            ' comes before "Page 2".
            CurrPage = Mid(Me.List2.SelectedItem, 6)
            ' OleDb parameters are positional, so the AddWithValue calls must follow the order of
            ' the ? marks.
            ProComm.CommandText = "SELECT * FROM DDPro WHERE proflist=? And pageno=?"
            ProComm.Parameters.Clear()
            ProComm.Parameters.AddWithValue("?", Trim(Me.List1.Text))
            ' Mid from position 6 drops the "Page " prefix, so "Page 12" yields "12".
            ProComm.Parameters.AddWithValue("?", CurrPage)
            ProComm.Connection = ProConn
            Dim ProDR As OleDbDataReader = ProComm.ExecuteReader
            ' Only the first matching row is used. If no row matches, Form1 is left unchanged and
            ' the dialog stays open.
            While ProDR.Read()
                .Label6.Text = Trim(ProDR("lastupd"))
                .Text1.Rtf = Trim(ProDR("profpage"))
                .Label8.Text = Trim(ProDR("proflist"))
                .Label2.Text = "Page: " & CurrPage & " of " & MaxCntntPgs
                Form1.EnableNexPre()
                Me.Close()
                Exit While
            End While
            ProConn.Close()
            ProComm.Parameters.Clear()
        End With
    End Sub
    Private Sub Index_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.List1.Items.Clear()
        For i = 0 To Form1.ConList.Nodes.Count - 1
            Me.List1.Items.Add(Form1.ConList.Nodes().Item(i).Text)
        Next
        ' Setting SelectedItem raises List1_SelectedIndexChanged, which fills List2 for the node
        ' currently selected in Form1.
        Me.List1.SelectedItem = Form1.ConList.SelectedNode.Text
        Me.Button1.Enabled = False
    End Sub
    Private Sub List1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List1.SelectedIndexChanged
        Me.List2.Items.Clear()
        Me.Button1.Enabled = False
        ProConn.Open()
        ProComm.CommandText = "SELECT proflist,pageno FROM DDPro WHERE proflist=?"
        ProComm.Parameters.Clear()
        ProComm.Parameters.AddWithValue("?", Convert.ToString(Me.List1.SelectedItem))
        ProComm.Connection = ProConn
        ' The Finally block closes the connection even when the query throws.
        Try
            Dim ProDR As OleDbDataReader = ProComm.ExecuteReader
            While ProDR.Read()
                ' The "Page " prefix added here is the one Button1_Click strips with Mid.
                Me.List2.Items.Add("Page " & ProDR("pageno"))
            End While
        Finally
            ProConn.Close()
        End Try
        ProComm.Parameters.Clear()
    End Sub
    Private Sub List2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List2.SelectedIndexChanged
        ' Load is enabled only once a page entry is actually selected.
        If Me.List2.SelectedItem <> Nothing Then Me.Button1.Enabled = True
    End Sub
    Private Sub List2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles List2.DoubleClick
        Button1_Click(sender, e)
    End Sub
End Class
