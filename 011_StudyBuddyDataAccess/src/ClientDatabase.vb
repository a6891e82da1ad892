''' <summary>
''' Wraps the client database file in a Database whose shared instance Db creates on first use;
''' IsReadOnly returns True, so tables built on it report CanWrite False and refuse Update and
''' DeleteAll.
''' </summary>
Public Class ClientDatabase
    Inherits Database

    Private Const DbFileName As String = "StudyBuddyClient.mdb"
    Private Shared _db As ClientDatabase

    Public Shared ReadOnly Property Db() As ClientDatabase

        Get
            If _db Is Nothing Then
                _db = New ClientDatabase
            End If
            Return _db
        End Get

    End Property

    Public Sub New()
        MyBase.New(DbFileName)

    End Sub

    Public Overrides ReadOnly Property IsReadOnly() As Boolean

        Get
            Return True
        End Get

    End Property

End Class
