Imports System.Data.OleDb
''' <summary>
''' The login window: the accounts of the account database, a password, and a new account. A
''' good login sets UserRecog and opens the main window on that user's diary.
''' </summary>
Public Class Form2

    Public Sub New()
        InitializeComponent()
        Me.Icon = DDImgLst.LoadIco("DD.ico")
    End Sub


    ' The password of an account, or Nothing when there is no such account.
    Private Shared Function AccountPassword(ByVal User As String) As String
        ' AccConn and AccComm are shared with FillUsers and NewButt_Click, so the parameters are
        ' cleared before and after this query. OleDb binds "?" placeholders by position, not by
        ' the "@DDuser" name.
        AccConn.Open()
        AccComm.CommandText = "SELECT DDpass FROM DDAcc WHERE DDuser=?"
        AccComm.Parameters.Clear()
        AccComm.Parameters.AddWithValue("@DDuser", User)
        AccComm.Connection = AccConn
        Dim AccDR As OleDbDataReader = AccComm.ExecuteReader
        AccConn.Close()
        AccComm.Parameters.Clear()
        ' When no row matches, the result stays Nothing, and NewButt_Click reads that as a free
        ' name. If several rows share the name, the last one read wins.
        AccountPassword = Nothing
        While AccDR.Read()
            AccountPassword = NullHelp(AccDR("DDpass"))
        End While
    End Function

    Private Sub FillUsers()
        ' The list is cleared first because this runs again on each reshow and after a new
        ' account, and would otherwise repeat every name.
        UserList.Items.Clear()
        AccConn.Open()
        AccComm.CommandText = "SELECT DDuser FROM DDAcc ORDER BY DDuser"
        AccComm.Parameters.Clear()
        AccComm.Connection = AccConn
        Dim AccDR As OleDbDataReader = AccComm.ExecuteReader
        AccConn.Close()
        While AccDR.Read()
            UserList.Items.Add(AccDR("DDuser"))
        End While
        ' An empty account table leaves no selection, and OKButt_Click rejects that.
        If UserList.Items.Count > 0 Then UserList.SelectedIndex = 0
    End Sub

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillUsers()
        ' When the window comes back, this reselects the user who last logged in.
        If UserRecog <> "" Then UserList.SelectedItem = UserRecog
        PassTxt.Text = ""
    End Sub

    Private Sub Form2_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' This reruns the Load steps each time the hidden window is shown again, which refills the
        ' list and clears the password. It is skipped while no window handle exists.
        If Visible AndAlso IsHandleCreated Then Form2_Load(sender, e)
    End Sub

    ' OK: a good password opens the main window on the user's diary.
    Private Sub OKButt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButt.Click
        If UserList.SelectedItem Is Nothing Then
            MsgBox("Select an account, or create one.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        ' On a mismatch the password box is cleared and the window stays open.
        If AccountPassword(CStr(UserList.SelectedItem)) <> PassTxt.Text Then
            MsgBox("Wrong password.", MsgBoxStyle.Critical, "Error")
            PassTxt.Text = ""
            Exit Sub
        End If
        UserRecog = CStr(UserList.SelectedItem)
        PassTxt.Text = ""
        ' Hide, rather than Close, keeps this form alive so it can be shown again and reloaded
        ' through VisibleChanged.
        Me.Hide()
        Form1.Show()
        Form1.Opacity = 1
    End Sub

    ''' <summary>
    ''' End stops the whole application at once.
    ''' </summary>
    Private Sub CancelButt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButt.Click
        End
    End Sub

    ' New account: the name upper-cased, a diary made from the blank diary with the password row
    ' and a first content with its empty first page.
    Private Sub NewButt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewButt.Click
        ' The name is trimmed and upper-cased, so " bob " becomes "BOB". The account row, the list
        ' entry and the BOB.DAT file then share one spelling.
        Dim User As String = UCase(Trim(NewUserTxt.Text))
        If User = "" Or NewPassTxt.Text = "" Then
            MsgBox("Enter a name and a password for the new account.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        If NewPassTxt.Text <> ConfirmTxt.Text Then
            MsgBox("The password and its confirmation differ.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        ' The name is refused if it is in the account table or if a diary file of that name
        ' already exists.
        If AccountPassword(User) IsNot Nothing Or IO.File.Exists(DPath & "/Data/" & User & ".DAT") Then
            MsgBox("There is an account with this name, choose another name.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        ' The template copy must exist before the inserts below open it as a database.
        IO.File.Copy(DPath & "/Data/Diary.tpl", DPath & "/Data/" & User & ".DAT")
        Dim Diary As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DPath & "\Data\" & User & ".DAT" & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        Dim Stamp As String = "Last update: " & Format(Now, "M/d/yyyy h:mm tt")
        Execute(Diary, "Insert Into DDPro (lastupd,profpage,proflist,pageno) Values (?, ?, ?, ?)", Stamp, NewPassTxt.Text, "ASKEOasd23asd", "-")
        ' The second DDPro row names "My diary" as page 1, which matches the DDContents name
        ' inserted next.
        Execute(Diary, "Insert Into DDPro (lastupd,profpage,proflist,pageno) Values (?, ?, ?, ?)", Stamp, "", "My diary", "1")
        Execute(Diary, "Insert Into DDContents (CName,CDescription,CIcon) Values (?, ?, ?)", "My diary", "My first content", DPath & "\List Icons\Default.ico")
        Execute(AccConn, "Insert Into DDAcc (DDuser,DDpass) Values (?, ?)", User, NewPassTxt.Text)
        NewUserTxt.Text = ""
        NewPassTxt.Text = ""
        ConfirmTxt.Text = ""
        ' The list is refilled, then the new account is selected and focus moves to the password
        ' box, so the user can log in right away.
        FillUsers()
        UserList.SelectedItem = User
        PassTxt.Focus()
        MsgBox("Account " & User & " created.", MsgBoxStyle.Information, "New account")
    End Sub
End Class
