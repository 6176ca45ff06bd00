' Stand-in for System.Data.OleDb over the Jet engine, which cannot be had here: the connection,
' command, reader, data adapter and command builder members the program calls, handing on to
' Mono.Data.Sqlite. Like Jet, Open fails on a missing file and "?" binds by position; text
' columns compare without case through the schemas' COLLATE NOCASE. A reader is read whole when
' its command runs, so no open reader or lock outlives the command.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Public Class OleDbConnection
        Implements IDisposable

        Private Conn As SqliteConnection
        Private ConnString As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal ConnectionString As String)
            Me.ConnectionString = ConnectionString
        End Sub

        ''' <summary>The Jet connection string; only its DATA SOURCE is used.</summary>
        Public Property ConnectionString() As String
            Get
                Return ConnString
            End Get
            Set(ByVal value As String)
                ' A new string drops the SQLite connection made for the old one without closing
                ' it, even an open one, where OleDb's connection refuses a new string while it is
                ' open.
                ConnString = value
                Conn = Nothing
            End Set
        End Property

        ''' <summary>The database file named by DATA SOURCE, with "\" turned into "/".</summary>
        Public ReadOnly Property DataSource() As String
            Get
                For Each Part As String In ConnString.Split(";"c)
                    Dim Pair() As String = Part.Split(New Char() {"="c}, 2)
                    ' OleDb's DataSource gives the path as written. Here backslashes become
                    ' slashes, and a value in quotes keeps its quotes.
                    If Pair.Length = 2 AndAlso Pair(0).Trim().ToUpperInvariant() = "DATA SOURCE" Then Return Pair(1).Trim().Replace("\", "/")
                Next
                Return ""
            End Get
        End Property

        Public ReadOnly Property State() As ConnectionState
            Get
                If Conn Is Nothing Then Return ConnectionState.Closed
                Return Conn.State
            End Get
        End Property

        Friend ReadOnly Property Sqlite() As SqliteConnection
            Get
                If Conn Is Nothing Then Conn = New SqliteConnection("Data Source=" & DataSource & ";Version=3;")
                Return Conn
            End Get
        End Property

        Public Sub Open()
            If Not IO.File.Exists(DataSource) Then Throw New OleDbException("Could not find file '" & DataSource & "'.")
            Sqlite.Open()
        End Sub

        Public Sub Close()
            If Conn IsNot Nothing Then Conn.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbException
        Inherits Exception

        Public Sub New(ByVal Message As String)
            MyBase.New(Message)
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of KeyValuePair(Of String, Object))

        ''' <summary>
        ''' Unlike OleDb's AddWithValue, which returns the parameter it adds, this returns nothing,
        ''' and the name it keeps is never used in binding.
        ''' </summary>
        Public Sub AddWithValue(ByVal Name As String, ByVal Value As Object)
            Add(New KeyValuePair(Of String, Object)(Name, Value))
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public CommandText As String
        Public Parameters As New OleDbParameterCollection
        Private Conn As OleDbConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal CommandText As String, ByVal Connection As OleDbConnection)
            Me.CommandText = CommandText
            Conn = Connection
        End Sub

        Public Property Connection() As OleDbConnection
            Get
                Return Conn
            End Get
            Set(ByVal value As OleDbConnection)
                Conn = value
            End Set
        End Property

        ''' <summary>The SQLite command, its parameters bound by position as Jet binds "?".</summary>
        Friend Function ToSqlite() As SqliteCommand
            Dim Cmd As New SqliteCommand(CommandText, Conn.Sqlite)
            For Each P As KeyValuePair(Of String, Object) In Parameters
                Dim Value As Object = P.Value
                If Value Is Nothing Then Value = DBNull.Value
                Cmd.Parameters.Add(New SqliteParameter() With {.Value = Value})
            Next
            Return Cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using Cmd As SqliteCommand = ToSqlite()
                Return Cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Dim Table As New DataTable
            Using Cmd As SqliteCommand = ToSqlite()
                Using Reader As SqliteDataReader = Cmd.ExecuteReader()
                    Table.Load(Reader)
                End Using
            End Using
            Return New OleDbDataReader(Table)
        End Function

        ''' <summary>
        ''' This body is empty, so disposing frees nothing; each SqliteCommand is already disposed
        ''' within ExecuteNonQuery and ExecuteReader.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>The rows of a query, read whole when the command ran.</summary>
    Public Class OleDbDataReader
        Implements IDisposable

        Private Table As DataTable
        Private Index As Integer = -1

        Friend Sub New(ByVal Table As DataTable)
            Me.Table = Table
        End Sub

        Public Function Read() As Boolean
            Index += 1
            Return Index < Table.Rows.Count
        End Function

        Public ReadOnly Property HasRows() As Boolean
            Get
                Return Table.Rows.Count > 0
            End Get
        End Property

        Public ReadOnly Property FieldCount() As Integer
            Get
                Return Table.Columns.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Name As String) As Object
            Get
                Return Table.Rows(Index)(Name)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Ordinal As Integer) As Object
            Get
                Return Table.Rows(Index)(Ordinal)
            End Get
        End Property

        Public Function GetValue(ByVal Ordinal As Integer) As Object
            Return Item(Ordinal)
        End Function

        ''' <summary>
        ''' Close and Dispose do nothing here. After OleDb's Close, Read throws; here the rows stay
        ''' readable.
        ''' </summary>
        Public Sub Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Friend Adapter As SqliteDataAdapter
        Private Conn As OleDbConnection

        Public Sub New(ByVal SelectText As String, ByVal Connection As OleDbConnection)
            Conn = Connection
            Adapter = New SqliteDataAdapter(SelectText, Connection.Sqlite)
        End Sub

        Public Function Fill(ByVal Data As DataSet) As Integer
            Return WithOpen(Function() Adapter.Fill(Data))
        End Function

        Public Function Update(ByVal Data As DataSet) As Integer
            Return WithOpen(Function() Adapter.Update(Data))
        End Function

        ' Like the OleDb adapter: a closed connection is opened for the call and closed again.
        Private Function WithOpen(ByVal Work As Func(Of Integer)) As Integer
            Dim WasClosed As Boolean = Conn.State <> ConnectionState.Open
            If WasClosed Then Conn.Open()
            Try
                Return Work()
            Finally
                If WasClosed Then Conn.Close()
            End Try
        End Function
    End Class

    Public Class OleDbCommandBuilder
        Private Builder As SqliteCommandBuilder

        ''' <summary>Like OleDb's, a builder made on no adapter yet builds nothing.</summary>
        Public Sub New(ByVal Adapter As OleDbDataAdapter)
            If Adapter IsNot Nothing Then Builder = New SqliteCommandBuilder(Adapter.Adapter)
        End Sub
    End Class
End Namespace
