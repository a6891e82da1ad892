' Finds an Access file in the Database folder under the application's startup directory and builds
' a Jet OLE DB connection string for it. A derived class passes the file name to the constructor.
' The OleDbConnection is created from ConnStr on first use of Connection and then reused. Table
' calls Open and Close around each Fill and Update.
Imports System.Data
Imports System.Data.OleDb
Imports System.IO
Imports System.Windows.Forms


Public MustInherit Class Database

    Private fi As System.IO.FileInfo

    Private ReadOnly Property PathName() As String
        Get
            Return Path.Combine(Application.StartupPath, "Database")

        End Get

    End Property

    Public Sub New(ByVal fileName As String)

        fi = New System.IO.FileInfo(PathName + Path.DirectorySeparatorChar + fileName)

    End Sub

    Public ReadOnly Property FileInfo() As System.IO.FileInfo

        Get
            Return fi

        End Get

    End Property

    Public ReadOnly Property ConnStr() As String

        Get
            Return "provider=microsoft.jet.oledb.4.0; data source=" & _
                    fi.FullName & _
                   ";User ID=Admin;Jet OLEDB:Database Password=<password>"

        End Get

    End Property

    ' Has a one-to-one association with a database instance.
    Private _conn As OleDbConnection

    ' Lazy load the connection to the database.

    Public ReadOnly Property Connection() As OleDbConnection

        Get
            If _conn Is Nothing Then

                _conn = New OleDbConnection(ConnStr)

            End If
            Return _conn

        End Get

    End Property

    Public Sub Open()

        With Connection
            ' Opens only when Closed or Broken, so calling Open on an open connection leaves it as
            ' is.
            If .State = ConnectionState.Closed Or _
                .State = ConnectionState.Broken Then
                .Open()

            End If

        End With

    End Sub

    Public Sub Close()

        With _conn
            ' Close does not count nested Open calls: the first Close shuts the connection for
            ' every user.
            If .State <> ConnectionState.Closed Then
                .Close()

            End If

        End With

    End Sub

    Public Overridable ReadOnly Property IsReadOnly() As _
        Boolean

        Get
            Return False

        End Get

    End Property

End Class
