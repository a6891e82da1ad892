' Binds one named table of a Database to a caller-supplied DataSet through an OleDbCommand, an
' OleDbDataAdapter and an OleDbCommandBuilder, each built on first use and then kept. Command
' reads the whole table, or runs a filtered and optionally ordered query when Key gives a filter
' expression. Because the command is built once, Key and Order must be set before the first
' Command, Fill or Update. Fill loads rows into the DataSet, and Update writes pending row changes
' back, opening and closing the connection around each. CanWrite, which joins the database and
' table read-only flags, gates Update and DeleteAll.
Imports System
Imports System.Data
Imports System.Data.OleDb


' Could this class be an abstraction of a database?  No, it is not an abstraction.  It just represents the minium
' needed to put and take data from a database.
Public MustInherit Class Table

    Private _db As Database
    Private _tblName As String
    Private _cmd As OleDbCommand
    Private _da As OleDbDataAdapter
    Private _cb As OleDbCommandBuilder
    Private _ds As DataSet

    Public Sub New(ByVal db As Database, ByVal name As String, ByVal ds As DataSet)
        _db = db
        _tblName = name
        _ds = ds

    End Sub

    Public Sub New(ByVal db As Database, ByVal name As String, ByVal ds As DataSet, ByVal key As Key)
        _db = db
        _tblName = name
        _ds = ds
        ' This constructor stores the key object as passed, while the Key setter stores a clone.
        _key = key

    End Sub

    Private _key As Key

    Public Property Key() As Key

        Get
            Return _key

        End Get

        Set(ByVal Value As Key)
            If (Value Is Nothing) Then
                Throw New ArgumentNullException("Value", "Table.Key can't be null")

            End If
            ' This branch is empty, so an existing non-empty key is replaced silently.
            If (Not _key Is Nothing AndAlso Not _key.IsEmpty) Then
                ' What should the behavior be if Key is resetting some values?
                ' Silent reset? Throw exception?
                '
                ' Initial concept:  Silent reset is a convenience for the caller
                ' because they don't have to decide if Setting the key is going to
                ' destroy object state.

            End If
            ' The table keeps the result of Value.Clone(), not the caller's object.
            _key = Value.Clone()

        End Set

    End Property

    Public ReadOnly Property Database() As Database

        Get
            Return _db

        End Get

    End Property

    Public ReadOnly Property TableName() As String

        Get
            Return _tblName

        End Get

    End Property

    Public Overridable ReadOnly Property IsReadOnly() As _
        Boolean

        Get
            Return False

        End Get

    End Property

    Public Overridable ReadOnly Property CanWrite() As _
        Boolean

        Get
            ' Both flags must be False. For example, a table on ClientDatabase gets False here
            ' whatever its own IsReadOnly says.
            Return Not Database.IsReadOnly And Not IsReadOnly

        End Get

    End Property

    Public ReadOnly Property Conn() As _
        OleDbConnection

        Get
            Return _db.Connection

        End Get

    End Property

    Public ReadOnly Property FilterExpression() As String

        Get
            Dim fe As String

            ' fe stays Nothing when there is no key, which sends Command down the TableDirect
            ' path.
            If Not Key Is Nothing Then
                fe = Key.FilterExpression
            End If

            Return fe

        End Get

    End Property

    Private _order As String = ""

    Public Property Order() As String

        Get
            Return _order

        End Get

        Set(ByVal Value As String)
            _order = Value

        End Set

    End Property

    Public ReadOnly Property HasOrder() As Boolean

        Get
            Dim result As Boolean = False

            If Order Is Nothing Then
            Else
                result = Order.Length > 0

            End If

            Return result

        End Get

    End Property

    Public ReadOnly Property OrderBy() As String

        Get
            Dim result As String = ""

            If HasOrder() Then
                ' For example, Order "Name" gives "Order By Name". Command adds this only on the
                ' filtered path, so a TableDirect read ignores Order.
                result = "Order By " & Order

            End If

            Return result

        End Get

    End Property

    Public ReadOnly Property Command() As OleDbCommand

        Get
            If _cmd Is Nothing Then
                _cmd = New OleDbCommand
                _cmd.Connection = Conn
                ' A Nothing or empty filter reads the table by name with TableDirect.
                If FilterExpression Is Nothing Then
                    _cmd.CommandType = CommandType.TableDirect
                    _cmd.CommandText = _tblName

                ElseIf FilterExpression.Length = 0 Then
                    _cmd.CommandType = CommandType.TableDirect
                    _cmd.CommandText = _tblName

                Else
                    _cmd.CommandType = CommandType.Text
                    ' For example, table "Users", filter "Id = 3" and Order "Name" give "select *
                    ' from Users where Id = 3 Order By Name".
                    _cmd.CommandText = "select * from " & _tblName & " where " & FilterExpression & " " & OrderBy

                End If

            End If

            Return _cmd

        End Get

    End Property

    Public Overridable ReadOnly Property DataAdapter() As OleDbDataAdapter

        Get
            If _da Is Nothing Then
                _da = New OleDbDataAdapter(Command)
                ' The RowUpdated hook is attached once, when the adapter is first created.
                AddHandler _da.RowUpdated, AddressOf RowUpdated
            End If

            Return _da


        End Get

    End Property


    Public ReadOnly Property CommandBuilder() As OleDbCommandBuilder
        Get
            If _cb Is Nothing Then
                ' The builder attaches to the adapter and derives its insert, update and delete
                ' commands from the select command.
                _cb = New OleDbCommandBuilder(DataAdapter)

            End If

            Return _cb

        End Get

    End Property

    Public ReadOnly Property DataSet() As DataSet

        Get
            Return _ds

        End Get

    End Property

    Protected Overridable Sub RowUpdated(ByVal sender As Object, _
        ByVal args As OleDbRowUpdatedEventArgs)

        ' A hook for responding to updates.

    End Sub

    Public Sub Open()
        With Database
            .Open()

        End With

    End Sub

    Public Sub Close()

        With Database
            .Close()
        End With

    End Sub

    Public Sub Fill(ByVal ds As DataSet)

        ' Open runs before Try, and Close sits in Finally, so the connection is closed even when
        ' Fill throws.
        Open()
        Try
            DataAdapter.Fill(ds)

        Finally
            Close()
        End Try

    End Sub

    Public Sub Fill()

        Fill(DataSet)

    End Sub

    Public Sub Update()

        ' Read-only databases or tables fail here, before the connection is opened.
        If Not CanWrite Then
            Throw New InvalidOperationException( _
                FormatReadOnlyExceptionMsg("Table.Update"))
        End If

        Open()
        Try

            ' Reading CommandBuilder makes sure the builder exists before DataAdapter.Update,
            ' which needs the derived commands to write changes.
            Dim cb As OleDbCommandBuilder = CommandBuilder

            If Me.GetType Is GetType(ClientTableTestModule) AndAlso True Then

            End If

            DataAdapter.Update(DataSet)
        Catch e As DBConcurrencyException
            Dim row As DataRow = e.Row
            ' A bare Throw rethrows the concurrency exception with its original stack.
            Throw

        Finally
            Close()

        End Try

    End Sub

    Private Sub DumpCommand(ByVal cmd As OleDbCommand, ByVal name As String)
        Dim s As String
        Dim ct As String = "Nothing"

        If Not cmd Is Nothing Then
            ct = cmd.CommandText

        End If

        s = String.Format("{0} Command: {1}", name, ct)

    End Sub

    Public Sub DeleteAll()

        If Not CanWrite Then
            Throw New InvalidOperationException(FormatReadOnlyExceptionMsg("Table.DeleteAll"))

        End If

        If Me.GetType Is GetType(ClientTableTestModule) AndAlso True Then

        End If

        ' Filling first loads the rows that Command selects, so with a filter only those rows are
        ' deleted.
        Fill()
        Dim row As DataRow
        ' Select() returns an array snapshot, so marking rows Deleted does not disturb the loop.
        For Each row In DataSet.Tables(0).Select()
            row.Delete()

        Next
        ' Update sends the pending deletes to the database.
        Update()

    End Sub

    ' This should not be part of the exposed API.
    Private Function FormatReadOnlyExceptionMsg(ByVal method As String) As String
        Dim s As String = ""

        s = String.Format("Attempt to change a row in a ReadOnly database or table.  Table: {0}.  Method: {1}.", _
            TableName, method)

        Return s

    End Function

End Class
