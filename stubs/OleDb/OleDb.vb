' Stands in for System.Data.OleDb with the Microsoft Jet 4.0 provider (Windows DLLs that Mono
' lacks). Only the members the program calls; the work goes to SQLite through Mono.Data.Sqlite.
' The Jet file named by "data source" is an SQLite file; a missing one is made from the .sql
' script of the same name beside it. Guids are stored as text. Each thread works through its own
' SQLite connection, as each session on one Jet file does; a statement that finds the file locked
' by another thread waits up to "Default Timeout" seconds before it fails.
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public Property ConnectionString As String
        Private ReadOnly _conn As New Threading.ThreadLocal(Of Mono.Data.Sqlite.SqliteConnection)

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                If _conn.Value Is Nothing Then Return ConnectionState.Closed
                Return _conn.Value.State
            End Get
        End Property

        ' Only "data source" is used; the other Jet keywords and the password are ignored.
        Public Sub Open()
            Dim csb As New Common.DbConnectionStringBuilder()
            csb.ConnectionString = ConnectionString
            Dim file As String = CStr(csb("data source"))
            Dim script As String = IO.Path.ChangeExtension(file, ".sql")
            Dim create As Boolean = Not IO.File.Exists(file) AndAlso IO.File.Exists(script)
            If _conn.Value Is Nothing Then _conn.Value = New Mono.Data.Sqlite.SqliteConnection("Data Source=" & file & ";Default Timeout=30")
            _conn.Value.Open()
            If create Then
                Using cmd As New Mono.Data.Sqlite.SqliteCommand(IO.File.ReadAllText(script), _conn.Value)
                    cmd.ExecuteNonQuery()
                End Using
            End If
        End Sub

        Public Sub Close()
            If _conn.Value IsNot Nothing Then _conn.Value.Close()
        End Sub

        Friend ReadOnly Property Sqlite As Mono.Data.Sqlite.SqliteConnection
            Get
                Return _conn.Value
            End Get
        End Property
    End Class

    Public Class OleDbCommand
        Inherits System.ComponentModel.Component
        Public Property Connection As OleDbConnection
        Public Property CommandType As CommandType = CommandType.Text
        Public Property CommandText As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal conn As OleDbConnection)
            CommandText = cmdText
            Connection = conn
        End Sub

        Public Function ExecuteScalar() As Object
            Using cmd As Mono.Data.Sqlite.SqliteCommand = ToSqlite()
                Return cmd.ExecuteScalar()
            End Using
        End Function

        ' TableDirect reads the whole table; @@IDENTITY is the last AutoNumber on this connection.
        Friend Function ToSqlite() As Mono.Data.Sqlite.SqliteCommand
            Dim sql As String = CommandText
            If CommandType = CommandType.TableDirect Then sql = "SELECT * FROM [" & sql & "]"
            sql = Text.RegularExpressions.Regex.Replace(sql, "@@IDENTITY", "last_insert_rowid()", Text.RegularExpressions.RegexOptions.IgnoreCase)
            Return New Mono.Data.Sqlite.SqliteCommand(sql, Connection.Sqlite)
        End Function
    End Class

    Public Class OleDbRowUpdatedEventArgs
        Inherits EventArgs
        Public ReadOnly Row As DataRow
        Public ReadOnly StatementType As StatementType

        Public Sub New(ByVal row As DataRow, ByVal statementType As StatementType)
            Me.Row = row
            Me.StatementType = statementType
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand
        Friend Builder As OleDbCommandBuilder
        Public Event RowUpdated(ByVal sender As Object, ByVal e As OleDbRowUpdatedEventArgs)

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        ' Fills the DataSet's table "Table".
        Public Function Fill(ByVal ds As DataSet) As Integer
            Using da As New Mono.Data.Sqlite.SqliteDataAdapter(SelectCommand.ToSqlite())
                Return da.Fill(ds)
            End Using
        End Function

        ' Writes the changed rows of "Table" with the builder's commands.
        Public Function Update(ByVal ds As DataSet) As Integer
            Dim conn As Mono.Data.Sqlite.SqliteConnection = SelectCommand.Connection.Sqlite
            Using da As New Mono.Data.Sqlite.SqliteDataAdapter()
                da.InsertCommand = Builder.Make(conn, StatementType.Insert)
                da.UpdateCommand = Builder.Make(conn, StatementType.Update)
                da.DeleteCommand = Builder.Make(conn, StatementType.Delete)
                AddHandler da.RowUpdating, Sub(s, e)
                    For Each p As Mono.Data.Sqlite.SqliteParameter In e.Command.Parameters
                        If TypeOf p.Value Is Guid Then p.DbType = DbType.String : p.Value = p.Value.ToString()
                    Next
                End Sub
                AddHandler da.RowUpdated, Sub(s, e) RaiseEvent RowUpdated(Me, New OleDbRowUpdatedEventArgs(e.Row, e.StatementType))
                Return da.Update(ds)
            End Using
        End Function
    End Class

    ' Makes the adapter's insert, update and delete commands from its select: the where clauses
    ' hold the key only and the AutoNumber (an INTEGER PRIMARY KEY) is left out of inserts.
    Public Class OleDbCommandBuilder
        Private ReadOnly _da As OleDbDataAdapter

        Public Sub New(ByVal adapter As OleDbDataAdapter)
            _da = adapter
            adapter.Builder = Me
        End Sub

        Friend Function Make(ByVal conn As Mono.Data.Sqlite.SqliteConnection, ByVal kind As StatementType) As Mono.Data.Sqlite.SqliteCommand
            Dim sel As OleDbCommand = _da.SelectCommand
            Dim tbl As String = sel.CommandText
            If sel.CommandType <> CommandType.TableDirect Then tbl = Text.RegularExpressions.Regex.Match(tbl, "from\s+\[?(\w+)", Text.RegularExpressions.RegexOptions.IgnoreCase).Groups(1).Value
            Dim cols As New Collections.Generic.List(Of String), keys As New Collections.Generic.List(Of String), auto As String = Nothing
            Using cmd As New Mono.Data.Sqlite.SqliteCommand("PRAGMA table_info([" & tbl & "])", conn), r As Mono.Data.Sqlite.SqliteDataReader = cmd.ExecuteReader()
                While r.Read()
                    cols.Add(CStr(r("name")))
                    If CLng(r("pk")) > 0 Then keys.Add(CStr(r("name")))
                    If CLng(r("pk")) > 0 AndAlso String.Equals(CStr(r("type")), "INTEGER", StringComparison.OrdinalIgnoreCase) Then auto = CStr(r("name"))
                End While
            End Using
            cols.Remove(auto)
            Dim result As New Mono.Data.Sqlite.SqliteCommand() With {.Connection = conn}
            Dim param As Func(Of String, DataRowVersion, String) = Function(col, ver)
                Dim name As String = "@p" & result.Parameters.Count
                result.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter(name) With {.SourceColumn = col, .SourceVersion = ver})
                Return name
            End Function
            Dim where As Func(Of String) = Function() String.Join(" AND ", keys.ConvertAll(Function(k) "[" & k & "] = " & param(k, DataRowVersion.Original)))
            Select Case kind
                Case StatementType.Insert
                    result.CommandText = "INSERT INTO [" & tbl & "] ([" & String.Join("], [", cols) & "]) VALUES (" & _
                        String.Join(", ", cols.ConvertAll(Function(c) param(c, DataRowVersion.Current))) & ")"
                Case StatementType.Update
                    result.CommandText = "UPDATE [" & tbl & "] SET " & _
                        String.Join(", ", cols.ConvertAll(Function(c) "[" & c & "] = " & param(c, DataRowVersion.Current))) & " WHERE " & where()
                Case Else
                    result.CommandText = "DELETE FROM [" & tbl & "] WHERE " & where()
            End Select
            Return result
        End Function
    End Class

End Namespace
