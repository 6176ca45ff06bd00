Imports System.IO
Imports System.Reflection

''' <summary>
''' A fresh program folder in a temporary directory (the account database from its schema, the
''' blank diary, the content icons), with the program's connections pointed at it.
''' </summary>
Public Module Diary
    Public Folder As String

    Public Sub NewFolder()
        Folder = Path.Combine(Path.GetTempPath(), "dd-" & Path.GetRandomFileName())
        Dim Program As String = AppDomain.CurrentDomain.BaseDirectory
        Directory.CreateDirectory(Path.Combine(Folder, "Data/Help"))
        Directory.CreateDirectory(Path.Combine(Folder, "Data/RSS"))
        Directory.CreateDirectory(Path.Combine(Folder, "List Icons"))
        File.Copy(Path.Combine(Program, "Data/Diary.tpl"), Path.Combine(Folder, "Data/Diary.tpl"))
        For Each Icon As String In Directory.GetFiles(Path.Combine(Program, "List Icons"))
            File.Copy(Icon, Path.Combine(Folder, "List Icons", Path.GetFileName(Icon)))
        Next
        Using Conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Path.Combine(Folder, "Data/Accounts.mdb"))
            Conn.Open()
            Using Cmd As New Mono.Data.Sqlite.SqliteCommand(File.ReadAllText(Path.Combine(Program, "Data/Accounts.sql")), Conn)
                Cmd.ExecuteNonQuery()
            End Using
        End Using
        DDGlobals.DPath = Folder
        DDGlobals.AccConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & Folder & "\Data\Accounts.mdb;"
    End Sub

    ''' <summary>The program's default instance of a form, as its own code reaches it.</summary>
    Public Function Forms() As Object
        Return GetType(CheckIn).Assembly.GetType("DigitalDiary.My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
    End Function
End Module
