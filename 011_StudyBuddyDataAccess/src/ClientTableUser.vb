Imports System.Data.OleDb
Imports StudyBuddy.Common

Public Class ClientTableUser
    Inherits Table
    Public Const tblName As String = "tblUsers"
#Region "Constructors"
    Public Sub New()
        MyBase.New(UserDatabase.Db, "tblUsers", New ClientDbUsers())
        Fill()
    End Sub
#End Region
#Region "Properties"
    Public ReadOnly Property UserDataSet() As ClientDbUsers
        Get
            Return CType(DataSet, ClientDbUsers)
        End Get
    End Property
#End Region
#Region "Methods"
    ' Add Auto Id key to data table after adding new records
    Protected Overrides Sub RowUpdated(ByVal sender As Object, ByVal args As OleDbRowUpdatedEventArgs)
        Dim Id As Integer = 0
        ' @@IDENTITY gives the last identity value created on this connection, so it must run on
        ' Conn straight after the insert.

        ' Updates and deletes keep their existing UserId. Only inserts need the new value.
        If args.StatementType = StatementType.Insert Then
            ' Get Last Autoincrement Id
            Using Scmd As New OleDbCommand("SELECT @@IDENTITY", Conn)
                Id = Scmd.ExecuteScalar
            End Using
            ' Add Id to Row Object (Table is bound to this row so no need to update table as well)
            args.Row("UserId") = Id
            ' Accept these changes on the DataSet as they have been made to the database,
            ' and are now part of the database
            args.Row.AcceptChanges()
        End If
    End Sub
#End Region
End Class
