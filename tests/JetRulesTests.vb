Imports System.Data

''' <summary>The Jet rules the program's own queries rest on, through the OleDb stand-in on a diary made by the login window.</summary>
Public Class JetRulesTests
    ' The program's own OleDb types (the test project also sees System.Data's), bound late.
    Private Shared Function OleDb(ByVal TypeName As String, ByVal ParamArray Args() As Object) As Object
        Return Activator.CreateInstance(GetType(CheckIn).Assembly.GetType("System.Data.OleDb." & TypeName), Args)
    End Function

    Private Shared Function Diary(ByVal User As String) As Object
        Return OleDb("OleDbConnection", "Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DDGlobals.DPath & "\Data\" & User & ".DAT;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
    End Function

    Private Shared Function Rows(ByVal Conn As Object, ByVal SQL As String, ByVal ParamArray Values() As Object) As List(Of String)
        Dim Cmd As Object = OleDb("OleDbCommand", SQL, Conn)
        For Each V As Object In Values
            Cmd.Parameters.AddWithValue("@v", V)
        Next
        Conn.Open()
        Dim Reader As Object = Cmd.ExecuteReader
        ' The program closes its connection before it reads (AddCntnt, LastRecCount).
        Conn.Close()
        Rows = New List(Of String)
        While Reader.Read()
            Rows.Add(CStr(Reader(0)))
        End While
    End Function

    ' A fresh program folder with one account made by the login window.
    Private Shared Sub NewAccount(ByVal User As String)
        Global.DigitalDiary.Tests.Diary.NewFolder()
        Dim Window As Form2 = DigitalDiary.My.MyProject.Forms.Form2
        Window.NewUserTxt.Text = User
        Window.NewPassTxt.Text = "pw"
        Window.ConfirmTxt.Text = "pw"
        Ui.Invoke(Window, "NewButt_Click")
    End Sub

    <Fact>
    Public Sub PositionalParametersCaseAndAMissingFile()
        Ui.Reset()
        Ui.Run(Sub()
                   NewAccount("carol")
                   Dim Conn As Object = Diary("CAROL")

                   ' Command12's save: named parameters bound in the order of the "?" marks.
                   Dim Save As Object = OleDb("OleDbCommand", "Update DDPro Set lastupd=?, profpage=? WHERE pageno=? AND proflist=?", Conn)
                   Save.Parameters.AddWithValue("@lastupd", "Last update: now")
                   Save.Parameters.AddWithValue("@profpage", "page text")
                   Save.Parameters.AddWithValue("@pageno", 1)
                   Save.Parameters.AddWithValue("@proflist", "My diary")
                   Conn.Open()
                   Assert.Equal(1, Save.ExecuteNonQuery())
                   Conn.Close()
                   Assert.Equal(New String() {"page text"}, Rows(Conn, "SELECT profpage FROM DDPro WHERE proflist=? And pageno=?", "My diary", 1).ToArray())

                   ' Form7's duplicate-name check finds a name typed in another case.
                   Assert.Equal(New String() {"My diary"}, Rows(Conn, "SELECT CName FROM DDContents WHERE CName=?", "MY DIARY").ToArray())

                   ' A diary that is not there is not made by opening it.
                   Assert.ThrowsAny(Of Exception)(Sub() Diary("NOBODY").Open())
                   Assert.False(IO.File.Exists(IO.Path.Combine(DDGlobals.DPath, "Data/NOBODY.DAT")))
               End Sub)
    End Sub

    <Fact>
    Public Sub TheCommandBuilderWritesTheChangedRowBack()
        Ui.Reset()
        Ui.Run(Sub()
                   NewAccount("dave")
                   ' As Form6 keeps the account photo: fill, find by the key, change, update.
                   Dim AccDA As Object = OleDb("OleDbDataAdapter", "select * from DDAcc", AccConn)
                   Dim AccCB As Object = OleDb("OleDbCommandBuilder", AccDA)
                   Dim AccDS As New DataSet
                   AccDA.Fill(AccDS)
                   AccDS.Tables(0).PrimaryKey = New DataColumn() {AccDS.Tables(0).Columns(0)}
                   AccDS.Tables(0).Rows.Find("DAVE")(2) = New Byte() {1, 2, 3}
                   AccDA.Update(AccDS)
                   Dim Again As New DataSet
                   AccDA.Fill(Again)
                   Assert.Equal(New Byte() {1, 2, 3}, CType(Again.Tables(0).Rows(0)(2), Byte()))
               End Sub)
    End Sub
End Class
