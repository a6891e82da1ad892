''' <summary>
''' Shared Database for the user database file, created on first access to Db. It keeps the base
''' IsReadOnly of False, so its tables can write.
''' </summary>
Public Class UserDatabase : Inherits Database
    Private Const DbFileName As String = "StudyBuddyUser.mdb"
    Private Shared _db As UserDatabase

    Public Shared ReadOnly Property Db() As UserDatabase

        Get
            If _db Is Nothing Then
                _db = New UserDatabase()
            End If
            Return _db
        End Get

    End Property

    Public Sub New()
        MyBase.New(DbFileName)

    End Sub

End Class
